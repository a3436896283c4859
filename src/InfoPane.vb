' Shows one profile's information for a starting date: a chart of the selected cycles' values,
' plus labels and tooltips for the profile, its sun zodiac sign, the moon phase, age and
' numerology. The constructor stores the profile index, date and selected cycle indexes, then
' calls Render, which builds the chart first and fills the labels second. RenderBioInfo turns the
' selected cycles into the CyclesData table. The chart binds to that table, and the hover handler
' reads it again to build each value's tooltip. The mouse handlers keep the last cursor position
' so the tooltip can be placed at the pointer.
Imports Valmelor.Dates.DateFunctions
Imports Valmelor.Bio

Imports Infragistics.UltraChart
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.UltraChart.Shared
Imports Infragistics.UltraChart.Resources
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Core

Imports DevComponents
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Super


Friend Class InfoPane


#Region "Declarations"

    Private _ua As Boolean = False

    Private _PI As Int32
    Private _Date As Date
    Private _DateRange As DateRange
    ''' <summary>
    ''' Indexes into vCycles. Their order sets the series order, the palette order in GetColors and
    ''' the chart columns, where table column i + 1 holds cycle i.
    ''' </summary>
    Private _CyclesIndexes() As Int32
    Private _ActivitiesIndexes() As Int32

    ''' <summary>
    ''' Built by RenderBioInfo and read by its annotation loop and by Chart_DataItemOver. Column 0
    ''' holds each row's date and every later column holds one cycle's value.
    ''' </summary>
    Dim CyclesData As DataTable

#End Region


#Region "Properties"

    ''' <summary>
    ''' The setters in this region only store the value. Nothing is redrawn until Render is called
    ''' again.
    ''' </summary>
    Friend Property ProfileIndex As Int32
        Get
            Return _PI
        End Get
        Set(ByVal Value As Int32)
            _PI = Value
        End Set
    End Property

    Friend Property StartDate As Date
        Get
            Return _Date
        End Get
        Set(ByVal Value As Date)
            _Date = Value
        End Set
    End Property

    Friend Property DateRange As DateRange
        Get
            Return _DateRange
        End Get
        Set(ByVal Value As DateRange)
            _DateRange = Value
        End Set
    End Property

    Friend Property CyclesIndexes As Int32()
        Get
            Return _CyclesIndexes
        End Get
        Set(ByVal Value As Int32())
            _CyclesIndexes = Value
        End Set
    End Property

    Friend Property ActivitiesIndexes As Int32()
        Get
            Return _ActivitiesIndexes
        End Get
        Set(ByVal Value As Int32())
            _ActivitiesIndexes = Value
        End Set
    End Property

#End Region


