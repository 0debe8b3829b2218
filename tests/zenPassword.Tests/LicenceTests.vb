''' <summary>About, trial, registration, purchase and help.</summary>
Public Class LicenceTests
    Inherits AppTest

    Private Shared Function AboutTexts() As String()
        Dim texts As String() = Nothing
        Answering(Sub() Choose("A&bout zenPassword"),
                  Sub(dialog)
                      Dim about As frmAbout = CType(dialog, frmAbout)
                      texts = {about.lblApplicationTitle.Text, about.lblCopyright.Text, about.txtRegisteredTo.Text, about.txtRegistrationKey.Text}
                      about.butClose.PerformClick()
                  End Sub)
        Return texts
    End Function

    <Fact>
    Public Sub About_ShowsVersionCopyrightAndTrialDays()
        Start()
        Assert.Equal({"zenPassword v1.0", "Copyright © Elravio Software", "Trial User", "Trial Licence - 30 days remaining"}, AboutTexts())
    End Sub

    <Theory>
    <InlineData(12, "Trial Licence - 18 days remaining")>
    <InlineData(30, "Trial Licence - 0 days remaining")>
    <InlineData(31, "Expired Trial Licence")>
    Public Sub About_CountsTheThirtyTrialDays(ByVal daysUsed As Integer, ByVal licence As String)
        ' The install date is set daysUsed days back: 12 leaves 30 - 12 = 18 days, 30 leaves 0
        ' days and is still a trial, and 31 is expired.
        Settings.InstallDate = Today.AddDays(-daysUsed)
        Start()
        Assert.Equal(licence, AboutTexts()(3))
    End Sub

    <Fact>
    Public Sub TrialReminder_LocksCloseForSomeSeconds_AfterThirtyDays()
        Dim closeTexts As New List(Of String)
        Dim reminder As Action(Of Form) =
            Sub(dialog)
                Dim about As frmAbout = CType(dialog, frmAbout)
                closeTexts.Add(about.lbCaption2.Text)
                ' Polls for up to eight seconds while Close is disabled, adding each new button
                ' caption once; DoEvents lets the dialog update during the wait.
                Dim timeout As Date = Now.AddSeconds(8)
                While Not about.butClose.Enabled AndAlso Now < timeout
                    If Not closeTexts.Contains(about.butClose.Text) Then closeTexts.Add(about.butClose.Text)
                    Application.DoEvents()
                End While
                closeTexts.Add(about.butClose.Text)
                about.butClose.PerformClick()
            End Sub
        SavedFile("pw", {"Bank", "jo", "secret"})
        Settings.InstallDate = Today.AddDays(-30)
        ' At exactly 30 days the login is the only dialog; at 40 days the expiry reminder follows
        ' it.
        Assert.Equal({"Enter Master Password"}, Start(Login("pw")))
        Forms.frmMain = Nothing
        Settings.InstallDate = Today.AddDays(-40)
        Assert.Equal({"Enter Master Password", "Your Evaluation Period Has Expired"}, Start(Login("pw"), reminder))
        ' The reminder shows the days used, counts Waiting...1 to 4 on the disabled button, then
        ' enables it as Close.
        Assert.Equal({"40 days", "Waiting...1", "Waiting...2", "Waiting...3", "Waiting...4", "Close"}, closeTexts)
    End Sub

    <Fact>
    Public Sub Register_RefusesTheKey_AndClearsTheFields()
        Dim fields As String() = Nothing
        Dim register As Action(Of Form) =
            Sub(dialog)
                Dim form As frmRegister = CType(dialog, frmRegister)
                form.txtRegisteredTo.Text = "Ann"
                form.txtLicenceKey.Text = "ABCD1234EFGH5678"
                form.butRegister.PerformClick()
                ' Read after Register so the assertion can show that both fields were emptied.
                fields = {form.txtRegisteredTo.Text, form.txtLicenceKey.Text}
                form.butCancel.PerformClick()
            End Sub
        Start()
        Assert.Equal({"Enter Registration Details", "The specified key was not valid."}, Answering(Sub() Choose("Enter Registration Key"), register, Press(DialogResult.OK)))
        Assert.Equal({"", ""}, fields)
        Assert.False(Settings.RegistrationValid)
        ' The licence line is still the 30-day trial.
        Assert.Equal("Trial Licence - 30 days remaining", AboutTexts()(3))
    End Sub

    <Fact>
    Public Sub IsValidKey_RefusesEveryKey()
        ' A well-formed key and an empty key are both refused.
        Assert.False(New elravio.zenPassword().IsValidKey("ABCD1234EFGH5678"))
        Assert.False(New elravio.zenPassword().IsValidKey(""))
    End Sub

    <Fact>
    Public Sub PurchaseAndHelp_SayWhenNoBrowserOpens()
        Start()
        ' Each item reports its failure in a message box that OK closes.
        Assert.Equal({"Unable to open web browser!"}, Answering(Sub() Choose("Purchase"), Press(DialogResult.OK)))
        Assert.Equal({"Unable to load the Help file"}, Answering(Sub() Choose("Online &Help"), Press(DialogResult.OK)))
    End Sub

End Class
