' Handles the main form's navigation, zoom and view-presentation commands for the active document,
' along with the alert timer, window-state handling and task-pane switching. Commands write into
' the document's SharedInfo (date range, time interval, presentation settings) and call Commit
' where the range changes. They may then record a navigation-history entry, and refresh the ribbon
' controls only when the changed document is the active one. Flags such as _UpdatingZoomUI and
' settingNavValue are raised while code sets a control itself, so that control's change handler
' does not treat the value as a new user action. ViewTasksToolbarUpdate runs the other way,
' pushing the active document's stored state back into the ribbon, the window titles and the
' selectors.
Imports DevComponents.DotNetBar
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.UltraChart.Resources.Appearance



Partial Class fMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Moves the document's range to start at aDate while keeping its length, so a 7-day range
    ''' moved to day D ends at D plus 7 days. Commit runs before the history entry and UI refresh so
    ''' both see the stored range. The history entry is written only when the caller allows it and
    ''' the user setting for start-date history is on.
    ''' </summary>
    Friend Sub SetDocStartDate(ByVal aDoc As Documents.Document, ByVal aDate As Date, Optional ByVal aIncludeInHistory As Boolean = True)
        Dim tDR As Bio.DateRange
        Dim tDur As TimeSpan = aDoc.SharedInfo.DateRange.Length
        tDR = New Valmelor.Bio.DateRange(aDate, aDate.Add(tDur))
        aDoc.SharedInfo.DateRange = tDR
        aDoc.Commit()
        If aIncludeInHistory AndAlso My.Settings.NavigationHistoryIncludeStartDate Then
            ' Silent is raised only for a document that is not the active one, and only around
            ' this one AddToHistory call. It is reset to False straight after, so later history
            ' entries are not affected.
            aDoc.SharedInfo.Navigation.Silent = (aDoc.Name <> ActiveDocument.Name)
            aDoc.SharedInfo.Navigation.AddToHistory(aDoc.SharedInfo.DateRange, aDoc.SharedInfo.TimeInterval, aDoc.DocType, Bio.NavigationAction.ChangeStartDate)
            aDoc.SharedInfo.Navigation.Silent = False
        End If
        ' UI refresh is limited to the active document, because the ribbon shows only that
        ' document's navigation state.
        If aDoc.Name = ActiveDocument.Name Then
            StartDateChangedH()
        End If
    End Sub

    ''' <summary>
    ''' settingNavValue stays True only while the picker is assigned, so code that checks the flag
    ''' can tell this programmatic change from a user edit.
    ''' </summary>
    Private Sub UpdateStartDatePickerSilently(ByVal aDate As Date)
        settingNavValue = True
        Me.CustomStartDate.DateTime = aDate
        settingNavValue = False
    End Sub

    Private Sub bZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZoomIn.Click
        ' VB's "/" gives a Double, so a setting of 25 yields a coefficient of 0.25 rather than 0
        ' from integer division. Zoom out passes the same magnitude negated.
        Zoom(ActiveDocument, My.Settings.NavigationMouseWheelZoomPercentage / 100, True, Valmelor.ZoomType.Continuous)
    End Sub

    Private Sub bZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZoomOut.Click
        Zoom(ActiveDocument, -1 * (My.Settings.NavigationMouseWheelZoomPercentage / 100), True, Valmelor.ZoomType.Continuous)
    End Sub

    Private Sub bZoomIn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZoomIn.MouseEnter
        ' The tooltip text follows the mouse-wheel settings. With Ctrl required and the wheel not
        ' inverted, the shortcut reads "Ctrl + Mouse Wheel Up". Zoom out shows the opposite wheel
        ' direction.
        STip.SetSuperTooltip(sender, New SuperTooltipInfo("Zoom In", IIf(My.Settings.NavigationMouseWheelZoomWithCtrl, "Ctrl + ", "") & "Mouse Wheel " & IIf(My.Settings.NavigationMouseWheelInvert, "Down", "Up"), "Decrease duration and increase precision of the current view by " & My.Settings.NavigationMouseWheelZoomPercentage & "%", Nothing, My.Resources.CommonIcons.key, eTooltipColor.Default))
    End Sub

    Private Sub bZoomOut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZoomOut.MouseEnter
        STip.SetSuperTooltip(sender, New SuperTooltipInfo("Zoom Out", IIf(My.Settings.NavigationMouseWheelZoomWithCtrl, "Ctrl + ", "") & "Mouse Wheel " & IIf(My.Settings.NavigationMouseWheelInvert, "Up", "Down"), "Increase duration and decrease precision of the current view by " & My.Settings.NavigationMouseWheelZoomPercentage & "%", Nothing, My.Resources.CommonIcons.key, eTooltipColor.Default))
    End Sub

    ''' <summary>
    ''' Picks the zoom algorithm by aZoomType and copies its resulting range and interval into the
    ''' document, then commits. Continuous zoom comes from the ribbon buttons with a signed
    ''' percentage coefficient. Non-continuous zoom comes from ZSelector with its own coefficient.
    ''' </summary>
    Private Sub Zoom(ByVal aDoc As Documents.Document, ByVal coef As Double, Optional ByVal aIncludeInHistory As Boolean = True, Optional ByVal aZoomType As ZoomType = Valmelor.ZoomType.NonContinuous)
        Dim tND As Bio.NavigationData
        Select Case aZoomType
            Case ZoomType.Continuous
                tND = ContinuousZoom(aDoc.SharedInfo.NavigationData, coef)
            Case ZoomType.NonContinuous
                tND = NonContinuousZoom(aDoc.SharedInfo.NavigationData, coef)
        End Select
        aDoc.SharedInfo.DateRange = tND.DateRange
        aDoc.SharedInfo.TimeInterval = tND.TimeInterval
        aDoc.Commit()
        ' History is recorded only when the caller asks for it and the zoom-history setting is on.
        ' Silent is raised just for a non-active document, as in SetDocStartDate.
        If aIncludeInHistory AndAlso My.Settings.NavigationHistoryIncludeZoom Then
            aDoc.SharedInfo.Navigation.Silent = (aDoc.Name <> ActiveDocument.Name)
            aDoc.SharedInfo.Navigation.AddToHistory(tND.DateRange, tND.TimeInterval, ActiveDocument.DocType, Bio.NavigationAction.Zoom)
            aDoc.SharedInfo.Navigation.Silent = False
        End If
        If aDoc.Name = ActiveDocument.Name Then
            UpdateTimeIntervalUI(aDoc.SharedInfo.TimeInterval)
            UpdateStartDateUI(aDoc.SharedInfo.DateRange.StartDate)
            UpdateEndDateUI(aDoc.SharedInfo.DateRange.EndDate)
            UpdateDurationUI(aDoc.SharedInfo.DateRange.Length)
            ' ZSelector is resynced only after continuous zoom. Non-continuous zoom starts from
            ' ZSelector, which already shows the new value.
            If aZoomType = ZoomType.Continuous Then
                UpdateZoomUI(aDoc.SharedInfo.DateRange.Length)
            End If
        End If
    End Sub

    ''' <summary>
    ''' _UpdatingZoomUI is held True while the value is assigned, so ZSelector_ValueChanged ignores
    ''' this change instead of calling Zoom again and adding a second history entry.
    ''' </summary>
    Friend Sub UpdateZoomUI(ByVal aDuration As TimeSpan)
        _UpdatingZoomUI = True
        ZSelector.Value = aDuration
        _UpdatingZoomUI = False
    End Sub

    Private Sub ZoomChangedH()


    End Sub

    Private Sub ZSelector_ValueChanged(ByVal aValue As System.TimeSpan) Handles ZSelector.ValueChanged
        ' Changes are ignored while the form is loading and while UpdateZoomUI is pushing a value.
        ' Otherwise every programmatic update would trigger a zoom.
        If Not _loading And Not _UpdatingZoomUI Then
            Zoom(ActiveDocument, ZSelector.Coef, True, Valmelor.ZoomType.NonContinuous)
        End If
    End Sub

    Private Sub ButtonItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem17.Click
        BetaMessage("Favorites may contain predefined combinations of start date, duration, time interval, cycles, and profiles, so you can quickly create a particular view. Please tell us if you are interested in this feature!")
    End Sub

    ''' <summary>
    ''' PlayAlerter and StopAlerter switch only the timer and leave vo_AlerterEnabled unchanged.
    ''' ToggleAlerter changes both together.
    ''' </summary>
    Friend Sub PlayAlerter()
        tAlerter.Enabled = True
    End Sub

    Friend Sub StopAlerter()
        tAlerter.Enabled = False
    End Sub

    Private Sub tAlerter_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tAlerter.Tick
        ' The counter resets as soon as it reaches 1, so Alerter.Check runs on every tick.
        _tacnt += 1
        If _tacnt = 1 Then
            _tacnt = 0
            Alerter.Check()
        End If
    End Sub

    Friend Sub ToggleAlerter()
        ' Flips the flag and the timer together so they stay in step.
        If (vo_AlerterEnabled) Then
            vo_AlerterEnabled = False
            tAlerter.Enabled = False
        Else
            vo_AlerterEnabled = True
            tAlerter.Enabled = True
        End If
    End Sub

    Private Sub bSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSize16.Click, bSize24.Click, bSize32.Click, bSize48.Click
        If Not ADExists Then Exit Sub
        ' The target size is chosen by the sender's control Name, so a renamed button no longer
        ' matches any case. Such a button leaves ImageSize unchanged, though the caption below is
        ' still updated.
        Dim tsn As String = CType(sender, DevComponents.DotNetBar.ButtonItem).Name
        Select Case tsn
            Case "bSize16"
                ActiveDocument.SharedInfo.Presentation.ImageSize = New System.Drawing.Size(16, 16)
            Case "bSize24"
                ActiveDocument.SharedInfo.Presentation.ImageSize = New System.Drawing.Size(24, 24)
            Case "bSize32"
                ActiveDocument.SharedInfo.Presentation.ImageSize = New System.Drawing.Size(32, 32)
            Case "bSize48"
                ActiveDocument.SharedInfo.Presentation.ImageSize = New System.Drawing.Size(48, 48)
        End Select
        ' The caption is copied from the clicked button's own Text rather than built from the
        ' size.
        bSize.Text = "Size: " & CType(sender, DevComponents.DotNetBar.ButtonItem).Text
    End Sub

    ''' <summary>
    ''' The three checks are independent Ifs, so if more than one button were checked the last one
    ''' (TextAndImage) would win.
    ''' </summary>
    Private Sub UpdateValuePresentation()
        If bValueOnly.Checked Then ActiveDocument.SharedInfo.Presentation.ValuePresentation = Valmelor.ValuePresentationType.TextOnly
        If bImageOnly.Checked Then ActiveDocument.SharedInfo.Presentation.ValuePresentation = Valmelor.ValuePresentationType.ImageOnly
        If bBoth.Checked Then ActiveDocument.SharedInfo.Presentation.ValuePresentation = Valmelor.ValuePresentationType.TextAndImage
    End Sub

    Private Sub Chart2D_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart2D.Click
        If Not ADExists Then Exit Sub
        ActiveDocument.SharedInfo.Presentation.Chart3DView = False
    End Sub

    Private Sub Chart3D_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart3D.Click
        If Not ADExists Then Exit Sub
        ActiveDocument.SharedInfo.Presentation.Chart3DView = True
    End Sub

    Private Sub bReset3D_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bReset3D.Click
        ' Only Graph and Chart documents have a 3D view to reset; other document types ignore the
        ' click.
        If ActiveDocumentType = Bio.DocType.Graph Or ActiveDocumentType = Bio.DocType.Chart Then
            ActiveDocument.Reset3DView()
        End If
    End Sub

    Private Sub bMarker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bMarkerArrow.Click, bMarkerCircle.Click, bMarkerDiamond.Click, bMarkerNone.Click, bMarkerTriangle.Click, bMarkerSquare.Click
        If Not ADExists Then Exit Sub
        Dim tsn As String = CType(sender, DevComponents.DotNetBar.ButtonItem).Name
        Select Case tsn
            Case "bMarkerCircle"
                ActiveDocument.SharedInfo.Presentation.GraphMarker = Valmelor.GraphMarkerStyle.Circle
            Case "bMarkerSquare"
                ActiveDocument.SharedInfo.Presentation.GraphMarker = Valmelor.GraphMarkerStyle.Square
            Case "bMarkerDiamond"
                ActiveDocument.SharedInfo.Presentation.GraphMarker = Valmelor.GraphMarkerStyle.Diamond
            Case "bMarkerTriangle"
                ActiveDocument.SharedInfo.Presentation.GraphMarker = Valmelor.GraphMarkerStyle.Triangle
            Case "bMarkerArrow"
                ActiveDocument.SharedInfo.Presentation.GraphMarker = Valmelor.GraphMarkerStyle.Arrow
            Case "bMarkerNone"
                ActiveDocument.SharedInfo.Presentation.GraphMarker = Valmelor.GraphMarkerStyle.None
        End Select
        ' The dropdown's image is set to the chosen marker's image, so the ribbon shows the
        ' current marker style.
        bMarker.Image = CType(sender, DevComponents.DotNetBar.ButtonItem).Image
    End Sub

    Private Sub UpdateCalendarView()
        If bcvDay.Checked Then
            ActiveDocument.SharedInfo.Presentation.CalendarView = Valmelor.CalendarViewType.DayView
            ' Week numbers can be toggled only in month view; day and week views disable the
            ' button.
            bWeekNumbers.Enabled = False
        End If
        If bcvWeek.Checked Then
            ActiveDocument.SharedInfo.Presentation.CalendarView = Valmelor.CalendarViewType.WeekView
            bWeekNumbers.Enabled = False
        End If
        If bcvMonth.Checked Then
            ActiveDocument.SharedInfo.Presentation.CalendarView = Valmelor.CalendarViewType.MonthView
            bWeekNumbers.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Pushes the stored range and interval into the start, duration, end and interval controls
    ''' without changing the document.
    ''' </summary>
    Private Sub UpdateNavigationUI(ByVal aDoc As Documents.Document)
        UpdateStartDateUI(aDoc.SharedInfo.DateRange.StartDate)
        UpdateDurationUI(aDoc.SharedInfo.DateRange.Length)
        UpdateEndDateUI(aDoc.SharedInfo.DateRange.EndDate)
        UpdateTimeIntervalUI(aDoc.SharedInfo.TimeInterval)
    End Sub

    ''' <summary>
    ''' Makes the task-pane selectors show the profiles, cycles and activities saved with the
    ''' document.
    ''' </summary>
    Private Sub UpdateSelectorsUI(ByVal aDoc As Documents.Document)
        cProfileSelector.CheckProfiles(aDoc.SharedInfo.Series.ProfilesKeys)
        cCycleSelector.SelectedCycles = aDoc.SharedInfo.Series.CyclesKeys
        cActivitySelector.CheckActivities(aDoc.SharedInfo.ActivitiesKeys)
    End Sub

    Private Sub UpdateViewsToolbarUI()
        RefreshViewToolbars()
    End Sub

    ''' <summary>
    ''' Mirrors the document's presentation settings into the ribbon buttons. A marker style or
    ''' image width not listed in the cases leaves those buttons as they were. The image-set gallery
    ''' item is found by matching its Tag to ImageIndex and is scrolled into view.
    ''' </summary>
    Private Sub UpdateViewsToolbarDataUI(ByVal aDoc As Documents.Document)
        bBoth.Checked = (aDoc.SharedInfo.Presentation.ValuePresentation = Valmelor.ValuePresentationType.TextAndImage)
        bImageOnly.Checked = (aDoc.SharedInfo.Presentation.ValuePresentation = Valmelor.ValuePresentationType.ImageOnly)
        bValueOnly.Checked = (aDoc.SharedInfo.Presentation.ValuePresentation = Valmelor.ValuePresentationType.TextOnly)

        bWeekNumbers.Checked = aDoc.SharedInfo.Presentation.WeekNumbers
        bLegend.Checked = (aDoc.SharedInfo.Presentation.Legend)
        bGrid.Checked = (aDoc.SharedInfo.Presentation.Grid)
        Chart2D.Checked = Not aDoc.SharedInfo.Presentation.Chart3DView
        Select Case aDoc.SharedInfo.Presentation.GraphMarker
            Case Valmelor.GraphMarkerStyle.None
                bMarkerNone.Checked = True
                bMarker.Image = bMarkerNone.Image
            Case Valmelor.GraphMarkerStyle.Arrow
                bMarkerArrow.Checked = True
                bMarker.Image = bMarkerArrow.Image
            Case Valmelor.GraphMarkerStyle.Circle
                bMarkerCircle.Checked = True
                bMarker.Image = bMarkerCircle.Image
            Case Valmelor.GraphMarkerStyle.Diamond
                bMarkerDiamond.Checked = True
                bMarker.Image = bMarkerDiamond.Image
            Case Valmelor.GraphMarkerStyle.Square
                bMarkerSquare.Checked = True
                bMarker.Image = bMarkerSquare.Image
            Case Valmelor.GraphMarkerStyle.Triangle
                bMarkerTriangle.Checked = True
                bMarker.Image = bMarkerTriangle.Image
        End Select
        bcvDay.Checked = aDoc.SharedInfo.Presentation.CalendarView = Valmelor.CalendarViewType.DayView
        bcvWeek.Checked = aDoc.SharedInfo.Presentation.CalendarView = Valmelor.CalendarViewType.WeekView
        bcvMonth.Checked = aDoc.SharedInfo.Presentation.CalendarView = Valmelor.CalendarViewType.MonthView
        bChrono.Checked = aDoc.SharedInfo.Presentation.ChronologicalOrder
        Select Case aDoc.SharedInfo.Presentation.ImageSize.Width
            Case 16
                bSize16.Checked = True
                bSize.Text = "Size: 16 x 16"
            Case 24
                bSize24.Checked = True
                bSize.Text = "Size: 24 x 24"
            Case 32
                bSize32.Checked = True
                bSize.Text = "Size: 32 x 32"
            Case 48
                bSize48.Checked = True
                bSize.Text = "Size: 48 x 48"
        End Select
        Dim tb As DevComponents.DotNetBar.ButtonItem
        tb = GetImageSetUIItemByIndex(aDoc.SharedInfo.Presentation.ImageIndex)
        tb.Checked = True
        ISGallery.EnsureVisible(tb)
    End Sub

    ''' <summary>
    ''' Scans the gallery items in order and returns the first whose Tag, converted with CInt,
    ''' equals aIndex. It returns Nothing when no item matches.
    ''' </summary>
    Private Function GetImageSetUIItemByIndex(ByVal aIndex As Integer) As DevComponents.DotNetBar.ButtonItem
        Dim tb As DevComponents.DotNetBar.ButtonItem
        For Each i As DevComponents.DotNetBar.BaseItem In ISGallery.SubItems
            If CInt(i.Tag) = aIndex Then
                tb = i
                Exit For
            End If
        Next
        Return tb
    End Function

    ''' <summary>
    ''' Brings the whole ribbon into line with the active document's type. A Grid document, for
    ''' example, gives the group title "Table Tools" and the window title "Table View - " followed
    ''' by the application title. The toolbar refresh, presentation sync, navigation fields and
    ''' selectors then follow.
    ''' </summary>
    Private Sub ViewTasksToolbarUpdate()
        'Update Corresponding tasks toolbar.
        Dim tAD As Documents.Document = ActiveDocument
        Dim tDisplayName As String = ""
        Select Case tAD.DocType
            Case Bio.DocType.Graph
                tDisplayName = "Graph"
                bvGraph.Checked = True
            Case Bio.DocType.Chart
                tDisplayName = "Chart"
                bvChart.Checked = True
            Case Bio.DocType.Grid
                tDisplayName = "Table"
                bvTable.Checked = True
            Case Bio.DocType.Calendar
                tDisplayName = "Calendar"
                bvCalendar.Checked = True
            Case Bio.DocType.Timeline
                tDisplayName = "Timeline"
                bvTimeline.Checked = True
            Case Bio.DocType.Report
                tDisplayName = "Report"
                bvReport.Checked = True
            Case Bio.DocType.Text
                tDisplayName = "Text"
                bvText.Checked = True
            Case Bio.DocType.Journal
                tDisplayName = "Journal"
                bvJournal.Checked = True
            Case Bio.DocType.ThreatsOpportunities
                tDisplayName = "Threats & Opportunities"
                bvTOs.Checked = True
        End Select
        tigview.GroupTitle = tDisplayName & " Tools"

        ' The ribbon title accepts markup, so the application title is wrapped in a colored bold
        ' font tag. The plain window caption carries the same text without markup.
        Ribbon.TitleText = tDisplayName & " View <font color=""#1F497D""><b> - " & My.Application.Info.Title & "</b></font>"
        Me.Text = tDisplayName & " View - " & My.Application.Info.Title

        UpdateViewsToolbarUI()
        UpdateViewsToolbarDataUI(tAD)
        UpdateNavigationUI(tAD)
        UpdateSelectorsUI(tAD)

    End Sub

    Private Sub bExit2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bExit2.Click
        DoExit()
    End Sub

    ''' <summary>
    ''' The tip is hidden when the form loses activation or focus, so it is not left showing over
    ''' other windows.
    ''' </summary>
    Private Sub fMain_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        HideTip()
    End Sub

    Private Sub fMain_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        HideTip()
    End Sub

    Private Sub fMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The resize grip is hidden while maximized, since the window cannot be resized by
        ' dragging in that state.
        If WindowState = FormWindowState.Maximized Then
            StatusBar.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.None
        Else
            StatusBar.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        End If
        ' Nudging the width up and back down leaves the size unchanged but makes the pane lay out
        ' its contents again for the new form size.
        pTaskPaneC.Width += 1
        pTaskPaneC.Width -= 1
        ' When minimized, the tray menu item offers restore and the state is kept in _prevstate.
        ' Any other state offers minimize to tray.
        If WindowState = FormWindowState.Minimized Then
            b2MinMaxTray.Text = "&Restore Main Window"
            _prevstate = WindowState
        Else
            b2MinMaxTray.Text = "&Minimize to Tray"
        End If
    End Sub

    Private Sub fMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' _shown guards the startup work so it runs at most once. Either the startup screen is
        ' shown or an update check runs, not both.
        If Not _shown Then
            _shown = True
            SplashStatus(100, "Preparing view")
            If My.Settings.StartupShow Then
                ShowStartup()
            Else
                UpdatesCheck(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each navigation step button is enabled only when its step setting equals one of the seven
    ''' listed values; any other value disables it.
    ''' </summary>
    Friend Sub AdjustUItoOptions()
        Select Case My.Settings.NavigationStep1
            Case 60, 3600, 86400, 604800, 2592000, 31536000, 315360000
                bStartL1.Enabled = True
            Case Else
                bStartL1.Enabled = False
        End Select
        Select Case My.Settings.NavigationStep2
            Case 60, 3600, 86400, 604800, 2592000, 31536000, 315360000
                bStartL2.Enabled = True
            Case Else
                bStartL2.Enabled = False
        End Select

    End Sub

    Private Sub bsMaxMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsMaxMin.Click
        ' Toggles between two states, swapping the button image and tooltip to describe the action
        ' the next click will take.
        If Not _DisplayAreaMaximized Then
            'Maximize Display Area.
            bsMaxMin.ImageIndex = 1
            STip.SetSuperTooltip(bsMaxMin, New DevComponents.DotNetBar.SuperTooltipInfo("Restore Work Area to Normal", "", "Restores working area to normal size.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon))
            _DisplayAreaMaximized = True
        Else
            'Restore Display Area.
            bsMaxMin.ImageIndex = 0
            STip.SetSuperTooltip(bsMaxMin, New DevComponents.DotNetBar.SuperTooltipInfo("Maximize Work Area", "", "Maximizes working area by hiding various toolbars and controls, so that only document is displayed.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon))
            _DisplayAreaMaximized = False
        End If

        ' The ribbon, view bar, info panel and task pane are hidden or shown together, leaving
        ' only the document area when maximized.
        Ribbon.Visible = Not _DisplayAreaMaximized
        ViewBar.Visible = Not _DisplayAreaMaximized
        pInfo.Visible = Not _DisplayAreaMaximized
        pTaskPane.Visible = Not _DisplayAreaMaximized
    End Sub

    Private Sub btsActivities_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btsActivities.Click
        pTaskTitle.Text = "Activities"
        ' The pane hosts one selector at a time. Clearing first makes Controls(0) the selector
        ' just added, so the Fill dock applies to it.
        pTaskPaneCC.Controls.Clear()
        pTaskPaneCC.Controls.Add(cActivitySelector)
        pTaskPaneCC.Controls(0).Dock = System.Windows.Forms.DockStyle.Fill
        ' The tutor tip is anchored to the pane's bounds, converted to screen coordinates through
        ' its container. The first argument picks which tip to show for this pane.
        ShowTutorTip("acts", New Rectangle(pTaskPaneCCont.PointToScreen(pTaskPaneC.Location), pTaskPaneC.Size), TutorPos.FavorBottom)
    End Sub

    Private Sub btsCycles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btsCycles.Click
        ' Same swap as the Activities pane, hosting the cycle selector and its tutor tip instead.
        pTaskTitle.Text = "Cycles"
        pTaskPaneCC.Controls.Clear()
        pTaskPaneCC.Controls.Add(cCycleSelector)
        pTaskPaneCC.Controls(0).Dock = System.Windows.Forms.DockStyle.Fill
        ShowTutorTip("cycles", New Rectangle(pTaskPaneCCont.PointToScreen(pTaskPaneC.Location), pTaskPaneC.Size), TutorPos.FavorBottom)
    End Sub

    Private Sub btsProfiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btsProfiles.Click
        ' Same swap again, hosting the profile selector and its tutor tip.
        pTaskTitle.Text = "Profiles"
        pTaskPaneCC.Controls.Clear()
        pTaskPaneCC.Controls.Add(cProfileSelector)
        pTaskPaneCC.Controls(0).Dock = System.Windows.Forms.DockStyle.Fill
        ShowTutorTip("profiles", New Rectangle(pTaskPaneCCont.PointToScreen(pTaskPaneC.Location), pTaskPaneC.Size), TutorPos.FavorBottom)
    End Sub


End Class
