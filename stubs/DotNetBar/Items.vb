' Stand-in for the DevComponents DotNetBar library: a small working replacement on System.Windows.Forms.
' This file: the items. Items are not controls; they keep their values, raise their events and
' measure and paint themselves inside the control that hosts them (see ItemControl).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' Setters such as Text, Visible, Enabled and Checked end in Changed, which climbs the Parent
    ''' links to the top item and asks the control that owns it to lay out again. SubItemsCollection
    ''' sets Parent and Owner when an item is inserted and clears them when it is removed, so that
    ''' climb reaches the right control. Layout works in two steps per item: Measure returns a size,
    ''' where Fixed lets any nonzero side of FixedSize win, and Arrange stores Host and Bounds.
    ''' Paint and HitTest then work from those stored Bounds.
    ''' </summary>
    Public Class BaseItem
        Inherits Component
        Private _text As String = "", _visible As Boolean = True, _enabled As Boolean = True, _image As Image, _group As Boolean, _stretch As Boolean
        Friend Parent As BaseItem, Owner As ItemControl, Host As ItemControl, Tip As SuperTooltip
        Friend Bounds As Rectangle, FixedSize As Size

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event MouseEnter As EventHandler
        Public Event MouseLeave As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler

        Public Sub New()
            SubItems = New SubItemsCollection(Me, Nothing)
        End Sub

        Public ReadOnly Property SubItems As SubItemsCollection
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property CanCustomize As Boolean = True

        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value : Changed()
            End Set
        End Property
        Public Property BeginGroup As Boolean
            Get
                Return _group
            End Get
            Set(ByVal value As Boolean)
                _group = value : Changed()
            End Set
        End Property
        Public Property Stretch As Boolean
            Get
                Return _stretch
            End Get
            Set(ByVal value As Boolean)
                _stretch = value : Changed()
            End Set
        End Property

        ''' <summary>Bounds in the client coordinates of the hosting control.</summary>
        Public ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = Bounds
                If Host IsNot Nothing Then r.Offset(Host.Offset)
                Return r
            End Get
        End Property

        ''' <summary>Shows the item as the current one of its control (drawn hot); the keyboard focus stays where it is.</summary>
        Public Sub Focus()
            If Host IsNot Nothing Then Host.Hot = Me : Host.Invalidate()
        End Sub

        ''' <summary>The control that lays out this item's tree (the owner of the top item).</summary>
        Friend Function RootHost() As ItemControl
            Dim p As BaseItem = Me
            While p.Parent IsNot Nothing : p = p.Parent : End While
            Return If(p.Owner, Host)
        End Function

        Friend Sub Changed()
            Dim h As ItemControl = RootHost()
            If h IsNot Nothing Then h.Relayout()
        End Sub

        Friend Function Fixed(ByVal s As Size) As Size
            Return New Size(If(FixedSize.Width > 0, FixedSize.Width, Math.Max(0, s.Width)), If(FixedSize.Height > 0, FixedSize.Height, Math.Max(0, s.Height)))
        End Function

        Friend Overridable Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Return Fixed(TextRenderer.MeasureText(Draw.Plain(Text), h.Font) + New Size(8, 6))
        End Function

        Friend Overridable Sub Arrange(ByVal h As ItemControl, ByVal r As Rectangle)
            Host = h : Bounds = r
        End Sub

        Friend Overridable Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            TextRenderer.DrawText(g, Draw.Plain(Text), h.Font, Bounds, If(Enabled, SystemColors.ControlText, SystemColors.GrayText), TextFormatFlags.VerticalCenter)
        End Sub

        Friend Overridable Function HitTest(ByVal p As Point) As BaseItem
            Return If(Bounds.Contains(p), Me, Nothing)
        End Function

        Friend Overridable Sub DoClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        Friend Sub DoDoubleClick()
            RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub
        Friend Sub DoEnter()
            RaiseEvent MouseEnter(Me, EventArgs.Empty)
        End Sub
        Friend Sub DoLeave()
            RaiseEvent MouseLeave(Me, EventArgs.Empty)
        End Sub
        Friend Sub DoDown(ByVal e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub
        Friend Sub DoUp(ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub
        Friend Sub DoMove(ByVal e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub
    End Class

    ''' <summary>The items of an item or of a control; keeps the parent links and relays out on change.</summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)
        Private ReadOnly _item As BaseItem, _ctl As ItemControl

        Friend Sub New(ByVal item As BaseItem, ByVal ctl As ItemControl)
            _item = item : _ctl = ctl
        End Sub

        Public Sub AddRange(ByVal items As BaseItem())
            For Each i As BaseItem In items : Add(i) : Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Parent = _item : item.Owner = _ctl
            If _ctl IsNot Nothing Then _ctl.ItemAdded(item)
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim it As BaseItem = Me(index)
            MyBase.RemoveItem(index)
            it.Parent = Nothing : it.Owner = Nothing
            If _ctl IsNot Nothing Then _ctl.ItemRemoved(it)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            Dim old As New List(Of BaseItem)(Me)
            MyBase.ClearItems()
            For Each it As BaseItem In old
                it.Parent = Nothing : it.Owner = Nothing
                If _ctl IsNot Nothing Then _ctl.ItemRemoved(it)
            Next
            Changed()
        End Sub

        Private Sub Changed()
            If _ctl IsNot Nothing Then
                _ctl.Relayout()
            ElseIf _item IsNot Nothing Then
                _item.Changed()
            End If
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem
        Private _checked As Boolean
        Friend Menu As ContextMenuStrip, OverExpand As Boolean

        Public Event PopupOpen(ByVal sender As Object, ByVal e As PopupOpenEventArgs)
        Public Event PopupClose As EventHandler

        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String, Optional ByVal text As String = "")
            Me.Name = name : Me.Text = text
        End Sub

        Public Property OptionGroup As String = ""
        Public Property AutoExpandOnClick As Boolean
        Public Property ShowSubItems As Boolean = True
        Public Property ButtonStyle As eButtonStyle
        Public Property ImagePosition As eImagePosition
        Public Property ImageIndex As Integer = -1
        Public Property HoverImage As Image
        Public Property PressedImage As Image
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property ImagePaddingHorizontal As Integer = 8
        Public Property ImagePaddingVertical As Integer = 6
        Public Property PopupWidth As Integer
        Public Property GlobalItem As Boolean
        Public ReadOnly Property Shortcuts As New List(Of eShortcut)

        Public Property Size As Size
            Get
                Return FixedSize
            End Get
            Set(ByVal value As Size)
                FixedSize = value : Changed()
            End Set
        End Property

        ''' <summary>True while the mouse is over the drop-down part of the button.</summary>
        Public ReadOnly Property IsMouseOverExpand As Boolean
            Get
                Return OverExpand
            End Get
        End Property

        ''' <summary>Checking an item of an option group unchecks the other items of the group.</summary>
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value
                If value AndAlso OptionGroup <> "" Then
                    Dim sib As IList(Of BaseItem) = If(Parent IsNot Nothing, Parent.SubItems, If(Owner IsNot Nothing, CType(Owner.Items, IList(Of BaseItem)), Nothing))
                    If sib IsNot Nothing Then
                        For Each b As BaseItem In sib
                            Dim o As ButtonItem = TryCast(b, ButtonItem)
                            If o IsNot Nothing AndAlso o IsNot Me AndAlso o.OptionGroup = OptionGroup AndAlso o._checked Then o._checked = False
                        Next
                    End If
                End If
                Changed()
            End Set
        End Property

        Public Sub Popup(ByVal p As Point)
            Menus.Show(Me, p)
        End Sub
        Public Sub PopupMenu(ByVal p As Point)
            Menus.Show(Me, p)
        End Sub
        Public Sub ClosePopup()
            If Menu IsNot Nothing AndAlso Menu.Visible Then Menu.Close()
        End Sub

        Friend Sub DoPopupOpen(ByVal e As PopupOpenEventArgs)
            RaiseEvent PopupOpen(Me, e)
        End Sub
        Friend Sub DoPopupClose()
            RaiseEvent PopupClose(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Opens the sub-items below the button.</summary>
        Friend Sub Expand()
            Dim r As Rectangle = DisplayRectangle
            Popup(Host.PointToScreen(New Point(r.Left, r.Bottom)))
        End Sub

        Friend Overrides Sub DoClick()
            If OptionGroup <> "" Then Checked = True
            MyBase.DoClick()
        End Sub

        Friend ReadOnly Property HasArrow As Boolean
            Get
                Return SubItems.Count > 0 AndAlso ShowSubItems
            End Get
        End Property

        Friend Function CurrentImage(ByVal h As ItemControl) As Image
            If h IsNot Nothing AndAlso h.Pressed Is Me AndAlso PressedImage IsNot Nothing Then Return PressedImage
            If h IsNot Nothing AndAlso h.Hot Is Me AndAlso HoverImage IsNot Nothing Then Return HoverImage
            Dim b As Bar = TryCast(h, Bar)
            If Image Is Nothing AndAlso ImageIndex >= 0 AndAlso b IsNot Nothing AndAlso b.Images IsNot Nothing AndAlso ImageIndex < b.Images.Images.Count Then Return b.Images.Images(ImageIndex)
            Return Image
        End Function

        ''' <summary>A ribbon's quick item with sub-items is its application menu button; it always shows its text.</summary>
        Private ReadOnly Property AppButton As Boolean
            Get
                Dim r As RibbonControl = TryCast(Owner, RibbonControl)
                Return r IsNot Nothing AndAlso SubItems.Count > 0 AndAlso r.QuickToolbarItems.Contains(Me)
            End Get
        End Property

        Private Function Caption(ByVal im As Image) As String
            Return If(im Is Nothing OrElse ButtonStyle = eButtonStyle.ImageAndText OrElse AppButton, Draw.Plain(Text), "")
        End Function

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Dim im As Image = CurrentImage(h), t As String = Caption(im)
            Dim ts As Size = If(t = "", Size.Empty, TextRenderer.MeasureText(t, h.Font))
            Dim iw As Integer = If(im Is Nothing, 0, im.Width + ImagePaddingHorizontal), ih As Integer = If(im Is Nothing, 0, im.Height + ImagePaddingVertical)
            Dim s As Size
            If ImagePosition = eImagePosition.Top Then
                s = New Size(Math.Max(iw, ts.Width + 8), ih + ts.Height + 4 + If(HasArrow, 9, 0))
            Else
                s = New Size(iw + ts.Width + If(ts.Width > 0, 8, 0) + If(HasArrow, 12, 0), Math.Max(ih, ts.Height + 6))
            End If
            Return Fixed(New Size(Math.Max(s.Width, 16), Math.Max(s.Height, 16)))
        End Function

        Friend Function ExpandRect() As Rectangle
            If Not HasArrow Then Return Rectangle.Empty
            If ImagePosition = eImagePosition.Top Then Return New Rectangle(Bounds.X, Bounds.Bottom - 10, Bounds.Width, 10)
            Return New Rectangle(Bounds.Right - 12, Bounds.Y, 12, Bounds.Height)
        End Function

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            Dim r As Rectangle = Bounds, im As Image = CurrentImage(h), t As String = Caption(im)
            Dim c As Color = If(Enabled, SystemColors.ControlText, SystemColors.GrayText), ar As Rectangle = ExpandRect()
            Draw.ButtonFace(g, r, h.Hot Is Me AndAlso Enabled, h.Pressed Is Me, Checked OrElse AppButton)
            If HasArrow AndAlso Not AutoExpandOnClick AndAlso h.Hot Is Me Then
                Using p As New Pen(Draw.HotEdge) : g.DrawRectangle(p, ar.X, ar.Y, ar.Width - 1, ar.Height - 1) : End Using
            End If
            If HasArrow Then
                Draw.Arrow(g, ar.X + ar.Width \ 2, ar.Y + ar.Height \ 2, c)
                If ImagePosition = eImagePosition.Top Then r.Height -= ar.Height Else r.Width -= ar.Width
            End If
            Dim ih As Integer = If(im Is Nothing, 0, im.Height + ImagePaddingVertical)
            If ImagePosition = eImagePosition.Top Then
                If im IsNot Nothing Then Draw.Img(g, im, r.X + (r.Width - im.Width) \ 2, r.Y + ImagePaddingVertical \ 2, Enabled)
                TextRenderer.DrawText(g, t, h.Font, New Rectangle(r.X, r.Y + ih, r.Width, r.Height - ih), c, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak)
            Else
                Dim x As Integer = r.X + 4
                If im IsNot Nothing Then
                    Dim ix As Integer = If(ImagePosition = eImagePosition.Right, r.Right - im.Width - ImagePaddingHorizontal \ 2, r.X + ImagePaddingHorizontal \ 2)
                    Draw.Img(g, im, ix, r.Y + (r.Height - im.Height) \ 2, Enabled)
                    If ImagePosition = eImagePosition.Left Then x = ix + im.Width + 4 Else r.Width -= im.Width + ImagePaddingHorizontal
                End If
                TextRenderer.DrawText(g, t, h.Font, New Rectangle(x, r.Y, r.Right - x, r.Height), c, TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    Public Class LabelItem
        Inherits BaseItem
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property BorderType As eBorderType
        Public Property BorderSide As eBorderSide = eBorderSide.Bottom
        Public Property SingleLineColor As Color = SystemColors.ControlDark
        Public Property TextAlignment As StringAlignment = StringAlignment.Near
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property Width As Integer
            Get
                Return FixedSize.Width
            End Get
            Set(ByVal value As Integer)
                FixedSize.Width = value : Changed()
            End Set
        End Property
        Public Property Height As Integer
            Get
                Return FixedSize.Height
            End Get
            Set(ByVal value As Integer)
                FixedSize.Height = value : Changed()
            End Set
        End Property

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Dim ts As Size = TextRenderer.MeasureText(Draw.Plain(Text), If(Font, h.Font))
            If Text = "" Then ts.Width = 0
            Dim iw As Integer = If(Image Is Nothing, 0, Image.Width + 4), ih As Integer = If(Image Is Nothing, 0, Image.Height)
            Return Fixed(New Size(iw + ts.Width + PaddingLeft + PaddingRight + 4, Math.Max(ih, ts.Height) + PaddingTop + PaddingBottom + 2))
        End Function

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            Dim r As Rectangle = Bounds
            If Not BackColor.IsEmpty Then Draw.Fill(g, r, BackColor, BackColor, 0)
            If BorderType = eBorderType.SingleLine Then Draw.Sides(g, r, SingleLineColor, BorderSide)
            r = New Rectangle(r.X + PaddingLeft + 2, r.Y + PaddingTop, r.Width - PaddingLeft - PaddingRight - 4, r.Height - PaddingTop - PaddingBottom)
            If Image IsNot Nothing Then
                Draw.Img(g, Image, r.X, r.Y + (r.Height - Image.Height) \ 2, Enabled)
                r.X += Image.Width + 4 : r.Width -= Image.Width + 4
            End If
            TextRenderer.DrawText(g, Draw.Plain(Text), If(Font, h.Font), r, If(ForeColor.IsEmpty, SystemColors.ControlText, ForeColor), TextFormatFlags.VerticalCenter Or Draw.HAlign(TextAlignment))
        End Sub
    End Class

    ''' <summary>Lays its sub-items out in a row or a column, wrapping when MultiLine.</summary>
    Public Class ItemContainer
        Inherits BaseItem
        Public Property LayoutOrientation As eOrientation
        Public Property ItemSpacing As Integer
        Public Property MinimumSize As Size
        Public Property MultiLine As Boolean
        Public Property ResizeItemsToFit As Boolean = True

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Dim s As Size = ItemControl.Arrange(h, SubItems, New Rectangle(Point.Empty, avail), LayoutOrientation = eOrientation.Vertical, ItemSpacing, MultiLine, False, False)
            Return New Size(Math.Max(s.Width, MinimumSize.Width), Math.Max(s.Height, MinimumSize.Height))
        End Function

        Friend Overrides Sub Arrange(ByVal h As ItemControl, ByVal r As Rectangle)
            MyBase.Arrange(h, r)
            ItemControl.Arrange(h, SubItems, r, LayoutOrientation = eOrientation.Vertical, ItemSpacing, MultiLine, False, True)
        End Sub

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            For Each i As BaseItem In SubItems
                If i.Visible Then i.Paint(g, h)
            Next
        End Sub

        Friend Overrides Function HitTest(ByVal p As Point) As BaseItem
            For Each i As BaseItem In SubItems
                If i.Visible Then
                    Dim r As BaseItem = i.HitTest(p)
                    If r IsNot Nothing Then Return r
                End If
            Next
            Return Nothing
        End Function
    End Class

    Public Class GalleryGroup
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property DisplayOrder As Integer
    End Class

    ''' <summary>A grid of items in a fixed area; the strip at its right opens all items, by group, in a popup.</summary>
    Public Class GalleryContainer
        Inherits ItemContainer
        Private ReadOnly _groups As New Dictionary(Of BaseItem, GalleryGroup)
        Private _first As BaseItem, _menu As ContextMenuStrip

        Public Event GalleryPopupClose As EventHandler

        Public Sub New()
            PopupGalleryItems = New SubItemsCollection(Nothing, Nothing)
        End Sub

        Public Property DefaultSize As Size = New Size(200, 58)
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property GalleryGroups As New List(Of GalleryGroup)
        Public ReadOnly Property PopupGalleryItems As SubItemsCollection

        Public Sub SetGalleryGroup(ByVal item As BaseItem, ByVal group As GalleryGroup)
            _groups(item) = group
        End Sub

        ''' <summary>Scrolls so that the item's row is the first one shown.</summary>
        Public Sub EnsureVisible(ByVal item As BaseItem)
            _first = item
            Changed()
        End Sub

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Return DefaultSize
        End Function

        Friend Overrides Sub Arrange(ByVal h As ItemControl, ByVal r As Rectangle)
            Host = h : Bounds = r
            Dim area As New Rectangle(r.X + 2, r.Y + 2, r.Width - 18, r.Height - 4), x As Integer = area.X, y As Integer = area.Y, line As Integer = 0
            Dim vis As New List(Of BaseItem), pos As New List(Of Rectangle)
            For Each i As BaseItem In SubItems
                If Not i.Visible Then Continue For
                Dim s As Size = i.Measure(h, area.Size)
                s.Height = Math.Min(s.Height, area.Height)
                If x + s.Width > area.Right AndAlso x > area.X Then x = area.X : y += line : line = 0
                vis.Add(i) : pos.Add(New Rectangle(x, y, s.Width, s.Height))
                x += s.Width : line = Math.Max(line, s.Height)
            Next
            ' The row holding the item last made visible comes first; rows that do not fit are hidden.
            Dim k As Integer = vis.IndexOf(_first), top As Integer = If(k >= 0, pos(k).Y, area.Y)
            For k = 0 To vis.Count - 1
                Dim b As Rectangle = pos(k)
                b.Offset(0, area.Y - top)
                vis(k).Arrange(h, If(b.Top >= area.Y AndAlso b.Bottom <= area.Bottom + 1, b, Rectangle.Empty))
            Next
        End Sub

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            Using p As New Pen(Draw.Edge) : g.DrawRectangle(p, Bounds.X, Bounds.Y, Bounds.Width - 1, Bounds.Height - 1) : End Using
            Dim s As New Rectangle(Bounds.Right - 16, Bounds.Y, 16, Bounds.Height)
            Draw.ButtonFace(g, s, h.Hot Is Me, False, False)
            Draw.Arrow(g, s.X + 8, s.Y + s.Height \ 2, SystemColors.ControlText)
            For Each i As BaseItem In SubItems
                If i.Visible AndAlso Not i.Bounds.IsEmpty Then i.Paint(g, h)
            Next
        End Sub

        Friend Overrides Function HitTest(ByVal p As Point) As BaseItem
            If New Rectangle(Bounds.Right - 16, Bounds.Y, 16, Bounds.Height).Contains(p) Then Return Me
            Return MyBase.HitTest(p)
        End Function

        ''' <summary>Clicking the strip shows every item grouped, then the popup items.</summary>
        Friend Overrides Sub DoClick()
            If Not Enabled Then Return
            If _menu Is Nothing Then
                _menu = New ContextMenuStrip
                AddHandler _menu.Closed, Sub()
                                             RaiseEvent GalleryPopupClose(Me, EventArgs.Empty)
                                             Changed()
                                         End Sub
            End If
            Dim m As ContextMenuStrip = _menu
            Menus.Clear(m.Items)
            Dim order As New List(Of GalleryGroup)(GalleryGroups)
            order.Sort(Function(a, b) a.DisplayOrder.CompareTo(b.DisplayOrder))
            order.Insert(0, Nothing)
            For Each gr As GalleryGroup In order
                Dim list As New List(Of BaseItem)
                For Each i As BaseItem In SubItems
                    Dim ig As GalleryGroup = Nothing
                    _groups.TryGetValue(i, ig)
                    If i.Visible AndAlso ig Is gr Then list.Add(i)
                Next
                If list.Count = 0 Then Continue For
                If gr IsNot Nothing Then m.Items.Add(New ToolStripLabel(Draw.Plain(gr.Text)))
                m.Items.Add(Menus.NewHost(New ItemPopupHost(list, Math.Max(DefaultSize.Width, 150), False)))
            Next
            If PopupGalleryItems.Count > 0 Then m.Items.Add(New ToolStripSeparator)
            Menus.Fill(m.Items, PopupGalleryItems)
            m.Show(Host.PointToScreen(New Point(DisplayRectangle.Left, DisplayRectangle.Bottom)))
        End Sub
    End Class

    ''' <summary>A drop-down list shown as an item.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem
        Friend ReadOnly Combo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Visible = False}
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Combo.Tag = Me
            AddHandler Combo.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Public Property ComboWidth As Integer = 64
        Public Property ItemHeight As Integer
            Get
                Return Combo.ItemHeight
            End Get
            Set(ByVal value As Integer)
                Combo.ItemHeight = value
            End Set
        End Property
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return Combo.Items
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Combo.SelectedIndex = value
            End Set
        End Property

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Return New Size(ComboWidth + 4, Combo.Height + 4)
        End Function

        Friend Overrides Sub Arrange(ByVal h As ItemControl, ByVal r As Rectangle)
            MyBase.Arrange(h, r)
            If Combo.Parent IsNot h Then h.Controls.Add(Combo)
            Combo.SetBounds(r.X + 2, r.Y + 2, ComboWidth, Combo.Height)
            Combo.Enabled = Enabled : Combo.Visible = Not r.IsEmpty
        End Sub

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
        End Sub
    End Class

    Public Class ProgressBarItem
        Inherits BaseItem
        Private _value As Integer
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property ChunkGradientAngle As Single
        Public Property MenuVisibility As eMenuVisibility
        Public Property RecentlyUsed As Boolean
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(ByVal v As Integer)
                _value = Math.Max(Minimum, Math.Min(Maximum, v)) : Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return If(FixedSize.Width > 0, FixedSize.Width, 100)
            End Get
            Set(ByVal v As Integer)
                FixedSize.Width = v : Changed()
            End Set
        End Property

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Return New Size(Width, 16)
        End Function

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            Dim r As Rectangle = Rectangle.Inflate(Bounds, -1, -2)
            g.FillRectangle(Brushes.White, r)
            Dim w As Integer = If(Maximum > Minimum, CInt((r.Width - 2) * CLng(_value - Minimum) \ (Maximum - Minimum)), 0)
            Draw.Fill(g, New Rectangle(r.X + 1, r.Y + 1, w, r.Height - 2), Color.FromArgb(120, 200, 100), Color.FromArgb(60, 160, 50), 90)
            Using p As New Pen(Draw.Edge) : g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1) : End Using
        End Sub
    End Class

    Public Class RibbonTabItemGroup
        Inherits Component
        Public Property Name As String = ""
        Public Property GroupTitle As String = ""
        Public Property Color As eRibbonTabGroupColor
        Public ReadOnly Property Style As New ElementStyle
    End Class

    ''' <summary>A ribbon tab; checking it shows its panel.</summary>
    Public Class RibbonTabItem
        Inherits BaseItem
        Private _checked As Boolean
        Public Property ButtonStyle As eButtonStyle
        Public Property ColorTable As eRibbonTabColor
        Public Property Group As RibbonTabItemGroup
        Public Property Panel As RibbonPanel

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value
                Dim rc As RibbonControl = TryCast(RootHost(), RibbonControl)
                If value AndAlso rc IsNot Nothing Then rc.SelectTab(Me) Else Changed()
            End Set
        End Property

        Friend Sub SetChecked(ByVal v As Boolean)
            _checked = v
        End Sub

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Dim ts As Size = TextRenderer.MeasureText(Draw.Plain(Text), h.Font)
            Dim iw As Integer = If(Image IsNot Nothing AndAlso ButtonStyle = eButtonStyle.ImageAndText, Image.Width + 4, 0)
            Return New Size(ts.Width + iw + 18, Math.Max(ts.Height + 10, 24))
        End Function

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            Dim r As Rectangle = Bounds
            If _checked Then
                Draw.Fill(g, r, Color.White, Draw.Face, 90)
                Using p As New Pen(Draw.Edge) : g.DrawLines(p, New Point() {New Point(r.X, r.Bottom), New Point(r.X, r.Y), New Point(r.Right - 1, r.Y), New Point(r.Right - 1, r.Bottom)}) : End Using
            ElseIf h.Hot Is Me Then
                Draw.Fill(g, r, Color.FromArgb(240, 246, 255), Draw.Face2, 90)
            End If
            Dim x As Integer = r.X + 9
            If Image IsNot Nothing AndAlso ButtonStyle = eButtonStyle.ImageAndText Then
                Draw.Img(g, Image, x, r.Y + (r.Height - Image.Height) \ 2, Enabled) : x += Image.Width + 4
            End If
            TextRenderer.DrawText(g, Draw.Plain(Text), h.Font, New Rectangle(x, r.Y, r.Right - x, r.Height), Draw.TextColor, TextFormatFlags.VerticalCenter)
        End Sub

        Friend Overrides Sub DoClick()
            Checked = True
            MyBase.DoClick()
        End Sub
    End Class

    ''' <summary>A document tab of a dock bar; Control is the content shown when it is selected.</summary>
    Public Class DockContainerItem
        Inherits BaseItem
        Private Shared _ids As Integer
        Private _control As Control

        Public Sub New()
            _ids += 1 : Id = _ids
        End Sub

        Public Property Id As Integer
        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(ByVal value As Control)
                _control = value
                Dim b As Bar = TryCast(Owner, Bar)
                If b IsNot Nothing Then b.ItemAdded(Me)
                Dim p As PanelDockContainer = TryCast(value, PanelDockContainer)
                If p IsNot Nothing Then p.DockContainerItem = Me
            End Set
        End Property

        Friend ReadOnly Property CloseRect As Rectangle
            Get
                Return New Rectangle(Bounds.Right - 16, Bounds.Y + (Bounds.Height - 12) \ 2, 12, 12)
            End Get
        End Property

        Friend Overrides Function Measure(ByVal h As ItemControl, ByVal avail As Size) As Size
            Dim ts As Size = TextRenderer.MeasureText(Draw.Plain(Text), h.Font)
            Return New Size(ts.Width + If(Image Is Nothing, 0, Image.Width + 4) + 30, 24)
        End Function

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal h As ItemControl)
            Dim r As Rectangle = Bounds, sel As Boolean = TypeOf h Is Bar AndAlso DirectCast(h, Bar).SelectedItem Is Me
            Draw.Fill(g, r, If(sel, Color.White, If(h.Hot Is Me, Draw.Hot, Draw.Face)), If(sel, Color.White, Draw.Face2), 90)
            Using p As New Pen(Draw.Edge) : g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1) : End Using
            Dim x As Integer = r.X + 4
            If Image IsNot Nothing Then Draw.Img(g, Image, x, r.Y + (r.Height - Image.Height) \ 2, Enabled) : x += Image.Width + 4
            TextRenderer.DrawText(g, Draw.Plain(Text), h.Font, New Rectangle(x, r.Y, r.Right - 18 - x, r.Height), Draw.TextColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If sel OrElse h.Hot Is Me Then
                Dim c As Rectangle = CloseRect
                Using p As New Pen(Draw.TextColor, 2)
                    g.DrawLine(p, c.X + 2, c.Y + 2, c.Right - 3, c.Bottom - 3) : g.DrawLine(p, c.Right - 3, c.Y + 2, c.X + 2, c.Bottom - 3)
                End Using
            End If
        End Sub

        Friend Overrides Sub DoClick()
            Dim b As Bar = TryCast(Owner, Bar)
            If b IsNot Nothing Then
                If CloseRect.Contains(b.PointToClient(Cursor.Position)) Then b.CloseTab(Me) : Return
                b.SelectedDockTab = b.Items.IndexOf(Me)
            End If
            MyBase.DoClick()
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors
    Public Class ComboItem
        Public Property Text As String = ""
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Namespace
