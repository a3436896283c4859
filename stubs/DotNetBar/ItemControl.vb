' Stand-in for the DevComponents DotNetBar library: a small working replacement on System.Windows.Forms.
' This file: the one item-hosting control (layout, painting, mouse) and the controls built on it:
' Bar, RibbonBar, ItemPanel, RibbonControl; plus RibbonPanel, Office2007RibbonForm and the popup menus.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    ''' <summary>Lays out, paints and drives a list of items.</summary>
    Public Class ItemControl
        Inherits ScrollableControl
        Friend Hot As BaseItem, Pressed As BaseItem, Shown As Boolean = True
        Private _busy As Boolean, _orientation As eOrientation, _spacing As Integer

        Public Sub New()
            Items = New SubItemsCollection(Nothing, Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
        ''' <summary>
        ''' AntiAlias and Style are only stored in this stub, and painting never reads them.
        ''' DotNetBar switches its rendering by the eDotNetBarStyle value.
        ''' </summary>
        Public Property AntiAlias As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property LicenseKey As String = ""
        Public Property LayoutOrientation As eOrientation
            Get
                Return _orientation
            End Get
            Set(ByVal value As eOrientation)
                _orientation = value : Relayout()
            End Set
        End Property
        Public Property ItemSpacing As Integer
            Get
                Return _spacing
            End Get
            Set(ByVal value As Integer)
                _spacing = value : Relayout()
            End Set
        End Property

        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            Shown = value
            MyBase.SetVisibleCore(value)
        End Sub

        Friend Overridable Sub ItemAdded(ByVal it As BaseItem)
        End Sub
        Friend Overridable Sub ItemRemoved(ByVal it As BaseItem)
            If Hot Is it Then Hot = Nothing
            If Pressed Is it Then Pressed = Nothing
        End Sub

        ''' <summary>Scroll offset of the items (only when scrolling).</summary>
        Friend ReadOnly Property Offset As Point
            Get
                Return If(AutoScroll, AutoScrollPosition, Point.Empty)
            End Get
        End Property

        Friend Sub Relayout()
            If _busy Then Return
            PerformLayout()
            Invalidate()
        End Sub

        ''' <summary>Top-level items, in hit-test order.</summary>
        Friend Overridable Function Roots() As IList(Of BaseItem)
            Return Items
        End Function

        Protected Overridable Sub ArrangeItems()
            Dim r As Rectangle = ClientRectangle
            Arrange(Me, Items, New Rectangle(r.X + 2 + Padding.Left, r.Y + 2 + Padding.Top, r.Width - 4 - Padding.Horizontal, r.Height - 4 - Padding.Vertical), _
                    LayoutOrientation = eOrientation.Vertical, ItemSpacing, False, False, True)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _busy Then Return
            _busy = True
            Try
                For Each c As Control In Controls
                    If TypeOf c.Tag Is ComboBoxItem Then c.Visible = False
                Next
                ArrangeItems()
            Finally
                _busy = False
            End Try
            Invalidate()
        End Sub

        ''' <summary>
        ''' Places the visible items in a row or a column starting at area's corner; measure only
        ''' when place is False. Rows stretch their Stretch items, columns widen them (or all, with
        ''' fill). Returns the extent used.
        ''' </summary>
        Friend Shared Function Arrange(ByVal h As ItemControl, ByVal items As IList(Of BaseItem), ByVal area As Rectangle, ByVal vertical As Boolean, ByVal spacing As Integer, _
                                       ByVal wrap As Boolean, ByVal fill As Boolean, ByVal place As Boolean, Optional ByVal equal As Boolean = False) As Size
            Const Big As Integer = 10000
            Dim vis As New List(Of BaseItem), sz As New List(Of Size)
            Dim avail As New Size(If(vertical OrElse wrap, area.Width, Big), If(vertical, Big, area.Height))
            For Each i As BaseItem In items
                If i.Visible Then vis.Add(i) : sz.Add(i.Measure(h, avail))
            Next
            If equal AndAlso sz.Count > 0 Then
                Dim m As New Size(sz.Max(Function(s) s.Width), sz.Max(Function(s) s.Height))
                For k As Integer = 0 To sz.Count - 1 : sz(k) = m : Next
            End If
            If place AndAlso Not vertical AndAlso Not wrap Then
                Dim total As Integer = 0, n As Integer = 0
                For k As Integer = 0 To vis.Count - 1
                    total += sz(k).Width + If(k = 0, 0, spacing + If(vis(k).BeginGroup, 6, 0))
                    If vis(k).Stretch Then n += 1
                Next
                If n > 0 AndAlso total < area.Width Then
                    For k As Integer = 0 To vis.Count - 1
                        If vis(k).Stretch Then sz(k) = New Size(sz(k).Width + (area.Width - total) \ n, sz(k).Height)
                    Next
                End If
            End If
            Dim x As Integer = area.X, y As Integer = area.Y, line As Integer = 0, ext As Size
            For k As Integer = 0 To vis.Count - 1
                Dim s As Size = sz(k), gap As Integer = If(k = 0, 0, spacing + If(vis(k).BeginGroup, 6, 0)), r As Rectangle
                If vertical Then
                    If (fill OrElse vis(k).Stretch) AndAlso area.Width < Big Then s.Width = Math.Max(s.Width, area.Width)
                    If wrap AndAlso k > 0 AndAlso y + gap + s.Height > area.Bottom Then x += line + spacing : y = area.Y : line = 0 : gap = 0
                    y += gap : r = New Rectangle(x, y, s.Width, s.Height) : y += s.Height : line = Math.Max(line, s.Width)
                Else
                    If fill AndAlso area.Height < Big Then s.Height = Math.Max(s.Height, area.Height)
                    If wrap AndAlso k > 0 AndAlso x + gap + s.Width > area.Right Then y += line + spacing : x = area.X : line = 0 : gap = 0
                    x += gap : r = New Rectangle(x, y, s.Width, s.Height) : x += s.Width : line = Math.Max(line, s.Height)
                    If place AndAlso Not wrap AndAlso area.Height < Big Then r.Y += Math.Max(0, (area.Height - s.Height) \ 2)
                End If
                ext = New Size(Math.Max(ext.Width, r.Right - area.X), Math.Max(ext.Height, r.Bottom - area.Y))
                If place Then vis(k).Arrange(h, r)
            Next
            Return ext
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.TranslateTransform(Offset.X, Offset.Y)
            For Each it As BaseItem In Roots()
                If it.Visible Then it.Paint(g, Me)
            Next
            g.ResetTransform()
        End Sub

        Friend Function ItemAt(ByVal p As Point) As BaseItem
            p.Offset(-Offset.X, -Offset.Y)
            For Each it As BaseItem In Roots()
                If it.Visible Then
                    Dim r As BaseItem = it.HitTest(p)
                    If r IsNot Nothing Then Return r
                End If
            Next
            Return Nothing
        End Function

        Friend Sub SetHot(ByVal it As BaseItem)
            If it Is Hot Then Return
            Dim old As BaseItem = Hot
            Hot = it
            If old IsNot Nothing Then
                If TypeOf old Is ButtonItem Then DirectCast(old, ButtonItem).OverExpand = False
                old.DoLeave()
                If old.Tip IsNot Nothing Then old.Tip.Leave(old)
            End If
            If it IsNot Nothing Then
                it.DoEnter()
                If it.Tip IsNot Nothing AndAlso it Is Hot Then it.Tip.Hover(it, RectangleToScreen(it.DisplayRectangle))
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim it As BaseItem = ItemAt(e.Location)
            SetHot(it)
            Dim b As ButtonItem = TryCast(it, ButtonItem)
            If b IsNot Nothing Then
                Dim over As Boolean = b.ExpandRect.Contains(e.X - Offset.X, e.Y - Offset.Y)
                If over <> b.OverExpand Then b.OverExpand = over : Invalidate()
            End If
            If it IsNot Nothing Then it.DoMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            SetHot(Nothing)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim it As BaseItem = ItemAt(e.Location)
            If it Is Nothing OrElse Not it.Enabled Then Return
            If it.Tip IsNot Nothing Then it.Tip.Leave(it)
            it.DoDown(e)
            Pressed = it : Invalidate()
            Dim b As ButtonItem = TryCast(it, ButtonItem)
            If e.Button = MouseButtons.Left AndAlso b IsNot Nothing AndAlso b.SubItems.Count > 0 AndAlso (b.AutoExpandOnClick OrElse b.OverExpand) Then
                Pressed = Nothing
                b.Expand()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim p As BaseItem = Pressed
            Pressed = Nothing : Invalidate()
            If p Is Nothing Then Return
            p.DoUp(e)
            If e.Button = MouseButtons.Left AndAlso ItemAt(e.Location) Is p AndAlso p.Enabled Then
                p.DoClick()
                AfterClick()
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim it As BaseItem = ItemAt(e.Location)
            If it IsNot Nothing AndAlso it.Enabled Then it.DoDoubleClick()
        End Sub

        Friend Overridable Sub AfterClick()
        End Sub
    End Class

    ''' <summary>Shows a list of items (a container, or gallery items) inside a popup menu.</summary>
    Friend Class ItemPopupHost
        Inherits ItemControl
        Private ReadOnly _roots As IList(Of BaseItem), _wrap As Boolean

        Friend Sub New(ByVal roots As IList(Of BaseItem), ByVal width As Integer, ByVal vertical As Boolean)
            _roots = roots : _wrap = Not vertical
            BackColor = Color.White
            Dim s As Size = Arrange(Me, roots, New Rectangle(0, 0, If(width > 0, width, 10000), 10000), vertical, 0, _wrap, False, False)
            Size = New Size(If(width > 0, width, s.Width) + 4, s.Height + 4)
        End Sub

        Friend Overrides Function Roots() As IList(Of BaseItem)
            Return _roots
        End Function

        Protected Overrides Sub ArrangeItems()
            Arrange(Me, _roots, New Rectangle(2, 2, Width - 4, Height - 4), Not _wrap, 0, _wrap, False, True)
        End Sub

        ''' <summary>A click on an item closes the menus it sits in.</summary>
        Friend Overrides Sub AfterClick()
            Dim d As ToolStripDropDown = TryCast(Parent, ToolStripDropDown)
            While d IsNot Nothing
                Dim o As ToolStripItem = d.OwnerItem
                d.Close(ToolStripDropDownCloseReason.ItemClicked)
                d = If(o Is Nothing, Nothing, TryCast(o.Owner, ToolStripDropDown))
            End While
        End Sub
    End Class

    ''' <summary>Builds popup menus from sub-items each time they open.</summary>
    Friend NotInheritable Class Menus
        ''' <summary>
        ''' Sub-items open here as a standard ContextMenuStrip, rebuilt from SubItems each time it
        ''' opens. Items other than buttons and labels are wrapped in a hosted control. DotNetBar
        ''' draws its own popup menus instead.
        ''' </summary>
        Friend Shared Sub Show(ByVal b As ButtonItem, ByVal p As Point)
            Dim e As New PopupOpenEventArgs
            b.DoPopupOpen(e)
            If e.Cancel Then Return
            If b.Menu Is Nothing Then
                b.Menu = New ContextMenuStrip
                AddHandler b.Menu.Closed, Sub() b.DoPopupClose()
            End If
            Refill(b.Menu.Items, b.SubItems)
            b.Menu.MinimumSize = New Size(b.PopupWidth, 0)
            b.Menu.Show(p)
        End Sub

        ''' <summary>Shows the items in the given menu (made when Nothing); returns the menu for reuse.</summary>
        Friend Shared Function ShowList(ByVal m As ContextMenuStrip, ByVal items As IList(Of BaseItem), ByVal p As Point) As ContextMenuStrip
            If m Is Nothing Then m = New ContextMenuStrip
            Refill(m.Items, items)
            m.Show(p)
            Return m
        End Function

        ''' <summary>
        ''' A host for a control in a menu. Mono's ToolStripControlHost finalizer still lays out its
        ''' control; run at shutdown, with the display gone, that throws, so a host is never finalized
        ''' (Clear disposes the hosts it takes out).
        ''' </summary>
        Friend Shared Function NewHost(ByVal c As Control) As ToolStripControlHost
            Dim h As New ToolStripControlHost(c)
            GC.SuppressFinalize(h)
            Return h
        End Function

        Friend Shared Sub Clear(ByVal col As ToolStripItemCollection)
            Dim old As New List(Of ToolStripItem)
            For Each t As ToolStripItem In col : old.Add(t) : Next
            col.Clear()
            For Each t As ToolStripItem In old : t.Dispose() : Next
        End Sub

        Private Shared Sub Refill(ByVal col As ToolStripItemCollection, ByVal subs As IList(Of BaseItem))
            Clear(col)
            Fill(col, subs)
        End Sub

        Friend Shared Sub Fill(ByVal col As ToolStripItemCollection, ByVal subs As IList(Of BaseItem))
            For Each it As BaseItem In subs
                If Not it.Visible Then Continue For
                If it.BeginGroup AndAlso col.Count > 0 Then col.Add(New ToolStripSeparator)
                Dim ti As ToolStripItem, src As BaseItem = it
                Dim b As ButtonItem = TryCast(it, ButtonItem), l As LabelItem = TryCast(it, LabelItem)
                If b IsNot Nothing Then
                    Dim mi As New ToolStripMenuItem(Draw.Plain(b.Text), b.Image) With {.Checked = b.Checked, .Enabled = b.Enabled}
                    If b.Shortcuts.Count > 0 Then mi.ShortcutKeyDisplayString = New KeysConverter().ConvertToString(CType(b.Shortcuts(0), Keys))
                    AddHandler mi.Click, Sub() b.DoClick()
                    AddHandler mi.MouseDown, Sub(s As Object, e As MouseEventArgs) b.DoDown(e)
                    If b.SubItems.Count > 0 Then
                        Fill(mi.DropDownItems, b.SubItems)
                        AddHandler mi.DropDownOpening, Sub()
                                                           b.DoPopupOpen(New PopupOpenEventArgs)
                                                           Refill(mi.DropDownItems, b.SubItems)
                                                       End Sub
                        AddHandler mi.DropDownClosed, Sub() b.DoPopupClose()
                    End If
                    ti = mi
                ElseIf l IsNot Nothing Then
                    ti = New ToolStripLabel(Draw.Plain(l.Text), l.Image) With {.Font = If(l.Font, SystemFonts.MenuFont)}
                    If Not l.ForeColor.IsEmpty Then ti.ForeColor = l.ForeColor
                    If Not l.BackColor.IsEmpty Then ti.BackColor = l.BackColor
                Else
                    ti = NewHost(New ItemPopupHost(New BaseItem() {it}, 0, True))
                End If
                AddHandler ti.MouseEnter, Sub()
                                              src.DoEnter()
                                              If src.Tip IsNot Nothing AndAlso ti.Owner IsNot Nothing Then src.Tip.Hover(src, ti.Owner.RectangleToScreen(ti.Bounds))
                                          End Sub
                AddHandler ti.MouseLeave, Sub()
                                              src.DoLeave()
                                              If src.Tip IsNot Nothing Then src.Tip.Leave(src)
                                          End Sub
                col.Add(ti)
            Next
        End Sub
    End Class

    Public Class Bar
        Inherits ItemControl
        Implements ISupportInitialize
        Private _sel As DockContainerItem, _layout As eLayoutType, _dockOrientation As eOrientation, _equal As Boolean
        Friend Manager As DotNetBarManager

        Public Event DockTabChange(ByVal sender As Object, ByVal e As DockTabChangeEventArgs)

        Public Property Images As ImageList
        Public Property DockSide As eDockSide
        ''' <summary>
        ''' DockTabAlignment is only stored. Document tabs here always sit in a strip along the top,
        ''' with the content 28 pixels below. DotNetBar places the tab strip according to this
        ''' alignment.
        ''' </summary>
        Public Property DockTabAlignment As eTabStripAlignment
        Public Property Stretch As Boolean
        Public Property RoundCorners As Boolean
        ''' <summary>
        ''' No grab handle is drawn and no drag starts from one in this stub. In DotNetBar, a
        ''' toolbar's grab handle lets the user move the bar.
        ''' </summary>
        Public Property GrabHandleStyle As eGrabHandleStyle
        Public ReadOnly Property ColorScheme As New ColorScheme
        Public Property AlwaysDisplayDockTab As Boolean
        Public Property AlwaysDisplayKeyAccelerators As Boolean
        Public Property CanCustomize As Boolean
        Public Property CanDockBottom As Boolean
        Public Property CanDockDocument As Boolean
        Public Property CanDockLeft As Boolean
        Public Property CanDockRight As Boolean
        Public Property CanDockTop As Boolean
        Public Property CanHide As Boolean
        ''' <summary>
        ''' The CanDock and CanUndock flags, CanHide and DockLine are only stored. This stub never
        ''' lets the user drag, float, hide or re-dock a bar, all of which DotNetBar supports.
        ''' </summary>
        Public Property CanUndock As Boolean
        Public Property DockLine As Integer
        Public Property FadeEffect As Boolean
        Public Property PaddingBottom As Integer
        Public Property SaveLayoutChanges As Boolean
        Public Property TabNavigation As Boolean

        Public Property LayoutType As eLayoutType
            Get
                Return _layout
            End Get
            Set(ByVal value As eLayoutType)
                _layout = value : Relayout()
            End Set
        End Property
        Public Property DockOrientation As eOrientation
            Get
                Return _dockOrientation
            End Get
            Set(ByVal value As eOrientation)
                _dockOrientation = value : Relayout()
            End Set
        End Property
        Public Property EqualButtonSize As Boolean
            Get
                Return _equal
            End Get
            Set(ByVal value As Boolean)
                _equal = value : Relayout()
            End Set
        End Property

        Friend ReadOnly Property SelectedItem As DockContainerItem
            Get
                Return _sel
            End Get
        End Property

        ''' <summary>Index of the selected document tab; setting it shows that tab.</summary>
        Public Property SelectedDockTab As Integer
            Get
                Return Items.IndexOf(_sel)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < Items.Count Then SelectTab(TryCast(Items(value), DockContainerItem))
            End Set
        End Property

        Public Sub RecalcLayout()
            Relayout()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Relayout()
        End Sub

        Friend Overrides Sub ItemAdded(ByVal it As BaseItem)
            Dim d As DockContainerItem = TryCast(it, DockContainerItem)
            If d Is Nothing Then Return
            If d.Control IsNot Nothing AndAlso d.Control.Parent IsNot Me Then Controls.Add(d.Control)
            If _sel Is Nothing Then SelectTab(d)
        End Sub

        Friend Overrides Sub ItemRemoved(ByVal it As BaseItem)
            MyBase.ItemRemoved(it)
            If it Is _sel Then
                _sel = Nothing
                SelectTab(Items.OfType(Of DockContainerItem)().FirstOrDefault())
            End If
        End Sub

        Friend Sub SelectTab(ByVal d As DockContainerItem)
            If d Is _sel Then Return
            Dim old As DockContainerItem = _sel
            _sel = d
            Relayout()
            If d IsNot Nothing Then RaiseEvent DockTabChange(Me, New DockTabChangeEventArgs(old, d))
        End Sub

        ''' <summary>Asks the manager (DockTabClosing, which may cancel), then removes the tab and its content.</summary>
        Friend Sub CloseTab(ByVal d As DockContainerItem)
            Dim e As New DockTabClosingEventArgs(d)
            If Manager IsNot Nothing Then Manager.OnDockTabClosing(e)
            If e.Cancel Then Return
            Items.Remove(d)
            If d.Control IsNot Nothing Then Controls.Remove(d.Control)
        End Sub

        Protected Overrides Sub ArrangeItems()
            Dim r As Rectangle = ClientRectangle
            If LayoutType = eLayoutType.DockContainer Then
                Arrange(Me, Items, New Rectangle(2, 2, r.Width - 4, 24), False, 2, False, False, True)
                For Each c As Control In Controls
                    Dim show As Boolean = _sel IsNot Nothing AndAlso c Is _sel.Control
                    If show Then c.SetBounds(0, 28, r.Width, Math.Max(0, r.Height - 28))
                    c.Visible = show
                Next
            Else
                Dim vertical As Boolean = DockOrientation = eOrientation.Vertical OrElse LayoutType = eLayoutType.TaskList
                Arrange(Me, Items, New Rectangle(2, 1, r.Width - 4, r.Height - 2), vertical, ItemSpacing, False, vertical, True, EqualButtonSize)
            End If
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If BackgroundImage IsNot Nothing Then MyBase.OnPaintBackground(e) : Return
            Dim c1 As Color = If(ColorScheme.BarBackground.IsEmpty, Draw.Face, ColorScheme.BarBackground)
            Draw.Fill(e.Graphics, ClientRectangle, c1, If(ColorScheme.BarBackground2.IsEmpty, Draw.Face2, ColorScheme.BarBackground2), 90)
        End Sub
    End Class

    ''' <summary>A group of the ribbon: items above a title, with an optional dialog launcher.</summary>
    Public Class RibbonBar
        Inherits ItemControl
        Private Const TitleH As Integer = 17
        Private _inLauncher As Boolean, _launcher As Boolean, _title As Boolean = True

        Public Event DialogLauncherMouseDown As MouseEventHandler
        Public Event DialogLauncherMouseEnter As EventHandler

        ''' <summary>
        ''' AutoOverflowEnabled is only stored: a RibbonBar too narrow for its items just clips them
        ''' here. DotNetBar moves the items that do not fit into an overflow button.
        ''' </summary>
        Public Property AutoOverflowEnabled As Boolean
        Public Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' BackgroundMouseOverStyle, TitleStyle and TitleStyleMouseOver are never read in this
        ''' stub, so the title strip always uses fixed colours. DotNetBar paints the group and its
        ''' title from these styles.
        ''' </summary>
        Public Property BackgroundMouseOverStyle As New ElementStyle
        Public Property TitleStyle As New ElementStyle
        Public Property TitleStyleMouseOver As New ElementStyle
        Public Property DialogLauncherVisible As Boolean
            Get
                Return _launcher
            End Get
            Set(ByVal value As Boolean)
                _launcher = value : Invalidate()
            End Set
        End Property
        Public Property TitleVisible As Boolean
            Get
                Return _title
            End Get
            Set(ByVal value As Boolean)
                _title = value : Relayout()
            End Set
        End Property

        Private ReadOnly Property LauncherRect As Rectangle
            Get
                Return If(_launcher AndAlso _title, New Rectangle(Width - 16, Height - TitleH, 14, TitleH - 2), Rectangle.Empty)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub ArrangeItems()
            Dim area As New Rectangle(3, 3, Width - 6, Height - 6 - If(_title, TitleH, 0))
            Dim vertical As Boolean = LayoutOrientation = eOrientation.Vertical
            Dim ext As Size = Arrange(Me, Items, area, vertical, ItemSpacing, False, False, False)
            If vertical Then area.Y += Math.Max(0, (area.Height - ext.Height) \ 2)
            Arrange(Me, Items, area, vertical, ItemSpacing, False, False, True)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics, r As Rectangle = ClientRectangle
            Draw.Fill(g, r, Color.FromArgb(232, 240, 252), Draw.Face2, 90)
            If Not BackgroundStyle.BackColor.IsEmpty Then BackgroundStyle.Paint(g, r)
            Using p As New Pen(Draw.Edge) : g.DrawRectangle(p, 0, 0, Width - 1, Height - 1) : End Using
            If _title Then
                Dim t As New Rectangle(1, Height - TitleH, Width - 2, TitleH - 1)
                Draw.Fill(g, t, Draw.Face2, Color.FromArgb(180, 205, 240), 90)
                TextRenderer.DrawText(g, Draw.Plain(Text), Font, New Rectangle(t.X, t.Y, t.Width - If(_launcher, 16, 0), t.Height), Draw.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                If _launcher Then
                    Dim l As Rectangle = LauncherRect
                    If _inLauncher Then Draw.ButtonFace(g, l, True, False, False)
                    Using p As New Pen(Draw.TextColor)
                        g.DrawLine(p, l.X + 3, l.Y + 3, l.X + 3, l.Bottom - 4) : g.DrawLine(p, l.X + 3, l.Y + 3, l.Right - 5, l.Y + 3)
                        g.DrawLine(p, l.X + 6, l.Y + 6, l.Right - 4, l.Bottom - 4)
                    End Using
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim inL As Boolean = LauncherRect.Contains(e.Location)
            If inL <> _inLauncher Then
                _inLauncher = inL : Invalidate()
                If inL Then RaiseEvent DialogLauncherMouseEnter(Me, EventArgs.Empty)
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _inLauncher = False : Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If LauncherRect.Contains(e.Location) Then RaiseEvent DialogLauncherMouseDown(Me, e) : Return
            MyBase.OnMouseDown(e)
        End Sub
    End Class

    Public Class ItemPanel
        Inherits ItemControl
        Public ReadOnly Property BackgroundStyle As New ElementStyle

        Public Sub New()
            BackColor = Color.White
            SetStyle(ControlStyles.Selectable, True)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If AutoScroll Then AutoScrollPosition = New Point(0, Math.Max(0, -AutoScrollPosition.Y - e.Delta \ 4))
        End Sub

        ''' <summary>Scrolls the item into view.</summary>
        Public Sub EnsureVisible(ByVal item As BaseItem)
            Dim r As Rectangle = item.DisplayRectangle
            If r.Top < 0 OrElse r.Bottom > ClientSize.Height Then AutoScrollPosition = New Point(0, item.Bounds.Top - 2)
        End Sub

        Protected Overrides Sub ArrangeItems()
            Dim s As ElementStyle = BackgroundStyle
            Dim area As New Rectangle(2 + s.PaddingLeft, 2 + s.PaddingTop, ClientSize.Width - 4 - s.PaddingLeft - s.PaddingRight, ClientSize.Height - 4 - s.PaddingTop - s.PaddingBottom)
            Dim vertical As Boolean = LayoutOrientation = eOrientation.Vertical
            Dim ext As Size = Arrange(Me, Items, area, vertical, ItemSpacing, Not vertical, vertical, True)
            If AutoScroll Then AutoScrollMinSize = New Size(0, ext.Height + area.Y + 2)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            BackgroundStyle.Paint(e.Graphics, ClientRectangle)
        End Sub
    End Class

    ''' <summary>Caption row (quick items, title, tab groups), tab row (Items) and the selected tab's panel below.</summary>
    Public Class RibbonControl
        Inherits ItemControl
        Private _expanded As Boolean = True, _caption As Boolean = True, _full As Integer, _title As String = ""

        Public Sub New()
            QuickToolbarItems = New SubItemsCollection(Nothing, Me)
        End Sub

        Public ReadOnly Property QuickToolbarItems As SubItemsCollection
        Public ReadOnly Property TabGroups As New List(Of RibbonTabItemGroup)
        Public Property TabGroupsVisible As Boolean
        Public Property TabGroupHeight As Integer
        Public Property RibbonStripIndent As Integer
        ''' <summary>
        ''' KeyTipsFont is only stored: this stub shows no key tips, whereas DotNetBar's ribbon
        ''' displays them when Alt is pressed.
        ''' </summary>
        Public Property KeyTipsFont As Font
        Public Property CaptionVisible As Boolean
            Get
                Return _caption
            End Get
            Set(ByVal value As Boolean)
                _caption = value : Relayout()
            End Set
        End Property
        Public Property TitleText As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = If(value, "") : Invalidate()
            End Set
        End Property

        Private ReadOnly Property CaptionH As Integer
            Get
                Return If(_caption, 26, 0)
            End Get
        End Property
        Private ReadOnly Property HeaderH As Integer
            Get
                Return CaptionH + 28
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, HeaderH, Width, Math.Max(0, Height - HeaderH - Padding.Bottom))
            End Get
        End Property

        ''' <summary>Collapsing leaves only the caption and tab rows.</summary>
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                If value = _expanded Then Return
                _expanded = value
                If value Then Height = Math.Max(_full, HeaderH) Else _full = Height : Height = HeaderH
                SelectTab(Items.OfType(Of RibbonTabItem)().FirstOrDefault(Function(t) t.Checked))
            End Set
        End Property

        Friend Overrides Function Roots() As IList(Of BaseItem)
            Dim l As New List(Of BaseItem)(QuickToolbarItems)
            l.AddRange(Items)
            Return l
        End Function

        Friend Overrides Sub ItemAdded(ByVal it As BaseItem)
            Dim t As RibbonTabItem = TryCast(it, RibbonTabItem)
            If t IsNot Nothing AndAlso t.Checked Then SelectTab(t)
        End Sub

        ''' <summary>Checks the tab, unchecks the others and shows only its panel.</summary>
        Friend Sub SelectTab(ByVal tab As RibbonTabItem)
            For Each t As RibbonTabItem In Items.OfType(Of RibbonTabItem)()
                If tab IsNot Nothing Then t.SetChecked(t Is tab)
                If t.Panel IsNot Nothing Then t.Panel.Visible = _expanded AndAlso t.Checked
            Next
            Relayout()
        End Sub

        Protected Overrides Sub ArrangeItems()
            If _caption Then
                Arrange(Me, QuickToolbarItems, New Rectangle(4, 1, Width \ 3, CaptionH - 2), False, 2, False, False, True)
                Arrange(Me, Items, New Rectangle(RibbonStripIndent, CaptionH + 2, Width - RibbonStripIndent - 4, 26), False, 2, False, False, True)
            Else
                Dim q As Size = Arrange(Me, QuickToolbarItems, New Rectangle(4, 2, Width \ 3, 26), False, 2, False, False, True)
                Arrange(Me, Items, New Rectangle(q.Width + 10, 2, Width - q.Width - 14, 26), False, 2, False, False, True)
            End If
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Draw.Fill(g, ClientRectangle, Draw.Face, Draw.Face2, 90)
            Draw.Fill(g, New Rectangle(0, 0, Width, HeaderH), Color.FromArgb(227, 239, 255), Color.FromArgb(191, 219, 255), 90)
            If _caption Then
                TextRenderer.DrawText(g, Draw.Plain(_title), Font, New Rectangle(0, 0, Width, CaptionH), Draw.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                If TabGroupsVisible Then
                    For Each gr As RibbonTabItemGroup In TabGroups
                        Dim r As Rectangle = Rectangle.Empty
                        For Each t As RibbonTabItem In Items.OfType(Of RibbonTabItem)()
                            If t.Group Is gr AndAlso t.Visible Then r = If(r.IsEmpty, t.Bounds, Rectangle.Union(r, t.Bounds))
                        Next
                        If r.IsEmpty Then Continue For
                        r = New Rectangle(r.X, 2, r.Width, CaptionH - 2)
                        Dim c As Color = If(gr.Style.BackColor.IsEmpty, Color.FromArgb(174, 109, 148), gr.Style.BackColor)
                        Draw.Fill(g, r, c, If(gr.Style.BackColor2.IsEmpty, c, gr.Style.BackColor2), 90)
                        TextRenderer.DrawText(g, gr.GroupTitle, Font, r, If(gr.Style.TextColor.IsEmpty, Color.White, gr.Style.TextColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    Next
                End If
            End If
            Using p As New Pen(Draw.Edge) : g.DrawLine(p, 0, HeaderH - 1, Width, HeaderH - 1) : End Using
        End Sub
    End Class

    ''' <summary>The content of a ribbon tab: lays its visible ribbon bars out left to right.</summary>
    Public Class RibbonPanel
        Inherits Control
        Private _busy As Boolean
        Public Property ColorSchemeStyle As eDotNetBarStyle

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _busy Then Return
            _busy = True
            Dim x As Integer = Padding.Left
            For Each b As RibbonBar In Controls.OfType(Of RibbonBar)().Where(Function(q) q.Shown).OrderBy(Function(q) q.Left).ToList()
                ' A bar is at least as wide as the controls placed on it.
                Dim w As Integer = b.Width
                For Each c As Control In b.Controls : w = Math.Max(w, c.Right + 3) : Next
                b.SetBounds(x, Padding.Top, w, ClientSize.Height - Padding.Vertical)
                x += b.Width + 2
            Next
            _busy = False
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Draw.Fill(e.Graphics, ClientRectangle, Color.FromArgb(219, 232, 249), Draw.Face2, 90)
        End Sub
    End Class

    ''' <summary>A form whose item shortcuts (ButtonItem.Shortcuts) raise the item's Click.</summary>
    Public Class Office2007RibbonForm
        Inherits Form

        ''' <summary>
        ''' This form keeps the standard window frame, unlike DotNetBar's Office2007RibbonForm,
        ''' which draws its own Office-style caption around the ribbon.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            Dim b As ButtonItem = FindShortcut(Me, CType(keyData, eShortcut))
            If b IsNot Nothing Then b.DoClick() : Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Private Shared Function FindShortcut(ByVal c As Control, ByVal k As eShortcut) As ButtonItem
            Dim ic As ItemControl = TryCast(c, ItemControl)
            If ic IsNot Nothing Then
                For Each it As BaseItem In ic.Roots()
                    Dim r As ButtonItem = Find(it, k)
                    If r IsNot Nothing Then Return r
                Next
            End If
            For Each ch As Control In c.Controls
                Dim r As ButtonItem = FindShortcut(ch, k)
                If r IsNot Nothing Then Return r
            Next
            Return Nothing
        End Function

        Private Shared Function Find(ByVal it As BaseItem, ByVal k As eShortcut) As ButtonItem
            Dim b As ButtonItem = TryCast(it, ButtonItem)
            If b IsNot Nothing AndAlso b.Enabled AndAlso b.Shortcuts.Contains(k) Then Return b
            For Each s As BaseItem In it.SubItems
                Dim r As ButtonItem = Find(s, k)
                If r IsNot Nothing Then Return r
            Next
            Return Nothing
        End Function
    End Class

End Namespace
