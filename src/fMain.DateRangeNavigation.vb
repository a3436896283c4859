' Handles the main form's date-range navigation: the history buttons, duration, end date, time
' interval, start date and custom-date menus, all working on the active document's SharedInfo.
' User edits go through CommitDuration or CommitTimeInterval, which may add a history entry to the
' document's Navigation and then write SharedInfo and call Commit. Moving through history runs the
' other way: NavigationPositionChangedH copies the current entry's range into the ribbon controls
' and the document. Each Update…UI method raises a flag around its control assignment so the
' matching ValueChanged handler ignores it, and settingNavValue does the same for the custom start
' date picker.
Imports DevComponents.DotNetBar
Imports Valmelor.Bio
Imports System.Runtime.InteropServices
Imports Valmelor.Documents
Imports Valmelor.Functionality

Partial Friend Class fMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Navigation - History Commands"

    Private Sub bHistoryForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHistoryForward.Click
        ' Moves one entry ahead in the active document's history.
        ActiveDocument.SharedInfo.Navigation.NavigateForwards(1)
    End Sub

    Private Sub bHistoryForward_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bHistoryForward.MouseEnter

        Dim b As ButtonItem
        b = DirectCast(sender, ButtonItem)
        ' Position + 1 is a valid index only when an entry lies ahead, and
        ' NavigationHistoryButtonsState enables this button only then, so checking Enabled guards
        ' the index.
        If b.Enabled Then
            STip.SetSuperTooltip(b, New SuperTooltipInfo("Navigate to Next View", "", GetNavigationItemTip(ActiveDocument.SharedInfo.Navigation.History(ActiveDocument.SharedInfo.Navigation.Position + 1)), Nothing, Nothing, eTooltipColor.Yellow))
        End If
    End Sub


    Private Sub bHistoryForward_PopupOpen(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles bHistoryForward.PopupOpen
        Dim b As ButtonItem
        Dim bi As ButtonItem
        Dim nav As Navigation
        Dim navitem As NavigationItem

        b = DirectCast(sender, ButtonItem)
        ' The dropdown is rebuilt on every opening from the current history position, so it always
        ' shows the entries ahead of where the user stands.
        ClearHistorySubitems(b)

        nav = ActiveDocument.SharedInfo.Navigation

        Dim co As Integer


        ' The loop reads up to History(Position + co), so co must not exceed History.Count - 1 -
        ' Position. For example, with 10 entries and Position 6, three entries lie ahead.
        co = CType(GetSmallerValue(My.Settings.NavigationHistoryStepItems, nav.History.Count - 1 - nav.Position), Integer)

        ' When no entry lies ahead, co is zero and no items are added.
        For i As Integer = 1 To co
            navitem = nav.History(nav.Position + i)
            bi = New ButtonItem
            bi.Name = "bi_hist_f_" & i

            Select Case navitem.NavigationAction
                Case NavigationAction.ChangeView
                    ' A view change is labelled with the previous entry's document type and this
                    ' one's. Because i starts at 1, Position + i - 1 is never below Position.
                    bi.Text = nav.History(nav.Position + i - 1).DocumentType.ToString & " -> " & navitem.DocumentType.ToString
                Case Else
                    bi.Text = navitem.Title
            End Select

            ' Tag holds the absolute history index of the chosen entry, which the shared
            ' bHistoryClick handler can read.
            bi.Tag = nav.Position + i
            If My.Settings.NavigationHistoryIncludeView Then
                ' Document type values are mapped to images by subtracting one, so type 1 uses the
                ' first image in ILViewsSmall.
                bi.Image = ILViewsSmall.Images(navitem.DocumentType - 1)
            End If
            STip.SetSuperTooltip(bi, New SuperTooltipInfo("Navigate to View", "", GetNavigationItemTip(navitem), Nothing, Nothing, eTooltipColor.Yellow))
            AddHandler bi.Click, AddressOf bHistoryClick
            b.SubItems.Add(bi)
        Next

    End Sub


    Private Sub bHistoryHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHistoryHome.Click
        ' Jumps to the first history entry.
        ActiveDocument.SharedInfo.Navigation.NavigateFirst()
    End Sub

    'Event handler for adding items to the history - for various modes.
    Private Sub NavigationHistoryItemAddedH()
        ' A new entry can make Forward and Last unavailable and Back available, so the buttons are
        ' re-evaluated after every addition.
        NavigationHistoryButtonsState()
    End Sub

    ''' <summary>
    ''' Applies the entry now current in history to the UI and the document. View-change entries
    ''' carry no range change, so only the view switch below applies to them.
    ''' </summary>
    Private Sub NavigationPositionChangedH()
        Dim d As Document
        Dim navitem As NavigationItem

        d = ActiveDocument

        navitem = d.SharedInfo.Navigation.CurrentNavigationItem

        Select Case navitem.NavigationAction
            Case NavigationAction.ChangeView
                'nothing
            Case Else
                ' The Update…UI methods set their guard flags, so these assignments do not trigger
                ' the ValueChanged handlers and commit a second time.
                UpdateStartDateUI(navitem.DateRange.StartDate)
                UpdateEndDateUI(navitem.DateRange.EndDate)
                UpdateDurationUI(navitem.DateRange.Length)
                UpdateTimeIntervalUI(navitem.TimeInterval)
                UpdateZoomUI(navitem.DateRange.Length)
                ' SharedInfo is written directly rather than through CommitDuration or
                ' CommitTimeInterval. As a result, no AddToHistory call is made while replaying
                ' history.
                d.SharedInfo.DateRange.StartDate = navitem.DateRange.StartDate
                d.SharedInfo.DateRange.EndDate = navitem.DateRange.EndDate
                d.SharedInfo.TimeInterval = navitem.TimeInterval
                d.Commit()
        End Select

        ' The view is switched after the range has been committed, and only when the entry's
        ' document type differs from the active one.
        If ActiveDocumentType <> navitem.DocumentType Then
            ChangeActiveDocumentView(navitem.DocumentType, False, False)
        End If

        NavigationHistoryButtonsState()
    End Sub

    Private Sub NavigationHistoryButtonsState()
        ' Home and Back need an entry behind the current one. Forward and Last need one ahead.
        ' With a single entry at Position 0, all four are disabled.
        bHistoryHome.Enabled = ActiveDocument.SharedInfo.Navigation.Position > 0
        bHistoryBack.Enabled = ActiveDocument.SharedInfo.Navigation.Position > 0
        bHistoryFirst.Enabled = bHistoryBack.Enabled

        bHistoryForward.Enabled = ActiveDocument.SharedInfo.Navigation.Position < ActiveDocument.SharedInfo.Navigation.History.Count - 1
        bHistoryLast.Enabled = bHistoryForward.Enabled
    End Sub

#End Region

#Region "Duration"
    ''' <summary>
    ''' Sets the end date to the current start plus the new duration. For example, a start of 10:00
    ''' and a duration of 2 hours give an end of 12:00.
    ''' </summary>
    Private Sub UpdateDuration(ByVal aValue As TimeSpan)
        Dim et As DateTime
        et = ActiveDocument.SharedInfo.DateRange.StartDate.Add(aValue)
        ' The flag stops UDEEndDate_ValueChanged from running UpdateEndDate for this assignment,
        ' which would commit the range a second time.
        _UpdatingEndDateUI = True
        UDEEndDate.Value = et
        _UpdatingEndDateUI = False
        CommitDuration(ActiveDocument, ActiveDocument.SharedInfo.DateRange.StartDate, et)
    End Sub

    ''' <summary>
    ''' Commits a start and end date to aDoc and then refreshes the zoom control from the committed
    ''' length.
    ''' </summary>
    Private Sub CommitDuration(ByVal aDoc As Documents.Document, ByVal aStartDate As Date, ByVal aEndDate As Date, Optional ByVal aIncludeInHistory As Boolean = True)
        ' Passing aIncludeInHistory as False skips the history entry but still commits the range.
        If aIncludeInHistory AndAlso My.Settings.NavigationHistoryIncludeDuration Then
            ' Silent is true only while an entry is added for a document other than the active
            ' one, and it is reset straight after.
            aDoc.SharedInfo.Navigation.Silent = (aDoc.Name <> ActiveDocument.Name)
            ' The history entry is built from the new dates passed in, not from SharedInfo, which
            ' still holds the old range at this point. DocType is read late-bound through CObj.
            aDoc.SharedInfo.Navigation.AddToHistory(New DateRange(aStartDate, aEndDate), aDoc.SharedInfo.TimeInterval, CType(CObj(aDoc).DocType, DocType), NavigationAction.ChangeDuration)
            aDoc.SharedInfo.Navigation.Silent = False
        End If

        aDoc.SharedInfo.DateRange.StartDate = aStartDate
        aDoc.SharedInfo.DateRange.EndDate = aEndDate

        aDoc.Commit()

        ' The zoom control is updated from aDoc's length even when aDoc is not the active
        ' document.
        UpdateZoomUI(aDoc.SharedInfo.DateRange.Length)
    End Sub

    Private Sub cDDDurationSelector_ValueChanged(ByVal value As TimeSpan) Handles CDDDurationSelector.ValueChanged
        ' Changes made by UpdateDurationUI are ignored, so only a user's choice commits a new
        ' duration.
        If _UpdatingDurationUI = False Then
            UpdateDuration(value)
        End If
    End Sub

    ''' <summary>
    ''' Shows a duration in the selector without committing it.
    ''' </summary>
    Friend Sub UpdateDurationUI(ByVal aDuration As TimeSpan)
        _UpdatingDurationUI = True
        CDDDurationSelector.Value = aDuration
        _UpdatingDurationUI = False
    End Sub
#End Region

#Region "End Date"
    ''' <summary>
    ''' Applies a new end date against the current start. An end equal to the start also counts as
    ''' invalid, since it would give a zero-length range.
    ''' </summary>
    Private Sub UpdateEndDate(ByVal aDate As Date)
        Dim sd, ed, d As DateTime
        sd = ActiveDocument.SharedInfo.DateRange.StartDate
        ed = aDate

        d = sd

        If ed <= sd Then
            Dim a As EndDateSmallerThanStartDateAction
            ' A setting of -1 means the user is asked each time through a dialog. Any other value
            ' is used directly as the stored action.
            If My.Settings.NavigationEndDateSmallerThanStartDateAction = -1 Then
                Dim f As New EndDateSmallerThanStartDate
                f.StartDate = sd
                f.EndDate = ed
                f.Prepare()
                SharedGUI.ShowTranslucentForm(f)
                a = f.Result
            Else
                a = My.Settings.NavigationEndDateSmallerThanStartDateAction
            End If
            ' Shifting keeps the current length. For example, a range of 10:00–12:00 given a new
            ' end of 09:00 becomes 07:00–09:00.
            If a = EndDateSmallerThanStartDateAction.ShiftStartDateByDuration Then
                d = ed - ActiveDocument.SharedInfo.DateRange.Length
                CommitDuration(ActiveDocument, d, ed)
                UpdateStartDateUI(d)
            Else
                ' Otherwise the range is left unchanged, and the picker is reset to the old end
                ' date.
                UpdateEndDateUI(ActiveDocument.SharedInfo.DateRange.EndDate)
            End If

        Else
            ' For a valid end date, the duration is the difference. For example, a start of 10:00
            ' and an end of 15:00 show 5 hours.
            Dim f1 As TimeSpan
            f1 = ed - d
            UpdateDurationUI(f1)
            CommitDuration(ActiveDocument, d, ed)
        End If
    End Sub

    Private Sub UDEEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UDEEndDate.ValueChanged
        ' Changes made through UpdateEndDateUI or during loading are ignored.
        If Not _UpdatingEndDateUI And Not _loading Then
            Dim d1 As DateTime
            d1 = ActiveDocument.SharedInfo.DateRange.StartDate
            UpdateEndDate(UDEEndDate.Value)
        End If
    End Sub

    Friend Sub UpdateEndDateUI(ByVal aDate As DateTime)
        _UpdatingEndDateUI = True
        UDEEndDate.Value = aDate
        _UpdatingEndDateUI = False
    End Sub

    ''' <summary>
    ''' Opens the custom duration dialog, prefilled with the current end date and length.
    ''' </summary>
    Private Sub rbDuration_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles rbDuration.DialogLauncherMouseDown
        Dim f As New CustomDuration
        With ActiveDocument
            f.EndDate = .SharedInfo.DateRange.EndDate
            f.Duration = .SharedInfo.DateRange.Length
        End With

        f.Prepare()

        SharedGUI.ShowTranslucentForm(f)
        ' Cancel leaves the range as it is.
        If f.DialogResult <> DialogResult.OK Then Exit Sub

        ' UpdateDuration sets only the end date picker, so the duration selector is updated
        ' separately here.
        If f.CustomDurationChangeType = CustomDurationChangeType.Duration Then
            UpdateDuration(f.Duration)
            UpdateDurationUI(f.Duration)
        Else
            ' The editor shows the new end first, so that a refused end date can put the old one
            ' back.
            UpdateEndDateUI(f.EndDate)
            ' This may show a dialog or keep the old end date when the new end is not after the
            ' start.
            UpdateEndDate(f.EndDate)
        End If
    End Sub

    ''' <summary>
    ''' Builds a prepared CustomDuration form without showing it and uses a 150×150 image of it as
    ''' the tooltip preview.
    ''' </summary>
    Private Sub rbDuration_DialogLauncherMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDuration.DialogLauncherMouseEnter
        Dim f As CustomDuration
        Dim i As Image

        f = New CustomDuration()
        With ActiveDocument
            f.EndDate = .SharedInfo.DateRange.EndDate
            f.Duration = .SharedInfo.DateRange.Length
        End With

        f.Prepare()

        i = FGraphics.ResizeImage(FGraphics.ScreenCaptureForm(f), 150, 150)

        STip.SetSuperTooltip(CType(sender, System.ComponentModel.IComponent), New DevComponents.DotNetBar.SuperTooltipInfo("Custom Duration Settings", "", "Click to open Custom Duration settings dialog, where you can precisely set the value for Duration and End Date.", i, Nothing, eTooltipColor.Yellow))
    End Sub

#End Region

#Region "General Date Range Change"
    ''' <summary>
    ''' Refreshes the duration selector, the custom start date picker and each tab's InfoPane from
    ''' the active document's range. settingNavValue keeps NavigateCustomDateH from committing the
    ''' picker change back. Each tab's first control is cast to InfoPane, and any exception inside
    ''' the block is swallowed.
    ''' </summary>
    Private Sub DateRangeChangedHandler()
        Try
            settingNavValue = True
            CDDDurationSelector.Value = ActiveDocument.SharedInfo.DateRange.Length
            CustomStartDate.Value = ActiveDocument.SharedInfo.DateRange.StartDate
            For i As Integer = 0 To Tabs.Tabs.Count - 1
                DirectCast(Tabs.Tabs(i).TabPage.Controls(0), InfoPane).StartDate = ActiveDocument.SharedInfo.DateRange.StartDate
            Next
            settingNavValue = False
        Catch
        End Try
    End Sub
#End Region

#Region "Time Interval"
    ''' <summary>
    ''' Ignores changes made during loading or through UpdateTimeIntervalUI.
    ''' </summary>
    Private Sub DdtiSelector1_ValueChanged(ByVal TI As TimeSpan) Handles DdtiSelector1.ValueChanged
        If Not _loading And Not _UpdatingTimeIntervalUI Then
            CommitTimeInterval(ActiveDocument, TI)
        End If
    End Sub

    ''' <summary>
    ''' Shows a time interval in the selector without committing it.
    ''' </summary>
    Friend Sub UpdateTimeIntervalUI(ByVal aTI As TimeSpan)
        _UpdatingTimeIntervalUI = True
        DdtiSelector1.Value = aTI
        _UpdatingTimeIntervalUI = False
    End Sub

    ''' <summary>
    ''' Records a ChangeTimeInterval history entry for the unchanged current range with the new
    ''' interval, when allowed, and then commits the interval.
    ''' </summary>
    Private Sub CommitTimeInterval(ByVal aDoc As Documents.Document, ByVal aTimeInterval As TimeSpan, Optional ByVal aIncludeInHistory As Boolean = True)
        If aIncludeInHistory AndAlso My.Settings.NavigationHistoryIncludeTI Then
            ' As in CommitDuration, Silent is true only while adding an entry for a document that
            ' is not the active one.
            aDoc.SharedInfo.Navigation.Silent = (aDoc.Name <> ActiveDocument.Name)
            aDoc.SharedInfo.Navigation.AddToHistory(New DateRange(aDoc.SharedInfo.DateRange.StartDate, aDoc.SharedInfo.DateRange.EndDate), aTimeInterval, CType(CObj(aDoc).DocType, DocType), NavigationAction.ChangeTimeInterval)
            aDoc.SharedInfo.Navigation.Silent = False
        End If

        aDoc.SharedInfo.TimeInterval = aTimeInterval
        aDoc.Commit()
    End Sub

    ''' <summary>
    ''' Sets the interval with SharedInfo.Silent raised around the assignment, then commits. No
    ''' history entry is added here.
    ''' </summary>
    Private Sub ChangeTimeInterval(ByVal value As TimeSpan)
        ActiveDocument.SharedInfo.Silent = True
        ActiveDocument.SharedInfo.TimeInterval = value
        ActiveDocument.SharedInfo.Silent = False
        ActiveDocument.Commit()
    End Sub

    ''' <summary>
    ''' Mirrors the document's interval in the selector. UpdateTimeIntervalUI already sets its own
    ''' guard flag as well.
    ''' </summary>
    Private Sub TimeIntervalChangedHandler()
        settingNavValue = True
        UpdateTimeIntervalUI(ActiveDocument.SharedInfo.TimeInterval)
        settingNavValue = False
    End Sub
#End Region

#Region "Custom Start Date"
    ''' <summary>
    ''' The dialog is prepared with the current start date. Its result is not read in this handler.
    ''' </summary>
    Private Sub rbStartDate_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles rbStartDate.DialogLauncherMouseDown
        'changing start date - open dialog
        Dim f As New CustomStartDate
        f.Prepare(ActiveDocument.SharedInfo.DateRange.StartDate)
        SharedGUI.ShowTranslucentForm(f)
    End Sub

    ''' <summary>
    ''' Builds a prepared CustomStartDate form without showing it and uses a 150×150 image of it as
    ''' the tooltip preview.
    ''' </summary>
    Private Sub rbStartDate_DialogLauncherMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbStartDate.DialogLauncherMouseEnter
        Dim f As CustomStartDate
        Dim i As Image

        f = New CustomStartDate
        f.Prepare(ActiveDocument.SharedInfo.DateRange.StartDate)
        i = FGraphics.ResizeImage(FGraphics.ScreenCaptureForm(f), 150, 150)
        STip.SetSuperTooltip(CType(sender, System.ComponentModel.IComponent), New DevComponents.DotNetBar.SuperTooltipInfo("Advanced Start Date Settings", "", "Click to open Custom Start Date dialog, where you can precisely set the value for Start Date. The dialog includes ability to set the Start Date for a specific time zone.", i, Nothing, eTooltipColor.Yellow))
    End Sub

    ''' <summary>
    ''' Refreshes the start date, duration and end date controls from the document. All three calls
    ''' use guarded UI updates, so nothing is committed here.
    ''' </summary>
    Private Sub StartDateChangedH()
        'navigation action triggers a change in the current start date

        Dim sd As DateTime
        sd = ActiveDocument.SharedInfo.DateRange.StartDate
        UpdateStartDateUI(sd)
        UpdateDurationUI(ActiveDocument.SharedInfo.DateRange.Length)
        UpdateEndDateUI(ActiveDocument.SharedInfo.DateRange.EndDate)
    End Sub

    ''' <summary>
    ''' Updates both the start date picker and the tabs' start dates without committing.
    ''' </summary>
    Friend Sub UpdateStartDateUI(ByVal aDate As DateTime)
        UpdateStartDatePickerSilently(aDate)
        UpdateTabsStartDate(aDate)
    End Sub

    Private Sub bNowDate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNowDate.MouseEnter
        Dim n, sd As DateTime
        sd = ActiveDocument.SharedInfo.DateRange.StartDate
        n = Now()
        ' Previews the result of bNowDate_Click: today's date with the start's time kept. A start
        ' at 14:30:00 becomes today at 14:30:00.
        STip.SetSuperTooltip(bNowDate, New SuperTooltipInfo("Current Date", "", "Change the date component of active start date to current date. Set start date to " & Format(New DateTime(n.Year, n.Month, n.Day, sd.Hour, sd.Minute, sd.Second, sd.Millisecond), vo_DateTimeFormatLong) & ".", Nothing, Nothing, eTooltipColor.Yellow))
    End Sub

    Private Sub bNowDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNowDate.Click
        Dim sd, n As DateTime
        sd = ActiveDocument.SharedInfo.DateRange.StartDate
        n = Now
        ' Keeps the start's time of day, including milliseconds, and replaces only the date with
        ' today's.
        SetDocStartDate(ActiveDocument, New DateTime(n.Year, n.Month, n.Day, sd.Hour, sd.Minute, sd.Second, sd.Millisecond))
    End Sub

    Private Sub bNowTime_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNowTime.MouseEnter
        Dim n, sd As DateTime
        sd = ActiveDocument.SharedInfo.DateRange.StartDate
        n = Now
        ' Previews the result of bNowTime_Click: the start's date kept, with the time taken from
        ' now.
        STip.SetSuperTooltip(bNowTime, New SuperTooltipInfo("Current Time", "", "Change the time component of active start date to current time. Set start date to " & Format(New DateTime(sd.Year, sd.Month, sd.Day, n.Hour, n.Minute, n.Second, n.Millisecond), vo_DateTimeFormatLong) & ".", Nothing, Nothing, eTooltipColor.Yellow))
    End Sub

    Private Sub bNowTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNowTime.Click
        Dim sd, n As DateTime
        sd = ActiveDocument.SharedInfo.DateRange.StartDate
        n = Now
        ' Keeps the start's date and replaces the time of day with the current time.
        SetDocStartDate(ActiveDocument, New DateTime(sd.Year, sd.Month, sd.Day, n.Hour, n.Minute, n.Second, n.Millisecond))
    End Sub

    ''' <summary>
    ''' Handles both the split button's main click and the dropdown item with the same action.
    ''' </summary>
    Private Sub bNowDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNow.Click, bNowDateTime.Click
        SetDocStartDate(ActiveDocument, Now())
    End Sub

    Private Sub bNowDateTime_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNowDateTime.MouseEnter
        STip.SetSuperTooltip(bNowDateTime, New SuperTooltipInfo("Current Date and Time", "", "Set start date to current date and time - " & Format(Now(), vo_DateTimeFormatLong) & ".", Nothing, Nothing, eTooltipColor.Yellow))
    End Sub

    Private Sub bNow_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNow.MouseEnter
        STip.SetSuperTooltip(bNow, New SuperTooltipInfo("Current Date and Time", "", "Click to set start date to current date and time - " & Format(Now, vo_DateTimeFormatLong) & "." & vbCrLf & "Expand to see other choices.", Nothing, Nothing, eTooltipColor.Yellow))
    End Sub

    ''' <summary>
    ''' Ignores changes made while settingNavValue is set, so only user edits of the picker move the
    ''' start date.
    ''' </summary>
    Private Sub NavigateCustomDateH(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If settingNavValue = False Then
            SetDocStartDate(ActiveDocument, CustomStartDate.DateTime)
        End If
    End Sub

#End Region

#Region "Custom Dates"
    ''' <summary>
    ''' Detaches click handlers before clearing the menu. The edit item is found by its name,
    ''' "b_cd_edit", which must match the name given in bCustomDates_PopupOpen. Leaf items lose
    ''' CustomDateClickH directly. Grouping items lose it on each child, and their children are then
    ''' cleared. Exceptions in either step are swallowed.
    ''' </summary>
    Private Sub bCustomDatesClearSubItems()
        Dim b As ButtonItem
        Dim bi As ButtonItem
        If bCustomDates.SubItems.Count > 0 Then
            Try
                RemoveHandler bCustomDates.SubItems.Item("b_cd_edit").Click, AddressOf CustomDatesEditClickH
            Catch
            End Try

            For Each b In bCustomDates.SubItems
                If b.Name <> "b_cd_edit" Then
                    Try
                        If b.SubItems.Count = 0 Then
                            RemoveHandler b.Click, AddressOf CustomDateClickH
                        Else
                            For Each bi In b.SubItems
                                RemoveHandler bi.Click, AddressOf CustomDateClickH
                            Next
                            b.SubItems.Clear()
                        End If
                    Catch
                    End Try
                End If
            Next
            bCustomDates.SubItems.Clear()
        End If
    End Sub

    Private Sub bCustomDates_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCustomDates.MouseEnter
        STip.SetSuperTooltip(bSpecialDates, New SuperTooltipInfo("Navigate to Custom Dates", "", "See a list of custom dates that you defined to navigate to a chosen custom date.", Nothing, Nothing, eTooltipColor.Yellow))
    End Sub

    Private Sub bCustomDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCustomDates.Click
    End Sub

    ''' <summary>
    ''' Rebuilds the custom dates menu each time it opens, covering occurrences from
    ''' NavigationCustomDatesLB days before the current start to NavigationCustomDatesUB days after
    ''' it. With both set to 30, that is a 60-day window around the start.
    ''' </summary>
    Private Sub bCustomDates_PopupOpen(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles bCustomDates.PopupOpen
        Dim b As ButtonItem
        Dim bi As ButtonItem
        Dim btemp As ButtonItem
        Dim bc As ButtonItem
        Dim cdi As Days.CustomDayInfo

        b = DirectCast(sender, ButtonItem)

        bCustomDatesClearSubItems()

        Dim sd As DateTime
        sd = ActiveDocument.SharedInfo.DateRange.StartDate

        Dim ls As List(Of Days.CustomDayInfo)

        ' GetAllCustomDaysIndexes passes every defined custom day, so the window alone limits what
        ' is listed.
        ls = Days.Days.GenerateCustomDaysDates(sd.Subtract(TimeSpan.FromDays(My.Settings.NavigationCustomDatesLB)), sd.Add(TimeSpan.FromDays(My.Settings.NavigationCustomDatesUB)), Days.Days.GetAllCustomDaysIndexes())

        For i As Integer = 0 To ls.Count - 1
            bi = New ButtonItem
            cdi = ls(i)
            ' A custom day with a single occurrence becomes a direct menu item, labelled with its
            ' year. Several occurrences become a submenu with one item per occurrence.
            If cdi.StartDates.Count = 1 Then
                With bi
                    .Name = "b_cd_" & CStr(i)
                    .Text = cdi.CustomDay.Name & " (" & cdi.StartDates(0).Year & ")"
                    ' The Tag carries the occurrence date that CustomDateClickH reads when the
                    ' item is clicked.
                    .Tag = cdi.StartDates(0)
                    .CanCustomize = False
                End With
                AddHandler bi.Click, AddressOf CustomDateClickH
                STip.SetSuperTooltip(bi, New SuperTooltipInfo("Navigate to " & cdi.CustomDay.Name & " (" & cdi.StartDates(0).Year & ")", "", "Set starting date to " & cdi.CustomDay.Name & " (" & cdi.StartDates(0).Year & ") - " & Format(cdi.StartDates(0), vo_DateTimeFormatLong), Nothing, Nothing, eTooltipColor.Yellow))
                b.SubItems.Add(bi)
            Else
                With bi
                    .Name = "b_cd_" & CStr(i)
                    .Text = cdi.CustomDay.Name
                End With
                ' Child names extend the parent's with the occurrence index, for example b_cd_2_0
                ' and b_cd_2_1.
                For j As Integer = 0 To cdi.StartDates.Count - 1
                    btemp = New ButtonItem
                    With btemp
                        .CanCustomize = False
                        .Name = "b_cd_" & CStr(i) & "_" & CStr(j)
                        .Text = Format(cdi.StartDates(j), vo_DateTimeFormatLong)
                        .Tag = cdi.StartDates(j)
                    End With
                    AddHandler btemp.Click, AddressOf CustomDateClickH
                    STip.SetSuperTooltip(btemp, New SuperTooltipInfo("Navigate to " & cdi.CustomDay.Name & " (" & Format(cdi.StartDates(j), vo_DateFormatLong) & ")", "", "Set starting date to " & cdi.CustomDay.Name & " occuring on " & Format(cdi.StartDates(j), vo_DateFormatLong) & " at " & Format(cdi.StartDates(j), "HH:mm:ss") & ".", Nothing, Nothing, eTooltipColor.Yellow))
                    bi.SubItems.Add(btemp)
                Next
                STip.SetSuperTooltip(bi, New SuperTooltipInfo("Navigate to " & cdi.CustomDay.Name, "", "Select an instance of " & cdi.CustomDay.Name & " to which you want to navigate from the popup menu.", Nothing, Nothing, eTooltipColor.Yellow))
                b.SubItems.Add(bi)
            End If
        Next

        bc = New ButtonItem
        With bc
            .CanCustomize = False
            .Name = "b_cd_edit"
            .Text = "&Edit custom dates..."
            ' The edit item is always added last, after a group separator, even when no custom
            ' dates fall in the window.
            .BeginGroup = True
            .Image = My.Resources.ButtonIcons.editcustomdates
        End With
        AddHandler bc.Click, AddressOf CustomDatesEditClickH
        STip.SetSuperTooltip(bc, New SuperTooltipInfo("Edit Custom Dates", "", "Click to create, edit, and delete custom dates.", Nothing, Nothing, eTooltipColor.Yellow))
        b.SubItems.Add(bc)
    End Sub

    ''' <summary>
    ''' Only items whose Tag holds a date get this handler, so the Tag is converted to Date and set
    ''' as the start date.
    ''' </summary>
    Private Sub CustomDateClickH(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim b As ButtonItem
        Dim d As Date
        b = DirectCast(sender, ButtonItem)
        d = b.Tag
        SetDocStartDate(ActiveDocument, d)
    End Sub
#End Region

End Class
