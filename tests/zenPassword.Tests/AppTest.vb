''' <summary>
''' Each test starts the program's own forms afresh (the default instances that its code calls) with
''' settings reset, and answers the modal dialogs its action opens.
''' </summary>
Public MustInherit Class AppTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Settings.Path = ""
        Settings.InstallDate = Today
        Settings.RegistrationValid = False
        File.Delete(LayoutFile)
        Clipboard.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmMain = Nothing
        Forms.frmAbout = Nothing
        Forms.frmRegister = Nothing
        Forms.frmLoginPrompt = Nothing
        Forms.frmMasterPassword = Nothing
        Directory.Delete(Folder, True)
    End Sub

    Friend Shared ReadOnly Property Settings As Global.zenPassword.My.MySettings
        Get
            Return Global.zenPassword.My.MySettings.Default
        End Get
    End Property

    Friend Shared ReadOnly Property Forms As Global.zenPassword.My.MyProject.MyForms
        Get
            Return Global.zenPassword.My.MyProject.Forms
        End Get
    End Property

    Protected Shared ReadOnly Property Main As frmMain
        Get
            Return Forms.frmMain
        End Get
    End Property

    Protected Shared ReadOnly Property LayoutFile As String
        Get
            Return Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Layout.xml")
        End Get
    End Property

    ''' <summary>Shows the main form as the program's start does.</summary>
    Protected Shared Function Start(ByVal ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim seen As List(Of String) = Answering(Sub() Main.Show(), answers)
        Application.DoEvents()
        Return seen
    End Function

    ''' <summary>Writes a password file with the program's own save, then closes the main form unsaved.</summary>
    Protected Function SavedFile(ByVal master As String, ByVal ParamArray records As String()()) As String
        Dim file As String = Path.Combine(Folder, "vault.zpf")
        Start()
        Main.UpdateMasterPasswordDataTable(master)
        For Each record As String() In records
            Main.dtPasswordRecord.Rows.Add(record)
        Next
        Main.SaveXMLFile(False, file)
        Forms.frmMain = Nothing
        Return file
    End Function

    ''' <summary>Clicks the entry of the main menu or the right-click menu with this caption.</summary>
    Protected Shared Sub Choose(ByVal caption As String)
        Dim entry As ToolStripMenuItem = If(Find(Main.MainMenuStrip.Items, caption), Find(Main.ContextMenuStrip.Items, caption))
        entry.PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Find(ByVal items As ToolStripItemCollection, ByVal caption As String) As ToolStripMenuItem
        For Each item As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
            If item.Text = caption Then Return item
            Dim found As ToolStripMenuItem = Find(item.DropDownItems, caption)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks a grid cell, then gives each xdotool command (keys, typing) on the display, as a user does.</summary>
    Protected Shared Sub TypeInGrid(ByVal rowIndex As Integer, ByVal columnIndex As Integer, ByVal ParamArray commands As String())
        Dim cell As Rectangle = Main.GridControl1.GetCellDisplayRectangle(columnIndex, rowIndex, False)
        Dim point As Point = Main.GridControl1.PointToScreen(New Point(cell.X + 10, cell.Y + cell.Height \ 2))
        For Each command As String In {"mousemove " & point.X & " " & point.Y & " click 1"}.Concat(commands)
            Process.Start("xdotool", command).WaitForExit()
            Pump(300)
        Next
    End Sub

    ''' <summary>Runs the thread's message loop as the program's start does (DoEvents passes no keys through the forms), for a time or until a condition holds.</summary>
    Protected Shared Sub Pump(ByVal milliseconds As Integer, Optional ByVal until As Func(Of Boolean) = Nothing)
        Dim timeout As Date = Now.AddMilliseconds(milliseconds)
        Dim context As New ApplicationContext()
        Using timer As New Timer With {.Interval = 20}
            AddHandler timer.Tick, Sub() If Now > timeout OrElse (until IsNot Nothing AndAlso until()) Then context.ExitThread()
            timer.Start()
            Application.Run(context)
        End Using
    End Sub

    ''' <summary>Puts the grid's focus on the record with this name.</summary>
    Protected Shared Sub Focus(ByVal name As String)
        For Each row As DataGridViewRow In Main.GridControl1.Rows
            If CStr(row.Cells(0).Value) = name Then Main.GridControl1.CurrentCell = row.Cells(0)
        Next
    End Sub

    ''' <summary>
    ''' Runs action; each modal dialog it opens, nested ones too, is recorded by its message (or else
    ''' its title) and handed to the next answer, which closes it. Dialogs beyond the answers are cancelled.
    ''' An answer runs from the dialog's message loop, so that the dialogs it opens are answered too.
    ''' </summary>
    Protected Shared Function Answering(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New List(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog As Form = Application.OpenForms.Cast(Of Form)().ToArray().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f))
                    If dialog Is Nothing Then Return
                    handled.Add(dialog)
                    seen.Add(MessageOf(dialog))
                    Dim answer As Action(Of Form) = If(seen.Count <= answers.Length, answers(seen.Count - 1), Press(DialogResult.Cancel))
                    dialog.BeginInvoke(answer, dialog)
                End Sub
            timer.Start()
            action()
        End Using
        Return seen
    End Function

    Protected Shared Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(dialog) dialog.DialogResult = result
    End Function

    ''' <summary>Answers the login prompt with this master password.</summary>
    Protected Shared Function Login(ByVal password As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim prompt As frmLoginPrompt = CType(dialog, frmLoginPrompt)
                   prompt.txtMasterPassword.Text = password
                   prompt.butOK.PerformClick()
               End Sub
    End Function

    ''' <summary>Answers frmMasterPassword with these two entries.</summary>
    Protected Shared Function NewMaster(ByVal password As String, ByVal confirmation As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim form As frmMasterPassword = CType(dialog, frmMasterPassword)
                   form.txtMasterPassword.Text = password
                   form.txtConfirmPassword.Text = confirmation
                   form.butOK.PerformClick()
               End Sub
    End Function

    ''' <summary>The text of Mono's message box, or a dialog's title.</summary>
    Private Shared Function MessageOf(ByVal dialog As Form) As String
        Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog)))
    End Function

End Class
