' Stand-in for the Janus Windows controls library: a small working replacement on System.Windows.Forms.
' This file: the timeline control (items of a bound table drawn along a time scale, in group rows) and its print document.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Windows.Forms
Imports Janus.Data

Namespace Janus.Windows.TimeLine

    Public Enum AllowItemDrag
        None
    End Enum

    Public Enum BorderStyle
        None
        FixedSingle
    End Enum

    Public Enum GridLines
        Both = 0
        None = 3
    End Enum

    Public Enum GridLineStyle
        Solid = 0
        Dotted = 1
    End Enum

    Public Enum TimeFormat
        ShortDate
    End Enum

    Public Enum TimeLineArea
        Nowhere = 0
        Timescale = 1
        GroupRow = 2
        Item = 3
    End Enum

    Public Enum TimeLineInterval
        Year = 0
        Month = 1
        Week = 2
        Day = 3
        Hour = 4
        Minute = 5
    End Enum

    Public Enum TimescaleTiers
        OneTier = 0
        TwoTiers = 1
        ThreeTiers = 2
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
    End Enum

    ''' <summary>One band of the time scale; the bottom tier's interval is the width of one column.</summary>
    Public Class TimescaleTier
        Public Property Interval As TimeLineInterval
    End Class

    Public Class TimeLineField

        Public Sub New(ByVal dataMember As String)
            Me.DataMember = dataMember
        End Sub

        Public ReadOnly Property DataMember As String
        ''' <summary>Items show the images given to them.</summary>
        Public Property ItemsImage As Boolean

    End Class

    Public Class TimeLineGroup

        Friend IndexValue As Integer

        Public Sub New(ByVal field As TimeLineField)
            Me.Field = field
        End Sub

        Public ReadOnly Property Field As TimeLineField

        Public ReadOnly Property Index As Integer
            Get
                Return IndexValue
            End Get
        End Property

    End Class

    ''' <summary>A row heading the items that share one value of a group's field.</summary>
    Public Class TimeLineGroupRow

        Friend ReadOnly Children As New List(Of TimeLineGroupRow)
        Friend Items As New List(Of TimeLineItem)
        Friend Expanded As Boolean = True
        Friend Level As Integer

        Friend Sub New(ByVal group As TimeLineGroup, ByVal value As Object, ByVal level As Integer)
            Me.Group = group
            Me.Value = value
            Me.Level = level
        End Sub

        Public ReadOnly Property Group As TimeLineGroup
        Public ReadOnly Property Value As Object
        Public Property Image As Image

    End Class

    Public Class TimeLineItem

        Private ReadOnly _owner As TimeLine
        Private _selected As Boolean

        Friend Sub New(ByVal owner As TimeLine, ByVal row As DataRowView)
            _owner = owner
            DataRow = row
        End Sub

        Public ReadOnly Property DataRow As DataRowView
        Public Property Image As Image

        Public ReadOnly Property StartTime As Date
            Get
                Return _owner.DateOf(DataRow, _owner.StartTimeMember)
            End Get
        End Property

        Public ReadOnly Property EndTime As Date
            Get
                Return _owner.DateOf(DataRow, _owner.EndTimeMember)
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                Return If(DataRow.Row.Table.Columns.Contains(_owner.TextMember), Convert.ToString(DataRow(_owner.TextMember)), "")
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(ByVal value As Boolean)
                _selected = value
                _owner.Invalidate()
            End Set
        End Property

    End Class

    Public Class FormattingGroupRowEventArgs
        Inherits EventArgs

        Public Sub New(ByVal groupRow As TimeLineGroupRow)
            Me.GroupRow = groupRow
        End Sub

        Public ReadOnly Property GroupRow As TimeLineGroupRow

    End Class

    ''' <summary>
    ''' Draws the rows of a bound DataTable as items along a time scale of up to three tiers, under group rows
    ''' made from the Groups' fields. FormattingGroupRow is raised once for each group row when the rows are built.
    ''' </summary>
    Public Class TimeLine
        Inherits Control
        Implements ISupportInitialize

        Private Const Indent As Integer = 16
        Private Shared ReadOnly TextFormat As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}

        Private _source As Object
        Private _view As DataView
        Private ReadOnly _items As New List(Of TimeLineItem)
        Private _itemsDirty, _treeDirty As Boolean
        Private _root As New TimeLineGroupRow(Nothing, Nothing, -1)
        Private ReadOnly _hits As New List(Of KeyValuePair(Of Rectangle, Object))
        Private _first As Date = Date.Today
        Private _syncing As Boolean
        Private ReadOnly _vs As New VScrollBar With {.Visible = False}
        Private ReadOnly _hs As New HScrollBar With {.Visible = False}
        Private ReadOnly _tip As New ToolTip
        Private _tipItem As TimeLineItem

        Public Event FormattingGroupRow(ByVal sender As Object, ByVal e As FormattingGroupRowEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Groups.Changed = Sub()
                                 For i As Integer = 0 To Groups.Count - 1
                                     Groups(i).IndexValue = i
                                 Next
                                 _treeDirty = True
                                 Invalidate()
                             End Sub
            Controls.Add(_vs)
            Controls.Add(_hs)
            Controls.Add(DropDownCalendar)
            DropDownCalendar.Visible = False
            AddHandler DropDownCalendar.DateSelected, Sub(s, e)
                                                          FirstDate = e.Start
                                                          DropDownCalendar.Visible = False
                                                      End Sub
            AddHandler _vs.ValueChanged, Sub() Invalidate()
            AddHandler _hs.ValueChanged, Sub()
                                             If Not _syncing Then FirstDate = Floor(MinDate, BottomTier.Interval).AddTicks(CLng((_hs.Value + 0.5) * Span(BottomTier.Interval).Ticks))
                                         End Sub
        End Sub

#Region " Properties "

        ''' <summary>
        ''' AllowEdit, AllowItemDrag and TimeFormat are only stored in this stub: nothing here reads
        ''' them, so items can be neither edited nor dragged whatever these hold, and item times are
        ''' not formatted by TimeFormat. The library's timeline acts on these settings.
        ''' </summary>
        Public Property AllowEdit As Boolean = True
        Public Property AllowItemDrag As AllowItemDrag
        Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public ReadOnly Property TopTier As New TimescaleTier With {.Interval = TimeLineInterval.Month}
        Public ReadOnly Property MiddleTier As New TimescaleTier With {.Interval = TimeLineInterval.Week}
        Public ReadOnly Property BottomTier As New TimescaleTier With {.Interval = TimeLineInterval.Day}
        ''' <summary>Shown by a click on the time scale; the date picked becomes FirstDate.</summary>
        Public ReadOnly Property DropDownCalendar As New MonthCalendar
        Public Property StartTimeMember As String = ""
        Public Property EndTimeMember As String = ""
        Public Property TextMember As String = ""
        Public ReadOnly Property Fields As New List(Of TimeLineField)
        Public ReadOnly Property Groups As New ChangeList(Of TimeLineGroup)
        Public Property GridLines As GridLines
        Public Property GridLineStyle As GridLineStyle
        Public Property MinDate As Date = New Date(1900, 1, 1)
        Public Property MaxDate As Date = New Date(2100, 12, 31)
        ''' <summary>0: the wheel scrolls the rows; otherwise it moves along the time scale.</summary>
        Public Property MouseWheelBehavior As Integer
        Public Property RowHeight As Integer = 20
        Public Property ShowWeekNumbers As Boolean
        Public Property TimeFormat As TimeFormat
        Public Property TimescaleTiers As TimescaleTiers = TimescaleTiers.ThreeTiers
        Public Property VisualStyle As VisualStyle

        ''' <summary>A DataTable or DataView; each row of its (default) view is one item.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf ListChanged
                _source = value
                _view = If(TryCast(value, DataView), TryCast(value, DataTable)?.DefaultView)
                If _view IsNot Nothing Then AddHandler _view.ListChanged, AddressOf ListChanged
                ListChanged(Nothing, Nothing)
            End Set
        End Property

        ''' <summary>The date at the left edge of the items.</summary>
        Public Property FirstDate As Date
            Get
                Return _first
            End Get
            Set(ByVal value As Date)
                _first = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Items As List(Of TimeLineItem)
            Get
                If _itemsDirty Then
                    _itemsDirty = False
                    _items.Clear()
                    If _view IsNot Nothing Then
                        For Each r As DataRowView In _view
                            _items.Add(New TimeLineItem(Me, r))
                        Next
                    End If
                End If
                Return _items
            End Get
        End Property

