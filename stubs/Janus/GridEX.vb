' Stand-in for the Janus Windows controls library: a small working replacement on System.Windows.Forms.
' This file: the grid control, drawn by itself, and its print document.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Janus.Windows.GridEX

    ''' <summary>
    ''' Shows the rows of a bound DataTable, sorted and grouped by RootTable, with collapsible group rows.
    ''' FormattingRow is raised once for each row before it is first drawn (and again after Refresh).
    ''' </summary>
    Public Class GridEX
        Inherits Control
        Implements ISupportInitialize

        Private Const Indent As Integer = 16
        Private Shared ReadOnly LeftFormat As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
        Private Shared ReadOnly RightFormat As New StringFormat(LeftFormat) With {.Alignment = StringAlignment.Far}

        Private _source As Object
        Private _view As DataView
        Private ReadOnly _all As New List(Of GridEXRow)
        Private ReadOnly _shown As New List(Of GridEXRow)
        Private ReadOnly _expand As New Dictionary(Of String, Boolean)
        Private ReadOnly _rowRects As New List(Of Rectangle)
        Private _rectTop As Integer
        Private _dirty As Boolean = True
        Private _row, _col, _top As Integer
        Private _editor As Control
        Private _pending As DataRowView
        Private _navPrev, _navNext As Rectangle
        Private ReadOnly _vs As New VScrollBar With {.Visible = False}
        Private ReadOnly _hs As New HScrollBar With {.Visible = False}

        Public Event FormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs)
        Public Event UpdatingCell(ByVal sender As Object, ByVal e As UpdatingCellEventArgs)
        Public Event CurrentCellChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            RootTable = New GridEXTable(Me)
            Controls.Add(_vs)
            Controls.Add(_hs)
            AddHandler _vs.ValueChanged, Sub()
                                             _top = _vs.Value
                                             Invalidate()
                                         End Sub
            AddHandler _hs.ValueChanged, Sub() Invalidate()
        End Sub

#Region " Properties "

        Public ReadOnly Property RootTable As GridEXTable
        Public ReadOnly Property EditorsControlStyle As New EditorsControlStyle
        ''' <summary>
        ''' This stub stores AllowColumnDrag but never reads it: no column header can be dragged,
        ''' either to reorder columns or into the group-by box. Janus GridEX supports both drags,
        ''' and a drop on the group-by box groups by that column.
        ''' </summary>
        Public Property AllowColumnDrag As Boolean = True
        Public Property AllowEdit As InheritableBoolean
        ''' <summary>A single click on an editable cell opens its editor.</summary>
        Public Property AutoEdit As Boolean
        Public Property BorderStyle As BorderStyle
        Public Property GroupByBoxVisible As Boolean = True
        Public Property GroupRowVisualStyle As GroupRowVisualStyle
        ''' <summary>AboveGroup adds the number of records to each group row.</summary>
        Public Property GroupTotals As GroupTotals
        Public Property RecordNavigator As Boolean
        Public Property RowHeaders As InheritableBoolean
        Public Property SaveSettings As Boolean
        ''' <summary>CellUpdate writes each edited cell at once; RowUpdate when the current row changes.</summary>
        Public Property UpdateMode As UpdateMode
        Public Property VisualStyle As VisualStyle

        ''' <summary>A DataTable or DataView; the rows of its (default) view are shown.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                EndEditor(False)
                If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf ListChanged
                _source = value
                ' This stub shows only a DataTable or a DataView. Any other source, such as a
                ' DataSet or a list of objects, leaves _view Nothing and the grid empty. Janus
                ' GridEX also binds other lists, and a DataSet through DataMember.
                _view = If(TryCast(value, DataView), TryCast(value, DataTable)?.DefaultView)
                If _view IsNot Nothing Then AddHandler _view.ListChanged, AddressOf ListChanged
                If RootTable.Columns.Count = 0 Then RetrieveStructure()
                Rebuild()
            End Set
        End Property

        ''' <summary>Position of the current row among the rows shown; -1 when there is none.</summary>
        Public Property Row As Integer
            Get
                EnsureRows()
                Return _row
            End Get
            Set(ByVal value As Integer)
                EnsureRows()
                MoveTo(value, _col)
            End Set
        End Property

#End Region

