' Lets the user browse the desktop, documents folder and drives to pick a password file to open or
' a place to save one, with the mode chosen by FormType before the form loads. The tree is filled
' lazily: Load adds the top nodes, and BeforeExpand reads a folder's subfolders and ".zpf" files
' only when it is first expanded, using each node's Tag as a not-yet-loaded flag. Each node stores
' a directory path in column 0, a display name in column 1, a kind in column 2 and a size in
' column 3. Open and save both read the directory from the selected node and the name from
' txtFilename, then hand the full path to frmMain and close.
Imports System.IO
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Data

Public Class frmOpenSave

    ''' <summary>
    ''' Read by Load and by every open/save branch; if it is never set it stays 0, which matches
    ''' neither mode.
    ''' </summary>
    Private objFormType As FormTypes
    ''' <summary>
    ''' Upper-cased first character of the previous key's name, used by KeyDown to tell a repeated
    ''' letter from a new one.
    ''' </summary>
    Private strLastKeyPressed As String

    ''' <summary>
    ''' Names already jumped to by the current letter in KeyDown's type-to-find, so repeated presses
    ''' move to the next match.
    ''' </summary>
    Private collectionItems As New System.Collections.ObjectModel.Collection(Of String)

#Region " Properties "

    Public Enum FormTypes
        OpenForm = 2
        SaveForm = 3
    End Enum

    Public Enum SupportedFileTypes
        PasswordFile = 1
        FolderLink = 2
        UnsupportedFileType = 3
    End Enum

    Public Property FormType() As FormTypes
        Get
            FormType = objFormType
        End Get
        Set(ByVal Value As FormTypes)
            objFormType = Value
        End Set
    End Property

    Public Property LastKeyPressed() As String
        Get
            LastKeyPressed = strLastKeyPressed
        End Get
        Set(ByVal Value As String)
            strLastKeyPressed = Value
        End Set
    End Property

#End Region

#Region " Button Clicks "

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        TreeList1.ClearNodes()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Me.Dispose()
    End Sub

#End Region

#Region " Form Load/Close "

    Private Sub frmOpenSave_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TreeList1.Dispose()
    End Sub

    Private Sub frmOpenSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The two modes only differ in captions and whether the name box and button start enabled;
        ' open mode enables the button later in AfterFocusNode.
        If FormType = FormTypes.OpenForm Then
            Me.Text = "Open Passwords File"
            butOpenOrSave.Text = "Open"
            txtFilename.Enabled = False
            butOpenOrSave.Enabled = False
        End If
        If FormType = FormTypes.SaveForm Then
            Me.Text = "Save Passwords File"
            butOpenOrSave.Text = "Save"
            txtFilename.Enabled = True
            butOpenOrSave.Enabled = True
        End If
        ' State image indices used below: 0 and 1 for closed and open folders, 3 to 5 for drive
        ' kinds, 6 and 7 for files.
        TreeList1.StateImageList = ImageList1

        ' Root nodes are added here with Nothing as parent; their contents are loaded later on
        ' expansion.
        InitialiseSpecialDirectories(My.Computer.FileSystem.SpecialDirectories.Desktop, "Desktop", Nothing)
        InitialiseSpecialDirectories(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "MyDocuments", Nothing)
        InitialiseDrives(Nothing)
    End Sub

#End Region

#Region " Initialise Special Directories "

    Private Sub InitialiseSpecialDirectories(ByVal strSpecialDirectoryPath As String, ByVal strSpecialDirectoryName As String, ByVal pNode As TreeListNode)

        ' load the top node
        TreeList1.BeginUnboundLoad()
        Try
            ' Column 0 holds the full path, which BeforeExpand later reads back to list the
            ' folder.
            Dim drNode As TreeListNode = TreeList1.AppendNode(New Object() {strSpecialDirectoryPath, strSpecialDirectoryName, "Special", Nothing}, pNode)
            drNode.StateImageIndex = 0

            ' Populate each direction.
            Dim bolHasChildren As Boolean = HasFiles(strSpecialDirectoryPath)
            ' HasChildren shows the expand button; a non-Nothing Tag (even False) tells
            ' BeforeExpand the folder still needs loading.
            drNode.HasChildren = bolHasChildren
            drNode.Tag = bolHasChildren
        Catch e As Exception

        End Try
        ' Called after the Try so the unbound load is always closed, even when HasFiles throws on
        ' an unreadable folder.
        TreeList1.EndUnboundLoad()
    End Sub

