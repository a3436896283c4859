' Holds one cycle's value at a point together with the values just before and after it. From those
' three it derives a classification and a direction; Text is a free label.
Namespace Bio
Friend Class CycleData
    'declarations
    Private _cycle As Cycle
    Private _value As Double
    Private _nextvalue As Double
    Private _previousvalue As Double
    Private _trend As Trend
    Private _text As String

    'properties
    Friend Property Cycle() As Cycle
        Get
            Return _cycle
        End Get
        Set(ByVal value As Cycle)
            _cycle = value
        End Set
    End Property

    Friend Property Value() As Double
        Get
            Return _value
        End Get
        Set(ByVal value As Double)
            _value = value
        End Set
    End Property

    Friend Property NextValue() As Double
        Get
            Return _nextvalue
        End Get
        Set(ByVal value As Double)
            _nextvalue = value
        End Set
    End Property

    Friend Property PreviousValue() As Double
        Get
            Return _previousvalue
        End Get
        Set(ByVal value As Double)
            _previousvalue = value
        End Set
    End Property

    Friend ReadOnly Property ValueType() As CycleValueType
        Get
            ' Neighbours with opposite strict signs mean the curve crosses zero. This is checked
            ' first, so previous -0.2, value 0.9, next 0.3 gives Critical, not Active.
            If (_previousvalue < 0 And _nextvalue > 0) Or (_previousvalue > 0 And _nextvalue < 0) Then Return CycleValueType.Critical
            ' A value above both neighbours is Active and below both is Passive, e.g. 0.5, 0.8,
            ' 0.6 gives Active; anything else is Normal.
            If (_previousvalue < Value And _nextvalue < _value) Then Return CycleValueType.Active
            If (_previousvalue > _value And _nextvalue > _value) Then Return CycleValueType.Passive
            Return CycleValueType.Normal
        End Get
    End Property

    Friend ReadOnly Property Trend() As Trend
        Get
            ' When next equals the current value neither branch returns, so Trend's zero default
            ' is returned.
            If _nextvalue > Value Then Return trend.Up
            If _nextvalue < Value Then Return trend.Down
        End Get
    End Property

    Friend Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property


End Class
End Namespace
