Imports System.Reflection
Imports Xunit
Imports DevComponents.DotNetBar
Imports Valmelor
Imports Valmelor.Bio
Imports Valmelor.Documents

''' <summary>The Navigation tab, through the main window's own handlers on its loaded document.</summary>
<Collection("Program")>
Public Class NavigationTests
    Private Shared ReadOnly Opt As Valmelor.Settings = Valmelor.Settings.Default

    ''' <summary>
    ''' Turns a count of days into a TimeSpan, so D(30) is thirty days and D(1) is one day.
    ''' Fractional counts such as D(0.5) are allowed.
    ''' </summary>
    Private Shared Function D(ByVal n As Double) As TimeSpan
        Return TimeSpan.FromDays(n)
    End Function

    ''' <summary>
    ''' Read anew on every access from the project's form collection, so each test acts on the same
    ''' main window and on whatever document is active in it.
    ''' </summary>
    Private ReadOnly Property Main As Valmelor.fMain
        Get
            Return Valmelor.My.MyProject.Forms.fMain
        End Get
    End Property

    ''' <summary>
    ''' Also read anew on each access, so an assertion always sees the range and interval of the
    ''' document that is active at that moment.
    ''' </summary>
    Private ReadOnly Property Info As SharedInfo
        Get
            Return Main.ActiveDocument.SharedInfo
        End Get
    End Property

    ''' <summary>A main-window handler as a click or a popup of sender.</summary>
    Private Sub Click(ByVal handler As String, Optional ByVal sender As Object = Nothing)
        ' Sends EventArgs.Empty, and sender defaults to Nothing. Tests pass the pressed button or
        ' menu item as sender where one handler serves several buttons, as with NavStepClick.
        Run(Main, handler, sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Passes a fresh PopupOpenEventArgs with the button as sender. The tests call this before they
    ''' read a menu's SubItems, because the sub-items are counted and clicked only after the popup.
    ''' </summary>
    Private Sub Popup(ByVal handler As String, ByVal b As ButtonItem)
        Run(Main, handler, b, New PopupOpenEventArgs)
    End Sub

    ''' <summary>Puts the document on a known range and interval, with the pickers showing them.</summary>
    Private Sub Reset(ByVal aStart As Date, ByVal aLength As TimeSpan)
        ' Sets the range first, then the one-day interval, then commits, so the document is in a
        ' known state whatever an earlier test left. For example, Reset(s, D(30)) gives the range
        ' s to s + 30 days.
        Info.DateRange = New DateRange(aStart, aStart + aLength)
        Info.TimeInterval = D(1)
        Main.ActiveDocument.Commit()
        ' Runs UpdateNavigationUI with the active document before a test reads or edits the
        ' pickers, so that they match the committed range.
        Run(Main, "UpdateNavigationUI", Main.ActiveDocument)
    End Sub

    ''' <summary>
    ''' Both ends are compared exactly, so even one tick of drift fails. Tests that allow for
    ''' rounding use Assert.InRange instead.
    ''' </summary>
    Private Sub AssertRange(ByVal aStart As Date, ByVal aEnd As Date)
        Assert.Equal(aStart, Info.DateRange.StartDate)
        Assert.Equal(aEnd, Info.DateRange.EndDate)
    End Sub

    ''' <summary>
    ''' The newest history entry, which is the one the handler just called added. It needs at least
    ''' one entry in the history.
    ''' </summary>
    Private ReadOnly Property Last As NavigationItem
        Get
            Return Info.Navigation.History(Info.Navigation.History.Count - 1)
        End Get
    End Property

    ''' <summary>Runs a step that opens dialogs; each one shown meanwhile is handed to answer (by its hosted form).</summary>
    Private Shared Sub WithDialogs(ByVal answer As Action(Of Form), ByVal run As Action)
        ' The forms already open before the step are recorded, so only windows that appear during
        ' the step are handed to answer.
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' A Tick-based Timer fires on the UI thread while a modal dialog runs its message loop
        ' inside run(). Every 200 ms it looks for newly visible ContainerWindow hosts. The Using
        ' disposes the timer once run returns.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   ' ToList takes a snapshot first, because answering or closing a
                                   ' window changes Application.OpenForms while the loop is still
                                   ' running.
                                   For Each w In Application.OpenForms.OfType(Of ContainerWindow)().Where(Function(x) x.Visible AndAlso Not before.Contains(x)).ToList()
                                       ' Adding the window to before means a window that is still
                                       ' open on the next tick is not answered a second time.
                                       before.Add(w)
                                       ' The hosted form is the container's first control, and
                                       ' answer usually presses that form's OK or Close button
                                       ' itself.
                                       answer(CType(w.Controls(0), Form))
                                       ' If answer left the window visible, it is closed here, so
                                       ' that run() can return.
                                       If w.Visible Then w.Close()
                                   Next
                               End Sub
            t.Start()
            run()
        End Using
    End Sub

    <Fact>
    Public Sub StartDateFromTodayTheEditorAndTheDialog()
        ' The start has the time 14:30, so the check after bNowDate_Click shows that jumping to
        ' today replaces the date and keeps the time of day.
        Dim s As New Date(2020, 3, 10, 14, 30, 0)
        Reset(s, D(30))
        Click("bNowDate_Click")
        Assert.Equal(Today.Add(s.TimeOfDay), Info.DateRange.StartDate)
        Assert.Equal(D(30), Info.DateRange.Length)
        Dim x As New Date(2021, 5, 6, 7, 8, 9)
        ' Setting only the editor's DateTime is expected to move the range and the end picker,
        ' update the first tab's InfoPane, and add a ChangeStartDate history entry.
        Main.CustomStartDate.DateTime = x
        AssertRange(x, x + D(30))
        Assert.Equal(x + D(30), Main.UDEEndDate.DateTime)
        Assert.Equal(x, CType(Main.Tabs.Tabs(0).TabPage.Controls(0), InfoPane).StartDate)
        Assert.Equal(NavigationAction.ChangeStartDate, Last.NavigationAction)
        ' The dialog reads the date and time in the picked zone.
        Dim f As New CustomStartDate
        f.Prepare(x)
        ' The zone list is the private _list field of the TZ control, read through Flags.
        Dim zones As ComboBox = CType(f.TZ.GetType().GetField("_list", Flags).GetValue(f.TZ), ComboBox)
        ' Each list item keeps its TimeZoneInfo in a Zone field, and the item whose Id is
        ' Asia/Tokyo is the one chosen.
        Dim tokyo As Object = zones.Items.Cast(Of Object)().First(Function(z) CType(z.GetType().GetField("Zone", Flags).GetValue(z), TimeZoneInfo).Id = "Asia/Tokyo")
        f.TZ.Value = tokyo
        f.SDate.DateTime = New Date(2022, 1, 2)
        f.STime.DateTime = New Date(2000, 1, 1, 9, 0, 0)
        Run(f, "bOK_Click", Nothing, EventArgs.Empty)
        ' The date comes from SDate and the 09:00 from STime, read as Tokyo time and turned into
        ' local time. Tokyo is UTC+9, so on a machine set to UTC this gives 2 January 2022 at
        ' 00:00.
        Dim expected As Date = TimeZoneInfo.ConvertTime(New Date(2022, 1, 2, 9, 0, 0), TimeZoneInfo.FindSystemTimeZoneById("Asia/Tokyo"), TimeZoneInfo.Local)
        AssertRange(expected, expected + D(30))
        Assert.Equal(expected, Main.CustomStartDate.DateTime)
    End Sub

    <Fact>
    Public Sub StepsOneOrSeveralAndStartOfThePeriod()
        Dim s As New Date(2020, 3, 11, 10, 0, 0)
        Reset(s, D(30))
        Click("NavStepClick", Main.bNextL1)
        ' NavigationStep1 is a number of seconds added to the start. Pressing bPrevL1 at the same
        ' level subtracts the same amount, which brings the start back to s.
        Assert.Equal(s.AddSeconds(Opt.NavigationStep1), Info.DateRange.StartDate)
        Click("NavStepClick", Main.bPrevL1)
        Assert.Equal(s, Info.DateRange.StartDate)
        Popup("bNavStep_PopupOpen", Main.bNextL3)
        ' After the popup, bNextL3 holds NavigationStepItems entries. The entry at index 2 moves
        ' the start by 3 × NavigationStep3 seconds and keeps the thirty-day length.
        Assert.Equal(Opt.NavigationStepItems, Main.bNextL3.SubItems.Count)
        Click("NavStepClickH", Main.bNextL3.SubItems(2))
        AssertRange(s.AddSeconds(3 * Opt.NavigationStep3), s.AddSeconds(3 * Opt.NavigationStep3) + D(30))
        ' Level 2 is a week: Start goes back to the first day of the week at midnight.
        Reset(s, D(30))
        Click("bStart_Click", Main.bStartL2)
        ' The expected start is s at midnight moved back by GetUserDayOfWeek(s) − 1 days. For
        ' example, if that call returned 3 for 11 March 2020, the start would be 9 March 2020 at
        ' 00:00.
        Assert.Equal(s.Date.AddDays(1 - MiscFunctions.GetUserDayOfWeek(s)), Info.DateRange.StartDate)
    End Sub

    <Fact>
    Public Sub JumpsToBirthDatesAndHolidays()
        Reset(New Date(2021, 6, 1, 12, 0, 0), D(30))
        ' p is the profile stored under the series' first profile key, and its birth date drives
        ' the entries in the birthday menu.
        Dim p As Profile = vProfiles(Info.Series.ProfilesKeys(0))
        Popup("bBirthday_PopupOpen", Main.bBirthday)
        ' b_bdt_1 jumps to the birth moment itself and keeps the thirty-day length.
        Click("BirthDayClickH", Main.bBirthday.SubItems.Cast(Of BaseItem)().First(Function(b) b.Name = "b_bdt_1"))
        AssertRange(p.BirthDate, p.BirthDate + D(30))
        Reset(New Date(2021, 6, 1, 12, 0, 0), D(30))
        Popup("bBirthday_PopupOpen", Main.bBirthday)
        ' b_bd_n_1 lands on a start within the year after 1 June 2021 12:00 that has the birth's
        ' month, day and time of day.
        Click("BirthDayClickH", Main.bBirthday.SubItems.Cast(Of BaseItem)().First(Function(b) b.Name = "b_bd_n_1"))
        Assert.InRange(Info.DateRange.StartDate, New Date(2021, 6, 1, 12, 0, 0), New Date(2022, 6, 1, 12, 0, 0))
        Assert.Equal(p.BirthDate.ToString("MMdd HHmmss"), Info.DateRange.StartDate.ToString("MMdd HHmmss"))
        ' A birthday on 29 February falls on the 28th in other years.
        Dim born As FieldInfo = GetType(Profile).GetField("_birthdate", Flags), keep As Date = p.BirthDate
        Try
            born.SetValue(p, New Date(1984, 2, 29, 8, 30, 0))
            Reset(New Date(2021, 6, 1, 12, 0, 0), D(30))
            Popup("bBirthday_PopupOpen", Main.bBirthday)
            ' With a birth on 29 February 1984, b_bd_c_1 leads into 2021, which has no 29
            ' February. The start therefore lands on 28 February at the birth time of 08:30.
            Click("BirthDayClickH", Main.bBirthday.SubItems.Cast(Of BaseItem)().First(Function(b) b.Name = "b_bd_c_1"))
            Assert.Equal(New Date(2021, 2, 28, 8, 30, 0), Info.DateRange.StartDate)
        Finally
            born.SetValue(p, keep)
        End Try
        ' Holidays of the default culture, half a year each side of the start.
        Reset(New Date(2021, 6, 1, 12, 0, 0), D(30))
        Popup("bSpecialDates_PopupOpen", Main.bSpecialDates)
        Dim texts As List(Of String) = Main.bSpecialDates.SubItems.Cast(Of BaseItem)().Select(Function(b) b.Text).ToList()
        ' The holiday entries run in date order from late December 2020 to November 2021, around
        ' the 1 June 2021 start. Index 2 is Memorial Day, 31 May 2021, and the jump goes there at
        ' midnight.
        Assert.Equal({"Christmas Day 2020", "New Year's Day 2021", "Memorial Day 2021", "Independence Day 2021", "Thanksgiving 2021"}, texts)
        Click("SpecialDateClickH", Main.bSpecialDates.SubItems(2))
        AssertRange(New Date(2021, 5, 31), New Date(2021, 5, 31) + D(30))
    End Sub

    <Fact>
    Public Sub NextAndLastBirthdayOfALeapYearBirthTheDayAfterInACommonYear()
        ' r0 keeps the current range, so that the Finally block can restore the range as well as
        ' the birth date.
        Dim p As Profile = vProfiles(Info.Series.ProfilesKeys(0)), r0 As DateRange = Info.DateRange
        Dim born As FieldInfo = GetType(Profile).GetField("_birthdate", Flags), keep As Date = p.BirthDate
        Try
            ' 1992 is a leap year, so 8 March is day 68 of the birth year but day 67 of 2029. A
            ' range starting on 9 March 2029, which is day 68, must still count 8 March 2029 as
            ' past.
            born.SetValue(p, New Date(1992, 3, 8, 8, 30, 0))
            Info.DateRange = New DateRange(New Date(2029, 3, 9), New Date(2029, 4, 8))
            Popup("bBirthday_PopupOpen", Main.bBirthday)
            Dim items = Main.bBirthday.SubItems.Cast(Of BaseItem)()
            ' Each menu entry holds its birthday in Tag. Here the next birthday is expected to be
            ' 8 March 2030 and the previous one 8 March 2029, both at 08:30.
            Assert.Equal(New Date(2030, 3, 8, 8, 30, 0), items.First(Function(b) b.Name = "b_bd_n_1").Tag)
            Assert.Equal(New Date(2029, 3, 8, 8, 30, 0), items.First(Function(b) b.Name = "b_bd_p_1").Tag)
        Finally
            born.SetValue(p, keep) : Info.DateRange = r0
        End Try
    End Sub

    <Fact>
    Public Sub DurationFromPresetSliderEndDateAndDialog()
        Dim s As New Date(2022, 2, 1, 8, 0, 0)
        Reset(s, D(30))
        ' bi7 keeps the start and sets the end seven days later. The end editor and a
        ' ChangeDuration history entry follow from that.
        Run(Main.CDDDurationSelector, "BIClickHandler", Main.CDDDurationSelector.bi7, EventArgs.Empty)
        AssertRange(s, s + D(7))
        Assert.Equal(s + D(7), Main.UDEEndDate.DateTime)
        Assert.Equal(NavigationAction.ChangeDuration, Last.NavigationAction)
        ' Slider value 10 gives a ten-day range.
        Main.CDDDurationSelector.Slider.Value = 10
        AssertRange(s, s + D(10))
        ' Typing an end twenty days after the start changes the duration, and the duration
        ' selector shows the new 20 days.
        Main.UDEEndDate.Value = s + D(20)
        AssertRange(s, s + D(20))
        Assert.Equal(D(20), Main.CDDDurationSelector.Value)
        ' The launcher's MouseDown opens the duration dialog modally, so WithDialogs answers it:
        ' five days, then OK.
        WithDialogs(Sub(f)
                        CType(f, CustomDuration).nDays.Value = 5
                        Run(f, "bOK_Click", Nothing, EventArgs.Empty)
                    End Sub, Sub() Run(Main, "rbDuration_DialogLauncherMouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        AssertRange(s, s + D(5))
        Assert.Equal(D(5), Main.CDDDurationSelector.Value)
    End Sub

    <Fact>
    Public Sub IntervalFromPresetSliderAndTypedParts()
        Reset(New Date(2022, 2, 1), D(30))
        ' bit2 sets six hours. Slider value 3 then sets three hours. Setting d = 1 and m = 30
        ' keeps the 3 hours from the slider, which gives 1 day 3 h 30 min, shown as "1d 3h 30m
        ' 0s".
        Run(Main.DdtiSelector1, "BIClickHandler", Main.DdtiSelector1.bit2, EventArgs.Empty)
        Assert.Equal(TimeSpan.FromHours(6), Info.TimeInterval)
        Assert.Equal(NavigationAction.ChangeTimeInterval, Last.NavigationAction)
        Main.DdtiSelector1.Slider.Value = 3
        Assert.Equal(TimeSpan.FromHours(3), Info.TimeInterval)
        Main.DdtiSelector1.Num.d.Value = 1
        Main.DdtiSelector1.Num.m.Value = 30
        Assert.Equal(New TimeSpan(1, 3, 30, 0), Info.TimeInterval)
        Assert.Equal("1d 3h 30m 0s", Main.DdtiSelector1.Combo.Text)
    End Sub

    <Fact>
    Public Sub ZoomInOutAndPercentages()
        Dim s As New Date(2022, 2, 1)
        Reset(s, D(30))
        Dim middle As Date = s + D(15)
        Click("bZoomIn_Click")
        ' k is the zoom factor. For example, a percentage of 25 gives k = 1.25, and 30 days zoom
        ' in to 24 days. The length and the midpoint are each checked within two seconds, which
        ' shows the zoom keeps the centre at s + 15 days.
        Dim k As Double = 1 + Opt.NavigationMouseWheelZoomPercentage / 100
        Assert.InRange(Info.DateRange.Length.TotalSeconds, 30 * 86400 / k - 2, 30 * 86400 / k + 2)
        Assert.InRange((Info.DateRange.StartDate + TimeSpan.FromTicks(Info.DateRange.Length.Ticks \ 2) - middle).TotalSeconds, -2, 2)
        Assert.Equal(NavigationAction.Zoom, Last.NavigationAction)
        Click("bZoomOut_Click")
        Assert.True(Info.DateRange.Length.TotalDays > 30)
        ' b200 sets the duration to half of NavigationZoomDefaultDuration and the interval to half
        ' of NavigationZoomDefaultTI, both in seconds. The duration selector then shows the new
        ' length.
        Run(Main.ZSelector, "BIClickHandler", Main.ZSelector.b200, EventArgs.Empty)
        Assert.Equal(TimeSpan.FromSeconds(Opt.NavigationZoomDefaultDuration / 2), Info.DateRange.Length)
        Assert.Equal(TimeSpan.FromSeconds(Opt.NavigationZoomDefaultTI / 2), Info.TimeInterval)
        Assert.Equal(Info.DateRange.Length, Main.CDDDurationSelector.Value)
    End Sub

    <Fact>
    Public Sub AutoNavPlaysStopsAndTakesItsSettings()
        Dim s As New Date(2022, 2, 1)
        Reset(s, D(10))
        ' a is the document's own AutoNavInfo, which the dialog below edits in place. The Finally
        ' block stops the timer and puts in a fresh AutoNavInfo, so later tests do not inherit the
        ' playback state.
        Dim a As AutoNavInfo = Info.AutoNavInfo
        Try
            Click("bavi_Click", Main.bavi6)
            Click("bavBackwards_Click")
            Click("bPlayStop_Click")
            Assert.True(Main.tPlayStop.Enabled)
            Dim n As Integer = Info.Navigation.History.Count
            ' The handler is ticked 2 × NavigationAutoNavTick seconds times. For example, a
            ' one-second tick gives two calls. After them, the bavi6 setting played backwards is
            ' expected to have moved the start back 12 hours.
            For i As Integer = 1 To 2 * CInt(Opt.NavigationAutoNavTick.TotalSeconds)
                Click("tPlayStop_Tick")
            Next
            AssertRange(s.AddHours(-12), s.AddHours(-12) + D(10))
            Assert.Equal(s.AddHours(-12), Main.CustomStartDate.DateTime)
            Assert.Equal(s.AddHours(-12), CType(Main.Tabs.Tabs(0).TabPage.Controls(0), InfoPane).StartDate)
            Click("bPlayStop_Click")
            Assert.False(Main.tPlayStop.Enabled)
            ' n was counted after playing started, so n + 1 shows that the whole run adds exactly
            ' one AutoNav entry, not one entry per tick.
            Assert.Equal(n + 1, Info.Navigation.History.Count)
            Assert.Equal(NavigationAction.AutoNav, Last.NavigationAction)
            ' The dialog's third tab shifts by a share of the duration.
            Dim f As New CustomAutoNav
            f.AutoNavInfo = a
            f.NewAutoNavType = AutoNavType.DurationBased
            ' nudP is read as a percentage. OK stores 50 as Value3 and sets the type to
            ' DurationBased.
            f.nudP.Value = 50
            Run(f, "bOK_Click", Nothing, EventArgs.Empty)
            Assert.Equal(AutoNavType.DurationBased, a.Type)
            Assert.Equal(50, a.Value3)
        Finally
            Main.tPlayStop.Enabled = False
            Info.AutoNavInfo = New AutoNavInfo
        End Try
    End Sub

    <Fact>
    Public Sub AutoNavDialogTakesTypedIncrement()
        Dim a As AutoNavInfo = Info.AutoNavInfo
        Try
            Dim f As New CustomAutoNav
            f.AutoNavInfo = a
            f.NewAutoNavType = AutoNavType.TimeIntervalBased
            ' Each key as a typed character (WM_CHAR) to the editor's text box, its old value selected.
            Dim type = Sub(ed As Control, keys As String)
                           ' The typed characters go to the TextBox inside the NumericUpDown.
                           ' SelectAll makes a typed digit replace the old value instead of being
                           ' added to it.
                           Dim tb As TextBox = ed.Controls.OfType(Of NumericUpDown).First.Controls.OfType(Of TextBox).First
                           tb.SelectAll()
                           For Each c As Char In keys
                               ' Each character's code is passed as wParam, and lParam is zero.
                               Run(tb, "WndProc", Message.Create(tb.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero))
                           Next
                       End Sub
            type(f.nDays, "2") : type(f.nHours, "5") : type(f.nMinutes, "30")
            Run(f, "bOK_Click", Nothing, EventArgs.Empty)
            ' The three typed fields combine into 2 days, 5 hours and 30 minutes, stored as
            ' Value2.
            Assert.Equal(New TimeSpan(2, 5, 30, 0), a.Value2)
        Finally
            Info.AutoNavInfo = New AutoNavInfo
        End Try
    End Sub

    <Fact>
    Public Sub HistoryStepsListsAndWindow()
        Dim dt As Date() = {New Date(2023, 1, 1), New Date(2023, 2, 1), New Date(2023, 3, 1)}
        Reset(dt(0), D(30))
        For Each x As Date In dt
            ' Each SetDocStartDate adds a history entry. After the loop, the position is at the
            ' newest entry, dt(2), and top records it.
            Main.SetDocStartDate(Main.ActiveDocument, x)
        Next
        Dim top As Integer = Info.Navigation.Position
        Click("bHistoryBack_Click")
        Assert.Equal(dt(1), Info.DateRange.StartDate)
        Click("bHistoryForward_Click")
        Assert.Equal(dt(2), Info.DateRange.StartDate)
        Popup("bHistoryBack_PopupOpen", Main.bHistoryBack)
        ' In the back menu, item 0 is one step back and item 1 is two steps back, so item 1 gives
        ' dt(0). In the forward menu that follows, item 0 is the next entry, dt(1).
        Click("bHistoryClick", Main.bHistoryBack.SubItems(1))
        Assert.Equal(dt(0), Info.DateRange.StartDate)
        Assert.Equal(dt(0), Main.CustomStartDate.DateTime)
        Popup("bHistoryForward_PopupOpen", Main.bHistoryForward)
        Click("bHistoryClick", Main.bHistoryForward.SubItems(0))
        Assert.Equal(dt(1), Info.DateRange.StartDate)
        Click("bHistoryLast_Click")
        Assert.Equal(top, Info.Navigation.Position)
        ' First goes to position 0, where there is nothing left to go back to, so the Back button
        ' is disabled.
        Click("bHistoryFirst_Click")
        Assert.Equal(0, Info.Navigation.Position)
        Assert.False(Main.bHistoryBack.Enabled)
        ' The window lists the newest first; a click on a row goes back to it.
        Run(Main, "rbHistory_DialogLauncherMouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' The history window is not modal, since the test carries on after the MouseDown. It is
        ' found as the ContainerWindow opened last.
        Dim c As ContainerWindow = Application.OpenForms.OfType(Of ContainerWindow)().Last()
        Dim w As NavigationHistory = CType(c.Controls(0), NavigationHistory)
        ' Row 2 is the entry two below the top, at position top − 2, which holds dt(0).
        w.List.Items(2).Selected = True
        Run(w, "List_Click", Nothing, EventArgs.Empty)
        Assert.Equal(top - 2, Info.Navigation.Position)
        Assert.Equal(dt(0), Info.DateRange.StartDate)
        Run(w, "bClose_Click", Nothing, EventArgs.Empty)
        Assert.False(c.Visible)
    End Sub

    <Fact>
    Public Sub AnEndDateBeforeTheStartIsAskedAbout()
        Dim s As New Date(2022, 4, 10, 12, 0, 0)
        Dim old As Integer = Opt.NavigationEndDateSmallerThanStartDateAction
        Dim offer As String = Nothing
        Try
            ' With the action setting at −1, an end before the start opens the question dialog.
            ' The old value is restored in the Finally block.
            Opt.NavigationEndDateSmallerThanStartDateAction = -1
            ' Refused: the range and the editor keep the old end.
            Reset(s, D(30))
            WithDialogs(Sub(f)
                            Dim e As EndDateSmallerThanStartDate = CType(f, EndDateSmallerThanStartDate)
                            ' oO1 offers a start that keeps the thirty-day length. An end at s − 3
                            ' days minus 30 days gives s − 33 days, shown in
                            ' LocFormatDateTimeShort.
                            offer = e.oO1.Text
                            e.oO2.Checked = True
                            Run(e, "bOK_Click", Nothing, EventArgs.Empty)
                        End Sub, Sub() Main.UDEEndDate.Value = s - D(3))
            AssertRange(s, s + D(30))
            Assert.Equal(s + D(30), Main.UDEEndDate.DateTime)
            Assert.Contains(Format(s - D(33), Opt.LocFormatDateTimeShort), offer)
            ' Taken: the start moves back so that the range keeps its length.
            WithDialogs(Sub(f) Run(f, "bOK_Click", Nothing, EventArgs.Empty), Sub() Main.UDEEndDate.Value = s - D(3))
            AssertRange(s - D(33), s - D(3))
            ' Refused from the exact-duration dialog: the editor goes back to the old end too.
            Reset(s, D(30))
            ' The duration dialog and the question it raises are each handed to answer as
            ' WithDialogs finds them. The first is told to use the end date, and the second is
            ' refused.
            WithDialogs(Sub(f)
                            If TypeOf f Is CustomDuration Then
                                CType(f, CustomDuration).cb2.Checked = True
                                CType(f, CustomDuration).UDEEndDate.Value = s - D(3)
                            Else
                                CType(f, EndDateSmallerThanStartDate).oO2.Checked = True
                            End If
                            Run(f, "bOK_Click", Nothing, EventArgs.Empty)
                        End Sub, Sub() Run(Main, "rbDuration_DialogLauncherMouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            AssertRange(s, s + D(30))
            Assert.Equal(s + D(30), Main.UDEEndDate.DateTime)
            ' Cancel in that dialog changes nothing, not even the history.
            Dim n As Integer = Info.Navigation.History.Count
            ' Closing the duration dialog is expected to leave both the history count and the
            ' range unchanged.
            WithDialogs(Sub(f) Run(f, "bClose_Click", Nothing, EventArgs.Empty), Sub() Run(Main, "rbDuration_DialogLauncherMouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.Equal(n, Info.Navigation.History.Count)
            AssertRange(s, s + D(30))
        Finally
            Opt.NavigationEndDateSmallerThanStartDateAction = old
        End Try
    End Sub

    <Fact>
    Public Sub DurationAndIntervalHistoryFollowTheirOwnOptions()
        ' Both options are saved, so the Finally block can restore them for later tests.
        Dim keepD As Boolean = Opt.NavigationHistoryIncludeDuration, keepT As Boolean = Opt.NavigationHistoryIncludeTI
        Try
            Opt.NavigationHistoryIncludeDuration = False
            Opt.NavigationHistoryIncludeTI = False
            Reset(New Date(2022, 5, 1), D(30))
            Dim n As Integer = Info.Navigation.History.Count
            Run(Main.CDDDurationSelector, "BIClickHandler", Main.CDDDurationSelector.bi7, EventArgs.Empty)
            Run(Main.DdtiSelector1, "BIClickHandler", Main.DdtiSelector1.bit2, EventArgs.Empty)
            Assert.Equal(D(7), Info.DateRange.Length)
            Assert.Equal(TimeSpan.FromHours(6), Info.TimeInterval)
            ' With both options off, the duration and interval changes add no history entry, while
            ' the start-date change below still adds one.
            Assert.Equal(n, Info.Navigation.History.Count)
            Main.SetDocStartDate(Main.ActiveDocument, New Date(2022, 6, 1))
            Assert.Equal(n + 1, Info.Navigation.History.Count)
        Finally
            Opt.NavigationHistoryIncludeDuration = keepD
            Opt.NavigationHistoryIncludeTI = keepT
        End Try
    End Sub

    <Fact>
    Public Sub HolidaysOfTheDefaultCultureFallOnTheirDaysAtMidnight()
        ' The culture is the setting's default value, not the current one, so the expected
        ' holidays do not depend on what the user has chosen.
        Dim culture As String = CStr(Opt.Properties("LocCulture").DefaultValue)
        Dim h As Bio.Days.HolidayInfo() = Bio.Days.Days.GenerateHolidaysDates(New Date(2024, 1, 1, 18, 0, 0), New Date(2024, 12, 31), Bio.Days.Days.GetCultureHolidaysIndexes(culture))
        ' All five holidays start at midnight. New Year's Day is included even though the range
        ' starts at 18:00 that day. A culture code with no holidays gives an empty result.
        Assert.Equal({New Date(2024, 1, 1), New Date(2024, 5, 27), New Date(2024, 7, 4), New Date(2024, 11, 28), New Date(2024, 12, 25)}, h.Select(Function(x) x.StartDate))
        Assert.Empty(Bio.Days.Days.GenerateHolidaysDates(New Date(2024, 1, 1), New Date(2024, 12, 31), Bio.Days.Days.GetCultureHolidaysIndexes("xx")))
    End Sub
End Class
