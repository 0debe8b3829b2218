' Stand-in for DevExpress XtraGrid, which no registry serves: the grid control is a DataGridView that
' its GridView fills with columns and with the rows of the bound DataView, formats, filters from an auto
' filter row and lays out.
Imports DevExpress.XtraGrid.Columns

Namespace Global.DevExpress.Data

    ''' <summary>Its values are those of SortOrder.</summary>
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

End Namespace

Namespace Global.DevExpress.XtraGrid

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

    Public Class GridControl
        Inherits DataGridView

        Public ReadOnly Property LookAndFeel As New Global.DevExpress.LookAndFeel.UserLookAndFeel
        Public Property MainView As Views.Base.BaseView
        Public Property MenuManager As Object
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)
        Private source As Object

        ''' <summary>
        ''' The DataView shown. Mono's DataGridView mishandles a bound DataView (its new row adds records twice
        ''' and jumps away after each cell; records that the sort inserts land at the end), so the grid stays
        ''' unbound and its GridView fills the rows.
        ''' </summary>
        Public Shadows Property DataSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                CType(MainView, Views.Grid.GridView).Bind()
            End Set
        End Property

        ''' <summary>Mono's grid starts editing on a letter's key-up too, so a menu shortcut such as Ctrl+D left a cell in edit mode: key-ups start nothing.</summary>
        Protected Overrides Function ProcessKeyEventArgs(ByRef m As Message) As Boolean
            If m.Msg = &H101 AndAlso Not IsCurrentCellInEditMode Then Return False
            Return MyBase.ProcessKeyEventArgs(m)
        End Function
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid.Columns

    Public Class GridColumn
        Inherits Component

        Friend ReadOnly Column As New DataGridViewTextBoxColumn()
        Friend FilterBox As TextBox
        Friend View As Views.Grid.GridView
        ''' <summary>
        ''' Only a button editor matters here, and only for the button drawn in its cells. The cell
        ''' editor is always a text box, unlike DevExpress, which edits with the repository item's
        ''' own editor.
        ''' </summary>
        Public Property ColumnEdit As XtraEditors.Repository.RepositoryItem
        ''' <summary>
        ''' Only ShowAlways draws and presses a button. The other modes show none, where DevExpress
        ''' shows it for the focused row or cell, or in the editor.
        ''' </summary>
        Public Property ShowButtonMode As Views.Base.ShowButtonModeEnum
        ''' <summary>
        ''' Ignored: sorting always goes by the stored value through DataView.Sort, even for
        ''' DisplayText and Custom, which DevExpress sorts by display text or through its custom
        ''' sort event.
        ''' </summary>
        Public Property SortMode As ColumnSortMode
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter

        Public Property Name As String
            Get
                Return Column.Name
            End Get
            Set(ByVal value As String)
                Column.Name = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Column.HeaderText
            End Get
            Set(ByVal value As String)
                Column.HeaderText = value
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return Column.ToolTipText
            End Get
            Set(ByVal value As String)
                Column.ToolTipText = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Column.Width
            End Get
            Set(ByVal value As Integer)
                Column.Width = value
            End Set
        End Property

        ''' <summary>The data field shown; the grid is filled again to show it.</summary>
        Public Property FieldName As String
            Get
                Return Column.DataPropertyName
            End Get
            Set(ByVal value As String)
                Column.DataPropertyName = value
                If View IsNot Nothing Then View.Bind()
            End Set
        End Property
    End Class

    Public Class OptionsColumn
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property AllowSort As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class GridColumnSortInfo
        Friend ReadOnly Column As GridColumn
        Friend ReadOnly SortOrder As Data.ColumnSortOrder

        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid.Views.Base

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The columns that the auto filter row filters, in column order.</summary>
    Public Class ViewFilter
        Private ReadOnly filtered As List(Of Columns.GridColumn)

        Friend Sub New(ByVal filtered As List(Of Columns.GridColumn))
            Me.filtered = filtered
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ViewColumnFilterInfo
            Get
                If index < 0 OrElse index >= filtered.Count Then Return Nothing
                Return New ViewColumnFilterInfo With {.Column = filtered(index)}
            End Get
        End Property
    End Class

    Public Class ViewColumnFilterInfo
        Public Property Column As Columns.GridColumn
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid.Views.Grid

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    ''' <summary>
    ''' Only OptionsView.NewItemRowPosition and OptionsView.ShowAutoFilterRow take effect. Every
    ''' other option is stored and ignored, unlike DevExpress, which honours them.
    ''' </summary>
    Public Class GridViewOptions
        Public Property AutoExpandAllGroups As Boolean
        Public Property EnableMasterViewMode As Boolean
        Public Property ShowColumnHeaderHints As Boolean
        Public Property EnableColumnMenu As Boolean
        Public Property EnterMoveNextColumn As Boolean
        Public Property InvertSelection As Boolean
        Public Property UseIndicatorForSelection As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode
        Public Property ShowGroupPanel As Boolean
    End Class

    Public Class GridView
        Inherits Base.BaseView

        Private ReadOnly filtered As New List(Of GridColumn)
        Private criteria As String
        Private view As DataView
        Private sortColumn As GridColumn
        Private sortOrder As SortOrder
        Public Property GridControl As XtraGrid.GridControl
        Public ReadOnly Property Columns As New List(Of GridColumn)
        Public ReadOnly Property SortInfo As New List(Of GridColumnSortInfo)
        Public ReadOnly Property OptionsBehavior As New GridViewOptions
        Public ReadOnly Property OptionsDetail As New GridViewOptions
        Public ReadOnly Property OptionsHint As New GridViewOptions
        Public ReadOnly Property OptionsMenu As New GridViewOptions
        Public ReadOnly Property OptionsNavigation As New GridViewOptions
        Public ReadOnly Property OptionsSelection As New GridViewOptions
        Public ReadOnly Property OptionsView As New GridViewOptions
        Public Event ColumnFilterChanged As EventHandler

        ''' <summary>Puts the visible columns into the grid, with a filter box in each filterable header.</summary>
        Public Overrides Sub EndInit()
            Dim grid As XtraGrid.GridControl = GridControl
            grid.AutoGenerateColumns = False
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            For Each column As GridColumn In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                column.View = Me
                column.Column.SortMode = If(column.OptionsColumn.AllowSort = Utils.DefaultBoolean.False, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Programmatic)
                grid.Columns.Add(column.Column)
                If OptionsView.ShowAutoFilterRow AndAlso column.OptionsFilter.AllowAutoFilter Then
                    column.FilterBox = New TextBox()
                    AddHandler column.FilterBox.TextChanged, AddressOf FilterChanged
                    grid.Controls.Add(column.FilterBox)
                End If
            Next
            ' The filter boxes sit inside 60-pixel column headers rather than in a row of their
            ' own, as the DevExpress auto filter row does.
            If OptionsView.ShowAutoFilterRow Then
                grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                grid.ColumnHeadersHeight = 60
                grid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                AddHandler grid.Paint, AddressOf PlaceFilterBoxes
            End If
            AddHandler grid.CellFormatting, AddressOf FormatCell
            AddHandler grid.CellPainting, AddressOf PaintButton
            AddHandler grid.CellMouseClick, AddressOf PressButton
            AddHandler grid.EditingControlShowing, AddressOf ShowEditor
            AddHandler grid.CellEndEdit, AddressOf EndCellEdit
            AddHandler grid.ColumnHeaderMouseClick, AddressOf SortByHeader
            ' Only the first SortInfo entry sorts, where DevExpress sorts by every entry in turn.
            If SortInfo.Count > 0 Then SortBy(SortInfo(0).Column, CType(SortInfo(0).SortOrder, SortOrder))
        End Sub

        Private Function ColumnAt(ByVal index As Integer) As GridColumn
            Return Columns.Find(Function(c) c.Column.Index = index AndAlso c.Column.DataGridView IsNot Nothing)
        End Function

        ''' <summary>Shows the grid control's DataView, sorted by the view's sort column; the sort is set before the view is listened to, so the grid is filled once.</summary>
        Friend Sub Bind()
            If view IsNot Nothing Then RemoveHandler view.ListChanged, AddressOf Fill
            view = TryCast(GridControl.DataSource, DataView)
            SortBy(sortColumn, sortOrder)
            If view IsNot Nothing Then AddHandler view.ListChanged, AddressOf Fill
            Fill(Nothing, Nothing)
        End Sub

        ''' <summary>Fills the grid with the view's records, each row's Tag its DataRow, and an empty row at the bottom; the focus stays on its record.</summary>
        Private Sub Fill(ByVal sender As Object, ByVal e As EventArgs)
            Dim grid As XtraGrid.GridControl = GridControl
            Dim focused As DataRow = Nothing
            Dim rowIndex As Integer = -1
            Dim columnIndex As Integer = 0
            If grid.CurrentCell IsNot Nothing Then
                focused = TryCast(grid.CurrentRow.Tag, DataRow)
                rowIndex = grid.CurrentCell.RowIndex
                columnIndex = grid.CurrentCell.ColumnIndex
            End If
            grid.EndEdit()
            grid.Rows.Clear()
            If view IsNot Nothing Then
                For Each item As DataRowView In view
                    Dim row As DataGridViewRow = grid.Rows(grid.Rows.Add())
                    row.Tag = item.Row
                    For Each column As GridColumn In Columns.Where(Function(c) c.FieldName <> "" AndAlso c.Column.DataGridView IsNot Nothing)
                        row.Cells(column.Column.Index).Value = item(column.FieldName)
                    Next
                Next
            End If
            ' Top and Bottom both put the empty row last, unlike DevExpress, which shows a Top new
            ' item row above the records.
            If OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso grid.Columns.Count > 0 Then grid.Rows.Add()
            Dim found As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Tag IsNot Nothing AndAlso r.Tag Is focused)
            If found IsNot Nothing Then
                rowIndex = found.Index
            ElseIf focused Is Nothing AndAlso rowIndex >= 0 Then
                rowIndex = grid.RowCount - 1
            End If
            rowIndex = Math.Min(rowIndex, grid.RowCount - 1)
            If rowIndex >= 0 Then grid.CurrentCell = grid(columnIndex, rowIndex)
        End Sub

        Private Sub SortBy(ByVal column As GridColumn, ByVal order As SortOrder)
            sortColumn = column
            sortOrder = order
            If column Is Nothing Then Return
            For Each c As GridColumn In Columns
                c.Column.HeaderCell.SortGlyphDirection = If(c Is column, order, SortOrder.None)
            Next
            If view IsNot Nothing AndAlso column.FieldName <> "" Then view.Sort = "[" & column.FieldName & "]" & If(order = SortOrder.Descending, " DESC", "")
        End Sub

        Private Sub SortByHeader(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            Dim column As GridColumn = ColumnAt(e.ColumnIndex)
            If column.Column.SortMode = DataGridViewColumnSortMode.NotSortable Then Return
            SortBy(column, If(column Is sortColumn AndAlso sortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending))
        End Sub

        ''' <summary>An edited cell is written to its record once the grid has moved on.</summary>
        Private Sub EndCellEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            Dim row As DataGridViewRow = GridControl.Rows(e.RowIndex)
            GridControl.BeginInvoke(New MethodInvoker(Sub() PostCell(row, e.ColumnIndex)))
        End Sub

        ''' <summary>Writes the cell's text to its record; text typed into the empty bottom row makes a new record.</summary>
        Private Sub PostCell(ByVal row As DataGridViewRow, ByVal columnIndex As Integer)
            Dim column As GridColumn = ColumnAt(columnIndex)
            If view Is Nothing OrElse Not GridControl.Rows.Contains(row) OrElse column Is Nothing OrElse column.FieldName = "" Then Return
            Dim value As Object = row.Cells(columnIndex).Value
            If Convert.ToString(value) = "" Then value = DBNull.Value
            Dim record As DataRow = TryCast(row.Tag, DataRow)
            If record Is Nothing AndAlso Not IsDBNull(value) Then
                record = view.Table.NewRow()
                record(column.FieldName) = value
                row.Tag = record
                view.Table.Rows.Add(record)
            ElseIf record IsNot Nothing AndAlso Not record(column.FieldName).Equals(value) Then
                record(column.FieldName) = value
            End If
        End Sub

#Region "Display"

        ''' <summary>
        ''' Only Custom formats apply. Numeric and DateTime columns show value.ToString() whatever
        ''' FormatString says, unlike DevExpress, which formats them with it.
        ''' </summary>
        Private Function DisplayText(ByVal column As GridColumn, ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim format As Utils.FormatInfo = column.DisplayFormat
            If format.FormatType = Utils.FormatType.Custom AndAlso format.Format IsNot Nothing Then
                Return String.Format(format.Format, "{0:" & format.FormatString & "}", value)
            End If
            Return value.ToString()
        End Function

        Private Sub FormatCell(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 Then Return
            e.Value = DisplayText(ColumnAt(e.ColumnIndex), e.Value)
            e.FormattingApplied = True
        End Sub

        ''' <summary>The editor holds the cell's real text; a column with a custom display format keeps it masked.</summary>
        Private Sub ShowEditor(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim box As TextBox = TryCast(e.Control, TextBox)
            If box Is Nothing Then Return
            box.PasswordChar = If(FocusedColumn.DisplayFormat.FormatType = Utils.FormatType.Custom, "*"c, ChrW(0))
            box.Text = Convert.ToString(GridControl.CurrentCell.Value)
        End Sub

        Private Function HasButton(ByVal columnIndex As Integer) As Boolean
            Dim column As GridColumn = ColumnAt(columnIndex)
            Return column IsNot Nothing AndAlso TypeOf column.ColumnEdit Is XtraEditors.Repository.RepositoryItemButtonEdit AndAlso column.ShowButtonMode = Base.ShowButtonModeEnum.ShowAlways
        End Function

        Private Shared Function ButtonBounds(ByVal cell As Rectangle) As Rectangle
            Return New Rectangle(cell.Right - 20, cell.Top + 1, 18, cell.Height - 3)
        End Function

        Private Sub PaintButton(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse Not HasButton(e.ColumnIndex) Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim bounds As Rectangle = ButtonBounds(e.CellBounds)
            ControlPaint.DrawButton(e.Graphics, bounds, ButtonState.Normal)
            TextRenderer.DrawText(e.Graphics, "...", GridControl.Font, bounds, Color.Black)
            e.Handled = True
        End Sub

        Private Sub PressButton(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse Not HasButton(e.ColumnIndex) Then Return
            Dim cell As Rectangle = GridControl.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            If e.X < cell.Width - 20 Then Return
            GridControl.CurrentCell = GridControl(e.ColumnIndex, e.RowIndex)
            CType(ColumnAt(e.ColumnIndex).ColumnEdit, XtraEditors.Repository.RepositoryItemButtonEdit).RaiseButtonPressed()
        End Sub

#End Region

#Region "Auto filter row"

        Private Sub PlaceFilterBoxes(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each column As GridColumn In Columns
                If column.FilterBox Is Nothing Then Continue For
                Dim header As Rectangle = GridControl.GetCellDisplayRectangle(column.Column.Index, -1, False)
                column.FilterBox.Visible = header.Width > 4
                column.FilterBox.SetBounds(header.X + 2, header.Bottom - 22, header.Width - 4, 20)
            Next
        End Sub

        ''' <summary>Each filter box keeps the rows whose field begins with its text.</summary>
        Private Sub FilterChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim conditions As New List(Of String)
            filtered.Clear()
            For Each column As GridColumn In Columns
                If column.FilterBox IsNot Nothing AndAlso column.FilterBox.Text <> "" Then
                    filtered.Add(column)
                    conditions.Add("[" & column.FieldName & "] LIKE '" & Regex.Replace(column.FilterBox.Text.Replace("'", "''"), "[*%\[\]]", "[$0]") & "*'")
                End If
            Next
            criteria = If(conditions.Count = 0, Nothing, String.Join(" AND ", conditions))
            If view IsNot Nothing Then view.RowFilter = criteria
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The DataView filter string, or Nothing with no filter, where DevExpress returns a
        ''' CriteriaOperator.
        ''' </summary>
        Public ReadOnly Property ActiveFilterCriteria As Object
            Get
                Return criteria
            End Get
        End Property

        Public ReadOnly Property ActiveFilter As Base.ViewFilter
            Get
                Return New Base.ViewFilter(New List(Of GridColumn)(filtered))
            End Get
        End Property

        Public Sub ClearColumnsFilter()
            For Each column As GridColumn In Columns
                If column.FilterBox IsNot Nothing Then column.FilterBox.Text = ""
            Next
        End Sub

#End Region

#Region "Focused row"

        ''' <summary>DBNull for an empty cell; Nothing with no focused record.</summary>
        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            If GridControl.CurrentRow Is Nothing Then Return Nothing
            Dim record As DataRow = TryCast(GridControl.CurrentRow.Tag, DataRow)
            If record Is Nothing Then Return Nothing
            Return record(fieldName)
        End Function

        Public Function GetFocusedRowCellDisplayText(ByVal fieldName As String) As String
            Return DisplayText(Columns.Find(Function(c) c.FieldName = fieldName), GetFocusedRowCellValue(fieldName))
        End Function

        Public Property FocusedColumn As GridColumn
            Get
                If GridControl.CurrentCell Is Nothing Then Return Nothing
                Return ColumnAt(GridControl.CurrentCell.ColumnIndex)
            End Get
            Set(ByVal value As GridColumn)
                If GridControl.CurrentRow IsNot Nothing Then GridControl.CurrentCell = GridControl.CurrentRow.Cells(value.Column.Index)
            End Set
        End Property

        ''' <summary>
        ''' Deletes only the focused record, even with several rows selected, where DevExpress
        ''' deletes every selected row. On the empty bottom row it deletes nothing.
        ''' </summary>
        Public Sub DeleteSelectedRows()
            If GridControl.CurrentRow Is Nothing Then Return
            Dim record As DataRow = TryCast(GridControl.CurrentRow.Tag, DataRow)
            If record IsNot Nothing Then record.Delete()
        End Sub

        ''' <summary>Focuses the empty row at the bottom and starts editing its first cell.</summary>
        Public Sub AddNewRow()
            ' No record is made here, unlike DevExpress's AddNewRow, which adds one at once.
            ' PostCell makes the record when a non-empty value is written.
            Dim grid As XtraGrid.GridControl = GridControl
            If OptionsView.NewItemRowPosition = NewItemRowPosition.None OrElse grid.RowCount = 0 Then Return
            grid.Focus()
            grid.CurrentCell = grid.Rows(grid.RowCount - 1).Cells(grid.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).First().Index)
            grid.BeginEdit(True)
        End Sub

#End Region

#Region "Layout"

        ''' <summary>Writes each column's name, position, width and sort order.</summary>
        Public Sub SaveLayoutToXml(ByVal xmlFile As String)
            ' The file is a DataTable with its schema, holding only name, position, width and
            ' sort, not the layout format DevExpress writes. Visibility and filters are neither
            ' saved nor restored.
            Dim layout As DataTable = NewLayoutTable()
            For Each column As GridColumn In Columns
                layout.Rows.Add(column.Name, column.Column.DisplayIndex, column.Width, If(column Is sortColumn, sortOrder, SortOrder.None))
            Next
            layout.WriteXml(xmlFile, XmlWriteMode.WriteSchema)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String)
            Dim layout As DataTable = NewLayoutTable()
            layout.ReadXml(xmlFile)
            For Each saved As DataRow In layout.Select("", "VisibleIndex")
                Dim column As GridColumn = Columns.Find(Function(c) c.Name = CStr(saved("Name")))
                If column Is Nothing OrElse column.Column.DataGridView Is Nothing Then Continue For
                column.Width = CInt(saved("Width"))
                column.Column.DisplayIndex = CInt(saved("VisibleIndex"))
                If CInt(saved("SortOrder")) <> SortOrder.None Then SortBy(column, CType(saved("SortOrder"), SortOrder))
            Next
        End Sub

        Private Shared Function NewLayoutTable() As DataTable
            Dim layout As New DataTable("Column")
            layout.Columns.Add("Name", GetType(String))
            layout.Columns.Add("VisibleIndex", GetType(Integer))
            layout.Columns.Add("Width", GetType(Integer))
            layout.Columns.Add("SortOrder", GetType(Integer))
            Return layout
        End Function

#End Region

    End Class

End Namespace
