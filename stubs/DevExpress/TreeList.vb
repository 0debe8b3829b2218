' Stand-in for DevExpress XtraTreeList, which no registry serves: a TreeView whose nodes hold a value
' for each column and show the visible columns side by side.

Namespace Global.DevExpress.XtraTreeList.Data

    Public Enum UnboundColumnType
        [Object]
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
    End Enum

End Namespace

Namespace Global.DevExpress.XtraTreeList.Columns

    Public Class TreeListColumn
        Inherits Component

        ''' <summary>
        ''' Caption is never drawn, because this stub shows no column headers, while the DevExpress
        ''' tree list shows each visible column's caption in its header.
        ''' </summary>
        Public Property Caption As String
        Public Property FieldName As String
        Public Property Name As String
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        ''' <summary>
        ''' UnboundType is ignored here: every value is turned into text by Convert.ToString, with
        ''' no formatting by type as in DevExpress.
        ''' </summary>
        Public Property UnboundType As Data.UnboundColumnType
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
    End Class

    ''' <summary>
    ''' Nothing in the stub reads these options, so cells can never be edited and no customization
    ''' form exists, unlike the DevExpress control, which honours them.
    ''' </summary>
    Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowMoveToCustomizationForm As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

End Namespace

Namespace Global.DevExpress.XtraTreeList.Nodes

    ''' <summary>A node holding one value for each of the tree list's columns.</summary>
    Public Class TreeListNode
        Friend ReadOnly Node As New TreeNode()
        Private ReadOnly values As Object()
        Private m_HasChildren As Boolean
        Public Property Tag As Object

        Friend Sub New(ByVal values As Object())
            Me.values = values
            Node.Tag = Me
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return values(index)
            End Get
        End Property

        Public Function GetValue(ByVal index As Integer) As Object
            Return values(index)
        End Function

        Public Function GetDisplayText(ByVal fieldName As String) As String
            Return Convert.ToString(values(CType(Node.TreeView, TreeList).Columns.FindIndex(Function(c) c.FieldName = fieldName)))
        End Function

        ''' <summary>Set on a node without child nodes yet, it shows the expand button.</summary>
        Public Property HasChildren As Boolean
            Get
                Return m_HasChildren OrElse Nodes.Cast(Of Object)().Any()
            End Get
            Set(ByVal value As Boolean)
                ' Setting it back to False leaves the placeholder child in place, so the expand
                ' button stays, whereas DevExpress hides the button.
                m_HasChildren = value
                If value AndAlso Node.Nodes.Count = 0 Then Node.Nodes.Add(New TreeNode())
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return Node.IsExpanded
            End Get
            Set(ByVal value As Boolean)
                If value Then Node.Expand() Else Node.Collapse()
            End Set
        End Property

        Public Property StateImageIndex As Integer
            Get
                Return Node.ImageIndex
            End Get
            Set(ByVal value As Integer)
                Node.ImageIndex = value
                Node.SelectedImageIndex = value
            End Set
        End Property

        Public ReadOnly Property Nodes As TreeListNodes
            Get
                Return New TreeListNodes(Node.Nodes)
            End Get
        End Property

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return If(Node.Parent Is Nothing, Nothing, TryCast(Node.Parent.Tag, TreeListNode))
            End Get
        End Property
    End Class

    Public Class TreeListNodes
        Implements IEnumerable

        Private ReadOnly items As TreeNodeCollection

        Friend Sub New(ByVal items As TreeNodeCollection)
            Me.items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.Cast(Of TreeNode)().Select(Function(n) n.Tag).OfType(Of TreeListNode)().GetEnumerator()
        End Function
    End Class

End Namespace

