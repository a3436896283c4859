' Builds a calendar document that turns biorhythm cycle values, optional moon phases and optional
' activities for each selected profile into appointments shown in a day, week or month schedule
' view. BindData rebuilds everything in one pass. It picks the visible view, detaches it from UCI
' and rebuilds the owners. It then fills a DataTable and the parallel _dis list, binds the table,
' formats the appointments and reattaches the view. Each appointment's DataKey is an index into
' _dis, which is how formatting, clicks and right-click lookups map an appointment back to its
' Item. Handlers added in the constructor are detached again by RemoveHandlers.
Option Explicit On

Imports Infragistics.Win.UltraWinSchedule

Namespace Documents
Friend Class DocumentCalendar
    Inherits Document

    ''' <summary>
    ''' The one view control that SetupCalendarView last made visible. BindData detaches and
    ''' reattaches UCI through it, so it must be set before BindData touches CalendarInfo.
    ''' </summary>
    Private _calendar As UltraScheduleControlBase

    ''' <summary>
    ''' Items in the same order as the table rows. Each row's ItemIndex, and therefore each
    ''' appointment's DataKey, is a position in this list. BindData clears and refills it.
    ''' </summary>
    Private _dis As List(Of Item) = New List(Of Item)
    ''' <summary>
    ''' Control-relative point of the last right-click that landed on an appointment.
    ''' </summary>
    Private _rlocation As Drawing.Point
    ''' <summary>
    ''' Appointment under the last right-click. GetItem reads it, so it is only meaningful after a
    ''' right-click that hit an appointment.
    ''' </summary>
    Private _aap As Appointment
    ''' <summary>
    ''' Configured once in the constructor and reused by every Save call.
    ''' </summary>
    Private _sfd As Vista.SaveFileDialog = New Vista.SaveFileDialog()

#Region " Initialization "
    Friend Sub New(ByVal aSharedInfo As SharedInfo)
        MyBase.New(aSharedInfo)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With _sfd
            .DefaultExt = "xml"
            .Title = "Save Calendar"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            .Filter = c_sfXMLLocalization         'XML Document (*.xml)|*.xml
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With

        ' All three view controls are styled up front because SetupCalendarView can switch to any
        ' of them later.
        DayCalendar.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        WeekCalendar.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        MonthCalendar.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid

        ' Bind the data
        BindData()

        ' A data change triggers a full rebuild. Presentation and value-presentation changes only
        ' reformat the existing appointments. A view-type change only re-runs SetupCalendarView.
        AddHandler DataChanged, AddressOf BindData
        AddHandler PresentationChanged, AddressOf FormatCalendar
        AddHandler CalendarViewTypeChanged, AddressOf SetupCalendarView
        AddHandler ValuePresentationChanged, AddressOf Me.FormatCalendar
    End Sub
#End Region

