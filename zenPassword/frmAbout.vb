Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Public Class frmAbout

#Region "Form Declarations"

    Private objAboutFormMode As AboutFormModeTypes
    Private intFormEnableDelay As Integer


#Region "Properties"


    Public Property AboutFormMode() As AboutFormModeTypes
        Get
            Return objAboutFormMode
        End Get
        Set(ByVal Value As AboutFormModeTypes)
            objAboutFormMode = Value
        End Set
    End Property

    Public Property FormEnableDelay() As Integer
        Get
            Return intFormEnableDelay
        End Get
        Set(ByVal Value As Integer)
            intFormEnableDelay = Value
        End Set
    End Property

#End Region
#Region "Form Control"

    ''' <summary>
    ''' Values start at 1, so an unset mode of 0 falls through to the about branch.
    ''' </summary>
    Public Enum AboutFormModeTypes

        AboutDialog = 1
        ReminderDialog = 2

    End Enum

#End Region

#End Region

#Region "Form Routines"

    ''' <summary>
    ''' 0 is not a defined mode, so a later load of this instance shows the plain about dialog
    ''' unless the caller sets the mode again.
    ''' </summary>
    Private Sub frmAbout_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Reset the form mode
        AboutFormMode = 0

    End Sub

#End Region


#Region "Form Events"

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load the version text
        Dim appName As String = My.Application.Info.AssemblyName
        Dim versionText As String = frmMain.ReturnApplicationVersion

        lblApplicationTitle.Text = appName & " v" & versionText

        If My.Settings.RegistrationValid Then

            txtRegisteredTo.Text = My.Settings.RegisteredTo
            txtRegistrationKey.Text = My.Settings.RegistrationKey

        Else

            'this is only reached on a trial version or if registration
            'is invalid

            Dim intRemainingDays As Integer

            txtRegisteredTo.Text = "Trial User"

            ' The trial lasts 30 days; on day 30 the text reads 0 days remaining, and from day 31
            ' it counts as expired. For example, 12 days since install gives 18 days remaining.
            If frmMain.ReturnDaysSinceApplicationInstalled > 30 Then

                'Trial expired licence
                txtRegistrationKey.Text = "Expired Trial Licence"

            Else

                'Trial still valid
                intRemainingDays = 30 - frmMain.ReturnDaysSinceApplicationInstalled
                txtRegistrationKey.Text = "Trial Licence - " & intRemainingDays.ToString & " days remaining"

            End If


        End If

        'set the initial tab view
        XtraTabControl1.SelectedTabPage = XtraTabPage1

        'Determine on the mode of this form
        If Me.AboutFormMode = AboutFormModeTypes.ReminderDialog Then

            'activate form's delay features
            Me.FormEnableDelay = 1

            'Deactivate the close button
            butClose.Enabled = False

            'Modify this form for reminder purposes.
            Me.Text = "Your Evaluation Period Has Expired"
            lblCopyright.Text = "You have been using this program for:"
            lbCaption2.Text = frmMain.ReturnDaysSinceApplicationInstalled & " days"

            'Reset the text
            butClose.Text = "Waiting...1"

            'Activate timer and countdown
            Timer1.Enabled = True

        Else

            lblCopyright.Text = My.Application.Info.Copyright
            lbCaption2.Text = "An Application by Elravio Software"

        End If


        frmMain.Cursor = Cursors.Default

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        FormEnableDelay += 1

        'Reset the text
        butClose.Text = "Waiting..." & FormEnableDelay.ToString

        ' Starting from 1 with a 1000 ms interval, this is reached on the fourth tick, so the
        ' close button unlocks after about four seconds, after showing Waiting...2 to Waiting...4.
        If Me.FormEnableDelay = 5 Then

            'Reset the close button
            butClose.Text = "Close"
            ' The form has no control box, so this button is the only visible way to close it.
            butClose.Enabled = True

            'Disable the Timer
            Timer1.Enabled = False

        End If


    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click

        Me.Close()

    End Sub

    Private Sub butPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPurchase.Click
        'launch the purchase software program
        frmMain.PurchaseProgram()

    End Sub

#End Region

End Class
