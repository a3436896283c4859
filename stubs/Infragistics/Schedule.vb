' Stand-in for the Infragistics Windows Forms libraries: a small working replacement on System.Windows.Forms.
' This file: the schedule. UltraCalendarInfo holds the appointments (filled from a bound table);
' the day, week and month views draw them per date and per owner; the print document prints a view page by page.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Windows.Forms
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinSchedule

    <Flags>
    Public Enum CalendarInfoCategories
        None = 0
        Appointments = 1
    End Enum

    Public Enum DayViewGroupingStyle
        DateWithinOwner
        OwnerWithinDate
    End Enum

    Public Enum OwnerDisplayStyle
        Merged
        Separate
    End Enum

    Public Enum OwnerNavigationStyle
        [Default]
        None
        Scrollbar
        NavigationButtons
        ScrollbarAndNavigationButtons
    End Enum

    Public Enum SchedulePrintStyle
        Daily
        Weekly
        Monthly
    End Enum

    Public Enum TimeDisplayStyleEnum
        None
        StartTime
        EndTime
        StartAndEndTime
    End Enum

    Public Enum ViewStyle
        [Default]
        Office2007
    End Enum

    Public Enum WeekendDisplayStyleEnum
        Full
        Compressed
    End Enum

    Public Class Appointment
        Friend Info As UltraCalendarInfo
        Private _subject As String = ""
        Private _selected As Boolean
        Private _app As AppearanceBase

        Public Property Description As String = ""
        Public Property StartDateTime As Date
        Public Property EndDateTime As Date
        Public Property AllDayEvent As Boolean
        Public Property OwnerKey As String = ""
        Public Property DataKey As Object
        Public Property Tag As Object

        Public Property Subject As String
            Get
                Return _subject
            End Get
            Set(value As String)
                _subject = If(value, "")
                If Info IsNot Nothing Then Info.OnChanged()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                _selected = value
                If Info IsNot Nothing Then Info.OnChanged()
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
    End Class

    Public Class Owner
        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property Visible As Boolean = True
    End Class

    Public Class OwnersCollection
        Inherits Collection(Of Owner)

        ''' <summary>Holds the appointments whose owner key matches no owner.</summary>
        Public ReadOnly Property UnassignedOwner As New Owner

        Public Overloads Function Add(key As String, name As String) As Owner
            Dim o As New Owner With {.Key = key, .Name = name}
            Add(o)
            Return o
        End Function
    End Class

    ''' <summary>Where the appointments come from: a table and the names of its columns.</summary>
    Public Class AppointmentsDataBinding
        Friend DataSource As Object
        Friend DataMember As String
        Friend Dirty As Boolean

        Public Property BindingContextControl As Control
        Public Property SubjectMember As String
        Public Property DescriptionMember As String
        Public Property StartDateTimeMember As String
        Public Property EndDateTimeMember As String
        Public Property OwnerKeyMember As String
        Public Property AllDayEventMember As String
        Public Property DataKeyMember As String

        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            Dirty = True
        End Sub

        Friend Function Table() As DataTable
            Dim ds As DataSet = TryCast(DataSource, DataSet)
            If ds Is Nothing Then Return TryCast(DataSource, DataTable)
            Return If(String.IsNullOrEmpty(DataMember), ds.Tables(0), ds.Tables(DataMember))
        End Function

        Friend Shared Function Field(row As DataRow, member As String) As Object
            If String.IsNullOrEmpty(member) OrElse Not row.Table.Columns.Contains(member) OrElse IsDBNull(row(member)) Then Return Nothing
            Return row(member)
        End Function
    End Class

    Public Class UltraCalendarInfo
        Inherits Component

        Private ReadOnly _appts As New Collection(Of Appointment)

        Friend Event Changed As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AppointmentActionsEnabled As Boolean = True
        Public ReadOnly Property Owners As New OwnersCollection
        Public ReadOnly Property DataBindingsForAppointments As New AppointmentsDataBinding

        ''' <summary>The appointments; after SetDataBinding they are read anew from the bound table.</summary>
        Public ReadOnly Property Appointments As Collection(Of Appointment)
            Get
                Dim b As AppointmentsDataBinding = DataBindingsForAppointments
                ' The table is read only once after each SetDataBinding. Rows added, edited or
                ' removed in the bound table later do not show until SetDataBinding is called
                ' again. In Infragistics, the binding follows changes to the data source.
                If b.Dirty Then
                    b.Dirty = False
                    _appts.Clear()
                    Dim t As DataTable = b.Table()
                    If t IsNot Nothing Then
                        For Each r As DataRow In t.Rows
                            Dim a As New Appointment With {
                                .Subject = CStr(If(AppointmentsDataBinding.Field(r, b.SubjectMember), "")),
                                .Description = CStr(If(AppointmentsDataBinding.Field(r, b.DescriptionMember), "")),
                                .StartDateTime = CDate(If(AppointmentsDataBinding.Field(r, b.StartDateTimeMember), Date.Today)),
                                .OwnerKey = CStr(If(AppointmentsDataBinding.Field(r, b.OwnerKeyMember), "")),
                                .AllDayEvent = CBool(If(AppointmentsDataBinding.Field(r, b.AllDayEventMember), False)),
                                .DataKey = AppointmentsDataBinding.Field(r, b.DataKeyMember)}
                            a.EndDateTime = CDate(If(AppointmentsDataBinding.Field(r, b.EndDateTimeMember), a.StartDateTime))
                            a.Info = Me
                            _appts.Add(a)
                        Next
                    End If
                    OnChanged()
                End If
                Return _appts
            End Get
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub SaveAsXml(fileName As String, categories As CalendarInfoCategories)
            Dim root As New XElement("CalendarInfo")
            If (categories And CalendarInfoCategories.Appointments) <> 0 Then
                root.Add(New XElement("Appointments", Appointments.Select(Function(a) New XElement("Appointment",
                    New XAttribute("Subject", a.Subject), New XAttribute("Description", a.Description),
                    New XAttribute("Start", a.StartDateTime), New XAttribute("End", a.EndDateTime),
                    New XAttribute("AllDay", a.AllDayEvent), New XAttribute("OwnerKey", a.OwnerKey)))))
            End If
            root.Save(fileName)
        End Sub
    End Class

    Public Class UltraCalendarLook
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ViewStyle As ViewStyle
    End Class

    ''' <summary>
    ''' Common part of the views: a grid of day cells per visible owner; each cell lists the
    ''' appointments of that date as boxes with image, time and subject. The mouse wheel moves the dates.
    ''' </summary>
    Public MustInherit Class UltraScheduleControlBase
        Inherits Control
        Implements ISupportInitialize

        Private _info As UltraCalendarInfo
        Private _day As Date
        Private ReadOnly _hits As New List(Of KeyValuePair(Of Rectangle, Appointment))

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Property CalendarLook As UltraCalendarLook
        Public Property BorderStyle As UIElementBorderStyle
        ''' <summary>
        ''' This property is stored but never read, so double-clicking opens no appointment dialog
        ''' in this stub, unlike Infragistics, where true makes the control show its appointment
        ''' dialog on a double-click.
        ''' </summary>
        Public Property AutoAppointmentDialog As Boolean = True
        Public Property TimeDisplayStyle As TimeDisplayStyleEnum = TimeDisplayStyleEnum.StartTime
        ''' <summary>
        ''' This property is never read, so owners are always drawn in side-by-side sections, even
        ''' when it is Merged. In Infragistics, Merged shows all owners' appointments together in
        ''' one set of columns.
        ''' </summary>
        Public Property OwnerDisplayStyle As OwnerDisplayStyle
        ''' <summary>
        ''' This property is never read, and the stub draws no owner scrollbar or navigation
        ''' buttons. Owners past MaximumOwnersInView are simply dropped when drawing, whereas in
        ''' Infragistics they can be scrolled into view.
        ''' </summary>
        Public Property OwnerNavigationStyle As OwnerNavigationStyle
        ''' <summary>At most this many owners side by side; 0 shows all.</summary>
        Public Property MaximumOwnersInView As Integer

        Public Property CalendarInfo As UltraCalendarInfo
            Get
                Return _info
            End Get
            Set(value As UltraCalendarInfo)
                If _info IsNot Nothing Then RemoveHandler _info.Changed, AddressOf InfoChanged
                _info = value
                If value IsNot Nothing Then AddHandler value.Changed, AddressOf InfoChanged
                Invalidate()
            End Set
        End Property

        Private Sub InfoChanged(sender As Object, e As EventArgs)
            Invalidate()
        End Sub

        Protected MustOverride ReadOnly Property Cols As Integer
        Protected MustOverride ReadOnly Property Rows As Integer

        ''' <summary>First date drawn for a page that shows d.</summary>
        Friend Overridable Function FirstDay(d As Date) As Date
            Return d.Date
        End Function

        ''' <summary>The date a printed page starts from, and the one of the next page.</summary>
        Friend Overridable Function PageStart(d As Date) As Date
            Return FirstDay(d)
        End Function

        Friend Overridable Function NextPage(d As Date) As Date
            Return PageStart(d).AddDays(Cols * Rows)
        End Function

        Protected Overridable Function Dimmed(d As Date, anchor As Date) As Boolean
            Return False
        End Function

        Protected Overridable Function DayText(d As Date) As String
            Return d.ToString("D")
        End Function

        Protected Overridable ReadOnly Property WeekColumn As Integer
            Get
                Return 0
            End Get
        End Property

        Protected Shared Function WeekStart(d As Date) As Date
            Dim f As DayOfWeek = CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
            Return d.Date.AddDays(-((7 + d.DayOfWeek - f) Mod 7))
        End Function

        Public Sub ScrollDayIntoView(d As Date)
            _day = d.Date
            Invalidate()
        End Sub

        ''' <summary>The date shown: the one scrolled into view, else the first appointment's, else today.</summary>
        Private Function ShownDay() As Date
            If _day <> Date.MinValue Then Return _day
            If _info IsNot Nothing AndAlso _info.Appointments.Count > 0 Then Return _info.Appointments.Min(Function(a) a.StartDateTime).Date
            Return Date.Today
        End Function

        Public Function GetAppointmentFromPoint(p As Point) As Appointment
            For Each kv As KeyValuePair(Of Rectangle, Appointment) In _hits
                If kv.Key.Contains(p) Then Return kv.Value
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            _day = ShownDay().AddDays(-Math.Sign(e.Delta) * If(Cols * Rows > 1, 7, 1))
            Invalidate()
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            _hits.Clear()
            Render(e.Graphics, New Rectangle(0, 0, Width - 1, Height - 1), ShownDay(), _info, _hits)
            If BorderStyle = UIElementBorderStyle.Solid Then e.Graphics.DrawRectangle(Pens.SteelBlue, 0, 0, Width - 1, Height - 1)
        End Sub

        ''' <summary>Draws the page showing anchor into bounds; hits (when given) receives each appointment's box.</summary>
        Friend Sub Render(g As Graphics, bounds As Rectangle, anchor As Date, info As UltraCalendarInfo, hits As List(Of KeyValuePair(Of Rectangle, Appointment)))
            g.FillRectangle(Brushes.White, bounds)
            If info Is Nothing OrElse bounds.Width < 10 OrElse bounds.Height < 10 Then Return
            Dim first As Date = FirstDay(anchor)
            Dim last As Date = first.AddDays(Cols * Rows)
            Dim appts As List(Of Appointment) = info.Appointments.Where(Function(a) a.StartDateTime < last AndAlso a.EndDateTime.Date >= first).OrderBy(Function(a) a.StartDateTime).ToList()
            Dim keys As New HashSet(Of String)(info.Owners.Select(Function(o) o.Key))
            Dim owners As New List(Of Owner)
            If info.Owners.UnassignedOwner.Visible Then owners.Add(info.Owners.UnassignedOwner)
            owners.AddRange(info.Owners.Where(Function(o) o.Visible))
            If MaximumOwnersInView > 0 AndAlso owners.Count > MaximumOwnersInView Then owners.RemoveRange(MaximumOwnersInView, owners.Count - MaximumOwnersInView)
            Dim fh As Integer = Font.Height + 4
            Using sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap},
                  head As New SolidBrush(Color.FromArgb(213, 228, 242)), grid As New Pen(Color.FromArgb(141, 174, 217))
                For o As Integer = 0 To owners.Count - 1
                    Dim own As Owner = owners(o)
                    Dim sw As Single = CSng(bounds.Width / owners.Count)
                    Dim sec As New Rectangle(bounds.X + CInt(o * sw), bounds.Y, CInt(sw), bounds.Height)
                    If own IsNot info.Owners.UnassignedOwner OrElse owners.Count > 1 Then
                        Dim hr As New Rectangle(sec.X, sec.Y, sec.Width, fh)
                        g.FillRectangle(Brushes.SteelBlue, hr)
                        g.DrawString(own.Name, Font, Brushes.White, hr, sf)
                        sec.Y += fh : sec.Height -= fh
                    End If
                    Dim mine As List(Of Appointment) = appts.Where(Function(a) If(own Is info.Owners.UnassignedOwner, Not keys.Contains(a.OwnerKey), a.OwnerKey = own.Key)).ToList()
                    Dim cw As Single = CSng((sec.Width - WeekColumn) / Cols), ch As Single = CSng(sec.Height / Rows)
                    For r As Integer = 0 To Rows - 1
                        For c As Integer = 0 To Cols - 1
                            Dim d As Date = first.AddDays(r * Cols + c)
                            Dim cell As New Rectangle(sec.X + WeekColumn + CInt(c * cw), sec.Y + CInt(r * ch), CInt(cw), CInt(ch))
                            If c = 0 AndAlso WeekColumn > 0 Then
                                Dim wk As Integer = CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstFourDayWeek, CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek)
                                g.FillRectangle(head, sec.X, cell.Y, WeekColumn, cell.Height)
                                g.DrawString(CStr(wk), Font, Brushes.Black, New RectangleF(sec.X, cell.Y, WeekColumn, fh), sf)
                            End If
                            g.FillRectangle(If(Dimmed(d, anchor), Brushes.WhiteSmoke, Brushes.White), cell)
                            g.FillRectangle(If(d = Date.Today, Brushes.Moccasin, head), cell.X, cell.Y, cell.Width, fh)
                            g.DrawString(DayText(d), Font, Brushes.Black, New RectangleF(cell.X + 2, cell.Y, cell.Width - 4, fh), sf)
                            g.DrawRectangle(grid, cell)
                            DrawAppointments(g, cell, fh, mine.Where(Function(a) a.StartDateTime.Date <= d AndAlso a.EndDateTime.Date >= d), sf, hits)
                        Next
                    Next
                Next
            End Using
        End Sub

        Private Sub DrawAppointments(g As Graphics, cell As Rectangle, fh As Integer, list As IEnumerable(Of Appointment), sf As StringFormat, hits As List(Of KeyValuePair(Of Rectangle, Appointment)))
            Dim rh As Integer = Math.Max(fh, 18)
            Dim y As Integer = cell.Y + fh + 1
            For Each a As Appointment In list
                If y + rh > cell.Bottom Then Exit For
                Dim ar As New Rectangle(cell.X + 2, y, cell.Width - 4, rh)
                Dim back As Color = If(a.Appearance.BackColor.IsEmpty, If(a.AllDayEvent, Color.FromArgb(234, 241, 250), Color.White), a.Appearance.BackColor)
                Using b As New SolidBrush(back), fore As New SolidBrush(If(a.Appearance.ForeColor.IsEmpty, Color.Black, a.Appearance.ForeColor)),
                      p As New Pen(If(a.Selected, Color.Black, Color.FromArgb(141, 174, 217)), If(a.Selected, 2, 1))
                    g.FillRectangle(b, ar)
                    g.DrawRectangle(p, ar)
                    Dim x As Integer = ar.X + 2
                    Dim img As Image = a.Appearance.GetImage(Nothing)
                    If img IsNot Nothing Then g.DrawImage(img, x, ar.Y + (rh - 16) \ 2, 16, 16) : x += 18
                    g.DrawString(TimeText(a) & a.Subject, Font, fore, New RectangleF(x, ar.Y, ar.Right - x, rh), sf)
                End Using
                If hits IsNot Nothing Then hits.Add(New KeyValuePair(Of Rectangle, Appointment)(ar, a))
                y += rh + 1
            Next
        End Sub

        Private Function TimeText(a As Appointment) As String
            If a.AllDayEvent Then Return ""
            Select Case TimeDisplayStyle
                Case TimeDisplayStyleEnum.StartTime : Return a.StartDateTime.ToShortTimeString() & " "
                Case TimeDisplayStyleEnum.EndTime : Return a.EndDateTime.ToShortTimeString() & " "
                Case TimeDisplayStyleEnum.StartAndEndTime : Return a.StartDateTime.ToShortTimeString() & "-" & a.EndDateTime.ToShortTimeString() & " "
            End Select
            Return ""
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>One day, the owners side by side.</summary>
    Public Class UltraDayView
        Inherits UltraScheduleControlBase

        ''' <summary>
        ''' Neither this property nor MinimumColumnWidth is read anywhere in this stub, so setting
        ''' them changes nothing.
        ''' </summary>
        Public Property GroupingStyle As DayViewGroupingStyle
        Public Property MinimumColumnWidth As Integer

        ''' <summary>
        ''' With one column and one row, the day view is a single cell listing the day's
        ''' appointments as boxes. It has no hourly time slots, unlike the Infragistics day view,
        ''' which places appointments on a time-slot grid.
        ''' </summary>
        Protected Overrides ReadOnly Property Cols As Integer
            Get
                Return 1
            End Get
        End Property

        Protected Overrides ReadOnly Property Rows As Integer
            Get
                Return 1
            End Get
        End Property
    End Class

    ''' <summary>One week, a band per day.</summary>
    Public Class UltraWeekView
        Inherits UltraScheduleControlBase

        Protected Overrides ReadOnly Property Cols As Integer
            Get
                Return 1
            End Get
        End Property

        Protected Overrides ReadOnly Property Rows As Integer
            Get
                Return 7
            End Get
        End Property

        Friend Overrides Function FirstDay(d As Date) As Date
            Return WeekStart(d)
        End Function

        Protected Overrides Function DayText(d As Date) As String
            Return d.ToString("dddd, MMMM d")
        End Function
    End Class

    ''' <summary>One month as six weeks of seven days; days of other months are greyed.</summary>
    Public Class UltraMonthViewSingle
        Inherits UltraScheduleControlBase

        Public Property WeekNumbersVisible As Boolean
        ''' <summary>
        ''' This property is never read, so Saturday and Sunday always get full columns of their
        ''' own. In Infragistics, Compressed makes the two weekend days share one column.
        ''' </summary>
        Public Property WeekendDisplayStyle As WeekendDisplayStyleEnum

        Protected Overrides ReadOnly Property Cols As Integer
            Get
                Return 7
            End Get
        End Property

        Protected Overrides ReadOnly Property Rows As Integer
            Get
                Return 6
            End Get
        End Property

        Protected Overrides ReadOnly Property WeekColumn As Integer
            Get
                Return If(WeekNumbersVisible, 22, 0)
            End Get
        End Property

        Friend Overrides Function FirstDay(d As Date) As Date
            Return WeekStart(New Date(d.Year, d.Month, 1))
        End Function

        Friend Overrides Function PageStart(d As Date) As Date
            Return New Date(d.Year, d.Month, 1)
        End Function

        Friend Overrides Function NextPage(d As Date) As Date
            Return PageStart(d).AddMonths(1)
        End Function

        Protected Overrides Function Dimmed(d As Date, anchor As Date) As Boolean
            Return d.Month <> anchor.Month
        End Function

        Protected Overrides Function DayText(d As Date) As String
            Return If(d.Day = 1, d.ToString("MMM d"), CStr(d.Day))
        End Function
    End Class

    ''' <summary>Header or footer of a printed page.</summary>
    Public Class PageSection
        Private _app As AppearanceBase

        Public Property TextLeft As String = ""
        Public Property TextRight As String = ""
        Public ReadOnly Property Margins As New Margins(0, 0, 0, 0)

        Public Property Appearance As AppearanceBase
            Get
                If _app Is Nothing Then _app = New Appearance
                Return _app
            End Get
            Set(value As AppearanceBase)
                _app = value
            End Set
        End Property

        ''' <summary>Draws the texts at y and returns the height used, margins included.</summary>
        Friend Function Draw(g As Graphics, baseFont As Font, left As Integer, right As Integer, y As Integer) As Integer
            Dim f As Font = Appearance.FontData.Apply(baseFont)
            Dim h As Integer = CInt(f.GetHeight(g)) + Margins.Top + Margins.Bottom
            Using sf As New StringFormat With {.Alignment = StringAlignment.Far}
                g.DrawString(TextLeft, f, Brushes.Black, left, y + Margins.Top)
                g.DrawString(TextRight, f, Brushes.Black, New RectangleF(left, y + Margins.Top, right - left, h), sf)
            End Using
            If f IsNot baseFont Then f.Dispose()
            Return h
        End Function
    End Class

    ''' <summary>Prints the appointments' date range with the view of PrintStyle, one day, week or month a page.</summary>
    Public Class UltraSchedulePrintDocument
        Inherits PrintDocument

        Private _cur As Date
        Private _end As Date
        Private _view As UltraScheduleControlBase

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property CalendarInfo As UltraCalendarInfo
        Public Property CalendarLook As UltraCalendarLook
        Public Property PrintStyle As SchedulePrintStyle
        Public Property TemplateDayView As UltraDayView
        Public Property TemplateWeekView As UltraWeekView
        Public Property TemplateMonthViewSingle As UltraMonthViewSingle
        Public ReadOnly Property Header As New PageSection
        Public ReadOnly Property Footer As New PageSection

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            Select Case PrintStyle
                Case SchedulePrintStyle.Daily : _view = If(TemplateDayView, New UltraDayView)
                Case SchedulePrintStyle.Weekly : _view = If(TemplateWeekView, New UltraWeekView)
                Case Else : _view = If(TemplateMonthViewSingle, New UltraMonthViewSingle)
            End Select
            _cur = Date.Today
            _end = Date.Today
            If CalendarInfo IsNot Nothing AndAlso CalendarInfo.Appointments.Count > 0 Then
                _cur = CalendarInfo.Appointments.Min(Function(a) a.StartDateTime).Date
                _end = CalendarInfo.Appointments.Max(Function(a) a.EndDateTime).Date
            End If
            _cur = _view.PageStart(_cur)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim m As Rectangle = e.MarginBounds
            Dim top As Integer = m.Top + Header.Draw(e.Graphics, _view.Font, m.Left, m.Right, m.Top)
            Dim fh As Integer = CInt(_view.Font.GetHeight(e.Graphics)) + Footer.Margins.Top + Footer.Margins.Bottom
            Footer.Draw(e.Graphics, _view.Font, m.Left, m.Right, m.Bottom - fh)
            _view.Render(e.Graphics, New Rectangle(m.Left, top, m.Width, m.Bottom - fh - top), _cur, CalendarInfo, Nothing)
            _cur = _view.NextPage(_cur)
            e.HasMorePages = _cur <= _end
        End Sub
    End Class

End Namespace
