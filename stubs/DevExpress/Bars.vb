' Stand-in for DevExpress XtraBars, which no registry serves: the main menu bar becomes a MenuStrip,
' the status bar a StatusStrip and a popup menu a ContextMenuStrip, built from the bars' links.

Namespace Global.DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarCanDockStyle
        Floating
        Left
        Top
        Right
        Bottom
        Standalone
        All
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarLinkUserDefines
        None
        Caption
    End Enum

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys

        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Item As BarItem

        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
    End Class

    ''' <summary>A link to an item in a bar, a sub menu or a popup menu.</summary>
    Public Class LinkPersistInfo
        Friend ReadOnly Item As BarItem
        Friend ReadOnly BeginGroup As Boolean
        ''' <summary>The link's own caption, or Nothing for the item's.</summary>
        Friend ReadOnly Caption As String

        Public Sub New(ByVal item As BarItem, Optional ByVal beginGroup As Boolean = False)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String)
            Me.Item = item
            Me.Caption = caption
        End Sub

        ''' <summary>Adds an entry for each link, with a separator before each group.</summary>
        Friend Shared Sub AddEntries(ByVal links As List(Of LinkPersistInfo), ByVal entries As ToolStripItemCollection)
            For Each link As LinkPersistInfo In links
                If link.BeginGroup AndAlso entries.Count > 0 Then entries.Add(New ToolStripSeparator())
                entries.Add(link.Item.CreateEntry(If(link.Caption, link.Item.Caption)))
            Next
        End Sub
    End Class

    Public Class BarItem
        Inherits Component

        Private m_Caption As String
        Private ReadOnly entries As New List(Of ToolStripItem)

        Public Property Id As Integer
        Public Property Name As String
        Public Property ItemShortcut As BarShortcut
        ''' <summary>
        ''' Visibility is stored only. An item set to Never still gets an entry in every bar and
        ''' menu that links it, unlike XtraBars, which hides such an item.
        ''' </summary>
        Public Property Visibility As BarItemVisibility
        Public Event ItemClick As EventHandler(Of ItemClickEventArgs)

        ''' <summary>Shown on every entry made for this item.</summary>
        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = value
                For Each entry As ToolStripItem In entries
                    entry.Text = value
                Next
            End Set
        End Property

        Friend Function CreateEntry(ByVal text As String) As ToolStripItem
            Dim entry As ToolStripItem = NewEntry(text)
            entries.Add(entry)
            Return entry
        End Function

        Protected Overridable Function NewEntry(ByVal text As String) As ToolStripItem
            Dim entry As New ToolStripMenuItem(text)
            If ItemShortcut IsNot Nothing Then entry.ShortcutKeys = ItemShortcut.Key
            AddHandler entry.Click, Sub() RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
            Return entry
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>
    ''' Its entry is a plain menu item with no check mark, unlike XtraBars, where a check item shows
    ''' a checked state and toggles it on click.
    ''' </summary>
    Public Class BarCheckItem
        Inherits BarItem
    End Class

    ''' <summary>
    ''' Edit is stored only. The entry is a plain menu item showing the caption, unlike XtraBars,
    ''' which shows the editor inside the bar.
    ''' </summary>
    Public Class BarEditItem
        Inherits BarItem

        Public Property Edit As XtraEditors.Repository.RepositoryItem
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        ''' <summary>
        ''' Ignored: every status label is left-aligned and springs to fill the strip, unlike
        ''' XtraBars, which honours TextAlignment.
        ''' </summary>
        Public Property TextAlignment As StringAlignment

        Protected Overrides Function NewEntry(ByVal text As String) As ToolStripItem
            Return New ToolStripStatusLabel(text) With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        End Function
    End Class

    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)

        Protected Overrides Function NewEntry(ByVal text As String) As ToolStripItem
            Dim entry As New ToolStripMenuItem(text)
            LinkPersistInfo.AddEntries(LinksPersistInfo, entry.DropDownItems)
            Return entry
        End Function
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean
        Public Property DisableClose As Boolean
        Public Property DisableCustomization As Boolean
        Public Property DrawDragBorder As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Public Property BarName As String
        Public Property Text As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property CanDockStyle As BarCanDockStyle
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
    End Class

    Public Class BarDockControl
        Inherits Control
    End Class

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Friend ReadOnly Menu As New ContextMenuStrip()
        Public Property Name As String
        Public Property Manager As BarManager
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LinkPersistInfo.AddEntries(LinksPersistInfo, Menu.Items)
        End Sub
    End Class

    ''' <summary>EndInit puts the main menu at the top of Form and the status bar at its bottom.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Property AllowCustomization As Boolean
        Public Property AllowQuickCustomization As Boolean
        Public Property UseAltKeyForMenu As Boolean
        Public Property UseF10KeyForMenu As Boolean
        Public Property MaxItemId As Integer
        Public Property Form As Control
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetPopupContextMenu(ByVal control As Control, ByVal menu As PopupMenu)
            control.ContextMenuStrip = menu.Menu
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Only MainMenu and StatusBar are built. The other Bars, and all dock settings and bar
        ''' options, are stored but never shown, unlike XtraBars, which shows every bar.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If MainMenu IsNot Nothing Then
                Dim menuStrip As New MenuStrip()
                LinkPersistInfo.AddEntries(MainMenu.LinksPersistInfo, menuStrip.Items)
                Form.Controls.Add(menuStrip)
                If TypeOf Form Is Form Then CType(Form, Form).MainMenuStrip = menuStrip
            End If
            If StatusBar IsNot Nothing Then
                Dim statusStrip As New StatusStrip()
                LinkPersistInfo.AddEntries(StatusBar.LinksPersistInfo, statusStrip.Items)
                Form.Controls.Add(statusStrip)
            End If
        End Sub
    End Class

End Namespace
