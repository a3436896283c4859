' Bundles the cycle and activity tables and a list of TimeIntervalData values into one
' serializable object, which SharedInfo creates and exposes through its Data property.
Imports Valmelor.Bio

Namespace Documents
<Serializable()> _
Friend Class Data

    Friend Property CyclesData() As DataTable
        Get
            Return _cyclesdata
        End Get
        Set(ByVal Value As DataTable)
            _cyclesdata = Value
        End Set
    End Property
    ''' <summary>
    ''' All three members start as Nothing, so readers must check for Nothing until a caller assigns
    ''' them.
    ''' </summary>
    Private _cyclesdata As DataTable

    Friend Property ActivitiesData() As DataTable
        Get
            Return _activitiesdata
        End Get
        Set(ByVal Value As DataTable)
            _activitiesdata = Value
        End Set
    End Property
    Private _activitiesdata As DataTable

    Friend Property TimeIntervalsData() As Generic.List(Of TimeIntervalData)
        Get
            Return _timeintervalsdata
        End Get
        Set(ByVal Value As Generic.List(Of TimeIntervalData))
            _timeintervalsdata = Value
        End Set
    End Property
    Private _timeintervalsdata As Generic.List(Of TimeIntervalData)

End Class
End Namespace
