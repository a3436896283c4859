' Stand-in for the DevComponents DotNetBar library: a small working replacement on System.Windows.Forms.
' This file: the stand-alone controls (buttons, check boxes, panels, splitter, tab control, slider).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    ''' <summary>A button; with sub-items it drops them down (on its arrow part when SplitButton).</summary>
    Public Class ButtonX
        Inherits Button
        Private _checked As Boolean, _position As eImagePosition, _menu As ContextMenuStrip

        Public Sub New()
            SubItems = New SubItemsCollection(Nothing, Nothing)
        End Sub

        Public ReadOnly Property SubItems As SubItemsCollection
        ''' <summary>
        ''' ColorScheme and ColorTable are stored only; the button keeps the standard Button look,
        ''' where DotNetBar paints Office-style colours from them.
        ''' </summary>
        Public ReadOnly Property ColorScheme As New ColorScheme
        Public Property ColorTable As eButtonColor
        Public Property SplitButton As Boolean
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value : Invalidate()
            End Set
        End Property
        Public Property ImagePosition As eImagePosition
            Get
                Return _position
            End Get
            Set(ByVal value As eImagePosition)
                _position = value
                TextImageRelation = If(value = eImagePosition.Top, TextImageRelation.ImageAboveText, If(value = eImagePosition.Right, TextImageRelation.TextBeforeImage, TextImageRelation.ImageBeforeText))
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If SubItems.Count > 0 AndAlso (Not SplitButton OrElse PointToClient(Cursor.Position).X >= Width - 14) Then
                _menu = Menus.ShowList(_menu, SubItems, PointToScreen(New Point(0, Height)))
                Return
            End If
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _checked Then
                Using p As New Pen(Draw.HotEdge, 2) : e.Graphics.DrawRectangle(p, 1, 1, Width - 3, Height - 3) : End Using
            End If
            If SubItems.Count > 0 Then Draw.Arrow(e.Graphics, Width - 8, Height \ 2, ForeColor)
        End Sub
    End Class

    ''' <summary>A panel painting its ItemStyle and its (markup) text; a click on a link raises MarkupLinkClick.</summary>
    Public Class PanelEx
        Inherits Panel

        Public Event MarkupLinkClick(ByVal sender As Object, ByVal e As MarkupLinkClickEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property Style As New ItemStyle
        Public ReadOnly Property ColorScheme As New ColorScheme
        ''' <summary>
        ''' AntiAlias, CanvasColor and ColorSchemeStyle are stored only and change nothing in the
        ''' painting.
        ''' </summary>
        Public Property AntiAlias As Boolean
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle

        <Browsable(True)> Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Style.Paint(e.Graphics, ClientRectangle, Text, Font, ForeColor)
        End Sub

        ''' <summary>
        ''' A click anywhere on the panel raises MarkupLinkClick for the first link in Text, while
        ''' DotNetBar raises it only when the click falls on a link.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Dim m As Match = Regex.Match(If(Text, ""), "<a\s+href=""([^""]*)""[^>]*>(.*?)</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then RaiseEvent MarkupLinkClick(Me, New MarkupLinkClickEventArgs(Draw.Plain(m.Groups(2).Value), m.Groups(1).Value))
        End Sub
    End Class

    ''' <summary>A PanelEx with a title bar; its button collapses the panel to the title.</summary>
    Public Class ExpandablePanel
        Inherits PanelEx
        Private Const TitleH As Integer = 26
        Private _title As String = "", _expanded As Boolean = True, _full As Integer

        Public ReadOnly Property TitleStyle As New ItemStyle
        Public Property ExpandButtonVisible As Boolean = True
        Public Property TitleText As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = If(value, "") : Invalidate()
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = MyBase.DisplayRectangle
                Return New Rectangle(r.X, r.Y + TitleH, r.Width, Math.Max(0, r.Height - TitleH))
            End Get
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim t As New Rectangle(0, 0, Width, TitleH)
            Draw.Fill(e.Graphics, t, Draw.Face, Draw.Face2, 90)
            TitleStyle.Paint(e.Graphics, t, _title, Font, Draw.TextColor)
            If ExpandButtonVisible Then Draw.Arrow(e.Graphics, Width - 12, TitleH \ 2, Draw.TextColor)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' Any mouse-up over the title strip toggles the panel, not only over the arrow, and
            ' collapsing just sets Height; DotNetBar by default toggles only on its expand button.
            If Not ExpandButtonVisible OrElse e.Y >= TitleH Then Return
            _expanded = Not _expanded
            If _expanded Then Height = _full Else _full = Height : Height = TitleH
        End Sub
    End Class

    ''' <summary>A splitter painted with its colours; a click on it (without dragging) hides or shows ExpandableControl.</summary>
    Public Class ExpandableSplitter
        Inherits Splitter
        Private _down As Point

        ''' <summary>
        ''' Only BackColor, BackColor2, BackColorGradientAngle and GripDarkColor affect painting;
        ''' the hot, expand and grip-light colours and every scheme part are stored only, so there
        ''' is no hot-track look or expand mark as in DotNetBar.
        ''' </summary>
        Public Property ExpandableControl As Control
        Public Property BackColor2 As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property ExpandFillColor As Color
        Public Property ExpandFillColorSchemePart As eColorSchemePart
        Public Property ExpandLineColor As Color
        Public Property ExpandLineColorSchemePart As eColorSchemePart
        Public Property GripDarkColor As Color
        Public Property GripDarkColorSchemePart As eColorSchemePart
        Public Property GripLightColor As Color
        Public Property GripLightColorSchemePart As eColorSchemePart
        Public Property HotBackColor As Color
        Public Property HotBackColor2 As Color
        Public Property HotBackColor2SchemePart As eColorSchemePart
        Public Property HotBackColorSchemePart As eColorSchemePart
        Public Property HotExpandFillColor As Color
        Public Property HotExpandFillColorSchemePart As eColorSchemePart
        Public Property HotExpandLineColor As Color
        Public Property HotExpandLineColorSchemePart As eColorSchemePart
        Public Property HotGripDarkColor As Color
        Public Property HotGripDarkColorSchemePart As eColorSchemePart
        Public Property HotGripLightColor As Color
        Public Property HotGripLightColorSchemePart As eColorSchemePart

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw.Fill(e.Graphics, ClientRectangle, BackColor, If(BackColor2.IsEmpty, BackColor, BackColor2), BackColorGradientAngle)
            Dim vertical As Boolean = Height > Width, n As Integer = 9
            Using b As New SolidBrush(If(GripDarkColor.IsEmpty, SystemColors.ControlDark, GripDarkColor))
                For k As Integer = -n \ 2 To n \ 2
                    If vertical Then e.Graphics.FillRectangle(b, Width \ 2 - 1, Height \ 2 + k * 4, 2, 2) Else e.Graphics.FillRectangle(b, Width \ 2 + k * 4, Height \ 2 - 1, 2, 2)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            _down = Cursor.Position
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If ExpandableControl IsNot Nothing AndAlso Cursor.Position = _down Then ExpandableControl.Visible = Not ExpandableControl.Visible
        End Sub
    End Class

    ''' <summary>Tabs across the top; the selected tab's attached panel fills the rest.</summary>
    Public Class TabControl
        Inherits Control
        Implements ISupportInitialize
        Private Const StripH As Integer = 22
        Private _sel As TabItem, _pending As Integer = -1

        Public Sub New()
            Tabs = New TabsCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property Tabs As TabsCollection
        Public ReadOnly Property ColorScheme As New ColorScheme
        ''' <summary>
        ''' CanReorderTabs, Style and TabLayoutType are stored only: tabs cannot be dragged to a new
        ''' order and are always laid out left to right at their text width.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property Style As eTabStripStyle
        Public Property TabLayoutType As eTabLayoutType
        Public Property SelectedTabFont As Font

        Public Property SelectedTab As TabItem
            Get
                Return _sel
            End Get
            Set(ByVal value As TabItem)
                ' No SelectedTabChanged event is raised when the selection changes, unlike
                ' DotNetBar's TabControl.
                _sel = value : Sync()
            End Set
        End Property

        ''' <summary>
        ''' BeginInit and EndInit do nothing; a SelectedTabIndex set before its tab exists is kept
        ''' in _pending and applied by Sync once enough tabs are added and nothing is selected yet.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property SelectedTabIndex As Integer
            Get
                Return Tabs.IndexOf(_sel)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < Tabs.Count Then SelectedTab = Tabs(value) Else _pending = value
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, StripH, Width, Math.Max(0, Height - StripH))
            End Get
        End Property

        ''' <summary>Lays the tabs out and shows only the selected tab's panel.</summary>
        Friend Sub Sync()
            If _sel Is Nothing AndAlso _pending >= 0 AndAlso _pending < Tabs.Count Then _sel = Tabs(_pending)
            Dim x As Integer = 2
            For Each t As TabItem In Tabs
                Dim f As Font = If(t Is _sel AndAlso SelectedTabFont IsNot Nothing, SelectedTabFont, Font)
                Dim w As Integer = TextRenderer.MeasureText(t.Text, f).Width + 16
                t.Bounds = New Rectangle(x, 2, w, StripH - 2) : x += w
                If t.AttachedControl IsNot Nothing Then t.AttachedControl.Visible = t Is _sel
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each t As TabItem In Tabs
                Dim r As Rectangle = t.Bounds, sel As Boolean = t Is _sel
                Draw.Fill(e.Graphics, r, If(sel, Color.White, Draw.Face), If(sel, Color.White, Draw.Face2), 90)
                Using p As New Pen(Draw.Edge) : e.Graphics.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1) : End Using
                TextRenderer.DrawText(e.Graphics, t.Text, If(sel AndAlso SelectedTabFont IsNot Nothing, SelectedTabFont, Font), r, Draw.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim t As TabItem = Tabs.FirstOrDefault(Function(q) q.Bounds.Contains(e.Location))
            If t IsNot Nothing Then SelectedTab = t
        End Sub
    End Class

    Public Class TabsCollection
        Inherits Collection(Of TabItem)
        Private ReadOnly _owner As TabControl
        Friend Sub New(ByVal owner As TabControl)
            _owner = owner
        End Sub
        Public Sub AddRange(ByVal tabs As TabItem())
            For Each t As TabItem In tabs : Add(t) : Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal t As TabItem)
            MyBase.InsertItem(index, t)
            t.Parent = _owner : _owner.Sync()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index) : _owner.Sync()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : _owner.Sync()
        End Sub
    End Class

    Public Class TabItem
        Inherits Component
        Private _text As String = ""
        Friend Bounds As Rectangle

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property AttachedControl As Control
        Public Property Parent As TabControl
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                If Parent IsNot Nothing Then Parent.Sync()
            End Set
        End Property
        ''' <summary>The tab's area in its Parent's client coordinates.</summary>
        Public ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return Bounds
            End Get
        End Property
    End Class

    Public Class TabControlPanel
        Inherits Panel
        Public ReadOnly Property Style As New ItemStyle
        Public Property TabItem As TabItem

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Style.Paint(e.Graphics, ClientRectangle, "", Font, ForeColor)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A check box; in RadioButton style a click checks it and unchecks its siblings of that style.</summary>
    Public Class CheckBoxX
        Inherits CheckBox
        Private _style As eCheckBoxStyle

        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return _style
            End Get
            Set(ByVal value As eCheckBoxStyle)
                ' RadioButton style changes only the checking rules: the control is still drawn as
                ' a square check box, not as the round radio mark DotNetBar draws.
                _style = value : AutoCheck = value <> eCheckBoxStyle.RadioButton
            End Set
        End Property
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If _style = eCheckBoxStyle.RadioButton Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If _style = eCheckBoxStyle.RadioButton AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c As CheckBoxX In Parent.Controls.OfType(Of CheckBoxX)()
                    If c IsNot Me AndAlso c._style = eCheckBoxStyle.RadioButton Then c.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    ''' <summary>
    ''' A panel with a caption (Text) over its ElementStyle background and borders. The controls
    ''' added to it go to an inner panel below the caption, so their locations count from there.
    ''' </summary>
    Public Class GroupPanel
        Inherits Panel
        Private ReadOnly _body As New Panel With {.BackColor = Color.Transparent}
        Public ReadOnly Property Style As New ElementStyle
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Controls.Add(_body)
        End Sub

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New BodyControls(Me)
        End Function

        Private Class BodyControls
            Inherits Control.ControlCollection
            Private ReadOnly _g As GroupPanel
            Friend Sub New(ByVal g As GroupPanel)
                MyBase.New(g)
                _g = g
            End Sub
            Public Overrides Sub Add(ByVal value As Control)
                If _g._body Is Nothing OrElse value Is _g._body Then MyBase.Add(value) Else _g._body.Controls.Add(value)
            End Sub
        End Class

        Private ReadOnly Property TitleH As Integer
            Get
                Return If(String.IsNullOrEmpty(Text), 0, Font.Height + 4)
            End Get
        End Property

        <Browsable(True)> Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value : PerformLayout() : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _body IsNot Nothing Then _body.SetBounds(2, TitleH + 1, Width - 4, Math.Max(0, Height - TitleH - 3))
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Style.Paint(e.Graphics, ClientRectangle)
            If TitleH > 0 Then
                TextRenderer.DrawText(e.Graphics, Draw.Plain(Text), Font, New Rectangle(4, 0, Width - 8, TitleH), If(Style.TextColor.IsEmpty, Draw.TextColor, Style.TextColor), _
                                      TextFormatFlags.VerticalCenter Or If(Style.TextAlignment = eStyleTextAlignment.Center, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left))
            End If
        End Sub
    End Class

    ''' <summary>A slider: a track bar with its range, value and ValueChanged.</summary>
    Public Class Slider
        Inherits TrackBar
        Public Sub New()
            AutoSize = False
            TickStyle = TickStyle.None
        End Sub
        ''' <summary>
        ''' The slider is a plain TrackBar: LabelVisible is stored only and no text label is drawn
        ''' beside the track, unlike DotNetBar's Slider.
        ''' </summary>
        Public Property LabelVisible As Boolean
    End Class

End Namespace
