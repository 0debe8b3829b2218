' Stand-in for DevExpress WinForms (forms, editors, tabs, layout, look and feel), which no registry
' serves: plain Windows Forms controls with only the members that zenPassword sets or calls.

Namespace Global.DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    ''' <summary>Appearance settings; the control that owns them shows their font and fore colour.</summary>
    Public Class AppearanceObject
        Friend Owner As Control
        Private m_Font As Font
        Private m_ForeColor As Color

        ''' <summary>
        ''' BackColor is stored only. Font and ForeColor reach the owner whatever Options says,
        ''' unlike DevExpress, where the Use flags decide which settings apply.
        ''' </summary>
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        Public Property Font As Font
            Get
                Return m_Font
            End Get
            Set(ByVal value As Font)
                m_Font = value
                If Owner IsNot Nothing Then Owner.Font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_ForeColor
            End Get
            Set(ByVal value As Color)
                m_ForeColor = value
                If Owner IsNot Nothing Then Owner.ForeColor = value
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    ''' <summary>A display format: String.Format(Format, "{0:" &amp; FormatString &amp; "}", value) for Custom.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Format As IFormatProvider
    End Class

End Namespace

Namespace Global.DevExpress.LookAndFeel

    Public Class UserLookAndFeel
        ''' <summary>
        ''' Stored only: no skin is drawn, unlike DevExpress, which paints its controls with the
        ''' named skin.
        ''' </summary>
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default]
        MiddleCenter
    End Enum

    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New Global.DevExpress.LookAndFeel.UserLookAndFeel

        ''' <summary>
        ''' Keeps the client size, as Windows does: Mono keeps the outer size instead when a dialog
        ''' without a control box gets its first caption, which cut off its buttons.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Dim size As Size = ClientSize
                MyBase.Text = value
                ClientSize = size
            End Set
        End Property

        ''' <summary>
        ''' Gives the keyboard back to the active control when a modal dialog or message box over
        ''' this form ends: without a window manager Mono does not reactivate the form, so its
        ''' keys and shortcuts went nowhere.
        ''' </summary>
        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Enabled AndAlso ActiveControl IsNot Nothing Then ActiveControl.Focus()
        End Sub

        Private m_WindowState As FormWindowState

        ''' <summary>
        ''' Raises ClientSizeChanged when the state is set and reads back the state set, as Windows
        ''' does: Mono's X11 driver leaves minimizing to a window manager and raises neither.
        ''' </summary>
        Public Shadows Property WindowState As FormWindowState
            Get
                Return m_WindowState
            End Get
            Set(ByVal value As FormWindowState)
                m_WindowState = value
                MyBase.WindowState = value
                m_ShownState = value
                OnClientSizeChanged(EventArgs.Empty)
            End Set
        End Property

        Private m_ShownState As FormWindowState

        ''' <summary>A window manager's minimize reaches a form under Mono as a resize only; it is a state change too.</summary>
        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If MyBase.WindowState = m_ShownState Then Return
            m_ShownState = MyBase.WindowState
            If m_ShownState = FormWindowState.Minimized AndAlso m_WindowState <> FormWindowState.Minimized Then WindowState = FormWindowState.Minimized
        End Sub

        ''' <summary>Mono ignores WM_CLOSE on a disabled form (Windows does not), so such a form is enabled first.</summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg = &H10 AndAlso Not Enabled Then Enabled = True
            MyBase.WndProc(m)
        End Sub
    End Class

    Public NotInheritable Class XtraMessageBox
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class SimpleButton
        Inherits Button

        Public Property StyleController As Object
    End Class

    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As New Utils.AppearanceObject With {.Owner = Me}

        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        ''' <summary>
        ''' Created without an Owner, so its Font and ForeColor never reach the panel.
        ''' </summary>
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New Global.DevExpress.LookAndFeel.UserLookAndFeel

        Public Sub New()
            BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A text box; Properties.EndInit applies PasswordChar, ReadOnly and MaxLength.</summary>
    Public Class TextEdit
        Inherits TextBox

        ''' <summary>
        ''' PasswordChar, ReadOnly and MaxLength reach the box only at EndInit, and a later change
        ''' to Properties does nothing. DevExpress editors follow their properties at once. Mask is
        ''' ignored here.
        ''' </summary>
        Public ReadOnly Property Properties As New Repository.RepositoryItemTextEdit With {.Owner = Me}
        Public Property StyleController As Object

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = Convert.ToString(value)
            End Set
        End Property
    End Class

    ''' <summary>Shows Properties.Caption, or else EditValue, as a link.</summary>
    Public Class HyperLinkEdit
        Inherits LinkLabel

        ''' <summary>
        ''' The text is set only at Properties.EndInit, and a click opens nothing, unlike
        ''' DevExpress, whose hyperlink editor starts the link when it is clicked.
        ''' </summary>
        Public ReadOnly Property Properties As New Repository.RepositoryItemHyperLinkEdit With {.Owner = Me}
        Public Property EditValue As Object
    End Class

    ''' <summary>A drop-down list; Properties.EndInit fills it and selects EditValue.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox

        Public ReadOnly Property Properties As New Repository.RepositoryItemComboBox With {.Owner = Me}
        Public Property StyleController As Object
        ''' <summary>
        ''' A plain field: choosing an item does not change it, and setting it after EndInit selects
        ''' nothing. In DevExpress, EditValue follows the selection.
        ''' </summary>
        Public Property EditValue As Object
    End Class

