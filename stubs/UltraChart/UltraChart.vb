' Stand-in for the Infragistics chart control: a small working replacement drawn with GDI+ on System.Windows.Forms.
' This file: the chart control. It draws line, column, composite and simple 3D charts, hit-tests the drawn points,
' saves and prints what it draws.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Shared.Events
Imports Infragistics.UltraChart.Shared.Styles
Imports CT = Infragistics.UltraChart.Shared.Styles.ChartType

Namespace Infragistics.Win.UltraWinChart

    ''' <summary>
    ''' Draws a line, column, composite or simple 3D chart with GDI+ through Render, which OnPaint,
    ''' both SaveTo overloads (via an off-screen bitmap) and the PrintDocument page handler all call
    ''' with their own target rectangle. Render builds Ser/Pt lists from one of two sources: the
    ''' bound DataTable (numeric columns as values, the first non-numeric column as row labels) or
    ''' the composite layers' series tables. It then lays out legends and plot areas and hands the
    ''' series to Plot or Plot3D. Every drawn data item is recorded as a Hit, and OnPaint keeps
    ''' these. OnMouseMove then picks, among hits containing the pointer, the one whose centre lies
    ''' nearest and passes it to SetHover, which raises DataItemOut and DataItemOver and repaints
    ''' only when a drawn line style highlights on hover. Plot leaves its value-to-pixel mapping and
    ''' item anchors in fields, and DrawAnnotations reads them right after, so annotations follow
    ''' the last 2D plot drawn.
    ''' </summary>
    Public Class UltraChart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>A value to draw and the data coordinates reported for it.</summary>
        Private Class Pt
            Public V As Double, Label As String, Row, Col, K As Integer, PE As PaintElement
        End Class

        ''' <summary>A series to draw, also used as a legend entry (Style Nothing draws a box).</summary>
        Private Class Ser
            Public Label As String, Layer As String = "", Style As LineChartAppearance, Color As Color, PE As PaintElement
            Public Pts As New List(Of Pt)
        End Class

        Private Class Hit
            Public Bounds As RectangleF, Args As ChartDataEventArgs
        End Class

        Private Shared ReadOnly Std As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.DarkCyan, Color.Chocolate, Color.SlateGray}
        Private Shared ReadOnly Tags As New Regex("<(ITEM_LABEL|SERIES_LABEL|DATA_VALUE)(?::([^>]*))?>")

        Public Event DataItemOver As EventHandler(Of ChartDataEventArgs)
        Public Event DataItemOut As EventHandler(Of ChartDataEventArgs)

        Public Property AcceptsFocus As Boolean = True
        Public ReadOnly Property Annotations As New AnnotationsAppearance
        Public ReadOnly Property Axis As New AxisAppearance
        Public ReadOnly Property Border As New BorderAppearance
        Public ReadOnly Property ColorModel As New ColorAppearance
        Public ReadOnly Property ColumnChart As New ColumnChartAppearance
        Public ReadOnly Property CompositeChart As New CompositeChartAppearance
        Public ReadOnly Property Data As New DataAppearance
        Public ReadOnly Property Effects As New EffectsAppearance
        Public ReadOnly Property Legend As New LegendAppearance
        Public ReadOnly Property Override As New OverrideAppearance
        Public ReadOnly Property TitleBottom As New TitleAppearance
        Public ReadOnly Property TitleTop As New TitleAppearance
        Public ReadOnly Property Tooltips As New TooltipsAppearance
        Public ReadOnly Property Transform3D As New Transform3DAppearance
        ''' <summary>Prints the chart on the page's margin bounds.</summary>
        Public ReadOnly Property PrintDocument As New PrintDocument

        Private _type As CT
        Private _line As New LineChartAppearance
        Private _hits As New List(Of Hit)
        Private _hover As ChartDataEventArgs
        Private _hl As Boolean
        ' Where the mouse last left: a window opened under a still pointer (a popup menu) brings no new hover.
        Private _out As New Point(-1, -1)
        ' Mapping of the last 2D plot, used by the annotations.
        Private _pr As Rectangle, _lo, _hi As Double, _nm, _x0, _xu As Single
        Private _anchors As New Dictionary(Of String, PointF)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            Data.Owner = Me
            Transform3D.Owner = Me
            AddHandler PrintDocument.PrintPage, Sub(s, e) Render(e.Graphics, e.MarginBounds)
        End Sub

        Public Property ChartType As CT
            Get
                Return _type
            End Get
            Set(value As CT)
                _type = value
                Invalidate()
            End Set
        End Property

        Public Sub InvalidateLayers()
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub SaveTo(fileName As String, format As ImageFormat)
            Using s As New FileStream(fileName, FileMode.Create)
                SaveTo(s, format)
            End Using
        End Sub

        Public Sub SaveTo(stream As Stream, format As ImageFormat)
            Using b As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g = Graphics.FromImage(b)
                    Render(g, New Rectangle(0, 0, b.Width, b.Height))
                End Using
                b.Save(stream, format)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            _hits = Render(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Location = _out Then Return
            _out = New Point(-1, -1)
            Dim best As Hit = Nothing, bd = Single.MaxValue
            For Each h In _hits
                If Not h.Bounds.Contains(e.Location) Then Continue For
                Dim dx = h.Bounds.X + h.Bounds.Width / 2 - e.X, dy = h.Bounds.Y + h.Bounds.Height / 2 - e.Y
                If dx * dx + dy * dy <= bd Then bd = dx * dx + dy * dy : best = h
            Next
            SetHover(If(best Is Nothing, Nothing, best.Args))
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            _out = PointToClient(Cursor.Position)
            SetHover(Nothing)
        End Sub

        Private Sub SetHover(a As ChartDataEventArgs)
            If a Is Nothing AndAlso _hover Is Nothing Then Return
            If a IsNot Nothing AndAlso _hover IsNot Nothing AndAlso a.DataRow = _hover.DataRow AndAlso a.DataColumn = _hover.DataColumn AndAlso a.LayerID = _hover.LayerID Then Return
            Dim old = _hover
            _hover = a
            If old IsNot Nothing Then RaiseEvent DataItemOut(Me, old)
            If a IsNot Nothing Then RaiseEvent DataItemOver(Me, a)
            If _hl Then Invalidate()
        End Sub

        ''' <summary>Draws the whole chart into r and returns the places of its data items.</summary>
        Private Function Render(g As Graphics, r As Rectangle) As List(Of Hit)
            Dim hits As New List(Of Hit)
            _hl = False
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, r)
            End Using
            If _type = CT.CompositeChart Then
                For Each a In CompositeChart.ChartAreas
                    Dim ss As New List(Of Ser), col = False
                    Dim ax = a.Axes.Find(Function(i) i.OrientationType = AxisNumber.X_Axis), ay = a.Axes.Find(Function(i) i.OrientationType = AxisNumber.Y_Axis)
                    For Each l In CompositeChart.ChartLayers
                        If l.ChartArea IsNot a Then Continue For
                        If l.AxisX IsNot Nothing Then ax = l.AxisX
                        If l.AxisY IsNot Nothing Then ay = l.AxisY
                        col = l.ChartType = CT.ColumnChart
                        ss.AddRange(LayerSeries(l))
                    Next
                    Dim ar = Place(a.Bounds, a.BoundsMeasureType, r)
                    Plot(g, ar, If(ax, New AxisItem), If(ay, New AxisItem), ss, col, hits)
                    Frame(g, ar, a.Border.Thickness)
                Next
                For Each lg In CompositeChart.Legends
                    Dim items As New List(Of Ser)
                    For Each l In lg.ChartLayers
                        items.AddRange(LayerSeries(l))
                    Next
                    Dim lr = Place(lg.Bounds, lg.BoundsMeasureType, r)
                    DrawLegend(g, lr, items)
                    Frame(g, lr, lg.Border.Thickness)
                Next
            Else
                Dim pr = r, items As New List(Of Ser), ss = TableSeries(items)
                If Legend.Visible Then
                    Dim lr As Rectangle
                    If Legend.Location = LegendLocation.Right Then
                        lr = New Rectangle(r.Right - r.Width * Legend.SpanPercentage \ 100, r.Y, r.Width * Legend.SpanPercentage \ 100, r.Height)
                        pr.Width -= lr.Width
                    Else
                        lr = New Rectangle(r.X, r.Bottom - r.Height * Legend.SpanPercentage \ 100, r.Width, r.Height * Legend.SpanPercentage \ 100)
                        pr.Height -= lr.Height
                    End If
                    With Legend.Margins
                        lr = New Rectangle(lr.X + .Left, lr.Y + .Top, lr.Width - .Left - .Right, lr.Height - .Top - .Bottom)
                    End With
                    DrawLegend(g, lr, items)
                    Frame(g, lr, Legend.BorderThickness)
                End If
                If _type = CT.LineChart3D OrElse _type = CT.StackSurfaceChart3D Then
                    Plot3D(g, pr, ss, _type = CT.StackSurfaceChart3D, hits)
                Else
                    Plot(g, pr, Axis.X, Axis.Y, ss, _type = CT.ColumnChart, hits)
                    DrawAnnotations(g)
                End If
            End If
            Frame(g, r, Border.Thickness)
            Return hits
        End Function

        ''' <summary>Series of the bound table; fills items with one legend entry per numeric column.</summary>
        Private Function TableSeries(items As List(Of Ser)) As List(Of Ser)
            Dim res As New List(Of Ser), t = TryCast(Data.DataSource, DataTable)
            If t Is Nothing Then Return res
            Dim lab = -1, nums As New List(Of Integer)
            For c = 0 To t.Columns.Count - 1
                Dim tc = Type.GetTypeCode(t.Columns(c).DataType)
                If tc >= TypeCode.SByte AndAlso tc <= TypeCode.Decimal Then
                    nums.Add(c)
                ElseIf lab < 0 Then
                    lab = c
                End If
            Next
            Dim RowLabel = Function(i As Integer) If(lab < 0, CStr(i), Convert.ToString(t.Rows(i)(lab)))
            For k = 0 To nums.Count - 1
                items.Add(New Ser With {.Label = t.Columns(nums(k)).ColumnName, .Color = Pal(k), .PE = OverridePE(-1, k), .Style = If(_type = CT.ColumnChart, Nothing, _line)})
            Next
            Dim swap = Data.SwapRowsAndColumns
            For i = 0 To If(swap, nums.Count, t.Rows.Count) - 1
                Dim s As New Ser With {.Label = If(swap, t.Columns(nums(i)).ColumnName, RowLabel(i)), .Color = Pal(i), .Style = _line}
                For j = 0 To If(swap, t.Rows.Count, nums.Count) - 1
                    Dim r = If(swap, j, i), k = If(swap, i, j)
                    s.Pts.Add(New Pt With {.V = Num(t.Rows(r)(nums(k))), .Label = If(swap, RowLabel(r), t.Columns(nums(k)).ColumnName), .Row = r, .Col = nums(k), .K = k, .PE = OverridePE(r, k)})
                Next
                res.Add(s)
            Next
            Return res
        End Function

        ''' <summary>Series of a composite layer; series j takes palette colour j.</summary>
        Private Function LayerSeries(l As ChartLayerAppearance) As List(Of Ser)
            Dim res As New List(Of Ser)
            For j = 0 To l.Series.Count - 1
                Dim ns = l.Series(j), s As New Ser With {.Label = ns.Label, .Layer = l.Key, .Style = l.ChartTypeAppearance, .Color = Pal(j)}
                If l.ChartType = CT.ColumnChart Then s.Style = Nothing
                If ns.Table IsNot Nothing Then
                    For i = 0 To ns.Table.Rows.Count - 1
                        Dim row = ns.Table.Rows(i)
                        s.Pts.Add(New Pt With {.V = Num(row(ns.ValueColumn)), .Label = Convert.ToString(row(ns.LabelColumn)), .Row = j, .Col = i, .K = j})
                    Next
                End If
                res.Add(s)
            Next
            Return res
        End Function

        Private Shared Function Num(o As Object) As Double
            Return If(o Is Nothing OrElse IsDBNull(o), Double.NaN, Convert.ToDouble(o))
        End Function

        Private Function Pal(k As Integer) As Color
            Dim p = ColorModel.CustomPalette
            If p Is Nothing OrElse p.Length = 0 Then p = Std
            Return p(k Mod p.Length)
        End Function

        Private Function OverridePE(row As Integer, k As Integer) As PaintElement
            If Not Override.Enabled Then Return Nothing
            For Each o In Override.[Overrides]
                If o.Enabled AndAlso (o.Column < 0 OrElse o.Column = k) AndAlso (o.Row < 0 OrElse o.Row = row) Then Return o.PE
            Next
            Return Nothing
        End Function

        Private Shared Function Place(b As Rectangle, mt As MeasureType, r As Rectangle) As Rectangle
            If b.IsEmpty Then Return r
            If mt = MeasureType.Percentage Then b = New Rectangle(b.X * r.Width \ 100, b.Y * r.Height \ 100, b.Width * r.Width \ 100, b.Height * r.Height \ 100)
            b.Offset(r.Location)
            Return Rectangle.Intersect(b, r)
        End Function

        Private Shared Sub Frame(g As Graphics, r As Rectangle, t As Integer)
            If t <= 0 OrElse r.Width < 2 OrElse r.Height < 2 Then Return
            Using p As New Pen(Color.Gray, t)
                g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
            End Using
        End Sub

        Private Shared Function Fmt(f As String, item As String, series As String, v As Double) As String
            Return Tags.Replace(f, Function(m)
                                       Select Case m.Groups(1).Value
                                           Case "ITEM_LABEL" : Return item
                                           Case "SERIES_LABEL" : Return series
                                       End Select
                                       Return v.ToString(If(m.Groups(2).Success, m.Groups(2).Value, "0.##"))
                                   End Function)
        End Function

        Private Shared Function NiceStep(span As Double, n As Double) As Double
            Dim raw = span / Math.Max(1, n), m = 10 ^ Math.Floor(Math.Log10(raw))
            For Each f In {1, 2, 2.5, 5}
                If f * m >= raw Then Return f * m
            Next
            Return 10 * m
        End Function

        Private Shared Sub ValueRange(a As AxisItem, ss As List(Of Ser), withZero As Boolean, ByRef lo As Double, ByRef hi As Double)
            If a.RangeType = AxisRangeType.Custom AndAlso a.RangeMax > a.RangeMin Then lo = a.RangeMin : hi = a.RangeMax : Return
            lo = If(withZero, 0, Double.MaxValue) : hi = If(withZero, 0, Double.MinValue)
            For Each s In ss
                For Each p In s.Pts
                    If Not Double.IsNaN(p.V) Then lo = Math.Min(lo, p.V) : hi = Math.Max(hi, p.V)
                Next
            Next
            If lo > hi Then lo = 0 : hi = 1
            If lo = hi Then lo -= 1 : hi += 1
        End Sub

        Private Shared Sub GridLine(g As Graphics, gl As GridLineAppearance, a As PointF, b As PointF)
            Using p = gl.MakePen()
                g.DrawLine(p, a, b)
            End Using
        End Sub

        ''' <summary>
        ''' Draws s turned as o asks, vertically centred on y and placed on x as ha asks (Near: starts at x).
        ''' Skips it when it would overlap the text ending at last; returns whether it was drawn.
        ''' </summary>
        Private Function Txt(g As Graphics, s As String, x As Single, y As Single, o As TextOrientation, ha As StringAlignment, ByRef last As Single) As Boolean
            Dim sz = g.MeasureString(s, Font), w = If(o = TextOrientation.Horizontal, sz.Width, sz.Height)
            Dim cx = If(ha = StringAlignment.Near, x + w / 2, If(ha = StringAlignment.Far, x - w / 2, x))
            If cx - w / 2 < last Then Return False
            last = cx + w / 2 + 4
            Dim st = g.Save()
            g.TranslateTransform(cx, y)
            If o = TextOrientation.VerticalLeftFacing Then g.RotateTransform(-90)
            If o = TextOrientation.VerticalRightFacing Then g.RotateTransform(90)
            Using b As New SolidBrush(ForeColor)
                g.DrawString(s, Font, b, -sz.Width / 2, -sz.Height / 2)
            End Using
            g.Restore(st)
            Return True
        End Function

        Private Function YOf(v As Double) As Single
            Return CSng(_pr.Bottom - _nm - (v - _lo) / (_hi - _lo) * (_pr.Height - _nm))
        End Function

        ''' <summary>Draws a 2D line or column plot with its axes, grid and labels into r.</summary>
        Private Sub Plot(g As Graphics, r As Rectangle, ax As AxisItem, ay As AxisItem, ss As List(Of Ser), col As Boolean, hits As List(Of Hit))
            Dim fh = Font.Height, n = 0, gs = ss.Count, sp = ColumnChart.SeriesSpacing
            For Each s In ss
                n = Math.Max(n, s.Pts.Count)
            Next
            ValueRange(ay, ss, col, _lo, _hi)
            Dim xl = ax.Visible AndAlso ax.Labels.Visible, il = xl AndAlso ax.Labels.ItemFormatString <> ""
            Dim sl = xl AndAlso col AndAlso ax.Labels.SeriesLabels.Visible AndAlso ax.Labels.SeriesLabels.FormatString <> ""
            Dim bandY = If(ay.Visible, If(ay.Extent > 0, ay.Extent, 40), 0)
            Dim bandX = If(ax.Visible, If(ax.Extent > 0, ax.Extent, If(il, fh + 4, 0) + If(sl, fh + 4, 0)), 0)
            Dim p As New Rectangle(r.X + bandY + 2, r.Y + fh + 4, r.Width - bandY - 10, r.Height - bandX - fh - 8)
            If p.Width < 4 OrElse p.Height < 4 Then Return
            If Not Axis.BackColor.IsEmpty Then
                Using b As New SolidBrush(Axis.BackColor)
                    g.FillRectangle(b, p)
                End Using
            End If
            _pr = p
            _nm = CSng(p.Height * ay.Margin.Near.Value / 100)
            If col Then
                _xu = CSng(p.Width / Math.Max(1, gs * (n + sp)))
                _x0 = p.X + _xu * sp / 2
            Else
                _xu = If(n > 1, CSng(p.Width / (n - 1)), 0)
                _x0 = If(n > 1, p.X, p.X + p.Width / 2.0F)
            End If
            ' Value axis: grid and labels at every tick.
            Dim st = If(ay.TickmarkInterval > 0, ay.TickmarkInterval, NiceStep(_hi - _lo, p.Height / 40))
            For i = CInt(Math.Ceiling(_lo / st - 0.000001)) To CInt(Math.Floor(_hi / st + 0.000001))
                Dim v = i * st, y = YOf(v), ym = YOf(v + st / 2)
                If ay.MinorGridLines.Visible AndAlso v + st / 2 < _hi Then GridLine(g, ay.MinorGridLines, New PointF(p.X, ym), New PointF(p.Right, ym))
                If ay.MajorGridLines.Visible Then GridLine(g, ay.MajorGridLines, New PointF(p.X, y), New PointF(p.Right, y))
                If ay.Visible AndAlso ay.Labels.Visible AndAlso ay.Labels.ItemFormatString <> "" Then
                    Dim ha = ay.Labels.HorizontalAlign
                    Txt(g, Fmt(ay.Labels.ItemFormatString, "", "", v), If(ha = StringAlignment.Near, r.X + 2, If(ha = StringAlignment.Center, r.X + bandY / 2.0F, p.X - 3)), y, ay.Labels.Orientation, ha, Single.MinValue)
                End If
            Next
            ' Item axis: labels where they fit, major grid lines at the labels (lines) or between groups (columns).
            Dim last = Single.MinValue, lastS = Single.MinValue, ly = p.Bottom + 2 + fh / 2.0F
            If col Then
                For gi = 0 To gs - 1
                    Dim s = ss(gi), gx = _x0 + gi * (n + sp) * _xu
                    If gi > 0 AndAlso ax.MajorGridLines.Visible Then GridLine(g, ax.MajorGridLines, New PointF(gx - sp * _xu / 2, p.Y), New PointF(gx - sp * _xu / 2, p.Bottom))
                    For i = 0 To s.Pts.Count - 1
                        If il Then Txt(g, Fmt(ax.Labels.ItemFormatString, s.Pts(i).Label, s.Label, s.Pts(i).V), gx + (i + 0.5F) * _xu, ly, ax.Labels.Orientation, StringAlignment.Center, last)
                    Next
                    If sl Then Txt(g, Fmt(ax.Labels.SeriesLabels.FormatString, "", s.Label, 0), gx + n * _xu / 2, ly + If(il, fh + 4, 0), ax.Labels.SeriesLabels.Orientation, StringAlignment.Center, lastS)
                Next
            Else
                Dim ls = ss.Find(Function(s) s.Pts.Count = n)
                For i = 0 To n - 1
                    Dim x = _x0 + i * _xu, q = ls.Pts(i)
                    If ax.MinorGridLines.Visible AndAlso _xu >= 4 Then GridLine(g, ax.MinorGridLines, New PointF(x, p.Y), New PointF(x, p.Bottom))
                    If il AndAlso Txt(g, Fmt(ax.Labels.ItemFormatString, q.Label, ls.Label, q.V), x, ly, ax.Labels.Orientation, ax.Labels.HorizontalAlign, last) AndAlso ax.MajorGridLines.Visible Then GridLine(g, ax.MajorGridLines, New PointF(x, p.Y), New PointF(x, p.Bottom))
                Next
            End If
            Using pn As New Pen(Color.DimGray, Math.Max(1, ax.LineThickness))
                If ax.Visible AndAlso ax.LineThickness > 0 Then g.DrawLine(pn, p.X, p.Bottom, p.Right, p.Bottom)
                pn.Width = Math.Max(1, ay.LineThickness)
                If ay.Visible AndAlso ay.LineThickness > 0 Then g.DrawLine(pn, p.X, p.Y, p.X, p.Bottom)
            End Using
            ' Data.
            _anchors.Clear()
            Dim b0 = YOf(Math.Max(_lo, Math.Min(_hi, 0)))
            For gi = 0 To gs - 1
                Dim s = ss(gi)
                If col Then
                    For i = 0 To s.Pts.Count - 1
                        Dim q = s.Pts(i)
                        If Double.IsNaN(q.V) Then Continue For
                        Dim y = YOf(q.V), rc As New RectangleF(_x0 + (gi * (n + sp) + i) * _xu, Math.Min(y, b0), _xu, Math.Max(1, Math.Abs(y - b0)))
                        Dim br = If(q.PE IsNot Nothing, q.PE.MakeBrush(rc, Pal(q.K)), New SolidBrush(Color.FromArgb(ColorModel.AlphaLevel, Pal(q.K))))
                        If br IsNot Nothing Then g.FillRectangle(br, rc) : br.Dispose()
                        AddHit(hits, rc, q, s, New PointF(rc.X + rc.Width / 2, y))
                    Next
                Else
                    Polyline(g, s, s.Pts.Select(Function(q, i) New PointF(_x0 + i * _xu, YOf(q.V))).ToArray(), hits)
                End If
            Next
        End Sub

        ''' <summary>Draws the bound series as lines or surfaces in a rotated box, values along Axis.Z.</summary>
        Private Sub Plot3D(g As Graphics, r As Rectangle, ss As List(Of Ser), surface As Boolean, hits As List(Of Hit))
            Dim az = Axis.Z, ax = Axis.X, n = 0, m = ss.Count, lo, hi As Double
            For Each s In ss
                n = Math.Max(n, s.Pts.Count)
            Next
            ValueRange(az, ss, False, lo, hi)
            Dim a = (Transform3D.ZRotation + 30) * Math.PI / 180, el = Transform3D.YRotation * Math.PI / 180
            Dim ca = Math.Cos(a), sa = Math.Sin(a)
            ' Box coordinates -1..1: x along the items, v along the values, z along the series (front to back).
            Dim Proj As Func(Of Double, Double, Double, PointF) = Function(x, v, z) New PointF(CSng(x * ca + z * sa), CSng(-(v * Math.Cos(el) + (z * ca - x * sa) * Math.Sin(el))))
            Dim x0 = Single.MaxValue, x1 = Single.MinValue, y0 = Single.MaxValue, y1 = Single.MinValue
            For Each cx In {-1, 1}
                For Each cv In {-1, 1}
                    For Each cz In {-1, 1}
                        Dim c = Proj(cx, cv, cz)
                        x0 = Math.Min(x0, c.X) : x1 = Math.Max(x1, c.X) : y0 = Math.Min(y0, c.Y) : y1 = Math.Max(y1, c.Y)
                    Next
                Next
            Next
            Dim pad = 40, kx = (r.Width - 2 * pad) / (x1 - x0), ky = (r.Height - 2 * pad) / (y1 - y0)
            If kx <= 0 OrElse ky <= 0 Then Return
            Dim Scr As Func(Of Double, Double, Double, PointF) = Function(x, v, z)
                                                                      Dim c = Proj(x, v, z)
                                                                      Return New PointF(CSng(r.X + pad + (c.X - x0) * kx), CSng(r.Y + pad + (c.Y - y0) * ky))
                                                                  End Function
            Dim VC = Function(v As Double) -1 + 2 * (v - lo) / (hi - lo)
            Dim XI = Function(i As Integer) If(n > 1, -1 + 2 * i / (n - 1), 0.0)
            Dim ZJ = Function(j As Integer) -1 + (2 * j + 1) / m
            Using pn As New Pen(Color.DarkGray)
                g.DrawPolygon(pn, {Scr(-1, -1, -1), Scr(1, -1, -1), Scr(1, -1, 1), Scr(-1, -1, 1)})
                g.DrawPolygon(pn, {Scr(-1, -1, 1), Scr(1, -1, 1), Scr(1, 1, 1), Scr(-1, 1, 1)})
                g.DrawPolygon(pn, {Scr(-1, -1, -1), Scr(-1, -1, 1), Scr(-1, 1, 1), Scr(-1, 1, -1)})
            End Using
            Dim st = If(az.TickmarkInterval > 0, az.TickmarkInterval, NiceStep(hi - lo, r.Height / 60))
            For i = CInt(Math.Ceiling(lo / st - 0.000001)) To CInt(Math.Floor(hi / st + 0.000001))
                Dim v = VC(i * st), c = Scr(-1, v, -1)
                If az.MajorGridLines.Visible Then GridLine(g, az.MajorGridLines, Scr(-1, v, 1), Scr(1, v, 1)) : GridLine(g, az.MajorGridLines, c, Scr(-1, v, 1))
                If az.Visible AndAlso az.Labels.Visible AndAlso az.Labels.ItemFormatString <> "" Then Txt(g, Fmt(az.Labels.ItemFormatString, "", "", i * st), c.X - 4, c.Y, az.Labels.Orientation, StringAlignment.Far, Single.MinValue)
            Next
            Dim ls = ss.Find(Function(s) s.Pts.Count = n), last = Single.MinValue
            If ls IsNot Nothing AndAlso ax.Visible AndAlso ax.Labels.Visible AndAlso ax.Labels.ItemFormatString <> "" Then
                For i = 0 To n - 1
                    Dim c = Scr(XI(i), -1, -1)
                    Txt(g, Fmt(ax.Labels.ItemFormatString, ls.Pts(i).Label, ls.Label, ls.Pts(i).V), c.X, c.Y + Font.Height, ax.Labels.Orientation, ax.Labels.HorizontalAlign, last)
                Next
            End If
            ' Back series first.
            Dim b0 = VC(Math.Max(lo, Math.Min(hi, 0)))
            For Each j In Enumerable.Range(0, m).OrderByDescending(Function(q) ZJ(q) * ca)
                Dim s = ss(j), z = ZJ(j)
                If surface AndAlso s.Pts.Count > 0 Then
                    Dim poly = s.Pts.Select(Function(q, i) Scr(XI(i), If(Double.IsNaN(q.V), b0, VC(q.V)), z)).ToList()
                    poly.Add(Scr(XI(s.Pts.Count - 1), b0, z))
                    poly.Add(Scr(XI(0), b0, z))
                    Using br As New SolidBrush(Color.FromArgb(150, s.Color))
                        g.FillPolygon(br, poly.ToArray())
                    End Using
                End If
                Polyline(g, s, s.Pts.Select(Function(q, i) Scr(XI(i), VC(q.V), z)).ToArray(), hits)
            Next
        End Sub

        ''' <summary>Draws a series' line through pts with its markers and records the points as data items.</summary>
        Private Sub Polyline(g As Graphics, s As Ser, pts As PointF(), hits As List(Of Hit))
            Dim st = If(s.Style, _line)
            _hl = _hl OrElse st.HighLightLines
            Dim w = Math.Max(1, st.Thickness) + If(st.HighLightLines AndAlso _hover IsNot Nothing AndAlso s.Layer = _hover.LayerID AndAlso s.Pts.Exists(Function(q) q.Row = _hover.DataRow AndAlso q.Col = _hover.DataColumn), 2, 0)
            Using pn As New Pen(s.Color, w) With {.DashStyle = CType(st.DrawStyle Mod 5, DashStyle)}, br As New SolidBrush(s.Color)
                For i = 1 To pts.Length - 1
                    If Not Double.IsNaN(s.Pts(i).V) AndAlso Not Double.IsNaN(s.Pts(i - 1).V) Then g.DrawLine(pn, pts(i - 1), pts(i))
                Next
                Dim h = Math.Max(5, w + 2)
                For i = 0 To pts.Length - 1
                    If Double.IsNaN(s.Pts(i).V) Then Continue For
                    Marker(g, br, If(i = 0, st.StartStyle, If(st.MidPointAnchors OrElse i = pts.Length - 1, st.EndStyle, LineCapStyle.NoAnchor)), pts(i), 3 + 2 * w)
                    AddHit(hits, New RectangleF(pts(i).X - h, pts(i).Y - h, 2 * h, 2 * h), s.Pts(i), s, pts(i))
                Next
            End Using
        End Sub

        Private Shared Sub Marker(g As Graphics, b As Brush, c As LineCapStyle, p As PointF, m As Single)
            Dim h = m / 2
            Select Case c
                Case LineCapStyle.RoundAnchor : g.FillEllipse(b, p.X - h, p.Y - h, m, m)
                Case LineCapStyle.SquareAnchor : g.FillRectangle(b, p.X - h, p.Y - h, m, m)
                Case LineCapStyle.DiamondAnchor : g.FillPolygon(b, {New PointF(p.X, p.Y - h), New PointF(p.X + h, p.Y), New PointF(p.X, p.Y + h), New PointF(p.X - h, p.Y)})
                Case LineCapStyle.TriangleAnchor : g.FillPolygon(b, {New PointF(p.X, p.Y - h), New PointF(p.X + h, p.Y + h), New PointF(p.X - h, p.Y + h)})
                Case LineCapStyle.ArrowAnchor : g.FillPolygon(b, {New PointF(p.X + h, p.Y), New PointF(p.X - h, p.Y - h), New PointF(p.X - h, p.Y + h)})
            End Select
        End Sub

        Private Sub AddHit(hits As List(Of Hit), rc As RectangleF, q As Pt, s As Ser, anchor As PointF)
            hits.Add(New Hit With {.Bounds = rc, .Args = New ChartDataEventArgs(q.Row, q.Col, s.Layer)})
            _anchors(q.Row & "," & q.K) = anchor
        End Sub

        Private Sub DrawLegend(g As Graphics, r As Rectangle, items As List(Of Ser))
            If r.Width < 4 OrElse r.Height < 4 Then Return
            Using b As New SolidBrush(Color.FromArgb(Legend.AlphaLevel, Legend.BackgroundColor))
                g.FillRectangle(b, r)
            End Using
            Dim fh = Font.Height, x = r.X + 4, y = r.Y + 4
            For Each s In items
                Dim w = 26 + CInt(g.MeasureString(s.Label, Font).Width)
                If x + w > r.Right AndAlso x > r.X + 4 Then x = r.X + 4 : y += fh + 4
                If y + fh > r.Bottom Then Exit For
                Dim sw As New RectangleF(x, y + fh / 2.0F - 5, 18, 10)
                If s.Style Is Nothing Then
                    Dim br = If(s.PE IsNot Nothing, s.PE.MakeBrush(sw, s.Color), New SolidBrush(Color.FromArgb(ColorModel.AlphaLevel, s.Color)))
                    If br IsNot Nothing Then g.FillRectangle(br, sw) : br.Dispose()
                Else
                    Using pn As New Pen(s.Color, Math.Max(1, s.Style.Thickness)) With {.DashStyle = CType(s.Style.DrawStyle Mod 5, DashStyle)}, br As New SolidBrush(s.Color)
                        g.DrawLine(pn, sw.X, sw.Y + 5, sw.Right, sw.Y + 5)
                        Marker(g, br, s.Style.EndStyle, New PointF(sw.X + 9, sw.Y + 5), 7)
                    End Using
                End If
                Using b As New SolidBrush(ForeColor)
                    g.DrawString(s.Label, Font, b, x + 22, y)
                End Using
                x += w
            Next
        End Sub

        Private Function Spot(l As AnnotationLocation, ByRef p As PointF) As Boolean
            If l.Type = LocationType.RowColumn Then Return _anchors.TryGetValue(l.Row & "," & l.Column, p)
            p = New PointF(CSng(_x0 + l.ValueX * _xu), YOf(l.ValueY))
            Return True
        End Function

        ''' <summary>Draws the text boxes and image annotations at their places on the last 2D plot.</summary>
        Private Sub DrawAnnotations(g As Graphics)
            If _pr.Height < 4 Then Return
            For Each a In Annotations.Annotations
                Dim p, q As PointF
                If Not a.Visible OrElse Not Spot(a.Location, p) Then Continue For
                Dim bx = TryCast(a, BoxAnnotation), li = TryCast(a, LineImageAnnotation)
                If bx IsNot Nothing Then
                    Dim sz = g.MeasureString(bx.Text, Font)
                    Dim w = If(bx.Width > 0, bx.Width, sz.Width + 4), h = If(bx.Height > 0, bx.Height, sz.Height + 2)
                    Dim rc As New RectangleF(p.X - w / 2, p.Y - h - 2, w, h)
                    If bx.Border.Thickness > 0 Then
                        Using pn As New Pen(Color.Gray, bx.Border.Thickness)
                            g.DrawRectangle(pn, rc.X, rc.Y, rc.Width, rc.Height)
                        End Using
                    End If
                    Using b As New SolidBrush(If(bx.TextStyle.FontColor.IsEmpty, ForeColor, bx.TextStyle.FontColor)), sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                        g.DrawString(bx.Text, Font, b, rc, sf)
                    End Using
                ElseIf li IsNot Nothing Then
                    If Not Spot(li.Offset, q) Then q = p
                    If li.LineThickness > 0 Then
                        Using pn As New Pen(ForeColor, li.LineThickness)
                            g.DrawLine(pn, p, q)
                        End Using
                    End If
                    If li.Image IsNot Nothing Then
                        Dim iw As Single = li.Image.Width, ih As Single = li.Image.Height
                        If li.Width > 0 AndAlso li.Height > 0 Then
                            Dim f = Math.Min(li.Width / iw, li.Height / ih)
                            iw *= f : ih *= f
                        End If
                        g.DrawImage(li.Image, q.X, q.Y, iw, ih)
                    End If
                End If
            Next
        End Sub

    End Class

End Namespace