#End Region

#Region " Initialise Drives "

    Private Sub InitialiseDrives(ByVal pNode As TreeListNode)

        TreeList1.BeginUnboundLoad()
        ' A Try per drive, as for folders: if reading one drive throws (e.g. VolumeLabel or
        ' HasFiles on a drive that is not ready), the later drives are still added.
        Dim drives() As DriveInfo = DriveInfo.GetDrives()
        Dim drNode As TreeListNode
        Dim di As DriveInfo
        For Each di In drives
            Try
                drNode = TreeList1.AppendNode(New Object() {di.Name, di.Name & " " & di.VolumeLabel, "Drive", Nothing}, pNode)

                Select Case di.DriveType
                    Case DriveType.CDRom : drNode.StateImageIndex = 3
                    ' Other drive types get no explicit image and keep the node's default index.
                    Case DriveType.Fixed, DriveType.NoRootDirectory, DriveType.Ram, DriveType.Unknown, DriveType.Removable : drNode.StateImageIndex = 4
                    Case DriveType.Network : drNode.StateImageIndex = 5
                End Select

                Dim bolHasChildren As Boolean = HasFiles(di.Name)
                drNode.HasChildren = bolHasChildren
                ' Tag is set to True for every drive, so the first expansion always loads its
                ' contents.
                drNode.Tag = True

            Catch
            End Try
        Next
        TreeList1.EndUnboundLoad()
    End Sub

#End Region

#Region " Initialise Folders "

    Private Sub InitialiseFolders(ByVal strFolderPath As String, ByVal pNode As TreeListNode)
        Dim directories As String()
        Dim strDirectory As String

        TreeList1.BeginUnboundLoad()

        Try
            ' An error listing the folder itself (for example access denied) is swallowed by the
            ' outer Try and leaves the node with no children.
            directories = System.IO.Directory.GetDirectories(strFolderPath)

            For Each strDirectory In directories
                Try
                    Dim di As DirectoryInfo = New DirectoryInfo(strDirectory)
                    Dim n As TreeListNode = TreeList1.AppendNode(New Object() {strDirectory, di.Name, "Folder", Nothing}, pNode)
                    n.StateImageIndex = 0

                    ' A folder that HasFiles reports empty keeps Tag as Nothing and shows no
                    ' expand button, so it is never loaded.
                    n.HasChildren = HasFiles(strDirectory)
                    If n.HasChildren = True Then n.Tag = True
                Catch
                End Try
            Next

        Catch
        End Try
        TreeList1.EndUnboundLoad()
    End Sub

#End Region

#Region " Initialise Files "

    Private Sub InitialiseFiles(ByVal strFilepath As String, ByVal pNode As TreeListNode)
        Dim files As String()
        Dim strFile As String

        Try
            ' Only files that ReturnFileType accepts become nodes; other files are skipped. Files
            ' are appended after the folders added by InitialiseFolders.
            files = System.IO.Directory.GetFiles(strFilepath)

            For Each strFile In files
                Dim fi As FileInfo = New FileInfo(strFile)
                Dim FileType As SupportedFileTypes = ReturnFileType(fi.FullName)
                If Not (FileType = SupportedFileTypes.UnsupportedFileType) Then
                    ' Size is shown in thousands of bytes, e.g. a 2500-byte file shows as 2.5.
                    Dim dblSize As Double = fi.Length / 1000
                    ' For files, column 0 holds the containing directory rather than the file's
                    ' own path; the open, save and key handlers join it with column 1 to rebuild
                    ' the full name.
                    Dim n As TreeListNode = TreeList1.AppendNode(New Object() {fi.DirectoryName, fi.Name, "File", dblSize.ToString}, pNode)
                    If FileType = SupportedFileTypes.FolderLink Then n.StateImageIndex = 6
                    If FileType = SupportedFileTypes.PasswordFile Then n.StateImageIndex = 7
                    n.HasChildren = False
                End If
            Next
        Catch
        End Try
    End Sub

#End Region

