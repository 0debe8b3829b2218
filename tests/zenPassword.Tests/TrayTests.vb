''' <summary>The tray, restoring, the auto-lock and the exit.</summary>
Public Class TrayTests
    Inherits AppTest

    <Fact>
    Public Sub Minimize_HidesToTheTray_StopsTheTimer_ClearsTheClipboard()
        Start()
        Clipboard.SetText("secret")
        ' Minimizing alone, with DoEvents to handle it, hides the form to the tray, stops the
        ' inactivity timer and empties the clipboard.
        Main.WindowState = FormWindowState.Minimized
        Application.DoEvents()
        Assert.False(Main.Visible)
        Assert.True(Main.NotifyIcon1.Visible)
        Assert.False(Main.InactiveTimer1.Enabled)
        Assert.False(Clipboard.ContainsText())
    End Sub

    <Fact>
    Public Sub WindowManagerMinimize_HidesToTheTrayAfterEachRestore()
        SavedFile("pw", {"Bank", "jo", "secret"})
        Start(Login("pw"))
        ' Two rounds show that hiding still works after a restore and login.
        For round As Integer = 1 To 2
            Clipboard.SetText("secret")
            WindowManager("-f _NET_WM_STATE 32a -set _NET_WM_STATE _NET_WM_STATE_HIDDEN")
            Assert.Equal(FormWindowState.Minimized, Main.WindowState)
            Assert.False(Main.Visible)
            Assert.True(Main.NotifyIcon1.Visible)
            Assert.False(Main.InactiveTimer1.Enabled)
            Assert.False(Clipboard.ContainsText())
            WindowManager("-remove _NET_WM_STATE")
            ' Restoring asks for the master password again before the records show.
            Assert.Equal({"Enter Master Password"}, Answering(Sub() Main.ShowMainForm(), Login("pw")))
        Next
    End Sub

    ''' <summary>Sets the main window's state property as a window manager's minimize and restore do.</summary>
    Private Shared Sub WindowManager(ByVal arguments As String)
        ' xprop finds the window by its title; waiting for it to exit and then pumping for 500 ms
        ' lets the form react before the test checks it.
        Process.Start("xprop", "-name ""zenPassword v1.0"" " & arguments).WaitForExit()
        Pump(500)
    End Sub

    <Fact>
    Public Sub SecondStart_RestoresTheMinimizedWindow_BehindTheLoginPrompt()
        SavedFile("pw", {"Bank", "jo", "secret"})
        Start(Login("pw"))
        Main.WindowState = FormWindowState.Minimized
        Application.DoEvents()
        Dim program As Object = Global.zenPassword.My.MyProject.Application
        ' The private handler for a second launch is called by reflection with an empty command
        ' line and a foreground restore requested, as a second start would raise it.
        Dim nextInstance As Reflection.MethodInfo = program.GetType().GetMethod("MyApplication_StartupNextInstance", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim args As New Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}), True)
        Assert.Equal({"Enter Master Password"}, Answering(Sub() nextInstance.Invoke(program, {program, args}), Login("pw")))
        Assert.True(Main.Visible)
        Assert.Equal(FormWindowState.Normal, Main.WindowState)
        Assert.Equal("Bank", Main.GridControl1.Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub AutoLock_MinimizesAfterTheInactiveInterval_NotWhileInputComes()
        Start()
        ' Eight moves 300 ms apart take 2.4 s in all, longer than the 1500 ms interval, but each
        ' gap is shorter, so the window must stay normal.
        Main.InactiveTimer1.InactiveInterval = 1500
        For i As Integer = 1 To 8
            Process.Start("xdotool", "mousemove_relative 1 1").WaitForExit()
            Pump(300)
        Next
        Assert.Equal(FormWindowState.Normal, Main.WindowState)
        ' Without input it then minimizes, waited for up to 5 s.
        Pump(5000, Function() Main.WindowState = FormWindowState.Minimized)
        Assert.Equal(FormWindowState.Minimized, Main.WindowState)
        Assert.False(Main.Visible)
    End Sub

    <Fact>
    Public Sub Exit_AsksToSaveChanges_KeepsTheLayout_ClearsTheClipboard()
        Dim file As String = SavedFile("pw", {"Bank", "jo", "secret"})
        Start(Login("pw"))
        Main.dtPasswordRecord.Rows.Add("Mail", "ann", "word")
        ' A column width that the layout file saved at exit must restore.
        Main.GridColumn2.Width = 150
        Clipboard.SetText("secret")
        ' Yes writes to the file already open, so no Save dialog appears.
        Assert.Equal({"Do you wish to save the passwords file?"}, Answering(Sub() Main.Close(), Press(DialogResult.Yes)))
        Assert.False(Clipboard.ContainsText())
        Assert.True(IO.File.Exists(LayoutFile))
        Forms.frmMain = Nothing
        Start(Login("pw"))
        Assert.Equal(2, Main.dtPasswordRecord.Rows.Count)
        Assert.Equal(150, Main.GridColumn2.Width)
        ' New leaves no file path, so Yes at exit then opens the Save Passwords File dialog.
        Answering(Sub() Choose("&New"))
        Main.dtPasswordRecord.Rows.Add("Bank", "jo", "secret")
        Assert.Equal({"Do you wish to save the passwords file?", "Save Passwords File"}, Answering(Sub() Main.Close(), Press(DialogResult.Yes)))
    End Sub

End Class