#End Region

#Region " Items and group rows "

        Private Sub ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            _itemsDirty = True
            _treeDirty = True
            Invalidate()
        End Sub

        Friend Function DateOf(ByVal row As DataRowView, ByVal member As String) As Date
            Dim v As Object = If(row.Row.Table.Columns.Contains(member), row(member), Nothing)
            Return If(TypeOf v Is Date, CDate(v), Date.MinValue)
        End Function

        ''' <summary>Splits the items by the value of each group's field, in the order the values first appear.</summary>
        Private Sub EnsureTree()
            Dim all As List(Of TimeLineItem) = Items
            If Not _treeDirty Then Return
            _treeDirty = False
            _root = New TimeLineGroupRow(Nothing, Nothing, -1)
            Split(_root, all)
        End Sub

        Private Sub Split(ByVal node As TimeLineGroupRow, ByVal items As List(Of TimeLineItem))
            Dim level As Integer = node.Level + 1
            If level >= Groups.Count Then
                node.Items = items.OrderBy(Function(i) i.StartTime).ToList
                Return
            End If
            Dim member As String = If(Groups(level).Field Is Nothing, "", Groups(level).Field.DataMember)
            Dim parts As New Dictionary(Of Object, List(Of TimeLineItem))
            For Each i As TimeLineItem In items
                Dim v As Object = If(i.DataRow.Row.Table.Columns.Contains(member), i.DataRow(member), DBNull.Value)
                If Not parts.ContainsKey(v) Then
                    parts(v) = New List(Of TimeLineItem)
                    node.Children.Add(New TimeLineGroupRow(Groups(level), v, level))
                End If
                parts(v).Add(i)
            Next
            For Each c As TimeLineGroupRow In node.Children
                RaiseEvent FormattingGroupRow(Me, New FormattingGroupRowEventArgs(c))
                Split(c, parts(c.Value))
            Next
        End Sub

        Public Function GetItemAt(ByVal p As Point) As TimeLineItem
            For k As Integer = _hits.Count - 1 To 0 Step -1
                If _hits(k).Key.Contains(p) AndAlso TypeOf _hits(k).Value Is TimeLineItem Then Return DirectCast(_hits(k).Value, TimeLineItem)
            Next
            Return Nothing
        End Function

        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As TimeLineArea
            If GetItemAt(New Point(x, y)) IsNot Nothing Then Return TimeLineArea.Item
            If _hits.Any(Function(h) h.Key.Contains(x, y)) Then Return TimeLineArea.GroupRow
            If y >= Inner().Y AndAlso y < Inner().Y + ScaleHeight() Then Return TimeLineArea.Timescale
            Return TimeLineArea.Nowhere
        End Function

#End Region

#Region " Time scale "

        Private Shared Function Span(ByVal i As TimeLineInterval) As TimeSpan
            Select Case i
                Case TimeLineInterval.Year : Return TimeSpan.FromDays(365)
                Case TimeLineInterval.Month : Return TimeSpan.FromDays(30)
                Case TimeLineInterval.Week : Return TimeSpan.FromDays(7)
                Case TimeLineInterval.Day : Return TimeSpan.FromDays(1)
                Case TimeLineInterval.Hour : Return TimeSpan.FromHours(1)
                Case Else : Return TimeSpan.FromMinutes(1)
            End Select
        End Function

        Private Shared Function Floor(ByVal d As Date, ByVal i As TimeLineInterval) As Date
            Select Case i
                Case TimeLineInterval.Year : Return New Date(d.Year, 1, 1)
                Case TimeLineInterval.Month : Return New Date(d.Year, d.Month, 1)
                Case TimeLineInterval.Week : Return d.Date.AddDays(-((7 + d.DayOfWeek - CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek) Mod 7))
                Case TimeLineInterval.Day : Return d.Date
                Case TimeLineInterval.Hour : Return d.Date.AddHours(d.Hour)
                Case Else : Return d.Date.AddHours(d.Hour).AddMinutes(d.Minute)
            End Select
        End Function

        Private Shared Function NextUnit(ByVal d As Date, ByVal i As TimeLineInterval) As Date
            Select Case i
                Case TimeLineInterval.Year : Return d.AddYears(1)
                Case TimeLineInterval.Month : Return d.AddMonths(1)
                Case Else : Return d + Span(i)
            End Select
        End Function

        Private Function Label(ByVal d As Date, ByVal i As TimeLineInterval) As String
            Select Case i
                Case TimeLineInterval.Year : Return d.ToString("yyyy")
                Case TimeLineInterval.Month : Return d.ToString("MMMM yyyy")
                Case TimeLineInterval.Week
                    If Not ShowWeekNumbers Then Return d.ToString("d MMM")
                    Dim fi As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
                    Return "Week " & fi.Calendar.GetWeekOfYear(d, fi.CalendarWeekRule, fi.FirstDayOfWeek)
                Case TimeLineInterval.Day : Return d.ToString("ddd d")
                Case TimeLineInterval.Hour : Return d.ToString("HH:00")
                Case Else : Return d.ToString("HH:mm")
            End Select
        End Function

        Private Function Tiers() As TimescaleTier()
            Select Case TimescaleTiers
                Case TimescaleTiers.OneTier : Return {BottomTier}
                Case TimescaleTiers.TwoTiers : Return {MiddleTier, BottomTier}
                Case Else : Return {TopTier, MiddleTier, BottomTier}
            End Select
        End Function

        Private Function TierH() As Integer
            Return Font.Height + 6
        End Function

        Private Function ScaleHeight() As Integer
            Return Tiers().Length * TierH()
        End Function

        Private Function GroupH() As Integer
            Return Font.Height + 8
        End Function

        ''' <summary>Width of one bottom-tier column: room for an item's image and text.</summary>
        Private Function UnitW() As Integer
            Return Math.Max(Font.Height * 4, RowHeight + Font.Height * 3)
        End Function

        Private Function FirstShown() As Date
            Dim d As Date = If(_first < MinDate, MinDate, If(_first > MaxDate, MaxDate, _first))
            Return Floor(d, BottomTier.Interval)
        End Function

        Private Function X(ByVal d As Date, ByVal first As Date, ByVal left As Integer) As Integer
            Return left + CInt(Math.Max(-100000, Math.Min(100000, (d - first).Ticks / Span(BottomTier.Interval).Ticks * UnitW())))
        End Function

        Private Function Inner() As Rectangle
            Dim r As Rectangle = ClientRectangle
            If BorderStyle = BorderStyle.FixedSingle Then r.Inflate(-1, -1)
            Return r
        End Function

