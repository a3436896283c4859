' Holds the drawing style for one item: a color, a dash pattern, a line width and a font, each
' readable and replaceable through a property with no checks. The parameterless constructor gives
' red, solid, width 1 and 10-point Arial; the other one takes all four values as given.
Namespace Bio
Friend Class Presentation
    Private _color As Color
    Private _linestyle As Drawing2D.DashStyle
    Private _linewidth As Integer
    Private _font As Font

    Friend Sub New()
        _color = Color.Red
        _linestyle = Drawing2D.DashStyle.Solid
        _linewidth = 1
        ' Each default instance builds its own Font object, while the Font setter and the
        ' four-value constructor keep the object passed in.
        _font = New Font("Arial", 10)
    End Sub

    Friend Sub New(ByVal vColor As Color, ByVal vLineStyle As Drawing2D.DashStyle, ByVal vLineWidth As Integer, ByVal vFont As Font)
        _color = vColor
        _linestyle = vLineStyle
        _linewidth = vLineWidth
        _font = vFont
    End Sub

    Friend Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal Value As Color)
            _color = Value
        End Set
    End Property

    Friend Property LineStyle() As Drawing2D.DashStyle
        Get
            Return _linestyle
        End Get
        Set(ByVal Value As Drawing2D.DashStyle)
            _linestyle = Value
        End Set
    End Property

    Friend Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal Value As Font)
            _font = Value
        End Set
    End Property

    Friend Property LineWidth() As Integer
        Get
            Return _linewidth
        End Get
        Set(ByVal Value As Integer)
            _linewidth = Value
        End Set
    End Property
End Class
End Namespace
