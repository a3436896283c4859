' Shows biorhythm cycle data from the shared document state as an Infragistics chart, either a 2D
' composite line chart or a rotatable 3D line chart, and can save, copy and print it as an image.
' dc copies SharedInfo.Data.CyclesData into _ds, a table whose first column is a formatted date
' string. FormatChart then rebuilds the chart from _ds and the Presentation settings. Both run on
' construction and again on the DataChanged and PresentationChanged events. Mouse handlers track
' the hovered data point in _itemdata to show tips, mark the active item and raise ItemRightClick.
' A left drag in 3D writes rotation angles into the shared Presentation, whose change events feed
' SetYTransform and SetZTransform.
Imports System.Drawing.Imaging
Imports System.IO
Imports Infragistics.UltraChart.Shared.Events
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Data.Series
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Core.Layers
Imports System.Drawing.Printing
Imports Valmelor.Bio

Namespace Documents
<Serializable()> Friend Class DocumentGraph
    Inherits Document

    ''' <summary>
    ''' Raised from Chart_MouseDown on a right click while a data point is hovered; carries the Item
    ''' built by GetItem and the click position in screen coordinates.
    ''' </summary>
    Friend Event ItemRightClick(ByVal aItem As Item, ByVal aLocation As Point)

    ''' <summary>
    ''' Shows the save dialog set up in the constructor and writes the chart image in the format
    ''' that matches the chosen file's extension. The extension is compared in lower case, so .JPG
    ''' and .jpg behave alike; an extension outside the four listed writes no file.
    ''' </summary>
    Friend Overrides Sub Save()
        Dim result As DialogResult
        result = _sfd.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            Dim strExt As String = IO.Path.GetExtension(_sfd.FileName).ToLower
            Select Case strExt
                Case ".jpg"
                    Chart.SaveTo(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case ".png"
                    Chart.SaveTo(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Png)
                Case ".gif"
                    Chart.SaveTo(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                Case ".bmp"
                    Chart.SaveTo(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The four capability checks below report True for every graph, whatever its state, so print
    ''' preview, print, save and copy are always offered.
    ''' </summary>
    Friend Overrides Function CanPrintPreview() As Boolean
        Return True
    End Function

    Friend Overrides Function CanPrint() As Boolean
        Return True
    End Function

    Friend Overrides Function CanSave() As Boolean
        Return True
    End Function

    Friend Overrides Function CanCopy() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Renders the chart to an in-memory BMP and puts it on the clipboard as an image. The stream
    ''' is rewound to 0 after SaveTo, which leaves it at the end; otherwise Image.FromStream would
    ''' start reading there.
    ''' </summary>
    Friend Overrides Sub Copy()
        Dim Stream As New System.IO.MemoryStream
        Me.Chart.SaveTo(Stream, ImageFormat.Bmp)
        Stream.Position = 0
        Clipboard.SetImage(Image.FromStream(Stream))
        Stream.Close()
    End Sub

    ''' <summary>
    ''' True between a DataItemOver and the next DataItemOut; Chart_MouseDown only raises
    ''' ItemRightClick while it is set.
    ''' </summary>
    Dim _itementered As Boolean = False
    ''' <summary>
    ''' Event data of the hovered point, read by GetItem; set to Nothing when the pointer leaves the
    ''' point.
    ''' </summary>
    Dim _itemdata As ChartDataEventArgs
    ''' <summary>
    ''' Last mouse position in chart client coordinates, set on every MouseMove; used as the tip
    ''' anchor (converted to screen) and as the current point of a 3D drag.
    ''' </summary>
    Dim _p As Point
    ''' <summary>
    ''' Whether hover tips are shown; switched off for the length of a 3D drag and put back in
    ''' Chart_MouseUp.
    ''' </summary>
    Dim _tips As Boolean = True
    ''' <summary>
    ''' Copy of CyclesData rebuilt by dc; the 2D series bind to its single columns, the 3D chart
    ''' binds to the whole table.
    ''' </summary>
    Dim _ds As DataTable
    ''' <summary>
    ''' Created once and reused by every Save.
    ''' </summary>
    Dim _sfd As New Vista.SaveFileDialog

    Friend Sub New(ByVal aSharedInfo As SharedInfo)
        MyBase.New(aSharedInfo, True, False, False)
        InitializeComponent()

        ' The PrintDocument property sets landscape again and replaces this document name with one
        ' built from the profile names.
        Chart.PrintDocument.DefaultPageSettings.Landscape = True
        Chart.PrintDocument.DocumentName = "test"

        With _sfd                             ' Setup the dialog description
            .DefaultExt = "jpg"
            .Title = "Save Graph"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            ' Filter order is jpg, png, gif, bmp; with AddExtension and DefaultExt a name typed
            ' without extension gets .jpg, which Save recognises.
            .Filter = "Jpeg Image (*.jpg)|*.jpg|Portable Network Graphics (*.png)|*.png|Graphics Interchange Format (*.gif)|*.gif|Windows Bitmap (*.bmp)|*.bmp"
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With
        ' Data is built before the handlers are attached so the chart has content at once; dc also
        ' calls FormatChart.
        dc()
        AddHandler DataChanged, AddressOf dc
        AddHandler PresentationChanged, AddressOf FormatChart
        AddHandler Me.SharedInfo.Presentation.ChartTransformYChanged, AddressOf SetYTransform
        AddHandler Me.SharedInfo.Presentation.ChartTransformZChanged, AddressOf SetZTransform

    End Sub

    ''' <summary>
    ''' Applies the Y angle stored in the shared Presentation to the chart. This and SetZTransform
    ''' are how a drag, which only writes to Presentation, reaches Transform3D.
    ''' </summary>
    Private Sub SetYTransform()
        Me.Chart.Transform3D.YRotation = Me.SharedInfo.Presentation.ChartTransformY
    End Sub

    Private Sub SetZTransform()
        Me.Chart.Transform3D.ZRotation = Me.SharedInfo.Presentation.ChartTransformZ
    End Sub

    ''' <summary>
    ''' Writes the defaults into the shared Presentation rather than into Transform3D; the chart
    ''' follows through SetYTransform and SetZTransform.
    ''' </summary>
    Public Overrides Sub Reset3DView()
        Me.SharedInfo.Presentation.ChartTransformY = vo_ViewGraphChartDefault3DYTransform
        Me.SharedInfo.Presentation.ChartTransformZ = vo_ViewGraphChartDefault3DZTransform
    End Sub

    ''' <summary>
    ''' Detaches every handler the constructor attached. Until then the shared Presentation's events
    ''' keep a reference to this document and keep calling it. The base handlers are removed last.
    ''' </summary>
    Public Sub RemoveHandlers()
        RemoveHandler DataChanged, AddressOf dc
        RemoveHandler PresentationChanged, AddressOf FormatChart
        RemoveHandler Me.SharedInfo.Presentation.ChartTransformYChanged, AddressOf SetYTransform
        RemoveHandler Me.SharedInfo.Presentation.ChartTransformZChanged, AddressOf SetZTransform
        RemoveBaseHandlers()
    End Sub

    ''' <summary>
    ''' Rebuilds _ds from SharedInfo.Data.CyclesData: column 0 becomes a date string and each later
    ''' column is copied with its own name and type. Column positions are kept, so index k in _ds
    ''' matches index k in CyclesData, which the hover and item code rely on. Example: 2 profiles of
    ''' 3 cycles give 7 columns, the date plus 6 series.
    ''' </summary>
    Private Sub dc()
        Dim dr As DataRow
        'Re-do data
        Dim i, j As Integer
        _ds = Nothing
        _ds = New DataTable("SeriesData")
        _ds.Columns.Clear()
        _ds.Columns.Add("Date", GetType(System.String))
        For j = 1 To Me.SharedInfo.Data.CyclesData.Columns.Count - 1
            _ds.Columns.Add(Me.SharedInfo.Data.CyclesData.Columns(j).ColumnName, Me.SharedInfo.Data.CyclesData.Columns(j).DataType)
        Next j
        _ds.Rows.Clear()
        For i = 0 To Me.SharedInfo.Data.CyclesData.Rows.Count - 1
            dr = _ds.NewRow
            ' The date is turned into text with vo_DateFormatGraph plus two trailing spaces; the
            ' 2D X axis treats its labels as strings.
            dr(0) = Format(Me.SharedInfo.Data.CyclesData.Rows(i)(0), vo_DateFormatGraph) & "  "
            For j = 1 To Me.SharedInfo.Data.CyclesData.Columns.Count - 1
                dr(j) = Me.SharedInfo.Data.CyclesData.Rows(i)(j)
            Next j
            _ds.Rows.Add(dr)
        Next i
        ' In 2D the table is not bound to Chart.Data; FormatChart binds each NumericSeries to its
        ' own column instead. In 3D the whole table is bound with rows and columns swapped, so
        ' each CyclesData column becomes one line.
        If Me.SharedInfo.Presentation.Chart3DView = False Then

        Else
            Chart.Data.DataSource = _ds
            Chart.Data.DataMember = "SeriesData"
            Chart.Data.DataBind()
            Chart.Data.SwapRowsAndColumns = True
        End If
        ' FormatChart must run after every rebuild, because the 2D series are bound to the
        ' previous _ds instance and have to be recreated against the new one.
        FormatChart()
        Chart.InvalidateLayers()
    End Sub

    ''' <summary>
    ''' Returns the chart's own PrintDocument after naming it from the profile names and forcing
    ''' landscape, so the changes stay on the chart between calls. Each time, a fresh PageSettings
    ''' built from the current PrinterSettings replaces the defaults.
    ''' </summary>
    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument
        Get
            Dim rPD As New System.Drawing.Printing.PrintDocument
            rPD = Chart.PrintDocument
            With rPD
                .DocumentName = "Biorhythms Graph for " & MiscFunctions.ProfilesNamesToString(Me.SharedInfo.Series.ProfilesKeys)
                .PrinterSettings.DefaultPageSettings.Landscape = True
                Dim resultsPSD As System.Drawing.Printing.PageSettings = _
                    New System.Drawing.Printing.PageSettings(.PrinterSettings)
                resultsPSD.Landscape = True    ' false for Portrait
                .DefaultPageSettings = resultsPSD
                .DefaultPageSettings.Landscape = True
            End With
            Return rPD
        End Get
    End Property

    Public ReadOnly Property DocType() As Bio.DocType
        Get
            Return Bio.DocType.Graph
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the whole chart appearance from Presentation. In 2D it clears and recreates the
    ''' composite chart: one area with a string X axis and a numeric Y axis fixed to -100..100, one
    ''' line layer per profile with one series per cycle, and an optional legend strip below. In 3D
    ''' it switches to LineChart3D and styles the built-in axes; the data comes from the binding
    ''' made in dc.
    ''' </summary>
    Private Sub FormatChart()

        ' The palette is reapplied on every call, so a change in GetChartColors shows on the next
        ' data or presentation change.
        Chart.ColorModel.ModelStyle = ColorModels.CustomLinear
        Chart.ColorModel.CustomPalette = GetChartColors()

        If Me.SharedInfo.Presentation.Chart3DView = False Then

            ' N cycles per profile and M profiles fix the column layout: profile i, cycle j sits
            ' in _ds column i*N+j+1, with column 0 holding the date.
            Dim N As Integer = Me.SharedInfo.Series.CyclesCount
            Dim M As Integer = Me.SharedInfo.Series.ProfilesCount
            Dim i, j As Integer
            ' use composite chart
            With Chart.CompositeChart
                ' Everything is cleared first because FormatChart runs on each data and
                ' presentation change; otherwise areas, layers, legends and series would pile up.
                .ChartAreas.Clear()
                .ChartLayers.Clear()
                .Legends.Clear()
                .Series.Clear()
            End With
            Chart.ChartType = ChartType.CompositeChart

            'Add a new ChartArea
            With Chart.CompositeChart
                .ChartAreas.Add(New ChartArea())
                'Reference the newly added chart area.
                With .ChartAreas(0)
                    'Save room for a legend.
                    .Border.Thickness = 0
                    ' With a legend the area takes the top 85% of the height and the
                    ' CompositeLegend below takes the remaining 15%.
                    If Me.SharedInfo.Presentation.Legend Then
                        .Bounds = New Rectangle(0, 0, 100, 85)
                        ' need an almost 15% spance for a legend, PercentageMeasure is clruncated at 100
                    Else
                        .Bounds = New Rectangle(0, 0, 100, 100)
                    End If
                    .BoundsMeasureType = MeasureType.Percentage
                    'Remove any previously defined axis.
                    .Axes.Clear()
                    'Add a new axis.
                    .Axes.Add(New AxisItem())

                    With .Axes(0)
                        .OrientationType = AxisNumber.X_Axis
                        ' String axis: points are placed by the date text in _ds column 0, one
                        ' label per row.
                        .DataType = AxisDataType.String
                        .SetLabelAxisType = SetLabelAxisType.ContinuousData
                        .LineThickness = 2
                        .Labels.Flip = False
                        .Labels.HorizontalAlign = StringAlignment.Near
                        .Labels.ItemFormatString = "<ITEM_LABEL>"
                        .Labels.Orientation = TextOrientation.Horizontal
                        .Labels.OrientationAngle = 0
                        .Labels.SeriesLabels.Flip = False
                        .Labels.SeriesLabels.FormatString = ""
                        .Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center
                        .Labels.SeriesLabels.Orientation = TextOrientation.Horizontal
                        .Labels.SeriesLabels.OrientationAngle = 90
                        .Labels.SeriesLabels.VerticalAlign = StringAlignment.Center
                        .Labels.VerticalAlign = StringAlignment.Center
                        .MajorGridLines.AlphaLevel = CType(255, Byte)
                        .MajorGridLines.Color = Color.Gainsboro
                        .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                        .MajorGridLines.Thickness = 1
                        .MajorGridLines.Visible = Me.SharedInfo.Presentation.Grid
                        .MinorGridLines.AlphaLevel = CType(255, Byte)
                        .MinorGridLines.Color = Color.LightGray
                        .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                        .MinorGridLines.Thickness = 1
                        .MinorGridLines.Visible = Me.SharedInfo.Presentation.Grid
                        .ScrollScale.Height = 10
                        .ScrollScale.Visible = False
                        .ScrollScale.Width = 15
                        .TickmarkInterval = 0.0
                        .Visible = True
                    End With
                    'Add another axis.
                    .Axes.Add(New AxisItem())
                    With .Axes(1)

                        .OrientationType = AxisNumber.Y_Axis
                        .DataType = AxisDataType.Numeric
                        .LineThickness = 2
                        .Labels.Flip = False
                        .Labels.HorizontalAlign = StringAlignment.Near
                        .Labels.ItemFormatString = "<DATA_VALUE>%"
                        .Extent = 30
                        .Labels.Orientation = TextOrientation.VerticalLeftFacing
                        .Labels.OrientationAngle = 0
                        .Labels.SeriesLabels.Flip = False
                        .Labels.SeriesLabels.FormatString = ""
                        .Labels.SeriesLabels.HorizontalAlign = StringAlignment.Far
                        .Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing
                        .Labels.SeriesLabels.OrientationAngle = 0
                        .Labels.SeriesLabels.VerticalAlign = StringAlignment.Center
                        .Labels.VerticalAlign = StringAlignment.Center
                        .MajorGridLines.AlphaLevel = CType(255, Byte)
                        .MajorGridLines.Color = Color.Gainsboro
                        .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                        .MajorGridLines.Thickness = 1
                        .MajorGridLines.Visible = Me.SharedInfo.Presentation.Grid
                        .MinorGridLines.AlphaLevel = CType(255, Byte)
                        .MinorGridLines.Color = Color.LightGray
                        .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                        .MinorGridLines.Thickness = 1
                        .MinorGridLines.Visible = Me.SharedInfo.Presentation.Grid

                        ' Fixed range with a percent suffix on the labels, instead of scaling to
                        ' the data, so the axis does not move as the data changes.
                        .RangeMax = 100
                        .RangeMin = -100
                        .RangeType = AxisRangeType.Custom

                        .ScrollScale.Height = 10
                        .ScrollScale.Visible = False
                        .ScrollScale.Width = 15
                        .TickmarkInterval = 0.0
                        .Visible = True

                    End With
                End With

                ' legend is inside the chart area - stink
                ' add a separate comp legend 
                If Me.SharedInfo.Presentation.Legend Then
                    ' The legend occupies the strip from 85% to 100% of the height, under the
                    ' area; layers are added to it in the loop below.
                    Dim legend As CompositeLegend = New CompositeLegend()
                    With legend
                        .Border.Thickness = 0
                        .Bounds = New Rectangle(2, 85, 100, 15)
                        .BoundsMeasureType = MeasureType.Percentage
                    End With
                    .Legends.Add(legend)

                End If
            End With

            ' One layer per profile. The hover code converts e.LayerID to an integer and uses it
            ' as the profile index, which matches Key = i set below.
            For i = 0 To M - 1
                Dim layer As ChartLayerAppearance
                layer = New ChartLayerAppearance()
                layer.Series.Clear()

                For j = 0 To N - 1
                    Dim Serie As NumericSeries
                    Serie = New NumericSeries()
                    With Serie
                        ' Worked index: with N = 3, profile i = 1 and cycle j = 2 bind column
                        ' 1*3+2+1 = 6 for values and column 0 for labels; the series label is the
                        ' name of the same column in CyclesData.
                        .DataBind(_ds, _ds.Columns(i * N + j + 1).ColumnName, _ds.Columns(0).ColumnName)
                        .Label = Me.SharedInfo.Data.CyclesData.Columns(i * N + j + 1).ColumnName
                    End With

                    ' Added to both collections; the chart-level list is the one emptied at the
                    ' start of the next FormatChart.
                    Chart.CompositeChart.Series.Add(Serie)
                    layer.Series.Add(Serie)
                Next j
                With layer
                    .Key = i
                    .ChartType = ChartType.LineChart
                    .ChartArea = Chart.CompositeChart.ChartAreas(0)
                    .LegendItem = LegendItemType.Layer
                    .AxisX = Chart.CompositeChart.ChartAreas(0).Axes(0)
                    .AxisY = Chart.CompositeChart.ChartAreas(0).Axes(1)
                    If Me.SharedInfo.Presentation.Chart3DView Then
                        .AxisY2 = Chart.CompositeChart.ChartAreas(0).Axes(2)
                    End If
                End With
                With CType(layer.ChartTypeAppearance, LineChartAppearance)
                    ' The profile index is used directly as the line draw style, so the lines of
                    ' different profiles differ in pattern while all cycles of one profile share
                    ' it.
                    .DrawStyle = i
                    ' Highlighting and thickness come from user settings rather than from
                    ' Presentation.
                    .HighLightLines = My.Settings.ViewsGraphHighlightLines
                    .MidPointAnchors = True
                    .StartStyle = LineCapStyle.Flat
                    .EndStyle = Me.SharedInfo.Presentation.GraphMarker
                    .Thickness = My.Settings.ViewsGraphLineThickness
                End With
                Chart.CompositeChart.ChartLayers.Add(layer)
                ' Legends(0) exists only when the legend was created above, hence the same check.
                If Me.SharedInfo.Presentation.Legend Then
                    Chart.CompositeChart.Legends(0).ChartLayers.Add(layer)
                End If

            Next i
            ' 2D mode has no drag, so the plain cursor is used; 3D sets the hand cursor instead.
            Chart.Cursor = Cursors.Default

        Else

            ' Rotation is read from Presentation, so the 3D view keeps the angles left by earlier
            ' drags or by Reset3DView.
            Chart.ChartType = ChartType.LineChart3D

            Chart.Transform3D.YRotation = Me.SharedInfo.Presentation.ChartTransformY
            Chart.Transform3D.ZRotation = Me.SharedInfo.Presentation.ChartTransformZ
            ' xy up

            Chart.Axis.X2.Labels.Visible = False
            ' Secondary axes are hidden so only the X axis (dates) and the Z axis (values) are
            ' drawn and labelled.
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
                .Labels.SeriesLabels.Flip = False
                .Labels.SeriesLabels.FormatString = ""
                .Labels.SeriesLabels.HorizontalAlign = StringAlignment.Center
                .Labels.SeriesLabels.Orientation = TextOrientation.Horizontal
                .Labels.SeriesLabels.OrientationAngle = 90
                .Labels.SeriesLabels.VerticalAlign = StringAlignment.Center
                .Labels.VerticalAlign = StringAlignment.Center
                .MajorGridLines.AlphaLevel = CType(255, Byte)
                .MajorGridLines.Color = Color.Gainsboro
                .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                .MajorGridLines.Thickness = 1
                .MajorGridLines.Visible = Me.SharedInfo.Presentation.Grid
                .MinorGridLines.AlphaLevel = CType(255, Byte)
                .MinorGridLines.Color = Color.LightGray
                .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                .MinorGridLines.Thickness = 1
                .MinorGridLines.Visible = Me.SharedInfo.Presentation.Grid
                .ScrollScale.Height = 10
                .ScrollScale.Visible = False
                .ScrollScale.Width = 15
                .TickmarkInterval = 0.0
                .Visible = True
            End With
            ' In the 3D line chart values run along Z, so Z gets the fixed -100..100 range and
            ' percent labels that the 2D chart puts on its Y axis.
            With Chart.Axis.Z
                .LineThickness = 2
                .Labels.Flip = False
                .Labels.HorizontalAlign = StringAlignment.Center
                .Labels.ItemFormatString = "<DATA_VALUE>%"
                .Labels.ItemFormat = AxisItemLabelFormat.ValueAsPercent
                .Labels.Orientation = TextOrientation.VerticalLeftFacing
                .Labels.OrientationAngle = 0
                .Labels.SeriesLabels.Flip = False
                .Labels.SeriesLabels.FormatString = ""
                .Labels.SeriesLabels.HorizontalAlign = StringAlignment.Far
                .Labels.SeriesLabels.Orientation = TextOrientation.VerticalLeftFacing
                .Labels.SeriesLabels.OrientationAngle = 0
                .Labels.SeriesLabels.VerticalAlign = StringAlignment.Center
                .Labels.VerticalAlign = StringAlignment.Center
                .MajorGridLines.AlphaLevel = CType(255, Byte)
                .MajorGridLines.Color = Color.Gainsboro
                .MajorGridLines.DrawStyle = LineDrawStyle.Dot
                .MajorGridLines.Thickness = 1
                .MajorGridLines.Visible = Me.SharedInfo.Presentation.Grid
                .MinorGridLines.AlphaLevel = CType(255, Byte)
                .MinorGridLines.Color = Color.LightGray
                .MinorGridLines.DrawStyle = LineDrawStyle.Dot
                .MinorGridLines.Thickness = 1
                .MinorGridLines.Visible = Me.SharedInfo.Presentation.Grid
                .RangeMax = 100
                .RangeMin = -100
                .RangeType = AxisRangeType.Custom
                .ScrollScale.Height = 10
                .ScrollScale.Visible = False
                .ScrollScale.Width = 15
                .TickmarkInterval = 0.0
                .Visible = True
            End With

            ' The built-in legend sits at the bottom and takes 25% of the height; it is shown only
            ' when Presentation asks for it.
            Chart.Legend.Location = LegendLocation.Bottom
            Chart.Legend.SpanPercentage = 25
            Chart.Legend.Margins.Top = 55
            Chart.Legend.Visible = Me.SharedInfo.Presentation.Legend
            ' The hand cursor marks the chart as draggable; Chart_MouseDown swaps in hand_on for
            ' the length of a drag.
            Chart.Cursor = FileCursor("hand_off.cur")

        End If

    End Sub
    ''' <summary>
    ''' Clicking gives the chart focus, so it receives the MouseWheel events used for zoom
    ''' navigation.
    ''' </summary>
    Private Sub Chart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.Click
        Me.ActiveControl = Chart
    End Sub
    ''' <summary>
    ''' Clears the hover state set by DataItemOver, hides the tip and resumes the playback paused on
    ''' entry.
    ''' </summary>
    Private Sub Chart_DataItemOut(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOut
        If IsAnyNavUIDroppedDown = False Then 'Doesn't play well with gettings closed by clicking on them.
            _itementered = False
            _itemdata = Nothing
            HideTip()
            fMain.ResumePlay()
        End If
    End Sub
    ''' <summary>
    ''' Records the hovered point for GetItem and right clicks, pauses playback, marks the point as
    ''' the active item and shows a tip. The indices in e are read differently per mode. In 2D,
    ''' LayerID is the profile, DataRow is the cycle within it and DataColumn is the CyclesData row.
    ''' In 3D, with rows and columns swapped, DataRow is the CyclesData row and DataColumn is the
    ''' CyclesData column.
    ''' </summary>
    Private Sub Chart_DataItemOver(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOver
        If IsAnyNavUIDroppedDown = False Then 'Doesn't play well with gettings closed by clicking on them.
            fMain.PausePlay()
            _itementered = True
            _itemdata = e
            If Me.SharedInfo.Presentation.Chart3DView = False Then
                ' The profile is found through ProfilesKeys at the layer index; the date is column
                ' 0 of the hovered row.
                SetActiveItem(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(0), vProfiles.Item(Me.SharedInfo.Series.ProfilesKeys(CInt(e.LayerID))).ID)
                If _tips Then
                    Dim VP_Y As Double
                    ' The value of the same series on the following row is also passed to the tip;
                    ' the last row has no following row, so -200 is passed instead.
                    If e.DataColumn = Me.SharedInfo.Data.CyclesData.Rows.Count - 1 Then
                        VP_Y = -200
                    Else
                        ' Example: N = 3, LayerID 1, DataRow 2 and DataColumn 4 read row 5, column
                        ' 1*3+2+1 = 6.
                        VP_Y = Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn + 1).Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1)
                    End If
                    ' TextOnly shows text with the value and no image. ImageOnly uses GetDayTip
                    ' plus an image, and TextAndImage uses the value text plus an image. The image
                    ' comes from the current image set, indexed by the integer of the hovered
                    ' value, at the configured size. Any other ValuePresentation shows no tip.
                    Select Case Me.SharedInfo.Presentation.ValuePresentation
                        Case Main.ValuePresentationType.TextOnly
                            ShowTip(Me.SharedInfo.Data.CyclesData.Columns(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1).ColumnName & " @ " & Format(CDate(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(0)), vo_DateTimeFormatShort), MiscFunctions.GetDayTipWithValue(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(0), Me.SharedInfo.Series.Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow).Cycle, Me.SharedInfo.Series.Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow).Profile, Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1), VP_Y), "", Nothing, Nothing, Me.Chart.PointToScreen(_p))
                        Case Main.ValuePresentationType.ImageOnly
                            ShowTip(Me.SharedInfo.Data.CyclesData.Columns(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1).ColumnName & " @ " & Format(CDate(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(0)), vo_DateTimeFormatShort), MiscFunctions.GetDayTip(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(0), Me.SharedInfo.Series.Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow).Cycle, Me.SharedInfo.Series.Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow).Profile, Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1), VP_Y), "", vImageSets(Me.SharedInfo.Presentation.ImageIndex).Image(CInt(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1)), Me.SharedInfo.Presentation.ImageSize), Nothing, Me.Chart.PointToScreen(_p))
                        Case Main.ValuePresentationType.TextAndImage
                            ShowTip(Me.SharedInfo.Data.CyclesData.Columns(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1).ColumnName & " @ " & Format(CDate(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(0)), vo_DateTimeFormatShort), MiscFunctions.GetDayTipWithValue(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(0), Me.SharedInfo.Series.Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow).Cycle, Me.SharedInfo.Series.Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow).Profile, Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1), VP_Y), "", vImageSets(Me.SharedInfo.Presentation.ImageIndex).Image(CInt(Me.SharedInfo.Data.CyclesData.Rows(e.DataColumn).Item(CInt(e.LayerID) * Me.SharedInfo.Series.CyclesCount + e.DataRow + 1)), Me.SharedInfo.Presentation.ImageSize), Nothing, Me.Chart.PointToScreen(_p))
                    End Select
                End If
            Else
                ' The series index is DataColumn - 1 because _ds column 0 is the date, while
                ' DataColumn itself indexes CyclesData columns directly.
                SetActiveItem(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(0), Me.SharedInfo.Series.Item(e.DataColumn - 1).Profile.ID)
                If _tips Then
                    Dim VP_Y As Double
                    If e.DataRow = Me.SharedInfo.Data.CyclesData.Rows.Count - 1 Then
                        VP_Y = -200
                    Else
                        ' Same lookahead as in 2D: the next CyclesData row in this column.
                        VP_Y = Me.SharedInfo.Data.CyclesData.Rows(e.DataRow + 1).Item(e.DataColumn)
                    End If
                    Select Case Me.SharedInfo.Presentation.ValuePresentation
                        Case Main.ValuePresentationType.TextOnly
                            ShowTip(Me.SharedInfo.Data.CyclesData.Columns(e.DataColumn).ColumnName & " @ " & Format(CDate(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(0)), vo_DateTimeFormatShort), MiscFunctions.GetDayTipWithValue(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(0), Me.SharedInfo.Series.Item(e.DataColumn - 1).Cycle, Me.SharedInfo.Series.Item(e.DataColumn - 1).Profile, Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(e.DataColumn), VP_Y), "", Nothing, Nothing, Me.Chart.PointToScreen(_p))
                        Case Main.ValuePresentationType.ImageOnly
                            ShowTip(Me.SharedInfo.Data.CyclesData.Columns(e.DataColumn).ColumnName & " @ " & Format(CDate(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(0)), vo_DateTimeFormatShort), MiscFunctions.GetDayTip(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(0), Me.SharedInfo.Series.Item(e.DataColumn - 1).Cycle, Me.SharedInfo.Series.Item(e.DataColumn - 1).Profile, Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(e.DataColumn), VP_Y), "", vImageSets(Me.SharedInfo.Presentation.ImageIndex).Image(CInt(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(e.DataColumn)), Me.SharedInfo.Presentation.ImageSize), Nothing, Me.Chart.PointToScreen(_p))
                        Case Main.ValuePresentationType.TextAndImage
                            ShowTip(Me.SharedInfo.Data.CyclesData.Columns(e.DataColumn).ColumnName & " @ " & Format(CDate(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(0)), vo_DateTimeFormatShort), MiscFunctions.GetDayTipWithValue(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(0), Me.SharedInfo.Series.Item(e.DataColumn - 1).Cycle, Me.SharedInfo.Series.Item(e.DataColumn - 1).Profile, Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(e.DataColumn), VP_Y), "", vImageSets(Me.SharedInfo.Presentation.ImageIndex).Image(CInt(Me.SharedInfo.Data.CyclesData.Rows(e.DataRow).Item(e.DataColumn)), Me.SharedInfo.Presentation.ImageSize), Nothing, Me.Chart.PointToScreen(_p))
                    End Select
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the position for tip placement. During a 3D drag it turns the offset from the drag
    ''' start into rotation: vertical movement into Y, horizontal into Z. Example: a drag from
    ''' (100,50) to (120,40) with start angles Y 30 and Z 10 gives Y 20 and Z 30. The values go to
    ''' Presentation, whose change handlers update Transform3D.
    ''' </summary>
    Private Sub Chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseMove
        _p = e.Location
        If _drag Then
            Me.SharedInfo.Presentation.ChartTransformY = _origTY + (_p.Y - _dragstartpt.Y)
            Me.SharedInfo.Presentation.ChartTransformZ = _origTZ + (_p.X - _dragstartpt.X)
        End If
    End Sub
    ''' <summary>
    ''' Turns a wheel event into a new date range and interval through
    ''' DocumentFunctions.MouseZoomNavigate, stores them in SharedInfo and commits. The main form's
    ''' date controls are refreshed only when this document is the active one, so a background
    ''' document does not overwrite the active one's display.
    ''' </summary>
    Private Sub ChartMouseZoomNavigate(ByVal e As System.Windows.Forms.MouseEventArgs, Optional ByVal aCtrlDown As Boolean = False)
        Dim data As NavigationData = New NavigationData(Me.SharedInfo.DateRange, Me.SharedInfo.TimeInterval)
        Dim d As NavigationData = DocumentFunctions.MouseZoomNavigate(data, e, aCtrlDown)
        Me.SharedInfo.DateRange = d.DateRange
        Me.SharedInfo.TimeInterval = d.TimeInterval
        Me.Commit()
        With My.Forms.fMain
            If Me.Name = .ActiveDocument.Name Then
                .UpdateStartDateUI(Me.SharedInfo.DateRange.StartDate)
                .UpdateEndDateUI(Me.SharedInfo.DateRange.EndDate)
                ' When the Ctrl state matches the NavigationMouseWheelZoomWithCtrl setting the wheel
                ' zoomed, and the duration, interval and zoom are refreshed as well.
                If My.Settings.NavigationMouseWheelZoomWithCtrl = aCtrlDown Then
                    .UpdateDurationUI(Me.SharedInfo.DateRange.Length)
                    .UpdateTimeIntervalUI(Me.SharedInfo.TimeInterval)
                    .UpdateZoomUI(Me.SharedInfo.DateRange.Length)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds an Item for the hovered point from _itemdata, with the same index mapping as
    ''' Chart_DataItemOver. It needs _itemdata to be set, which Chart_MouseDown ensures by checking
    ''' _itementered. Start and end date are both the date of the point.
    ''' </summary>
    Private Function GetItem() As Item
        Dim r As New Item
        With r
            If Me.SharedInfo.Presentation.Chart3DView = False Then
                .Type = Item.DocumentItemType.Cycle
                .StartDate = Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataColumn).Item(0)
                .EndDate = Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataColumn).Item(0)
                .Cycle = Me.SharedInfo.Series.Item(CInt(_itemdata.LayerID) * Me.SharedInfo.Series.CyclesCount + _itemdata.DataRow).Cycle
                .Profile = Me.SharedInfo.Series.Item(CInt(_itemdata.LayerID) * Me.SharedInfo.Series.CyclesCount + _itemdata.DataRow).Profile
                .Value = Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataColumn).Item(CInt(_itemdata.LayerID) * Me.SharedInfo.Series.CyclesCount + _itemdata.DataRow + 1)
                ' SerieIndex is the flat series index i*N + j, one less than the CyclesData
                ' column.
                .SerieIndex = CInt(_itemdata.LayerID) * Me.SharedInfo.Series.CyclesCount + _itemdata.DataRow
                .Description = Bio.Core.GetCycleText(Me.SharedInfo.Series.Item(CInt(_itemdata.LayerID) * Me.SharedInfo.Series.CyclesCount + _itemdata.DataRow).Cycle, Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataColumn).Item(CInt(_itemdata.LayerID) * Me.SharedInfo.Series.CyclesCount + _itemdata.DataRow + 1), -1)
            Else
                .Type = Item.DocumentItemType.Cycle
                .StartDate = Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataRow).Item(0)
                .EndDate = Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataRow).Item(0)
                .Cycle = Me.SharedInfo.Series.Item(_itemdata.DataColumn - 1).Cycle
                .Profile = Me.SharedInfo.Series.Item(_itemdata.DataColumn - 1).Profile
                .Value = Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataRow).Item(_itemdata.DataColumn)
                ' In 3D the flat index is the _ds column minus the date column.
                .SerieIndex = _itemdata.DataColumn - 1
                .Description = Bio.Core.GetCycleText(Me.SharedInfo.Series.Item(_itemdata.DataColumn - 1).Cycle, Me.SharedInfo.Data.CyclesData.Rows(_itemdata.DataRow).Item(_itemdata.DataColumn), -1)
            End If
        End With
        Return r
    End Function

    ''' <summary>
    ''' XButton1 and XButton2 step navigation back or forward by one. The right button raises
    ''' ItemRightClick for a hovered point. The left button starts a rotation drag in 3D and does
    ''' nothing in 2D.
    ''' </summary>
    Private Sub Chart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.XButton1
                SharedInfo.Navigation.NavigateBackwards(1)
            Case Windows.Forms.MouseButtons.XButton2
                SharedInfo.Navigation.NavigateForwards(1)
            Case Windows.Forms.MouseButtons.Right
                If _itementered Then
                    HideTip()
                    ' The tip is hidden first so it does not stay on screen while the event's
                    ' handlers run.
                    RaiseEvent ItemRightClick(GetItem, Chart.PointToScreen(e.Location))
                End If
            Case Windows.Forms.MouseButtons.Left
                If Me.SharedInfo.Presentation.Chart3DView = False Then

                Else
                    ' The start point and start angles are saved so that MouseMove rotates by the
                    ' offset from them, not by the absolute pointer position.
                    _dragstartpt = e.Location
                    _origTZ = Chart.Transform3D.ZRotation
                    _origTY = Chart.Transform3D.YRotation
                    Chart.Cursor = FileCursor("hand_on.cur")
                    ' _tips is saved and turned off here, and put back on mouse up.
                    _tipsori = _tips
                    _tips = False
                    _drag = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The Ctrl state is passed along; ChartMouseZoomNavigate compares it with the
    ''' NavigationMouseWheelZoomWithCtrl setting.
    ''' </summary>
    Private Sub Chart_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseWheel
        ChartMouseZoomNavigate(e, My.Computer.Keyboard.CtrlKeyDown)
    End Sub
    ''' <summary>
    ''' Drag state for 3D rotation: set on a left MouseDown, read in MouseMove and cleared on
    ''' MouseUp.
    ''' </summary>
    Private _drag As Boolean = False
    Private _dragstartpt As Point
    Private _origTZ As Single
    Private _origTY As Single
    ''' <summary>
    ''' Holds _tips as it was when the drag started.
    ''' </summary>
    Private _tipsori As Boolean
    ''' <summary>
    ''' Ends a drag only in 3D mode. _tips is restored only when a drag actually started, so a mouse
    ''' up without a prior left press cannot overwrite _tips with a stale saved value.
    ''' </summary>
    Private Sub Chart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseUp
        If Me.SharedInfo.Presentation.Chart3DView Then
            If _drag Then _tips = _tipsori
            _drag = False
            Chart.Cursor = FileCursor("hand_off.cur")
        End If
    End Sub
End Class
End Namespace