Namespace Global.DevExpress.XtraTreeList

    Public Class NodeEventArgs
        Inherits EventArgs

        Public ReadOnly Property Node As Nodes.TreeListNode

        Public Sub New(ByVal node As Nodes.TreeListNode)
            Me.Node = node
        End Sub
    End Class

    Public Class BeforeExpandEventArgs
        Inherits NodeEventArgs

        Public Property CanExpand As Boolean = True

        Public Sub New(ByVal node As Nodes.TreeListNode)
            MyBase.New(node)
        End Sub
    End Class

    ''' <summary>
    ''' Never read here: the stub has no column or footer menus for these flags to turn on.
    ''' </summary>
    Public Class TreeListOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
    End Class

    ''' <summary>Selection(0) is the focused node, or Nothing.</summary>
    Public Class TreeListSelection
        Private ReadOnly owner As TreeList

        Friend Sub New(ByVal owner As TreeList)
            Me.owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Nodes.TreeListNode
            Get
                Return If(index = 0, owner.FocusedNode, Nothing)
            End Get
        End Property
    End Class

    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Public ReadOnly Property Columns As New List(Of Columns.TreeListColumn)
        Public ReadOnly Property OptionsMenu As New TreeListOptionsMenu
        Public ReadOnly Property Selection As New TreeListSelection(Me)
        Public Shadows Event BeforeExpand As EventHandler(Of BeforeExpandEventArgs)
        Public Shadows Event AfterExpand As EventHandler(Of NodeEventArgs)
        Public Shadows Event AfterCollapse As EventHandler(Of NodeEventArgs)
        Public Event AfterFocusNode As EventHandler(Of NodeEventArgs)
        Private disposedFocusedNode As Nodes.TreeListNode

        Public Sub New()
            DrawMode = TreeViewDrawMode.OwnerDrawText
            HideSelection = False
        End Sub

        Public Shadows Property StateImageList As Object
            Get
                Return ImageList
            End Get
            Set(ByVal value As Object)
                ImageList = CType(value, ImageList)
            End Set
        End Property

        ''' <summary>
        ''' Still readable once the tree is disposed: Mono raises a modal form's FormClosed inside Close,
        ''' so frmOpenSave disposes the tree while its KeyDown (Escape) goes on using it.
        ''' </summary>
        Public Property FocusedNode As Nodes.TreeListNode
            Get
                If IsDisposed Then Return disposedFocusedNode
                Return If(SelectedNode Is Nothing, Nothing, TryCast(SelectedNode.Tag, Nodes.TreeListNode))
            End Get
            Set(ByVal value As Nodes.TreeListNode)
                SelectedNode = If(value Is Nothing, Nothing, value.Node)
            End Set
        End Property

        ''' <summary>Adds a node holding nodeData, one value a column, under parentNode or at the top.</summary>
        Public Function AppendNode(ByVal nodeData As Object, ByVal parentNode As Nodes.TreeListNode) As Nodes.TreeListNode
            Dim node As New Nodes.TreeListNode(CType(nodeData, Object()))
            Dim first As Columns.TreeListColumn = VisibleColumns().FirstOrDefault()
            ' The node's text is copied once, when the node is added, so later changes to column
            ' visibility or order do not change it; DevExpress draws each cell from the node's
            ' values.
            If first IsNot Nothing Then node.Node.Text = Convert.ToString(node(Columns.IndexOf(first)))
            If parentNode Is Nothing Then Nodes.Add(node.Node) Else parentNode.Node.Nodes.Add(node.Node)
            If SelectedNode Is Nothing Then SelectedNode = node.Node
            Return node
        End Function

        Public Sub ClearNodes()
            Nodes.Clear()
        End Sub

        Public Sub BeginUnboundLoad()
            BeginUpdate()
        End Sub

        Public Sub EndUnboundLoad()
            EndUpdate()
        End Sub

        Private Function VisibleColumns() As IEnumerable(Of Columns.TreeListColumn)
            Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
        End Function

        ''' <summary>
        ''' The node's text is its first visible column, highlighted when selected (Mono's default drawing
        ''' leaves it white on white in a focused tree); the others follow at their columns' offsets.
        ''' </summary>
        Protected Overrides Sub OnDrawNode(ByVal e As DrawTreeNodeEventArgs)
            Dim node As Nodes.TreeListNode = TryCast(e.Node.Tag, Nodes.TreeListNode)
            If node Is Nothing OrElse e.Bounds.IsEmpty Then Return
            Dim textBrush As Brush = SystemBrushes.WindowText
            If (e.State And TreeNodeStates.Selected) <> 0 Then
                e.Graphics.FillRectangle(If(Focused, SystemBrushes.Highlight, SystemBrushes.Control), e.Node.Bounds)
                If Focused Then textBrush = SystemBrushes.HighlightText
            End If
            e.Graphics.DrawString(e.Node.Text, Font, textBrush, e.Node.Bounds)
            Dim x As Integer = 0
            For Each column As Columns.TreeListColumn In VisibleColumns()
                If x > 0 Then TextRenderer.DrawText(e.Graphics, Convert.ToString(node(Columns.IndexOf(column))), Font, New Point(x, e.Bounds.Top), ForeColor)
                x += column.Width
            Next
        End Sub

        ''' <summary>Takes away the placeholder child before BeforeExpand adds the real ones.</summary>
        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Tag Is Nothing Then e.Node.Nodes.Clear()
            Dim args As New BeforeExpandEventArgs(TryCast(e.Node.Tag, Nodes.TreeListNode))
            RaiseEvent BeforeExpand(Me, args)
            e.Cancel = Not args.CanExpand
        End Sub

        Protected Overrides Sub OnAfterExpand(ByVal e As TreeViewEventArgs)
            RaiseEvent AfterExpand(Me, New NodeEventArgs(TryCast(e.Node.Tag, Nodes.TreeListNode)))
        End Sub

        Protected Overrides Sub OnAfterCollapse(ByVal e As TreeViewEventArgs)
            RaiseEvent AfterCollapse(Me, New NodeEventArgs(TryCast(e.Node.Tag, Nodes.TreeListNode)))
        End Sub

        ''' <summary>A click in a row's other columns focuses its node too, as a tree list's cells do.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim node As TreeNode = TopNode
            While node IsNot Nothing AndAlso node.Bounds.Bottom <= e.Y
                node = node.NextVisibleNode
            End While
            If node IsNot Nothing AndAlso node.Bounds.Top <= e.Y AndAlso e.X > node.Bounds.Right Then SelectedNode = node
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterFocusNode(Me, New NodeEventArgs(FocusedNode))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            disposedFocusedNode = FocusedNode
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
