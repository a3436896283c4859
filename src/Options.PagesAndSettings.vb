' Backs an options dialog whose side menu buttons switch between the pages of a tab control, with
' Prepare filling the controls from the saved settings before the dialog is shown. Several numeric
' editors are data-bound and write into Settings.Default as they change, while the main profile,
' auto-navigation tick and zodiac set are copied into settings only by DoOK, which then saves. OK
' runs DoOK and then closes; Close only closes. Two link handlers reset saved confirmation flags
' and tutor tips.
Imports DevComponents.DotNetBar
Imports Infragistics.Win

Partial Friend Class Options
    Inherits Valmelor.ContainerForm

    Private Sub ButtonItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        ' Each page button checks itself and selects the tab one below its own number, so button 1
        ' shows tab index 0.
        ButtonItem1.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(0)
    End Sub

    Private Sub ButtonItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        ButtonItem2.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(1)
    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        ButtonItem3.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(2)
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        ButtonItem4.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(3)
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        ButtonItem5.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(4)
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        ButtonItem6.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(5)
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        ButtonItem7.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(6)
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        ' Button 8 opens no tab; the dialog is closed first and then the separate dialog is shown.
        ButtonItem8.Checked = True
        DoClose()
        ShowOICDialog(True)
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        ButtonItem9.Checked = True
        Tabs.SelectedTab = Tabs.Tabs(8)
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        NotFree("Numerology Support is not available in Free Edition!", "numerology")
    End Sub

    ''' <summary>
    ''' aPage is a one-based page number; -1, 0 and 8 leave the tab selection unchanged. For example
    ''' aPage = 3 selects Tabs(2) and checks ButtonItem3.
    ''' </summary>
    Friend Sub Prepare(Optional ByVal aPage As Integer = -1)
        If aPage <> -1 And aPage <> 0 And aPage <> 8 Then
            Tabs.SelectedTab = Tabs.Tabs(aPage - 1)
        End If

        Select Case aPage
            Case 2
                ButtonItem2.Checked = True
            Case 3
                ButtonItem3.Checked = True
            Case 4
                ButtonItem4.Checked = True
            Case 5
                ButtonItem5.Checked = True
            Case 6
                ButtonItem6.Checked = True
            Case 7
                ButtonItem7.Checked = True
            Case 9
                ButtonItem9.Checked = True
            Case 10
                ButtonItem10.Checked = True
            ' Covers -1, 0, 1, 8 and any other unlisted value, so the first button ends up
            ' checked.
            Case Else
                ButtonItem1.Checked = True
        End Select

        Dim vItem As ValueListItem

        ' Profile items are appended to whatever the list already holds, keyed by profile ID with
        ' the full name as text.
        For Each vPr As KeyValuePair(Of Integer, Bio.Profile) In vProfiles
            vItem = New ValueListItem(vPr.Value.ID, vPr.Value.FullName)

            ' Profiles whose gender is neither Male nor Female get no image.
            Select Case vPr.Value.Gender
                Case Bio.Gender.Male
                    vItem.Appearance.Image = cached_rsc_male16
                Case Bio.Gender.Female
                    vItem.Appearance.Image = cached_rsc_female16
            End Select

            Me.list_gen_mainprofile.Items.Add(vItem)
        Next vPr

        Dim vFoundMainProfile As Integer = My.Settings.MainProfileID

        ' The item whose ID equals the saved main profile is selected; if none matches, nothing is
        ' selected and DoOK keeps the old ID.
        For Each vItem In Me.list_gen_mainprofile.Items
            If CInt(vItem.DataValue) = vFoundMainProfile Then
                Me.list_gen_mainprofile.SelectedItem = vItem
                Exit For
            End If
        Next vItem

        ' OnPropertyChanged pushes every change of this editor straight into the setting, before
        ' OK is pressed; the next line still loads the current value into the editor.
        une_nav_sdsubs.DataBindings.Add(New Binding("Value", Settings.Default, "NavigationStepItems", True, DataSourceUpdateMode.OnPropertyChanged))
        une_nav_sdsubs.Value = My.Settings.NavigationStepItems

        une_nav_histsubs.DataBindings.Add(New Binding("Value", Settings.Default, "NavigationHistoryStepItems", True, DataSourceUpdateMode.OnPropertyChanged))
        une_nav_histsubs.Value = My.Settings.NavigationHistoryStepItems

        une_nav_zoomp.DataBindings.Add(New Binding("Value", Settings.Default, "NavigationMouseWheelZoomPercentage", True, DataSourceUpdateMode.OnPropertyChanged))
        une_nav_zoomp.Value = My.Settings.NavigationMouseWheelZoomPercentage

        une_nav_zoomm.DataBindings.Add(New Binding("Value", Settings.Default, "NavigationMouseWheelMovePercentage", True, DataSourceUpdateMode.OnPropertyChanged))
        une_nav_zoomm.Value = My.Settings.NavigationMouseWheelMovePercentage

        ' Not data-bound: the stored TimeSpan is shown as whole seconds here and rebuilt in DoOK,
        ' so 90 becomes a span of one minute thirty seconds.
        une_nav_antick.Value = My.Settings.NavigationAutoNavTick.TotalSeconds


        une_view_dp.DataBindings.Add(New Binding("Value", Settings.Default, "ViewsValueDecimalPlaces", True, DataSourceUpdateMode.OnPropertyChanged))
        une_view_dp.Value = My.Settings.ViewsValueDecimalPlaces

        une_view_gthick.DataBindings.Add(New Binding("Value", Settings.Default, "ViewsGraphLineThickness", True, DataSourceUpdateMode.OnPropertyChanged))
        une_view_gthick.Value = My.Settings.ViewsGraphLineThickness


        une_gen_notifymins.DataBindings.Add(New Binding("Value", Settings.Default, "TrayStatusNotificationsMins", True, DataSourceUpdateMode.OnPropertyChanged))
        une_gen_notifymins.Value = My.Settings.TrayStatusNotificationsMins

        ' Any stored value other than 1 selects the second zodiac set.
        If My.Settings.AstrologyUIZodiacSet = 1 Then
            b_astro_zis1.Checked = True
        Else
            b_astro_zis2.Checked = True
        End If
    End Sub

    Private Sub DoOK()
        ' If no profile is selected, the saved main profile ID is kept as it is.
        If list_gen_mainprofile.SelectedItem IsNot Nothing Then
            My.Settings.MainProfileID = CInt(list_gen_mainprofile.SelectedItem.DataValue)
        End If

        ' Converts the seconds entered back into the TimeSpan the setting stores.
        My.Settings.NavigationAutoNavTick = TimeSpan.FromSeconds(CDbl(une_nav_antick.Value))

        ' Both zodiac settings are kept at the same value, 1 or 2.
        If b_astro_zis1.Checked Then
            My.Settings.AstrologyUIZodiacSet = 1
            My.Settings.UIZodiacImageSet = 1
        Else
            My.Settings.AstrologyUIZodiacSet = 2
            My.Settings.UIZodiacImageSet = 2
        End If

        ' Saving happens only here, so values written by the bindings reach storage when OK is
        ' pressed or another Save runs.
        My.Settings.Save()
        ' Read after Save so the cached rich-UI flag and the tray timer follow the stored
        ' settings.
        vRichUI = My.Settings.UIRich

        fMain.tNI.Enabled = My.Settings.TrayStatusNotifications
    End Sub

    Private Sub DoClose()
        CloseTranslucentForm(Me)
    End Sub

    Private Sub bClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bClose.Click
        DoClose()
    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOK.Click
        ' The controls are read before the form is closed.
        DoOK()
        DoClose()
    End Sub

    ''' <summary>
    ''' Turns every listed confirmation prompt back on and stores the change at once, independent of
    ''' OK.
    ''' </summary>
    Private Sub ll_ui_ResetConfirmations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ll_ui_ResetConfirmations.Click
        Messages.Default.DeleteActivityFolderShow = True
        Messages.Default.DeleteActivityShow = True
        Messages.Default.DeleteCycleShow = True
        Messages.Default.DeleteDefaultProfileShow = True
        Messages.Default.DeleteISGroupShow = True
        Messages.Default.DeleteISShow = True
        Messages.Default.DeletePreinstalledISShow = True
        Messages.Default.DeleteProfileShow = True
        Messages.Default.ExitNewProfileWizardShow = True
        Messages.Default.UpdatesShow = True

        Messages.Default.Save()
    End Sub

    Private Sub b_astro_zis1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_astro_zis1.Click
        ' The clicked button toggles and the other takes the opposite state, so exactly one stays
        ' checked; clicking the checked button therefore switches to the other set.
        b_astro_zis1.Checked = Not b_astro_zis1.Checked
        b_astro_zis2.Checked = Not b_astro_zis1.Checked
    End Sub

    Private Sub b_astro_zis2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_astro_zis2.Click
        ' Mirror of the handler above for the second zodiac set.
        b_astro_zis2.Checked = Not b_astro_zis2.Checked
        b_astro_zis1.Checked = Not b_astro_zis2.Checked
    End Sub

    Private Sub ll_help_ResetTutor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ll_help_ResetTutor.Click
        ResetTutorTips()
    End Sub

End Class
