' Holds the data for one time interval, namely its start date, text, moon phase, per-cycle values
' and activities, and derives summaries from the cycle values. Averages and trends filter
' CyclesData by the cycle type's name, with "All" taking every entry, while Cycles and
' CycleDataInt filter by the CycleType value itself. CycleDataInt returns positions in CyclesData,
' which are what CycleGrade takes as its argument. CyclesData and ActivitiesData must be set
' before any derived property is read.
Namespace Bio

<Serializable()> _
Class TimeIntervalData

    Private _cyclesdata As List(Of CycleData)
    Private _Activitiesdata As List(Of ActivityData)
    Private _startdate As Date
    Private _text As String
    Private _moonphase As MoonPhase

    Friend Property CyclesData As List(Of CycleData)
        Get
            Return _cyclesdata
        End Get
        Set(ByVal value As List(Of CycleData))
            _cyclesdata = value
        End Set
    End Property

    Friend Property ActivitiesData As List(Of ActivityData)
        Get
            Return _Activitiesdata
        End Get
        Set(ByVal value As List(Of ActivityData))
            _Activitiesdata = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new list on each read, holding only activities whose Active is True, in their
    ''' stored order.
    ''' </summary>
    Friend ReadOnly Property ActiveActivities As List(Of ActivityData)
        Get
            Dim vReturn As New List(Of ActivityData)
            Dim i As Integer

            For i = 0 To _Activitiesdata.Count - 1
                If _Activitiesdata(i).Active Then
                    vReturn.Add(_Activitiesdata(i))
                End If
            Next

            Return vReturn
        End Get
    End Property

    ''' <summary>
    ''' Lists distinct cycle type names in first-seen order. The array starts at full length, and
    ''' ReDim Preserve shrinks it to the number of distinct names, which cuts off the unused Nothing
    ''' slots. With no cycles the array is empty.
    ''' </summary>
    Friend ReadOnly Property CycleTypesStr() As String()
        Get
            Dim i As Integer
            Dim vCount As Integer = -1
            Dim vList(_cyclesdata.Count - 1) As String
            For i = 0 To _cyclesdata.Count - 1
                If Array.IndexOf(vList, _cyclesdata(i).Cycle.Type.ToString) = -1 Then
                    vCount += 1
                    ReDim Preserve vList(vCount)
                    vList(vCount) = _cyclesdata(i).Cycle.Type.ToString
                End If
            Next

            Return vList
        End Get
    End Property

    ''' <summary>
    ''' Works like CycleTypesStr but uses the enum's integer values. The array starts empty and
    ''' grows by one for each new type.
    ''' </summary>
    Friend ReadOnly Property CycleTypesInt() As Integer()
        Get
            Dim i As Integer
            Dim vCount As Integer = -1
            Dim vList(-1) As Integer
            For i = 0 To _cyclesdata.Count - 1
                If Array.IndexOf(vList, CInt(_cyclesdata(i).Cycle.Type)) = -1 Then
                    vCount += 1
                    ReDim Preserve vList(vCount)
                    vList(vCount) = _cyclesdata(i).Cycle.Type
                End If
            Next

            Return vList
        End Get
    End Property

    Friend Property StartDate As Date
        Get
            Return _startdate
        End Get
        Set(ByVal value As Date)
            _startdate = value
        End Set
    End Property

    Friend Property Text As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    Friend Property MoonPhase As MoonPhase
        Get
            Return _moonphase
        End Get
        Set(ByVal value As MoonPhase)
            _moonphase = value
        End Set
    End Property

    ''' <summary>
    ''' For "All" every value counts, otherwise only entries whose cycle type name equals CycleType.
    ''' Values of 40, 60 and 80 average to 60.
    ''' </summary>
    Default Friend ReadOnly Property Average(ByVal CycleType As String) As Double
        Get
            Dim vReturn As Double, vCount As Integer
            Dim i As Integer

            vReturn = 0
            vCount = 0

            If CycleType = "All" Then
                vCount = _cyclesdata.Count
                For i = 0 To _cyclesdata.Count - 1
                    vReturn += _cyclesdata(i).Value
                Next
            Else
                For i = 0 To _cyclesdata.Count - 1
                    If _cyclesdata(i).Cycle.Type.ToString = CycleType Then
                        vCount += 1
                        vReturn += _cyclesdata(i).Value
                    End If
                Next
            End If

            Try
                vReturn = vReturn / vCount
            Catch
                vReturn = 0
            End Try

            Return vReturn
        End Get
    End Property

    ''' <summary>
    ''' Compares the mean of current values with the mean of NextValue over the same entries: a
    ''' higher current mean gives Down and a lower one gives Up. Values of 40 and 60 with next
    ''' values of 50 and 70 give 50 against 60, so Up. When the means are equal neither test
    ''' returns, and the property yields Trend's default value.
    ''' </summary>
    Friend ReadOnly Property AverageTrend(ByVal CycleType As String) As Trend
        Get
            Dim vRTotal As Double = 0, vRNextTotal As Double = 0, vCount As Integer = 0
            Dim i As Integer

            If CycleType = "All" Then
                vCount = _cyclesdata.Count
                For i = 0 To _cyclesdata.Count - 1
                    vRTotal += _cyclesdata(i).Value
                    vRNextTotal += _cyclesdata(i).NextValue
                Next
            Else
                For i = 0 To _cyclesdata.Count - 1
                    If _cyclesdata(i).Cycle.Type.ToString = CycleType Then
                        vCount += 1
                        vRTotal += _cyclesdata(i).Value
                        vRNextTotal += _cyclesdata(i).NextValue
                    End If
                Next
            End If

            Try
                If vRTotal / vCount > vRNextTotal / vCount Then Return Trend.Down
                If vRTotal / vCount < vRNextTotal / vCount Then Return Trend.Up
            Catch
                Return Trend.Down
            End Try

        End Get
    End Property

    Friend ReadOnly Property AverageText(ByVal CycleType As String) As String
        Get
            Dim vReturn As Double, vCount As Integer

            vReturn = 0
            vCount = 0

            If CycleType = "All" Then
                Return "test all"
            Else
                Return "test"
            End If

        End Get
    End Property

    Friend ReadOnly Property Cycles(ByVal CycleType As CycleType) As List(Of Cycle)
        Get
            Dim vReturn As New List(Of Cycle)

            For i As Integer = 0 To _cyclesdata.Count - 1
                If _cyclesdata(i).Cycle.Type = CycleType Then
                    vReturn.Add(_cyclesdata(i).Cycle)
                End If
            Next

            Return vReturn
        End Get
    End Property

    ''' <summary>
    ''' Returns positions in CyclesData, not values, for entries of the given type, in stored order.
    ''' These positions are the indexes CycleGrade takes.
    ''' </summary>
    Friend ReadOnly Property CycleDataInt(ByVal cycletype As CycleType) As Integer()
        Get
            Dim vReturn(-1) As Integer
            Dim vCount As Integer = -1

            For i As Integer = 0 To _cyclesdata.Count - 1
                If _cyclesdata(i).Cycle.Type = cycletype Then
                    vCount += 1
                    ReDim Preserve vReturn(vCount)
                    vReturn(vCount) = i
                End If
            Next

            Return vReturn
        End Get
    End Property

    ''' <summary>
    ''' Grades one entry against all entries of every type: the lowest value is Worst, the highest
    ''' is Best, and anything else is Normal. The Worst test runs first, so when all values are
    ''' equal the result is Worst. With values of 10, 50 and 90, the 90 grades as Best and the 50 as
    ''' Normal.
    ''' </summary>
    Friend ReadOnly Property CycleGrade(ByVal cycledataid As Integer) As CycleGrade
        Get
            Dim vArray(_cyclesdata.Count - 1) As Double
            For i As Integer = 0 To _cyclesdata.Count - 1
                vArray(i) = _cyclesdata(i).Value
            Next
            ' Sorting a copy leaves the CyclesData order, and so the positions callers hold,
            ' unchanged.
            Array.Sort(vArray)

            If _cyclesdata(cycledataid).Value = vArray(0) Then
                Return Bio.CycleGrade.Worst
            End If
            If _cyclesdata(cycledataid).Value = vArray(UBound(vArray)) Then
                Return Bio.CycleGrade.Best
            End If

            Return Bio.CycleGrade.Normal

        End Get
    End Property

End Class

End Namespace