#Region " Get the type of file "

    Private Function ReturnFileType(ByVal strPath As String) As SupportedFileTypes
        Dim fi As FileInfo
        ' A path that is not an existing file, such as a folder, is rejected here, so directory
        ' nodes never count as password files.
        If My.Computer.FileSystem.FileExists(strPath) = True Then
            fi = New IO.FileInfo(strPath)
        Else
            Return SupportedFileTypes.UnsupportedFileType
        End If

        ' The upper-cased comparison makes ".zpf", ".ZPF" and ".Zpf" all match.
        Select Case fi.Extension.ToUpper
            Case ".ZPF" ' Password File
                Return SupportedFileTypes.PasswordFile
        End Select
        Return SupportedFileTypes.UnsupportedFileType
    End Function

#End Region

#Region " Shortcut Link Info "

    ''' <summary>
    ''' Uses the Windows Script Host shell COM object late-bound to read a shortcut's TargetPath and
    ''' returns it as an Object.
    ''' </summary>
    Private Function ReturnLinkTarget(ByVal strLinkPath As String) As Object
        Dim ShortCut
        Dim StrOrigPath
        Dim Shellobj

        Shellobj = CreateObject("WScript.Shell")
        ShortCut = Shellobj.CreateShortcut(strLinkPath)
        StrOrigPath = ShortCut.TargetPath

        Return StrOrigPath
    End Function

#End Region

#Region " Check if Folder contains any child files "

    ''' <summary>
    ''' True when the folder directly holds a ".zpf" file or has any subfolder at all; a folder
    ''' whose subfolders hold no password files still counts. Exceptions from the directory calls
    ''' are left to the caller's Try.
    ''' </summary>
    Private Function HasFiles(ByVal path As String) As Boolean
        Dim files As String() = IO.Directory.GetFiles(path, "*.zpf")

        If files.Length > 0 Then
            Return True
        End If

        Dim dirs As String() = IO.Directory.GetDirectories(path)
        If dirs.Length > 0 Then
            Return True
        End If

        ' nothing found!
        Return False
    End Function

#End Region

#Region " BeforeExpand / AfterExpand / AfterCollapse "

    Private Sub treeList1_BeforeExpand(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.BeforeExpandEventArgs) Handles TreeList1.BeforeExpand
        ' Tag is Nothing once a node has been loaded (or for a folder with no children), so
        ' re-expanding does not append duplicate nodes.
        If e.Node.Tag Is Nothing Then Exit Sub
        Dim c As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' load subfolders
        InitialiseFolders(e.Node.GetDisplayText("Path"), e.Node)
        ' load files
        InitialiseFiles(e.Node.GetDisplayText("Path"), e.Node)
        ' unset the tag
        e.Node.Tag = Nothing
        ' Restores whatever cursor was current before loading.
        System.Windows.Forms.Cursor.Current = c
    End Sub

    Private Sub treeList1_AfterExpand(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.NodeEventArgs) Handles TreeList1.AfterExpand
        ' set the image
        If e.Node.StateImageIndex < 2 Then e.Node.StateImageIndex = 1
        ' Focusing the node also raises AfterFocusNode, which updates the open button.
        TreeList1.FocusedNode = e.Node
    End Sub

    Private Sub treeList1_AfterCollapse(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.NodeEventArgs) Handles TreeList1.AfterCollapse
        ' set the image
        If e.Node.StateImageIndex < 2 Then e.Node.StateImageIndex = 0
    End Sub

#End Region

#Region " DoubleClick to Open "

    Private Sub TreeList1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeList1.DoubleClick
        ' For a folder node, column 0 is already the folder's full path, so joining it with the
        ' name gives no existing file and nothing happens below.
        Dim objTreeListNode As TreeListNode = TreeList1.Selection(0)
        Dim strFilename, strFilePath As String
        strFilename = objTreeListNode(1)
        strFilePath = objTreeListNode(0)
        Dim objFilenameInfo As IO.FileInfo = New IO.FileInfo(strFilePath & "\" & strFilename)

        Dim FileType As SupportedFileTypes = ReturnFileType(objFilenameInfo.FullName)
        If FileType = SupportedFileTypes.PasswordFile And FormType = FormTypes.OpenForm Then
            txtFilename.Text = strFilename
            OpenPasswordFile()
        End If
        ' In save mode, double-clicking an existing password file saves over it; SavePasswordFile
        ' will ask before overwriting because the file exists.
        If FileType = SupportedFileTypes.PasswordFile And FormType = FormTypes.SaveForm Then
            txtFilename.Text = strFilename
            SavePasswordFile()
        End If
    End Sub

#End Region

#Region " Open / Save "

    Private Sub butOpenOrSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpenOrSave.Click
        OpenOrSave()
    End Sub

    ''' <summary>
    ''' Any mode other than OpenForm, including an unset FormType, goes to the save path.
    ''' </summary>
    Private Sub OpenOrSave()

        If FormType = FormTypes.OpenForm Then
            OpenPasswordFile()
        Else
            SavePasswordFile()
        End If

    End Sub

