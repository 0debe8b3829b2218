<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The password records in the grid.</summary>
Public Class RecordTests
    Inherits AppTest

    ''' <summary>Starts with these records in the data set, unchanged as a loaded file leaves them.</summary>
    Private Shared Sub StartWith(ByVal ParamArray records As Object()())
        Start()
        For Each record As Object() In records
            Main.dtPasswordRecord.Rows.Add(record)
        Next
        ' AcceptChanges marks the added rows unchanged, so HasChanges starts false as it does
        ' after a load; DoEvents then lets the grid show them.
        Main.dsPassword.AcceptChanges()
        Application.DoEvents()
    End Sub

    Private Shared Function GridRecords() As Integer
        ' Counts rows whose name cell holds a value; the grid's blank new-record row holds Nothing
        ' and is left out.
        Return Main.GridControl1.Rows.Cast(Of DataGridViewRow)().Count(Function(row) Not IsNothing(row.Cells(0).Value))
    End Function

    <Fact>
    Public Sub AddRecord_TypedRowIsKeptInTheDataSet()
        Start()
        ' Types a record into the first cell and across the three columns, then commits it with
        ' Return.
        TypeInGrid(0, 0, "key ctrl+r", "type Bank", "key Tab", "type jo", "key Tab", "type secret", "key Return")
        Assert.Equal(New Object() {"Bank", "jo", "secret"}, Main.dtPasswordRecord.Rows(0).ItemArray)
        Assert.True(Main.dsPassword.HasChanges)
    End Sub

    <Fact>
    Public Sub EditRecord_ChangeIsNoticedOnNew()
        StartWith({"Bank", "jo", "secret"})
        ' Edits the username cell of the loaded row, so New sees a change; answering No keeps the
        ' edit.
        TypeInGrid(0, 1, "type ann", "key Return")
        Dim seen As List(Of String) = Answering(Sub() Choose("&New"), Press(DialogResult.No))
        Assert.Equal({"Passwords file not saved. Do you wish to continue?"}, seen)
        Assert.Equal("ann", Main.dtPasswordRecord.Rows(0)("Username"))
    End Sub

    <Fact>
    Public Sub DeleteRecord_RemovesTheFocusedRecord()
        StartWith({"Bank", "jo", "secret"}, {"Mail", "ann", "word"})
        Focus("Mail")
        Choose("&Delete Password Record")
        Assert.Equal("Password Record Deleted", Main.lblStatusBar.Caption)
        ' Only Bank remains in the data view.
        Assert.Equal({"Bank"}, Main.dvPasswordRecord.Cast(Of DataRowView)().Select(Function(row) CStr(row("Name"))))
    End Sub

    <Fact>
    Public Sub Passwords_AreShownMasked()
        StartWith({"Bank", "jo", "secret"})
        Dim row As DataGridViewRow = Main.GridControl1.Rows(0)
        ' The six-letter password shows as eight asterisks, so the mask does not reveal its
        ' length.
        Assert.Equal({"Bank", "jo", "********"}, row.Cells.Cast(Of DataGridViewCell)().Select(Function(cell) CStr(cell.FormattedValue)))
    End Sub

    <Fact>
    Public Sub CopyUsername_PutsItOnTheClipboard_OrSaysThereIsNone()
        ' The second record has no username or password, which the copy items report instead of
        ' copying.
        StartWith({"Bank", "jo", "secret"}, {"Mail", DBNull.Value, DBNull.Value})
        Focus("Bank")
        Choose("Copy &Username")
        Assert.Equal("jo", Clipboard.GetText())
        Assert.Equal("Username Copied to Clipboard", Main.lblStatusBar.Caption)
        Focus("Mail")
        Choose("Copy Username")
        Assert.Equal("No Username to Copy", Main.lblStatusBar.Caption)
    End Sub

    <Fact>
    Public Sub CopyPassword_PutsItOnTheClipboard_OrSaysThereIsNone()
        StartWith({"Bank", "jo", "secret"}, {"Mail", DBNull.Value, DBNull.Value})
        Focus("Bank")
        Choose("Copy &Password")
        Assert.Equal("secret", Clipboard.GetText())
        Assert.Equal("Password Copied to Clipboard", Main.lblStatusBar.Caption)
        Focus("Mail")
        Choose("Copy Password")
        Assert.Equal("No Password to Copy", Main.lblStatusBar.Caption)
    End Sub

    <Fact>
    Public Sub FilterRow_FiltersByNameOrUsername_AndSaysSo()
        StartWith({"Bank", "jo", "secret"}, {"Mail", "ann", "word"})
        Dim boxes As TextBox() = Main.GridControl1.Controls.OfType(Of TextBox)().ToArray()
        ' The first filter box acts on Name; lower-case "ma" still matches Mail, so case is
        ' ignored, and one record remains.
        boxes(0).Text = "ma"
        Assert.Equal("NB: Column filter applied to Name column", Main.lblStatusBar.Caption)
        Assert.Equal(1, GridRecords())
        ' Emptying the box removes the status note.
        boxes(0).Text = ""
        Assert.Equal("Ready", Main.lblStatusBar.Caption)
        ' The second box acts on Username.
        boxes(1).Text = "jo"
        Assert.Equal("NB: Column filter applied to Username column", Main.lblStatusBar.Caption)
        Assert.Equal("Bank", Main.GridControl1.Rows(0).Cells(0).Value)
    End Sub

End Class
