''' <summary>
''' Fills the List view with one profile's activities in a date range, grouped by folder, then adds
''' each chosen cycle's critical days and zero days as one-day entries. The caller sets
''' ProfileIndex, DateRange, CyclesIndexes and ActivitiesIndexes, then calls Render, which clears
''' and rebuilds the whole view each time. The indexes point into Main.vProfiles and Main.vCycles.
''' </summary>
Friend Class TOInfo
    Private _DateRange As Bio.DateRange
    Private _PI As Integer
    ''' <summary>
    ''' Must be assigned before Render, which takes its UBound.
    ''' </summary>
    Private _CyclesIndexes() As Integer
    Private _ActivitiesIndexes() As Integer

    Friend Property ProfileIndex As Integer
        Get
            Return _PI
        End Get
        Set(ByVal value As Integer)
            _PI = value
        End Set
    End Property

    Friend Property DateRange() As Bio.DateRange
        Get
            Return _DateRange
        End Get
        Set(ByVal value As Bio.DateRange)
            _DateRange = value
        End Set
    End Property

    Friend Property CyclesIndexes() As Integer()
        Get
            Return _CyclesIndexes
        End Get
        Set(ByVal value As Integer())
            _CyclesIndexes = value
        End Set
    End Property

    Friend Property ActivitiesIndexes() As Integer()
        Get
            Return _ActivitiesIndexes
        End Get
        Set(ByVal value As Integer())
            _ActivitiesIndexes = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        _PI = 0
    End Sub

    Friend Sub Render()
        ' Clearing items, groups and columns first lets Render be called again without duplicating
        ' anything.
        List.Items.Clear()
        List.Groups.Clear()
        List.Columns.Clear()
        List.Columns.Add("Start", 70, HorizontalAlignment.Left)
        List.Columns.Add("End", 70, HorizontalAlignment.Left)
        List.Columns.Add("Activity", 160, HorizontalAlignment.Left)

        Dim i As Integer
        For i = 0 To UBound(Main.vActivities.GetVisibleUniqueFolders)
            ' The folder name is both the group key and its header, so a row's Folder value
            ' selects its group below.
            List.Groups.Add(Main.vActivities.GetVisibleUniqueFolders(i), Main.vActivities.GetVisibleUniqueFolders(i))
        Next

        ' Activity data for the single profile is built with a one-day step, then passed with the
        ' same indexes and range to the range builder. The result supplies each row's dates,
        ' activity and folder.
        Dim dt As DataTable = Bio.Core.BuildActivitiesDataForRange(Main.vProfiles(_PI), _DateRange, New TimeSpan(1, 0, 0, 0), _ActivitiesIndexes, Bio.Core.BuildActivitiesData(New Integer() {_PI}, _ActivitiesIndexes, _DateRange, New TimeSpan(1, 0, 0, 0)))

        Dim j As Integer
        ' The list was just cleared and activities are added first, so item j is the item made
        ' from row j.
        For j = 0 To dt.Rows.Count - 1
            List.Items.Add(New ListViewItem(New String() {Format(dt.Rows(j).Item("StartDate"), "d"), _
                                                             Format(dt.Rows(j).Item("EndDate"), "d"), _
                                                             CType(dt.Rows(j).Item("Activity"), String)}))

            List.Items(j).Group = List.Groups(CType(dt.Rows(j).Item("Folder"), String))
        Next

        ' Added after the folder groups, so these two come last. Their keys are looked up below.
        List.Groups.Add("CriticalDays", "Critical Days")
        List.Groups.Add("ZeroDays", "Zero Days")

        Dim k As Integer
        For k = 0 To UBound(_CyclesIndexes)
            Dim CirticalDays() As Date = Bio.Core.GetCriticalDays(Main.vProfiles(_PI), Main.vCycles(_CyclesIndexes(k)), _DateRange)

            Dim m As Integer
            For m = 0 To UBound(CirticalDays)
                ' Start and end are the same date, so each critical day shows as a single day.
                List.Items.Add(New ListViewItem(New String() {Format(CirticalDays(m), "d"), _
                                                              Format(CirticalDays(m), "d"), _
                                                             Main.vCycles(_CyclesIndexes(k)).Name & " Critical Day"}))

                List.Items(List.Items.Count - 1).Group = List.Groups.Item("CriticalDays")
            Next
        Next

        ' A second pass over the cycles places every zero day after all critical days in item
        ' order.
        For k = 0 To UBound(_CyclesIndexes)
            Dim ZeroDays() As Date = Bio.Core.GetZeroDays(Main.vProfiles(_PI), Main.vCycles(_CyclesIndexes(k)), _DateRange)

            Dim m As Integer
            For m = 0 To UBound(ZeroDays)
                List.Items.Add(New ListViewItem(New String() {Format(ZeroDays(m), "d"), _
                                                              Format(ZeroDays(m), "d"), _
                                                             Main.vCycles(_CyclesIndexes(k)).Name & " Zero Day"}))

                ' Count - 1 is the item added on the line above.
                List.Items(List.Items.Count - 1).Group = List.Groups.Item("ZeroDays")
            Next
        Next

    End Sub

End Class