#Region " Save "

    Private Sub SavePasswordFile()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        ' When frmMain reports no master password, the form is re-enabled and nothing is written.
        If frmMain.CheckIfMasterPasswordIsSet = False Then
            Me.Enabled = True
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        Else
            Dim objTreeListNode As TreeListNode = TreeList1.Selection(0)
            ' Column 0 is the folder itself for folder and drive nodes and the containing folder
            ' for file nodes, so either selection gives the target directory.
            Dim strFilePath As String = CType(objTreeListNode(0), String)
            Dim objFileInfo As New IO.FileInfo(strFilePath & "\" & txtFilename.Text)
            Dim strFileNamePath As String = ReturnUpdatedFileExtension(objFileInfo)

            If My.Computer.FileSystem.FileExists(strFileNamePath) Then
                Dim Answer As Windows.Forms.DialogResult
                Answer = DevExpress.XtraEditors.XtraMessageBox.Show("File already exists. Do you wish to overwrite?", "Query", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                ' Choosing No leaves the form open and re-enabled so another name can be typed.
                If Answer = Windows.Forms.DialogResult.Yes Then
                    frmMain.SaveXMLFile(True, strFileNamePath) ' Save File
                    Me.Close()
                    Me.Dispose()
                Else
                    Me.Enabled = True
                End If
            Else
                frmMain.SaveXMLFile(True, strFileNamePath) ' Save File
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forces the ".zpf" extension: "notes" becomes "notes.zpf", "notes.txt" becomes "notes.zpf",
    ''' and "notes.ZPF" is returned unchanged.
    ''' </summary>
    Private Function ReturnUpdatedFileExtension(ByVal objFileInfo As IO.FileInfo) As String
        If objFileInfo.Extension.ToUpper = "" Then
            Dim strPath As String = objFileInfo.FullName & ".zpf"
            Return strPath
        End If

        If Not (objFileInfo.Extension.ToUpper = ".ZPF") Then
            Dim strPath As String = System.IO.Path.ChangeExtension(objFileInfo.FullName, ".zpf")
            Return strPath
        End If

        Return objFileInfo.FullName

    End Function

#End Region

#Region " Open "

    Private Sub OpenPasswordFile()
        Dim c As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        Dim objTreeListNode As TreeListNode = TreeList1.Selection(0)
        Dim strFilePath As String = CType(objTreeListNode.GetValue(0), String)
        Dim strFileName As String = txtFilename.Text
        ' LoginPrompt runs only after frmMain reports a successful load; the form is then cleared,
        ' closed and disposed whether or not the load worked.
        If frmMain.LoadXMLFile(strFilePath & "\" & strFileName) = True Then
            frmMain.LoginPrompt()
        Else
            Me.Enabled = True
        End If

        TreeList1.ClearNodes()
        Me.Close()
        System.Windows.Forms.Cursor.Current = c
        Me.Dispose()
    End Sub

#End Region

#End Region

#Region " Focus Node "

    Private Sub TreeList1_AfterFocusNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.NodeEventArgs) Handles TreeList1.AfterFocusNode
        ' Runs only in open mode; in save mode txtFilename keeps what the user typed.
        If (Not (TreeList1.Selection(0) Is Nothing)) And (FormType = FormTypes.OpenForm) Then
            Dim objTreeListNode As TreeListNode = TreeList1.Selection(0)
            Dim strFilename, strFilePath As String
            strFilename = CType(objTreeListNode(1), String)
            strFilePath = CType(objTreeListNode(0), String)
            Dim FileType As SupportedFileTypes = ReturnFileType(strFilePath & "\" & strFilename)
            ' The button is enabled only while an existing password file is focused, which keeps
            ' Open from running on a folder.
            If FileType = SupportedFileTypes.PasswordFile Then
                txtFilename.Text = strFilename
                butOpenOrSave.Enabled = True
            Else
                butOpenOrSave.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keyboard handling for the tree: Escape closes, Enter opens/saves or toggles a folder, and
    ''' letter keys jump between nodes whose names start with that letter.
    ''' </summary>
    Private Sub TreeList1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeList1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        ' Navigation, modifier and Tab keys return early so they neither reset nor feed the
        ' type-to-find state.
        If e.KeyCode = Keys.Up Then Exit Sub
        If e.KeyCode = Keys.Down Then Exit Sub
        If e.KeyCode = Keys.Left Then Exit Sub
        If e.KeyCode = Keys.Right Then Exit Sub
        If e.KeyCode = Keys.Control Then Exit Sub
        If e.KeyCode = Keys.Alt Then Exit Sub
        If e.KeyCode = Keys.Shift Then Exit Sub
        If e.KeyCode = Keys.ShiftKey Then Exit Sub
        If e.KeyCode = Keys.ControlKey Then Exit Sub
        If e.KeyCode = Keys.Capital Then Exit Sub
        If e.KeyCode = Keys.Tab Then Exit Sub
        If txtFilename.Focused Then Exit Sub
        If cboFiletype.Focused Then Exit Sub

        ' Typing a different letter than last time starts a fresh cycle through the matches.
        If Not (e.KeyCode.ToString.Substring(0, 1).ToUpper = LastKeyPressed) Then collectionItems.Clear()

        LastKeyPressed = e.KeyCode.ToString.Substring(0, 1).ToUpper()

        ' When TestIfFileExists is True (an existing file is focused, or no node is focused at
        ' all), Enter acts like the Open/Save button.
        If e.KeyCode = Keys.Enter And Not butCancel.Focused And TestIfFileExists() = True Then
            OpenOrSave()
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter And Not butCancel.Focused And TestIfFileExists() = False Then
            ' Enter on a folder or drive flips its expanded state, which triggers the lazy load on
            ' first expansion.
            If TreeList1.FocusedNode.Expanded = False Then
                TreeList1.FocusedNode.Expanded = True
            Else
                TreeList1.FocusedNode.Expanded = False
            End If

            Exit Sub
        End If

        Dim strKeyPressed As String = e.KeyData.ToString.Substring(0, 1).ToUpper

        Dim nodeCol As DevExpress.XtraTreeList.Nodes.TreeListNodes
        ' A top-level node searches its own children; any other node searches its siblings.
        If TreeList1.FocusedNode.ParentNode Is Nothing Then
            nodeCol = TreeList1.FocusedNode.Nodes 'RootNode
        Else
            nodeCol = TreeList1.FocusedNode.ParentNode.Nodes 'RootNode
        End If

        ' Counts the matches first so the cycle below knows when every match has been visited.
        Dim intNodeWithKeyCounter As Integer = 0
        Dim objTreeListNode1 As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim strFirstLetterUpper As String
        For Each objTreeListNode1 In nodeCol
            strFirstLetterUpper = objTreeListNode1(1).ToString.Substring(0, 1).ToUpper
            If strFirstLetterUpper = strKeyPressed Then
                intNodeWithKeyCounter += 1
            End If
        Next

        Dim objTreeListNode As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim strFirstLetter As String
        Dim strFullString As String
        ' Focuses the first match not yet visited. For example, with siblings "Alpha", "Apple",
        ' "Bravo": first A focuses Alpha, second A focuses Apple, which fills the list (2 of 2)
        ' and clears it, so a third A returns to Alpha.
        For Each objTreeListNode In nodeCol
            strFirstLetter = objTreeListNode(1).ToString.Substring(0, 1).ToUpper
            strFullString = objTreeListNode(1).ToString
            If strFirstLetter = strKeyPressed And Not collectionItems.Contains(strFullString) Then
                TreeList1.FocusedNode = objTreeListNode
                collectionItems.Add(strFullString)
                If strFirstLetter = strKeyPressed And collectionItems.Count = intNodeWithKeyCounter Then
                    collectionItems.Clear()
                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Joins the focused node's column 0 and column 1, so only file nodes whose file still exists
    ''' return True; a folder node returns False.
    ''' </summary>
    Private Function TestIfFileExists() As Boolean
        Dim objTreeListNode As TreeListNode = TreeList1.FocusedNode
        If objTreeListNode Is Nothing Then
            Return True
        End If
        Dim strFilename As String = CType(objTreeListNode(1), String)
        Dim strFilePath As String = CType(objTreeListNode(0), String)
        Dim strFilePathName As String = strFilePath & "\" & strFilename
        If My.Computer.FileSystem.FileExists(strFilePathName) = True Then
            Return True
        End If
        Return False
    End Function

#End Region

End Class
