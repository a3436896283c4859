' Stand-in for the Infragistics Windows Forms libraries: a small working replacement on System.Windows.Forms.
' This file: the tab control with its tabs, pages and shared controls page.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTabControl

    Public Enum UltraTabControlStyle
        [Default]
        Office2003
        Office2007
    End Enum

    Public Enum ViewStyle
        [Default]
        Office2007
    End Enum

    Public Class UltraTabPageControl
        Inherits Panel

        Public Property Tab As UltraTab
    End Class

    ''' <summary>Controls put here are shown on whichever page is selected.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel

        Friend ReadOnly Members As New List(Of Control)

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            If Not Members.Contains(e.Control) Then Members.Add(e.Control)
            MyBase.OnControlAdded(e)
        End Sub
    End Class

    Public Class UltraTab
        Private _page As UltraTabPageControl
        Private _text As String = ""
        Private _app As AppearanceBase
        Friend Owner As UltraTabControl

        Public Property Key As String = ""
        Public Property Tag As Object

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public Property Appearance As AppearanceBase
            Get
                If _app Is Nothing Then _app = New Appearance
                Return _app
            End Get
            Set(value As AppearanceBase)
                _app = value
            End Set
        End Property

        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(value As UltraTabPageControl)
                _page = value
                If value IsNot Nothing Then value.Tab = Me
            End Set
        End Property
    End Class

    ''' <summary>The tabs; adding a tab puts its page into the tab control.</summary>
    Public Class UltraTabsCollection
        Inherits Collection(Of UltraTab)

        Private ReadOnly _owner As UltraTabControl

        Friend Sub New(owner As UltraTabControl)
            _owner = owner
        End Sub

        Public Overloads Function Add(key As String, text As String) As UltraTab
            Dim t As New UltraTab With {.Key = key, .Text = text}
            Add(t)
            Return t
        End Function

        Public Sub AddRange(tabs As UltraTab())
            For Each t As UltraTab In tabs
                Add(t)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraTab)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            If item.TabPage Is Nothing Then item.TabPage = New UltraTabPageControl
            If item.TabPage.Parent IsNot _owner Then _owner.Controls.Add(item.TabPage)
            _owner.LayoutPages()
        End Sub

        ''' <summary>
        ''' In this stub only Clear takes pages out of the control. Remove and RemoveAt leave the
        ''' removed tab's page in place and SelectedTab unchanged, unlike Infragistics, where a
        ''' removed tab's page is no longer shown.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            Dim all As New List(Of UltraTab)(Me)
            MyBase.ClearItems()
            For Each t As UltraTab In all
                _owner.Drop(t)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Shows the selected tab's page. With the default Style a row of tabs is drawn above the pages;
    ''' with a Style set (the dialogs that switch pages from their own buttons) the page fills the control.
    ''' </summary>
    Public Class UltraTabControl
        Inherits Control
        Implements ISupportInitialize

        Private Const RowHeight As Integer = 20
        Private _sel As UltraTab
        Private _style As UltraTabControlStyle
        Private _app As AppearanceBase

        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property Tabs As UltraTabsCollection
        ''' <summary>
        ''' ViewStyle is stored but never read in this stub. In Infragistics it changes how the tabs
        ''' are drawn.
        ''' </summary>
        Public Property ViewStyle As ViewStyle
        Public Property SharedControlsPage As UltraTabSharedControlsPage

        Public Property Style As UltraTabControlStyle
            Get
                Return _style
            End Get
            Set(value As UltraTabControlStyle)
                _style = value
                LayoutPages()
                Invalidate()
            End Set
        End Property

        Public Property Appearance As AppearanceBase
            Get
                If _app Is Nothing Then _app = New Appearance
                Return _app
            End Get
            Set(value As AppearanceBase)
                _app = value
                If Not value.BackColor.IsEmpty Then BackColor = value.BackColor
            End Set
        End Property

        Public Property SelectedTab As UltraTab
            Get
                Return _sel
            End Get
            Set(value As UltraTab)
                If value Is _sel Then Return
                _sel = value
                LayoutPages()
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property ShowsTabs As Boolean
            Get
                ' In this stub any Style other than Default hides the tab row and gives the whole
                ' client area to the selected page. In Infragistics, Office2003 and Office2007
                ' still draw the tabs, only in another look.
                Return _style = UltraTabControlStyle.Default
            End Get
        End Property

        ''' <summary>Places every page on the page area and shows only the selected one, with the shared controls on it.</summary>
        Friend Sub LayoutPages()
            If _sel Is Nothing AndAlso Tabs.Count > 0 Then _sel = Tabs(0)
            Dim r As Rectangle = If(ShowsTabs, New Rectangle(1, RowHeight, Width - 2, Height - RowHeight - 1), ClientRectangle)
            For Each t As UltraTab In Tabs
                If t.TabPage Is Nothing Then Continue For
                t.TabPage.Bounds = r
                t.TabPage.Visible = t Is _sel
            Next
            If SharedControlsPage Is Nothing Then Return
            SharedControlsPage.Visible = False
            If _sel IsNot Nothing AndAlso _sel.TabPage IsNot Nothing Then MoveShared(_sel.TabPage)
        End Sub

        Private Sub MoveShared(target As Control)
            If SharedControlsPage Is Nothing Then Return
            For Each c As Control In SharedControlsPage.Members
                If c.Parent IsNot target Then c.Parent = target : c.BringToFront()
            Next
        End Sub

        ''' <summary>Takes a removed tab's page out (its own controls go with it, the shared ones stay).</summary>
        Friend Sub Drop(t As UltraTab)
            If t.TabPage IsNot Nothing Then
                If t Is _sel Then MoveShared(SharedControlsPage)
                Controls.Remove(t.TabPage)
                t.TabPage.Dispose()
            End If
            If t Is _sel Then _sel = Nothing
            LayoutPages()
            Invalidate()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            LayoutPages()
        End Sub

        Private Function TabRects() As List(Of Rectangle)
            Dim list As New List(Of Rectangle)
            Dim x As Integer = 2
            For Each t As UltraTab In Tabs
                Dim w As Integer = TextRenderer.MeasureText(t.Text, Font).Width + 12
                If t.Appearance.GetImage(Nothing) IsNot Nothing Then w += 18
                list.Add(New Rectangle(x, 2, w, RowHeight - 2))
                x += w + 1
            Next
            Return list
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not ShowsTabs Then Return
            Dim g As Graphics = e.Graphics
            Dim edge As Color = Color.FromArgb(101, 147, 207)
            Using p As New Pen(edge)
                g.DrawRectangle(p, 0, RowHeight - 1, Width - 1, Height - RowHeight)
                Dim rs As List(Of Rectangle) = TabRects()
                For i As Integer = 0 To Tabs.Count - 1
                    Dim t As UltraTab = Tabs(i)
                    Dim r As Rectangle = rs(i)
                    If t Is _sel Then r = New Rectangle(r.X, 0, r.Width, RowHeight)
                    Using b As New LinearGradientBrush(r, Color.White, If(t Is _sel, Color.White, Color.FromArgb(199, 216, 237)), LinearGradientMode.Vertical)
                        g.FillRectangle(b, r)
                    End Using
                    g.DrawLines(p, {New Point(r.X, r.Bottom), New Point(r.X, r.Y), New Point(r.Right, r.Y), New Point(r.Right, r.Bottom)})
                    Dim img As Image = t.Appearance.GetImage(Nothing)
                    Dim tx As Integer = r.X + 6
                    If img IsNot Nothing Then g.DrawImage(img, tx, r.Y + (r.Height - 16) \ 2, 16, 16) : tx += 18
                    TextRenderer.DrawText(g, t.Text, Font, New Rectangle(tx, r.Y, r.Right - tx, r.Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If ShowsTabs Then
                Dim rs As List(Of Rectangle) = TabRects()
                For i As Integer = 0 To rs.Count - 1
                    If rs(i).Contains(e.Location) Then SelectedTab = Tabs(i)
                Next
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