#End Region

#Region " Drawing "

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Rectangle = Inner()
            If BorderStyle = BorderStyle.FixedSingle Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            Dim content As Rectangle = Rectangle.FromLTRB(r.X, r.Y, r.Right - If(_vs.Visible, _vs.Width, 0), r.Bottom - If(_hs.Visible, _hs.Height, 0))
            Dim total As Integer = Draw(e.Graphics, content, _vs.Value, False, True)
            Dim rowsH As Integer = content.Height - ScaleHeight()
            Dim bars As Boolean() = {_vs.Visible, _hs.Visible}
            _vs.Visible = total > rowsH
            _vs.SetBounds(r.Right - _vs.Width, r.Y + ScaleHeight(), _vs.Width, Math.Max(0, rowsH))
            _vs.Maximum = Math.Max(0, total)
            _vs.LargeChange = Math.Max(1, rowsH)
            _vs.SmallChange = RowHeight
            If _vs.Value > Math.Max(0, total - rowsH) Then _vs.Value = Math.Max(0, total - rowsH)
            Dim unit As Long = Span(BottomTier.Interval).Ticks
            Dim units As Integer = CInt(Math.Min(Integer.MaxValue - 1, (MaxDate - MinDate).Ticks \ unit + 1))
            Dim shown As Integer = Math.Max(1, content.Width \ UnitW())
            _syncing = True
            _hs.Visible = units > shown
            _hs.SetBounds(r.X, r.Bottom - _hs.Height, content.Width, _hs.Height)
            _hs.Maximum = units
            _hs.LargeChange = shown
            _hs.Value = CInt(Math.Max(0, Math.Min(units, (FirstShown() - Floor(MinDate, BottomTier.Interval)).Ticks \ unit)))
            _syncing = False
            If bars(0) <> _vs.Visible OrElse bars(1) <> _hs.Visible Then Invalidate()
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Draws the time scale at the top of r and the rows under it, scrolled up by yOff; returns the rows' height.</summary>
        Friend Function Draw(ByVal g As Graphics, ByVal r As Rectangle, ByVal yOff As Integer, ByVal all As Boolean, ByVal screen As Boolean) As Integer
            EnsureTree()
            If screen Then _hits.Clear()
            Dim first As Date = FirstShown()
            Dim blue As Boolean = VisualStyle = VisualStyle.Office2007
            g.FillRectangle(SystemBrushes.Window, r)
            Dim st As GraphicsState = g.Save
            g.SetClip(r, CombineMode.Intersect)
            Dim y As Integer = r.Y
            Using back As New SolidBrush(If(blue, Color.FromArgb(227, 239, 255), SystemColors.Control))
                For Each t As TimescaleTier In Tiers()
                    Dim d As Date = Floor(first, t.Interval)
                    g.FillRectangle(back, r.X, y, r.Width, TierH())
                    Do While X(d, first, r.X) < r.Right AndAlso d < Date.MaxValue.AddYears(-2)
                        Dim n As Date = NextUnit(d, t.Interval)
                        Dim x1 As Integer = Math.Max(r.X, X(d, first, r.X))
                        If X(n, first, r.X) - x1 > 6 Then g.DrawString(Label(d, t.Interval), Font, SystemBrushes.ControlText, Rectangle.FromLTRB(x1 + 2, y, X(n, first, r.X), y + TierH()), TextFormat)
                        g.DrawLine(SystemPens.ControlDark, X(n, first, r.X) - 1, y, X(n, first, r.X) - 1, y + TierH)
                        d = n
                    Loop
                    y += TierH()
                    g.DrawLine(SystemPens.ControlDark, r.X, y - 1, r.Right, y - 1)
                Next
            End Using
            Dim area As Rectangle = Rectangle.FromLTRB(r.X, y, r.Right, r.Bottom)
            g.SetClip(area, CombineMode.Intersect)
            Using pen As New Pen(SystemColors.ControlLight) With {.DashStyle = If(GridLineStyle = GridLineStyle.Dotted, DashStyle.Dot, DashStyle.Solid)}
                If GridLines <> GridLines.None Then
                    Dim d As Date = first
                    Do While X(d, first, r.X) < r.Right
                        d = NextUnit(d, BottomTier.Interval)
                        g.DrawLine(pen, X(d, first, r.X) - 1, area.Y, X(d, first, r.X) - 1, area.Bottom)
                    Loop
                End If
                Dim bottom As Integer = DrawNode(g, _root, area, area.Y - yOff, first, all, screen, pen, blue)
                g.Restore(st)
                Return bottom - (area.Y - yOff)
            End Using
        End Function

        ''' <summary>Draws a node's group rows, or its items in as many lanes as overlapping items need; returns the y below.</summary>
        Private Function DrawNode(ByVal g As Graphics, ByVal node As TimeLineGroupRow, ByVal area As Rectangle, ByVal y As Integer, ByVal first As Date, ByVal all As Boolean, ByVal screen As Boolean, ByVal pen As Pen, ByVal blue As Boolean) As Integer
            If node.Children.Count = 0 Then
                Dim lanes As New List(Of Date)
                Dim images As Boolean = Fields.Any(Function(f) f.ItemsImage)
                For Each it As TimeLineItem In node.Items
                    Dim s As Date = it.StartTime
                    Dim e As Date = If(it.EndTime > s, it.EndTime, NextUnit(Floor(s, BottomTier.Interval), BottomTier.Interval))
                    Dim lane As Integer = lanes.FindIndex(Function(l) l <= s)
                    If lane < 0 Then
                        lane = lanes.Count
                        lanes.Add(e)
                    Else
                        lanes(lane) = e
                    End If
                    Dim ir As Rectangle = Rectangle.FromLTRB(X(s, first, area.X), y + lane * RowHeight + 1, X(e, first, area.X) - 1, y + (lane + 1) * RowHeight - 1)
                    If Not ir.IntersectsWith(area) Then Continue For
                    If screen Then _hits.Add(New KeyValuePair(Of Rectangle, Object)(ir, it))
                    g.FillRectangle(If(it.Selected, SystemBrushes.Highlight, SystemBrushes.Window), ir)
                    Using b As New Pen(If(blue, Color.FromArgb(101, 147, 207), SystemColors.ControlDark))
                        g.DrawRectangle(b, ir.X, ir.Y, ir.Width - 1, ir.Height - 1)
                    End Using
                    Dim tx As Integer = ir.X + 2
                    If images AndAlso it.Image IsNot Nothing Then
                        Dim h As Integer = Math.Min(it.Image.Height, ir.Height - 2)
                        Dim w As Integer = If(it.Image.Height = 0, 0, it.Image.Width * h \ it.Image.Height)
                        g.DrawImage(it.Image, tx, ir.Y + (ir.Height - h) \ 2, w, h)
                        tx += w + 2
                    End If
                    g.DrawString(it.Text, Font, If(it.Selected, SystemBrushes.HighlightText, SystemBrushes.WindowText), Rectangle.FromLTRB(tx, ir.Y, ir.Right - 1, ir.Bottom), TextFormat)
                Next
                For k As Integer = 1 To Math.Max(1, lanes.Count)
                    If GridLines <> GridLines.None Then g.DrawLine(pen, area.X, y + k * RowHeight - 1, area.Right, y + k * RowHeight - 1)
                Next
                Return y + Math.Max(1, lanes.Count) * RowHeight
            End If
            For Each c As TimeLineGroupRow In node.Children
                Dim gr As New Rectangle(area.X, y, area.Width, GroupH())
                If gr.IntersectsWith(area) Then
                    If screen Then _hits.Add(New KeyValuePair(Of Rectangle, Object)(gr, c))
                    Using b As New SolidBrush(If(blue, Color.FromArgb(213, 228, 242), If(VisualStyle = VisualStyle.Office2003, Color.FromArgb(221, 231, 245), SystemColors.ControlLight)))
                        g.FillRectangle(b, gr)
                    End Using
                    Dim bx As New Rectangle(gr.X + c.Level * Indent + 4, gr.Y + (gr.Height - 9) \ 2, 8, 8)
                    g.FillRectangle(Brushes.White, bx)
                    g.DrawRectangle(SystemPens.ControlDarkDark, bx)
                    g.DrawLine(Pens.Black, bx.X + 2, bx.Y + 4, bx.Right - 2, bx.Y + 4)
                    If Not c.Expanded Then g.DrawLine(Pens.Black, bx.X + 4, bx.Y + 2, bx.X + 4, bx.Bottom - 2)
                    Dim tx As Integer = bx.Right + 6
                    If c.Image IsNot Nothing Then
                        Dim h As Integer = Math.Min(c.Image.Height, gr.Height - 2)
                        g.DrawImage(c.Image, tx, gr.Y + (gr.Height - h) \ 2, If(c.Image.Height = 0, 0, c.Image.Width * h \ c.Image.Height), h)
                        tx += c.Image.Width * h \ Math.Max(1, c.Image.Height) + 3
                    End If
                    g.DrawString(Convert.ToString(c.Value), Font, SystemBrushes.ControlText, Rectangle.FromLTRB(tx, gr.Y, gr.Right, gr.Bottom), TextFormat)
                    g.DrawLine(SystemPens.ControlDark, gr.X, gr.Bottom - 1, gr.Right, gr.Bottom - 1)
                End If
                y += GroupH()
                If c.Expanded OrElse all Then y = DrawNode(g, c, area, y, first, all, screen, pen, blue)
            Next
            Return y
        End Function

        ''' <summary>Prints one page from the row offset yOff; returns the rows' whole height and the height one page holds.</summary>
        Friend Function PrintPage(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal yOff As Integer, ByVal all As Boolean, ByRef pageRows As Integer) As Integer
            pageRows = bounds.Height - ScaleHeight()
            Return Draw(g, bounds, yOff, all, False)
        End Function

