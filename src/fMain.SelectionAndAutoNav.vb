' Reacts to changes in the active document's selected profiles, activities and cycles, runs
' AutoNav, and fills the navigation history buttons. Each selection handler rewrites
' ActiveDocument.SharedInfo and then calls Commit. SetupTabs rebuilds one tab per profile, each
' holding an InfoPane that the UpdateTabs methods later find as the page's first control. The
' AutoNav menu handlers only edit SharedInfo.AutoNavInfo, and tPlayStop_Tick reads those settings
' each time it shifts the date range. PlayStop starts and stops that timer, while PausePlay and
' ResumePlay only toggle it when the presentation is marked as playing.
Imports System.Threading
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices
Imports System.IO.IsolatedStorage
Imports Valmelor.Bio
Imports TD = System.TimeSpan
Imports Valmelor.Documents
Imports L = System.Threading.Thread
Imports Valmelor.Renderers
Imports Valmelor.Functionality
Imports Valmelor.Services
Imports System.Net.Mail
Imports System.Globalization

Partial Friend Class fMain
  Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Selected Documents Changed Handlers"

  ''' <summary>
  ''' Rebuilds the series as every selected profile paired with every cycle and date range taken
  ''' from the first CyclesCount existing entries. For example, with CyclesCount 3 and indexes {4,
  ''' 7}, it adds six entries: profile 4 with cycles 1 to 3, then profile 7 with cycles 1 to 3.
  ''' </summary>
  Private Sub SelectedProfilesChangedHandler(ByVal SelectedProfilesIndexes As Integer())
    Dim i, k As Integer
    Dim vSerie As List(Of Cycle)
    Dim vDateRanges As List(Of DateRange)
    vSerie = New List(Of Cycle)
    vDateRanges = New List(Of DateRange)
    ' The cycles and date ranges are copied out first because the Clear below discards the entries
    ' they come from.
    For i = 0 To ActiveDocument.SharedInfo.Series.CyclesCount - 1
      vSerie.Add(ActiveDocument.SharedInfo.Series(i).Cycle)
      vDateRanges.Add(ActiveDocument.SharedInfo.Series(i).DateRange)
    Next

    ActiveDocument.SharedInfo.Series.Clear()

    ' Profiles form the outer loop and cycles the inner loop, so entries are grouped by profile in
    ' selection order.
    For i = 0 To UBound(SelectedProfilesIndexes)
      For k = 0 To vSerie.Count - 1
        ActiveDocument.SharedInfo.Series.Add(New Serie(vProfiles(SelectedProfilesIndexes(i)), vSerie(k), vDateRanges(k)))
      Next
    Next

    ActiveDocument.Commit()
    ' The title comes from the selected profile names, and the dock container caption is set to
    ' match it.
    ActiveDocument.SharedInfo.Title = ProfilesNamesToString(SelectedProfilesIndexes)
    _ActiveDocumentInfo.DockContainerItem.Text = ActiveDocument.SharedInfo.Title

    ' Adds a placeholder sub-item only when bBirthday has none, so repeated selection changes
    ' never stack more placeholders.
    If bBirthday.SubItems.Count = 0 Then
      bBirthday.SubItems.Add(New ButtonItem("dummybirthdaybutton"))
    End If

    ' The tabs are rebuilt last, so they read the series as it stands after the change.
    SetupTabs()
  End Sub

  ''' <summary>
  ''' Clears the tab strip and adds one tab per profile key in the series, using the key as the tab
  ''' name and as its Tag. Each page's only control is an InfoPane, which UpdateTabsCycles and
  ''' UpdateTabsStartDate later reach through Controls(0). The loop counts from 1, so every index
  ''' into the tabs and keys uses i - 1.
  ''' </summary>
  Friend Sub SetupTabs()
    Tabs.Tabs.Clear()
    Dim t As Bio.Profile
    Dim i As Integer
    For i = 1 To ActiveDocument.SharedInfo.Series.ProfilesCount
      t = vProfiles(ActiveDocument.SharedInfo.Series.ProfilesKeys(i - 1))
      Tabs.Tabs.Add(ActiveDocument.SharedInfo.Series.ProfilesKeys(i - 1), t.FullName)
      With Tabs.Tabs(i - 1).TabPage
        ' The pane gets the range's start date together with the whole range, plus the current
        ' cycle and activity keys, so it can render without going back to the document.
        .Controls.Add(New InfoPane(ActiveDocument.SharedInfo.Series.ProfilesKeys(i - 1), ActiveDocument.SharedInfo.DateRange.StartDate, ActiveDocument.SharedInfo.DateRange, ActiveDocument.SharedInfo.Series.CyclesKeys, ActiveDocument.SharedInfo.ActivitiesKeys))
        .Controls(0).Dock = DockStyle.Fill
      End With
      ' Only Male gets the male icon; any other Gender value falls through to the female icon.
      If vProfiles(ActiveDocument.SharedInfo.Series.ProfilesKeys(i - 1)).Gender = Gender.Male Then
        Tabs.Tabs(i - 1).Appearance.Image = My.Resources.CommonIcons.male16
      Else
        Tabs.Tabs(i - 1).Appearance.Image = My.Resources.CommonIcons.female16
      End If
      Tabs.Tabs(i - 1).Tag = ActiveDocument.SharedInfo.Series.ProfilesKeys(i - 1)
    Next
  End Sub

  ''' <summary>
  ''' The tooltip provider is kept in the Tag of the tab's attached control. Clearing
  ''' _LastMouseOverTab also stops a later delay tick from reopening it.
  ''' </summary>
  Private Sub HideTabTooltip()
    If _LastMouseOverTab IsNot Nothing Then
      Dim t As TabSuperTooltipProvider = _LastMouseOverTab.AttachedControl.Tag
      t.Hide()
      _LastMouseOverTab = Nothing
    End If
  End Sub

  ''' <summary>
  ''' Does nothing for Nothing. It records the tab shown so HideTabTooltip knows which provider to
  ''' hide.
  ''' </summary>
  Private Sub ShowTabTooltip(ByVal tab As DevComponents.DotNetBar.TabItem)
    If tab Is Nothing Then
      Exit Sub
    End If
    Dim t As TabSuperTooltipProvider = tab.AttachedControl.Tag
    t.Show()
    _LastMouseOverTab = tab
  End Sub

  ''' <summary>
  ''' Stops the delay timer along with hiding the tooltip, so a tooltip that has not appeared yet is
  ''' cancelled.
  ''' </summary>
  Private Sub TabsTabStrip_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    HideTabTooltip()
    tTabsTooltipDisplayDelay.Stop()
  End Sub

  Private Sub TabsTabStrip_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
  End Sub

  ''' <summary>
  ''' Counts ticks until about 800 ms have passed and then shows the tooltip once. For example, an
  ''' Interval of 100 needs CInt(8) = 8 ticks, while an Interval of 300 rounds 2.67 up to 3 ticks,
  ''' which is 900 ms.
  ''' </summary>
  Private Sub tTabsTooltipDisplayDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTabsTooltipDisplayDelay.Tick
    _tooltiptimercounter += 1
    If _tooltiptimercounter = CInt(800 / tTabsTooltipDisplayDelay.Interval) Then
      _tooltiptimercounter = 0
      tTabsTooltipDisplayDelay.Stop()
      If _LastMouseOverTab IsNot Nothing Then
        ShowTabTooltip(_LastMouseOverTab)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Pushes the same cycle index array to every tab's InfoPane. It then calls RenderBioInfo rather
  ''' than the full Render, because only cycle data changed.
  ''' </summary>
  Private Sub UpdateTabsCycles(ByVal aCycleIndexes As Integer())
    Dim i As Integer
    Dim z As InfoPane
    For i = 0 To Tabs.Tabs.Count - 1
      z = Tabs.Tabs(i).TabPage.Controls(0)
      z.CyclesIndexes = aCycleIndexes
      z.RenderBioInfo()
      z = Nothing
    Next
  End Sub

  ''' <summary>
  ''' Sets the start date on every tab's InfoPane and calls a full Render, since the visible range
  ''' moves. It relies on Controls(0) being the InfoPane that SetupTabs placed there.
  ''' </summary>
  Private Sub UpdateTabsStartDate(ByVal aStartDate As Date)
    Dim i As Integer
    Dim z As InfoPane
    For i = 0 To Tabs.Tabs.Count - 1
      z = Tabs.Tabs(i).TabPage.Controls(0)
      z.StartDate = aStartDate
      z.Render()
      z = Nothing
    Next
  End Sub

  ''' <summary>
  ''' The ActivitiesData flag is True only when at least one activity is selected, so an empty array
  ''' switches activity data off. Commit runs only for the listed document types; any other type
  ''' keeps the new keys without committing.
  ''' </summary>
  Private Sub SelectedActivitiesChangedHandler(ByVal SelectedActivitiesIndexes As Integer())
    ActiveDocument.SharedInfo.ActivitiesKeys = SelectedActivitiesIndexes
    ActiveDocument.SharedInfo.Presentation.ActivitiesData = SelectedActivitiesIndexes.Length > 0
    Select Case ActiveDocumentType
      Case DocType.Calendar
        ActiveDocument.Commit()
      Case DocType.Timeline
        ActiveDocument.Commit()
      Case DocType.Report
        ActiveDocument.Commit()
      Case DocType.Text
        ActiveDocument.Commit()
      Case DocType.ThreatsOpportunities
        ActiveDocument.Commit()
    End Select

  End Sub

  ''' <summary>
  ''' The selected indexes are ignored here; the handler only passes NotFree its message and the
  ''' "cycles" key.
  ''' </summary>
  Private Sub SelectedCyclesChangedHandler(ByVal SelectedCyclesIndexes As Integer())
    NotFree("Free Edition allows you to view only Physical and Emotional cycles! Other cycles are not available for use in Free Edition!", "cycles")

  End Sub

#End Region

#Region "PlayStop"

  ''' <summary>
  ''' _autonavcnt counts timer ticks, and the range shifts only when the count equals the setting's
  ''' TotalSeconds. That Integer-to-Double equality is met only for a whole number of seconds. Each
  ''' shift treats those seconds as elapsed time. For example, with a 2 s setting and Value1 = 1000,
  ''' both ends move 2000 s every second tick.
  ''' </summary>
  Private Sub tPlayStop_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tPlayStop.Tick
    Dim kk As TimeSpan = My.Settings.NavigationAutoNavTick
    _autonavcnt += 1
    If _autonavcnt = kk.TotalSeconds Then
      _autonavcnt = 0
      With ActiveDocument.SharedInfo.AutoNavInfo
        ' The length is captured before either end moves, so both ends shift by the same amount
        ' and the span stays the same. For example, with a 10-day range and Value3 = 25, both ends
        ' move 2.5 days.
        Dim _DurationLength As TimeSpan = ActiveDocument.SharedInfo.DateRange.Length
        Select Case .Direction
          Case AutoNavDirection.Forwards
            Select Case .Type
              ' Real-time mode scales the elapsed seconds by Value1, which acts as a speed
              ' multiplier.
              Case AutoNavType.RealTimeBased
                ActiveDocument.SharedInfo.DateRange.StartDate = ActiveDocument.SharedInfo.DateRange.StartDate.AddSeconds(kk.TotalSeconds * .Value1)
                ActiveDocument.SharedInfo.DateRange.EndDate = ActiveDocument.SharedInfo.DateRange.EndDate.AddSeconds(kk.TotalSeconds * .Value1)
              ' Interval mode moves by the fixed TimeSpan in Value2, whatever the tick setting.
              Case AutoNavType.TimeIntervalBased
                ActiveDocument.SharedInfo.DateRange.StartDate = ActiveDocument.SharedInfo.DateRange.StartDate.Add(.Value2)
                ActiveDocument.SharedInfo.DateRange.EndDate = ActiveDocument.SharedInfo.DateRange.EndDate.Add(.Value2)
              Case AutoNavType.DurationBased
                ActiveDocument.SharedInfo.DateRange.StartDate = ActiveDocument.SharedInfo.DateRange.StartDate.AddSeconds(_DurationLength.TotalSeconds * (.Value3 / 100))
                ActiveDocument.SharedInfo.DateRange.EndDate = ActiveDocument.SharedInfo.DateRange.EndDate.AddSeconds(_DurationLength.TotalSeconds * (.Value3 / 100))
            End Select
          ' Backwards mirrors the forward cases exactly, subtracting the same amounts instead of
          ' adding them.
          Case AutoNavDirection.Backwards
            Select Case .Type
              Case AutoNavType.RealTimeBased
                ActiveDocument.SharedInfo.DateRange.StartDate = ActiveDocument.SharedInfo.DateRange.StartDate.Subtract(TD.FromSeconds(kk.TotalSeconds * .Value1))
                ActiveDocument.SharedInfo.DateRange.EndDate = ActiveDocument.SharedInfo.DateRange.EndDate.Subtract(TD.FromSeconds(kk.TotalSeconds * .Value1))
              Case AutoNavType.TimeIntervalBased
                ActiveDocument.SharedInfo.DateRange.StartDate = ActiveDocument.SharedInfo.DateRange.StartDate.Subtract(.Value2)
                ActiveDocument.SharedInfo.DateRange.EndDate = ActiveDocument.SharedInfo.DateRange.EndDate.Subtract(.Value2)
              Case AutoNavType.DurationBased
                ActiveDocument.SharedInfo.DateRange.StartDate = ActiveDocument.SharedInfo.DateRange.StartDate.Subtract(TD.FromSeconds(_DurationLength.TotalSeconds * (.Value3 / 100)))
                ActiveDocument.SharedInfo.DateRange.EndDate = ActiveDocument.SharedInfo.DateRange.EndDate.Subtract(TD.FromSeconds(_DurationLength.TotalSeconds * (.Value3 / 100)))
            End Select
        End Select
        ' The date range is committed before StartDateChangedH runs, so that method sees the
        ' shifted dates.
        ActiveDocument.Commit()
        StartDateChangedH()
      End With
    End If
  End Sub

  Private Sub bPlayStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPlayStop.Click
    PlayStop()
  End Sub

  ''' <summary>
  ''' The expand arrow gets a tooltip for the options menu. The main button describes either
  ''' starting or stopping, depending on whether the timer is running.
  ''' </summary>
  Private Sub bPlayStop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bPlayStop.MouseMove
    If bPlayStop.IsMouseOverExpand Then
      STip.SetSuperTooltip(sender, New SuperTooltipInfo("Click to see AutoNav Options", "", "Click to open a pop-up menu with different AutoNav options.", Nothing, Nothing, eTooltipColor.Yellow))
    Else
      With ActiveDocument.SharedInfo.AutoNavInfo
        ' Here Value1 is read as a number of seconds and split into days, hours, minutes and
        ' seconds. For example, 100000 shows as 1 day 3 hours 46 minutes 40 seconds.
        Dim _DurationLength As TimeSpan = TimeSpan.FromSeconds(.Value1)
        If tPlayStop.Enabled = False Then
          ' Choose is 1-based, so CInt(.Type) values 1, 2 and 3 pick the real-time, interval and
          ' percentage texts in that order.
          STip.SetSuperTooltip(sender, New SuperTooltipInfo("Start AutoNav", "", "Click to start AutoNav." & vbNewLine & vbNewLine & _
                                                            "Under current settings, this will move <b>start date</b> of the current view " & IIf(.Direction = AutoNavDirection.Forwards, "forwards ", "backwards ") & "by " & Choose(CInt(.Type), _
                                                            _DurationLength.Days & " days " & _DurationLength.Hours & " hours " & _DurationLength.Minutes & " minutes " & _DurationLength.Seconds & " seconds every second", _
                                                            .Value2.Days & " days " & .Value2.Hours & " hours " & .Value2.Minutes & " minutes " & .Value2.Seconds & " seconds every second", _
                                                            .Value3 & "% of current duration"), Nothing, Nothing, eTooltipColor.Yellow))
        Else
          STip.SetSuperTooltip(sender, New SuperTooltipInfo("Stop AutoNav", "", "Click to stop AutoNav.", Nothing, Nothing, eTooltipColor.Yellow))
        End If
      End With
    End If
  End Sub

  ''' <summary>
  ''' Ticks the preset item that matches the current AutoNav settings, touching only the group for
  ''' the active type. Any value without a preset ticks that group's Custom item. For example,
  ''' Value2 = 3 hours, or a TotalHours of 1.5, selects baviCustom.
  ''' </summary>
  Private Sub bPlayStop_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles bPlayStop.PopupOpen
    With ActiveDocument.SharedInfo.AutoNavInfo
      Select Case .Type
        Case AutoNavType.RealTimeBased
          Select Case .Value1
            Case 100
              bav100.Checked = True
            Case 1000
              bav1000.Checked = True
            Case 10000
              bav10000.Checked = True
            Case 100000
              bav100000.Checked = True
            Case Else
              bavCustom.Checked = True
          End Select
        Case AutoNavType.TimeIntervalBased
          Select Case .Value2.TotalHours
            Case 1
              bavi1.Checked = True
            Case 6
              bavi6.Checked = True
            Case 12
              bavi12.Checked = True
            Case 24
              bavi24.Checked = True
            Case Else
              baviCustom.Checked = True
          End Select
        Case AutoNavType.DurationBased
          Select Case .Value3
            Case 10
              bavs10.Checked = True
            Case 25
              bavs25.Checked = True
            Case 50
              bavs50.Checked = True
            Case 100
              bavs100.Checked = True
            Case Else
              bavsCustom.Checked = True
          End Select
      End Select
      ' Direction is ticked separately from the type group, so both check marks are refreshed each
      ' time the menu opens.
      Select Case .Direction
        Case AutoNavDirection.Forwards
          bavForwards.Checked = True
        Case AutoNavDirection.Backwards
          bavBackwards.Checked = True
      End Select
    End With
  End Sub

  ''' <summary>
  ''' Each Custom item opens the same dialog with the document's AutoNavInfo and the matching type
  ''' preselected.
  ''' </summary>
  Private Sub bavCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bavCustom.Click
    Dim cc As New CustomAutoNav()
    cc.AutoNavInfo = ActiveDocument.SharedInfo.AutoNavInfo
    cc.NewAutoNavType = AutoNavType.RealTimeBased
    ShowTranslucentForm(cc)
  End Sub
  Private Sub baviCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles baviCustom.Click
    Dim cc As New CustomAutoNav()
    cc.AutoNavInfo = ActiveDocument.SharedInfo.AutoNavInfo
    cc.NewAutoNavType = AutoNavType.TimeIntervalBased
    ShowTranslucentForm(cc)
  End Sub
  Private Sub bavsCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bavsCustom.Click
    Dim cc As New CustomAutoNav()
    cc.AutoNavInfo = ActiveDocument.SharedInfo.AutoNavInfo
    cc.NewAutoNavType = AutoNavType.DurationBased
    ShowTranslucentForm(cc)
  End Sub

  ''' <summary>
  ''' The preset is chosen by the sender's Name. Type is switched to real-time first, so a Name not
  ''' listed changes the type but leaves Value1 as it was.
  ''' </summary>
  Private Sub bav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bav100.Click, bav1000.Click, bav10000.Click, bav100000.Click
    With ActiveDocument.SharedInfo.AutoNavInfo
      .Type = AutoNavType.RealTimeBased
      Select Case DirectCast(sender, ButtonItem).Name
        Case "bav100"
          .Value1 = 100
        Case "bav1000"
          .Value1 = 1000
        Case "bav10000"
          .Value1 = 10000
        Case "bav100000"
          .Value1 = 100000
      End Select
    End With
  End Sub
  ''' <summary>
  ''' Interval presets store hours as a TimeSpan in Value2; each tick shifts the range by exactly
  ''' this amount.
  ''' </summary>
  Private Sub bavi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bavi1.Click, bavi6.Click, bavi12.Click, bavi24.Click
    With ActiveDocument.SharedInfo.AutoNavInfo
      .Type = AutoNavType.TimeIntervalBased
      Select Case DirectCast(sender, ButtonItem).Name
        Case "bavi1"
          .Value2 = TD.FromHours(1)
        Case "bavi6"
          .Value2 = TD.FromHours(6)
        Case "bavi12"
          .Value2 = TD.FromHours(12)
        Case "bavi24"
          .Value2 = TD.FromHours(24)
      End Select
    End With
  End Sub
  ''' <summary>
  ''' Percentage presets store a whole percent in Value3, which the tick divides by 100 and applies
  ''' to the range length.
  ''' </summary>
  Private Sub bavs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bavs10.Click, bavs25.Click, bavs50.Click, bavs100.Click
    With ActiveDocument.SharedInfo.AutoNavInfo
      .Type = AutoNavType.DurationBased
      Select Case DirectCast(sender, ButtonItem).Name
        Case "bavs10"
          .Value3 = 10
        Case "bavs25"
          .Value3 = 25
        Case "bavs50"
          .Value3 = 50
        Case "bavs100"
          .Value3 = 100
      End Select
    End With
  End Sub
  ''' <summary>
  ''' Only the direction changes; a running timer uses it from its next shift.
  ''' </summary>
  Private Sub bavForwards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bavForwards.Click
    ActiveDocument.SharedInfo.AutoNavInfo.Direction = AutoNavDirection.Forwards
  End Sub

  Private Sub bavBackwards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bavBackwards.Click
    ActiveDocument.SharedInfo.AutoNavInfo.Direction = AutoNavDirection.Backwards
  End Sub


  ''' <summary>
  ''' Toggles on the timer's Enabled state rather than IsPlaying. After PausePlay the timer is off
  ''' while IsPlaying stays True, so a click then takes the start branch.
  ''' </summary>
  Private Sub PlayStop()
    If tPlayStop.Enabled = False Then
      bPlayStop.Image = My.Resources.CommonIcons.stop32
      ActiveDocument.SharedInfo.Presentation.IsPlaying = True
      ActiveDocument.SharedInfo.AutoNavInfo.Enabled = True
      tPlayStop.Enabled = True

    Else
      bPlayStop.Image = My.Resources.CommonIcons.play32
      ActiveDocument.SharedInfo.Presentation.IsPlaying = False
      ActiveDocument.SharedInfo.AutoNavInfo.Enabled = False
      tPlayStop.Enabled = False
      ' When the setting allows, stopping adds one history entry tagged AutoNav with the range
      ' reached.
      If My.Settings.NavigationHistoryIncludeAutoNav Then
        ActiveDocument.SharedInfo.Navigation.AddToHistory(ActiveDocument.SharedInfo.DateRange, ActiveDocument.SharedInfo.TimeInterval, ActiveDocumentType, NavigationAction.AutoNav)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Turns the timer back on only if a run was in progress when PausePlay was called; IsPlaying
  ''' itself is left unchanged.
  ''' </summary>
  Friend Sub ResumePlay()
    If ActiveDocument.SharedInfo.Presentation.IsPlaying Then
      tPlayStop.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Stops the timer without clearing IsPlaying, so ResumePlay can tell that a run should continue.
  ''' </summary>
  Friend Sub PausePlay()
    If ActiveDocument.SharedInfo.Presentation.IsPlaying Then
      tPlayStop.Enabled = False
    End If
  End Sub
