' Stand-in for the Infragistics chart control: a small working replacement drawn with GDI+ on System.Windows.Forms.
' This file: the appearance objects; they keep the values the program sets and the chart reads them when it paints.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports Infragistics.UltraChart.Shared.Styles

Namespace Infragistics.UltraChart.Resources.Appearance

    ''' <summary>A solid, gradient or hatched fill.</summary>
    Public Class PaintElement
        Public Property ElementType As PaintElementType
        Public Property Fill As Color
        Public Property FillStopColor As Color
        Public Property FillGradientStyle As GradientStyle
        Public Property StrokeWidth As Integer = 1
        Public Property Hatch As HatchStyle

        Public Sub New()
        End Sub

        Public Sub New(fill As Color)
            Me.Fill = fill
        End Sub

        ''' <summary>The brush for r, with c where no fill colour is set; Nothing for no fill.</summary>
        Friend Function MakeBrush(r As RectangleF, c As Color) As Brush
            If Not Fill.IsEmpty Then c = Fill
            Dim c2 = If(FillStopColor.IsEmpty, Color.White, FillStopColor)
            Select Case ElementType
                Case PaintElementType.None
                    Return Nothing
                Case PaintElementType.Hatch
                    Return New HatchBrush(Hatch, c, c2)
                Case PaintElementType.Gradient
                    r.Inflate(1, 1)
                    Dim m = LinearGradientMode.Vertical
                    If FillGradientStyle = GradientStyle.Horizontal Then m = LinearGradientMode.Horizontal
                    If FillGradientStyle = GradientStyle.ForwardDiagonal Then m = LinearGradientMode.ForwardDiagonal
                    If FillGradientStyle = GradientStyle.BackwardDiagonal Then m = LinearGradientMode.BackwardDiagonal
                    Return New LinearGradientBrush(r, c, c2, m)
            End Select
            Return New SolidBrush(c)
        End Function
    End Class

    Public Class AxisSeriesLabelAppearance
        Public Property Flip As Boolean
        Public Property FormatString As String = ""
        Public Property HorizontalAlign As StringAlignment
        Public Property VerticalAlign As StringAlignment = StringAlignment.Center
        Public Property Orientation As TextOrientation
        Public Property OrientationAngle As Integer
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>Label templates: &lt;ITEM_LABEL&gt;, &lt;SERIES_LABEL&gt;, &lt;DATA_VALUE&gt; or &lt;DATA_VALUE:format&gt;.</summary>
    Public Class AxisLabelAppearance
        Inherits AxisSeriesLabelAppearance
        Public Property ItemFormatString As String = ""
        Public Property ItemFormat As AxisItemLabelFormat
        Public ReadOnly Property SeriesLabels As New AxisSeriesLabelAppearance
    End Class

    Public Class GridLineAppearance
        Public Property AlphaLevel As Byte = 255
        Public Property Color As Color = Color.Gainsboro
        Public Property DrawStyle As LineDrawStyle
        Public Property Thickness As Integer = 1
        Public Property Visible As Boolean

        Friend Function MakePen() As Pen
            Return New Pen(Color.FromArgb(AlphaLevel, Color), Thickness) With {.DashStyle = CType(DrawStyle Mod 5, DashStyle)}
        End Function
    End Class

    Public Class AxisMargin
        ''' <summary>Percent of the plot kept free at this end of the axis.</summary>
        Public Property Value As Double
    End Class

    Public Class AxisMargins
        Public ReadOnly Property Near As New AxisMargin
    End Class

    Public Class ScrollScaleAppearance
        Public Property Height As Integer
        Public Property Width As Integer
        Public Property Visible As Boolean
    End Class

    ''' <summary>One axis, of the chart (Chart.Axis.X...) or of a composite chart area.</summary>
    Public Class AxisItem
        Public Property OrientationType As AxisNumber
        Public Property DataType As AxisDataType
        Public Property SetLabelAxisType As SetLabelAxisType
        ''' <summary>Room for the labels in pixels; 0 sizes it from the font.</summary>
        Public Property Extent As Integer
        Public Property LineThickness As Integer = 1
        Public Property Visible As Boolean = True
        Public Property RangeMin As Double
        Public Property RangeMax As Double
        Public Property RangeType As AxisRangeType
        ''' <summary>Value step between ticks; 0 picks one.</summary>
        Public Property TickmarkInterval As Double
        Public ReadOnly Property Labels As New AxisLabelAppearance
        Public ReadOnly Property MajorGridLines As New GridLineAppearance With {.Visible = True}
        Public ReadOnly Property MinorGridLines As New GridLineAppearance With {.Color = Color.LightGray}
        Public ReadOnly Property Margin As New AxisMargins
        Public ReadOnly Property ScrollScale As New ScrollScaleAppearance
    End Class

    Public Class AxisAppearance
        Public ReadOnly Property X As New AxisItem
        Public ReadOnly Property X2 As New AxisItem With {.Visible = False}
        Public ReadOnly Property Y As New AxisItem
        Public ReadOnly Property Y2 As New AxisItem With {.Visible = False}
        Public ReadOnly Property Z As New AxisItem
        Public ReadOnly Property Z2 As New AxisItem With {.Visible = False}
        ''' <summary>Fill of the plot area.</summary>
        Public Property BackColor As Color
        Public Property PE As New PaintElement With {.ElementType = PaintElementType.None}
    End Class

    Public Class BorderAppearance
        Public Property Thickness As Integer = 1
    End Class

    Public Class ColorAppearance
        ''' <summary>Opacity of the column fills.</summary>
        Public Property AlphaLevel As Byte = 255
        Public Property CustomPalette As Color()
        Public Property ModelStyle As ColorModels
    End Class

    Public Class ColumnChartAppearance
        ''' <summary>Gap between column groups, in column widths.</summary>
        Public Property SeriesSpacing As Integer = 1
    End Class

    Public Class LineChartAppearance
        Public Property DrawStyle As LineDrawStyle
        Public Property StartStyle As LineCapStyle
        Public Property EndStyle As LineCapStyle
        ''' <summary>Puts the end anchor on every point, not only the last.</summary>
        Public Property MidPointAnchors As Boolean
        ''' <summary>Draws the series under the mouse thicker.</summary>
        Public Property HighLightLines As Boolean
        Public Property Thickness As Integer = 2
    End Class

    ''' <summary>A series of a composite layer: values and item labels read from two columns of a table.</summary>
    Public Class NumericSeries
        Friend Table As DataTable, ValueColumn As String, LabelColumn As String
        Public Property Label As String = ""

        Public Sub DataBind(table As DataTable, valueColumn As String, labelColumn As String)
            Me.Table = table
            Me.ValueColumn = valueColumn
            Me.LabelColumn = labelColumn
        End Sub
    End Class

    Public Class ChartArea
        Public ReadOnly Property Axes As New List(Of AxisItem)
        Public ReadOnly Property Border As New BorderAppearance
        Public Property Bounds As Rectangle
        Public Property BoundsMeasureType As MeasureType
    End Class

    Public Class ChartLayerAppearance
        Public Property AxisX As AxisItem
        Public Property AxisY As AxisItem
        Public Property AxisY2 As AxisItem
        Public Property ChartArea As ChartArea
        Public Property ChartType As ChartType = ChartType.LineChart
        Public ReadOnly Property ChartTypeAppearance As New LineChartAppearance
        Public Property Key As String = ""
        Public Property LegendItem As LegendItemType
        Public ReadOnly Property Series As New List(Of NumericSeries)
    End Class

    ''' <summary>A legend of a composite chart listing the series of its layers.</summary>
    Public Class CompositeLegend
        Public ReadOnly Property Border As New BorderAppearance
        Public Property Bounds As Rectangle
        Public Property BoundsMeasureType As MeasureType
        Public ReadOnly Property ChartLayers As New List(Of ChartLayerAppearance)
    End Class

    Public Class CompositeChartAppearance
        Public ReadOnly Property ChartAreas As New List(Of ChartArea)
        Public ReadOnly Property ChartLayers As New List(Of ChartLayerAppearance)
        Public ReadOnly Property Legends As New List(Of CompositeLegend)
        Public ReadOnly Property Series As New List(Of NumericSeries)
    End Class

    Public Class EmptyAppearance
        Public ReadOnly Property LineStyle As New LineChartAppearance
    End Class

    ''' <summary>The bound table. Non-numeric columns give the labels; rows are series unless swapped.</summary>
    Public Class DataAppearance
        Friend Owner As Control
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property SwapRowsAndColumns As Boolean
        Public ReadOnly Property EmptyStyle As New EmptyAppearance

        Public Sub DataBind()
            Owner.Invalidate()
        End Sub
    End Class

    Public MustInherit Class ChartEffect
        Public Property Enabled As Boolean = True
    End Class

    Public Class GradientEffect
        Inherits ChartEffect
        Public Property Coloring As GradientColoringStyle
        Public Property Style As GradientStyle
    End Class

    Public Class ShadowEffect
        Inherits ChartEffect
        Public Property Angle As Integer
        Public Property Color As Color
        Public Property Depth As Integer
    End Class

    Public Class ThreeDEffect
        Inherits ChartEffect
    End Class

    Public Class EffectsAppearance
        Public ReadOnly Property Effects As New List(Of ChartEffect)
        Public Property Enabled As Boolean
    End Class

    Public Class MarginsAppearance
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class

    Public Class LegendAppearance
        Public Property AlphaLevel As Byte = 255
        Public Property BackgroundColor As Color = Color.White
        Public Property BorderThickness As Integer = 1
        Public Property Location As LegendLocation = LegendLocation.Right
        Public ReadOnly Property Margins As New MarginsAppearance
        ''' <summary>Share of the chart's height (bottom) or width (right) given to the legend, in percent.</summary>
        Public Property SpanPercentage As Integer = 25
        Public Property Visible As Boolean
    End Class

    ''' <summary>Fill of the columns of one column (Column) in one row (Row); a negative value matches every one.</summary>
    Public Class Override
        Public Property Column As Integer = -1
        Public Property Row As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property PE As PaintElement
    End Class

    Public Class OverrideAppearance
        Public Property Enabled As Boolean
        Public ReadOnly Property [Overrides] As New List(Of Override)

        Public Sub Add(item As Override)
            [Overrides].Add(item)
        End Sub
    End Class

    ''' <summary>A place on the chart: a data point (Row, Column) or axis values (ValueX, ValueY).</summary>
    Public Class AnnotationLocation
        Public Property Type As LocationType
        Public Property Row As Integer
        Public Property Column As Integer
        Public Property ValueX As Double
        Public Property ValueY As Double
    End Class

    Public Class ChartTextStyle
        Public Property FontColor As Color
    End Class

    Public MustInherit Class ChartAnnotation
        Public ReadOnly Property Location As New AnnotationLocation
        Public Property Visible As Boolean = True
        ''' <summary>Size in pixels; -1 takes the content's own size.</summary>
        Public Property Width As Integer = -1
        Public Property Height As Integer = -1
    End Class

    ''' <summary>A text box just above its location.</summary>
    Public Class BoxAnnotation
        Inherits ChartAnnotation
        Public ReadOnly Property Border As New BorderAppearance
        Public Property Text As String = ""
        Public ReadOnly Property TextStyle As New ChartTextStyle
    End Class

    ''' <summary>A line from Location to Offset, with the image hanging from Offset.</summary>
    Public Class LineImageAnnotation
        Inherits ChartAnnotation
        Public Property Image As Image
        Public Property ImageFitStyle As ImageFitStyle
        Public Property LineThickness As Integer = 1
        Public ReadOnly Property Offset As New AnnotationLocation
        Public Property OffsetMode As LocationOffsetMode
    End Class

    Public Class AnnotationsAppearance
        Public ReadOnly Property Annotations As New List(Of ChartAnnotation)

        Public Sub Add(item As ChartAnnotation)
            Annotations.Add(item)
        End Sub
    End Class

    Public Class TitleAppearance
        Public Property Visible As Boolean = True
        Public Property Extent As Integer
        Public ReadOnly Property Margins As New MarginsAppearance
    End Class

    Public Class TooltipsAppearance
        Public Property Font As Font
        Public Property FormatString As String = ""
        Public Property UseControl As Boolean
    End Class

    ''' <summary>Rotation of the 3D charts in degrees; changing it redraws the chart.</summary>
    Public Class Transform3DAppearance
        Friend Owner As Control
        Private _y, _z As Single

        Public Property YRotation As Single
            Get
                Return _y
            End Get
            Set(value As Single)
                _y = value
                Owner.Invalidate()
            End Set
        End Property

        Public Property ZRotation As Single
            Get
                Return _z
            End Get
            Set(value As Single)
                _z = value
                Owner.Invalidate()
            End Set
        End Property
    End Class

End Namespace