#Region " Rows "

        ''' <summary>Makes one column for each column of the bound table, dropping groups and sort keys.</summary>
        Public Sub RetrieveStructure()
            RootTable.Groups.Clear()
            RootTable.SortKeys.Clear()
            RootTable.Columns.Clear()
            If _view Is Nothing Then Return
            For Each dc As DataColumn In _view.Table.Columns
                Dim b As Boolean = dc.DataType Is GetType(Boolean)
                RootTable.Columns.Add(dc.ColumnName, If(b, ColumnType.CheckBox, ColumnType.Text), If(b, EditType.CheckBox, EditType.TextBox))
            Next
        End Sub

        Public Function GetRow() As GridEXRow
            Return GetRow(Row)
        End Function

        Public Function GetRow(ByVal position As Integer) As GridEXRow
            EnsureRows()
            Return If(position >= 0 AndAlso position < _shown.Count, _shown(position), Nothing)
        End Function

        Public Overrides Sub Refresh()
            For Each r As GridEXRow In _all
                r.Formatted = False
            Next
            MyBase.Refresh()
        End Sub

        Friend Sub Rebuild()
            _dirty = True
            Invalidate()
        End Sub

        Private Sub ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            Rebuild()
        End Sub

        ''' <summary>Sorts the records by the group columns then the sort keys, and puts a group row before each run of equal values.</summary>
        Private Sub EnsureRows()
            If Not _dirty Then Return
            _dirty = False
            _all.Clear()
            If _view IsNot Nothing Then
                Dim recs As New List(Of GridEXRow)
                For i As Integer = 0 To _view.Count - 1
                    recs.Add(New GridEXRow(RootTable.Columns, RowType.Record, Nothing, _view(i), i))
                Next
                Dim keys As List(Of GridEXSortKey) = RootTable.Groups.Select(Function(g) New GridEXSortKey(g.Column, g.SortOrder)).Concat(RootTable.SortKeys).ToList
                recs.Sort(Function(a, b)
                              For Each k As GridEXSortKey In keys
                                  Dim c As Integer = Comparer.Default.Compare(Plain(a.ValueOf(k.Column)), Plain(b.ValueOf(k.Column)))
                                  If c <> 0 Then Return If(k.SortOrder = SortOrder.Descending, -c, c)
                              Next
                              Return a.RowIndex.CompareTo(b.RowIndex)
                          End Function)
                AddLevel(recs, 0, Nothing, "")
            End If
            Reshow(Nothing)
        End Sub

        Private Shared Function Plain(ByVal v As Object) As Object
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Function

        Private Sub AddLevel(ByVal recs As List(Of GridEXRow), ByVal level As Integer, ByVal parent As GridEXRow, ByVal path As String)
            If level >= RootTable.Groups.Count Then
                For Each r As GridEXRow In recs
                    r.Parent = parent
                    r.Level = level
                Next
                _all.AddRange(recs)
                Return
            End If
            Dim g As GridEXGroup = RootTable.Groups(level)
            Dim i As Integer = 0
            Do While i < recs.Count
                Dim v As Object = recs(i).ValueOf(g.Column)
                Dim j As Integer = i + 1
                Do While j < recs.Count AndAlso Equals(recs(j).ValueOf(g.Column), v)
                    j += 1
                Loop
                Dim gr As New GridEXRow(RootTable.Columns, RowType.GroupRow, g, recs(i).Drv, -1) With {.Parent = parent, .Level = level, .Count = j - i, .Key = path & "|" & Convert.ToString(v)}
                If Not _expand.TryGetValue(gr.Key, gr.Expanded) Then gr.Expanded = RootTable.GroupMode = GroupMode.Expanded
                _all.Add(gr)
                AddLevel(recs.GetRange(i, j - i), level + 1, gr, gr.Key)
                i = j
            Loop
        End Sub

        ''' <summary>Lists the rows not hidden by a collapsed group, keeping the current row where it can.</summary>
        Private Sub Reshow(ByVal current As GridEXRow)
            _shown.Clear()
            For Each r As GridEXRow In _all
                Dim p As GridEXRow = r.Parent
                Do While p IsNot Nothing AndAlso p.Expanded
                    p = p.Parent
                Loop
                If p Is Nothing Then _shown.Add(r)
            Next
            If current IsNot Nothing Then _row = _shown.IndexOf(current)
            _row = Math.Min(Math.Max(_row, 0), _shown.Count - 1)
        End Sub

        Private Sub Toggle(ByVal r As GridEXRow)
            r.Expanded = Not r.Expanded
            _expand(r.Key) = r.Expanded
            Reshow(r)
            Invalidate()
        End Sub

        Private Sub FormatRow(ByVal r As GridEXRow)
            If r.Formatted Then Return
            r.Formatted = True
            RaiseEvent FormattingRow(Me, New RowLoadEventArgs(r))
        End Sub

        Private Sub MoveTo(ByVal position As Integer, ByVal col As Integer)
            position = Math.Min(Math.Max(position, 0), _shown.Count - 1)
            If position = _row AndAlso col = _col Then Return
            If _pending IsNot Nothing AndAlso position <> _row Then
                _pending.EndEdit()
                _pending = Nothing
            End If
            _row = position
            _col = col
            If _row < _top Then _top = _row
            If _row >= _top + _vs.LargeChange Then _top = _row - _vs.LargeChange + 1
            Invalidate()
            RaiseEvent CurrentCellChanged(Me, EventArgs.Empty)
        End Sub

#End Region

#Region " Layout and hit testing "

        Private Function VisibleColumns() As List(Of GridEXColumn)
            Return RootTable.Columns.Where(Function(c) c.Visible).ToList
        End Function

        Private Function RowH() As Integer
            Return If(RootTable.RowHeight > 0, RootTable.RowHeight, Font.Height + 5)
        End Function

        Private Function GroupH() As Integer
            Return Font.Height + 8
        End Function

        Private Function HeadW() As Integer
            Return If(RowHeaders = InheritableBoolean.True, 18, 0)
        End Function

        Private Function Inner() As Rectangle
            Dim r As Rectangle = ClientRectangle
            If BorderStyle = BorderStyle.Default Then r.Inflate(-1, -1)
            Return r
        End Function

        ''' <summary>Band of the column headers, below the group-by box.</summary>
        Private Function HeaderRect() As Rectangle
            Dim r As Rectangle = Inner()
            Return New Rectangle(r.X, r.Y + If(GroupByBoxVisible, GroupH() + 8, 0), r.Width - If(_vs.Visible, _vs.Width, 0), Font.Height + 6)
        End Function

        Private Function ContentX() As Integer
            Return Inner.X + HeadW() + RootTable.Groups.Count * Indent - If(_hs.Visible, _hs.Value, 0)
        End Function

        Private Sub LayoutBars()
            Dim r As Rectangle = Inner()
            Dim top As Integer = HeaderRect.Bottom
            Dim bottom As Integer = r.Bottom - If(RecordNavigator, GroupH(), 0)
            Dim total As Integer = HeadW() + RootTable.Groups.Count * Indent + VisibleColumns.Sum(Function(c) c.Width)
            Dim hNeed As Boolean = total > r.Width
            Dim perPage As Integer = Math.Max(1, (bottom - top - If(hNeed, _hs.Height, 0)) \ RowH())
            Dim vNeed As Boolean = _shown.Count > perPage
            If Not hNeed AndAlso vNeed AndAlso total > r.Width - _vs.Width Then hNeed = True
            If hNeed Then bottom -= _hs.Height
            perPage = Math.Max(1, (bottom - top) \ RowH())
            _vs.Visible = vNeed
            _vs.SetBounds(r.Right - _vs.Width, top, _vs.Width, Math.Max(0, bottom - top))
            _vs.Maximum = Math.Max(0, _shown.Count - 1)
            _vs.LargeChange = perPage
            _top = Math.Max(0, Math.Min(_top, _shown.Count - perPage))
            If _vs.Value <> _top Then _vs.Value = _top
            _hs.Visible = hNeed
            _hs.SetBounds(r.X, bottom, r.Width - If(vNeed, _vs.Width, 0), _hs.Height)
            _hs.Maximum = total
            _hs.LargeChange = Math.Max(1, _hs.Width)
            If _hs.Value > Math.Max(0, total - _hs.Width) Then _hs.Value = Math.Max(0, total - _hs.Width)
        End Sub

        ''' <summary>Position among the rows shown of the row drawn at y, or -1.</summary>
        Private Function RowAt(ByVal y As Integer) As Integer
            For k As Integer = 0 To _rowRects.Count - 1
                If y >= _rowRects(k).Top AndAlso y < _rowRects(k).Bottom Then Return _rectTop + k
            Next
            Return -1
        End Function

        Public Function ColumnFromPoint(ByVal x As Integer, ByVal y As Integer) As GridEXColumn
            If x < Inner.X + HeadW() OrElse (_vs.Visible AndAlso x >= _vs.Left) Then Return Nothing
            Dim cx As Integer = ContentX()
            For Each c As GridEXColumn In VisibleColumns()
                If x >= cx AndAlso x < cx + c.Width Then Return c
                cx += c.Width
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' This stub tells apart only cells, group rows and column headers. The row headers, the
        ''' group-by box and the record navigator all give Nowhere, whereas Janus GridEX reports its
        ''' own GridArea for them.
        ''' </summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As GridArea
            Dim i As Integer = RowAt(y)
            If i >= 0 AndAlso i < _shown.Count Then
                If _shown(i).RowType = RowType.GroupRow Then Return GridArea.GroupRow
                If ColumnFromPoint(x, y) IsNot Nothing Then Return GridArea.Cell
            ElseIf HeaderRect.Contains(x, y) AndAlso ColumnFromPoint(x, y) IsNot Nothing Then
                Return GridArea.ColumnHeader
            End If
            Return GridArea.Nowhere
        End Function