#Region " Document "
    Friend Overrides Sub Save()
        ' Only a file whose extension lowercases to ".xml" is written, so "Plan.XML" is saved. Any
        ' other extension closes the dialog without writing anything. Only the appointments
        ' category is saved.
        Dim result As DialogResult = _sfd.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            Dim extension As String = IO.Path.GetExtension(_sfd.FileName).ToLower

            Select Case extension
                Case ".xml"
                    Me.UCI.SaveAsXml(_sfd.FileName, CalendarInfoCategories.Appointments)
            End Select
        End If
    End Sub
    Friend Overrides Sub Copy()
        ' CanCopy reports True, so the copy command stays enabled and reaches this notice instead
        ' of copying anything.
        SharedGUI.ShowMessage(Application.ProductName, _
                              "Calendar copying is not supported yet.", _
                              Main.MessageBoxExButtons.Ok, _
                              Main.MessageBoxExIcon.Information, _
                              False, _
                              My.Forms.fMain)
    End Sub
    Friend Overrides Function CanPrintPreview() As Boolean
        Return True
    End Function
    Friend Overrides Function CanSave() As Boolean
        Return True
    End Function
    Friend Overrides Function CanCopy() As Boolean
        Return True
    End Function
    Friend Overrides Function CanPrint() As Boolean
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Must mirror the constructor's AddHandler calls one for one, and it also detaches the base
    ''' class handlers.
    ''' </summary>
    Public Sub RemoveHandlers()
        RemoveHandler DataChanged, AddressOf BindData
        RemoveHandler PresentationChanged, AddressOf FormatCalendar
        RemoveHandler CalendarViewTypeChanged, AddressOf SetupCalendarView
        RemoveHandler ValuePresentationChanged, AddressOf Me.FormatCalendar

        RemoveBaseHandlers()
    End Sub

    Public ReadOnly Property PrintDocument() As Drawing.Printing.PrintDocument
        Get
            ' The print style follows the current view. USPD is reconfigured on every read, so it
            ' reflects the presentation at the moment of printing. A view value matching no case
            ' leaves the previous style in place.
            Select Case Me.SharedInfo.Presentation.CalendarView
                Case Main.CalendarViewType.DayView
                    USPD.PrintStyle = SchedulePrintStyle.Daily
                Case Main.CalendarViewType.WeekView
                    USPD.PrintStyle = SchedulePrintStyle.Weekly
                Case Main.CalendarViewType.MonthView
                    USPD.PrintStyle = SchedulePrintStyle.Monthly
            End Select

            USPD.DocumentName = "Biorhythms Calendar for " & MiscFunctions.ProfilesNamesToString(Me.SharedInfo.Series.ProfilesKeys)
            USPD.Footer.TextLeft = Format(Now, Main.vo_DateFormatLong)
            USPD.Footer.TextRight = Main.c_GeneratedBy
            ' The header repeats the profile names and adds the shared date range, formatted with
            ' the long date format. The footer carries the print time.
            USPD.Header.TextLeft = "Biorhythms Calendar for " & _
                                   MiscFunctions.ProfilesNamesToString(Me.SharedInfo.Series.ProfilesKeys) & _
                                   " for " & _
                                   Format(Me.SharedInfo.DateRange.StartDate, Main.vo_DateFormatLong) & _
                                   " - " & Format(Me.SharedInfo.DateRange.EndDate, Main.vo_DateFormatLong)
            With USPD.Header.Appearance
                .FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                .FontData.SizeInPoints = 12.0F
            End With
            USPD.Header.Margins.Bottom = 7
            Return USPD
        End Get
    End Property
    Public ReadOnly Property DocType() As Bio.DocType
        Get
            Return Bio.DocType.Calendar
        End Get
    End Property

    ''' <summary>
    ''' Re-applies the value presentation to every bound appointment without rebinding. It looks up
    ''' each appointment's Item through DataKey and decides per item type. Activity appointments are
    ''' left as bound.
    ''' </summary>
    Private Sub FormatCalendar()
        MonthCalendar.WeekNumbersVisible = Me.SharedInfo.Presentation.WeekNumbers

        Dim size As New Drawing.Size

        ' Every view currently uses a 16×16 image, so the branch only sets the size passed to the
        ' image sets.
        Select Case Me.SharedInfo.Presentation.CalendarView
            Case Main.CalendarViewType.DayView
                size = New Drawing.Size(16, 16)
            Case Main.CalendarViewType.WeekView
                size = New Drawing.Size(16, 16)
            Case Main.CalendarViewType.MonthView
                size = New Drawing.Size(16, 16)
        End Select

        For i As Integer = 0 To UCI.Appointments.Count - 1
            With UCI.Appointments(i)
                Select Case _dis(CInt(.DataKey)).Type
                    Case Item.DocumentItemType.Cycle
                        ' The bound subject is cached in Tag the first time through. ImageOnly
                        ' blanks the Subject, and this cache lets a later switch to TextAndImage
                        ' or TextOnly restore the text, such as "Abc: 0.57".
                        If .Tag Is Nothing Then .Tag = .Subject
                        Select Case Me.SharedInfo.Presentation.ValuePresentation
                            Case Main.ValuePresentationType.ImageOnly
                                ' The image is chosen from the selected image set using the
                                ' cycle's stored value, not the rounded subject text.
                                .Appearance.Image = Main.vImageSets(Me.SharedInfo.Presentation.ImageIndex) _
                                                    .Image(_dis(CInt(.DataKey)).Value, _
                                                           size)
                                .Subject = ""
                            Case Main.ValuePresentationType.TextAndImage
                                .Appearance.Image = Main.vImageSets(Me.SharedInfo.Presentation.ImageIndex) _
                                                    .Image(_dis(CInt(.DataKey)).Value, _
                                                           size)
                                .Subject = CStr(.Tag)
                            Case Main.ValuePresentationType.TextOnly
                                .Appearance.Image = Nothing
                                .Subject = CStr(.Tag)
                        End Select
                    Case Item.DocumentItemType.Activity
                    Case Item.DocumentItemType.Moon
                        .Appearance.Image = MiscFunctions.GetIcon(Application.StartupPath & _
                                                                  "\Graphics\Moon\ui\photo\" & CStr(_dis(CInt(.DataKey)).MoonInfo.ImageIndex) & ".ico", _
                                                                  New Drawing.Size(16, 16))
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' Hides and undocks all three views first, so only the selected one ends up visible and
    ''' filling the document. _calendar is then pointed at it.
    ''' </summary>
    Private Sub SetupCalendarView()
        DayCalendar.Visible = False
        WeekCalendar.Visible = False
        MonthCalendar.Visible = False

        DayCalendar.Dock = DockStyle.None
        WeekCalendar.Dock = DockStyle.None
        MonthCalendar.Dock = DockStyle.None

        Select Case Me.SharedInfo.Presentation.CalendarView
            Case Main.CalendarViewType.DayView
                With DayCalendar
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .GroupingStyle = DayViewGroupingStyle.OwnerWithinDate
                    .MinimumColumnWidth = 150
                End With
                _calendar = DayCalendar
            Case Main.CalendarViewType.WeekView
                With WeekCalendar
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .OwnerDisplayStyle = OwnerDisplayStyle.Separate
                    ' Week and month views show owners separately, at most three side by side, and
                    ' open scrolled to the start of the shared date range.
                    .OwnerNavigationStyle = CType(4, OwnerNavigationStyle)
                    .MaximumOwnersInView = 3
                    .TimeDisplayStyle = TimeDisplayStyleEnum.EndTime
                    .ScrollDayIntoView(Me.SharedInfo.DateRange.StartDate)
                End With
                _calendar = WeekCalendar
            Case Main.CalendarViewType.MonthView
                With MonthCalendar
                    .Visible = True
                    .Dock = DockStyle.Fill
                    .OwnerDisplayStyle = OwnerDisplayStyle.Separate
                    .OwnerNavigationStyle = CType(4, OwnerNavigationStyle)
                    .MaximumOwnersInView = 3
                    .TimeDisplayStyle = TimeDisplayStyleEnum.StartAndEndTime
                    .ScrollDayIntoView(Me.SharedInfo.DateRange.StartDate)
                End With
                _calendar = MonthCalendar
        End Select
    End Sub

    ''' <summary>
    ''' Each owner key is "p" followed by the profile key, the same text BindData writes into the
    ''' ProfileIndex column, so every appointment lands under its profile. The unassigned owner is
    ''' hidden, and owners are cleared first so a rebuild leaves no duplicates.
    ''' </summary>
    Private Sub SetupProfiles()
        UCI.Owners.UnassignedOwner.Visible = False
        UCI.Owners.Clear()

        Dim pi As Integer
        For pi = 1 To Me.SharedInfo.Series.ProfilesCount
            UCI.Owners.Add("p" & CStr(Me.SharedInfo.Series.ProfilesKeys(pi - 1)), vProfiles(Me.SharedInfo.Series.ProfilesKeys(pi - 1)).FullName)
        Next
    End Sub
    Friend Sub BindData()
        _dis.Clear()

        SetupCalendarView()

        ' UCI stays detached from the view while the owners and bindings are rebuilt. It is
        ' reattached only at the end, after FormatCalendar.
        _calendar.CalendarInfo = Nothing

        SetupProfiles()

        Dim j As Integer = 1
        Dim pro As String = ""
        Dim ser As String = ""
        ' Number of decimal places used when rounding cycle values into subjects. For example,
        ' with 2 places, 0.5678 becomes 0.57.
        Dim offset As Integer = My.Settings.ViewsValueDecimalPlaces

        Dim c As Integer
        Dim p As Integer
        Dim r As Integer
        Dim row As DataRow
        Dim dt As DataTable = New DataTable("Data")
        Dim drow As DataRow
        Dim idi As Item

        'Specify the columns
        With dt
            ' Rows below are filled by column index, so this order is relied on: 0 Subject, 1
            ' Description, 2 StartDate, 3 EndDate, 4 ProfileIndex, 5 AllDay, 6 ItemIndex.
            .Columns.Add("Subject", GetType(String))
            .Columns.Add("Description", GetType(String))
            .Columns.Add("StartDate", GetType(Date))
            .Columns.Add("EndDate", GetType(Date))
            .Columns.Add("ProfileIndex", GetType(String))
            .Columns.Add("AllDay", GetType(Boolean))
            .Columns.Add("ItemIndex", GetType(Integer))
        End With

        'Add all cycles data
        For Each row In Me.SharedInfo.Data.CyclesData.Rows
            'Loop for the number of profiles for each date selected
            For p = 1 To Me.SharedInfo.Series.ProfilesCount
                'Loop for the number of cycles selected
                For c = 1 To Me.SharedInfo.Series.CyclesCount
                    drow = dt.NewRow
                    ' Column 0 of a cycles row is the date, and the value columns are grouped by
                    ' profile, then by cycle. For example, with 3 cycles, profile 2 and cycle 1, j
                    ' = 3 × 1 + 1 = 4.
                    j = (Me.SharedInfo.Series.CyclesCount * (p - 1)) + c
                    ' A cycle value becomes a zero-length, non-all-day appointment on its row's
                    ' date.
                    drow.Item(2) = row.Item(0)
                    drow.Item(3) = row.Item(0)

                    Select Case Me.SharedInfo.Presentation.CalendarView
                        Case Main.CalendarViewType.DayView, Main.CalendarViewType.WeekView
                            drow.Item(0) = CStr(Me.SharedInfo.Series(c - 1).Cycle.Name & ": ") & _
                                Math.Round(row.Item(j), offset)
                        Case Main.CalendarViewType.MonthView
                            ' Month view keeps only the first three characters of the cycle name
                            ' to fit the narrow day cells.
                            drow.Item(0) = CStr(Strings.Left(Me.SharedInfo.Series(c - 1).Cycle.Name, 3) & ": ") & _
                                Math.Round(row.Item(j), offset)
                    End Select

                    ' The bound description passes the profile key, while the Item's own
                    ' description below passes -1 instead.
                    drow.Item(1) = Bio.Core.GetCycleText(Me.SharedInfo.Series(c - 1).Cycle, _
                                                          row.Item(j), _
                                                          Me.SharedInfo.Series.ProfilesKeys(p - 1))

                    drow.Item(4) = "p" & CStr(Me.SharedInfo.Series.ProfilesKeys(p - 1))
                    drow.Item(5) = False

                    idi = New Item
                    With idi
                        .Type = Item.DocumentItemType.Cycle
                        .Cycle = Me.SharedInfo.Series(c - 1).Cycle
                        .StartDate = CDate(row.Item(0))
                        .EndDate = CDate(row.Item(0))
                        .SerieIndex = c - 1
                        .Value = CDbl(row.Item(j))
                        .Profile = vProfiles(Me.SharedInfo.Series.ProfilesKeys(p - 1))
                        .Description = Bio.Core.GetCycleText(Me.SharedInfo.Series(.SerieIndex).Cycle, .Value, -1)
                    End With
                    _dis.Add(idi)
                    ' The position just added to _dis is stored as the row's key, keeping the
                    ' table and list aligned.
                    drow.Item(6) = _dis.Count - 1

                    dt.Rows.Add(drow)
                Next
            Next
        Next

        'Add all moon data
        If Me.SharedInfo.Presentation.MoonData = True Then
            For p = 1 To Me.SharedInfo.Series.ProfilesCount
                Dim moon As Bio.MoonInfo
                Dim mdate As Date

                ' One all-day moon row is added per whole day in the range, and each profile gets
                ' its own copy so it shows under every owner. A range of 7.5 days floors to 7, so
                ' r runs from 0 to 6.
                For r = 0 To Math.Floor(Me.SharedInfo.DateRange.Length.TotalDays) - 1
                    mdate = DateAdd(DateInterval.Day, r, Me.SharedInfo.DateRange.StartDate)
                    moon = Bio.Core.GetMoonInfo(mdate)

                    drow = dt.NewRow

                    drow.Item(4) = "p" & CStr(Me.SharedInfo.Series.ProfilesKeys(p - 1))
                    drow.Item(0) = moon.Phase.Name
                    drow.Item(1) = moon.Phase.Description
                    drow.Item(2) = mdate
                    drow.Item(3) = mdate
                    drow.Item(5) = True

                    idi = New Item
                    With idi
                        .Type = Item.DocumentItemType.Moon
                        .StartDate = CDate(drow.Item(2))
                        .EndDate = CDate(drow.Item(3))
                        ' Moon and activity items have no series, which SerieIndex -1 marks.
                        .SerieIndex = -1
                        .Value = -101.0F
                        .MoonInfo = moon
                        .Profile = vProfiles(Me.SharedInfo.Series.ProfilesKeys(p - 1))
                        .Description = moon.Phase.Description
                    End With
                    _dis.Add(idi)
                    drow.Item(6) = _dis.Count - 1

                    dt.Rows.Add(drow)
                Next
            Next
        End If

        'Add all activities data
        If Me.SharedInfo.Presentation.ActivitiesData = True Then
            ' One activities table is built per profile. The date range comes from that profile's
            ' first series, at index (p − 1) × CyclesCount, so profile 2 with 3 cycles uses series
            ' 3.
            Dim actdte(Me.SharedInfo.Series.ProfilesCount - 1) As DataTable

            For p = 1 To Me.SharedInfo.Series.ProfilesCount
                actdte(p - 1) = Bio.Core.BuildActivitiesDataForRange(vProfiles(Me.SharedInfo.Series.ProfilesKeys(p - 1)), _
                                                                     Me.SharedInfo.Series(((p - 1) * Me.SharedInfo.Series.CyclesCount)).DateRange, _
                                                                     New TimeSpan(1, 0, 0, 0), _
                                                                     Me.SharedInfo.ActivitiesKeys, _
                                                                     Me.SharedInfo.Data.ActivitiesData)
            Next
            For p = 1 To Me.SharedInfo.Series.ProfilesCount
                For r = 0 To actdte(p - 1).Rows.Count - 1
                    drow = dt.NewRow

                    drow.Item(4) = "p" & CStr(Me.SharedInfo.Series.ProfilesKeys(p - 1))
                    drow.Item(0) = actdte(p - 1).Rows(r).Item("Activity")
                    drow.Item(2) = actdte(p - 1).Rows(r).Item("StartDate")
                    drow.Item(3) = actdte(p - 1).Rows(r).Item("EndDate")
                    drow.Item(5) = True

                    idi = New Item
                    With idi
                        .Type = Item.DocumentItemType.Activity
                        .Activity = vActivities.GetByDBID(CLng(actdte(p - 1).Rows(r).Item("ActivityID")))
                        .StartDate = CDate(drow.Item(2))
                        .EndDate = CDate(drow.Item(3))
                        .SerieIndex = -1
                        .Value = -101.0F
                        .Profile = vProfiles(Me.SharedInfo.Series.ProfilesKeys(p - 1))
                        ' The description is built from the finished Item and then copied into the
                        ' row, so the appointment and the Item show the same text.
                        .Description = Bio.Core.GetActivityText(idi.Activity, idi.Profile, New Bio.DateRange(idi.StartDate, idi.EndDate))
                    End With
                    drow.Item(1) = idi.Description
                    _dis.Add(idi)
                    drow.Item(6) = _dis.Count - 1

                    dt.Rows.Add(drow)
                Next
            Next
        End If

        'Create and assign datasource
        Dim ds As DataSet = New DataSet
        ds.Tables.Add(dt)

        ' Maps the table columns onto the appointment fields. DataKeyMember ties each appointment
        ' back to its _dis index, and OwnerKeyMember matches the "p" owner keys.
        With UCI.DataBindingsForAppointments
            .SetDataBinding(ds, "Data")
            .BindingContextControl = Me
            .DescriptionMember = "Description"
            .SubjectMember = "Subject"
            .StartDateTimeMember = "StartDate"
            .EndDateTimeMember = "EndDate"
            .OwnerKeyMember = "ProfileIndex"
            .AllDayEventMember = "AllDay"
            .DataKeyMember = "ItemIndex"
        End With

        ' FormatCalendar walks the appointments produced by this binding, so it has to run after
        ' SetupDataBinding and before the view is reattached.
        FormatCalendar()

        _calendar.CalendarInfo = UCI
    End Sub

    Private Sub Calendar_MouseDown(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles DayCalendar.MouseDown, _
                                           WeekCalendar.MouseDown, _
                                           MonthCalendar.MouseDown
        ' Any exception in the lookup or the event handlers is discarded, so a click never escapes
        ' this handler.
        Try
            Dim loc As Drawing.Point
            Dim i As Integer

            ' On a right-click over an appointment, every other appointment is deselected and that
            ' one selected. ItemRightClick is then raised with the click point converted to screen
            ' coordinates.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                _aap = Nothing
                Select Case Me.SharedInfo.Presentation.CalendarView
                    Case Main.CalendarViewType.DayView
                        _aap = DayCalendar.GetAppointmentFromPoint(e.Location)
                        loc = DayCalendar.PointToScreen(e.Location)
                    Case Main.CalendarViewType.WeekView
                        _aap = WeekCalendar.GetAppointmentFromPoint(e.Location)
                        loc = WeekCalendar.PointToScreen(e.Location)
                    Case Main.CalendarViewType.MonthView
                        _aap = MonthCalendar.GetAppointmentFromPoint(e.Location)
                        loc = MonthCalendar.PointToScreen(e.Location)
                End Select

                If Not _aap Is Nothing Then
                    For i = 0 To UCI.Appointments.Count - 1
                        UCI.Appointments(i).Selected = False
                    Next
                    _aap.Selected = True

                    _rlocation = e.Location

                    RaiseEvent ItemRightClick(GetItem(), loc)
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                ' On a left-click over an appointment, the document's active item is set to that
                ' item's start date and profile ID.
                Dim highap As Appointment
                Select Case Me.SharedInfo.Presentation.CalendarView
                    Case Main.CalendarViewType.DayView
                        highap = DayCalendar.GetAppointmentFromPoint(e.Location)
                    Case Main.CalendarViewType.WeekView
                        highap = WeekCalendar.GetAppointmentFromPoint(e.Location)
                    Case Main.CalendarViewType.MonthView
                        highap = MonthCalendar.GetAppointmentFromPoint(e.Location)
                End Select

                If Not highap Is Nothing Then
                    Me.SetActiveItem(_dis(CInt(highap.DataKey)).StartDate, CInt(_dis(CInt(highap.DataKey)).Profile.ID))
                End If
            End If
        Catch
        End Try
    End Sub

#Region " Item Right Click "
    ''' <summary>
    ''' aLocation is in screen coordinates, taken from PointToScreen on the view that was clicked.
    ''' </summary>
    Friend Event ItemRightClick(ByVal aItem As Item, ByVal aLocation As Drawing.Point)

    ''' <summary>
    ''' Resolves _aap through its DataKey into _dis. It is only called after a right-click has set
    ''' _aap to a non-null appointment.
    ''' </summary>
    Private Function GetItem() As Item
        Return _dis(CInt(_aap.DataKey))
    End Function
#End Region
End Class
End Namespace
