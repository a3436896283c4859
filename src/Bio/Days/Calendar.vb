' Defines recurring-day rules and turns them into concrete dates. Day holds a rule made of day of
' month, weekday, week of month, month and year, where -1 in a field means any value, and Holiday
' adds a region and a description. ReadHolidays and ReadCustomDays load these rules from database
' tables into vHolidays and vCustomDays, and the index helpers pick positions in those lists.
' GenerateHolidaysDates and GenerateCustomDaysDates walk a date range one day at a time and test
' each chosen rule with FallsOn. They return a HolidayInfo for each hit, or one CustomDayInfo per
' custom day that gathers all of its dates.
Namespace Bio.Days

''' <summary>
''' Weekday uses 1 for Monday through 7 for Sunday, as ConvertDayOfWeek maps it. Week uses n for the
''' nth occurrence of that weekday in the month and 0 for the last one, as FallsOn reads them.
''' </summary>
Class Day


    ''' <summary>
    ''' The parameterless constructor keeps these defaults, so a fresh Day matches only the first of
    ''' January of any year until its fields are set.
    ''' </summary>
    Private _id As Integer = -1
    Private _name As String = "Dummy 1"
    Private _day As Integer = 1
    Private _weekday As Integer = -1
    Private _week As Integer = -1
    Private _month As Integer = 1
    Private _year As Integer = -1

    Friend Sub New()

    End Sub

    Friend Sub New(ByVal aID As Integer, ByVal aName As String, ByVal aDay As Integer, ByVal aWeekDay As Integer, _
                   ByVal aWeek As Integer, ByVal aMonth As Integer, ByVal aYear As Integer)
        _id = aID
        _name = aName
        _day = aDay
        _weekday = aWeekDay
        _week = aWeek
        _month = aMonth
        _year = aYear
    End Sub

    Friend Property ID() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Friend Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Friend Property Day() As Integer
        Get
            Return _day
        End Get
        Set(ByVal value As Integer)
            _day = value
        End Set
    End Property

    Friend Property Weekday() As Integer
        Get
            Return _weekday
        End Get
        Set(ByVal value As Integer)
            _weekday = value
        End Set
    End Property

    Friend Property Week() As Integer
        Get
            Return _week
        End Get
        Set(ByVal value As Integer)
            _week = value
        End Set
    End Property

    Friend Property Month() As Integer
        Get
            Return _month
        End Get
        Set(ByVal value As Integer)
            _month = value
        End Set
    End Property

    Friend Property Year() As Integer
        Get
            Return _year
        End Get
        Set(ByVal value As Integer)
            _year = value
        End Set
    End Property

    ''' <summary>
    ''' Each later test overrides the earlier one, so the result comes from the last field that is
    ''' not -1, checked in the order Weekday, Week, Month, Year. A set Year gives None even when
    ''' Month is also set, and a rule with only Weekday set gives Weekly. The Day field is not
    ''' consulted, and when all four fields are -1 the enum's default value is returned.
    ''' </summary>
    Friend ReadOnly Property Reccurance() As ReccuranceType
        Get
            Dim vReccurance As ReccuranceType
            If _weekday <> -1 Then vReccurance = ReccuranceType.Weekly
            If _week <> -1 Then vReccurance = ReccuranceType.Monthly
            If _month <> -1 Then vReccurance = ReccuranceType.Yearly
            If _year <> -1 Then vReccurance = ReccuranceType.None
            Return vReccurance
        End Get
    End Property

End Class