#End Region

#Region " Drawing "

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            EnsureRows()
            LayoutBars()
            Dim g As Graphics = e.Graphics
            Dim r As Rectangle = Inner()
            g.FillRectangle(SystemBrushes.Window, r)
            If BorderStyle = BorderStyle.Default Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If GroupByBoxVisible Then DrawGroupByBox(g, New Rectangle(r.X, r.Y, r.Width, GroupH() + 8))
            Dim hr As Rectangle = HeaderRect()
            DrawHeader(g, hr, ContentX(), HeadW())
            Dim bottom As Integer = If(_hs.Visible, _hs.Top, r.Bottom - If(RecordNavigator, GroupH(), 0))
            _rowRects.Clear()
            _rectTop = _top
            DrawRows(g, _shown, _top, New Rectangle(r.X, hr.Bottom, hr.Width, bottom - hr.Bottom), ContentX(), HeadW(), True)
            If RecordNavigator Then DrawNavigator(g, New Rectangle(r.X, r.Bottom - GroupH(), r.Width, GroupH()))
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawGroupByBox(ByVal g As Graphics, ByVal r As Rectangle)
            g.FillRectangle(SystemBrushes.ControlDark, r)
            If RootTable.Groups.Count = 0 Then
                g.DrawString("Drag a column header here to group by that column.", Font, SystemBrushes.ControlLightLight, r, LeftFormat)
                Return
            End If
            Dim x As Integer = r.X + 4
            For Each gr As GridEXGroup In RootTable.Groups
                Dim t As String = If(gr.Column Is Nothing, "", gr.Column.Caption)
                Dim b As New Rectangle(x, r.Y + 4, CInt(g.MeasureString(t, Font).Width) + 12, r.Height - 8)
                g.FillRectangle(SystemBrushes.Control, b)
                g.DrawRectangle(SystemPens.ControlDarkDark, b)
                g.DrawString(t, Font, SystemBrushes.ControlText, New Rectangle(b.X + 6, b.Y, b.Width - 6, b.Height), LeftFormat)
                x = b.Right + 6
            Next
        End Sub

        Private Sub DrawHeader(ByVal g As Graphics, ByVal r As Rectangle, ByVal x As Integer, ByVal hw As Integer)
            Dim c1 As Color = If(VisualStyle = VisualStyle.Office2007, Color.FromArgb(227, 239, 255), Color.White)
            Dim c2 As Color = If(VisualStyle = VisualStyle.Office2007, Color.FromArgb(190, 215, 250), SystemColors.Control)
            Using br As New LinearGradientBrush(r, c1, c2, LinearGradientMode.Vertical)
                g.FillRectangle(br, r)
            End Using
            Dim st As GraphicsState = g.Save
            g.SetClip(Rectangle.FromLTRB(r.X + hw, r.Y, r.Right, r.Bottom))
            For Each c As GridEXColumn In VisibleColumns()
                Dim cr As New Rectangle(x, r.Y, c.Width, r.Height)
                g.DrawString(c.Caption, Font, SystemBrushes.ControlText, New Rectangle(cr.X + 3, cr.Y, cr.Width - 6, cr.Height), LeftFormat)
                g.DrawLine(SystemPens.ControlDark, cr.Right - 1, cr.Y + 2, cr.Right - 1, cr.Bottom - 3)
                x += c.Width
            Next
            g.Restore(st)
            g.DrawLine(SystemPens.ControlDark, r.X, r.Bottom - 1, r.Right, r.Bottom - 1)
        End Sub

        ''' <summary>Draws rows from first down while they fit; returns the position after the last drawn.</summary>
        Private Function DrawRows(ByVal g As Graphics, ByVal rows As List(Of GridEXRow), ByVal first As Integer, ByVal area As Rectangle, ByVal x0 As Integer, ByVal hw As Integer, ByVal screen As Boolean) As Integer
            Dim cols As List(Of GridEXColumn) = VisibleColumns()
            Dim st As GraphicsState = g.Save
            g.SetClip(area, CombineMode.Intersect)
            Dim y As Integer = area.Y
            Dim i As Integer = first
            Do While i < rows.Count AndAlso y < area.Bottom
                Dim rw As GridEXRow = rows(i)
                Dim h As Integer = If(rw.RowType = RowType.GroupRow, GroupH(), RowH())
                If Not screen AndAlso y + h > area.Bottom AndAlso y > area.Y Then Exit Do
                FormatRow(rw)
                Dim rr As New Rectangle(area.X, y, area.Width, h)
                If screen Then _rowRects.Add(rr)
                DrawRow(g, rw, rr, x0, hw, cols, screen AndAlso i = _row)
                y += h
                i += 1
            Loop
            g.Restore(st)
            Return i
        End Function

        Private Sub DrawRow(ByVal g As Graphics, ByVal rw As GridEXRow, ByVal rr As Rectangle, ByVal x0 As Integer, ByVal hw As Integer, ByVal cols As List(Of GridEXColumn), ByVal current As Boolean)
            Dim st As GraphicsState = g.Save
            g.SetClip(Rectangle.FromLTRB(rr.X + hw, rr.Y, rr.Right, rr.Bottom), CombineMode.Intersect)
            If rw.RowType = RowType.GroupRow Then
                Dim gx As Integer = x0 - (RootTable.Groups.Count - rw.Level) * Indent
                Dim back As Color = If(current, SystemColors.Highlight, If(GroupRowVisualStyle = GroupRowVisualStyle.Office2003, Color.FromArgb(221, 231, 245), SystemColors.Control))
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, Rectangle.FromLTRB(gx, rr.Y, rr.Right, rr.Bottom))
                End Using
                Dim bx As New Rectangle(gx + 3, rr.Y + (rr.Height - 9) \ 2, 8, 8)
                g.FillRectangle(Brushes.White, bx)
                g.DrawRectangle(SystemPens.ControlDarkDark, bx)
                g.DrawLine(Pens.Black, bx.X + 2, bx.Y + 4, bx.Right - 2, bx.Y + 4)
                If Not rw.Expanded Then g.DrawLine(Pens.Black, bx.X + 4, bx.Y + 2, bx.X + 4, bx.Bottom - 2)
                Dim tx As Integer = gx + Indent + 2
                Dim img As Image = Nothing
                For Each c As GridEXCell In rw.Cells
                    If img Is Nothing AndAlso c.Image IsNot Nothing Then img = c.Image
                Next
                If img IsNot Nothing Then tx += DrawImage(g, img, tx, rr) + 3
                Dim col As GridEXColumn = rw.Group.Column
                Dim t As String = If(col Is Nothing, "", col.Caption & ": " & rw.Cells(col.Index).Text) & If(GroupTotals = GroupTotals.AboveGroup, " (" & rw.Count & ")", "")
                Using b As New SolidBrush(If(current, SystemColors.HighlightText, ForeColor))
                    g.DrawString(t, Font, b, Rectangle.FromLTRB(tx, rr.Y, rr.Right, rr.Bottom), LeftFormat)
                End Using
                g.DrawLine(SystemPens.ControlDark, gx, rr.Bottom - 1, rr.Right, rr.Bottom - 1)
            Else
                Dim x As Integer = x0
                For Each c As GridEXColumn In cols
                    Dim cr As New Rectangle(x, rr.Y, c.Width, rr.Height)
                    If cr.Right > rr.X AndAlso cr.X < rr.Right Then DrawCell(g, rw.Cells(c.Index), cr, current)
                    x += c.Width
                Next
            End If
            g.Restore(st)
            If hw > 0 Then
                Dim hr As New Rectangle(rr.X, rr.Y, hw, rr.Height)
                g.FillRectangle(SystemBrushes.Control, hr)
                g.DrawLine(SystemPens.ControlDark, hr.X, hr.Bottom - 1, hr.Right - 1, hr.Bottom - 1)
                g.DrawLine(SystemPens.ControlDark, hr.Right - 1, hr.Y, hr.Right - 1, hr.Bottom)
                If current Then g.FillPolygon(SystemBrushes.ControlText, {New Point(hr.X + 6, hr.Y + hr.Height \ 2 - 4), New Point(hr.X + 10, hr.Y + hr.Height \ 2), New Point(hr.X + 6, hr.Y + hr.Height \ 2 + 4)})
            End If
        End Sub

        ''' <summary>Draws an image at x, centred in the row and no taller than it; returns the width used.</summary>
        Private Shared Function DrawImage(ByVal g As Graphics, ByVal img As Image, ByVal x As Integer, ByVal r As Rectangle) As Integer
            Dim h As Integer = Math.Min(img.Height, r.Height - 2)
            Dim w As Integer = If(img.Height = 0, 0, img.Width * h \ img.Height)
            g.DrawImage(img, x, r.Y + (r.Height - h) \ 2, w, h)
            Return w
        End Function

        Private Sub DrawCell(ByVal g As Graphics, ByVal cell As GridEXCell, ByVal cr As Rectangle, ByVal current As Boolean)
            Dim c As GridEXColumn = cell.Column
            Dim fore As Color = ForeColor
            If current Then
                g.FillRectangle(If(Focused, SystemBrushes.Highlight, SystemBrushes.Control), cr)
                If Focused Then fore = SystemColors.HighlightText
            ElseIf cell.FormatStyle IsNot Nothing AndAlso cell.FormatStyle.BackColor <> Color.Empty Then
                Using b As New SolidBrush(cell.FormatStyle.BackColor)
                    g.FillRectangle(b, cr)
                End Using
            End If
            g.DrawLine(SystemPens.ControlLight, cr.Right - 1, cr.Y, cr.Right - 1, cr.Bottom - 1)
            g.DrawLine(SystemPens.ControlLight, cr.X, cr.Bottom - 1, cr.Right - 1, cr.Bottom - 1)
            Dim v As Object = cell.Value
            If c.ColumnType = ColumnType.CheckBox Then
                Dim chk As Boolean = TypeOf v Is Boolean AndAlso CBool(v)
                ControlPaint.DrawCheckBox(g, cr.X + (cr.Width - 13) \ 2, cr.Y + (cr.Height - 13) \ 2, 13, 13, If(chk, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                Return
            End If
            Dim tx As Integer = cr.X + 2
            If c.ColumnType <> ColumnType.Text AndAlso cell.Image IsNot Nothing Then
                Dim iw As Integer = DrawImage(g, cell.Image, If(c.ColumnType = ColumnType.Image, cr.X + Math.Max(0, (cr.Width - cell.Image.Width) \ 2), tx), cr)
                tx += iw + 2
            End If
            If c.ColumnType = ColumnType.Image Then Return
            Dim numeric As Boolean = v IsNot Nothing AndAlso Type.GetTypeCode(v.GetType) >= TypeCode.SByte AndAlso Type.GetTypeCode(v.GetType) <= TypeCode.Decimal
            Using b As New SolidBrush(fore)
                g.DrawString(cell.Text, Font, b, Rectangle.FromLTRB(tx, cr.Y, cr.Right - 3, cr.Bottom), If(numeric, RightFormat, LeftFormat))
            End Using
        End Sub

        Private Sub DrawNavigator(ByVal g As Graphics, ByVal r As Rectangle)
            g.FillRectangle(SystemBrushes.Control, r)
            g.DrawLine(SystemPens.ControlDark, r.X, r.Y, r.Right, r.Y)
            _navPrev = New Rectangle(r.X + 4, r.Y + 2, r.Height - 4, r.Height - 4)
            Dim t As String = "Record " & (_row + 1) & " of " & _shown.Count
            Dim tw As Integer = CInt(g.MeasureString(t, Font).Width) + 8
            _navNext = New Rectangle(_navPrev.Right + tw, _navPrev.Y, _navPrev.Width, _navPrev.Height)
            ControlPaint.DrawScrollButton(g, _navPrev, ScrollButton.Left, ButtonState.Flat)
            ControlPaint.DrawScrollButton(g, _navNext, ScrollButton.Right, ButtonState.Flat)
            g.DrawString(t, Font, SystemBrushes.ControlText, New Rectangle(_navPrev.Right + 4, r.Y, tw, r.Height), LeftFormat)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnLostFocus(e)
        End Sub

        ''' <summary>Lays the rows from first onto a printed page; returns the position of the next row to print.</summary>
        Friend Function PrintPage(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal rows As List(Of GridEXRow), ByVal first As Integer) As Integer
            Dim hr As New Rectangle(bounds.X, bounds.Y, bounds.Width, Font.Height + 6)
            Dim x0 As Integer = bounds.X + RootTable.Groups.Count * Indent
            DrawHeader(g, hr, x0, 0)
            Dim n As Integer = DrawRows(g, rows, first, Rectangle.FromLTRB(bounds.X, hr.Bottom, bounds.Right, bounds.Bottom), x0, 0, False)
            Return If(n = first, rows.Count, n)
        End Function

        Friend Function PrintRows(ByVal collapsedToo As Boolean) As List(Of GridEXRow)
            EnsureRows()
            Return New List(Of GridEXRow)(If(collapsedToo, _all, _shown))
        End Function

#End Region

#Region " Mouse, keyboard and editing "

        ''' <summary>
        ''' A click on a column header only takes the focus in this stub, since RowAt finds no row
        ''' there. Janus GridEX sorts by the clicked column.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            EndEditor(True)
            EnsureRows()
            If RecordNavigator AndAlso _navPrev.Contains(e.Location) Then
                MoveTo(_row - 1, _col)
            ElseIf RecordNavigator AndAlso _navNext.Contains(e.Location) Then
                MoveTo(_row + 1, _col)
            Else
                Dim i As Integer = RowAt(e.Y)
                If i >= 0 AndAlso i < _shown.Count Then
                    Dim rw As GridEXRow = _shown(i)
                    Dim c As GridEXColumn = ColumnFromPoint(e.X, e.Y)
                    Dim wasCurrent As Boolean = i = _row AndAlso c IsNot Nothing AndAlso c.Index = _col
                    MoveTo(i, If(c Is Nothing, _col, c.Index))
                    If e.Button = MouseButtons.Left Then
                        If rw.RowType = RowType.GroupRow Then
                            Toggle(rw)
                        ElseIf c IsNot Nothing AndAlso (AutoEdit OrElse wasCurrent OrElse c.ColumnType = ColumnType.CheckBox) Then
                            BeginEdit()
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            _top = Math.Max(0, _top - Math.Sign(e.Delta) * 3)
            Invalidate()
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            EnsureRows()
            Dim cols As List(Of GridEXColumn) = VisibleColumns()
            Dim ci As Integer = cols.FindIndex(Function(c) c.Index = _col)
            Select Case e.KeyCode
                Case Keys.Up : MoveTo(_row - 1, _col)
                Case Keys.Down : MoveTo(_row + 1, _col)
                Case Keys.PageUp : MoveTo(_row - _vs.LargeChange, _col)
                Case Keys.PageDown : MoveTo(_row + _vs.LargeChange, _col)
                Case Keys.Home : MoveTo(0, _col)
                Case Keys.End : MoveTo(_shown.Count - 1, _col)
                Case Keys.Left : If ci > 0 Then MoveTo(_row, cols(ci - 1).Index)
                Case Keys.Right : If ci < cols.Count - 1 Then MoveTo(_row, cols(ci + 1).Index)
                Case Keys.C
                    Dim rw As GridEXRow = GetRow()
                    If e.Control AndAlso rw IsNot Nothing AndAlso rw.RowType = RowType.Record Then Clipboard.SetText(String.Join(vbTab, cols.Select(Function(c) rw.Cells(c.Index).Text)))
                Case Keys.Enter, Keys.F2, Keys.Space
                    Dim rw As GridEXRow = GetRow()
                    If rw IsNot Nothing AndAlso rw.RowType = RowType.GroupRow Then Toggle(rw) Else BeginEdit()
            End Select
            MyBase.OnKeyDown(e)
        End Sub

        Private Function DataType(ByVal c As GridEXColumn) As Type
            Return If(_view IsNot Nothing AndAlso _view.Table.Columns.Contains(c.Key), _view.Table.Columns(c.Key).DataType, GetType(String))
        End Function

        ''' <summary>Toggles a check box cell, or puts an editor over the current cell.</summary>
        Private Sub BeginEdit()
            Dim rw As GridEXRow = GetRow()
            Dim c As GridEXColumn = If(_col < RootTable.Columns.Count, RootTable.Columns(_col), Nothing)
            If rw Is Nothing OrElse rw.RowType <> RowType.Record OrElse c Is Nothing OrElse Not c.Visible OrElse AllowEdit = InheritableBoolean.False OrElse c.EditType = EditType.NoEdit Then Return
            Dim v As Object = rw.ValueOf(c)
            If c.ColumnType = ColumnType.CheckBox OrElse c.EditType = EditType.CheckBox Then
                Commit(rw, c, Not (TypeOf v Is Boolean AndAlso CBool(v)))
                Return
            End If
            Update()
            Dim k As Integer = _row - _rectTop
            If k < 0 OrElse k >= _rowRects.Count Then Return
            Dim x As Integer = ContentX()
            For Each vc As GridEXColumn In VisibleColumns()
                If vc Is c Then Exit For
                x += vc.Width
            Next
            Dim ed As Control
            If c.EditType = EditType.NumericUpDown Then
                ed = New NumericUpDown With {.Minimum = -1000000, .Maximum = 1000000, .DecimalPlaces = If(DataType(c) Is GetType(Double), 2, 0), .Value = If(IsNumeric(v), CDec(v), 0)}
            ElseIf c.EditType = EditType.Combo AndAlso DataType(c) Is GetType(Date) Then
                ed = New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Value = If(TypeOf v Is Date, CDate(v), Date.Today)}
            Else
                ed = New TextBox With {.Text = If(TypeOf v Is DBNull, "", Convert.ToString(v)), .MaxLength = If(c.MaxLength > 0, c.MaxLength, 32767)}
            End If
            ed.Font = Font
            ed.Bounds = New Rectangle(x, _rowRects(k).Y, c.Width, _rowRects(k).Height)
            ed.Tag = New Object() {rw, c}
            AddHandler ed.KeyDown, Sub(s, ke)
                                       If ke.KeyCode = Keys.Enter Then EndEditor(True)
                                       If ke.KeyCode = Keys.Escape Then EndEditor(False)
                                   End Sub
            AddHandler ed.Leave, Sub() EndEditor(True)
            _editor = ed
            Controls.Add(ed)
            ed.Focus()
        End Sub

        Private Sub EndEditor(ByVal commit As Boolean)
            Dim ed As Control = _editor
            If ed Is Nothing Then Return
            _editor = Nothing
            If commit Then
                Dim t As Object() = DirectCast(ed.Tag, Object())
                Dim v As Object = ed.Text
                If TypeOf ed Is NumericUpDown Then v = DirectCast(ed, NumericUpDown).Value
                If TypeOf ed Is DateTimePicker Then v = DirectCast(ed, DateTimePicker).Value.Date
                Me.Commit(DirectCast(t(0), GridEXRow), DirectCast(t(1), GridEXColumn), v)
            End If
            Controls.Remove(ed)
            ed.Dispose()
            Focus()
        End Sub

        ''' <summary>Raises UpdatingCell, then writes the value into the bound row unless cancelled.</summary>
        Private Sub Commit(ByVal rw As GridEXRow, ByVal c As GridEXColumn, ByVal value As Object)
            Try
                value = If(TypeOf value Is String AndAlso CStr(value) = "", DBNull.Value, Convert.ChangeType(value, DataType(c)))
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Return
            End Try
            Dim e As New UpdatingCellEventArgs(c, value)
            RaiseEvent UpdatingCell(Me, e)
            If e.Cancel Then Return
            rw.Drv(c.Key) = e.Value
            If UpdateMode = UpdateMode.CellUpdate Then rw.Drv.EndEdit() Else _pending = rw.Drv
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rebuild()
        End Sub

#End Region

    End Class

    ''' <summary>Prints the grid's header and rows, page after page.</summary>
    Public Class GridEXPrintDocument
        Inherits PrintDocument

        Private _rows As List(Of GridEXRow)
        Private _next As Integer

        Public Property GridEX As GridEX
        ''' <summary>Also print the rows of collapsed groups.</summary>
        Public Property PrintCollapsedRows As Boolean

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            _rows = GridEX.PrintRows(PrintCollapsedRows)
            _next = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            ' Mono places a printer's text in points whatever the page unit (a preview's in its pixels, as the page unit):
            ' a printed page is drawn in points, scaled to hundredths of an inch.
            If Not PrintController.IsPreview Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
            _next = GridEX.PrintPage(e.Graphics, e.MarginBounds, _rows, _next)
            e.HasMorePages = _next < _rows.Count
        End Sub

    End Class

End Namespace
