' Stand-in for DevExpress XtraGrid, which no registry serves: the grid control is a DataGridView that
' its GridView fills with columns, formats, filters from an auto filter row and lays out.
Imports System.Data
Imports System.Text.RegularExpressions
Imports DevExpress.XtraGrid.Columns

Namespace Global.DevExpress.Data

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
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid.Columns

    Public Class GridColumn
        Inherits Component

        Friend ReadOnly Column As New DataGridViewTextBoxColumn()
        Friend FilterBox As TextBox
        Friend View As Views.Grid.GridView
        Public Property ColumnEdit As XtraEditors.Repository.RepositoryItem
        Public Property ShowButtonMode As Views.Base.ShowButtonModeEnum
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

        ''' <summary>The data field shown; a bound grid is bound again to show it.</summary>
        Public Property FieldName As String
            Get
                Return Column.DataPropertyName
            End Get
            Set(ByVal value As String)
                Column.DataPropertyName = value
                If View IsNot Nothing Then View.Rebind()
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
            grid.AllowUserToAddRows = OptionsView.NewItemRowPosition <> NewItemRowPosition.None
            For Each column As GridColumn In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                column.View = Me
                If column.OptionsColumn.AllowSort = Utils.DefaultBoolean.False Then column.Column.SortMode = DataGridViewColumnSortMode.NotSortable
                grid.Columns.Add(column.Column)
                If OptionsView.ShowAutoFilterRow AndAlso column.OptionsFilter.AllowAutoFilter Then
                    column.FilterBox = New TextBox()
                    AddHandler column.FilterBox.TextChanged, AddressOf FilterChanged
                    grid.Controls.Add(column.FilterBox)
                End If
            Next
            If OptionsView.ShowAutoFilterRow Then
                grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                grid.ColumnHeadersHeight = 46
                grid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                AddHandler grid.Paint, AddressOf PlaceFilterBoxes
            End If
            AddHandler grid.CellFormatting, AddressOf FormatCell
            AddHandler grid.CellPainting, AddressOf PaintButton
            AddHandler grid.CellMouseDown, AddressOf PressButton
            AddHandler grid.EditingControlShowing, AddressOf ShowEditor
            AddHandler grid.CellEndEdit, Sub() grid.BeginInvoke(New MethodInvoker(AddressOf PostFocusedRow))
            AddHandler grid.DataSourceChanged, AddressOf ApplySortInfo
        End Sub

        Private Function ColumnAt(ByVal index As Integer) As GridColumn
            Return Columns.Find(Function(c) c.Column.Index = index AndAlso c.Column.DataGridView IsNot Nothing)
        End Function

        Friend Sub Rebind()
            Dim source As Object = GridControl.DataSource
            If source Is Nothing Then Return
            GridControl.DataSource = Nothing
            GridControl.DataSource = source
        End Sub

        Private Sub ApplySortInfo(ByVal sender As Object, ByVal e As EventArgs)
            If GridControl.DataSource Is Nothing Then Return
            For Each info As GridColumnSortInfo In SortInfo
                If info.Column.FieldName <> "" Then GridControl.Sort(info.Column.Column, If(info.SortOrder = Data.ColumnSortOrder.Descending, ListSortDirection.Descending, ListSortDirection.Ascending))
            Next
        End Sub

        ''' <summary>Posts the focused row's edits to the data source; the focus follows the row where the sort moves it.</summary>
        Private Sub PostFocusedRow()
            Dim grid As XtraGrid.GridControl = GridControl
            If grid.CurrentRow Is Nothing OrElse grid.IsCurrentCellInEditMode Then Return
            Dim item As DataRowView = TryCast(grid.CurrentRow.DataBoundItem, DataRowView)
            If item Is Nothing Then Return
            Dim columnIndex As Integer = grid.CurrentCell.ColumnIndex
            grid.BindingContext(grid.DataSource).EndCurrentEdit()
            For Each row As DataGridViewRow In grid.Rows
                Dim rowItem As DataRowView = TryCast(row.DataBoundItem, DataRowView)
                If rowItem IsNot Nothing AndAlso rowItem.Row Is item.Row Then
                    grid.CurrentCell = row.Cells(columnIndex)
                    Exit For
                End If
            Next
        End Sub

#Region "Display"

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
            Dim view As DataView = TryCast(GridControl.DataSource, DataView)
            If view IsNot Nothing Then view.RowFilter = criteria
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
        End Sub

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
            Dim item As DataRowView = TryCast(GridControl.CurrentRow.DataBoundItem, DataRowView)
            If item Is Nothing Then Return Nothing
            Return item(fieldName)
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

        Public Sub DeleteSelectedRows()
            Dim row As DataGridViewRow = GridControl.CurrentRow
            If row Is Nothing OrElse row.IsNewRow Then Return
            Dim item As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            If item IsNot Nothing Then item.Delete()
        End Sub

        ''' <summary>Focuses the empty row at the bottom and starts editing its first cell.</summary>
        Public Sub AddNewRow()
            Dim grid As XtraGrid.GridControl = GridControl
            If grid.NewRowIndex < 0 Then Return
            grid.Focus()
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells(grid.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index)
            grid.BeginEdit(True)
        End Sub

#End Region

#Region "Layout"

        ''' <summary>Writes each column's name, position, width and sort order.</summary>
        Public Sub SaveLayoutToXml(ByVal xmlFile As String)
            Dim layout As DataTable = NewLayoutTable()
            For Each column As GridColumn In Columns
                Dim order As Data.ColumnSortOrder = Data.ColumnSortOrder.None
                If GridControl.SortedColumn Is column.Column Then order = If(GridControl.SortOrder = SortOrder.Descending, Data.ColumnSortOrder.Descending, Data.ColumnSortOrder.Ascending)
                layout.Rows.Add(column.Name, column.Column.DisplayIndex, column.Width, order)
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
                If CInt(saved("SortOrder")) <> Data.ColumnSortOrder.None Then GridControl.Sort(column.Column, If(CInt(saved("SortOrder")) = Data.ColumnSortOrder.Descending, ListSortDirection.Descending, ListSortDirection.Ascending))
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
