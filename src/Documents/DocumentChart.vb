' Shows the shared cycles data as a chart document, either as a 2D column chart or as a rotatable
' 3D stacked surface chart, and lets the user navigate, inspect, save, copy and print it. dc
' copies SharedInfo.Data.CyclesData into the private table _ds, binds it to the chart and then
' calls FormatChart, which sets axes, colours and per-series overrides for the view chosen in
' SharedInfo.Presentation. The constructor subscribes dc, FormatChart and the two rotation setters
' to data, presentation and rotation change events, and RemoveHandlers detaches the same four.
' Hovering a data point stores it in _itemdata, pauses play and shows a tip; a right click then
' builds an Item from that stored point. Left-dragging in 3D rewrites the shared rotation values,
' and the mouse wheel changes the date range through DocumentFunctions.MouseZoomNavigate.
Imports System.IO
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Shared.Events
Imports Infragistics.UltraChart.Shared.Styles
Imports System.Drawing.Imaging

Imports Vista

Namespace Documents
Friend Class DocumentChart
    Inherits Document

    Friend Sub New(ByVal aSharedInfo As SharedInfo)

        ' InitializeComponent must run right after the base constructor, because every later line
        ' uses Chart or _sfd.
        MyBase.New(aSharedInfo, True, False, False)
        InitializeComponent()

        ' Tell the chart we want to print as landscape
        Chart.PrintDocument.DefaultPageSettings.Landscape = True

        ' Initialize this control outside running from windows forms designer

        With _sfd
            ' Default extension, filter list and the extension switch in Save all cover the same
            ' four image types; a type added to one must be added to the others.
            .DefaultExt = "jpg"
            .Title = "Save Chart"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True

            .Filter = "Jpeg Image (*.jpg)|*.jpg|Portable Network Graphics (*.png)|*.png|Graphics Interchange Format (*.gif)|*.gif|Windows Bitmap (*.bmp)|*.bmp"
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With

        ' The chart is filled once here, before the handlers are attached, so it shows data as
        ' soon as it is created; after that only the DataChanged event rebuilds it.
        dc()

        AddHandler DataChanged, AddressOf dc
        AddHandler PresentationChanged, AddressOf FormatChart
        ' These two handlers are the only path by which shared rotation values reach
        ' Chart.Transform3D, for drags, resets and changes made elsewhere alike.
        AddHandler SharedInfo.Presentation.ChartTransformYChanged, AddressOf SetYTransform
        AddHandler SharedInfo.Presentation.ChartTransformZChanged, AddressOf SetZTransform
    End Sub

    ''' <summary>
    ''' Copies the shared Y rotation onto the chart; raised by Presentation's
    ''' ChartTransformYChanged.
    ''' </summary>
    Private Sub SetYTransform()
        Chart.Transform3D.YRotation = SharedInfo.Presentation.ChartTransformY
    End Sub

    Private Sub SetZTransform()
        Chart.Transform3D.ZRotation = SharedInfo.Presentation.ChartTransformZ
    End Sub

    ''' <summary>
    ''' Only the shared presentation values are written here; the chart turns through SetYTransform
    ''' and SetZTransform when Presentation raises its change events.
    ''' </summary>
    Public Overrides Sub Reset3DView()
        SharedInfo.Presentation.ChartTransformY = vo_ViewGraphChartDefault3DYTransform
        SharedInfo.Presentation.ChartTransformZ = vo_ViewGraphChartDefault3DZTransform
    End Sub

    ''' <summary>
    ''' Must mirror the four AddHandler calls in the constructor. The Presentation events live on
    ''' SharedInfo, so without removal they keep referencing this document after it is closed.
    ''' </summary>
    Public Sub RemoveHandlers()
        RemoveHandler DataChanged, AddressOf dc
        RemoveHandler PresentationChanged, AddressOf FormatChart
        RemoveHandler SharedInfo.Presentation.ChartTransformYChanged, AddressOf SetYTransform
        RemoveHandler SharedInfo.Presentation.ChartTransformZChanged, AddressOf SetZTransform

        MyBase.RemoveBaseHandlers()
    End Sub

    ''' <summary>
    ''' Table bound to the chart; rebuilt from scratch by each dc call.
    ''' </summary>
    Dim _ds As DataTable

    ''' <summary>
    ''' Rebuilds _ds from CyclesData. Column 0 of the source is taken as the date and becomes a
    ''' formatted string with two trailing spaces; columns 1 onward are copied with their own name
    ''' and type. For example, a source with columns Date, A, B and 3 rows gives a 3-column, 3-row
    ''' table. An empty source gives a table with columns but no rows.
    ''' </summary>
    Private Sub dc()
        Dim lrow As DataRow

        _ds = Nothing
        _ds = New DataTable("SeriesData")

        'First is "Date" column
        _ds.Columns.Clear()
        _ds.Columns.Add("Date", GetType(String))

        ' Starts at 1 because column 0 was already added as the string Date column.
        For i As Integer = 1 To SharedInfo.Data.CyclesData.Columns.Count - 1
            _ds.Columns.Add(SharedInfo.Data.CyclesData.Columns.Item(i).ColumnName, SharedInfo.Data.CyclesData.Columns.Item(i).DataType)
        Next

        _ds.Rows.Clear()

        'Add all rows.
        For j As Integer = 0 To SharedInfo.Data.CyclesData.Rows.Count - 1
            lrow = _ds.NewRow

            'Add Date Column
            lrow(0) = Format(SharedInfo.Data.CyclesData.Rows.Item(j).Item(0), vo_DateFormatGraph) & "  "
            'Add Profiles Columns

            For k As Integer = 1 To SharedInfo.Data.CyclesData.Columns.Count - 1
                lrow(k) = SharedInfo.Data.CyclesData.Rows.Item(j).Item(k)
            Next

            _ds.Rows.Add(lrow)
        Next

        ' DataMember names the same "SeriesData" table that was created above.
        Chart.Data.DataSource = _ds
        Chart.Data.DataMember = "SeriesData"

        Chart.Data.DataBind()
        ' FormatChart runs right after and sets SwapRowsAndColumns again for the active view:
        ' False for 2D and True for 3D.
        Chart.Data.SwapRowsAndColumns = True
        FormatChart()

        ' InvalidateLayers forces a redraw, so the new data and formatting show without waiting
        ' for another paint.
        Chart.InvalidateLayers()
    End Sub

    ''' <summary>
    ''' Builds NavigationData from the current shared range and interval, lets
    ''' DocumentFunctions.MouseZoomNavigate derive a new one from the wheel event and Ctrl state,
    ''' writes it back, then calls Commit before refreshing the main form.
    ''' </summary>
    Private Sub ChartMouseZoomNavigate(ByVal e As System.Windows.Forms.MouseEventArgs, Optional ByVal aCtrlDown As Boolean = False)
        Dim nd As Bio.NavigationData
        Dim mainform As fMain

        nd = DocumentFunctions.MouseZoomNavigate(New Bio.NavigationData(SharedInfo.DateRange, SharedInfo.TimeInterval), e, aCtrlDown)

        SharedInfo.DateRange = nd.DateRange
        SharedInfo.TimeInterval = nd.TimeInterval

        Commit()

        mainform = My.Forms.fMain

        'Update UI only if this document is active
        If Name = mainform.ActiveDocument.Name Then

            mainform.UpdateStartDateUI(SharedInfo.DateRange.StartDate)
            mainform.UpdateEndDateUI(SharedInfo.DateRange.EndDate)
            ' When the setting and the Ctrl state agree the wheel zoomed, and the duration,
            ' interval and zoom are refreshed as well.
            If My.Settings.NavigationMouseWheelZoomWithCtrl = aCtrlDown Then
                mainform.UpdateDurationUI(SharedInfo.DateRange.Length)
                mainform.UpdateTimeIntervalUI(SharedInfo.TimeInterval)
                mainform.UpdateZoomUI(SharedInfo.DateRange.Length)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Precondition: _itemdata must hold the hovered point, set by Chart_DataItemOver.
    ''' Chart_MouseDown calls this only while _itementered is True. DataColumn indexes CyclesData
    ''' directly, but Series through DataColumn - 1, because column 0 of CyclesData is the date. For
    ''' example, DataColumn 3 reads value column 3 and series 2.
    ''' </summary>
    Private Function GetItem() As Item
        Dim item As Item
        item = New Item
        With item
            .Type = Item.DocumentItemType.Cycle
            .StartDate = SharedInfo.Data.CyclesData.Rows.Item(_itemdata.DataRow).Item(0)
            ' Start and end both take the same row's date, so the item covers one data point.
            .EndDate = SharedInfo.Data.CyclesData.Rows.Item(_itemdata.DataRow).Item(0)
            .Cycle = SharedInfo.Series.Item(_itemdata.DataColumn - 1).Cycle
            .Profile = SharedInfo.Series.Item(_itemdata.DataColumn - 1).Profile
            .Value = SharedInfo.Data.CyclesData.Rows.Item(_itemdata.DataRow).Item(_itemdata.DataColumn)
            .SerieIndex = _itemdata.DataColumn - 1
            .Description = Bio.Core.GetCycleText(SharedInfo.Series.Item(_itemdata.DataColumn - 1).Cycle, SharedInfo.Data.CyclesData.Rows.Item(_itemdata.DataRow).Item(_itemdata.DataColumn), -1)
        End With
        GetItem = item
    End Function

    ''' <summary>
    ''' Reapplies the whole chart layout from SharedInfo.Presentation. It runs after every data
    ''' rebuild and on each PresentationChanged. The 2D branch builds a column chart with per-series
    ''' overrides and effects. The 3D branch builds a stacked surface chart that uses the shared
    ''' rotation.
    ''' </summary>
    Private Sub FormatChart()
        ' Math.Abs keeps the spacing non-negative even when the setting holds a negative number.
        Chart.ColumnChart.SeriesSpacing = Math.Abs(CInt(My.Settings.ViewsChartSeriesSpace))

        Chart.Legend.Visible = SharedInfo.Presentation.Legend
        Chart.ColorModel.ModelStyle = ColorModels.CustomLinear
        ' CustomLinear takes its colours from this palette; the 2D branch below still overrides
        ' each series' paint.
        Chart.ColorModel.CustomPalette = GetChartColors()

        If Not SharedInfo.Presentation.Chart3DView Then

            ' Rows and columns stay unswapped in 2D, which undoes the True set in dc just before
            ' this call.
            Chart.Data.SwapRowsAndColumns = False
            Chart.ChartType = ChartType.ColumnChart

            Chart.Axis.X.MajorGridLines.Visible = SharedInfo.Presentation.Grid
            Chart.Axis.X.MinorGridLines.Visible = False

            Chart.Axis.Y.MajorGridLines.Visible = SharedInfo.Presentation.Grid
            Chart.Axis.Y.MinorGridLines.Visible = SharedInfo.Presentation.Grid

            With Chart.Axis.X

                .LineThickness = 2

                .Labels.Flip = False
                .Labels.HorizontalAlign = StringAlignment.Far
                .Labels.ItemFormatString = ""
                .Labels.Orientation = TextOrientation.Horizontal
                .Labels.OrientationAngle = 0

                .Labels.Visible = True

                With .Labels.SeriesLabels
                    .Flip = False
                    .FormatString = "<SERIES_LABEL>"
                    .HorizontalAlign = StringAlignment.Center
                    .Orientation = TextOrientation.Horizontal
                    .OrientationAngle = 90
                    .VerticalAlign = StringAlignment.Center
                    .Visible = True
                End With
                .Labels.VerticalAlign = StringAlignment.Center

                .MajorGridLines.AlphaLevel = CType(255, Byte)
                .MajorGridLines.Color = Color.Gainsboro
                .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                .MajorGridLines.Thickness = 1
                .MajorGridLines.Visible = SharedInfo.Presentation.Grid

                .MinorGridLines.AlphaLevel = CType(255, Byte)
                .MinorGridLines.Color = Color.LightGray
                .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                .MinorGridLines.Thickness = 1
                .MinorGridLines.Visible = False

                .ScrollScale.Height = 10
                .ScrollScale.Visible = False
                .ScrollScale.Width = 15

                .TickmarkInterval = 0

                .Visible = True
            End With

            With Chart.Axis.Y

                .LineThickness = 2

                .Labels.Flip = False
                .Labels.HorizontalAlign = StringAlignment.Far
                ' Y values are shown as percentages, and the fixed range below keeps them on -100
                ' to 100 whatever the data holds.
                .Labels.ItemFormatString = "<DATA_VALUE>%"

                .Extent = 30

                .Labels.Orientation = TextOrientation.VerticalLeftFacing
                .Labels.OrientationAngle = 0

                With .Labels.SeriesLabels
                    .Flip = False
                    .FormatString = ""
                    .HorizontalAlign = StringAlignment.Far
                    .Orientation = TextOrientation.VerticalLeftFacing
                    .OrientationAngle = 0
                    .VerticalAlign = StringAlignment.Center
                End With
                .Labels.VerticalAlign = StringAlignment.Center

                .MajorGridLines.AlphaLevel = CType(255, Byte)
                .MajorGridLines.Color = Color.Gainsboro
                .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                .MajorGridLines.Thickness = 1
                .MajorGridLines.Visible = SharedInfo.Presentation.Grid

                .MinorGridLines.AlphaLevel = CType(255, Byte)
                .MinorGridLines.Color = Color.LightGray
                .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                .MinorGridLines.Thickness = 1
                .MinorGridLines.Visible = SharedInfo.Presentation.Grid

                .RangeMax = 100
                .RangeMin = -100
                .RangeType = AxisRangeType.Custom
                .ScrollScale.Height = 10
                .ScrollScale.Visible = False
                .ScrollScale.Width = 15

                .TickmarkInterval = 0

                .Visible = True
            End With

            Dim profilescount As Integer
            Dim cyclescount As Integer
            Dim lp As Integer
            Dim lc As Integer

            ' The counts decide how many overrides are made and how column indexes map to profile
            ' and cycle.
            cyclescount = SharedInfo.Series.CyclesCount()
            profilescount = SharedInfo.Series.ProfilesCount

            'hatches positions to be assigned to profiles
            Dim lps(19) As Integer
            lps(0) = 29
            lps(1) = 28
            lps(2) = 4
            lps(3) = 7
            lps(4) = 8
            lps(5) = 9
            lps(6) = 10
            lps(7) = 39
            lps(8) = 41
            lps(9) = 50
            lps(10) = 11
            lps(11) = 12
            lps(12) = 13
            lps(13) = 14
            lps(14) = 15
            lps(15) = 16
            lps(16) = 17
            lps(17) = 18
            lps(18) = 19
            lps(19) = 20

            '# Add series formatting
            Chart.Override.Enabled = True
            ' Overrides are cleared first so repeated FormatChart calls do not pile up duplicates.
            Chart.Override.Overrides.Clear()

            ' With several profiles, each profile gets its own hatch pattern and each cycle its
            ' own colour. With one profile, each cycle gets a white-to-colour gradient.
            If profilescount > 1 Then

                'add overrides
                For lp = 0 To profilescount - 1
                    For lc = 0 To cyclescount - 1
                        Dim ovrd As Infragistics.UltraChart.Resources.Appearance.Override
                        ovrd = New Infragistics.UltraChart.Resources.Appearance.Override
                        With ovrd
                            ' Series are laid out profile by profile, cyclescount columns each.
                            ' With 3 cycles, profile 1 and cycle 2 give column 1 * 3 + 2 = 5.
                            .Column = lp * cyclescount + lc
                            .Row = -2
                            .Enabled = True
                            ' The colour for cycle lc is read from series lc, so the first
                            ' cyclescount series must list the cycles in chart order.
                            .PE = New PaintElement(SharedInfo.Series.Item(lc).Cycle.Color)
                            .PE.ElementType = PaintElementType.Hatch
                            .PE.StrokeWidth = 1
                            .PE.Hatch = lps(lp)
                        End With
                        Chart.Override.Add(ovrd)
                    Next
                Next
            Else

                'add overrides
                For lc = 0 To cyclescount - 1
                    Dim ovrd As Infragistics.UltraChart.Resources.Appearance.Override
                    ovrd = New Infragistics.UltraChart.Resources.Appearance.Override
                    With ovrd
                        .Column = lc
                        .Row = -2
                        .Enabled = True
                        .PE = New PaintElement(SharedInfo.Series.Item(lc).Cycle.Color)
                        .PE.ElementType = PaintElementType.Gradient
                        .PE.Fill = Color.White
                        ' Gradient runs from white to the cycle colour, so each cycle keeps its
                        ' hue without hatching.
                        .PE.FillStopColor = SharedInfo.Series.Item(lc).Cycle.Color
                        .PE.FillGradientStyle = Infragistics.UltraChart.Shared.Styles.GradientStyle.DarkToLight
                    End With
                    Chart.Override.Add(ovrd)
                Next
            End If

            Chart.Legend.SpanPercentage = 15
            Chart.Legend.Margins.Top = 0

            Chart.Cursor = Cursors.Default
            ' Effects are set only on the 2D path; the 3D branch leaves Chart.Effects as the last
            ' call made it.
            SetChartEffects()
        Else
            Chart.ChartType = ChartType.StackSurfaceChart3D

            ' The 3D surface needs the swapped layout, the reverse of the 2D branch.
            Chart.Data.SwapRowsAndColumns = True

            ' Applied here directly so that switching into 3D shows the current shared rotation
            ' without waiting for a rotation change event.
            Chart.Transform3D.YRotation = SharedInfo.Presentation.ChartTransformY
            Chart.Transform3D.ZRotation = SharedInfo.Presentation.ChartTransformZ

            ' Secondary axes are hidden so only the primary X and Z axes carry labels in 3D.
            Chart.Axis.X2.Labels.Visible = False
            Chart.Axis.X2.Visible = False


            Chart.Axis.Y2.Labels.Visible = False
            Chart.Axis.Y2.Visible = False

            Chart.Axis.Z2.Labels.Visible = False
            Chart.Axis.Z2.Visible = False

            With Chart.Axis.X

                .LineThickness = 2

                .Labels.Flip = False
                .Labels.HorizontalAlign = StringAlignment.Near
                .Labels.ItemFormatString = "<ITEM_LABEL>"
                .Labels.Orientation = TextOrientation.Horizontal
                .Labels.OrientationAngle = 0

                With .Labels.SeriesLabels
                    .Flip = False
                    .FormatString = ""
                    .HorizontalAlign = StringAlignment.Center
                    .Orientation = TextOrientation.Horizontal
                    .OrientationAngle = 90
                    .VerticalAlign = StringAlignment.Center
                End With
                .Labels.VerticalAlign = StringAlignment.Center

                .MajorGridLines.AlphaLevel = CType(255, Byte)
                .MajorGridLines.Color = Color.Gainsboro
                .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                .MajorGridLines.Thickness = 1
                .MajorGridLines.Visible = SharedInfo.Presentation.Grid

                .MinorGridLines.AlphaLevel = CType(255, Byte)
                .MinorGridLines.Color = Color.LightGray
                .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                .MinorGridLines.Thickness = 1
                .MinorGridLines.Visible = SharedInfo.Presentation.Grid

                .ScrollScale.Height = 10
                .ScrollScale.Visible = False
                .ScrollScale.Width = 15

                .TickmarkInterval = 0

                .Visible = True
            End With

            With Chart.Axis.Z

                .LineThickness = 2

                .Labels.Flip = False

                .Labels.HorizontalAlign = StringAlignment.Center
                ' In 3D the value axis is Z; it keeps the same percent labels and -100 to 100
                ' range as Y in 2D.
                .Labels.ItemFormatString = "<DATA_VALUE>%"
                .Labels.ItemFormat = AxisItemLabelFormat.DataValue
                .Labels.Orientation = TextOrientation.VerticalLeftFacing
                .Labels.OrientationAngle = 0

                With .Labels.SeriesLabels
                    .Flip = False
                    .FormatString = ""
                    .HorizontalAlign = StringAlignment.Far
                    .Orientation = TextOrientation.VerticalLeftFacing
                    .OrientationAngle = 0
                    .VerticalAlign = StringAlignment.Center
                End With

                .Labels.VerticalAlign = StringAlignment.Center

                .MajorGridLines.AlphaLevel = CType(255, Byte)
                .MajorGridLines.Color = Color.Gainsboro
                .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                .MajorGridLines.Thickness = 1
                .MajorGridLines.Visible = SharedInfo.Presentation.Grid

                .MinorGridLines.AlphaLevel = CType(255, Byte)
                .MinorGridLines.Color = Color.LightGray
                .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                .MinorGridLines.Thickness = 1
                .MinorGridLines.Visible = SharedInfo.Presentation.Grid

                .RangeMax = 100
                .RangeMin = -100
                .RangeType = AxisRangeType.Custom
                .ScrollScale.Height = 10
                .ScrollScale.Visible = False
                .ScrollScale.Width = 15

                .TickmarkInterval = 0

                .Visible = True
            End With

            Chart.Legend.Location = LegendLocation.Bottom
            Chart.Legend.SpanPercentage = 25
            Chart.Legend.Margins.Top = 55

            ' The open-hand cursor shows that the 3D chart can be dragged; Chart_MouseDown and
            ' Chart_MouseUp switch between the two hand cursors.
            Chart.Cursor = FileCursor("hand_off.cur")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the effect list from scratch on each call, clearing it first so gradient, shadow
    ''' and 3D effects are never added twice.
    ''' </summary>
    Private Sub SetChartEffects()
        Dim effGradient As GradientEffect
        effGradient = New GradientEffect
        With effGradient
            .Coloring = GradientColoringStyle.Increasing
            .Style = GradientStyle.Star
            .Enabled = True
        End With

        Dim effShadow As ShadowEffect
        effShadow = New ShadowEffect
        With effShadow
            .Angle = 45
            .Depth = 2
            .Color = Drawing.Color.Gray
            .Enabled = True
        End With

        Dim eff3D As ThreeDEffect
        eff3D = New ThreeDEffect
        With eff3D
            .Enabled = True
        End With

        'Assign effects to the chart
        With Chart.Effects
            .Effects.Clear()
            .Effects.Add(effGradient)
            .Effects.Add(effShadow)
            .Effects.Add(eff3D)
            .Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Set while the pointer is over a data item; Chart_MouseDown reads it before calling GetItem.
    ''' </summary>
    Dim _itementered As Boolean = False
    Dim _itemdata As ChartDataEventArgs

    ''' <summary>
    ''' Skipped while any navigation drop-down is open, so the hover state, tip and paused play stay
    ''' as they were.
    ''' </summary>
    Private Sub Chart_DataItemOut(ByVal sender As Object, ByVal e As ChartDataEventArgs) Handles Chart.DataItemOut
        If Not IsAnyNavUIDroppedDown Then
            _itementered = False
            _itemdata = Nothing

            HideTip()

            ' Resumes the play paused in Chart_DataItemOver.
            fMain.ResumePlay()
        End If
    End Sub

    Private Sub Chart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.Click
        Me.ActiveControl = Chart
    End Sub

    ''' <summary>
    ''' Turned off during a 3D drag so no tips appear while rotating; _tipsori holds the value to
    ''' restore.
    ''' </summary>
    Dim _tips As Boolean = True
    ''' <summary>
    ''' Last mouse position on the chart, updated by Chart_MouseMove and converted to screen
    ''' coordinates to place tips.
    ''' </summary>
    Dim _p As Point

    Private Sub Chart_DataItemOver(ByVal sender As Object, ByVal e As ChartDataEventArgs) Handles Chart.DataItemOver
        If Not IsAnyNavUIDroppedDown Then
            Dim nd As Double

            fMain.PausePlay()

            _itementered = True
            _itemdata = e

            ' Column DataColumn - 1 of Series matches value column DataColumn of CyclesData, as in
            ' GetItem.
            SetActiveItem(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(0), SharedInfo.Series.Item(e.DataColumn - 1).Profile.ID)

            If _tips Then
                ' The last row has no following value, so -200 is passed in its place; any other
                ' row passes the same column's value from the next row.
                If e.DataRow = SharedInfo.Data.CyclesData.Rows.Count - 1 Then
                    nd = -200
                Else
                    nd = SharedInfo.Data.CyclesData.Rows.Item(e.DataRow + 1).Item(e.DataColumn)
                End If

                ' TextOnly and TextAndImage build the text with GetDayTipWithValue, ImageOnly with
                ' GetDayTip. Both image cases add an image from the selected image set, chosen by
                ' the hovered value and the presentation image size.
                Select Case SharedInfo.Presentation.ValuePresentation
                    Case ValuePresentationType.TextOnly
                        ShowTip(SharedInfo.Data.CyclesData.Columns.Item(e.DataColumn).ColumnName & " @ " & Format(CDate(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(0)), vo_DateTimeFormatShort), GetDayTipWithValue(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(0), SharedInfo.Series.Item(e.DataColumn - 1).Cycle, SharedInfo.Series.Item(e.DataColumn - 1).Profile, SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(e.DataColumn), nd), "", Nothing, Nothing, Me.Chart.PointToScreen(_p))
                    Case ValuePresentationType.ImageOnly
                        ShowTip(SharedInfo.Data.CyclesData.Columns.Item(e.DataColumn).ColumnName & " @ " & Format(CDate(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(0)), vo_DateTimeFormatShort), GetDayTip(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(0), SharedInfo.Series.Item(e.DataColumn - 1).Cycle, SharedInfo.Series.Item(e.DataColumn - 1).Profile, SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(e.DataColumn), nd), "", vImageSets(SharedInfo.Presentation.ImageIndex).Image(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(e.DataColumn), SharedInfo.Presentation.ImageSize), Nothing, Me.Chart.PointToScreen(_p))

                    Case ValuePresentationType.TextAndImage

                        ShowTip(SharedInfo.Data.CyclesData.Columns.Item(e.DataColumn).ColumnName & " @ " & Format(CDate(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(0)), vo_DateTimeFormatShort), GetDayTipWithValue(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(0), SharedInfo.Series.Item(e.DataColumn - 1).Cycle, SharedInfo.Series.Item(e.DataColumn - 1).Profile, SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(e.DataColumn), nd), "", vImageSets(SharedInfo.Presentation.ImageIndex).Image(SharedInfo.Data.CyclesData.Rows.Item(e.DataRow).Item(e.DataColumn), SharedInfo.Presentation.ImageSize), Nothing, Me.Chart.PointToScreen(_p))


                End Select
            End If
        End If
    End Sub

    Dim _dragstartpt As Point
    Dim _origTZ As Single
    Dim _origTY As Single
    Dim _drag As Boolean = False
    Dim _tipsori As Boolean

    ''' <summary>
    ''' While dragging, rotation is the rotation at mouse-down plus the pixel offset since then.
    ''' Starting at (100, 50) with Y 30 and Z 20, moving to (130, 40) gives Y = 30 + (40 - 50) = 20
    ''' and Z = 20 + (130 - 100) = 50.
    ''' </summary>
    Private Sub Chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseMove
        Me._p = e.Location

        If _drag Then
            ' Only the shared values are written; SetYTransform and SetZTransform carry them to
            ' the chart.
            SharedInfo.Presentation.ChartTransformY = _origTY + (_p.Y - _dragstartpt.Y)
            SharedInfo.Presentation.ChartTransformZ = _origTZ + (_p.X - _dragstartpt.X)
        End If
    End Sub


    Private Sub Chart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.XButton1 'Back
                SharedInfo.Navigation.NavigateBackwards(1)

            Case Windows.Forms.MouseButtons.XButton2 'Forward
                SharedInfo.Navigation.NavigateForwards(1)

            Case Windows.Forms.MouseButtons.Right
                ' Right click acts only over a data item, since GetItem needs _itemdata.
                If _itementered Then
                    HideTip()
                    RaiseEvent ItemRightClick(GetItem(), Chart.PointToScreen(e.Location))
                End If
            Case Windows.Forms.MouseButtons.Left

                ' Dragging starts only in 3D; in 2D a left press does nothing here.
                If SharedInfo.Presentation.Chart3DView Then
                    _dragstartpt = e.Location
                    _origTZ = Chart.Transform3D.ZRotation
                    _origTY = Chart.Transform3D.YRotation
                    Chart.Cursor = FileCursor("hand_on.cur")
                    ' Tips are saved and turned off for the duration of the drag; Chart_MouseUp
                    ' restores them.
                    _tipsori = _tips
                    _tips = False
                    _drag = True
                End If
        End Select
    End Sub

    Private Sub Chart_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseWheel
        ' Ctrl state is read at the moment of the wheel event and passed on to the zoom and
        ' navigation logic.
        ChartMouseZoomNavigate(e, My.Computer.Keyboard.CtrlKeyDown)
    End Sub

    Private Sub Chart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseUp
        If SharedInfo.Presentation.Chart3DView Then
            ' Restores _tips only when a drag actually started, so a release without a drag cannot
            ' overwrite _tips with an old _tipsori.
            If _drag Then _tips = _tipsori
            _drag = False
            Chart.Cursor = FileCursor("hand_off.cur")
        End If
    End Sub

