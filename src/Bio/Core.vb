' Computes sine-based cycle values from a profile's birth date and turns them into tables,
' per-interval records, advice texts, phase date ranges and moon data. Callers fill a Series with
' Serie objects (profile, cycle, date range). BuildCyclesData samples every serie at a fixed time
' unit into a table with a Date column followed by one Double column per serie, in series order.
' The BuildActivitiesData overloads test those values against each activity's cycle ranges to get
' Boolean columns. The ...ForRange functions collapse those columns into start/end rows, and
' BuildTimeIntervalsData joins cycle and activity rows by index into TimeIntervalData records. All
' of them read the module-level collections vCycles, vProfiles, vActivities and vMoonPhases, and
' every cycle value comes from ComputeCycleValue.
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing
Imports Valmelor.Functions

Namespace Bio
Module Core
#Region "      Public functions      "

#Region "Cycles Functions"
    ''' <summary>
    ''' Only the calendar date is used, so the result always ends in .5, the Julian Day at midnight.
    ''' Example for 1 Jan 2000: month 1 becomes 13 of 1999, so the century term is 2 - 19 + 4 = -13.
    ''' Then -13 + 1 + Floor(365.25 * 6715) + Floor(30.6001 * 14) - 1524.5 = -13 + 1 + 2452653 + 428
    ''' - 1524.5 = 2451544.5.
    ''' </summary>
    Friend Function JulianDay(ByVal aDate As Date) As Double
        Dim day, month, year As Integer
        day = aDate.Day 'creating some obviously needed avars
        month = aDate.Month
        year = aDate.Year
        'Calculating the Julian Day (JD) using the magic formula
        If month <= 2 Then
            ' January and February are counted as months 13 and 14 of the previous year, so the
            ' leap day falls at the end of the counted year and the 30.6001 month term stays
            ' valid.
            year -= 1
            month += 12
        End If
        ' The integer divisions keep the century correction whole. The Floor terms and the -1524.5
        ' make the result a Double.
        Return 2 - year \ 100 + (year \ 100) \ 4 + day + Math.Floor(365.25 * (year + 4716)) + Math.Floor(30.6001 * (month + 1)) - 1524.5
    End Function

    ''' <summary>
    ''' The month length is the base c_SynodicMonthDays plus a small amount per calendar year, so
    ''' MoonAge and GetMoonInfo use a slightly different cycle length for each year.
    ''' </summary>
    Friend Function SynodicMonth(ByVal aDate As Date) As Double
        Return c_SynodicMonthDays + 0.000000002162 * aDate.Year
    End Function

    ''' <summary>
    ''' VB's Mod on Doubles keeps the sign of the dividend, so dates before the reference Julian Day
    ''' give a negative age. GetMoonInfo corrects this; other callers see the raw value.
    ''' </summary>
    Friend Function MoonAge(ByVal aDate As Date) As Double
        'Computing the moon's age by subtracting the JD, corresponding 
        '  to a reference moon date, from current JD,
        '  and then finding the remainder of the division of the result
        '  to the SynodicMonth (moon's Full cycle)
        Return (JulianDay(aDate) - 2449128.59) Mod SynodicMonth(aDate)
    End Function

    ''' <summary>
    ''' The moon at aDate: its age within the synodic month, the phase of the eight equal parts that age
    ''' falls in (MoonPhases ID 1 = New Moon ... 8), and the day of age as the image index (0 to 29).
    ''' </summary>
    Friend Function GetMoonInfo(ByVal aDate As Date) As MoonInfo
        Dim vInfo As MoonInfo
        Dim vAge As Double = MoonAge(aDate)
        ' Moves negative ages into the range 0 to one month, so dates before the reference give
        ' the same kind of result as dates after it.
        If vAge < 0 Then vAge += SynodicMonth(aDate)
        vInfo.Age = TimeSpan.FromDays(vAge)
        vInfo.CalculationDate = aDate
        ' The image index is the number of whole days of age.
        vInfo.ImageIndex = CInt(Math.Floor(vAge))
        ' The age as a fraction of the month lies in [0, 1). Multiplying by 8 and flooring gives 0
        ' to 7, and adding 1 gives the database IDs 1 to 8. For example, an age of exactly half
        ' the month gives Floor(4) + 1 = 5.
        vInfo.Phase = vMoonPhases.GetByDBID(CInt(Math.Floor(vAge / SynodicMonth(aDate) * 8)) + 1)
        Return vInfo
    End Function

    ''' <summary>
    ''' Produces one row per whole day from StartDate, with one Single column per entry of Periods,
    ''' each named by the matching entry of Cycles. Periods are in days. Each cell is
    ''' ComputeCycleValue with the row's day offset and the whole-day count from BirthDate to
    ''' StartDate. Cycles must have at least as many entries as Periods.
    ''' </summary>
    Friend Function BuildData(ByVal BirthDate As Date, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Cycles() As String, ByVal Periods() As Integer) As DataTable
        Dim i, j, k As Integer
        Dim Data As New DataTable("Data") 'an empty DataTable
        Data.Columns.Add("Date", GetType(Date)) 'adding the date column to the DataTable
        For i = 0 To UBound(Periods)
            Data.Columns.Add(Cycles(i), GetType(Single)) 'adding a column for each cycle
            'the column name is the name of the respective cycle
            'the column data type is of type Single since we compute cycle values with fractions
        Next
        ' The row count is the whole-day difference, so EndDate itself gets no row. For a start of
        ' 1 Jan and an end of 4 Jan there are 3 rows (1, 2 and 3 Jan), and equal dates give an
        ' empty table.
        For j = 1 To DateDiff(DateInterval.Day, StartDate, EndDate, FirstDayOfWeek.Monday)
            Data.Rows.Add() 'adding the first row for the starting date
            ' Row j - 1 holds StartDate plus j - 1 days. The first row is set directly and later
            ' rows by DateAdd, and both give the same date for j = 1.
            If j = 1 Then
                Data.Rows(j - 1)(0) = StartDate 'setting the start date
            Else
                Data.Rows(j - 1)(0) = DateAdd(DateInterval.Day, j - 1, StartDate)
            End If
            ' Column k holds the cycle of Periods(k - 1), because column 0 is the Date column.
            For k = 1 To Data.Columns.Count - 1 'for each cycle column...
                'setting the value for the respective cycle
                Data.Rows(j - 1)(k) = ComputeCycleValue(Periods(k - 1), j - 1, DateDiff(DateInterval.Day, BirthDate, StartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            Next
        Next
        Return Data 'return it to the caller
    End Function

    ''' <summary>
    ''' Returns the position of the first serie whose cycle has the ID cid. If none matches, the
    ''' loop ends and the function returns the Integer default 0. Callers add 1 to skip the Date
    ''' column, and they call this only after checking that the ID is present.
    ''' </summary>
    Private Function GetCycleIDInSeries(ByVal srs As Series, ByVal cid As Integer) As Integer
        Dim i As Integer
        For i = 0 To srs.Count - 1
            If srs.Item(i).Cycle.ID = cid Then Return i
        Next
    End Function

    ''' <summary>
    ''' Builds a series of every cycle in vCycles for one profile over aDR and samples it hourly. It
    ''' then returns a table with a Date column and one Boolean column for aActivity. Each row is
    ''' True only when every one of the activity's cycle ranges refers to a cycle present in the
    ''' series and that cycle's value lies within LowerBound to UpperBound, inclusive. An activity
    ''' with no cycle ranges always gets False.
    ''' </summary>
    Friend Function BuildActivitiesData(ByVal aProfile As Profile, ByVal aActivity As Activity, ByVal aDR As DateRange) As DataTable
        Dim i, j, cidx As Integer
        Dim srs As New Series
        Dim dt As DataTable
        Dim CIDs() As Integer
        Dim dtR As DataRow
        Dim Cycle As KeyValuePair(Of Integer, Cycle)
        ' The series, and so the columns of dt, follow the enumeration order of vCycles.
        For Each Cycle In vCycles
            srs.Add(New Serie(aProfile, Cycle.Value, New DateRange(aDR.StartDate, aDR.EndDate)))
        Next
        dt = BuildCyclesData(srs, TimeSpan.FromHours(1))
        Dim ActData As New DataTable("CyclesData")
        ActData.Columns.Add("Date", GetType(Date))
        ReDim CIDs(srs.Count - 1)
        ActData.Columns.Add(aActivity.ID, GetType(Boolean))
        For i = 0 To srs.Count - 1
            CIDs(i) = srs(i).Cycle.ID
        Next
        For i = 0 To dt.Rows.Count - 1
            dtR = ActData.NewRow
            cidx = 0
            dtR(0) = dt.Rows(i)(0)
            cidx += 1
            Dim fCycles As Boolean = False
            For Each cr As CycleRange In aActivity.CycleRanges
                ' An in-range value continues to the next range and skips the two lines below. A
                ' cycle missing from the series falls through to them and makes the row False. An
                ' out-of-range value also makes it False, so any single failure decides the row.
                If Array.IndexOf(CIDs, cr.Cycle.ID) >= 0 Then
                    ' The result of BuildCyclesData is read by serie position + 1, because column
                    ' 0 is the date.
                    Dim val As Double = dt.Rows(i)(GetCycleIDInSeries(srs, cr.Cycle.ID) + 1)
                    If cr.Range.LowerBound <= val And cr.Range.UpperBound >= val Then
                        fCycles = True
                        Continue For
                    Else
                        fCycles = False
                        Exit For
                    End If
                End If
                fCycles = False
                Exit For
            Next
            If fCycles Then
                dtR(cidx) = True
            Else
                dtR(cidx) = False
            End If
            ActData.Rows.Add(dtR)
        Next
        Return ActData
    End Function

    ''' <summary>
    ''' Columns follow the order of aActivitiesIndexes. BuildActivitiesDataForRange maps them back
    ''' by position, so the same order must be used there.
    ''' </summary>
    Friend Function BuildActivitiesData(ByVal aProfilesIndexes() As Integer, ByVal aActivitiesIndexes() As Integer, ByVal aDR As DateRange, ByVal aTI As TimeSpan) As DataTable
        Dim i, j, cidx As Integer
        Dim srs As New Series
        Dim dt As DataTable
        Dim CIDs() As Integer
        Dim dtR As DataRow
        ' The series are grouped by profile: all cycles of the first listed profile, then all
        ' cycles of the next, each in vCycles order. This order fixes the column layout of dt.
        For i = 0 To UBound(aProfilesIndexes)
            For Each Cycle As KeyValuePair(Of Integer, Cycle) In vCycles
                srs.Add(New Serie(vProfiles(aProfilesIndexes(i)), Cycle.Value, New DateRange(aDR.StartDate, aDR.EndDate)))
            Next
        Next
        ' aTI is the sampling step, so dt has one row per aTI across the full date range.
        dt = BuildCyclesData(srs, aTI)
        Dim ActData As New DataTable("CyclesData")
        ActData.Columns.Add("Date", GetType(Date))
        ' Activity j of aActivitiesIndexes becomes column j + 1.
        For i = 0 To UBound(aActivitiesIndexes)
            ActData.Columns.Add(vActivities(aActivitiesIndexes(i)).ID, GetType(Boolean))
        Next
        ReDim CIDs(srs.Count - 1)
        For i = 0 To srs.Count - 1
            CIDs(i) = srs(i).Cycle.ID
        Next
        For i = 0 To dt.Rows.Count - 1
            dtR = ActData.NewRow
            cidx = 0
            dtR(0) = dt.Rows(i)(0)
            ' cidx moves forward before each activity, so activity j writes into column j + 1,
            ' matching the column order set above.
            For j = 0 To UBound(aActivitiesIndexes)
                cidx += 1
                Dim fCycles As Boolean = False
                For Each cr As CycleRange In vActivities(aActivitiesIndexes(j)).CycleRanges
                    If Array.IndexOf(CIDs, cr.Cycle.ID) >= 0 Then
                        ' GetCycleIDInSeries returns the first serie with the cycle's ID, which
                        ' belongs to the first profile in aProfilesIndexes. With several profiles,
                        ' the ranges are therefore tested against that profile's values.
                        Dim val As Double = dt.Rows(i)(GetCycleIDInSeries(srs, cr.Cycle.ID) + 1)
                        If cr.Range.LowerBound <= val And cr.Range.UpperBound >= val Then
                            fCycles = True
                            Continue For
                        Else
                            fCycles = False
                            Exit For
                        End If
                    End If
                    fCycles = False
                    Exit For
                Next
                If fCycles Then
                    dtR(cidx) = True
                Else
                    dtR(cidx) = False
                End If
            Next
            ActData.Rows.Add(dtR)
        Next
        Return ActData
    End Function

    ''' <summary>
    ''' Looks up each cycle by database ID, shifts its value by +100, sums the shifted values,
    ''' averages them and removes the shift again. The result equals the plain mean. For example, 50
    ''' and -30 give (150 + 70) / 2 - 100 = 10. A zero-length aCycles divides 0 by 0 and returns
    ''' NaN.
    ''' </summary>
    Friend Function GetAverageCyclesValueAtDate(ByVal aDate As Date, ByVal aProfile As Profile, ByVal aCycles() As Integer) As Double
        Dim i, j As Integer
        Dim cValue As Double
        Dim cPositive As Double
        Dim aPositive As Double = 0
        Dim aAverage As Double
        For i = 0 To UBound(aCycles)
            cValue = GetCycleValueAtDate(aDate, vCycles.DBItem(aCycles(i)), aProfile)
            cPositive = cValue + 100
            aPositive += cPositive
        Next
        aAverage = aPositive / (UBound(aCycles) + 1)
        Return aAverage - 100
    End Function

    ''' <summary>
    ''' Measures the time from birth to aDate in seconds and converts it to days (CDU is one day),
    ''' and converts the cycle period to days the same way. The value is a single sine for
    ''' CombinationType.None, or the mean of the component cycles' sines for Average. For any other
    ''' combination type no case matches and the function returns 0.
    ''' </summary>
    Friend Function GetCycleValueAtDate(ByVal aDate As Date, ByVal aCycle As Cycle, ByVal aProfile As Profile) As Double
        Dim CDU As New System.TimeSpan(1, 0, 0, 0)
        Dim CurrentSpanInDUs As Double
        ' For example, birth at 1 Jan 00:00 and aDate at 2 Jan 12:00 give 129600 / 86400 = 1.5
        ' days.
        CurrentSpanInDUs = DateDiff(DateInterval.Second, aProfile.BirthDate, aDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / CDU.TotalSeconds
        Select Case aCycle.Combination.Type
            Case CombinationType.None
                ' An offset of 0 makes the result 100 * sin(2 * pi * (age Mod period) / period).
                Return ComputeCycleValue(aCycle.Period.TotalSeconds / CDU.TotalSeconds, 0, CurrentSpanInDUs)
            Case CombinationType.Average
                Dim j As Integer
                Dim ccount As Integer = aCycle.Combination.Cycles.Count
                Dim cicle As Double
                Dim caverage As Double
                Dim vals(ccount - 1) As Double
                For j = 0 To ccount - 1
                    ' Components are looked up by database ID and only their periods are used.
                    cicle = vCycles.DBItem(aCycle.Combination.Cycles(j)).Period.TotalSeconds / CDU.TotalSeconds
                    vals(j) = ComputeCycleValue(cicle, 0, CurrentSpanInDUs)
                Next
                caverage = 0
                For j = 0 To UBound(vals)
                    caverage += vals(j)
                Next
                Return caverage / (UBound(vals) + 1)
        End Select
    End Function

    ''' <summary>
    ''' aCI and aPI index vCycles and vProfiles directly, whereas combination components use DBItem
    ''' lookups.
    ''' </summary>
    Friend Function GetCycleValueAtDate(ByVal aDate As Date, ByVal aCI As Integer, ByVal aPI As Integer) As Double
        Return GetCycleValueAtDate(aDate, vCycles(aCI), vProfiles(aPI))
    End Function

    ''' <summary>
    ''' Returns one range from the earliest serie start to the latest serie end. BuildCyclesData
    ''' uses it to span every serie with one set of rows.
    ''' </summary>
    Friend Function GetFullDateRange(ByVal srs As Series) As DateRange
        Dim starts(srs.Count - 1), ends(srs.Count - 1) As Date
        For i As Integer = 0 To srs.Count - 1
            starts(i) = srs(i).DateRange.StartDate
            ends(i) = srs(i).DateRange.EndDate
        Next
        Dim ars, are As Date
        ars = Arrays.Min(starts).Value
        are = Arrays.Max(ends).Value
        Return New DateRange(ars, are)
    End Function

    ''' <summary>
    ''' Samples every serie at steps of du over the full date range of the series. A serie gets a
    ''' value only on rows whose date falls inside its own range, inclusive, and its other cells
    ''' stay DBNull. Columns are named by cycle, or by "profile full name: cycle" when the series
    ''' hold more than one profile. Each value passes through AdjustValue together with the previous
    ''' value of that column before it is stored.
    ''' </summary>
    Friend Function BuildCyclesData(ByVal srs As Series, ByVal du As TimeSpan) As DataTable
        Dim dr As DataRow
        Dim cDU, LODU As Double
        Dim CvalLO() As Double
        Dim dt As DataTable
        Dim BirthDUs() As Double = Nothing
        Dim fdr As DateRange
        Dim i, j As Integer
        Dim pos, Dus As Long
        Dim CStart, CEnd As Date
        Dim CVal, CVAverage As Double
        ' The decimal places and value threshold settings are read once per call and applied to
        ' every cell.
        Dim VD As Integer = My.Settings.ViewsValueDecimalPlaces
        Dim vt As Double = My.Settings.ValueThreshold
        dt = New DataTable("SeriesData")
        With dt
            Dim q, w, e As Integer
            Dim wtt, wcyc, wsecs, werr As Double
            Dim CsVals() As Double
            .Columns.Add("Date", GetType(Date))
            ' With a single profile, two series of the same cycle would get the same column name,
            ' and DataTable rejects duplicate names.
            If srs.ProfilesCount = 1 Then
                For i = 0 To srs.Count - 1
                    .Columns.Add(srs(i).Cycle.Name, GetType(Double))
                Next
            Else
                For i = 0 To srs.Count - 1
                    .Columns.Add(srs(i).Profile.FullName & ": " & srs(i).Cycle.Name, GetType(Double))
                Next
            End If
            fdr = GetFullDateRange(srs)
            CEnd = fdr.EndDate
            CStart = fdr.StartDate
            ' This is the number of whole du steps in the range, and the end instant gets no row.
            ' For example, 1 Jan 00:00 to 2 Jan 00:00 at one hour gives 86400 \ 3600 = 24 rows,
            ' from 00:00 to 23:00.
            Dus = Math.Abs(DateDiff(DateInterval.Second, CStart, CEnd, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) \ du.TotalSeconds
            ReDim BirthDUs(srs.Count - 1)
            ReDim CvalLO(srs.Count - 1)
            For i = 0 To srs.Count - 1 'computing current time span in days
                ' Each serie's birth offset is measured in du units up to its own range start.
                BirthDUs(i) = DateDiff(DateInterval.Second, srs(i).Profile.BirthDate, srs(i).DateRange.StartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / du.TotalSeconds
            Next
            For i = 1 To Dus
                With dt
                    ' The date is advanced before every row after the first, so row i holds the
                    ' range start plus (i - 1) * du.
                    If i > 1 Then CStart = DateAdd(DateInterval.Second, du.TotalSeconds, CStart)
                    dr = .NewRow
                    dr(0) = CStart
                    For j = 0 To srs.Count - 1
                        If (CStart >= srs(j).DateRange.StartDate) And (CStart <= srs(j).DateRange.EndDate) Then
                            cDU = srs(j).Cycle.Period.TotalSeconds / du.TotalSeconds
                            Select Case srs(j).Cycle.Combination.Type
                                Case CombinationType.None
                                    ' The row offset i - 1 counts from the full range start, while
                                    ' BirthDUs(j) counts to the serie's own start. The two agree
                                    ' when every serie starts at the full range start, as in this
                                    ' module's callers.
                                    CVal = ComputeCycleValue(cDU, i - 1, BirthDUs(j))
                                Case CombinationType.Average
                                    q = srs(j).Cycle.Combination.Cycles.Count
                                    ReDim CsVals(q - 1)
                                    For w = 0 To q - 1
                                        wtt = vCycles.DBItem(srs(j).Cycle.Combination.Cycles(w)).Period.TotalSeconds
                                        wcyc = wtt / du.TotalSeconds
                                        CsVals(w) = ComputeCycleValue(wcyc, i - 1, BirthDUs(j))
                                    Next
                                    wsecs = 0
                                    For e = 0 To UBound(CsVals)
                                        wsecs += CsVals(e)
                                    Next
                                    CVal = wsecs / (UBound(CsVals) + 1)
                            End Select
                            ' On the first row the previous value is seeded with the current one,
                            ' so AdjustValue gets a real previous value rather than 0.
                            If i = 1 Then CvalLO(j) = CVal
                            ' A positive threshold setting is passed with 0 decimal places.
                            ' Otherwise the threshold is 0 and the decimal places setting is
                            ' passed.
                            If vt > 0 Then
                                dr(j + 1) = AdjustValue(CVal, CvalLO(j), vt, 0)
                            Else
                                dr(j + 1) = AdjustValue(CVal, CvalLO(j), 0, VD)
                            End If
                            ' The previous value advances only on rows where the serie is in
                            ' range.
                            CvalLO(j) = CVal
                        End If
                    Next
                    dt.Rows.Add(dr)
                End With
            Next
        End With
        Return dt
    End Function

    ''' <summary>
    ''' Turns column 1 of ActivitiesData into one row per run of consecutive True rows. Each run
    ''' gets its first row's date as StartDate and its last row's date as EndDate. For example, the
    ''' flags F, T, T, F, T, T on hours 0 to 5 give the runs 1 to 2 and 4 to 5. ctr always points at
    ''' the most recently opened run.
    ''' </summary>
    Friend Function BuildActivityDataForRange(ByVal vProfile As Profile, ByVal vRange As DateRange, ByVal DU As TimeSpan, ByVal aActivity As Activity, ByVal ActivitiesData As DataTable) As DataTable
        Dim vSeries As New Series
        Dim Cycle As KeyValuePair(Of Integer, Cycle)
        Dim vDT As DataTable
        Dim ctr As Integer
        Dim activ As Boolean
        Dim tDT As DataTable
        Dim r As DataRow
        For Each Cycle In vCycles
            vSeries.Add(New Serie(vProfile, Cycle.Value, vRange))
        Next
        vDT = BuildCyclesData(vSeries, DU)
        With vDT
            tDT = New DataTable("ActivitiesData")
            tDT.Columns.Add("StartDate", GetType(Date))
            tDT.Columns.Add("EndDate", GetType(Date))
            tDT.Columns.Add("Activity", GetType(String))
            tDT.Columns.Add("Folder", GetType(String))
            ctr = -1
            Dim sac As Boolean = False
            Dim ac As Boolean = False
            For i As Integer = 0 To ActivitiesData.Rows.Count - 1
                ac = ActivitiesData.Rows(i)(1)
                ' A False-to-True change opens a run. EndDate is set to Now as a placeholder until
                ' the run closes.
                If ac And (Not sac) Then
                    ctr += 1
                    r = tDT.NewRow
                    r("StartDate") = ActivitiesData.Rows(i)(0)
                    r("EndDate") = Now
                    r("Activity") = aActivity.Name
                    r("Folder") = aActivity.FolderName
                    tDT.Rows.Add(r)
                End If
                ' A True-to-False change closes the open run at the previous row's date.
                If Not (ac) And sac Then
                    tDT.Rows(ctr)("EndDate") = ActivitiesData.Rows(i - 1)(0)
                End If
                ' A run still open on the last row ends at that row's date. A run that opens on
                ' the last row itself keeps Now, because this check also needs the previous row to
                ' be True.
                If (i = (ActivitiesData.Rows.Count - 1)) And (ac And sac) Then
                    tDT.Rows(ctr)("EndDate") = ActivitiesData.Rows(i)(0)
                End If
                sac = ActivitiesData.Rows(i)(1)
            Next
        End With
        Return tDT
    End Function

    ''' <summary>
    ''' Does the same run collapsing as BuildActivityDataForRange, once for each activity column,
    ''' and tags each run with the activity's ID. Column i + 1 is matched by position to
    ''' aActivitiesIndexes(i), so the indexes must be in the same order used to build
    ''' ActivitiesData.
    ''' </summary>
    Friend Function BuildActivitiesDataForRange(ByVal vProfile As Profile, ByVal vRange As DateRange, ByVal DU As TimeSpan, ByVal aActivitiesIndexes() As Integer, ByVal ActivitiesData As DataTable) As DataTable
        Dim vSeries As New Series
        Dim Cycle As KeyValuePair(Of Integer, Cycle)
        Dim vDT As DataTable
        Dim ctr As Integer
        Dim activ As Boolean
        Dim tDT As DataTable
        Dim r As DataRow
        For Each Cycle In vCycles
            vSeries.Add(New Serie(vProfile, Cycle.Value, vRange))
        Next
        vDT = BuildCyclesData(vSeries, DU)
        With vDT
            tDT = New DataTable("ActivitiesData")
            tDT.Columns.Add("StartDate", GetType(Date))
            tDT.Columns.Add("EndDate", GetType(Date))
            tDT.Columns.Add("Activity", GetType(String))
            tDT.Columns.Add("Folder", GetType(String))
            tDT.Columns.Add("ActivityID", GetType(Integer))
            Dim acts As New List(Of Activity)
            For j As Integer = 0 To UBound(aActivitiesIndexes)
                acts.Add(vActivities(aActivitiesIndexes(j)))
            Next
            ctr = -1
            ' Columns.Count - 2 excludes the Date column, so i counts activities from 0.
            For i As Integer = 0 To ActivitiesData.Columns.Count - 2
                ' The flags are reset for each column, so a run never carries from one activity
                ' into the next. ctr stays shared and still points at the run opened in the
                ' current column.
                Dim sac As Boolean = False
                Dim ac As Boolean = False
                For q As Integer = 0 To ActivitiesData.Rows.Count - 1
                    ac = ActivitiesData.Rows(q)(i + 1)
                    If ac And (Not sac) Then
                        ctr += 1
                        r = tDT.NewRow
                        r("StartDate") = ActivitiesData.Rows(q)(0)
                        r("EndDate") = Now
                        r("Activity") = acts(i).Name
                        r("Folder") = acts(i).FolderName
                        r("ActivityID") = acts(i).ID
                        tDT.Rows.Add(r)
                    End If
                    If Not (ac) And sac Then
                        tDT.Rows(ctr)("EndDate") = ActivitiesData.Rows(q - 1)(0)
                    End If
                    If (q = (ActivitiesData.Rows.Count - 1)) And (ac And sac) Then
                        tDT.Rows(ctr)("EndDate") = ActivitiesData.Rows(q)(0)
                    End If
                    sac = ActivitiesData.Rows(q)(i + 1)
                Next
            Next
        End With
        Return tDT
    End Function

    ''' <summary>
    ''' Builds one TimeIntervalData per row of CyclesData. Each holds every serie's value with its
    ''' previous and next values, a text, the activity flags of the same row index of
    ''' ActivitiesData, an overall text and the moon phase. srs must be in the same order as the
    ''' CyclesData columns, and ActivitiesData must have at least as many rows, aligned by index.
    ''' </summary>
    Friend Function BuildTimeIntervalsData(ByVal srs As Series, ByVal CyclesData As DataTable, ByVal ActivitiesData As DataTable, ByVal BDU As TimeSpan, ByVal p As Profile) As List(Of TimeIntervalData)
        Dim TIsData As New List(Of TimeIntervalData)
        Dim c, i, j As Integer
        c = -1
        For i = 0 To CyclesData.Rows.Count - 1
            c += 1
            Dim TIData As New TimeIntervalData
            TIData.StartDate = CyclesData.Rows(i)("Date")
            Dim CycleData As New List(Of CycleData)
            For j = 0 To srs.Count - 1
                Dim aCycleData As New CycleData
                With aCycleData
                    .Cycle = srs(j).Cycle
                    .Value = CyclesData.Rows(i)(j + 1)
                    If i < (CyclesData.Rows.Count - 1) Then
                        .NextValue = CyclesData.Rows(i + 1)(j + 1)
                    Else
                        ' Past the last row, the next value is computed directly at offset
                        ' Rows.Count, one step after the final row's offset. BDU is the sampling
                        ' unit, and the absolute birth-to-start span gives the starting age.
                        .NextValue = ComputeCycleValue(srs(j).Cycle.Period.TotalSeconds / BDU.TotalSeconds, CyclesData.Rows.Count, Math.Abs(DateDiff( _
                                                                                                                                    DateInterval.Second, _
                                                            srs(j).Profile.BirthDate, _
                                                            srs(j).DateRange.StartDate, _
                                                            FirstDayOfWeek.Sunday, _
                                                            FirstWeekOfYear.Jan1)) / BDU.TotalSeconds)
                    End If
                    If i > 0 Then
                        .PreviousValue = CyclesData.Rows(i - 1)(j + 1)
                    Else
                        ' At the first row, the value is computed at offset 0, which is the range
                        ' start itself.
                        .PreviousValue = ComputeCycleValue(srs(j).Cycle.Period.TotalSeconds / BDU.TotalSeconds, 0, Math.Abs(DateDiff( _
                                                                                                    DateInterval.Second, _
                                            srs(j).Profile.BirthDate, _
                                            srs(j).DateRange.StartDate, _
                                            FirstDayOfWeek.Sunday, _
                                            FirstWeekOfYear.Jan1)) / BDU.TotalSeconds)
                    End If
                    ' The -1 is the default profile index of GetCycleText.
                    .Text = GetCycleText(.Cycle, .Value, -1)
                End With
                CycleData.Add(aCycleData)
            Next
            TIData.CyclesData = CycleData
            Dim ActivityData As New List(Of ActivityData)
            ' With activities off the document passes no ActivitiesData, and the list stays empty.
            If ActivitiesData IsNot Nothing Then
            For j = 1 To ActivitiesData.Columns.Count - 1
                Dim actData As New ActivityData
                With actData
                    ' ActivitiesData rows are read by the same index i as CyclesData rows.
                    .Active = ActivitiesData.Rows(i)(j)
                    ' Column j is named by its activity's database ID.
                    .Activity = vActivities.GetByDBID(ActivitiesData.Columns(j).ColumnName)
                End With
                ActivityData.Add(actData)
            Next
            End If
            TIData.ActivitiesData = ActivityData
            ' The overall text comes from the rounded average of this interval's cycle values.
            TIData.Text = GetDUText(CycleData) 'assigning the text
            TIData.MoonPhase = GetMoonInfo(TIData.StartDate).Phase 'assigning the moon phase
            TIsData.Add(TIData) 'adding the data to the list
        Next
        Return TIsData
    End Function

    Friend Function BuildDayInfo(ByVal srs As Series, ByVal vDate As Date) As DataTable

    End Function

    ''' <summary>
    ''' Uses the first interval whose StartDate equals vDate exactly. If none does, index keeps its
    ''' default 0 and the first interval is used, and an empty list fails at dus(0). Returns one row
    ''' per cycle with its name and value.
    ''' </summary>
    Friend Function GetDayInfo(ByVal dus As List(Of TimeIntervalData), ByVal vDate As Date) As DataTable
        Dim tt As DataTable
        Dim dr As DataRow
        Dim i, j, index As Integer
        For i = 0 To dus.Count - 1
            If dus(i).StartDate = vDate Then
                index = i
                Exit For
            End If
        Next
        tt = New DataTable("DayInfo")
        tt.Columns.Add("Cycle", GetType(String))
        tt.Columns.Add("Value", GetType(Double))
        For j = 0 To dus(index).CyclesData.Count - 1
            dr = tt.NewRow
            dr("Cycle") = dus(index).CyclesData(j).Cycle.Name
            dr("Value") = dus(index).CyclesData(j).Value
            tt.Rows.Add(dr)
        Next
        Return tt
    End Function
#End Region

#Region "Cycle Info Functions"
    ''' <summary>
    ''' avg is an Integer, so the mean is rounded (ties to even) before the bands are checked. For
    ''' example, 80 and 71 average 75.5, round to 76 and give "excellent". The critical-day test
    ''' runs first and overrides every band. Means outside -100 to 100 reach the final message.
    ''' </summary>
    Private Function GetDUText(ByVal CyclesData As List(Of CycleData)) As String
        Dim sum As Double = 0
        Dim i, avg, cids() As Integer
        ReDim cids(CyclesData.Count - 1)
        For i = 0 To CyclesData.Count - 1
            sum += CyclesData(i).Value
            cids(i) = CyclesData(i).Cycle.ID
        Next
        avg = sum / CyclesData.Count
        If (avg <= vo_CriticalZeroDayThreshold) And (avg >= -1 * vo_CriticalZeroDayThreshold) Then
            Return "It appears that this is your overall critical day - it's not quite active nor passive phase. So be sure you are on alert for possible strikes of misfortune!"
        ElseIf (avg <= 100) And (avg > 75) Then
            Return "Your overall condition is excellent! Be active, and engage in activities like " & GetFirstActivityInCycles(cids) & "!"
        ElseIf (avg <= 75) And (avg > 50) Then
            Return "Your overall condition is very good! Be active, and engage in activities like " & GetFirstActivityInCycles(cids) & "!"
        ElseIf (avg <= 50) And (avg > 25) Then
            Return "Your overall condition is good! So, your " & GetFirstAreaInCycles(cids) & " are at a normal level!"
        ElseIf (avg <= 25) And (avg > 0) Then
            Return "Your overall condition is average! So, your " & GetFirstAreaInCycles(cids) & " are at acceptable level!"
        ElseIf (avg <= 0) And (avg > -25) Then
            Return "Your overall condition is slightly below average! So, you may experience decline in " & GetFirstAreaInCycles(cids) & "!"
        ElseIf (avg <= -25) And (avg > -50) Then
            Return "Your overall condition is below average! So, you may experience decline in or even lack of " & GetFirstAreaInCycles(cids) & "!"
        ElseIf (avg <= -50) And (avg > -75) Then
            Return "Your overall condition is bad! Your participation in " & GetFirstActivityInCycles(cids) & " and other similar activities may yield poor results, so you should try to avoid them whenever possible!"
        ElseIf (avg <= -75) And (avg >= -100) Then
            Return "Your overall condition is very bad! You should not engage in " & GetFirstActivityInCycles(cids) & " and other similar activities, as your " & GetFirstAreaInCycles(cids) & " are way below their potential!"
        Else
            Return "The average value of cycles for this day is: " & avg & "%"
        End If
    End Function

    ''' <summary>
    ''' Assigning to the Integer VNum rounds the value to the nearest whole number, ties to even:
    ''' 42.5 gives 42 and 43.5 gives 44.
    ''' </summary>
    Friend Function GetCycleText(ByVal Cycle As Cycle, ByVal Value As Double, Optional ByVal ProfileIndex As Integer = -1) As String
        Dim VNum As Integer
        VNum = Value
        Return "The value of " & Cycle.Name & " cycle is: " & VNum & "%"
    End Function

    ''' <summary>
    ''' Counts 365-day years from whole days. For example, 10000 days / 365 = 27.39, which floors to
    ''' 27.
    ''' </summary>
    Friend Function GetAgeFromBirthDate(ByVal aBirthDate As Date) As Integer
        Return Math.Floor(Now.Subtract(aBirthDate).Days / 365)
    End Function

    ''' <summary>
    ''' Uses the same bands as GetDUText but keeps the average as a Double. A value outside every
    ''' band, such as NaN or anything beyond -100 to 100, matches no branch and returns Nothing.
    ''' </summary>
    Friend Function GetAverageText(ByVal aDate As Date, ByVal aCyclesIDs() As Integer, ByVal aProfile As Profile) As String
        Dim avg As Double = GetAverageCyclesValueAtDate(aDate, aProfile, aCyclesIDs)
        If (avg <= vo_CriticalZeroDayThreshold) And (avg >= -1 * vo_CriticalZeroDayThreshold) Then
            Return "It appears that this is your overall critical day - it's not quite active nor passive phase. So be sure you are on alert for possible strikes of misfortune!"
        ElseIf (avg <= 100) And (avg > 75) Then
            Return "Your overall condition is excellent! Be active, and engage in activities like " & GetFirstActivityInCycles(aCyclesIDs) & "!"
        ElseIf (avg <= 75) And (avg > 50) Then
            Return "Your overall condition is very good! Be active, and engage in activities like " & GetFirstActivityInCycles(aCyclesIDs) & "!"
        ElseIf (avg <= 50) And (avg > 25) Then
            Return "Your overall condition is good! So, your " & GetFirstAreaInCycles(aCyclesIDs) & " are at a normal level!"
        ElseIf (avg <= 25) And (avg > 0) Then
            Return "Your overall condition is average! So, your " & GetFirstAreaInCycles(aCyclesIDs) & " are at acceptable level!"
        ElseIf (avg <= 0) And (avg > -25) Then
            Return "Your overall condition is slightly below average! So, you may experience decline in " & GetFirstAreaInCycles(aCyclesIDs) & "!"
        ElseIf (avg <= -25) And (avg > -50) Then
            Return "Your overall condition is below average! So, you may experience decline in or even lack of " & GetFirstAreaInCycles(aCyclesIDs) & "!"
        ElseIf (avg <= -50) And (avg > -75) Then
            Return "Your overall condition is bad! Your participation in " & GetFirstActivityInCycles(aCyclesIDs) & " and other similar activities may yield poor results, so you should try to avoid them whenever possible!"
        ElseIf (avg <= -75) And (avg >= -100) Then
            Return "Your overall condition is very bad! You should not engage in " & GetFirstActivityInCycles(aCyclesIDs) & " and other similar activities, as your " & GetFirstAreaInCycles(aCyclesIDs) & " are way below their potential!"
        End If
    End Function

    ''' <summary>
    ''' Takes the text before the first comma of each cycle's Activities and joins the pieces with
    ''' ", ". Left$ then drops the trailing separator. For example, "running,swimming" and "reading"
    ''' give "running, reading". A zero-length array leaves Result empty, and Left$ fails on the
    ''' length -2.
    ''' </summary>
    Friend Function GetFirstActivityInCycles(ByVal aCyclesIDs() As Integer) As String
        Dim aCycle As Cycle
        Dim Result As String = ""
        Dim i As Integer
        For i = 0 To UBound(aCyclesIDs)
            aCycle = vCycles.DBItem(aCyclesIDs(i))
            Result &= Split(aCycle.Activities, ",", , CompareMethod.Binary)(0) & ", "
        Next
        Return Left$(Result, Len(Result) - 2)
    End Function

    ''' <summary>
    ''' Works like GetFirstActivityInCycles but on each cycle's Areas list.
    ''' </summary>
    Friend Function GetFirstAreaInCycles(ByVal aCyclesIDs() As Integer) As String
        Dim aCycle As Cycle
        Dim Result As String = ""
        Dim i As Integer
        For i = 0 To UBound(aCyclesIDs)
            aCycle = vCycles.DBItem(aCyclesIDs(i))
            Result &= Split(aCycle.Areas, ",", , CompareMethod.Binary)(0) & ", "
        Next
        Return Left$(Result, Len(Result) - 2)
    End Function

    ''' <summary>
    ''' A value within the critical threshold of zero is called a Zero Day when the next value is
    ''' higher (rising) and a Critical Day otherwise. Other values are Active when positive and
    ''' Passive when negative. For those, when the period is positive, the text adds the time left
    ''' in the phase, based on the minutes already spent in the current period.
    ''' </summary>
    Friend Function GetCycleTextEx(ByVal aCycle As Cycle, ByVal aValue As Double, ByVal aNextValue As Double, ByVal aProfile As Profile, ByVal aDate As Date) As String
        Dim ActiveText, result, placeH As String
        Dim tVal1, tVal2 As TimeSpan
        Dim daInDU As Integer
        If (aValue <= vo_CriticalZeroDayThreshold) And (aValue >= -1 * vo_CriticalZeroDayThreshold) Then
            If aNextValue > aValue Then
                Return "This is your " & aCycle.Name & " Zero Day! It is a transition period from Passive Phase to Active Phase." & vbCrLf & "Although things are getting better and you may begin to feel extra " & PrepareString(aCycle.Areas, True) & ", be careful as all transition periods may give you sudden strokes of bad luck and unforseen problems."
            Else
                Return "This is your " & aCycle.Name & " Critical Day! It is a turning point, where " & aCycle.Name & " cycle shifts from Active Phase to Passive Phase." & vbCrLf & "Since this means that things are getting worse, stay on alert!" & vbCrLf & "Do not participate in activities like " & PrepareString(aCycle.Activities, True) & "!" & vbCrLf & "Also, expect a dicrease in the level of " & PrepareString(aCycle.Areas, True) & ", since you are enetering the low days of " & aCycle.Name & " rhythm!"
            End If
        Else
            '\\ Compute for how many days the current cycle phase will stay
            ActiveText = ""
            If aValue > 0 Then
                If aCycle.Period.TotalSeconds > 0 Then
                    ' daInDU is the number of minutes elapsed in the current period, rounded up,
                    ' because the interval passed is one minute.
                    daInDU = GetTINumInCycle(aProfile.BirthDate, aDate, aCycle.Period, New System.TimeSpan(0, 0, 1, 0))
                    placeH = ""
                    ' The active phase is the first half of the period. For example, a 23-day
                    ' period is 33120 minutes. Five days in (7200 minutes), 16560 - 7200 = 9360
                    ' minutes remain, which is 6 days 12 hours.
                    tVal1 = System.TimeSpan.FromMinutes((aCycle.Period.TotalMinutes / 2) - daInDU)
                    placeH = " It will last for another " & tVal1.Days & " days " & tVal1.Hours & " hours " & tVal1.Minutes & " minutes and " & tVal1.Seconds & " seconds."
                    ActiveText &= placeH
                End If
                Return "Your are in the Active Phase of " & aCycle.Name & " rhythm!" & ActiveText & vbNewLine & "During the Active Phase you will experience extra " & PrepareString(aCycle.Areas, True) & ", so that you can more effectively engage in activities like " & PrepareString(aCycle.Activities, True) & "!"
            Else
                If aCycle.Period.TotalSeconds > 0 Then
                    daInDU = GetTINumInCycle(aProfile.BirthDate, aDate, aCycle.Period, New System.TimeSpan(0, 0, 1, 0))
                    placeH = ""
                    ' The passive phase runs to the end of the period, so the time left is the
                    ' full period minus the minutes elapsed.
                    tVal2 = System.TimeSpan.FromMinutes((aCycle.Period.TotalMinutes - daInDU))
                    placeH = " It will last for another " & tVal2.Days & " days " & tVal2.Hours & " hours " & tVal2.Minutes & " minutes and " & tVal2.Seconds & " seconds."
                    ActiveText &= placeH
                End If
                Return "Your are in the Passive Phase of " & aCycle.Name & " rhythm!" & ActiveText & vbNewLine & "During the Passive Phase you will experience lack of " & PrepareString(aCycle.Areas, True) & ", so you should not engage in activities like " & PrepareString(aCycle.Activities, True) & "!"
            End If
        End If
    End Function

    Friend Function GetActivityText(ByVal aActivity As Activity, ByVal aProfile As Profile, ByVal aDateRange As DateRange) As String
        Return "The best time for " & aProfile.FirstName & " to engage in " & LCase(aActivity.Name) & " activity is from " & Format(aDateRange.StartDate, vo_DateTimeFormatLong) & " until " & Format(aDateRange.EndDate, vo_DateTimeFormatLong) & ". That's " & aDateRange.Length.Days & " days " & aDateRange.Length.Hours & " hours " & aDateRange.Length.Minutes & " minutes and " & aDateRange.Length.Seconds & " seconds of best time for " & LCase(aActivity.Name) & "!"
    End Function
#End Region

#Region "      Time Intervals Functions      "

    ''' <summary>
    ''' Any DateUnit not listed returns the default TimeSpan, which is zero.
    ''' </summary>
    Private Function DUtoTimeSpan(ByVal du As DateUnit) As TimeSpan
        Select Case du
            Case DateUnit.Hour
                Return New TimeSpan(0, 1, 0, 0)
            Case DateUnit.Hours6
                Return New TimeSpan(0, 6, 0, 0)
            Case DateUnit.Hours12
                Return New TimeSpan(0, 12, 0, 0)
            Case DateUnit.Day
                Return New TimeSpan(0, 24, 0, 0)
            Case DateUnit.Days5
                Return New TimeSpan(0, 120, 0, 0)
            Case DateUnit.Week
                Return New TimeSpan(0, 24 * 7, 0, 0)
        End Select
    End Function

    ''' <summary>
    ''' Takes the absolute seconds between birth and CurDate, Mod the period, to get the seconds
    ''' into the current period. It then returns that count in TI units, rounded up and starting at
    ''' 1. For example, a 23-day period with 5 days 30 seconds elapsed gives 432030 s, and 432030 /
    ''' 60 = 7200.5 rounds up to 7201. Exactly on a period boundary gives 1, and a non-positive
    ''' period gives -1.
    ''' </summary>
    Friend Function GetTINumInCycle(ByVal BirthDate As Date, ByVal CurDate As Date, ByVal Period As TimeSpan, ByVal TI As TimeSpan) As Integer
        Dim DivRes As Integer
        If Period.TotalSeconds > 0 Then
            DivRes = Math.Abs(DateDiff(DateInterval.Second, BirthDate, CurDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) Mod Period.TotalSeconds
            If DivRes > 0 Then
                Return Math.Ceiling(DivRes / TI.TotalSeconds)
            Else
                Return 1
            End If
        Else
            Return -1
        End If
    End Function

#End Region

#Region "      Daily Events Functions      "

#Region "      Cycle Events      "

    Friend Function GetUpPhaseText(ByVal aProfile As Profile, ByVal aCycle As Cycle, ByVal aDateRange As DateRange) As String
        Return "The Up Phase of " & aCycle.Name & " rhythm will last from " & Format(aDateRange.StartDate, vo_DateFormat) & " until " & Format(aDateRange.EndDate, vo_DateFormat) & ", totaling " & aDateRange.Length.Days & " days " & aDateRange.Length.Hours & " hours " & aDateRange.Length.Minutes & " minutes and " & aDateRange.Length.Seconds & " seconds." & vbCrLf & "During the Up Phase you will experience extra " & PrepareString(aCycle.Areas, True) & ", so that you can more effectively engage in activities like " & PrepareString(aCycle.Activities, True) & "!"
    End Function

    Friend Function GetDownPhaseText(ByVal aProfile As Profile, ByVal aCycle As Cycle, ByVal aDateRange As DateRange) As String
        Return "The Down Phase of " & aCycle.Name & " rhythm will last from " & Format(aDateRange.StartDate, vo_DateFormat) & " until " & Format(aDateRange.EndDate, vo_DateFormat) & ", totaling " & aDateRange.Length.Days & " days " & aDateRange.Length.Hours & " hours " & aDateRange.Length.Minutes & " minutes and " & aDateRange.Length.Seconds & " seconds." & vbCrLf & "During the Down Phase you will experience lack of " & PrepareString(aCycle.Areas, True) & ", so you should not engage in activities like " & PrepareString(aCycle.Activities, True) & "!"
    End Function

    ''' <summary>
    ''' Checks one date per day from the range start and collects the days whose moon age in whole
    ''' days is 15. When no day matches, res is never sized and the function returns Nothing rather
    ''' than an empty array.
    ''' </summary>
    Friend Function GetMoonThreats(ByVal aDateRange As DateRange) As Date()
        Const FullMooonAge As Integer = 15
        Dim res() As Date
        Dim c As Integer = -1
        Dim aDate As Date
        For i As Integer = 0 To aDateRange.Length.TotalDays
            aDate = aDateRange.StartDate.AddDays(i)
            Dim mi As MoonInfo = GetMoonInfo(aDate)
            If mi.Age.Days = FullMooonAge Then
                c += 1
                ReDim Preserve res(c)
                res(c) = aDate
            End If
        Next
        Return res
    End Function

    ''' <summary>
    ''' Only non-combined cycles get phases. FPU is the first down-phase start after birth, and LPU
    ''' the last one a whole number of periods before the range start. The function returns one
    ''' range per period from LPU up to the range end. For example, with a 28-day period and phase
    ''' bounds of 50 and 100 percent, a range from birth + 100 days to birth + 130 days gives LPU =
    ''' birth + 98. That phase ends at birth + 112, after the range start, so the result is two
    ''' phases starting at +98 and +126.
    ''' </summary>
    Friend Function GetDOWNPhases(ByVal aProfile As Profile, ByVal aCycle As Cycle, ByVal aDateRange As DateRange) As DateRange()
        If aCycle.Combination.Type = CombinationType.None Then
            Dim pos As Long
            Dim Dus As Integer
            Dim FPU, LPU As Date
            FPU = DateAdd(DateInterval.Second, aCycle.Period.TotalSeconds * (vo_Cycles_DownPhaseStart / 100), aProfile.BirthDate)
            pos = Math.Abs(DateDiff(DateInterval.Second, FPU, aDateRange.StartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            Dus = Math.Floor(pos / aCycle.Period.TotalSeconds)
            LPU = DateAdd(DateInterval.Minute, (Dus * aCycle.Period.TotalSeconds) / 60, FPU)
            Dim ldus, uds As Integer
            uds = Math.Floor(Math.Abs(DateDiff(DateInterval.Second, LPU, aDateRange.EndDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / aCycle.Period.TotalSeconds)
            ' The phase that starts at LPU is left out when it has ended by the range start.
            Dim sk As Integer = If(LPU.AddSeconds(aCycle.Period.TotalSeconds * (vo_Cycles_DownPhaseEnd - vo_Cycles_DownPhaseStart) / 100) > aDateRange.StartDate, 0, 1)
            ldus = uds + 1 - sk
            Dim res(ldus - 1) As DateRange
            ' When sk is 1, the loop starts one period later, so the first returned phase begins
            ' at LPU plus one period.
            For i As Integer = 1 + sk To ldus + sk
                res(i - 1 - sk) = New DateRange(DateAdd(DateInterval.Second, ((i - 1) * aCycle.Period.TotalSeconds), LPU), DateAdd(DateInterval.Second, ((i - 1) * aCycle.Period.TotalSeconds), LPU).AddSeconds(aCycle.Period.TotalSeconds * (vo_Cycles_DownPhaseEnd / 100) - (aCycle.Period.TotalSeconds * (vo_Cycles_DownPhaseStart / 100))))
            Next
            Return res
        Else
            Return New DateRange() {}
        End If
    End Function

    ''' <summary>
    ''' Works like GetDOWNPhases, using the up-phase start and end percentages of the period.
    ''' </summary>
    Friend Function GetUPPhases(ByVal aProfile As Profile, ByVal aCycle As Cycle, ByVal aDateRange As DateRange) As DateRange()
        If aCycle.Combination.Type = CombinationType.None Then
            Dim pos As Long
            Dim Dus As Integer
            Dim FPU, LPU As Date
            FPU = DateAdd(DateInterval.Second, aCycle.Period.TotalSeconds * (vo_Cycles_UpPhaseStart / 100), aProfile.BirthDate)
            pos = Math.Abs(DateDiff(DateInterval.Second, FPU, aDateRange.StartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            Dus = Math.Floor(pos / aCycle.Period.TotalSeconds)
            LPU = DateAdd(DateInterval.Minute, (Dus * aCycle.Period.TotalSeconds) / 60, FPU)
            Dim ldus, uds As Integer
            uds = Math.Floor(Math.Abs(DateDiff(DateInterval.Second, LPU, aDateRange.EndDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / aCycle.Period.TotalSeconds)
            ' The phase that starts at LPU is left out when it has ended by the range start.
            Dim sk As Integer = If(LPU.AddSeconds(aCycle.Period.TotalSeconds * (vo_Cycles_UpPhaseEnd - vo_Cycles_UpPhaseStart) / 100) > aDateRange.StartDate, 0, 1)
            ldus = uds + 1 - sk
            Dim res(ldus - 1) As DateRange
            For i As Integer = 1 + sk To ldus + sk
                res(i - 1 - sk) = New DateRange(DateAdd(DateInterval.Second, ((i - 1) * aCycle.Period.TotalSeconds), LPU), DateAdd(DateInterval.Second, ((i - 1) * aCycle.Period.TotalSeconds), LPU).AddSeconds(aCycle.Period.TotalSeconds * (vo_Cycles_UpPhaseEnd / 100) - (aCycle.Period.TotalSeconds * (vo_Cycles_UpPhaseStart / 100))))
            Next
            Return res
        Else
            Return New DateRange() {}
        End If
    End Function

    ''' <summary>
    ''' Whole periods after birth are where the sine rises through zero. LPU is the last such point
    ''' a whole number of periods before the range start, and the result lists the points after LPU
    ''' up to the range end. LPU itself is never included. When no further point fits, uds is 0 and
    ''' res(-1) is a zero-length array.
    ''' </summary>
    Friend Function GetZeroDays(ByVal aProfile As Profile, ByVal aCycle As Cycle, ByVal aDateRange As DateRange) As Date()
        If aCycle.Combination.Type = CombinationType.None Then
            Dim pos As Long
            Dim Dus As Integer
            Dim LPU As Date
            pos = Math.Abs(DateDiff(DateInterval.Second, aProfile.BirthDate, aDateRange.StartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            Dus = Math.Floor(pos / aCycle.Period.TotalSeconds)
            LPU = DateAdd(DateInterval.Minute, (Dus * aCycle.Period.TotalSeconds) / 60, aProfile.BirthDate)
            Dim ldus, uds As Integer
            uds = Math.Floor(Math.Abs(DateDiff(DateInterval.Second, LPU, aDateRange.EndDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / aCycle.Period.TotalSeconds)
            ldus = uds 'the days after LPU up to the range end
            Dim res(ldus - 1) As Date
            For i As Integer = 1 To ldus
                res(i - 1) = DateAdd(DateInterval.Second, (i * aCycle.Period.TotalSeconds), LPU)
            Next
            Return res
        Else
            Return New Date() {}
        End If
    End Function

    ''' <summary>
    ''' Anchors half a period after birth, where the sine falls through zero, and otherwise works
    ''' like GetZeroDays.
    ''' </summary>
    Friend Function GetCriticalDays(ByVal aProfile As Profile, ByVal aCycle As Cycle, ByVal aDateRange As DateRange) As Date()
        If aCycle.Combination.Type = CombinationType.None Then
            Dim pos As Long
            Dim Dus As Integer
            Dim FPU, LPU As Date
            FPU = DateAdd(DateInterval.Second, aCycle.Period.TotalSeconds / 2, aProfile.BirthDate)
            pos = Math.Abs(DateDiff(DateInterval.Second, FPU, aDateRange.StartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            Dus = Math.Floor(pos / aCycle.Period.TotalSeconds)
            LPU = DateAdd(DateInterval.Minute, (Dus * aCycle.Period.TotalSeconds) / 60, FPU)
            Dim ldus, uds As Integer
            uds = Math.Floor(Math.Abs(DateDiff(DateInterval.Second, LPU, aDateRange.EndDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) / aCycle.Period.TotalSeconds)
            ldus = uds 'the days after LPU up to the range end
            Dim res(ldus - 1) As Date
            For i As Integer = 1 To ldus
                res(i - 1) = DateAdd(DateInterval.Second, (i * aCycle.Period.TotalSeconds), LPU)
            Next
            Return res
        Else
            Return New Date() {}
        End If
    End Function
#End Region

#End Region

#End Region

#Region "      Private Functions      "

#Region "      Cycles Functions      "
    ''' <summary>
    ''' Mod binds tighter than +, so only Age is reduced by the period, and Value is the step offset
    ''' in the same unit. The result lies between -100 and 100. For example, Period 23, Value 0 and
    ''' Age 5.75 give 5.75 / 23 = 0.25 of a turn, sin(pi / 2) = 1, and so 100.
    ''' </summary>
    Private Function ComputeCycleValue(ByVal Period As Double, ByVal Value As Double, ByVal Age As Double) As Double
        Const cPiValue As Double = Math.PI 'PI value
        'c = A * sin( w * x + b ) [this is the common sine function]
        'x is our time argument
        '  we compute it by simply adding the Value we pass, and the
        '  age modulo the period, so we always begin the calculations with the actual
        '  age of cycle, not the age from the start of its period
        'w is the length of a circle in radians (2pi) divided by
        '  cycle's period in DUs, so w=2pi/Period
        Const Multiplier As Double = 100 '(100*sin) - respective to percentages

        'returning the computed value
        Return Multiplier * Math.Sin(((2 * cPiValue) / Period) * (Value + Age Mod Period))
    End Function
#End Region

#End Region

End Module
End Namespace
