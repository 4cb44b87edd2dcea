' Stand-in for the DevExpress control suite the host is built on: each type is a plain
' Windows Forms control or property bag with the members the module calls. Editors are
' TextBox/CheckBox/ComboBox/Panel/TabControl subclasses; bars are a ToolStrip; the grid is
' in Grid.vb.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseImage As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property WordWrap As WordWrap
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        ''' <summary>Draws the text in the bounds with the appearance's colour and font.</summary>
        Public Sub DrawString(ByVal cache As Drawing.GraphicsCache, ByVal text As String, ByVal bounds As Rectangle)
            ' Only Far horizontal alignment is applied here, and word wrap, Center alignment,
            ' BackColor and GradientMode are ignored, whereas DevExpress draws the text with all
            ' of the appearance's text options and colours.
            Dim fmt As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
            If TextOptions.HAlignment = HorzAlignment.Far Then fmt.Alignment = StringAlignment.Far
            Using br As New SolidBrush(If(ForeColor.IsEmpty, Color.Black, ForeColor))
                cache.Graphics.DrawString(text, If(Font, SystemFonts.DefaultFont), br, New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height), fmt)
            End Using
        End Sub
    End Class

    Public Class ToolTipController
        Inherits Component
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Class GraphicsCache
        Public Sub New(ByVal g As Graphics)
            Graphics = g
        End Sub
        Public ReadOnly Property Graphics As Graphics
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Ellipsis = 0
        Combo = 1
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
    End Enum

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
    End Enum

    Public Class EditorButton
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The kind is ignored, and buttons added to Buttons are never shown in this stub, whereas
        ''' DevExpress draws each editor button with its predefined glyph.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines)
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)
        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>The settings object of an editor; it forwards what it can to its control.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Friend Owner As Control
        ''' <summary>Between BeginInit and EndInit the editor raises no change events.</summary>
        Friend Initializing As Integer
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing -= 1
            If Owner IsNot Nothing AndAlso Appearance.Options.UseBackColor AndAlso Not Appearance.BackColor.IsEmpty Then Owner.BackColor = Appearance.BackColor
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property MaxLength As Integer
            Get
                Return CType(Owner, TextBox).MaxLength
            End Get
            Set(ByVal value As Integer)
                If TypeOf Owner Is TextBox Then CType(Owner, TextBox).MaxLength = If(value <= 0, 32767, value)
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New DevExpress.XtraEditors.Controls.EditorButtonCollection
        Public Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public Property DropDownRows As Integer
            Get
                Return CType(Owner, ComboBox).MaxDropDownItems
            End Get
            Set(ByVal value As Integer)
                CType(Owner, ComboBox).MaxDropDownItems = Math.Max(1, value)
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Property Caption As String
            Get
                Return Owner.Text
            End Get
            Set(ByVal value As String)
                Owner.Text = value
            End Set
        End Property
        Public Property CheckStyle As DevExpress.XtraEditors.Controls.CheckStyles
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
    End Class

    ''' <summary>A text editor; OldEditValue is the text it held when it got the focus.</summary>
    Public Class TextEdit
        Inherits TextBox
        Private m_old As Object = ""
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString)
                m_old = Text
            End Set
        End Property
        Public ReadOnly Property OldEditValue As Object
            Get
                Return m_old
            End Get
        End Property
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            m_old = Text
            MyBase.OnEnter(e)
        End Sub
        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            MyBase.OnValidated(e)
            m_old = Text
        End Sub

        ''' <summary>Validates the editor as leaving it does: Validating, then Validated unless cancelled.</summary>
        Friend Function Valida() As Boolean
            Dim e As New CancelEventArgs
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function
    End Class

    Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly m_props As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit With {.Owner = Me}
        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            Get
                Return m_props
            End Get
        End Property
    End Class

    ''' <summary>A list editor; the rows come from DataSource, DisplayMember and ValueMember.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Private ReadOnly m_props As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox With {.Owner = Me}
        Public Sub New()
            ' The list is pick-only here, whereas a DevExpress ComboBoxEdit lets the user type
            ' text by default.
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub
        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            Get
                Return m_props
            End Get
        End Property
    End Class

    ''' <summary>A check box; with CheckStyle Radio it behaves as an option button among its siblings.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Private ReadOnly m_props As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit With {.Owner = Me}
        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            Get
                Return m_props
            End Get
        End Property
        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = CBool(value)
            End Set
        End Property
        ''' <summary>An option button, excluding the other option buttons of its container.</summary>
        Protected Overridable ReadOnly Property IsRadio As Boolean
            Get
                Return m_props.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
            End Get
        End Property
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If IsRadio Then
                AutoCheck = False
                Checked = True
            End If
            MyBase.OnClick(e)
        End Sub
        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            ' Every radio-style CheckEdit under the same parent is cleared here, whereas
            ' DevExpress radio-style check editors exclude each other only when they share a
            ' RadioGroupIndex.
            If Checked AndAlso IsRadio AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    Dim other As CheckEdit = TryCast(c, CheckEdit)
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.IsRadio Then other.Checked = False
                Next
            End If
            If m_props.Initializing = 0 Then MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                ' Default is never read back here, and anything but NoBorder reads as Simple,
                ' whereas DevExpress returns the style as it was set.
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, DevExpress.XtraEditors.Controls.BorderStyles.Simple)
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        ''' <summary>
        ''' Appearance colours reach the panel only here, at EndInit, and LookAndFeel is never
        ''' applied. Later changes to Appearance are ignored, unlike DevExpress, which applies them
        ''' at any time.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Appearance.Options.UseBackColor AndAlso Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
            If Appearance.Options.UseForeColor AndAlso Not Appearance.ForeColor.IsEmpty Then ForeColor = Appearance.ForeColor
        End Sub
    End Class

    ''' <summary>A panel with a caption line when ShowCaption is set.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Private m_show As Boolean = True
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public Property ShowCaption As Boolean
            Get
                Return m_show
            End Get
            Set(ByVal value As Boolean)
                m_show = value
                Padding = New Padding(0, If(value, Font.Height + 2, 0), 0, 0)
                Invalidate()
            End Set
        End Property
        Public Sub New()
            ShowCaption = True
        End Sub
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_show Then TextRenderer.DrawText(e.Graphics, Text, If(AppearanceCaption.Font, Font), New Point(2, 1), ForeColor)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class PageAppearance
        Public ReadOnly Property Header As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage
        Public ReadOnly Property Appearance As New PageAppearance
    End Class
End Namespace

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
    End Enum

    Public Enum BarButtonStyle
        [Default] = 0
        Check = 1
    End Enum

    Public Enum BarItemPaintStyle
        Standard = 0
        Caption = 1
        CaptionInMenu = 2
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    Public Class LinkPersistInfo
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
    End Class

    Public Class LinksInfo
        Inherits Collection(Of LinkPersistInfo)
        Public Sub AddRange(ByVal links As LinkPersistInfo())
            For Each l As LinkPersistInfo In links
                Add(l)
            Next
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean
        Public Property DisableClose As Boolean
        Public Property DrawDragBorder As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A command; every tool-strip button that shows it follows its state.</summary>
    Public Class BarItem
        Inherits Component
        Friend ReadOnly Links As New List(Of ToolStripItem)
        Private m_caption As String = ""
        Private m_glyph As Image
        Private m_enabled As Boolean = True
        Private m_visible As Boolean = True
        Public Property Id As Integer
        Public Property Name As String
        Public Property ItemShortcut As BarShortcut
        Public Property PaintStyle As BarItemPaintStyle
        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return m_caption
            End Get
            Set(ByVal value As String)
                m_caption = value
                Links.ForEach(Sub(l) l.Text = value)
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return m_glyph
            End Get
            Set(ByVal value As Image)
                m_glyph = value
                Links.ForEach(Sub(l) l.Image = value)
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(ByVal value As Boolean)
                m_enabled = value
                Links.ForEach(Sub(l) l.Enabled = value)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(ByVal value As Boolean)
                m_visible = value
                Links.ForEach(Sub(l) l.Visible = value)
            End Set
        End Property

        ''' <summary>Raises ItemClick, as a click on the button or its shortcut key does.</summary>
        Public Overridable Sub PerformClick()
            If Not m_enabled OrElse Not m_visible Then Return
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Friend Overridable Function CreateLink() As ToolStripItem
            ' Buttons show only their caption whatever PaintStyle is, so a Glyph is never drawn on
            ' a bar, unlike DevExpress, whose Standard style shows the image.
            Dim b As New ToolStripButton(m_caption, m_glyph) With {.DisplayStyle = ToolStripItemDisplayStyle.Text}
            AddHandler b.Click, Sub() PerformClick()
            Return b
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Private m_down As Boolean
        Public Property ButtonStyle As BarButtonStyle
        Public Property Down As Boolean
            Get
                Return m_down
            End Get
            Set(ByVal value As Boolean)
                m_down = value
                For Each l As ToolStripItem In Links
                    If TypeOf l Is ToolStripButton Then CType(l, ToolStripButton).Checked = value
                    If TypeOf l Is ToolStripMenuItem Then CType(l, ToolStripMenuItem).Checked = value
                Next
            End Set
        End Property
        Public Overrides Sub PerformClick()
            If Enabled AndAlso Visible AndAlso ButtonStyle = BarButtonStyle.Check Then Down = Not Down
            MyBase.PerformClick()
        End Sub
    End Class

    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Friend Overrides Function CreateLink() As ToolStripItem
            Dim d As New ToolStripDropDownButton(Caption, Glyph)
            For Each l As LinkPersistInfo In LinksPersistInfo
                If l.BeginGroup AndAlso d.DropDownItems.Count > 0 Then d.DropDownItems.Add(New ToolStripSeparator)
                ' A BarSubItem placed inside another gets a plain menu item with no submenu of its
                ' own. The item's Visible and Down are not copied when the menu item is built,
                ' unlike DevExpress, which nests submenus and hides invisible items.
                Dim m As New ToolStripMenuItem(l.Item.Caption, l.Item.Glyph)
                Dim it As BarItem = l.Item
                AddHandler m.Click, Sub() it.PerformClick()
                m.Enabled = it.Enabled
                it.Links.Add(m)
                d.DropDownItems.Add(m)
            Next
            Return d
        End Function
    End Class

    Public Class BarDockControl
        Inherits Panel
    End Class

    Public Class Bar
        Inherits Component
        Public Property BarName As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property Text As String
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public ReadOnly Property OptionsBar As New BarOptions
        Friend Strip As ToolStrip
    End Class

    Public Class Bars
        Inherits Collection(Of Bar)
        Public Sub AddRange(ByVal bars As Bar())
            For Each b As Bar In bars
                Add(b)
            Next
        End Sub
    End Class

    Public Class BarItems
        Inherits Collection(Of BarItem)
        Public Sub AddRange(ByVal items As BarItem())
            For Each i As BarItem In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class BarDockControls
        Inherits Collection(Of BarDockControl)
    End Class

    ''' <summary>Builds a tool strip per bar in the first dock control and routes the items' shortcut keys.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize, IMessageFilter
        Private m_form As Control
        Public Property AllowCustomization As Boolean
        Public Property MaxItemId As Integer
        Public ReadOnly Property Bars As New Bars
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property DockControls As New BarDockControls

        Public Property Form As Control
            Get
                Return m_form
            End Get
            Set(ByVal value As Control)
                m_form = value
                If TypeOf value Is Form Then
                    Application.AddMessageFilter(Me)
                    AddHandler value.Disposed, Sub() Application.RemoveMessageFilter(Me)
                End If
            End Set
        End Property

        ''' <summary>The form a key goes to: that of the control that gets it. Mono under X11 hands a key to no control
        ''' once a dialog has closed: it goes to the active form, else to the last form shown that takes input.</summary>
        Friend Shared Function FormDelTasto(ByVal hWnd As IntPtr) As Form
            Dim c As Control = Control.FromChildHandle(hWnd)
            If c IsNot Nothing Then Return c.FindForm()
            Return If(System.Windows.Forms.Form.ActiveForm, Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Enabled))
        End Function

        ''' <summary>A shortcut key pressed in the form clicks its item, whichever control has the focus (or none, or a grid's cell editor); the key goes no further.</summary>
        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If (m.Msg <> &H100 AndAlso m.Msg <> &H104) OrElse FormDelTasto(m.HWnd) IsNot m_form Then Return False
            Dim tasto As Keys = CType(m.WParam.ToInt32, Keys) Or Control.ModifierKeys
            For Each it As BarItem In Items
                If it.ItemShortcut IsNot Nothing AndAlso it.ItemShortcut.Key = tasto AndAlso it.Enabled AndAlso it.Visible Then
                    it.PerformClick()
                    Return True
                End If
            Next
            Return False
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If DockControls.Count = 0 Then Return
            Dim host As BarDockControl = DockControls(0)
            ' Every bar is stacked at the top of the first dock control here, ignoring each Bar's
            ' DockStyle, DockCol, DockRow and OptionsBar, whereas DevExpress docks bars where
            ' these say.
            host.Dock = DockStyle.Top
            host.AutoSize = True
            host.AutoSizeMode = AutoSizeMode.GrowAndShrink
            For i As Integer = 1 To DockControls.Count - 1
                DockControls(i).Size = Size.Empty
            Next
            For Each b As Bar In Bars
                ' Strips are built only once, so links added to a bar after EndInit never get a
                ' button here, unlike DevExpress, which shows them at once.
                If b.Strip IsNot Nothing Then Continue For
                b.Strip = New ToolStrip With {.Dock = DockStyle.Top, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 7.5F), .GripStyle = ToolStripGripStyle.Hidden, .LayoutStyle = ToolStripLayoutStyle.Flow, .CanOverflow = False}
                For Each l As LinkPersistInfo In b.LinksPersistInfo
                    If l.BeginGroup AndAlso b.Strip.Items.Count > 0 Then b.Strip.Items.Add(New ToolStripSeparator)
                    Dim t As ToolStripItem = l.Item.CreateLink()
                    t.Enabled = l.Item.Enabled
                    t.Visible = l.Item.Visible
                    l.Item.Links.Add(t)
                    b.Strip.Items.Add(t)
                Next
                host.Controls.Add(b.Strip)
            Next
        End Sub
    End Class
End Namespace