#Region " Events "

    ''' <summary>
    ''' Raised on right click over a data point with the item and the screen position of the click.
    ''' </summary>
    Friend Event ItemRightClick(ByVal aItem As Item, ByVal aLocation As Point)

#End Region

#Region " Document "
    ''' <summary>
    ''' Set up in the constructor; keeping one instance keeps the chosen folder and filter between
    ''' saves.
    ''' </summary>
    Private _sfd As New Vista.SaveFileDialog

    ''' <summary>
    ''' The extension is lower-cased before matching, so "Chart.JPG" saves as JPEG. Any extension
    ''' outside the four listed saves nothing, and a cancelled dialog does nothing.
    ''' </summary>
    Friend Overrides Sub Save()

        Dim res As DialogResult
        res = _sfd.ShowDialog()

        If res = Windows.Forms.DialogResult.OK Then
            Dim ex As String
            ex = Path.GetExtension(_sfd.FileName).ToLower

            Select Case ex
                Case ".jpg"
                    Chart.SaveTo(_sfd.FileName, ImageFormat.Jpeg)
                Case ".png"
                    Chart.SaveTo(_sfd.FileName, ImageFormat.Png)
                Case ".gif"
                    Chart.SaveTo(_sfd.FileName, ImageFormat.Gif)
                Case ".bmp"
                    Chart.SaveTo(_sfd.FileName, ImageFormat.Bmp)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Renders the chart as a bitmap into memory and puts it on the clipboard.
    ''' </summary>
    Friend Overrides Sub Copy()
        Dim ms As New System.IO.MemoryStream

        Chart.SaveTo(ms, ImageFormat.Bmp)
        ' The stream is rewound because SaveTo leaves it at the end, and Image.FromStream reads
        ' from the current position.
        ms.Position = 0
        Clipboard.SetImage(Image.FromStream(ms))

        ms.Close()
    End Sub

    ''' <summary>
    ''' Every capability check returns True: this document supports print preview, save, copy and
    ''' print.
    ''' </summary>
    Friend Overrides Function CanPrintPreview() As Boolean
        Return True
    End Function

    Friend Overrides Function CanSave() As Boolean
        Return True
    End Function

    Friend Overrides Function CanCopy() As Boolean
        Return True
    End Function

    Friend Overrides Function CanPrint() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns the chart's own PrintDocument after naming it from the shown profiles and forcing
    ''' landscape. The page settings are rebuilt from the current printer settings, then landscape
    ''' is set on both the printer defaults and the document defaults.
    ''' </summary>
    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument
        Get
            Dim pd As New System.Drawing.Printing.PrintDocument

            pd = Chart.PrintDocument

            With pd
                .DocumentName = "Biorhythms Chart for " & ProfilesNamesToString(SharedInfo.Series.ProfilesKeys)
                .PrinterSettings.DefaultPageSettings.Landscape = True

                ' A fresh PageSettings bound to the chosen printer replaces any earlier defaults,
                ' and then landscape is set on it.
                Dim ps As New System.Drawing.Printing.PageSettings(.PrinterSettings)

                ps.Landscape = True
                .DefaultPageSettings = ps
                .DefaultPageSettings.Landscape = True

            End With

            Return pd
        End Get

    End Property

    ''' <summary>
    ''' Identifies this document to callers as the chart type.
    ''' </summary>
    Public ReadOnly Property DocType() As Bio.DocType
        Get
            Return Bio.DocType.Chart
        End Get
    End Property

#End Region

End Class
End Namespace
