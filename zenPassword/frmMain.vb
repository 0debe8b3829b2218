Imports System
Imports System.Data
Imports System.Xml
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Localization
Imports DevExpress.XtraEditors
Partial Public Class frmMain

    Inherits DevExpress.XtraEditors.XtraForm

    'This objects are accessible from any child form
    Friend dsPassword As New DataSet("Password")
    ''' <summary>
    ''' Filled with columns by MakePasswordDataSet and added to dsPassword there. Only row 0 is ever
    ''' read, by CheckPassword and ReturnMasterPassword, and UpdateMasterPasswordDataTable keeps the
    ''' table at no more than one row.
    ''' </summary>
    Friend dtMasterPassword As New DataTable("MasterPassword")
    Friend dtPasswordRecord As New DataTable("PasswordRecord")
    ''' <summary>
    ''' Grid data source set in BindGridControl. It views dtPasswordRecord, and LoadXMLFile sorts it
    ''' by Name after each load.
    ''' </summary>
    Friend dvPasswordRecord As New DataView

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Handle ShowHelpForm call
        If e.KeyCode = Keys.F1 Then
            ShowHelpForm()
        End If
    End Sub


    Private Sub mainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Stored so the cursor can be put back at the end. The early Exit Sub below returns before
        ' that restore.
        Dim currentCursor As Cursor = Windows.Forms.Cursor.Current
        'Set the cursor to wait and store the current cursor
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'Load main form
        Dim strTitle As String = My.Application.Info.AssemblyName & " v" & ReturnApplicationVersion()
        Me.Text = strTitle
        Me.Visible = False

        'Set the install date if it's first run
        If My.Settings.InstallDate = Nothing Then
            ' InstallDate is stamped only on first run, and ReturnDaysSinceApplicationInstalled
            ' measures the trial reminder period from it.
            My.Settings.InstallDate = Today
            My.Settings.Save()
        End If

        'Make the DataSet on form load
        MakePasswordDataSet()
        ' LoadXMLFile returns a boxed Boolean. On first run Path is empty, so it returns False
        ' without showing any message.
        Dim returnValue As Object = LoadXMLFile(My.Settings.Path)

        ' When no file was loaded, the empty grid is bound and the handler ends here. That skips
        ' the login prompt, the reminder dialog and the layout restore. After a successful load
        ' the grid is bound first, then the user must log in.
        If returnValue = False Then
            'Bind the grid to the DataView
            BindGridControl()
            Exit Sub
        Else
            'Bind the grid to the DataView
            BindGridControl()
            LoginPrompt()
        End If

        'Only show the about dialog if the register key is not valid
        If My.Settings.RegistrationValid = False And ReturnDaysSinceApplicationInstalled() > 30 Then
            ' Shown only when registration is not valid and more than 30 days have passed. For
            ' example, 31 days passes the check and 30 does not.
            Me.Cursor = Cursors.WaitCursor
            frmAbout.AboutFormMode = frmAbout.AboutFormModeTypes.ReminderDialog
            frmAbout.ShowDialog()
            Me.Cursor = Cursors.Default
        End If

        ' Runs after binding, so the saved column layout is applied to columns that already have
        ' their field names.
        LoadGridViewLayout()

        'Restore to default cursor icon
        Windows.Forms.Cursor.Current = currentCursor
    End Sub

    ''' <summary>
    ''' On OK the form is made visible and rebound. On cancel both tables are emptied and the
    ''' in-memory Path is cleared. Path is not saved here, so the loaded records do not stay
    ''' available without the master password.
    ''' </summary>
    Friend Sub LoginPrompt()
        If frmLoginPrompt.ShowDialog() = DialogResult.OK Then
            Me.Visible = True
            BindGridControl()
        Else
            dtPasswordRecord.Clear()
            dtMasterPassword.Clear()
            My.Settings.Path = ""
        End If

    End Sub

    ''' <summary>
    ''' Maps the grid columns to the DataTable column names. The Password column gets a custom
    ''' display format with the string "p", so CustomFormatter shows eight asterisks in place of any
    ''' password.
    ''' </summary>
    Private Sub BindGridControl()

        GridControl1.DataSource = dvPasswordRecord
        GridColumn1.FieldName = "Name"
        GridColumn2.FieldName = "Username"

        GridColumn4.FieldName = "Password"
        GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        GridColumn4.DisplayFormat.FormatString = "p"

        Dim displayFormatter As New CustomFormatter
        GridColumn4.DisplayFormat.Format = displayFormatter

    End Sub
    ''' <summary>
    ''' Detaching the data source hides the records while a dialog is open, or before the user logs
    ''' in again from the tray.
    ''' </summary>
    Private Sub UnBindGridControl()
        GridControl1.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Builds the schema that LoadXMLFile and SaveXMLFile depend on. The table names
    ''' "PasswordRecord" and "MasterPassword" must match what the XML holds. It must run only once,
    ''' because adding the same column names a second time throws.
    ''' </summary>
    Friend Sub MakePasswordDataSet()

        'Create the password DataSet
        dtPasswordRecord.Columns.Add("Name", GetType(String))
        dtPasswordRecord.Columns.Add("Username", GetType(String))
        dtPasswordRecord.Columns.Add("Password", GetType(String))

        dtMasterPassword.Columns.Add("MasterPassword", GetType(String))
        dtMasterPassword.Columns.Add("LastLogin", GetType(Date))
        dsPassword.Tables.Add(dtPasswordRecord)
        dsPassword.Tables.Add(dtMasterPassword)
        dvPasswordRecord.Table = dtPasswordRecord

    End Sub
    ''' <summary>
    ''' Replaces rather than appends, so the table holds a single master row. For example, with one
    ''' existing row that row is removed, the new row is added, and the count stays 1. Only the
    ''' first column is filled, so LastLogin is left null.
    ''' </summary>
    Friend Sub UpdateMasterPasswordDataTable(ByVal strMasterPassword As String)

        If dtMasterPassword.Rows.Count > 0 Then
            dtMasterPassword.Rows.RemoveAt(0)
        End If
        dtMasterPassword.Rows.Add(strMasterPassword)

    End Sub

    ''' <summary>
    ''' GetFocusedRowCellValue returns Nothing when no row is focused and DBNull for an empty cell.
    ''' Each case is handled separately. An empty string copies nothing and leaves the status bar
    ''' unchanged.
    ''' </summary>
    Private Sub CopyUsernameToClipboard()
        'Copy the username to the clipboard
        Dim strValue As String
        If GridView1.GetFocusedRowCellValue("Username") IsNot Nothing Then
            'Check to see if it's a DBNULL (Empty) Cell
            If GridView1.GetFocusedRowCellValue("Username").GetType().ToString() = "System.DBNull" Then
                lblStatusBar.Caption = "No Username to Copy"
                Exit Sub
            Else
                strValue = CType(GridView1.GetFocusedRowCellValue("Username"), String)
                If strValue <> "" Then
                    My.Computer.Clipboard.SetText(strValue)
                    Me.lblStatusBar.Caption = "Username Copied to Clipboard"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Focus moves to the Name column before copying. The copy reads the Username of the focused
    ''' row whichever column is focused.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit1_ButtonPressed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit1.ButtonPressed
        'Copy the username to the clipboard
        GridView1.FocusedColumn = GridColumn1
        CopyUsernameToClipboard()
    End Sub
    Private Sub RepositoryItemButtonEdit2_ButtonPressed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit2.ButtonPressed
        'Copy the password to the clipboard
        GridView1.FocusedColumn = GridColumn1
        CopyPasswordToClipboard()
    End Sub

    ''' <summary>
    ''' Same null, DBNull and empty-string handling as CopyUsernameToClipboard, applied to the
    ''' Password field. The real value is copied, not the masked display text.
    ''' </summary>
    Private Sub CopyPasswordToClipboard()
        'Copy the password to the clipboard
        Dim strValue As String
        If GridView1.GetFocusedRowCellValue("Password") IsNot Nothing Then
            'Check to see if it's a DBNULL (Empty) Cell
            If GridView1.GetFocusedRowCellValue("Password").GetType().ToString() = "System.DBNull" Then
                lblStatusBar.Caption = "No Password to Copy"
                Exit Sub
            Else
                strValue = CType(GridView1.GetFocusedRowCellValue("Password"), String)
                If strValue <> "" Then
                    My.Computer.Clipboard.SetText(strValue)
                    Me.lblStatusBar.Caption = "Password Copied to Clipboard"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an untyped Boolean. It reads the whole file, decrypts it with AiEncryptor1, and
    ''' loads the XML with its inline schema into dsPassword. An empty path returns False quietly,
    ''' while a missing named file shows an error.
    ''' </summary>
    Friend Function LoadXMLFile(ByVal strFilePath As String)

        'Check the file exists
        If My.Computer.FileSystem.FileExists(strFilePath) = False Then
            If strFilePath = "" Then ' No filepath specified
                Return False
            Else
                XtraMessageBox.Show("The specified file could not be found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        'Since the password file is encrypted we have to do some extra 
        'stuff to get it into an XML DataSet
        Try
            'Read from file
            Dim strPasswordFileFullText As String = My.Computer.FileSystem.ReadAllText(strFilePath)

            'Decrypt text
            Dim strFull As String = AiEncryptor1.DecryptString(strPasswordFileFullText)

            'Dump the text to a string reader
            Dim sr As New StringReader(strFull)


            'Dump the datasets contents
            dtPasswordRecord.Clear()
            ' Both tables are cleared only after decryption succeeds. A decryption failure leaves
            ' the current records untouched, but a ReadXml failure leaves them empty.
            dtMasterPassword.Clear()

            'Read xml from sr string reader
            dsPassword.ReadXml(sr, XmlReadMode.ReadSchema)
            dvPasswordRecord.Sort = "Name ASC"
            ' Marks the loaded rows as unchanged, so HasChanges in butNew and FormClosing only
            ' reports later edits.
            dsPassword.AcceptChanges()

            'Close and dispose
            sr.Dispose()

            'Set the path and save the settings 
            My.Settings.Path = strFilePath
            ' Persisting the path lets mainForm_Load reopen this file on the next start, and lets
            ' butSave overwrite it without asking.
            My.Settings.Save()

            Return True

        Catch ex As Exception
            ' Any read, decrypt or parse error ends up here. The caller only sees False, and the
            ' message text goes to the console.
            XtraMessageBox.Show("There was an error loading the password file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Console.WriteLine(ex.Message)
            Return False
        End Try


    End Function

    Private Sub butExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butExit.ItemClick
        Me.Close()
    End Sub

    Private Sub butOpen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butOpen.ItemClick

        'Load password file
        Cursor.Current = Cursors.WaitCursor
        ' The grid stays detached while the open dialog runs and is rebound after it closes,
        ' whatever the dialog did.
        UnBindGridControl()

        'Create the forms and show dialogs 
        Dim frm As New frmOpenSave
        frm.FormType = frmOpenSave.FormTypes.OpenForm
        frm.ShowDialog()

        'Dispose
        frm.Dispose()
        frm = Nothing
        BindGridControl()

    End Sub

    Private Sub butNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butNew.ItemClick


        ' Unsaved edits need confirmation. Choosing No leaves the current records and path as they
        ' are.
        If dsPassword.HasChanges Then
            Dim returnValue As DialogResult
            returnValue = XtraMessageBox.Show("Passwords file not saved. Do you wish to continue?", "Query", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If returnValue = Windows.Forms.DialogResult.Yes Then
                'Create a new empty password file 
                dtPasswordRecord.Clear()
                dtMasterPassword.Clear()
                lblStatusBar.Caption = "A new password file was created."
            Else
                Exit Sub
            End If
        End If

        'Create a new empty password file
        My.Settings.Path = ""
        ' The empty saved Path keeps the old file from loading on next start, and makes butSave
        ' fall back to SaveAs.
        My.Settings.Save()
        dtPasswordRecord.Clear()
        dtMasterPassword.Clear()
        lblStatusBar.Caption = "A new password file was created."

    End Sub


    ''' <summary>
    ''' Returns False only when no master password exists and the dialog is not confirmed. butSave
    ''' uses it to stop saving a file that has no master password.
    ''' </summary>
    Friend Function CheckIfMasterPasswordIsSet() As Boolean
        'Check if master password is set. If not prompt the user
        If ReturnMasterPassword() = "" Then
            If frmMasterPassword.ShowDialog() = DialogResult.OK Then
                lblStatusBar.Caption = "The new Master Password was saved"
                Return True
            Else
                lblStatusBar.Caption = "The new Master Password was not entered. The password file could not be saved"
                Return False
            End If
        Else
            Return True
        End If
    End Function

    Private Sub butSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butSave.ItemClick
        ' Saving goes no further unless a master password exists or the user has just entered one.
        If CheckIfMasterPasswordIsSet() = False Then
            Exit Sub
        End If

        If String.IsNullOrEmpty(My.Settings.Path) = False Then
            ' Overwrites the file last loaded or saved. With no path yet, SaveAs lets the user
            ' choose one.
            SaveXMLFile(True, My.Settings.Path)
        Else
            SaveAs()
        End If

    End Sub

    ''' <summary>
    ''' Reverses LoadXMLFile: it writes the schema and data to a string, encrypts it, and replaces
    ''' the file contents. Changes are accepted only after the write succeeds, so after a failed
    ''' save the close prompt still offers to save.
    ''' </summary>
    Friend Sub SaveXMLFile(ByVal bolUpdateCaption As Boolean, ByVal strSavePath As String)

        Try


            Dim sw As New StringWriter
            'Dump contents of DataSet to an XML file
            dsPassword.WriteXml(sw, XmlWriteMode.WriteSchema)
            'Converts the XML object to a string for encrypting
            Dim strStringFromXMLDoc = sw.ToString
            'Encrypt text 
            Dim strEncryptedText As String = AiEncryptor1.EncryptString(strStringFromXMLDoc)
            'Save text 
            My.Computer.FileSystem.WriteAllText(strSavePath, strEncryptedText, False)

            If bolUpdateCaption Then
                lblStatusBar.Caption = "The password file was saved."
            End If

            'Accept changes to both tables so the save dialog doesn't show when it shouldn't 
            dtMasterPassword.AcceptChanges()
            ' Accepting both tables resets HasChanges, which the New and closing prompts check.
            dtPasswordRecord.AcceptChanges()

            'Set the path and save the settings 
            My.Settings.Path = strSavePath
            ' The save target becomes the current path, so later plain saves and the next start
            ' use it.
            My.Settings.Save()
            sw.Dispose()

        Catch ex As Exception
            XtraMessageBox.Show("The password file could not be saved", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Console.WriteLine(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Compares the supplied text with the master password in row 0. At least one master row must
    ''' exist, because Rows(0) throws on an empty table.
    ''' </summary>
    Friend Function CheckPassword(ByVal strSuppliedPassword As String)
        'Pass by value the password and whether it matches is validated
        Dim strMasterPassword As String = CType(dtMasterPassword.Rows(0).Item(0), String)
        If strSuppliedPassword = strMasterPassword Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns "" when there is no master row. CheckIfMasterPasswordIsSet and ShowMainForm treat ""
    ''' as no master password being set.
    ''' </summary>
    Friend Function ReturnMasterPassword()

        If dtMasterPassword.Rows.Count = 0 Then
            Return ""
        Else
            Return dtMasterPassword.Rows(0).Item(0).ToString
        End If

    End Function


    Private Sub butMaintainMasterPassword_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butMaintainMasterPassword.ItemClick
        Me.Cursor = Cursors.WaitCursor
        ' The status text changes only when the dialog returns OK.
        If frmMasterPassword.ShowDialog() = DialogResult.OK Then
            lblStatusBar.Caption = "The new Master Password was saved"
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The prompt offers only Yes or No, so closing cannot be cancelled from here. No discards
    ''' unsaved edits. A missing path goes through SaveAs.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'Register to see if user wants to to save first (or want to cancel the closing of the app)
        If dsPassword.HasChanges Then
            Dim returnValue As DialogResult
            returnValue = XtraMessageBox.Show("Do you wish to save the passwords file?", "Query", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If returnValue = Windows.Forms.DialogResult.Yes Then
                If String.IsNullOrEmpty(My.Settings.Path) = False Then
                    SaveXMLFile(False, My.Settings.Path)
                Else
                    SaveAs()
                End If
            End If
        End If

        'Save GridView layout
        Try
            ' Layout save errors are ignored so they never block closing.
            SaveGridViewLayout()
        Catch ex As Exception

        End Try


        'Clear the clipboard for security reasons 
        My.Computer.Clipboard.Clear()

    End Sub


    Private Sub butSaveAs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butSaveAs.ItemClick

        SaveAs()

    End Sub

    Private Sub SaveAs()
        ' The dialog runs in save mode and is disposed right after it closes.
        Cursor.Current = Cursors.WaitCursor
        Dim frm As New frmOpenSave
        frm.FormType = frmOpenSave.FormTypes.SaveForm
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub BarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        DeleteRowFromGridControl()
    End Sub

    Private Sub DeleteRowFromGridControl()
        ' Deleting through the bound view marks the underlying DataRows deleted, which makes
        ' dsPassword.HasChanges true until the next save.
        GridView1.DeleteSelectedRows()
        Me.lblStatusBar.Caption = "Password Record Deleted"
    End Sub

    Private Sub BarButtonItem4_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        CopyUsernameToClipboard()
    End Sub

    Private Sub BarButtonItem5_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        CopyPasswordToClipboard()
    End Sub


    Private Sub BarButtonItem6_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        AddRowToGridControl()
    End Sub

    Private Sub AddRowToGridControl()
        ' Adds a row through the view into dtPasswordRecord via the DataView.
        GridView1.AddNewRow()
    End Sub

    Private Sub BarButtonItem7_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        AddRowToGridControl()
    End Sub

    Private Sub BarButtonItem13_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
        DeleteRowFromGridControl()
    End Sub

    Private Sub BarButtonItem14_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem14.ItemClick
        CopyUsernameToClipboard()
    End Sub

    Private Sub BarButtonItem15_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem15.ItemClick
        CopyPasswordToClipboard()
    End Sub

    ''' <summary>
    ''' Minimizing hides the form to the tray, stops the inactivity timer and clears the clipboard.
    ''' Normal or maximized shows it again and restarts the timer. InactiveTimer1_UserInactive
    ''' relies on this by simply minimizing.
    ''' </summary>
    Private Sub frmMain_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        'Minimize the app to the SysTray when the window is minimized
        If Me.WindowState = FormWindowState.Minimized Then
            NotifyIcon1.Visible = True
            Me.Visible = False
            'Stop inactivity when the app is minimized
            InactiveTimer1.Enabled = False
            My.Computer.Clipboard.Clear()
        End If
        If Me.WindowState = FormWindowState.Normal Then
            NotifyIcon1.Visible = False
            'Start inactivity when the app is restored
            InactiveTimer1.Enabled = True
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            NotifyIcon1.Visible = False
            'Start inactivity when the app is maximized
            InactiveTimer1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Writes Layout.xml next to the executable, the same path LoadGridViewLayout reads. Write
    ''' failures, such as a read-only folder, are ignored.
    ''' </summary>
    Private Sub SaveGridViewLayout()
        'Save GridView layout
        Dim applicationPath As String = My.Application.Info.DirectoryPath
        Dim fileName As String = "\Layout.xml"
        Try
            Me.GridView1.SaveLayoutToXml(applicationPath & fileName)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Does nothing when no saved layout file exists.
    ''' </summary>
    Private Sub LoadGridViewLayout()
        Dim layoutFilePath As String = My.Application.Info.DirectoryPath & "\Layout.xml"
        Dim bolLayoutFileExists As Boolean = My.Computer.FileSystem.FileExists(layoutFilePath)
        If bolLayoutFileExists = True Then
            'Restore GridView layout
            Try
                Me.GridView1.RestoreLayoutFromXml(layoutFilePath)
                ' A column filter saved with the layout is removed, so no records are hidden when
                ' the program starts.
                Me.GridView1.ClearColumnsFilter()

            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Used when the form comes back from the tray. With a master password set, the grid is
    ''' detached and LoginPrompt must return OK to rebind it. A cancel there clears both tables.
    ''' </summary>
    Friend Sub ShowMainForm()

        'Show the password prompt before the password information is shown 
        If ReturnMasterPassword() <> "" Then
            UnBindGridControl()
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
            LoginPrompt()
        Else
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ShowMainForm()
    End Sub

    Friend Function ReturnApplicationVersion() As String
        Return My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
    End Function

    Private Sub ShowHelpForm()
        ' The address is handed to the shell through Process.Start, which opens it in the default
        ' browser.
        Dim strHelpFilePath As String = "http://www.softwarehouse.example/zenPasswordManual.html"
        Dim appProcess As Process
        appProcess = New Process
        appProcess.StartInfo.FileName = strHelpFilePath
        Try
            ' A failure to start the browser is reported in a message box instead of being raised.
            appProcess.Start()
        Catch ex As Exception
            XtraMessageBox.Show("Unable to load the Help file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Sub PurchaseProgram()
        Dim appProcess As Process
        appProcess = New Process
        Dim startInfo As String = "www.softwarehouse.example/purchase.html"
        appProcess.StartInfo.FileName = startInfo
        Try
            ' Same approach as ShowHelpForm: the shell opens the purchase page, and a failure
            ' shows a message.
            appProcess.Start()
        Catch ex As Exception
            XtraMessageBox.Show("Unable to open web browser!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BarButtonItem18_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem18.ItemClick
        ShowHelpForm()
    End Sub

    Private Sub BarButtonItem17_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem17.ItemClick
        Me.Cursor = Cursors.WaitCursor
        frmAbout.AboutFormMode = frmAbout.AboutFormModeTypes.AboutDialog
        frmAbout.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butShowPasswordFileLocation_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butShowPasswordFileLocation.ItemClick

        Dim strMessage As String
        ' Shows the stored path, or fixed text when none is set, for example after New or a
        ' cancelled login.
        If My.Settings.Path <> "" Then
            strMessage = My.Settings.Path
        Else
            strMessage = "Password file location not set"
        End If
        DevExpress.XtraEditors.XtraMessageBox.Show(strMessage, "Password File Location", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub GridView1_ColumnFilterChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView1.ColumnFilterChanged

        ' Only the first filter condition is looked at. A filter on any column other than Name or
        ' Username leaves the status caption unchanged. Clearing every filter resets it to
        ' "Ready".
        If GridView1.ActiveFilterCriteria Is Nothing = False Then
            Dim filter As DevExpress.XtraGrid.Views.Base.ViewFilter = GridView1.ActiveFilter
            If filter(0) Is Nothing = False Then
                Dim strColumnName As String = filter(0).Column.Name
                Select Case strColumnName
                    Case "GridColumn1"
                        lblStatusBar.Caption = "NB: Column filter applied to Name column"
                    Case "GridColumn2"
                        lblStatusBar.Caption = "NB: Column filter applied to Username column"
                End Select
            End If
        Else
            lblStatusBar.Caption = "Ready"
        End If


    End Sub

    Private Sub InactiveTimer1_UserInactive() Handles InactiveTimer1.UserInactive
        ' Minimizing goes through frmMain_ClientSizeChanged, which hides the form and clears the
        ' clipboard. Coming back through the tray icon then asks for the login again.
        Me.WindowState = FormWindowState.Minimized

    End Sub

    Private Sub butRegister_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butRegister.ItemClick
        Me.Cursor = Cursors.WaitCursor
        frmRegister.ShowDialog()
        Me.Cursor = Cursors.Default

    End Sub

    Friend Function ReturnDaysSinceApplicationInstalled() As Integer
        ' Whole days between two dates, both at midnight. For example, two days after install this
        ' returns 2.
        ReturnDaysSinceApplicationInstalled = CInt(Today.Subtract(My.Settings.InstallDate).TotalDays)
    End Function


    Private Sub butPurchase_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles butPurchase.ItemClick
        PurchaseProgram()


    End Sub

    ''' <summary>
    ''' Masks the password column in the grid. GetFormat returns this object for any requested type,
    ''' and Format turns the "p" format string into eight asterisks. Because of that fixed mask, the
    ''' display never reveals the password's length.
    ''' </summary>
    Public Class CustomFormatter
        Implements IFormatProvider, ICustomFormatter

        ' IFormatProvider.GetFormat implementation.
        Public Function GetFormat(ByVal type As Type) As Object _
           Implements IFormatProvider.GetFormat
            Return Me
        End Function

        ' ICustomFormatter.Format implementation.
        Public Function Format(ByVal formatString As String, _
                               ByVal arg As Object, _
                               ByVal formatProvider As IFormatProvider) As String _
               Implements ICustomFormatter.Format

            ' ToString is called before the format check, so arg must not be Nothing even when the
            ' format string is "p".
            Dim strValue As String = arg.ToString()
            If formatString = "p" Then Return "********"

            Return strValue

        End Function
    End Class

End Class
