Imports Valmelor.Bio

''' <summary>
''' Custom class for maintaining and persisting information about how
''' automatic navigation should work.
''' </summary>
Friend Class AutoNavInfo
    Friend Sub New()
        'create new info object with default values (set with field initializers)
    End Sub

    Friend Sub New(ByVal aDirection As AutoNavDirection, ByVal aType As AutoNavType, ByVal aValue As Object, ByVal aEnabled As Boolean)
        'create new info object based on user-defined options
        _direction = aDirection
        ' Fields are set directly, so construction never raises AutoNavChanged.
        _type = aType
        _enabled = aEnabled
        '"value" is interpreted differently depending on whether real-time,
        'time-interval, or duration based navigation was selected:
        Select Case _type
            ' Only the field matching aType is assigned; the other two values keep their
            ' defaults. aValue must be convertible to Int32 here, or CInt throws
            ' InvalidCastException, and a Nothing aValue becomes 0.
            Case AutoNavType.RealTimeBased
                _value1 = CInt(aValue)
            Case AutoNavType.TimeIntervalBased
                ' aValue must be a boxed TimeSpan, or this throws InvalidCastException.
                _value2 = CType(aValue, TimeSpan)
            Case AutoNavType.DurationBased
                _value3 = CInt(aValue)
        End Select
    End Sub

    'event with which other availing classes can be notified when an
    'aspect of automatic navigation has been changed:
    Friend Event AutoNavChanged()

    'user-defined direction of automatic
    'navigation (used for both time-interval and real-time based 
    'autonavigation):
    Private _direction As AutoNavDirection = AutoNavDirection.Forwards
    Friend Property Direction() As AutoNavDirection
        Get
            Return _direction
        End Get
        Set(ByVal Value As AutoNavDirection)
            _direction = Value
            ' Raised on every assignment, even when the value is unchanged, so listeners may
            ' refresh redundantly.
            RaiseEvent AutoNavChanged()
        End Set
    End Property

    Private _enabled As Boolean = False
    Friend Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal Value As Boolean)
            _enabled = Value
            RaiseEvent AutoNavChanged()
        End Set
    End Property

    Private _type As AutoNavType = AutoNavType.RealTimeBased
    Friend Property Type() As AutoNavType
        Get
            Return _type
        End Get
        Set(ByVal Value As AutoNavType)
            ' Changing the type leaves Value1, Value2 and Value3 untouched, so each mode keeps
            ' its own setting when switching back.
            _type = Value
            RaiseEvent AutoNavChanged()
        End Set
    End Property

    'Value's meaning depends on type of auto navigation:
    '   for real-time-based autonav
    Private _value1 As Int32 = 1000
    'real-time-based autonav interval in milliseconds:
    Friend Property Value1() As Int32
        Get
            Return _value1
        End Get
        Set(ByVal Value As Int32)
            ' No range check is made; zero or negative intervals pass straight through to
            ' listeners.
            _value1 = Value
            RaiseEvent AutoNavChanged()
        End Set
    End Property
    '   for time-interval-based autonav
    Private _value2 As TimeSpan = TimeSpan.FromHours(12)
    'the amount of time to jump from one date to the next in time-
    'interval-based autonav:
    Friend Property Value2() As TimeSpan
        Get
            Return _value2
        End Get
        Set(ByVal Value As TimeSpan)
            _value2 = Value
            RaiseEvent AutoNavChanged()
        End Set
    End Property
    '   for duration-based autonav
    Private _value3 As Int32 = 25
    Friend Property Value3() As Int32
        Get
            Return _value3
        End Get
        Set(ByVal Value As Int32)
            _value3 = Value
            RaiseEvent AutoNavChanged()
        End Set
    End Property
End Class
