' Bundles the state a document shares: its title, the series it shows, the time interval, the Data
' and Presentation objects, activity keys, auto-navigation settings and the navigation history.
' The full constructor seeds Navigation from the first series' date range. DateRange and
' TimeInterval changes are announced through their own events, and only TimeInterval honours the
' Silent flag.
Imports Valmelor.Bio
Imports Valmelor.Locations
Imports Valmelor.Main

Namespace Documents
<Serializable()> _
Friend Class SharedInfo

#Region " Initialization "

    ''' <summary>
    ''' Leaves Series and Navigation as Nothing, so DateRange, NavigationData and navigation calls
    ''' fail until both are assigned.
    ''' </summary>
    Friend Sub New()

    End Sub

    Friend Sub New(ByVal aTitle As String, ByVal aSeries As Series, _
                   ByVal aTI As TimeSpan, ByVal aDocType As DocType)
        _title = aTitle
        _series = aSeries
        _timeinterval = aTI
        ' aSeries must hold at least one series, since its first entry's date range seeds the
        ' history. That entry uses NavigationAction.None, so its Title falls back to the
        ' range-and-interval text.
        _navigation = New Navigation(New NavigationItem(aSeries(0).DateRange, _timeinterval, aDocType, NavigationAction.None))

    End Sub
#End Region
#Region " Properties "

    Friend Property AutoNavInfo() As AutoNavInfo
        Get
            Return _autonavinfo
        End Get
        Set(ByVal value As AutoNavInfo)
            _autonavinfo = value
        End Set
    End Property
    Private _autonavinfo As New AutoNavInfo

    Friend Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property
    Private _title As String

    Friend Property Series() As Series
        Get
            Return _series
        End Get
        Set(ByVal Value As Series)
            _series = Value
        End Set
    End Property
    Private _series As Series

    Friend Property ActivitiesKeys() As Integer()
        Get
            Return _activitieskeys
        End Get
        Set(ByVal Value As Integer())
            _activitieskeys = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so callers can read its Length before any keys
    ''' are assigned.
    ''' </summary>
    Private _activitieskeys() As Integer = New Integer() {}

    Friend Property TimeInterval() As TimeSpan
        Get
            Return _timeinterval
        End Get
        Set(ByVal Value As TimeSpan)
            _timeinterval = Value
            ' TimeIntervalChanged is suppressed while Silent is True, though the value is still
            ' stored.
            If Not Silent Then
                RaiseEvent TimeIntervalChanged()
            End If
        End Set
    End Property
    Private _timeinterval As TimeSpan

    Friend Property Data() As Data
        Get
            Return _data
        End Get
        Set(ByVal Value As Data)
            _data = Value
        End Set
    End Property
    Private _data As New Data

    Friend Property Presentation() As Presentation
        Get
            Return _presentation
        End Get
        Set(ByVal Value As Presentation)
            _presentation = Value
        End Set
    End Property
    Private _presentation As New Presentation

    Friend Property Navigation() As Navigation
        Get
            Return _navigation
        End Get
        Set(ByVal Value As Navigation)
            _navigation = Value
        End Set
    End Property
    Private _navigation As Navigation

    ''' <summary>
    ''' The date range common to all series.
    ''' </summary>
    ''' <value>The <see cref="DateRange"/> for all series.</value>
    ''' <returns>A <see cref="DateRange"/> representing the date range of the first series.</returns>
    ''' <remarks>When setting the value, it will be applied to all series.</remarks>
    Friend Property DateRange() As DateRange
        Get
            ' The getter reads only the first series, so it matches the others only while every
            ' change goes through the setter below.
            Return _series(0).DateRange
        End Get
        Set(ByVal Value As DateRange)
            Dim olddatarange As DateRange = _series(0).DateRange()
            For i As Integer = 0 To _series.Count - 1
                ' Every series is given the same Value. DateRangeChanged then fires once after the
                ' loop, even when Silent is True.
                _series(i).DateRange = Value
            Next
            RaiseEvent DateRangeChanged()
        End Set
    End Property

    ''' <summary>
    ''' Provides the <see cref="Documents.SharedInfo.DateRange"/>
    ''' and <see cref="Documents.SharedInfo.TimeInterval"/> parameters as <see cref="NavigationData"/>.
    ''' </summary>
    ''' <value>Not allowed; read-only property.</value>
    ''' <returns><see cref="NavigationData"/> containing the DateRange and TimeInterval parameters.</returns>
    ''' <remarks>This property does not have its own backing field.</remarks>
    Friend ReadOnly Property NavigationData() As NavigationData
        Get
            ' A new NavigationData is built on each read from the first series' current range and
            ' the stored interval.
            Return New NavigationData(DateRange, _timeinterval)
        End Get
    End Property

#End Region
#Region " Events "

    Friend Event DateRangeChanged()
    Friend Event TimeIntervalChanged()

    ''' <summary>
    ''' Public field that, within this class, only the TimeInterval setter reads.
    ''' </summary>
    Friend Silent As Boolean = False

#End Region

End Class
End Namespace
