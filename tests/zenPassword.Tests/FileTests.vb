''' <summary>The start, the master password and the password file.</summary>
Public Class FileTests
    Inherits AppTest

    ''' <summary>
    ''' Desktop folder that the Open and Save As dialogs list first: the Save As test expects its
    ''' file here, and the Open test copies files here to be picked.
    ''' </summary>
    Private ReadOnly desktop As String = My.Computer.FileSystem.SpecialDirectories.Desktop

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test: it makes sure the
    ''' folder exists and deletes any .zpf files left there, so the overwrite prompt and the picked
    ''' files depend only on the current test.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(desktop)
        For Each file As String In Directory.GetFiles(desktop, "*.zpf")
            IO.File.Delete(file)
        Next
    End Sub

    Private Shared Function GridNames() As String()
        ' Reads column 0 of every grid row; the blank row for a new record holds Nothing, which
        ' CStr turns into "" and the filter then drops, so an empty file gives an empty array.
        Return Main.GridControl1.Rows.Cast(Of DataGridViewRow)().Select(Function(row) CStr(row.Cells(0).Value)).Where(Function(name) name <> "").ToArray()
    End Function

    ''' <summary>Answers frmOpenSave: focuses the file (or keeps the first folder) and types the name, presses Open or Save, and cancels a dialog that stays.</summary>
    Private Shared Function OpenSave(ByVal fileName As String, Optional ByVal pickFile As Boolean = False) As Action(Of Form)
        Return Sub(dialog)
                   Dim form As frmOpenSave = CType(dialog, frmOpenSave)
                   ' With pickFile, the focused node is expanded and focus moves to the child
                   ' whose second column equals fileName; if no child matches, the first node
                   ' stays focused.
                   If pickFile Then
                       form.TreeList1.FocusedNode.Expanded = True
                       For Each node As DevExpress.XtraTreeList.Nodes.TreeListNode In form.TreeList1.FocusedNode.Nodes
                           If CStr(node(1)) = fileName Then form.TreeList1.FocusedNode = node
                       Next
                   Else
                       ' Otherwise only the name is typed, so the file goes into the folder
                       ' already focused; Save As turns "vault.txt" or "vault" into vault.zpf
                       ' there.
                       form.txtFilename.Text = fileName
                   End If
                   form.butOpenOrSave.PerformClick()
                   ' A dialog still visible after the click is cancelled, so the modal call that
                   ' showed it can return and the test goes on.
                   If form.Visible Then form.butCancel.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub Start_ShowsTheEmptyMainWindow_AndSetsInstallDate()
        ' Cleared so that Start has to record the install date; the last assertion expects today's
        ' date.
        Settings.InstallDate = Nothing
        Start()
        Assert.Equal("zenPassword v1.0", Main.Text)
        Assert.Equal({"File", "Password Record", "Configuration", "About"}, Main.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(item) item.Text))
        Assert.Equal({"Name", "Username", "Password"}, Main.GridControl1.Columns.Cast(Of DataGridViewColumn)().Select(Function(column) column.HeaderText))
        Assert.Empty(GridNames())
        Assert.Equal("Ready", Main.lblStatusBar.Caption)
        Assert.Equal(Today, Settings.InstallDate)
    End Sub

    <Fact>
    Public Sub ReopenLastFile_RightMasterPasswordShowsRecords()
        SavedFile("pw", {"Bank", "jo", "secret"}, {"Mail", "ann", "word"})
        ' Start reopens the file SavedFile wrote, so the master password prompt is the only
        ' dialog, and the right password lists both records in their saved order.
        Assert.Equal({"Enter Master Password"}, Start(Login("pw")))
        Assert.Equal({"Bank", "Mail"}, GridNames())
    End Sub

    <Fact>
    Public Sub ReopenLastFile_WrongMasterPasswordShowsNone()
        Dim file As String = SavedFile("pw", {"Bank", "jo", "secret"})
        Dim saved As String = IO.File.ReadAllText(file)
        Dim seen As List(Of String) = Start(Login("guess"), Press(DialogResult.OK))
        Assert.Equal({"Enter Master Password", "You entered an incorrect master password"}, seen)
        Assert.Empty(GridNames())
        Main.dtPasswordRecord.Rows.Add("Mail", "ann", "word")
        ' After a refused login, Save asks for a new master password and then opens the Save
        ' Passwords File dialog instead of writing to the reopened file; no answer is given for
        ' that dialog.
        Assert.Equal({"Maintain Master Password", "Save Passwords File"}, Answering(Sub() Choose("&Save"), NewMaster("new", "new")))
        Assert.Equal(saved, IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub MaintainMasterPassword_ReplacesIt_OnlyWhenBothEntriesMatch()
        SavedFile("old", {"Bank", "jo", "secret"})
        Start(Login("old"))
        Dim refused As Func(Of String, String, Action(Of Form)) =
            Function(password, confirmation) Sub(dialog)
                                                 ' NewMaster presses OK, and the warning shown during
                                                 ' that click is answered by the
                                                 ' Press(DialogResult.OK) that follows it; the dialog
                                                 ' must then still be open, so it is cancelled.
                                                 NewMaster(password, confirmation)(dialog)
                                                 Assert.True(dialog.Visible)
                                                 CType(dialog, frmMasterPassword).butCancel.PerformClick()
                                             End Sub
        ' An empty password and a mismatched confirmation each show their own warning after the
        ' dialog title.
        Assert.Equal({"Maintain Master Password", "Please enter a master password"}, Answering(Sub() Choose("&Maintain Master Password"), refused("", ""), Press(DialogResult.OK)))
        Assert.Equal({"Maintain Master Password", "The passwords entered do not match"}, Answering(Sub() Choose("&Maintain Master Password"), refused("new", "typo"), Press(DialogResult.OK)))
        Assert.Equal("old", Main.ReturnMasterPassword())
        Answering(Sub() Choose("&Maintain Master Password"), NewMaster("new", "new"))
        Assert.Equal("The new Master Password was saved", Main.lblStatusBar.Caption)
        Answering(Sub() Choose("&Save"))
        ' Drops the main form so the next Start builds a new one that has to load the file from
        ' disk again.
        Forms.frmMain = Nothing
        Start(Login("new"))
        Assert.Equal({"Bank"}, GridNames())
        Forms.frmMain = Nothing
        Assert.Equal({"Enter Master Password", "You entered an incorrect master password"}, Start(Login("old"), Press(DialogResult.OK)))
    End Sub

    <Fact>
    Public Sub Save_AsksForAMasterPasswordFirst_ThenWritesEncrypted()
        Dim file As String = Path.Combine(Folder, "new.zpf")
        Start()
        ' A path is set but no master password exists yet, so Save must ask for one first.
        Settings.Path = file
        Main.dtPasswordRecord.Rows.Add("Bank", "jo", "secret")
        ' Cancelling that prompt stops the save: the status bar says so and no file appears.
        Answering(Sub() Choose("&Save"), Press(DialogResult.Cancel))
        Assert.Equal("The new Master Password was not entered. The password file could not be saved", Main.lblStatusBar.Caption)
        Assert.False(IO.File.Exists(file))
        ' With the path set, only the master password prompt appears before the file is written.
        Assert.Equal({"Maintain Master Password"}, Answering(Sub() Choose("&Save"), NewMaster("pw", "pw")))
        Assert.Equal("The password file was saved.", Main.lblStatusBar.Caption)
        Dim text As String = IO.File.ReadAllText(file)
        Assert.DoesNotContain("Bank", text)
        Assert.DoesNotContain("secret", text)
        Assert.False(Main.dsPassword.HasChanges)
    End Sub

    <Fact>
    Public Sub Save_SaysWhenTheFileCannotBeWritten()
        Start()
        Main.UpdateMasterPasswordDataTable("pw")
        ' The missing subfolder is never created, so writing fails.
        Settings.Path = Path.Combine(Folder, "missing", "vault.zpf")
        Assert.Equal({"The password file could not be saved"}, Answering(Sub() Choose("&Save"), Press(DialogResult.OK)))
        Assert.True(Main.dsPassword.HasChanges)
    End Sub

    <Fact>
    Public Sub SaveAs_WritesNameWithZpf_AndAsksBeforeOverwriting()
        Start()
        Main.UpdateMasterPasswordDataTable("pw")
        Main.dtPasswordRecord.Rows.Add("Bank", "jo", "secret")
        ' The typed .txt extension is replaced: the next assertions find vault.zpf on the desktop
        ' and recorded as the file path.
        Answering(Sub() Choose("Save &As..."), OpenSave("vault.txt"))
        Dim file As String = Path.Combine(desktop, "vault.zpf")
        ' Backslashes become slashes so the stored path compares equal to the desktop path.
        Assert.Equal(file, Settings.Path.Replace("\", "/"))
        Dim written As String = IO.File.ReadAllText(file)
        Main.dtPasswordRecord.Rows.Add("Mail", "ann", "word")
        ' "vault" without an extension names the same vault.zpf, so Save As asks first; answering
        ' No leaves the earlier contents in place.
        Dim seen As List(Of String) = Answering(Sub() Choose("Save &As..."), OpenSave("vault"), Press(DialogResult.No))
        Assert.Equal({"Save Passwords File", "File already exists. Do you wish to overwrite?"}, seen)
        Assert.Equal(written, IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub Open_LoadsThePickedFile_OrSaysItIsDamaged()
        ' The copy must sit in the desktop folder so that OpenSave can pick it among the first
        ' node's children.
        IO.File.Copy(SavedFile("pw", {"Bank", "jo", "secret"}), Path.Combine(desktop, "vault.zpf"))
        ' Plain XML that is not an encrypted password file, so loading reports an error.
        IO.File.WriteAllText(Path.Combine(desktop, "damaged.zpf"), "<PasswordRecord><Name>Bank</Name></PasswordRecord>")
        Start()
        Assert.Equal({"Open Passwords File", "Enter Master Password"}, Answering(Sub() Choose("&Open..."), OpenSave("vault.zpf", True), Login("pw")))
        Assert.Equal({"Bank"}, GridNames())
        Dim seen As List(Of String) = Answering(Sub() Choose("&Open..."), OpenSave("damaged.zpf", True), Press(DialogResult.OK))
        Assert.Equal({"Open Passwords File", "There was an error loading the password file"}, seen)
    End Sub

    ''' <summary>Answers frmOpenSave with the control that has the keyboard and the next two that Tab gives it to, then cancels.</summary>
    Private Shared Function Tabbing(ByVal names As List(Of String)) As Action(Of Form)
        Return Sub(dialog)
                   ' Each of the three rounds records the active control and then moves forward to
                   ' the next tab stop, going into containers and wrapping past the end, as Tab
                   ' does.
                   For tabs As Integer = 0 To 2
                       names.Add(dialog.ActiveControl.Name)
                       dialog.SelectNextControl(dialog.ActiveControl, True, True, True, True)
                   Next
                   Press(DialogResult.Cancel)(dialog)
               End Sub
    End Function

    <Fact>
    Public Sub OpenAndSaveAs_KeyboardStartsInTheTree_AndTabGoesAcrossThenDown()
        Dim open As New List(Of String), save As New List(Of String)
        Start()
        Answering(Sub() Choose("&Open..."), Tabbing(open))
        Answering(Sub() Choose("Save &As..."), Tabbing(save))
        ' Both dialogs start in the tree; next comes the file type box and then Cancel for Open,
        ' but the file name box and then the Open/Save button for Save As.
        Assert.Equal({"TreeList1", "cboFiletype", "butCancel"}, open)
        Assert.Equal({"TreeList1", "txtFilename", "butOpenOrSave"}, save)
    End Sub

    <Fact>
    Public Sub NewFile_AsksAboutUnsavedChanges_ThenEmptiesTheGrid()
        SavedFile("pw", {"Bank", "jo", "secret"})
        Start(Login("pw"))
        Main.dtPasswordRecord.Rows.Add("Mail", "ann", "word")
        Assert.Equal({"Passwords file not saved. Do you wish to continue?"}, Answering(Sub() Choose("&New"), Press(DialogResult.Yes)))
        Assert.Empty(GridNames())
        ' New also clears the file path, so a later save has to ask where to write.
        Assert.Equal("", Settings.Path)
        Assert.Equal("A new password file was created.", Main.lblStatusBar.Caption)
    End Sub

    <Fact>
    Public Sub ShowFileLocation_GivesThePathOrSaysItIsNotSet()
        Start()
        ' Before a path is set the item reports that; afterwards it shows the path exactly as
        ' stored.
        Assert.Equal({"Password file location not set"}, Answering(Sub() Choose("&Show Password File Location"), Press(DialogResult.OK)))
        Settings.Path = "/tmp/vault.zpf"
        Assert.Equal({"/tmp/vault.zpf"}, Answering(Sub() Choose("&Show Password File Location"), Press(DialogResult.OK)))
    End Sub

    <Fact>
    Public Sub LoadXMLFile_SaysWhenTheFileIsMissing()
        Start()
        Assert.Equal({"The specified file could not be found"}, Answering(Sub() Main.LoadXMLFile(Path.Combine(Folder, "gone.zpf")), Press(DialogResult.OK)))
    End Sub

End Class
