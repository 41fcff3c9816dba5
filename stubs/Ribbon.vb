' Stand-in for the Office-style Ribbon control library (System.Windows.Forms.Ribbon and its items),
' which no package registry serves. A working control: it draws the orb, the tab headers and the
' active tab's panels with their items; a click on a tab activates it, the orb opens the orb menu
' (menu items, their drop-down items, option items), an enabled item raises Click, a disabled one
' is greyed and does not click, and a RibbonTextBox takes typed text. Only the members vo-CE Tools
' calls.
Imports System.Collections.ObjectModel

Namespace Global.System.Windows.Forms

    Public Enum RibbonArrowDirection
        Up
        Down
        Right
        Left
    End Enum

    Public Enum RibbonButtonStyle
        Normal
        DropDown
        SplitDropDown
    End Enum

    Public Enum RibbonElementSizeMode
        None
        Overflow
        Compact
        Medium
        Large
        DropDown
    End Enum

    ''' <summary>A list whose additions learn which ribbon they are shown on.</summary>
    Public Class RibbonItemCollection(Of T As Class)
        Inherits Collection(Of T)

        Private mOwner As Ribbon

        Friend Sub SetOwner(ByVal owner As Ribbon)
            mOwner = owner
            For Each it As T In Me
                Adopt(it)
            Next
        End Sub

        Private Sub Adopt(ByVal it As T)
            If TypeOf it Is RibbonItem Then
                CType(CObj(it), RibbonItem).SetOwner(mOwner)
            ElseIf TypeOf it Is RibbonPanel Then
                CType(CObj(it), RibbonPanel).Items.SetOwner(mOwner)
            ElseIf TypeOf it Is RibbonTab Then
                CType(CObj(it), RibbonTab).SetOwner(mOwner)
            End If
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            Adopt(item)
            If mOwner IsNot Nothing Then mOwner.Redraw()
        End Sub
    End Class

    Public Class RibbonItem
        Inherits System.ComponentModel.Component

        Private mText As String
        Private mImage As Image
        Private mSmallImage As Image
        Private mEnabled As Boolean = True
        Private mOwner As Ribbon
        Friend Bounds As Rectangle

        Public Event Click As EventHandler

        Public Property Tag As Object
        Public Property AltKey As String
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property ToolTipImage As Image
        Public Property MaxSizeMode As RibbonElementSizeMode = RibbonElementSizeMode.None
        Public Property MinSizeMode As RibbonElementSizeMode = RibbonElementSizeMode.None

        Public ReadOnly Property Owner As Ribbon
            Get
                Return mOwner
            End Get
        End Property

        Friend Overridable Sub SetOwner(ByVal owner As Ribbon)
            mOwner = owner
        End Sub

        Protected Sub Changed()
            If mOwner IsNot Nothing Then mOwner.Redraw()
        End Sub

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                Changed()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(ByVal value As Image)
                mImage = value
                Changed()
            End Set
        End Property

        Public Property SmallImage As Image
            Get
                Return mSmallImage
            End Get
            Set(ByVal value As Image)
                mSmallImage = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                Changed()
            End Set
        End Property

        ''' <summary>Raises Click when the item is enabled, as a mouse click on it does.</summary>
        Public Sub PerformClick()
            If mEnabled Then RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonItem

        Public Property Style As RibbonButtonStyle = RibbonButtonStyle.Normal
        Public Property DropDownArrowDirection As RibbonArrowDirection = RibbonArrowDirection.Down
        Public Property DropDownArrowSize As Size = New Size(5, 3)
        Public ReadOnly Property DropDownItems As New RibbonItemCollection(Of RibbonItem)

        Friend Overrides Sub SetOwner(ByVal owner As Ribbon)
            MyBase.SetOwner(owner)
            DropDownItems.SetOwner(owner)
        End Sub
    End Class

    Public Class RibbonOrbMenuItem
        Inherits RibbonButton
    End Class

    Public Class RibbonOrbOptionButton
        Inherits RibbonButton
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem
    End Class

    Public Class RibbonItemGroup
        Inherits RibbonItem

        Public ReadOnly Property Items As New RibbonItemCollection(Of RibbonItem)

        Friend Overrides Sub SetOwner(ByVal owner As Ribbon)
            MyBase.SetOwner(owner)
            Items.SetOwner(owner)
        End Sub
    End Class

    Public Class RibbonTextBox
        Inherits RibbonItem

        Private mTextBoxText As String = ""
        Private mTyped As Boolean
        Friend Box As TextBox

        ''' <summary>Raised when the text is set, and when the user ends typing it (Enter, or leaving the box).</summary>
        Public Event TextBoxTextChanged As EventHandler

        Public Property TextBoxWidth As Integer = 100

        Public Property TextBoxText As String
            Get
                Return mTextBoxText
            End Get
            Set(ByVal value As String)
                If value = mTextBoxText Then Return
                mTextBoxText = value
                If Box IsNot Nothing AndAlso Box.Text <> value Then Box.Text = value
                RaiseEvent TextBoxTextChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Keeps what is typed; the text counts once the user ends typing.</summary>
        Friend Sub Typed(ByVal text As String)
            mTextBoxText = text
            mTyped = True
        End Sub

        Friend Sub EndTyping(ByVal enter As Boolean)
            If Not (enter OrElse mTyped) Then Return
            mTyped = False
            RaiseEvent TextBoxTextChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RibbonPanel
        Inherits System.ComponentModel.Component

        Public Property Text As String
        Public Property Tag As Object
        Public ReadOnly Property Items As New RibbonItemCollection(Of RibbonItem)
        Friend Bounds As Rectangle
    End Class

    Public Class RibbonTab
        Inherits System.ComponentModel.Component

        Private mOwner As Ribbon
        Friend Bounds As Rectangle

        Public Property Text As String
        Public Property Tag As Object
        Public ReadOnly Property Panels As New RibbonItemCollection(Of RibbonPanel)

        Friend Sub SetOwner(ByVal owner As Ribbon)
            mOwner = owner
            Panels.SetOwner(owner)
        End Sub

        Public ReadOnly Property Active As Boolean
            Get
                Return mOwner IsNot Nothing AndAlso mOwner.ActiveTab Is Me
            End Get
        End Property
    End Class

    ''' <summary>The orb's menu: its menu items and, below them, the option items.</summary>
    Public Class RibbonOrbDropDown
        Public Property BorderRoundness As Integer
        Public Property Location As Point
        Public Property Name As String
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public ReadOnly Property MenuItems As New RibbonItemCollection(Of RibbonItem)
        Public ReadOnly Property OptionItems As New RibbonItemCollection(Of RibbonItem)
    End Class

    Public Class RibbonQuickAccessToolbar
        Inherits RibbonItem
    End Class

    ''' <summary>
    ''' This colour table holds six colours, and they are the only ones OnPaint reads. The library's
    ''' professional colour table has many more entries, for the orb, the buttons, the drop-downs
    ''' and the gradients, and those have no counterpart in this stub.
    ''' </summary>
    Public Class RibbonProfesionalRendererColorTable
        Public Property TabText As Color = Color.Black
        Public Property TabBack As Color = Color.FromArgb(223, 233, 245)
        Public Property TabActiveBack As Color = Color.White
        Public Property PanelBack As Color = Color.FromArgb(235, 243, 252)
        Public Property Border As Color = Color.FromArgb(141, 178, 227)
        Public Property ItemText As Color = Color.Black
    End Class

    Public Class RibbonProfesionalRendererColorTableBlack
        Inherits RibbonProfesionalRendererColorTable
        Public Sub New()
            TabText = Color.White
            TabBack = Color.FromArgb(60, 60, 60)
            TabActiveBack = Color.FromArgb(110, 110, 110)
            PanelBack = Color.FromArgb(200, 200, 200)
            Border = Color.FromArgb(40, 40, 40)
            ItemText = Color.Black
        End Sub
    End Class

    ''' <summary>
    ''' This class has an empty body in this stub. In the library, the renderer declares the methods
    ''' that paint each part of the ribbon. Here all painting happens in Ribbon.OnPaint, so a
    ''' subclass of this renderer would draw nothing.
    ''' </summary>
    Public Class RibbonRenderer
    End Class

    Public Class RibbonProfessionalRenderer
        Inherits RibbonRenderer
        Private ReadOnly mRibbon As Ribbon
        Private mColorTable As RibbonProfesionalRendererColorTable = New RibbonProfesionalRendererColorTable
        Friend Sub New(ByVal owner As Ribbon)
            mRibbon = owner
        End Sub
        Public Property ColorTable As RibbonProfesionalRendererColorTable
            Get
                Return mColorTable
            End Get
            Set(ByVal value As RibbonProfesionalRendererColorTable)
                mColorTable = value
                mRibbon.Redraw()
            End Set
        End Property
    End Class

    Public Class Ribbon
        Inherits Control

        Private Const OrbWidth As Integer = 48
        Private Const TabHeight As Integer = 24
        Private Const CaptionHeight As Integer = 16
        Private Const RowHeight As Integer = 22

        Private mActiveTab As RibbonTab
        Private mOrbImage As Image
        Private ReadOnly mRenderer As RibbonProfessionalRenderer
        Private ReadOnly mTips As New ToolTip
        Private mTipItem As RibbonItem

        Public Event ActiveTabChanged As EventHandler

        Public ReadOnly Property Tabs As New RibbonItemCollection(Of RibbonTab)
        Public ReadOnly Property OrbDropDown As New RibbonOrbDropDown
        ''' <summary>
        ''' This stub creates the quick access toolbar but never lays it out or paints it. The
        ''' library draws the toolbar beside the orb.
        ''' </summary>
        Public ReadOnly Property QuickAcessToolbar As New RibbonQuickAccessToolbar
        ''' <summary>
        ''' Minimized is only stored: LayoutItems and OnPaint never read it, so the panels stay
        ''' drawn. In the library, Minimized hides the panels and leaves only the tab headers
        ''' showing.
        ''' </summary>
        Public Property Minimized As Boolean
        Public Property TabSpacing As Integer = 6

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            mRenderer = New RibbonProfessionalRenderer(Me)
            Dock = DockStyle.Top
            Tabs.SetOwner(Me)
            OrbDropDown.MenuItems.SetOwner(Me)
            OrbDropDown.OptionItems.SetOwner(Me)
        End Sub

        Public Property OrbImage As Image
            Get
                Return mOrbImage
            End Get
            Set(ByVal value As Image)
                mOrbImage = value
                Redraw()
            End Set
        End Property

        Public ReadOnly Property Renderer As RibbonRenderer
            Get
                Return mRenderer
            End Get
        End Property

        ''' <summary>
        ''' ActiveTab is read-only in this stub, unlike the library's property, which can also be
        ''' set. Here the active tab changes only through a click, ActivateNextTab or
        ''' ActivatePreviousTab. When no tab has been chosen, the getter takes the first tab, and
        ''' with no tabs it returns Nothing.
        ''' </summary>
        Public ReadOnly Property ActiveTab As RibbonTab
            Get
                If mActiveTab Is Nothing AndAlso Tabs.Count > 0 Then mActiveTab = Tabs(0)
                Return mActiveTab
            End Get
        End Property

        Private Sub SetActive(ByVal tab As RibbonTab)
            If tab Is ActiveTab Then Return
            mActiveTab = tab
            Redraw()
            RaiseEvent ActiveTabChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub ActivateNextTab()
            Dim i As Integer = Tabs.IndexOf(ActiveTab)
            If i >= 0 AndAlso i < Tabs.Count - 1 Then SetActive(Tabs(i + 1))
        End Sub

        Public Sub ActivatePreviousTab()
            Dim i As Integer = Tabs.IndexOf(ActiveTab)
            If i > 0 Then SetActive(Tabs(i - 1))
        End Sub

        ''' <summary>Redraws from any thread.</summary>
        Friend Sub Redraw()
            If IsHandleCreated AndAlso InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Redraw))
                Return
            End If
            LayoutItems()
            Invalidate()
        End Sub

        Private ReadOnly Property Colors As RibbonProfesionalRendererColorTable
            Get
                Return mRenderer.ColorTable
            End Get
        End Property

        Private Shared Function IsLarge(ByVal it As RibbonItem) As Boolean
            If TypeOf it Is RibbonItemGroup OrElse TypeOf it Is RibbonTextBox OrElse TypeOf it Is RibbonSeparator Then Return False
            Return it.MaxSizeMode <> RibbonElementSizeMode.Medium AndAlso it.MaxSizeMode <> RibbonElementSizeMode.Compact
        End Function

        Private Function TextWidth(ByVal s As String) As Integer
            If String.IsNullOrEmpty(s) Then Return 0
            Return TextRenderer.MeasureText(s, Font, Size.Empty, TextFormatFlags.NoPrefix).Width
        End Function

        ''' <summary>The width of a small item in a row: its image, and its text unless compact.</summary>
        Private Function RowItemWidth(ByVal it As RibbonItem) As Integer
            If TypeOf it Is RibbonTextBox Then
                Dim tb As RibbonTextBox = CType(it, RibbonTextBox)
                Return tb.TextBoxWidth + If(it.MaxSizeMode = RibbonElementSizeMode.Compact, 0, TextWidth(it.Text) + 4)
            End If
            If it.MaxSizeMode = RibbonElementSizeMode.Compact Then Return 22
            Return 22 + TextWidth(it.Text) + 4
        End Function

        ''' <summary>Places the tabs, the active tab's panels and their items, and its text boxes.</summary>
        Private Sub LayoutItems()
            Dim x As Integer = OrbWidth + 4
            For Each t As RibbonTab In Tabs
                Dim w As Integer = TextWidth(t.Text) + 16
                t.Bounds = New Rectangle(x, 2, w, TabHeight - 2)
                x += w + TabSpacing
            Next
            Dim used As New List(Of RibbonTextBox)
            Dim top As Integer = TabHeight + 3
            Dim bottom As Integer = Height - CaptionHeight - 4
            Dim px As Integer = 4
            If ActiveTab IsNot Nothing Then
                For Each p As RibbonPanel In ActiveTab.Panels
                    Dim cx As Integer = px + 4
                    Dim row As Integer = 0
                    Dim colWidth As Integer = 0
                    For Each it As RibbonItem In p.Items
                        If IsLarge(it) Then
                            If row > 0 Then
                                cx += colWidth + 4
                                row = 0
                                colWidth = 0
                            End If
                            Dim w As Integer = Math.Max(44, TextWidth(it.Text) + 8)
                            it.Bounds = New Rectangle(cx, top, w, bottom - top)
                            cx += w + 4
                        ElseIf TypeOf it Is RibbonSeparator Then
                            If row > 0 Then cx += colWidth + 4
                            it.Bounds = New Rectangle(cx, top, 3, bottom - top)
                            cx += 7
                            row = 0
                            colWidth = 0
                        Else
                            If row = 3 Then
                                cx += colWidth + 4
                                row = 0
                                colWidth = 0
                            End If
                            Dim y As Integer = top + row * RowHeight
                            Dim w As Integer = 0
                            Dim parts As IEnumerable(Of RibbonItem) = If(TypeOf it Is RibbonItemGroup, CType(it, RibbonItemGroup).Items, {it})
                            For Each sub1 As RibbonItem In parts
                                Dim sw As Integer = RowItemWidth(sub1)
                                sub1.Bounds = New Rectangle(cx + w, y, sw, RowHeight - 2)
                                w += sw + 2
                            Next
                            it.Bounds = New Rectangle(cx, y, w, RowHeight - 2)
                            colWidth = Math.Max(colWidth, w)
                            row += 1
                        End If
                    Next
                    If row > 0 Then cx += colWidth + 4
                    Dim pw As Integer = Math.Max(cx - px, TextWidth(p.Text) + 12)
                    p.Bounds = New Rectangle(px, top - 2, pw, Height - top - 2)
                    px += pw + 4
                    For Each it As RibbonItem In AllItems(p.Items)
                        If TypeOf it Is RibbonTextBox Then used.Add(CType(it, RibbonTextBox))
                    Next
                Next
            End If
            For Each t As RibbonTab In Tabs
                For Each p As RibbonPanel In t.Panels
                    For Each it As RibbonItem In AllItems(p.Items)
                        If TypeOf it Is RibbonTextBox Then PlaceBox(CType(it, RibbonTextBox), used.Contains(CType(it, RibbonTextBox)))
                    Next
                Next
            Next
        End Sub

        Private Shared Iterator Function AllItems(ByVal items As IEnumerable(Of RibbonItem)) As IEnumerable(Of RibbonItem)
            For Each it As RibbonItem In items
                Yield it
                If TypeOf it Is RibbonItemGroup Then
                    For Each s As RibbonItem In CType(it, RibbonItemGroup).Items
                        Yield s
                    Next
                End If
            Next
        End Function

        Private Sub PlaceBox(ByVal tb As RibbonTextBox, ByVal visible As Boolean)
            If tb.Box Is Nothing Then
                tb.Box = New TextBox With {.Text = tb.TextBoxText, .BorderStyle = BorderStyle.FixedSingle}
                AddHandler tb.Box.TextChanged, Sub() If tb.Box.Text <> tb.TextBoxText Then tb.Typed(tb.Box.Text)
                AddHandler tb.Box.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then tb.EndTyping(True)
                AddHandler tb.Box.Leave, Sub() tb.EndTyping(False)
                Controls.Add(tb.Box)
            End If
            Dim r As Rectangle = tb.Bounds
            tb.Box.SetBounds(r.Right - tb.TextBoxWidth, r.Y, tb.TextBoxWidth, r.Height)
            tb.Box.Enabled = tb.Enabled
            tb.Box.Visible = visible
        End Sub

        Private ReadOnly Property OrbBounds As Rectangle
            Get
                Return New Rectangle(2, 1, OrbWidth - 4, TabHeight)
            End Get
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            LayoutItems()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim c As RibbonProfesionalRendererColorTable = Colors
            g.Clear(c.TabBack)
            Using border As New Pen(c.Border), active As New SolidBrush(c.TabActiveBack),
                  panelBack As New SolidBrush(c.PanelBack)
                ' The orb
                g.FillEllipse(active, OrbBounds)
                g.DrawEllipse(border, OrbBounds)
                If mOrbImage IsNot Nothing Then g.DrawImage(mOrbImage, CenterIn(OrbBounds, New Size(20, 20)))
                ' The tab headers
                For Each t As RibbonTab In Tabs
                    If t.Active Then g.FillRectangle(active, t.Bounds)
                    g.DrawRectangle(border, t.Bounds)
                    TextRenderer.DrawText(g, t.Text, Font, t.Bounds, c.TabText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                Next
                If ActiveTab Is Nothing Then Return
                For Each p As RibbonPanel In ActiveTab.Panels
                    g.FillRectangle(panelBack, p.Bounds)
                    g.DrawRectangle(border, p.Bounds)
                    Dim cap As New Rectangle(p.Bounds.X, p.Bounds.Bottom - CaptionHeight, p.Bounds.Width, CaptionHeight)
                    g.FillRectangle(active, cap)
                    TextRenderer.DrawText(g, p.Text, Font, cap, c.TabText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                    For Each it As RibbonItem In AllItems(p.Items)
                        DrawItem(g, it, border)
                    Next
                Next
            End Using
        End Sub

        Private Shared Function CenterIn(ByVal r As Rectangle, ByVal s As Size) As Rectangle
            Return New Rectangle(r.X + (r.Width - s.Width) \ 2, r.Y + (r.Height - s.Height) \ 2, s.Width, s.Height)
        End Function

        Private Sub DrawItem(ByVal g As Graphics, ByVal it As RibbonItem, ByVal border As Pen)
            Dim r As Rectangle = it.Bounds
            Dim textColor As Color = If(it.Enabled, Colors.ItemText, Color.Gray)
            If TypeOf it Is RibbonSeparator Then
                g.DrawLine(border, r.X + 1, r.Y, r.X + 1, r.Bottom)
            ElseIf TypeOf it Is RibbonItemGroup OrElse TypeOf it Is RibbonTextBox Then
                If TypeOf it Is RibbonTextBox AndAlso it.MaxSizeMode <> RibbonElementSizeMode.Compact Then
                    TextRenderer.DrawText(g, it.Text, Font, New Rectangle(r.X, r.Y, r.Width - CType(it, RibbonTextBox).TextBoxWidth, r.Height), textColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                End If
            ElseIf IsLarge(it) Then
                Dim img As Image = If(it.Image, it.SmallImage)
                If img IsNot Nothing Then DrawImage(g, img, New Rectangle(r.X + (r.Width - 32) \ 2, r.Y + 2, 32, 32), it.Enabled)
                TextRenderer.DrawText(g, it.Text, Font, New Rectangle(r.X, r.Y + 36, r.Width, r.Height - 36), textColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
                g.DrawRectangle(border, r)
            Else
                Dim img As Image = If(it.SmallImage, it.Image)
                If img IsNot Nothing Then DrawImage(g, img, New Rectangle(r.X + 2, r.Y + 2, 16, 16), it.Enabled)
                If it.MaxSizeMode <> RibbonElementSizeMode.Compact Then
                    TextRenderer.DrawText(g, it.Text, Font, New Rectangle(r.X + 22, r.Y, r.Width - 22, r.Height), textColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                End If
                g.DrawRectangle(border, r)
            End If
        End Sub

        Private Shared Sub DrawImage(ByVal g As Graphics, ByVal img As Image, ByVal r As Rectangle, ByVal enabled As Boolean)
            If enabled Then
                g.DrawImage(img, r)
            Else
                ControlPaint.DrawImageDisabled(g, New Bitmap(img, r.Size), r.X, r.Y, Color.Transparent)
            End If
        End Sub

        Private Function ItemAt(ByVal pt As Point) As RibbonItem
            If ActiveTab Is Nothing Then Return Nothing
            For Each p As RibbonPanel In ActiveTab.Panels
                For Each it As RibbonItem In AllItems(p.Items)
                    If Not TypeOf it Is RibbonItemGroup AndAlso Not TypeOf it Is RibbonSeparator AndAlso it.Bounds.Contains(pt) Then Return it
                Next
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            If OrbBounds.Contains(e.Location) Then
                ShowOrbMenu()
                Return
            End If
            For Each t As RibbonTab In Tabs
                If t.Bounds.Contains(e.Location) Then
                    SetActive(t)
                    Return
                End If
            Next
            Dim it As RibbonItem = ItemAt(e.Location)
            If it IsNot Nothing AndAlso Not TypeOf it Is RibbonTextBox Then it.PerformClick()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim it As RibbonItem = ItemAt(e.Location)
            If it Is mTipItem Then Return
            mTipItem = it
            mTips.SetToolTip(Me, If(it Is Nothing, Nothing, it.ToolTip))
        End Sub

        ''' <summary>The orb menu: each menu item, the drop-down items under it, then the option items.</summary>
        Friend Function BuildOrbMenu() As ContextMenuStrip
            Dim menu As New ContextMenuStrip
            For Each it As RibbonItem In OrbDropDown.MenuItems
                menu.Items.Add(MenuEntry(it, 0))
                If TypeOf it Is RibbonButton Then
                    For Each d As RibbonItem In CType(it, RibbonButton).DropDownItems
                        If Not String.IsNullOrEmpty(d.Text) Then menu.Items.Add(MenuEntry(d, 1))
                    Next
                End If
            Next
            menu.Items.Add(New ToolStripSeparator)
            For Each it As RibbonItem In OrbDropDown.OptionItems
                menu.Items.Add(MenuEntry(it, 0))
            Next
            Return menu
        End Function

        Private Shared Function MenuEntry(ByVal it As RibbonItem, ByVal level As Integer) As ToolStripItem
            If TypeOf it Is RibbonSeparator Then
                If String.IsNullOrEmpty(it.Text) Then Return New ToolStripSeparator
                Return New ToolStripLabel(it.Text) With {.ForeColor = Color.Gray}
            End If
            Dim entry As New ToolStripMenuItem(New String(" "c, level * 4) & it.Text, If(it.SmallImage, it.Image))
            entry.Enabled = it.Enabled
            entry.ToolTipText = it.ToolTip
            AddHandler entry.Click, Sub() it.PerformClick()
            Return entry
        End Function

        ''' <summary>
        ''' This stub shows the orb menu as a plain ContextMenuStrip under the orb, with drop-down
        ''' items flattened into indented entries and items with empty text left out. The library
        ''' opens its own orb drop-down window, drawn by its renderer, with submenus beside the menu
        ''' items. For that reason the Location, Size and BorderRoundness set on OrbDropDown have no
        ''' effect here.
        ''' </summary>
        Private Sub ShowOrbMenu()
            BuildOrbMenu().Show(Me, New Point(0, TabHeight + 2))
        End Sub
    End Class

End Namespace