#Region "Methods"

    Public Sub New(ByVal aProfileIndex As Int32, ByVal aDate As Date, ByVal aDateRange As DateRange, ByVal aCyclesIndexes As Int32(), ByVal aActivitiesIndexes As Int32())

        InitializeComponent()

        _PI = aProfileIndex
        _Date = aDate
        _DateRange = aDateRange
        _CyclesIndexes = aCyclesIndexes
        _ActivitiesIndexes = aActivitiesIndexes

        Render()

    End Sub

    Friend Sub RenderBioInfo()

        Dim iSeries As New Bio.Series
        Dim BoxAnno As Infragistics.UltraChart.Resources.Appearance.BoxAnnotation
        Dim ImgAnno As Infragistics.UltraChart.Resources.Appearance.LineImageAnnotation
        Dim iDay As Int32
        Dim iDayValue As Int32

        Dim i As Int32

        'Create cycles data object
        '*************************
        For i = 0 To UBound(_CyclesIndexes)
            ' Each selected cycle gets one series for this profile over the 24 hours starting at
            ' _Date. An empty index array adds no series.
            iSeries.Add(New Bio.Serie(vProfiles(_PI), vCycles(_CyclesIndexes(i)), New DateRange(_Date, DateAdd(DateInterval.Hour, 24, _Date))))
        Next
        ' Passes a one-day TimeSpan as the step to BuildCyclesData.
        CyclesData = Bio.BuildCyclesData(iSeries, New TimeSpan(1, 0, 0, 0))


        'Set Chart info
        '**************
        Chart.Data.DataSource = CyclesData
        Chart.Data.DataMember = "SeriesData"
        Chart.ColorModel.ModelStyle = ColorModels.CustomLinear
        ' There is one palette colour per selected cycle, in series order.
        Chart.ColorModel.CustomPalette = GetColors()
        SetChartEffects()
        Chart.Data.DataBind()


        'Set Chart info annotations
        '**************************
        Chart.Annotations.Annotations.Clear()
        Chart.Axis.Y.Margin.Near.Value = 10
        ' Starts at column 1 because column 0 holds the date, so chart column iDay - 1 matches
        ' cycle iDay - 1.
        For iDay = 1 To CyclesData.Columns.Count - 1
            BoxAnno = New Infragistics.UltraChart.Resources.Appearance.BoxAnnotation
            BoxAnno.Location.Type = Styles.LocationType.RowColumn
            BoxAnno.Location.Row = 0
            BoxAnno.Location.Column = iDay - 1
            ' Only the first row is labelled. Storing the value in an Int32 rounds any fraction,
            ' e.g. 57.6 becomes 58, and the rounded number is used for both the text and the icon.
            iDayValue = CyclesData.Rows(0)(iDay)
            BoxAnno.Border.Thickness = 0
            BoxAnno.Text = iDayValue & "%"
            BoxAnno.TextStyle.FontColor = Color.Black
            BoxAnno.Visible = True
            BoxAnno.Width = -1
            BoxAnno.Height = -1
            Chart.Annotations.Add(BoxAnno)

            ImgAnno = New Infragistics.UltraChart.Resources.Appearance.LineImageAnnotation
            ' The icon is placed in chart data coordinates. Its x is the column index shifted by
            ' 0.3, so column 2 puts it at x = 2.3, and its y is fixed at -102. The offset below
            ' repeats the same values.
            ImgAnno.Location.Type = Styles.LocationType.DataValues
            ImgAnno.Location.ValueY = -102
            ImgAnno.Location.ValueX = (iDay - 1) + 0.3
            ' Picks the icon for this value from the image set chosen in the active document's
            ' presentation settings.
            ImgAnno.Image = vImageSets(fMain.ActiveDocument.SharedInfo.Presentation.ImageIndex).Image(iDayValue, New Size(24, 24))
            ImgAnno.Visible = True
            ImgAnno.Width = -1
            ImgAnno.Height = -1
            ImgAnno.LineThickness = 0
            ImgAnno.Offset.Type = Styles.LocationType.DataValues
            ImgAnno.Offset.ValueY = -102
            ImgAnno.Offset.ValueX = (iDay - 1) + 0.3
            ImgAnno.ImageFitStyle = Styles.ImageFitStyle.ProportionalFill
            ImgAnno.OffsetMode = Styles.LocationOffsetMode.PlotScaleMin
            Chart.Annotations.Add(ImgAnno)

        Next

        ' Asks the chart to redraw its layers so the newly added annotations appear.
        Chart.InvalidateLayers()

    End Sub

    Friend Sub RenderProfileInfo()

        Dim iProfileData As Profile = vProfiles(_PI)
        Dim iMoonInfo As MoonInfo

        lProfileName.Text = iProfileData.FullName
        lProfile.Text = iProfileData.FullName & " was born on " & Format(iProfileData.BirthDate, My.Settings.LocFormatDateTimeLong)
        ' Cuts the description to 40 characters and always appends "...", even to shorter text.
        ' The full description goes into lZodiac's tooltip.
        lZodiac.Text = Strings.Left(iProfileData.SunZodiacSign.Description, 40) & "..."
        iZodiac.Image = GetSunZodiacSignImage(vProfiles(_PI).SunZodiacSign, 48)
        lZodiacName.Text = iProfileData.SunZodiacSign.Name
        ' Only Male and Female set an image. Any other value leaves iProfile's current image
        ' unchanged.
        Select Case iProfileData.Gender
            Case Gender.Male
                iProfile.Image = My.Resources.CommonIcons.male48
            Case Gender.Female
                iProfile.Image = My.Resources.CommonIcons.female48
        End Select

        SetLivedValues()

        iMoonInfo = GetMoonInfo(_Date)
        iMoon.Image = GetIcon(Application.StartupPath & "\Graphics\Moon\ui\photo\" & iMoonInfo.ImageIndex & ".ico", New Size(48, 48))
        lDate.Text = Format(_Date, My.Settings.LocFormatDateTimeShort)
        lMoonName.Text = iMoonInfo.Phase.Name
        lMoon.Text = Strings.Left(iMoonInfo.Phase.Description, 40) & "..."

        ' These two numerology labels show fixed text, not computed values.
        lNums.Text = "Character: " & "Free Edition" & vbCrLf & "Foundational: " & "Free Edition" & vbCrLf & "Life Path: " & "Free Edition" & vbCrLf & "Heart: " & "Free Edition"
        lNums2.Text = "Monthly Cycle: " & "Free Edition" & vbCrLf & "Yearly Cycle: " & "Free Edition"

        ' Tooltips are attached only when data tips are enabled. The tooltip duration below is set
        ' either way.
        If My.Settings.TipsDataTips Then
            STip.SetSuperTooltip(iZodiac, New SuperTooltipInfo(iProfileData.SunZodiacSign.Name, "", GetZodiacTip(iProfileData), Nothing, Nothing, vo_UIInteliTipColor))
            ' Computes the moon tip once and reuses it for both the icon and the label.
            Dim iMoonTip As String = GetMoonTip(iMoonInfo)
            STip.SetSuperTooltip(iMoon, New SuperTooltipInfo(iMoonInfo.Phase.Name, "", iMoonTip, Nothing, Nothing, vo_UIInteliTipColor))
            STip.SetSuperTooltip(lMoon, New SuperTooltipInfo(iMoonInfo.Phase.Name, "", iMoonTip, Nothing, Nothing, vo_UIInteliTipColor))
            STip.SetSuperTooltip(lDate, New SuperTooltipInfo("Starting Date", "", "Starting date is: " & Format(_Date, "HH:mm MMMM dd, yyyy"), Nothing, Nothing, vo_UIInteliTipColor))

            STip.SetSuperTooltip(iProfile, New SuperTooltipInfo(iProfileData.FullName, "", GetProfileTip(iProfileData), Nothing, Nothing, vo_UIInteliTipColor))
            STip.SetSuperTooltip(lZodiac, New SuperTooltipInfo(iProfileData.SunZodiacSign.Name, "", iProfileData.SunZodiacSign.Description, Nothing, Nothing, vo_UIInteliTipColor))

            STip.SetSuperTooltip(lNums, New SuperTooltipInfo("Numerology", "", "General numerology information for " & iProfileData.FullName & ".", Nothing, Nothing, vo_UIInteliTipColor))
            STip.SetSuperTooltip(lNums2, New SuperTooltipInfo("Numerology", "", "Numerology information for " & iProfileData.FullName & " on " & Format(_Date, My.Settings.LocFormatDateLong) & ".", Nothing, Nothing, vo_UIInteliTipColor))
        End If

        If My.Settings.TipsDataShowIndefinitely Then
            ' A duration of 0 is used when the show-indefinitely setting is on; otherwise the
            ' duration comes from the configured time.
            STip.TooltipDuration = 0
        Else
            STip.TooltipDuration = My.Settings.TipsDataShowTime
        End If

    End Sub

    Friend Sub Render()

        RenderBioInfo()
        ' The chart is built before the labels are filled.
        RenderProfileInfo()

    End Sub

    Private Sub SetLivedValues()

        Dim iProfile As Profile = vProfiles(_PI)

        Dim iValue As String
        ' The minutes between birth and _Date, made positive, become a TimeSpan. Only its Hours
        ' and Minutes are shown, since years, months and days come from DT5. For example, 1,500
        ' minutes is 1 day 1 hour 0 minutes, which shows as 1 hour 0 minutes. Seconds is 0 because
        ' the span holds whole minutes.
        Dim iTSCurrentTime As New TimeSpan(0, Math.Abs(DateDiff(DateInterval.Minute, iProfile.BirthDate, _Date)), 0)
        Dim DT5 As Dates.DLDateInterval = CalcDateInterval(iProfile.BirthDate, _Date)
        ' Folds weeks back into days, so 2 weeks and 3 days shows as 17 days.
        iValue = iProfile.FirstName & " has lived for: " & DT5.Years & " years " & DT5.Months & " months " & DT5.Weeks * 7 + DT5.Days & " days " & iTSCurrentTime.Hours & " hours " & iTSCurrentTime.Minutes & " minutes and " & iTSCurrentTime.Seconds & " seconds."
        ' The label shows the first 50 characters plus "...". The full sentence is in the tooltip
        ' when tips are enabled.
        lAge.Text = Strings.Left(iValue, 50) & "..."
        If My.Settings.TipsDataTips Then STip.SetSuperTooltip(lAge, New SuperTooltipInfo(iProfile.FirstName & "'s Age", "", iValue, Nothing, Nothing, vo_UIInteliTipColor))

    End Sub

    ''' <summary>
    ''' Clears any earlier effects so repeated renders do not pile them up. Then adds a darkening
    ''' backward-diagonal gradient and a gray 45-degree shadow, and turns effects on.
    ''' </summary>
    Private Sub SetChartEffects()

        Dim gEffect As New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        With gEffect
            .Coloring = Infragistics.UltraChart.Shared.Styles.GradientColoringStyle.Darken
            .Style = Infragistics.UltraChart.Shared.Styles.GradientStyle.BackwardDiagonal
            .Enabled = True
        End With

        Dim iShadowEffect As New Infragistics.UltraChart.Resources.Appearance.ShadowEffect
        With iShadowEffect
            .Angle = 45
            .Depth = 2
            .Color = Color.Gray
            .Enabled = True
        End With

        With Chart.Effects
            .Effects.Clear()
            .Effects.Add(gEffect)
            .Effects.Add(iShadowEffect)
            .Enabled = True
        End With

    End Sub

    Private Function GetColors() As Color()

        ' Sizing by UBound gives the array the same length as _CyclesIndexes, so colour i belongs
        ' to series i. An empty index array gives an empty palette.
        Dim iColors(UBound(_CyclesIndexes)) As Color
        Dim i As Int32

        For i = 0 To UBound(iColors)
            iColors(i) = vCycles(_CyclesIndexes(i)).Color
        Next

        Return iColors

    End Function

#End Region


#Region "Methods - Events"

    ''' <summary>
    ''' Hides the tooltip that Chart_DataItemOver showed once the pointer leaves a data item.
    ''' </summary>
    Private Sub Chart_DataItemOut(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOut
        HideTip()
    End Sub

    ''' <summary>
    ''' The last cursor position in chart client coordinates. It is updated on every move and
    ''' converted to screen coordinates when a data tooltip is shown.
    ''' </summary>
    Private _p As Point
    Private Sub Chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseMove
        _p = e.Location
    End Sub

    Private Sub Chart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.MouseEnter
        ' Entering the chart makes it the active control, and leaving it clears the active
        ' control.
        ActiveControl = Chart
    End Sub

    Private Sub Chart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.MouseLeave
        ActiveControl = Nothing
    End Sub

    Private Sub Chart_DataItemOver(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOver
        Dim iNextDayValue As Double
        ' The next value is read from the row below in the same column. The last row has no row
        ' below it, so -200 is passed instead.
        If e.DataRow = CyclesData.Rows.Count - 1 Then
            iNextDayValue = -200
        Else
            iNextDayValue = CyclesData.Rows(e.DataRow + 1)(e.DataColumn)
        End If
        Dim iProfile As Profile = vProfiles(_PI)
        ' The title is the column name and the row's date, and e.DataColumn - 1 maps the column
        ' back to its cycle because column 0 is the date. The icon is chosen by the hovered value
        ' rounded with CInt, at the active presentation's image size.
        ShowTip(CyclesData.Columns(e.DataColumn).ColumnName & " @ " & Format(CDate(CyclesData.Rows(e.DataRow)(0)), vo_DateTimeFormatShort), GetDayTipWithValue(CyclesData.Rows(e.DataRow)(0), vCycles(_CyclesIndexes(e.DataColumn - 1)), iProfile, CyclesData.Rows(e.DataRow)(e.DataColumn), iNextDayValue), "", vImageSets(fMain.ActiveDocument.SharedInfo.Presentation.ImageIndex).Image(CInt(CyclesData.Rows(e.DataRow)(e.DataColumn)), fMain.ActiveDocument.SharedInfo.Presentation.ImageSize), Nothing, Me.Chart.PointToScreen(_p))
    End Sub

#End Region

End Class
