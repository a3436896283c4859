' Holds a document's display options and announces each change through an event chosen per option.
' Setters for the 3D view, moon data, activities data and condensed form raise DataChanged.
' Marker, chronological order, legend, grid and week numbers raise PresentationChanged, and value
' presentation, image index and image size raise ValuePresentationChanged. The calendar view and
' each chart transform have their own events. SharedInfo creates one instance and exposes it as
' Presentation.
Imports Valmelor.Bio
Imports Valmelor.Documents
Imports Valmelor.Locations
Imports Valmelor.Main
Namespace Documents
<Serializable()> _
Friend Class Presentation

    ''' <summary>
    ''' Every setter raises its event on each assignment, even when the new value equals the old
    ''' one. There is no Silent switch as in Navigation and SharedInfo, so handlers run on every
    ''' set.
    ''' </summary>
    Friend Event DataChanged()
    Friend Event PresentationChanged()
    Friend Event ValuePresentationChanged()
    Friend Event CalendarViewTypeChanged()
    Friend Event ChartTransformYChanged()
    Friend Event ChartTransformZChanged()

    Friend Property ChartTransformY() As Single
        Get
            Return _charttransformy
        End Get
        Set(ByVal value As Single)
            _charttransformy = value
            ' The field is written before the event is raised, so handlers that read
            ' ChartTransformY see the new value; every setter here uses the same order.
            RaiseEvent ChartTransformYChanged()
        End Set
    End Property
    Private _charttransformy As Single
    Friend Property ChartTransformZ() As Single
        Get
            Return _charttransformz
        End Get
        Set(ByVal value As Single)
            _charttransformz = value
            RaiseEvent ChartTransformZChanged()
        End Set
    End Property
    Private _charttransformz As Single

    Friend Property Chart3DView() As Boolean
        Get
            Return _chart3dview
        End Get
        Set(ByVal value As Boolean)
            _chart3dview = value
            ' Chart3DView raises DataChanged rather than PresentationChanged, so toggling it
            ' reaches DataChanged handlers and not PresentationChanged ones.
            RaiseEvent DataChanged()
        End Set
    End Property
    Private _chart3dview As Boolean
    Friend Property GraphMarker() As GraphMarkerStyle
        Get
            Return _graphmarker
        End Get
        Set(ByVal Value As GraphMarkerStyle)
            _graphmarker = Value
            RaiseEvent PresentationChanged()
        End Set
    End Property
    Private _graphmarker As GraphMarkerStyle
    Friend Property IsPlaying() As Boolean
        Get
            Return _isplaying
        End Get
        Set(ByVal value As Boolean)
            ' IsPlaying is the only option that raises no event, so changing it notifies no
            ' handler.
            _isplaying = value
        End Set
    End Property
    Private _isplaying As Boolean
    Friend Property ChronologicalOrder() As Boolean
        Get
            Return _chronologicalorder
        End Get
        Set(ByVal Value As Boolean)
            _chronologicalorder = Value
            RaiseEvent PresentationChanged()
        End Set
    End Property
    Private _chronologicalorder As Boolean
    Friend Property Legend() As Boolean
        Get
            Return _legend
        End Get
        Set(ByVal Value As Boolean)
            _legend = Value
            RaiseEvent PresentationChanged()
        End Set
    End Property
    Private _legend As Boolean
    Friend Property Grid() As Boolean
        Get
            Return _grid
        End Get
        Set(ByVal Value As Boolean)
            _grid = Value
            RaiseEvent PresentationChanged()
        End Set
    End Property
    Private _grid As Boolean
    Friend Property ValuePresentation() As ValuePresentationType
        Get
            Return _valuepresentation
        End Get
        Set(ByVal Value As ValuePresentationType)
            _valuepresentation = Value
            RaiseEvent ValuePresentationChanged()
        End Set
    End Property
    ''' <summary>
    ''' Defaults are TextAndImage here and 32 by 32 images below. Every other option starts at False
    ''' or zero, and CalendarView starts at its enum's zero value.
    ''' </summary>
    Private _valuepresentation As ValuePresentationType = ValuePresentationType.TextAndImage
    Friend Property ImageIndex() As Integer
        Get
            Return _imageindex
        End Get
        Set(ByVal Value As Integer)
            _imageindex = Value
            RaiseEvent ValuePresentationChanged()
        End Set
    End Property
    ''' <summary>
    ''' ImageIndex is stored as given, with no range check.
    ''' </summary>
    Private _imageindex As Integer
    Friend Property ImageSize() As Size
        Get
            Return _imagesize
        End Get
        Set(ByVal Value As Size)
            _imagesize = Value
            RaiseEvent ValuePresentationChanged()
        End Set
    End Property
    Private _imagesize As New Size(32, 32)
    Friend Property MoonData() As Boolean
        Get
            Return _moondata
        End Get
        Set(ByVal Value As Boolean)
            _moondata = Value
            RaiseEvent DataChanged()
        End Set
    End Property
    Private _moondata As Boolean
    Friend Property ActivitiesData() As Boolean
        Get
            Return _activitiesdata
        End Get
        Set(ByVal Value As Boolean)
            _activitiesdata = Value
            RaiseEvent DataChanged()
        End Set
    End Property
    Private _activitiesdata As Boolean
    Friend Property CalendarView() As CalendarViewType
        Get
            Return _calendarview
        End Get
        Set(ByVal Value As CalendarViewType)
            _calendarview = Value
            ' Only CalendarViewTypeChanged is raised here, so DataChanged and PresentationChanged
            ' handlers are not notified of a calendar view change.
            RaiseEvent CalendarViewTypeChanged()
        End Set
    End Property
    Private _calendarview As CalendarViewType
    Friend Property CondensedForm() As Boolean
        Get
            Return _condensedform
        End Get
        Set(ByVal Value As Boolean)
            _condensedform = Value
            RaiseEvent DataChanged()
        End Set
    End Property
    Private _condensedform As Boolean
    Friend Property WeekNumbers() As Boolean
        Get
            Return _weeknumbers
        End Get
        Set(ByVal Value As Boolean)
            _weeknumbers = Value
            ' WeekNumbers goes through PresentationChanged, so toggling it does not raise
            ' DataChanged.
            RaiseEvent PresentationChanged()
        End Set
    End Property
    Private _weeknumbers As Boolean

End Class

End Namespace
