' Stand-in for the Infragistics chart control: a small working replacement drawn with GDI+ on System.Windows.Forms.
' This file: the style enumerations and the arguments of the data item events.

Namespace Infragistics.UltraChart.Shared.Styles

    Public Enum AxisDataType
        Numeric
        [String]
    End Enum

    Public Enum AxisItemLabelFormat
        DataValue
        ValueAsPercent
    End Enum

    Public Enum AxisNumber
        X_Axis
        Y_Axis
    End Enum

    Public Enum AxisRangeType
        Automatic
        Custom
    End Enum

    Public Enum ChartType
        ColumnChart
        LineChart
        CompositeChart
        LineChart3D
        StackSurfaceChart3D
    End Enum

    ''' <summary>Every model takes its colours from CustomPalette when one is given.</summary>
    Public Enum ColorModels
        LinearGradient
        PureRandom
        CustomLinear
        CustomSkin
    End Enum

    Public Enum GradientColoringStyle
        Darken
        Increasing
    End Enum

    Public Enum GradientStyle
        Horizontal
        ForwardDiagonal
        BackwardDiagonal
        DarkToLight
        PathRectangle
        Star
        GlassBottom
        [Private]
    End Enum

    Public Enum ImageFitStyle
        ProportionalFill
    End Enum

    Public Enum LegendItemType
        Layer
    End Enum

    Public Enum LegendLocation
        Right = 1
        Bottom = 3
    End Enum

    ''' <summary>The anchor values match the program's GraphMarkerStyle values, which it assigns as line ends.</summary>
    Public Enum LineCapStyle
        NoAnchor = 0
        ArrowAnchor = 1
        DiamondAnchor = 2
        Flat = 3
        RoundAnchor = 5
        SquareAnchor = 7
        TriangleAnchor = 8
    End Enum

    ''' <summary>Same order as System.Drawing.Drawing2D.DashStyle; larger values wrap round.</summary>
    Public Enum LineDrawStyle
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
    End Enum

    Public Enum LocationOffsetMode
        PlotScaleMin
    End Enum

    Public Enum LocationType
        RowColumn
        DataValues
    End Enum

    Public Enum MeasureType
        Pixels
        Percentage
    End Enum

    Public Enum PaintElementType
        Solid
        None
        Gradient
        Hatch
    End Enum

    Public Enum SetLabelAxisType
        ContinuousData
    End Enum

    Public Enum TextOrientation
        Horizontal
        VerticalLeftFacing
        VerticalRightFacing
    End Enum

End Namespace

Namespace Infragistics.UltraChart.Shared.Events

    ''' <summary>
    ''' The data item under the mouse. For a bound table: the table row and column of the value.
    ''' For a composite layer: DataRow is the series index in the layer, DataColumn the point index.
    ''' </summary>
    Public Class ChartDataEventArgs
        Inherits EventArgs

        Friend Sub New(row As Integer, column As Integer, layer As String)
            DataRow = row
            DataColumn = column
            LayerID = layer
        End Sub

        Public ReadOnly Property DataRow As Integer
        Public ReadOnly Property DataColumn As Integer
        Public ReadOnly Property LayerID As String
    End Class

End Namespace