''' <summary>
''' Region is matched against a culture string, or the wildcard "*", by GetCultureHolidaysIndexes.
''' </summary>
Class Holiday
    Inherits Day

    Private _region As String
    Private _description As String

    Friend Sub New()

    End Sub

    Friend Sub New(ByVal aID As Integer, ByVal aName As String, ByVal aDay As Integer, ByVal aWeekDay As Integer, _
                   ByVal aWeek As Integer, ByVal aMonth As Integer, ByVal aYear As Integer, _
                   ByVal aRegion As String, ByVal aDescription As String)

        MyBase.New(aID, aName, aDay, aWeekDay, aWeek, aMonth, aYear)

        _region = aRegion
        _description = aDescription

    End Sub

    Friend Property Region() As String
        Get
            Return _region
        End Get
        Set(ByVal value As String)
            _region = value
        End Set
    End Property

    Friend Property Description As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property

End Class

Friend Module Days

    Friend Sub ReadHolidays()
        ' Every row of the Holidays table becomes one Holiday, appended to vHolidays in row order.
        ' That order fixes the indexes that GenerateHolidaysDates and the index helpers use.
        Dim vDt As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT * FROM Holidays")
        Dim vDr As DataRow
        Dim vHoliday As Holiday

        For Each vDr In vDt.Rows
            vHoliday = New Holiday
            With vHoliday
                .ID = vDr("ID")
                .Name = CType(vDr("Name"), String)
                ' A NULL rule column is stored as -1, which FallsOn treats as matching any value.
                ' So a row with only Month and Day filled in recurs every year.
                If Not TypeOf vDr("Day") Is DBNull Then
                    .Day = CType(vDr("Day"), Integer)
                Else : .Day = -1
                End If
                If Not TypeOf vDr("WeekDay") Is DBNull Then
                    .Weekday = CType(vDr("WeekDay"), Integer)
                Else : .Weekday = -1
                End If
                If Not TypeOf vDr("Week") Is DBNull Then
                    .Week = CType(vDr("Week"), Integer)
                Else : .Week = -1
                End If
                If Not TypeOf vDr("Month") Is DBNull Then
                    .Month = CType(vDr("Month"), Integer)
                Else : .Month = -1
                End If
                If Not TypeOf vDr("Year") Is DBNull Then
                    .Year = CType(vDr("Year"), Integer)
                Else : .Year = -1
                End If
                .Region = CType(vDr("RegionCode"), String)
                .Description = CType(vDr("Description"), String)
            End With
            vHolidays.Add(vHoliday)
            vHoliday = Nothing
        Next
    End Sub

    Friend Sub ReadCustomDays()
        ' Uses the same column mapping as ReadHolidays but without region or description. Rows go
        ' to vCustomDays, whose positions GenerateCustomDaysDates takes.
        Dim vDt As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT * FROM CustomDays")
        Dim vCustomDay As Day
        Dim vDr As DataRow


        For Each vDr In vDt.Rows
            vCustomDay = New Day
            With vCustomDay
                .ID = vDr("ID")
                .Name = CType(vDr("Name"), String)
                If Not TypeOf vDr("Day") Is DBNull Then
                    .Day = CType(vDr("Day"), Integer)
                Else : .Day = -1
                End If
                If Not TypeOf vDr("WeekDay") Is DBNull Then
                    .Weekday = CType(vDr("WeekDay"), Integer)
                Else : .Weekday = -1
                End If
                If Not TypeOf vDr("Week") Is DBNull Then
                    .Week = CType(vDr("Week"), Integer)
                Else : .Week = -1
                End If
                If Not TypeOf vDr("Month") Is DBNull Then
                    .Month = CType(vDr("Month"), Integer)
                Else : .Month = -1
                End If
                If Not TypeOf vDr("Year") Is DBNull Then
                    .Year = CType(vDr("Year"), Integer)
                Else : .Year = -1
                End If

            End With
            vCustomDays.Add(vCustomDay)
            vCustomDay = Nothing
        Next
    End Sub

    Friend Sub AddHoliday(ByVal aHoliday As Holiday)

    End Sub

    Friend Sub RemoveHoliday(ByVal aIndex As Integer)

    End Sub

    Friend Sub AddCustomDay(ByVal aDay As Day)

    End Sub

    Friend Sub RemoveCustomDay(ByVal aIndex As Integer)

    End Sub

    ''' <summary>
    ''' Maps DayOfWeek, where Sunday is 0 and Monday to Saturday are 1 to 6, to 1 for Monday through
    ''' 7 for Sunday, the numbering stored in Weekday.
    ''' </summary>
    Private Function ConvertDayOfWeek(ByVal aDayOfWeek As DayOfWeek) As Integer
        If aDayOfWeek = DayOfWeek.Sunday Then Return 7
        Return aDayOfWeek
    End Function

    ''' <summary>
    ''' Counts the days from the first of the month up to and including aDate that share aDate's
    ''' weekday, which gives the occurrence number of that weekday. For the 15th, the count takes in
    ''' the 1st, 8th and 15th and returns 3. Both sides of the comparison use the raw DayOfWeek, so
    ''' no conversion is needed here.
    ''' </summary>
    Private Function GetWeekDayNumberInMonth(ByVal aDate As Date) As Integer
        Dim vCount As Integer = 0
        ' Going back Day - 1 days lands on the first of the same month, keeping the time of day.
        Dim vStartOfMonth As Date = aDate.Subtract(TimeSpan.FromDays(aDate.Day - 1))
        Dim vDayOfWeek As Integer = aDate.DayOfWeek
        Dim vDate As Date
        Dim i As Integer

        For i = 0 To aDate.Day - 1
            vDate = DateAdd(DateInterval.Day, i, vStartOfMonth)
            If vDate.DayOfWeek = vDayOfWeek Then vCount += 1
        Next

        Return vCount

    End Function

    ''' <summary>
    ''' Counts matches of aWeekDay from aDate through the month's last day, starting from -1, so the
    ''' result is True only when exactly one day in that span matches. If aDate is the 25th of a
    ''' 31-day month and matches, the next same weekday would be the 32nd, so the count stays 0 and
    ''' the result is True. FallsOn also requires Weekday to equal the date's own weekday, so the
    ''' one match must be aDate itself.
    ''' </summary>
    Private Function IsLastWeekDayInMonth(ByVal aWeekDay As Integer, ByVal aDate As Date) As Boolean
        Dim vCount As Integer = -1
        Dim vStart As Integer = aDate.Day
        Dim i As Integer
        Dim vDate As Date
        Dim vWeekday As Integer

        For i = vStart To DateTime.DaysInMonth(aDate.Year, aDate.Month)
            vDate = aDate.AddDays(i - vStart)
            vWeekday = ConvertDayOfWeek(vDate.DayOfWeek)
            If vWeekday = aWeekDay Then vCount += 1
        Next

        If vCount = 0 Then Return True Else Return False

    End Function

    ''' <summary>
    ''' True when the day's rule (Day, Weekday, Week, Month, Year) matches vDate.
    ''' </summary>
    Private Function FallsOn(ByVal vCustomDay As Day, ByVal vDate As Date) As Boolean
        Dim vDay As Boolean, vWeekDay As Boolean, vWeek As Boolean, vMonth As Boolean, vYear As Boolean
        vDay = False
        vMonth = False
        vWeek = False
        vWeekDay = False
        vYear = False

        ' Each field above -1 must equal the matching part of the date, and -1 leaves that part
        ' free. The five results are then combined with And.
        If vCustomDay.Day > -1 Then
            If vCustomDay.Day = vDate.Day Then vDay = True
        Else : vDay = True
        End If
        If vCustomDay.Weekday > -1 Then
            If vCustomDay.Weekday = ConvertDayOfWeek(vDate.DayOfWeek) Then vWeekDay = True
        Else : vWeekDay = True
        End If
        ' Week 0 asks for the last occurrence of the rule's weekday in the month, and any other
        ' value is compared with the occurrence number of the date's weekday. With Weekday 4 and
        ' Week 2, the Weekday test fixes the day as Thursday, and GetWeekDayNumberInMonth returns
        ' 2 on the second Thursday.
        If vCustomDay.Week > -1 Then
            If vCustomDay.Week = 0 Then
                vWeek = IsLastWeekDayInMonth(vCustomDay.Weekday, vDate)
            ElseIf vCustomDay.Week = GetWeekDayNumberInMonth(vDate) Then
                vWeek = True
            End If
        Else : vWeek = True
        End If
        If vCustomDay.Month > -1 Then
            If vCustomDay.Month = vDate.Month Then vMonth = True
        Else : vMonth = True
        End If
        If vCustomDay.Year > -1 Then
            If vCustomDay.Year = vDate.Year Then vYear = True
        Else : vYear = True
        End If
        Return vDay And vWeekDay And vWeek And vMonth And vYear
    End Function

    ''' <summary>
    ''' Steps forward from aStart over the absolute day count between aStart and aEnd, both ends
    ''' included, and tests every index in aIndexes against each date. The result holds one
    ''' CustomDayInfo per custom day, ordered by its first matching date. aIndexes must be an array
    ''' here, since UBound is taken on it.
    ''' </summary>
    Friend Function GenerateCustomDaysDates(ByVal aStart As Date, ByVal aEnd As Date, ByVal aIndexes() As Integer) As List(Of CustomDayInfo)
        Dim vCustomDayInfo As CustomDayInfo
        Dim vCustomDay As Day
        Dim vList As New List(Of CustomDayInfo)
        Dim vCountinvCustomDays As Integer = -1
        ' From 1 March to 3 March the difference is 2, so the loop visits three dates.
        Dim vCountdates As Integer = CInt(Math.Abs(DateDiff(DateInterval.Day, aStart, aEnd)))
        Dim vDate As Date
        Dim i As Integer, i2 As Integer

        For i = 0 To vCountdates
            vDate = DateAdd(DateInterval.Day, i, aStart)
            For i2 = 0 To UBound(aIndexes)
                vCustomDay = vCustomDays(aIndexes(i2))
                If FallsOn(vCustomDay, vDate) Then
                    vCountinvCustomDays += 1
                    vCustomDayInfo = New CustomDayInfo(vCustomDay, New List(Of Date))
                    vCustomDayInfo.StartDates.Add(vDate)
                    ' Contains and IndexOf use CustomDayInfo.Equals, which compares Name and ID.
                    ' So a later hit for the same custom day adds its date to the existing entry,
                    ' and the fresh instance is dropped.
                    If Not vList.Contains(vCustomDayInfo) Then
                        vList.Add(vCustomDayInfo)
                    Else
                        vList.Item(vList.IndexOf(vCustomDayInfo)).StartDates.Add(vDate)
                    End If
                End If

            Next
        Next

        Return vList

    End Function

    Friend Function GetAllHolidaysIndexes() As Integer()
        Dim i As Integer
        ' When vHolidays is empty the upper bound is -1, which gives an empty array.
        Dim vArray(vHolidays.Count - 1) As Integer

        For i = 0 To vHolidays.Count - 1
            vArray(i) = i
        Next

        Return vArray

    End Function

    ''' <summary>
    ''' Keeps the positions whose Region equals aCulture or is the wildcard "*". When none match,
    ''' vArray is never dimensioned and Nothing is returned, which GenerateHolidaysDates turns into
    ''' an empty result.
    ''' </summary>
    Friend Function GetCultureHolidaysIndexes(ByVal aCulture As String) As Integer()
        Dim i As Integer
        Dim vCount As Integer = -1
        Dim vArray() As Integer

        For i = 0 To vHolidays.Count - 1
            If vHolidays.Item(i).Region = aCulture Or vHolidays.Item(i).Region = "*" Then
                vCount += 1
                ReDim Preserve vArray(vCount)
                vArray(vCount) = i
            End If
        Next

        Return vArray

    End Function

    Friend Function GetAllCustomDaysIndexes() As Integer()
        Dim i As Integer
        Dim vArray(vCustomDays.Count - 1) As Integer

        For i = 0 To vCustomDays.Count - 1
            vArray(i) = i
        Next

        Return vArray

    End Function

    ''' <summary>
    ''' Every date, at midnight, from the day of aStart to aEnd, both included, on which a holiday
    ''' chosen by aIndexes (positions in vHolidays) falls, in date order.
    ''' </summary>
    Friend Function GenerateHolidaysDates(ByVal aStart As Date, ByVal aEnd As Date, ByVal aIndexes() As Integer) As HolidayInfo()
        Dim vList As New List(Of HolidayInfo)
        If aIndexes Is Nothing Then Return vList.ToArray
        ' Taking only the date part starts at midnight, so a time of day in aStart does not skip
        ' that day. aEnd is compared as given, and a date is kept while its midnight is not after
        ' aEnd.
        Dim vDate As Date = aStart.Date
        Do While vDate <= aEnd
            ' A holiday yields one entry for each date it matches. Entries that share a date
            ' follow the order of aIndexes.
            For Each i As Integer In aIndexes
                Dim h As Holiday = vHolidays(i)
                If FallsOn(h, vDate) Then
                    vList.Add(New HolidayInfo(h, vDate))
                End If
            Next
            vDate = vDate.AddDays(1)
        Loop
        Return vList.ToArray
    End Function

    Friend Function GenerateAllDates(ByVal aStart As Date, ByVal aEnd As Date) As Date()

    End Function

