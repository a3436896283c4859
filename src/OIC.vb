' Turns the active document into a list of calendar items and hands the ones the user keeps ticked
' to AddAppointment. The items are the selected profile's daily cycle values, its daily activities
' and each day's moon phase. Prepare must run first: it sets _isloading so that the change
' handlers, fired while LoadOptions and LoadExportOptions fill the controls, do not rebuild the
' list, then builds it once with Preview and opens either the options page or the export page.
' Afterwards each date picker, source toggle and the profile combo copies its value into a field
' and calls Preview, which rebuilds dt from those fields. The options page reads and writes
' reminder and importance settings through My.Settings and the vo_ values.
Imports Janus.Windows.GridEX
Imports Janus.Data
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win

Friend Class OIC

    ''' <summary>
    ''' Single table shared by Preview (fills it and recreates its columns), the grid (bound to it)
    ''' and Export (reads the ticked rows, then empties it).
    ''' </summary>
    Private dt As DataTable
    Private _startdate As Date
    Private _enddate As Date
    ''' <summary>
    ''' Position in ProfilesKeys of the chosen profile; Preview uses it both to look up the profile
    ''' and to pick that profile's block of columns in the cycles data.
    ''' </summary>
    Private _pindex As Integer
    Private _cycles As Boolean
    Private _activities As Boolean
    Private _moon As Boolean
    ''' <summary>
    ''' While true, the change handlers only store their values and skip Preview, so Prepare
    ''' triggers a single rebuild instead of one per control.
    ''' </summary>
    Private _isloading As Boolean = False
    ''' <summary>
    ''' Set only when Prepare opens the export page; together with _Shown it limits the tutor tip to
    ''' the first Shown event in export mode.
    ''' </summary>
    Private _isExport As Boolean = False
    Private _Shown As Boolean = False
    ''' <summary>
    ''' Maps a combo position to a ProfilesKeys position; LoadExportOptions fills it with 0..n-1 in
    ''' the same order as the combo items.
    ''' </summary>
    Private _profiles As New List(Of Integer)

    Friend Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dt = New DataTable("Data")
    End Sub

    ''' <summary>
    ''' Copies the picked start date into _startdate even during loading, so the field is valid when
    ''' Prepare calls Preview.
    ''' </summary>
    Private Sub SDC(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ude1.ValueChanged
        _startdate = CDate(ude1.Value)
        If Not _isloading Then
            Preview()
        End If
    End Sub

    Private Sub EDC(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ude2.ValueChanged
        _enddate = CDate(ude2.Value)
        If Not _isloading Then
            Preview()
        End If
    End Sub

    ''' <summary>
    ''' With aOptions True the options page opens and export is disabled; otherwise the export page
    ''' opens and the tutor tip is armed.
    ''' </summary>
    Friend Sub Prepare(Optional ByVal aOptions As Boolean = False)
        _isloading = True
        LoadOptions()
        LoadExportOptions()
        ' Runs once here because every Preview request from the change events fired during loading
        ' was suppressed.
        Preview()
        If aOptions Then
            bConfigure.Checked = True
            bExport.Enabled = False
            PageOptions()
        Else
            _isExport = True
            bExport.Checked = True
            bExport.Enabled = True
            PageExport()
        End If
        _isloading = False
    End Sub

    Friend Sub LoadOptions()
        With My.Settings
            cbAllDay.Checked = .OutlookAllDayEvent
            cbImportance.SelectedIndex = .OutlookItemImportance
            cbSensitivity.SelectedIndex = vo_OutlookSensitivity
            cbReminder.Checked = .OutlookItemReminder
            ' The reminder is stored as a TimeSpan but edited in minutes; ApplyOptions turns it
            ' back, e.g. 15 in the box becomes TimeSpan.FromMinutes(15).
            nudReminder.Value = .OutlookItemReminderValue.TotalMinutes
            cbSoundEnabled.Checked = vo_OutlookReminderSound
            tbPath.Text = vo_OutlookReminderSoundFile
        End With
    End Sub

    Friend Sub ApplyOptions()
        With My.Settings
            .OutlookAllDayEvent = cbAllDay.Checked
            .OutlookItemImportance = cbImportance.SelectedIndex
            vo_OutlookSensitivity = cbSensitivity.SelectedIndex
            .OutlookItemReminder = cbReminder.Checked
            .OutlookItemReminderValue = TimeSpan.FromMinutes(CDbl(nudReminder.Value))
            vo_OutlookReminderSound = cbSoundEnabled.Checked
            vo_OutlookReminderSoundFile = tbPath.Text
        End With
    End Sub

    Friend Sub LoadExportOptions()
        ' Any exception while setting the picker limits is swallowed, and the pickers keep their
        ' previous limits.
        Try
            With ude1
                .MaxDate = fMain.ActiveDocument.SharedInfo.DateRange.EndDate
                .MinDate = fMain.ActiveDocument.SharedInfo.DateRange.StartDate
            End With
            With ude2
                .MaxDate = fMain.ActiveDocument.SharedInfo.DateRange.EndDate
                .MinDate = fMain.ActiveDocument.SharedInfo.DateRange.StartDate
            End With
        Catch
        End Try

        ' A source is enabled and preselected only when the document has data for it, so Preview
        ' never asks for an absent source by default.
        With fMain.ActiveDocument
            bCycles.Enabled = .HasCyclesData
            bCycles.Checked = .HasCyclesData
            _cycles = .HasCyclesData

            bActivities.Enabled = .HasActivitiesData
            bActivities.Checked = .HasActivitiesData
            _activities = .HasActivitiesData

            bMoon.Enabled = .HasMoonData
            bMoon.Checked = .HasMoonData
            _moon = .HasMoonData

            cbProfiles.Items.Clear()
            _profiles.Clear()
            For i As Integer = 0 To UBound(.SharedInfo.Series.ProfilesKeys)
                cbProfiles.Items.Add(vProfiles(.SharedInfo.Series.ProfilesKeys(i)).FullName)
                _profiles.Add(i)
            Next
            ' Selecting the first profile goes through cbProfiles_SelectedIndexChanged, which sets
            ' _pindex; when called from Prepare, no Preview follows.
            cbProfiles.SelectedIndex = 0

            ' These assignments raise SDC and EDC, which copy the document's whole range into
            ' _startdate and _enddate.
            ude1.Value = .SharedInfo.DateRange.StartDate
            ude2.Value = .SharedInfo.DateRange.EndDate
        End With
    End Sub

    ''' <summary>
    ''' Discards dt and rebuilds it from the current dates, toggles and profile, then rebinds the
    ''' grid with fixed columns sorted by start date.
    ''' </summary>
    Private Sub Preview()
        dt.Rows.Clear()
        dt.Columns.Clear()

        With dt.Columns
            .Add("Export", GetType(Boolean))
            .Add("StartDate", GetType(Date))
            .Add("EndDate", GetType(Date))
            .Add("Name", GetType(String))
            .Add("Description", GetType(String))
            .Add("Type", GetType(String))
        End With

        With fMain.ActiveDocument
            If _cycles Then
                ' Collects the document's series into a new Series and sets each one's DateRange
                ' to the picked range before the cycle data is built.
                Dim lSeries As New Bio.Series
                For i As Integer = 0 To .SharedInfo.Series.Count - 1
                    lSeries.Add(.SharedInfo.Series(i))
                    lSeries(i).DateRange.StartDate = _startdate
                    lSeries(i).DateRange.EndDate = _enddate
                Next
                Dim ldata As DataTable = Bio.Core.BuildCyclesData(lSeries, .SharedInfo.TimeInterval)
                Dim dr, r As DataRow
                Dim ds As Double
                For Each r In ldata.Rows
                    For i As Integer = 1 To .SharedInfo.Series.CyclesCount
                        dr = dt.NewRow()
                        dr("Export") = True
                        dr("StartDate") = r(0)
                        dr("EndDate") = r(0)
                        ' Column 0 of ldata is the date, followed by one block of CyclesCount
                        ' values per profile; with 3 cycles, _pindex 1 and i 2 this reads column
                        ' 3*1+2 = 5.
                        ds = CDbl(r(.SharedInfo.Series.CyclesCount * _pindex + i))
                        dr("Name") = Bio.Core.GetCycleText(vCycles(.SharedInfo.Series.CyclesKeys(i - 1)), ds, -1)
                        dr("Description") = Bio.Core.GetCycleTextEx(vCycles(.SharedInfo.Series.CyclesKeys(i - 1)), ds, Bio.Core.GetCycleValueAtDate(CDate(r(0)), vCycles(.SharedInfo.Series.CyclesKeys(i - 1)), vProfiles(.SharedInfo.Series.ProfilesKeys(_pindex))), vProfiles(.SharedInfo.Series.ProfilesKeys(_pindex)), CDate(r(0)))
                        dr("Type") = "Cycle"
                        dt.Rows.Add(dr)
                    Next
                Next
            End If

            ' Attention: always export activities at level 1 (small day)
            If _activities Then
                ' Activity data is built for the selected profile only, in one-day steps across
                ' the picked range.
                Dim ActivitiesData As DataTable = Bio.Core.BuildActivitiesData(New Integer() {.SharedInfo.Series.ProfilesKeys(_pindex)}, .SharedInfo.ActivitiesKeys, New Bio.DateRange(_startdate, _enddate), New TimeSpan(1, 0, 0, 0))
                Dim mdata As DataTable = Bio.Core.BuildActivitiesDataForRange(vProfiles(.SharedInfo.Series.ProfilesKeys(_pindex)), New Bio.DateRange(_startdate, _enddate), New TimeSpan(1, 0, 0, 0), .SharedInfo.ActivitiesKeys, ActivitiesData)
                For i As Integer = 0 To mdata.Rows.Count - 1
                    Dim dr As DataRow = dt.NewRow()
                    dr("Export") = True
                    dr("StartDate") = mdata.Rows(i)("StartDate")
                    dr("EndDate") = mdata.Rows(i)("EndDate")
                    dr("Name") = mdata.Rows(i)("Activity")
                    dr("Description") = vActivities.GetByDBID(CLng(mdata.Rows(i)("ActivityID"))).Description
                    dr("Type") = "Activity"
                    dt.Rows.Add(dr)
                Next
            End If

            If _moon Then
                Dim Range As New Bio.DateRange(_startdate, _enddate)
                Dim lDate As Date
                Dim MI As Bio.MoonInfo
                ' One moon row per whole day, counted from StartDate: a 10.5-day range gives Floor
                ' 10, so days 0 to 9; a range shorter than one day gives none.
                For i As Integer = 0 To CInt(Math.Floor(Range.Length.TotalDays) - 1)
                    lDate = DateAdd(DateInterval.Day, i, Range.StartDate)
                    MI = Bio.Core.GetMoonInfo(lDate)
                    Dim dr As DataRow = dt.NewRow()
                    dr("Export") = True
                    dr("StartDate") = lDate
                    dr("EndDate") = lDate
                    dr("Name") = MI.Phase.Name
                    dr("Description") = MI.Phase.Description
                    dr("Type") = "Moon"
                    dt.Rows.Add(dr)
                Next
            End If
        End With

        Grid.DataSource = dt
        ' Any columns RetrieveStructure creates are replaced below with explicit edit types, so
        ' the grid layout does not depend on dt's structure.
        Grid.RetrieveStructure()

        With Grid.RootTable
            .Columns.Clear()
            .Columns.Add("Export", ColumnType.CheckBox, EditType.CheckBox)
            .Columns.Add("StartDate", ColumnType.Text, EditType.Combo)
            .Columns.Add("EndDate", ColumnType.Text, EditType.Combo)
            .Columns.Add("Name", ColumnType.Text, EditType.TextBox)
            .Columns.Add("Description", ColumnType.Text, EditType.TextBox)
            .Columns.Add("Type", ColumnType.Text, EditType.NoEdit)

            .SortKeys.Clear()
            .SortKeys.Add(New GridEXSortKey(.Columns.Item("StartDate"), Janus.Windows.GridEX.SortOrder.Ascending))

            .Columns.Item("StartDate").Caption = "Start"
            .Columns.Item("EndDate").Caption = "Finish"
            .Columns.Item("Name").Caption = "Title"

            .Columns.Item("Export").Width = 40
            ' Type is hidden but still in dt, where Export uses it to choose all-day items.
            .Columns.Item("Type").Visible = False
        End With

        ' Counts every row, ticked or not.
        StatusLabel.Text = dt.Rows.Count & " items"
    End Sub

    ''' <summary>
    ''' Sends each ticked row to AddAppointment; cycle and moon rows become all-day items only when
    ''' OutlookAllDayEvent is set, while activity rows never do.
    ''' </summary>
    Private Sub Export()
        StatusLabel.Text = "Exporting..."
        Dim lAllDayEvent As Boolean = My.Settings.OutlookAllDayEvent
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(i)("Export") = True Then
                If (dt.Rows(i)("Type") = "Cycle" Or dt.Rows(i)("Type") = "Moon") And lAllDayEvent Then
                    AddAppointment(CDate(dt.Rows(i)("StartDate")), CDate(dt.Rows(i)("EndDate")), CStr(dt.Rows(i)("Name")), CStr(dt.Rows(i)("Description")), True)
                Else
                    AddAppointment(CDate(dt.Rows(i)("StartDate")), CDate(dt.Rows(i)("EndDate")), CStr(dt.Rows(i)("Name")), CStr(dt.Rows(i)("Description")), False)
                End If
            End If
        Next
        ' The table and grid are emptied after exporting, so another export needs a Preview,
        ' triggered by changing a date, toggle or profile.
        dt.Rows.Clear()
        dt.Columns.Clear()
        Grid.DataSource = Nothing
        Grid.Refresh()
        StatusLabel.Text = "Export complete."
    End Sub

    Private Sub bReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadOptions()
    End Sub

    Private Sub bApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bApply.Click
        ApplyOptions()
    End Sub

    Private Sub cbReminder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbReminder.CheckedChanged
        nudReminder.Enabled = cbReminder.Checked
        cbSoundEnabled.Enabled = cbReminder.Checked
        ' The sound path can be edited only when both the reminder and its sound are on;
        ' cbSoundEnabled_CheckedChanged_1 applies the same rule.
        tbPath.Enabled = cbReminder.Checked And cbSoundEnabled.Checked
    End Sub

    Private Sub PageExport()
        SuspendLayout()
        pGrid.Visible = True
        ' The grid sits at a fixed top of 127 and reaches down to the bottom of ItemPanel1.
        pGrid.Top = 127
        pGrid.Left = pExport.Left
        pGrid.Height = ItemPanel1.Bottom - 127
        pExport.Visible = True
        pOptions.Visible = False
        bApply.Visible = False
        ResumeLayout()
    End Sub

    Private Sub bExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExport.Click
        PageExport()
    End Sub

    Private Sub PageOptions()
        SuspendLayout()
        pGrid.Visible = False
        pExport.Visible = False
        pOptions.Visible = True
        ' The options panel takes the export panel's place and ItemPanel1's height; Apply is shown
        ' only on this page.
        pOptions.Top = pExport.Top
        pOptions.Height = ItemPanel1.Height
        bApply.Visible = True
        ResumeLayout()
    End Sub

    Private Sub bConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bConfigure.Click
        PageOptions()
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        CloseTranslucentForm(Me)
    End Sub

    Private Sub cbSoundEnabled_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSoundEnabled.CheckedChanged
        tbPath.Enabled = cbReminder.Checked And cbSoundEnabled.Checked
    End Sub

    Private Sub DoHelp()
    End Sub

    Private Sub bHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHelp.Click
        DoHelp()
    End Sub

    Private Sub tbPath_EditorButtonClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles tbPath.EditorButtonClick
        ' Seeding the dialog with the current text may throw, and any such exception is ignored so
        ' the dialog still opens.
        Try : OD.FileName = tbPath.Text : Catch : End Try
        Select Case OD.ShowDialog
            Case Windows.Forms.DialogResult.OK
                Dim s As String = OD.FileName
                ' An empty file name leaves the current path unchanged.
                If s <> "" Then tbPath.Text = s
        End Select
    End Sub

    Private Sub bCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCycles.Click
        ' The button flips its own Checked state on each click and mirrors it into the matching
        ' field, which Preview reads.
        bCycles.Checked = Not bCycles.Checked
        _cycles = bCycles.Checked
        If Not _isloading Then
            Preview()
        End If
    End Sub

    Private Sub bGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGo.Click
        Export()
    End Sub

    Private Sub bActivities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bActivities.Click
        bActivities.Checked = Not bActivities.Checked
        _activities = bActivities.Checked
        If Not _isloading Then
            Preview()
        End If
    End Sub

    Private Sub bMoon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMoon.Click
        bMoon.Checked = Not bMoon.Checked
        _moon = bMoon.Checked
        If Not _isloading Then
            Preview()
        End If
    End Sub

    Private Sub cbProfiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProfiles.SelectedIndexChanged
        ' An index of -1 (no selection, e.g. after Items.Clear) is ignored, so _profiles is never
        ' indexed with -1.
        If cbProfiles.SelectedIndex < 0 Then Return
        _pindex = _profiles(cbProfiles.SelectedIndex)
        If Not _isloading Then
            Preview()
        End If
    End Sub

    Private Sub OIC_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If _isExport AndAlso Not _Shown Then
            ' The tip's rectangle is the whole form in screen coordinates: the client origin
            ' converted to screen, plus the form size.
            ShowTutorTip("outlook", New Rectangle(PointToScreen(New Point), Size), Main.TutorPos.FavorBottom)
            _Shown = True
        End If
    End Sub
End Class
