' Charts per-cycle values for one profile over one day from a chosen start date, and shows a
' tooltip for the data point under the mouse. Render builds one series per selected cycle and
' turns them into the CyclesData table. It binds that table to the chart with a palette whose
' order follows the cycle indexes. The mouse handlers keep the pointer position and focus current,
' so DataItemOver can read the hovered cell, the next row's value and the matching cycle for the
' tip.
Imports Infragistics.UltraChart
Imports Infragistics.UltraChart.Core
Imports Infragistics.UltraChart.Layout
Imports Infragistics.UltraChart.Resources
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Core.Primitives
Imports Infragistics.UltraChart.Core.Shapes
Imports Infragistics.UltraChart.Core.Layers
Imports Infragistics.UltraChart.Data
Imports Infragistics.UltraChart.Shared
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Shared.Events

Friend Class BioInfo
    Private _PI As Integer
    Public Property ProfileIndex() As Integer
        Get
            Return _PI
        End Get
        Set(ByVal Value As Integer)
            _PI = Value
        End Set
    End Property

    Private _Date As Date
    Public Property StartDate() As Date
        Get
            Return _Date
        End Get
        Set(ByVal Value As Date)
            _Date = Value
        End Set
    End Property

    ''' <summary>
    ''' Order matters: entry i selects the cycle for series i, palette colour i and chart data
    ''' column i + 1. It must be assigned before Render runs.
    ''' </summary>
    Private _CyclesIndexes() As Integer
    Public Property CyclesIndexes() As Integer()
        Get
            Return _CyclesIndexes
        End Get
        Set(ByVal Value As Integer())
            _CyclesIndexes = Value
        End Set
    End Property

    Private Tip As New Infragistics.Win.UltraWinToolTip.UltraToolTipManager

    Public Sub New()
        InitializeComponent()
        _PI = 0
        _Date = Now
    End Sub

    Public Sub New(ByVal aProfileIndex As Integer, ByVal aDate As Date, ByVal aCyclesIndexes() As Integer)
        InitializeComponent()
        _PI = aProfileIndex
        _Date = aDate
        _CyclesIndexes = aCyclesIndexes
    End Sub

    Friend Sub Render()
        Dim series As New Bio.Series
        ' Each series spans exactly 24 hours from _Date, e.g. a start at 08:00 ends at 08:00 the
        ' next day, matching the one-day span passed to BuildCyclesData.
        For i As Integer = 0 To UBound(_CyclesIndexes)
            series.Add(New Bio.Serie(vProfiles(_PI), vCycles(_CyclesIndexes(i)), New Bio.DateRange(_Date, DateAdd(DateInterval.Hour, 24, _Date))))
        Next
        CyclesData = Bio.Core.BuildCyclesData(series, New System.TimeSpan(1, 0, 0, 0))

        Chart.Data.DataSource = CyclesData
        ' The chart reads the table's "SeriesData" member rather than the whole table.
        Chart.Data.DataMember = "SeriesData"
        Chart.ColorModel.ModelStyle = CType(4, Infragistics.UltraChart.Shared.Styles.ColorModels)
        Chart.ColorModel.CustomPalette = GetColors()
        SetChartEffects()

        Chart.Data.DataBind()
        Chart.InvalidateLayers()
    End Sub

    Private Sub SetChartEffects()
        Dim gradientEffect1 As New Infragistics.UltraChart.Resources.Appearance.GradientEffect

        With gradientEffect1
            .Coloring = CType(1, Infragistics.UltraChart.Shared.Styles.GradientColoringStyle)
            .Style = CType(5, Infragistics.UltraChart.Shared.Styles.GradientStyle)
            .Enabled = True
        End With

        Dim shadowEffect1 As New Infragistics.UltraChart.Resources.Appearance.ShadowEffect
        With shadowEffect1
            .Angle = 45
            .Depth = 2
            .Color = Color.Gray
            .Enabled = True
        End With

        With Chart.Effects
            .Effects.Clear()
            ' add effects to the collection
            .Effects.Add(gradientEffect1)
            .Effects.Add(shadowEffect1)
            .Enabled = True
        End With
    End Sub

    Private Function GetColors() As Color()
        ' Sized by UBound so the array holds one colour per cycle index; three indexes give
        ' _Colors(0) to _Colors(2).
        Dim _Colors(UBound(_CyclesIndexes)) As Color
        For i As Integer = 0 To UBound(_Colors)
            _Colors(i) = vCycles(_CyclesIndexes(i)).Color
        Next
        Return _Colors
    End Function

    Private Sub Chart_DataItemOut(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOut
        MiscFunctions.HideTip()
    End Sub

    ''' <summary>
    ''' Last pointer position in chart coordinates, converted to screen coordinates when
    ''' DataItemOver places the tip.
    ''' </summary>
    Private _p As Point

    Private Sub Chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseMove
        _p = e.Location
    End Sub

    Private Sub Chart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.MouseEnter
        ' The chart gets focus on entry; MouseLeave clears focus and disables the tip again.
        Me.ActiveControl = Chart
    End Sub

    Private Sub Chart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.MouseLeave
        Tip.Enabled = False
        Me.ActiveControl = Nothing
    End Sub

    ''' <summary>
    ''' Filled by Render and read by DataItemOver, so hovering relies on Render having run first.
    ''' </summary>
    Dim CyclesData As DataTable

    Private Sub Chart_DataItemOver(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOver
        Tip.Enabled = True
        Dim NextValue As Double
        ' The last row has no following row, so a fixed -200 is passed in place of the next value.
        ' Otherwise the same column of the next row is read.
        If e.DataRow = CyclesData.Rows.Count - 1 Then
            NextValue = -200
        Else
            NextValue = CDbl(CyclesData.Rows(e.DataRow + 1).Item(e.DataColumn))
        End If

        Dim Profile As Bio.Profile
        Profile = vProfiles(_PI)

        ' Column 0 holds the row's date, so data column n maps to _CyclesIndexes(n - 1); for
        ' example, column 2 gives the second selected cycle. The cell value, cast to Integer, also
        ' picks the image from the active image set.
        MiscFunctions.ShowTip(CyclesData.Columns(e.DataColumn).ColumnName & " @ " & _
                                Format(CDate(CyclesData.Rows(e.DataRow).Item(0)), vo_DateTimeFormatShort), _
                                MiscFunctions.GetDayTipWithValue(CDate(CyclesData.Rows(e.DataRow).Item(0)), _
                                                    vCycles(_CyclesIndexes(e.DataColumn - 1)), _
                                                    Profile, _
                                                    CDbl(CyclesData.Rows(e.DataRow).Item(e.DataColumn)), _
                                                    NextValue), _
                                "", _
                                vImageSets(fMain.ActiveDocument.SharedInfo.Presentation.ImageIndex).Image(CInt(CyclesData.Rows(e.DataRow).Item(e.DataColumn)), fMain.ActiveDocument.SharedInfo.Presentation.ImageSize), _
                                Nothing, _
                                Chart.PointToScreen(_p))
    End Sub

End Class