End Module

''' <summary>
''' Pairs one holiday with one date. GenerateHolidaysDates emits a separate entry for each date a
''' holiday falls on.
''' </summary>
Friend Structure HolidayInfo
    Friend Holiday As Holiday
    Friend StartDate As Date

    Friend Sub New(ByVal aHoliday As Holiday, ByVal aStartDate As Date)
        Holiday = aHoliday
        StartDate = aStartDate
    End Sub
End Structure

''' <summary>
''' Gathers all dates found for one custom day. Two instances count as equal when their custom days
''' share Name and ID, and GetHashCode uses the same two values, so hashing agrees with Equals.
''' </summary>
Class CustomDayInfo
    Friend CustomDay As Day
    Friend StartDates As List(Of Date)

    Friend Sub New(ByVal aCustomDay As Day, ByVal aStartDates As List(Of Date))
        CustomDay = aCustomDay
        StartDates = aStartDates
    End Sub

    Public Overrides Function GetHashCode() As Integer
        ' A Name of "Payday" with ID 3 hashes the string "Payday_3".
        Return (Me.CustomDay.Name & "_" & Me.CustomDay.ID).GetHashCode
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim vBoolean As Boolean
        Dim vInfo As CustomDayInfo = CType(obj, CustomDayInfo)

        If vInfo Is Nothing Then Return False
        If vInfo.CustomDay.Name = Me.CustomDay.Name And vInfo.CustomDay.ID = Me.CustomDay.ID Then vBoolean = True Else vBoolean = False

        Return vBoolean

    End Function
End Class


End Namespace
