' Describes one entry a document shows: its kind, start and end dates, numeric value, and the
' cycle, activity, profile, moon information and series index it refers to. The full constructor
' fills every field at once, while the empty one leaves all but Type at their defaults for callers
' to set through the properties.
Imports Valmelor.Bio

Namespace Documents
Friend Class Item

#Region " Initialization "

    ''' <summary>
    ''' Leaves the dates at Date.MinValue, Value and SerieIndex at zero and every reference,
    ''' Description included, as Nothing.
    ''' </summary>
    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument straight into its field without checks, so Nothing references and an
    ''' end date before the start date are stored as given.
    ''' </summary>
    Friend Sub New(ByVal aType As DocumentItemType, ByVal aStartDate As Date, _
            ByVal aEndDate As Date, ByVal aValue As Double, _
            ByVal aCycle As Cycle, ByVal aActivity As Activity, _
            ByVal aProfile As Profile, ByVal aSerieIndex As Integer, _
            ByVal aDescription As String, ByVal aMoonInfo As MoonInfo)
        _type = aType
        _startdate = aStartDate
        _enddate = aEndDate
        _value = aValue
        _cycle = aCycle
        _activity = aActivity
        _profile = aProfile
        _serieindex = aSerieIndex
        _description = aDescription
        _mooninfo = aMoonInfo

    End Sub
#End Region
#Region " Properties "

    ''' <summary>
    ''' Numbering starts at 1, so the zero default of an uninitialized enum is not a named kind,
    ''' which is why _type is initialized to Cycle.
    ''' </summary>
    Friend Enum DocumentItemType
        Cycle = 1
        Activity = 2
        Moon = 3
        DownPhase = 4
        UpPhase = 5
    End Enum

    Friend Property MoonInfo() As MoonInfo
        Get
            Return _mooninfo
        End Get
        Set(ByVal Value As MoonInfo)
            _mooninfo = Value
        End Set
    End Property
    Private _mooninfo As MoonInfo

    Friend Property Type() As DocumentItemType
        Get
            Return _type
        End Get
        Set(ByVal Value As DocumentItemType)
            _type = Value
        End Set
    End Property
    ''' <summary>
    ''' Cycle is the kind reported when the parameterless constructor is used and Type is never set.
    ''' </summary>
    Private _type As DocumentItemType = DocumentItemType.Cycle

    Friend Property StartDate() As Date
        Get
            Return _startdate
        End Get
        Set(ByVal Value As Date)
            _startdate = Value
        End Set
    End Property
    Private _startdate As Date

    Friend Property EndDate() As Date
        Get
            Return _enddate
        End Get
        Set(ByVal Value As Date)
            _enddate = Value
        End Set
    End Property
    Private _enddate As Date

    Friend Property Value() As Double
        Get
            Return _value
        End Get
        Set(ByVal Value As Double)
            _value = Value
        End Set
    End Property
    Private _value As Double

    Friend Property Cycle() As Cycle
        Get
            Return _cycle
        End Get
        Set(ByVal Value As Cycle)
            _cycle = Value
        End Set
    End Property
    Private _cycle As Cycle

    Friend Property Activity() As Activity
        Get
            Return _activity
        End Get
        Set(ByVal Value As Activity)
            _activity = Value
        End Set
    End Property
    Private _activity As Activity

    Friend Property Profile() As Profile
        Get
            Return _profile
        End Get
        Set(ByVal Value As Profile)
            _profile = Value
        End Set
    End Property
    Private _profile As Profile

    Friend Property SerieIndex() As Integer
        Get
            Return _serieindex
        End Get
        Set(ByVal Value As Integer)
            _serieindex = Value
        End Set
    End Property
    ''' <summary>
    ''' SerieIndex is stored as given, and nothing here ties it to a valid position in a series
    ''' collection.
    ''' </summary>
    Private _serieindex As Integer

    Friend Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property
    Private _description As String

#End Region

End Class
End Namespace