#End Region

#Region "AutoNav Settings"

  ''' <summary>
  ''' Opens the full settings dialog with the real-time page preselected.
  ''' </summary>
  Private Sub rbAutoNav_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbAutoNav.DialogLauncherMouseDown
    Dim cc As New CustomAutoNav()
    cc.AutoNavInfo = ActiveDocument.SharedInfo.AutoNavInfo
    cc.NewAutoNavType = AutoNavType.RealTimeBased
    ShowTranslucentForm(cc)
  End Sub

  ''' <summary>
  ''' Builds the dialog only to capture its image and shrink it to a 150 by 150 thumbnail for the
  ''' tooltip. The full capture is disposed only when ResizeImage returned a different image, and
  ''' the thumbnail is left for the tooltip to show.
  ''' </summary>
  Private Sub rbAutoNav_DialogLauncherMouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles rbAutoNav.DialogLauncherMouseEnter
    Dim cc As New CustomAutoNav
    cc.AutoNavInfo = ActiveDocument.SharedInfo.AutoNavInfo
    cc.NewAutoNavType = AutoNavType.RealTimeBased
    Dim cap As Image = FGraphics.ScreenCaptureForm(cc)
    Dim z As Image = FGraphics.ResizeImage(cap, 150, 150)
    If z IsNot cap Then cap.Dispose()
    cc.Dispose()
    STip.SetSuperTooltip(sender, New SuperTooltipInfo("AutoNav Advanced Settings", "", "Click to open AutoNav settings dialog, where you can configure AutoNav functionality.", z, Nothing, eTooltipColor.Yellow))
  End Sub