End Namespace

Namespace Global.DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Ellipsis
        Glyph
        Combo
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
    End Enum

    ''' <summary>
    ''' Every constructor ignores its arguments, so kind, caption, image and visibility are lost,
    ''' where DevExpress draws the button they describe.
    ''' </summary>
    Public Class EditorButton
        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image)
        End Sub
    End Class

    ''' <summary>
    ''' Carries no Button, unlike DevExpress's arguments, so a handler cannot tell which button was
    ''' pressed.
    ''' </summary>
    Public Class ButtonPressedEventArgs
        Inherits EventArgs
    End Class

End Namespace

Namespace Global.DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Friend Owner As Control
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property AllowNullInput As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property BorderStyle As Controls.BorderStyles
        Public ReadOnly Property Appearance As New Utils.AppearanceObject

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public Property PasswordChar As Char
        Public Property [ReadOnly] As Boolean
        Public Property MaxLength As Integer
        Public ReadOnly Property Mask As New MaskProperties

        Public Overrides Sub EndInit()
            Dim box As TextBox = TryCast(Owner, TextBox)
            If box Is Nothing Then Return
            box.PasswordChar = PasswordChar
            box.ReadOnly = [ReadOnly]
            If MaxLength > 0 Then box.MaxLength = MaxLength
        End Sub
    End Class

    Public Class MaskProperties
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public ReadOnly Property Buttons As New List(Of Controls.EditorButton)
        Public Event ButtonPressed As EventHandler(Of Controls.ButtonPressedEventArgs)

        Friend Sub RaiseButtonPressed()
            RaiseEvent ButtonPressed(Me, New Controls.ButtonPressedEventArgs())
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property Items As New List(Of Object)
        Public Property TextEditStyle As Controls.TextEditStyles

        Public Overrides Sub EndInit()
            Dim combo As ComboBoxEdit = CType(Owner, ComboBoxEdit)
            combo.Items.AddRange(Items.ToArray())
            If TextEditStyle = Controls.TextEditStyles.DisableTextEditor Then combo.DropDownStyle = ComboBoxStyle.DropDownList
            combo.SelectedItem = combo.EditValue
        End Sub
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemTextEdit

        Public Property Caption As String

        Public Overrides Sub EndInit()
            Dim link As HyperLinkEdit = CType(Owner, HyperLinkEdit)
            link.Text = If(String.IsNullOrEmpty(Caption), Convert.ToString(link.EditValue), Caption)
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraTab

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class XtraTabPage
        Inherits TabPage
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public ReadOnly Property LookAndFeel As New Global.DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' Its arguments carry no page, unlike DevExpress, whose arguments give the new and the
        ''' previous page.
        ''' </summary>
        Public Event SelectedPageChanged As EventHandler(Of TabPageChangedEventArgs)

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return CType(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public ReadOnly Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraLayout.Utils

    Public Class Padding
        ''' <summary>
        ''' Ignores its arguments, so group spacing has no effect here.
        ''' </summary>
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraLayout

    Public Enum ItemDragDropMode
        [Default]
        Allow
        None
    End Enum

    ''' <summary>Holds controls where the designer put them and draws each item's caption beside its control.</summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Public Property AllowCustomizationMenu As Boolean
        Public ReadOnly Property Appearance As New LayoutAppearance
        Public Property Root As LayoutControlGroup

        ''' <summary>
        ''' Items are never arranged. Each caption is drawn 5 pixels right of its item and 3 below
        ''' its control's top, whatever TextLocation, TextSize and Size say, unlike DevExpress,
        ''' which lays items out itself.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Root Is Nothing Then Return
            For Each item As LayoutControlItem In Root.Items.OfType(Of LayoutControlItem)()
                If item.TextVisible AndAlso item.Control IsNot Nothing Then
                    TextRenderer.DrawText(e.Graphics, item.Text, Font, New Point(item.Location.X + 5, item.Control.Top + 3), ForeColor)
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The automatic tab order (DevExpress's default): the items' controls by place, top to bottom, then left to right.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim items As LayoutControlItem() = Root.Items.OfType(Of LayoutControlItem)().OrderBy(Function(item) item.Location.Y).ThenBy(Function(item) item.Location.X).ToArray()
            For index As Integer = 0 To items.Length - 1
                items(index).Control.TabIndex = index
            Next
        End Sub
    End Class

    Public Class LayoutAppearance
        Public ReadOnly Property DisabledLayoutGroupCaption As New Global.DevExpress.Utils.AppearanceObject
        Public ReadOnly Property DisabledLayoutItem As New Global.DevExpress.Utils.AppearanceObject
    End Class

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property Text As String
        Public Property CustomizationFormText As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property TextVisible As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property TextLocation As Global.DevExpress.Utils.Locations
        Public Property TextSize As Size
        Public Property TextToControlDistance As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Public Property Control As Control
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public Property AllowCustomizeChildren As Boolean
        Public ReadOnly Property Items As New List(Of BaseLayoutItem)
        Public ReadOnly Property OptionsCustomization As New LayoutCustomizationOptions
        Public Property Spacing As Utils.Padding
    End Class

    Public Class LayoutCustomizationOptions
        Public Property AllowDrag As ItemDragDropMode
        Public Property AllowDrop As ItemDragDropMode
    End Class

End Namespace
