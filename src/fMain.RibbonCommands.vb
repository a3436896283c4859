' Hosts the ribbon, tray-menu and help commands of the main form, with almost every handler
' forwarding to a SharedGUI routine. The View handlers change the active document's
' SharedInfo.Presentation settings, and only when ADExists reports an active document. The copy
' handlers read the current _ActiveDocumentItem. The tray handlers share MinMaxTray, which keeps
' the pre-minimize window state in _prevstate so a restore can return to it. The mouse-enter
' handlers pass SharedGUI.ShowTutorTip the on-screen bounds of the hovered control so the tip can
' be placed beside it.
Partial Friend Class fMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Controls "

#End Region

#Region " Properties "

#End Region

#Region " Methods "

#Region " View: Presentation "

    ' ---- toggle grid
    Private Sub bGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bGrid.Click
        ' The button's Checked state flips on every click, even with no document open. Only after
        ' the flip is the new value copied into the presentation, so the document always receives
        ' the state the button now shows.
        bGrid.Checked = Not bGrid.Checked
        ' Without an active document, ActiveDocument would have no presentation to write to, so
        ' the setting is kept only on the button.
        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.Grid = bGrid.Checked
        End If
    End Sub

    ' ---- toggle legend
    Private Sub bLegend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bLegend.Click
        ' Same flip-then-store pattern as the grid toggle, applied to the legend flag.
        bLegend.Checked = Not bLegend.Checked
        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.Legend = bLegend.Checked
        End If
    End Sub

    ' ---- toggle week numbers
    Private Sub bWeekNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bWeekNumbers.Click
        bWeekNumbers.Checked = Not bWeekNumbers.Checked
        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.WeekNumbers = bWeekNumbers.Checked
        End If
    End Sub

    ' ---- toggle chronological order
    Private Sub bChrono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bChrono.Click
        ' Chronological order follows the same pattern; the presentation gets the button's new
        ' Checked value.
        bChrono.Checked = Not bChrono.Checked
        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.ChronologicalOrder = bChrono.Checked
        End If
    End Sub

    ' ---- calendar views
    Private Sub bcvDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bcvDay.Click
        ' The calendar view buttons do not change their own Checked state. They only write the
        ' chosen CalendarViewType to the presentation, and nothing happens when no document is
        ' active.
        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.CalendarView = Main.CalendarViewType.DayView
        End If
    End Sub

    Private Sub bcvWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bcvWeek.Click
        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.CalendarView = Main.CalendarViewType.WeekView
        End If
    End Sub

    Private Sub bcvMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bcvMonth.Click
        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.CalendarView = Main.CalendarViewType.MonthView
        End If
    End Sub

    ' ---- image set gallery closed: re-check the active image set
    Private Sub ISGallery_GalleryPopupClose(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ISGallery.GalleryPopupClose
        ' Closing the gallery popup sets Checked on the item that matches the ImageIndex stored in
        ' the document's presentation. The check mark therefore reflects the document's saved
        ' image set, whatever happened in the popup.
        If ADExists Then
            GetImageSetUIItemByIndex(ActiveDocument.SharedInfo.Presentation.ImageIndex).Checked = True
        End If
    End Sub

#End Region

#Region " Tools and Application "

    Private Sub bExportOutlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bExportOutlook.Click
        ' No export takes place. The click only shows the not-available message, passing a short
        ' tag string with it.
        SharedGUI.NotFree("Outlook export capabilities are not available in Free Edition!", "outlook")
    End Sub

    Private Sub bToolOIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bToolOIC.Click
        SharedGUI.ShowOICDialog(False)
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bt2Exit.Click
        SharedGUI.DoExit()
    End Sub

    ''' <summary>
    ''' One handler serves three buttons from different menus, so they all open the same About
    ''' dialog.
    ''' </summary>
    Private Sub bAboutBS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bAbout.Click, bHelpAbout.Click, b2TrayAbout.Click
        SharedGUI.ShowAboutDialog()
    End Sub

    Private Sub bShowMyStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles b2ShowMyStatus.Click
        DisplayNITip()
    End Sub

#End Region

#Region " Tray and Clipboard "

    ' ---- user wants to copy Value
    Private Sub bCopyValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bCopyValue.Click
        ' Any exception is swallowed, whether from the clipboard or from converting the item's
        ' Value to text. A failed copy leaves the clipboard and UI unchanged and shows no message.
        Try
            Clipboard.SetText(CStr(_ActiveDocumentItem.Value))
        Catch
        End Try
    End Sub

    ' ---- user wants to copy Text
    Private Sub bCopyText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bCopyText.Click
        ' Copies the item's Description instead of its Value, with the same silent handling of any
        ' exception.
        Try
            Clipboard.SetText(_ActiveDocumentItem.Description)
        Catch
        End Try
    End Sub

    ' ---- actual min/max to/from tray
    Private Sub MinMaxTray()
        ' The direction depends on the current WindowState, not on which button was clicked. Any
        ' non-minimized state (Normal or Maximized) is first saved in _prevstate, then the form is
        ' minimized. _prevstate is written only on this branch.
        If Me.WindowState <> FormWindowState.Minimized Then ' ---- minimize to tray
            Me.b2MinMaxTray.Text = "&Restore Main Window"

            ' ---- store current state and minimize to tray
            _prevstate = Me.WindowState
            Me.WindowState = FormWindowState.Minimized
            ' Hiding the taskbar button leaves the form reachable only through the tray menu,
            ' whose label now offers to restore it.
            Me.ShowInTaskbar = False

        Else ' ---- restore form to previous state
            Me.b2MinMaxTray.Text = "&Minimize to Tray"

            ' Restores the state saved when the form was minimized. For example, minimizing from
            ' Maximized stores Maximized, and this line puts the window back to Maximized rather
            ' than Normal.
            Me.WindowState = _prevstate

            ' Activation happens after the state change so the restored window receives focus.
            Me.Activate()

            ' ---- this things needs to be *FORCED* because "bringing-to-front trick" prevents proper window activation
            If Me.ShowInTaskbar = False Then
                Me.ShowInTaskbar = True
            End If
        End If
    End Sub

    ' ---- Min/Max to/from Tray
    Private Sub bMinMaxTray_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles b2MinMaxTray.Click
        ' Both tray entry points call the same routine, so a click on either one toggles the form
        ' in the same direction.
        MinMaxTray()
    End Sub

    ' ---- Min/Max to/from Tray
    Private Sub bsMaxMinTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bsMaxMinTray.Click
        MinMaxTray()
    End Sub

#End Region

#Region " Home: Options "

    ' ---- right Options button: open up Options dialog
    Private Sub bHomeOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bt2Options.Click, bOptions2.Click, bHomeOptions.Click
        ' These three buttons pass -1. The category buttons below each pass their own fixed number
        ' to the same dialog call.
        SharedGUI.ShowOptionsDialog(-1)
    End Sub

    Private Sub bOGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bOGeneral.Click
        SharedGUI.ShowOptionsDialog(1)
    End Sub

    Private Sub bOUI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bOUI.Click
        SharedGUI.ShowOptionsDialog(3)
    End Sub

    Private Sub bOViews_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bOViews.Click
        SharedGUI.ShowOptionsDialog(6)
    End Sub

    Private Sub bONavigation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bONavigation.Click
        SharedGUI.ShowOptionsDialog(5)
    End Sub

#End Region

#Region " Web and Help "

    Private Sub bMoreLics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bMoreLics.Click
        SharedGUI.Buy("buymenu")
    End Sub

    Private Sub bWebHomepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bWebHomepage.Click
        SharedGUI.VisitHomepage()
    End Sub

    ''' <summary>
    ''' Does exactly what bWebHomepage does, giving a second button with the same action.
    ''' </summary>
    Private Sub bWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bWeb.Click
        SharedGUI.VisitHomepage()
    End Sub

    Private Sub bWebUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bWebUpdates.Click
        SharedGUI.CheckForUpdates()
    End Sub

    Private Sub bWebUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bWebUpgrade.Click
        SharedGUI.UpgradeEdition()
    End Sub

    Private Sub bWebRequestFeature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bWebRequestFeature.Click
        SharedGUI.RequestFeature()
    End Sub

    Private Sub bWebSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bWebSupport.Click
        SharedGUI.LaunchSupport()
    End Sub

    Private Sub btHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btHelp.Click
        ' Opens help with the same -1 argument as bHelpContents, so both buttons reach the same
        ' help entry.
        SharedGUI.LaunchHelp(-1)
    End Sub

    Private Sub btsEncyclopedia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btsEncyclopedia.Click
        SharedGUI.ShowEncyclopedia(Me)
    End Sub

    Private Sub bHNewProfileWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bHNewProfileWizard.Click
        SharedGUI.ShowProfileDialog(-1)
    End Sub

#End Region

#Region " Tutor Tips "

    Private Sub Tabs_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Tabs.MouseEnter
        ' The anchor rectangle is made from the first tab page's top-left corner converted to
        ' screen coordinates, plus that page's size. The tip is placed against the page area on
        ' screen rather than the tab strip, and FavorTop asks for placement above it.
        SharedGUI.ShowTutorTip("ip", New Rectangle(Tabs.Tabs(0).TabPage.PointToScreen(New Point(0, 0)), Tabs.Tabs(0).TabPage.Size), Main.TutorPos.FavorTop)
    End Sub

    Private Sub rbStartDate_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbStartDate.MouseEnter
        ' Each ribbon-bar handler below builds its rectangle from its own control's screen origin
        ' and size, and passes its own key string and FavorBottom.
        SharedGUI.ShowTutorTip("sd", New Rectangle(rbStartDate.PointToScreen(New Point(0, 0)), rbStartDate.Size), Main.TutorPos.FavorBottom)
    End Sub

    Private Sub rbTI_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbTI.MouseEnter
        SharedGUI.ShowTutorTip("ti", New Rectangle(rbTI.PointToScreen(New Point(0, 0)), rbTI.Size), Main.TutorPos.FavorBottom)
    End Sub

    Private Sub rbZoom_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbZoom.MouseEnter
        SharedGUI.ShowTutorTip("zoom", New Rectangle(rbZoom.PointToScreen(New Point(0, 0)), rbZoom.Size), Main.TutorPos.FavorBottom)
    End Sub

    Private Sub rbDuration_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbDuration.MouseEnter
        SharedGUI.ShowTutorTip("dur", New Rectangle(rbDuration.PointToScreen(New Point(0, 0)), rbDuration.Size), Main.TutorPos.FavorBottom)
    End Sub

    Private Sub rbHistory_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbHistory.MouseEnter
        SharedGUI.ShowTutorTip("history", New Rectangle(rbHistory.PointToScreen(New Point(0, 0)), rbHistory.Size), Main.TutorPos.FavorBottom)
    End Sub

    Private Sub rbAutoNav_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbAutoNav.MouseEnter
        SharedGUI.ShowTutorTip("autonav", New Rectangle(rbAutoNav.PointToScreen(New Point(0, 0)), rbAutoNav.Size), Main.TutorPos.FavorBottom)
    End Sub

#End Region

#Region " Image Sets "

    Private Sub rbVP_DialogLauncherMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles rbVP.DialogLauncherMouseDown
        ' The image set editor opens on mouse down over the ribbon bar's dialog launcher, not on a
        ' click.
        SharedGUI.ShowImageSetEditor()
    End Sub

    Private Sub rbVP_DialogLauncherMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbVP.DialogLauncherMouseEnter
        ' The tooltip is attached to the sender on every mouse enter, with an empty second text
        ' and no images. Its colour is given as a numeric value cast to eTooltipColor.
        STip.SetSuperTooltip(CType(sender, System.ComponentModel.IComponent), New DevComponents.DotNetBar.SuperTooltipInfo("Manage Image Sets", "", "Click to open Image Sets Manager dialog, where you can edit existing image sets and create new ones.", Nothing, Nothing, CType(18, DevComponents.DotNetBar.eTooltipColor)))
    End Sub

#End Region

    Private Sub bHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bHelpContents.Click
        SharedGUI.LaunchHelp(-1)
    End Sub

#End Region

End Class ' fMain