#End Region

#Region "Navigation History"

  ''' <summary>
  ''' Opens the history dialog non-modally, after Prepare has loaded it with the active document.
  ''' </summary>
  Private Sub rbHistory_DialogLauncherMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbHistory.DialogLauncherMouseDown
    Dim l As New NavigationHistory
    l.Prepare(ActiveDocument)
    ShowTranslucentFormNonModal(l)
  End Sub

  ''' <summary>
  ''' Uses the same capture, resize and dispose steps as the AutoNav launcher to show a thumbnail of
  ''' the history dialog.
  ''' </summary>
  Private Sub rbHistory_DialogLauncherMouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles rbHistory.DialogLauncherMouseEnter
    Dim l As New NavigationHistory
    l.Prepare(ActiveDocument)
    Dim cap As Image = FGraphics.ScreenCaptureForm(l)
    Dim z As Image = FGraphics.ResizeImage(cap, 150, 150)
    If z IsNot cap Then cap.Dispose()
    l.Dispose()
    STip.SetSuperTooltip(sender, New SuperTooltipInfo("Navigation History", "", "Click to open Navigation History dialog to easily switch between different navigation states of current view.", z, Nothing, eTooltipColor.Yellow))
  End Sub

#End Region

#Region "Navigation history (in coding buttons)"

  ''' <summary>
  ''' Detaches bHistoryClick from each old sub-item before clearing, so discarded items no longer
  ''' reference this form. Any failure in RemoveHandler is ignored.
  ''' </summary>
  Private Sub ClearHistorySubitems(ByVal b As ButtonItem)
    Dim bi As ButtonItem
    For Each bi In b.SubItems
      Try
        RemoveHandler bi.Click, AddressOf bHistoryClick
      Catch
      End Try
    Next
    b.SubItems.Clear()
  End Sub

  ''' <summary>
  ''' The Tag holds the history index stored when the popup was built.
  ''' </summary>
  Private Sub bHistoryClick(ByVal sender As Object, ByVal e As EventArgs)
    Dim b As ButtonItem = DirectCast(sender, ButtonItem)
    ActiveDocument.SharedInfo.Navigation.NavigateToPosition(CInt(b.Tag))
  End Sub

  Private Sub bHistoryFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bHistoryFirst.Click
    ActiveDocument.SharedInfo.Navigation.NavigateFirst()
  End Sub

  ''' <summary>
  ''' Each tooltip is set only while its button is enabled, and shows the details of the history
  ''' entry that button leads to.
  ''' </summary>
  Private Sub bHistoryFirst_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles bHistoryFirst.MouseEnter
    Dim b As ButtonItem = DirectCast(sender, ButtonItem)
    If b.Enabled Then STip.SetSuperTooltip(b, New SuperTooltipInfo("Navigate to First View", "", GetNavigationItemTip(ActiveDocument.SharedInfo.Navigation.History(0)), Nothing, Nothing, eTooltipColor.Yellow))
  End Sub

  Private Sub bHistoryBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bHistoryBack.Click
    ActiveDocument.SharedInfo.Navigation.NavigateBackwards(1)
  End Sub

  Private Sub bHistoryBack_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles bHistoryBack.MouseEnter
    Dim b As ButtonItem = DirectCast(sender, ButtonItem)
    ' The lookup at Position - 1 needs Position to be at least 1.
    If b.Enabled Then STip.SetSuperTooltip(b, New SuperTooltipInfo("Navigate to Previous View", "", GetNavigationItemTip(ActiveDocument.SharedInfo.Navigation.History(ActiveDocument.SharedInfo.Navigation.Position - 1)), Nothing, Nothing, eTooltipColor.Yellow))
  End Sub

  ''' <summary>
  ''' Rebuilds the Back submenu each time it opens, listing entries from Position - 1 downward. The
  ''' count comes from GetSmallerValue of the step setting and Position, and the lowest index
  ''' visited is Position - count. For example, Position 3 with a count of 3 lists indexes 2, 1 and
  ''' 0.
  ''' </summary>
  Private Sub bHistoryBack_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles bHistoryBack.PopupOpen
    Dim b As ButtonItem = DirectCast(sender, ButtonItem)
    ClearHistorySubitems(b)
    Dim h As Navigation = ActiveDocument.SharedInfo.Navigation
    Dim _cnt As Integer = GetSmallerValue(My.Settings.NavigationHistoryStepItems, h.Position)
    Dim i As Integer
    Dim a As ButtonItem
    Dim bi As NavigationItem
    For i = 1 To _cnt
      bi = h.History(h.Position - i)
      a = New ButtonItem
      With a
        .Name = "bi_hist_b_" & i
        Select Case bi.NavigationAction
          Case NavigationAction.ChangeView
            ' A view change is labelled as previous type -> this type. Index 0 has no predecessor,
            ' so its title is used instead.
            If h.Position - i > 0 Then
              .Text = h.History(h.Position - i - 1).DocumentType.ToString & " -> " & bi.DocumentType.ToString
            Else
              .Text = bi.Title
            End If
          Case Else
            .Text = bi.Title
        End Select

        .Tag = (h.Position - i)
        ' ILViewsSmall is indexed by DocumentType - 1, so its image order must follow the document
        ' type values starting at 1.
        If My.Settings.NavigationHistoryIncludeView Then .Image = ILViewsSmall.Images(bi.DocumentType - 1)
      End With
      STip.SetSuperTooltip(a, New SuperTooltipInfo("Navigate to View", "", GetNavigationItemTip(bi), Nothing, Nothing, eTooltipColor.Yellow))
      AddHandler a.Click, AddressOf bHistoryClick
      b.SubItems.Add(a)
    Next
  End Sub

  Private Sub bHistoryLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bHistoryLast.Click
    ActiveDocument.SharedInfo.Navigation.NavigateLast()
  End Sub

  Private Sub bHistoryLast_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles bHistoryLast.MouseEnter
    Dim b As ButtonItem = DirectCast(sender, ButtonItem)
    ' The last entry is at History.Count - 1, whatever the current Position is.
    If b.Enabled Then STip.SetSuperTooltip(b, New SuperTooltipInfo("Navigate to Last View", "", GetNavigationItemTip(ActiveDocument.SharedInfo.Navigation.History(ActiveDocument.SharedInfo.Navigation.History.Count - 1)), Nothing, Nothing, eTooltipColor.Yellow))
  End Sub

#End Region

End Class