#End Region

#Region " Mouse "

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            DropDownCalendar.Visible = False
            Dim hit As KeyValuePair(Of Rectangle, Object) = _hits.LastOrDefault(Function(h) h.Key.Contains(e.Location))
            If TypeOf hit.Value Is TimeLineGroupRow AndAlso e.Button = MouseButtons.Left Then
                Dim gr As TimeLineGroupRow = DirectCast(hit.Value, TimeLineGroupRow)
                gr.Expanded = Not gr.Expanded
                Invalidate()
            ElseIf TypeOf hit.Value Is TimeLineItem AndAlso e.Button = MouseButtons.Left Then
                For Each i As TimeLineItem In Items
                    If i.Selected Then i.Selected = False
                Next
                DirectCast(hit.Value, TimeLineItem).Selected = True
            ElseIf HitTest(e.X, e.Y) = TimeLineArea.Timescale AndAlso e.Button = MouseButtons.Left Then
                DropDownCalendar.SetDate(FirstShown)
                DropDownCalendar.Location = New Point(Math.Min(e.X, Math.Max(0, Width - DropDownCalendar.Width)), Inner.Y + ScaleHeight())
                DropDownCalendar.Visible = True
                DropDownCalendar.BringToFront()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim it As TimeLineItem = GetItemAt(e.Location)
            If it IsNot _tipItem Then
                _tipItem = it
                _tip.SetToolTip(Me, If(it Is Nothing, "", it.Text & vbCrLf & it.StartTime.ToShortDateString & If(it.EndTime > it.StartTime, " - " & it.EndTime.ToShortDateString, "")))
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If MouseWheelBehavior = 0 Then
                _vs.Value = Math.Max(0, Math.Min(Math.Max(0, _vs.Maximum - _vs.LargeChange + 1), _vs.Value - Math.Sign(e.Delta) * RowHeight * 3))
            Else
                FirstDate = If(e.Delta < 0, NextUnit(FirstShown, BottomTier.Interval), Floor(FirstShown.AddTicks(-1), BottomTier.Interval))
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

#End Region

    End Class

    ''' <summary>Prints the time scale from the timeline's first date and its rows, page after page.</summary>
    Public Class TimeLinePrintDocument
        Inherits PrintDocument

        Private _y As Integer

        Public Property TimeLine As TimeLine
        ''' <summary>Also print the items of collapsed group rows.</summary>
        Public Property PrintCollapsedRows As Boolean

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            _y = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim page As Integer
            Dim total As Integer = TimeLine.PrintPage(e.Graphics, e.MarginBounds, _y, PrintCollapsedRows, page)
            _y += Math.Max(1, page)
            e.HasMorePages = _y < total
        End Sub

    End Class

End Namespace
