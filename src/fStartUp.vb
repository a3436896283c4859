' Shows a welcome window for the main profile with today's date, zodiac sign, age in days, moon
' phase, an average text, a 24-hour chart of the default cycles, shuffled tips and descriptions
' for the links. The Load handler maps the default cycle IDs to cycle indexes, shuffles the tips
' and reads the link descriptions. The Shown handler then fills the profile data and draws the
' chart, and starts the update check the first time it runs. Hovering a chart point builds a
' tooltip from the shared CyclesData table. Hovering a link swaps the tip panel for a description
' panel, and OK or Enter closes the window through DoHide.
Partial Friend Class fStartUp
    Dim i As Integer = 0
    ''' <summary>
    ''' Both dictionaries are keyed by a lower-cased link name without its first character, and both
    ''' are filled from the descriptions file.
    ''' </summary>
    Dim descrs As New Dictionary(Of String, String)
    Dim titles As New Dictionary(Of String, String)
    Dim f As Form
    Private _date As Date
    ''' <summary>
    ''' Holds one vCycles index per default cycle ID, in the same order. The chart series, the
    ''' palette and the tooltip lookup all depend on this order.
    ''' </summary>
    Private _CyclesIndexes() As Integer
    Private _p As Point
    ''' <summary>
    ''' Filled by RenderChart and read again on every chart hover. Column 0 holds the date, and each
    ''' later column holds one cycle.
    ''' </summary>
    Private CyclesData As DataTable
    Private p As Bio.Profile
    Private arTips() As String
    ''' <summary>
    ''' Position in arTips of the tip on screen. It stays between 0 and UBound(arTips).
    ''' </summary>
    Private curTip As Integer
    ''' <summary>
    ''' Makes the update check in the Shown handler run only the first time that handler runs for
    ''' this instance.
    ''' </summary>
    Private _uc As Boolean = False

#Region " Events "
    Private Sub fStartUp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            DoHide()
        End If
    End Sub

    Private Sub fStartUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lEncyclopedia.Visible = True

        bOK.Image = Image.FromFile((Application.StartupPath & "\Graphics\Startup\icons\ok_off.png").Replace("\", "/"))
        picTip.Image = New Icon(Application.StartupPath & "\Graphics\Startup\icons\tip.ico", 128, 128).ToBitmap

        ' The array is sized to the default cycle list before it is filled, so RenderChart and
        ' GetColors loop over exactly one entry per default cycle.
        ReDim Preserve _CyclesIndexes(UBound(Main.vo_DefaultCyclesIDs))
        For i As Integer = 0 To UBound(Main.vo_DefaultCyclesIDs)
            _CyclesIndexes(i) = Main.vCycles.ItemKey(Main.vo_DefaultCyclesIDs(i))
        Next i

        LoadTips()
        LoadDescrFile()
    End Sub

    ''' <summary>
    ''' Each line of the file has the form key|||title|||description. A repeated key makes
    ''' Dictionary.Add throw, and so does a line with fewer than three fields (through the array
    ''' index).
    ''' </summary>
    Private Sub LoadDescrFile()
        Dim aPath As String = Application.StartupPath & "\Text\Startup\descriptions.txt"
        Dim aDelimiter As String = "|||"

        Dim x As String()

        Using MyReader As New FileIO.TextFieldParser(aPath)
            MyReader.SetDelimiters(aDelimiter)

            While Not MyReader.EndOfData
                x = MyReader.ReadFields()
                titles.Add(x(0), x(1))
                descrs.Add(x(0), x(2))
            End While
        End Using
    End Sub

    ''' <summary>
    ''' SetupInsight runs here and not in Load, so it can use _CyclesIndexes, which is filled in
    ''' Load.
    ''' </summary>
    Private Sub fStartUp_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        SetupInsight()
        Me.Focus()
        If _uc = False Then
            _uc = True
            SharedGUI.UpdatesCheck(Me)
        End If
    End Sub

#End Region

#Region " Insight "
    ''' <summary>
    ''' Takes one timestamp in _date, so the labels, the age and the chart all use the same moment.
    ''' It must set p before RenderChart, which builds every series from p.
    ''' </summary>
    Private Sub SetupInsight()
        _date = Now

        'Seting up welcome text
        lWelcome.Text = Format(_date, vo_DateTimeFormatLong)

        'Seting up profile info
        p = vProfiles.GetByDBID(My.Settings.MainProfileID)
        lName.Text = p.FullName
        iZodiac.Image = MiscFunctions.GetSunZodiacSignImage(p.SunZodiacSign, 48)

        'Setting up people with birthdays today
        lDateInfo.Text = "The following people were born today: " & MiscFunctions.GetProfileNamesWithBirthDateAtDate(_date) & "."

        'Seting up info
        lBD2.Text = "Birth date: " & Format(p.BirthDate, Main.vo_DateFormatLong)
        ' DateDiff counts whole days from the birth date to _date, and Math.Abs keeps the count
        ' positive when the birth date comes later.
        lBD.Text = "Age: " & Math.Abs(DateDiff(DateInterval.Day, p.BirthDate, _date)).ToString & " days"

        Dim mi As Bio.MoonInfo = Bio.Core.GetMoonInfo(_date)
        iMoon.Image = MiscFunctions.GetIcon(Application.StartupPath & "\Graphics\Moon\ui\photo\" & mi.ImageIndex & ".ico", New Size(48, 48))

        'Setting up tooltips
        If My.Settings.TipsDataTips Then
            STip.SetSuperTooltip(iZodiac, New DevComponents.DotNetBar.SuperTooltipInfo(p.SunZodiacSign.Name, "", MiscFunctions.GetZodiacTip(p), Nothing, Nothing, vo_UIInteliTipColor))
            STip.SetSuperTooltip(lBD, New DevComponents.DotNetBar.SuperTooltipInfo(p.FullName & "'s Age", "", p.FullName & " has lived for " & Math.Abs(DateDiff(DateInterval.Day, p.BirthDate, _date)).ToString & " days.", Nothing, Nothing, vo_UIInteliTipColor))
            STip.SetSuperTooltip(iMoon, New DevComponents.DotNetBar.SuperTooltipInfo(mi.Phase.Name, "", MiscFunctions.GetMoonTip(mi), Nothing, Nothing, vo_UIInteliTipColor))
        End If

        ' The duration is set to 0 when the show-indefinitely setting is on. Otherwise the
        ' configured show time is used.
        If My.Settings.TipsDataShowIndefinitely Then STip.TooltipDuration = 0 Else STip.TooltipDuration = My.Settings.TipsDataShowTime

        'Seting up daily mood
        lText.Text = Bio.Core.GetAverageText(Now, Main.vo_DefaultCyclesIDs, p)

        RenderChart()
    End Sub

    ''' <summary>
    ''' Builds one series per default cycle, from _date to 24 hours later, and binds the resulting
    ''' table to the chart. It can also be called from other classes in the project.
    ''' </summary>
    Friend Sub RenderChart()
        Dim sers As New Bio.Series

        For a As Integer = 0 To UBound(_CyclesIndexes)
            sers.Add(New Bio.Serie(p, Main.vCycles(_CyclesIndexes(a)), New Bio.DateRange(_date, DateAdd(DateInterval.Hour, 24, _date))))
        Next

        ' The TimeSpan of one day sets the step used to build the data over the 24-hour range.
        CyclesData = Bio.Core.BuildCyclesData(sers, New TimeSpan(1, 0, 0, 0))

        Chart.Data.DataSource = CyclesData
        Chart.Data.DataMember = "SeriesData"
        Chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear

        SetChartEffects()

        ' GetColors returns the colors in _CyclesIndexes order, which is also the series order, so
        ' each series gets its own cycle's color.
        Chart.ColorModel.CustomPalette = GetColors()

        Chart.Data.DataBind()
        Chart.InvalidateLayers()
    End Sub

    Private Sub SetChartEffects()
        Dim ge As New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        With ge
            .Coloring = Infragistics.UltraChart.Shared.Styles.GradientColoringStyle.Darken
            .Style = Infragistics.UltraChart.Shared.Styles.GradientStyle.GlassBottom
            .Enabled = True
        End With

        Dim shadow As New Infragistics.UltraChart.Resources.Appearance.ShadowEffect
        With shadow
            .Angle = 45
            .Depth = 2
            .Color = Color.Gray
            .Enabled = True
        End With

        Dim threeD As New Infragistics.UltraChart.Resources.Appearance.ThreeDEffect
        With threeD
            .Enabled = True
        End With

        With Chart.Effects
            .Effects.Clear()
            .Effects.Add(ge)
            .Effects.Add(shadow)
            .Effects.Add(threeD)
            .Enabled = True
        End With
    End Sub

    Private Function GetColors() As Color()
        Dim ax(UBound(_CyclesIndexes)) As Color

        For i As Integer = 0 To UBound(ax)
            ax(i) = Main.vCycles(_CyclesIndexes(i)).Color
        Next

        Return ax
    End Function

    Private Sub Chart_DataItemOut(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOut
        HideTip()
    End Sub

    ''' <summary>
    ''' Keeps the last mouse position over the chart, because the data event used for the tooltip is
    ''' given no location.
    ''' </summary>
    Private Sub Chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseMove
        _p = e.Location
    End Sub

    ''' <summary>
    ''' Column 0 holds the date, so a data column number is one more than its index in
    ''' _CyclesIndexes. For example, DataColumn 1 uses _CyclesIndexes(0).
    ''' </summary>
    Private Sub Chart_DataItemOver(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles Chart.DataItemOver
        Dim nextValue As Double
        ' On the last row there is no next value, so -200 is passed. Otherwise the same cycle's
        ' value in the next row is passed.
        If e.DataRow = (CyclesData.Rows.Count - 1) Then nextValue = -200 Else nextValue = CDbl(CyclesData.Rows(e.DataRow + 1)(e.DataColumn))

        Dim aTitle As String = CyclesData.Columns(e.DataColumn).ColumnName & " @ " & Format(CDate(CyclesData.Rows(e.DataRow)(0)), vo_DateTimeFormatShort)
        Dim aText As String = GetDayTipWithValue(CDate(CyclesData.Rows(e.DataRow)(0)), _
                              vCycles(_CyclesIndexes(e.DataColumn - 1)), _
                              p, _
                              CDbl(CyclesData.Rows(e.DataRow)(e.DataColumn)), _
                              nextValue)

        Dim aFootnote As String = ""
        ' The cell value is converted with CInt and used to choose an image from the user's
        ' default image set.
        Dim aImage As Image = vImageSets(My.Settings.UIDefaultImageSet).Image(CInt(CyclesData.Rows(e.DataRow)(e.DataColumn)), New System.Drawing.Size(48, 48))

        ' Converts _p from chart coordinates to screen coordinates to place the tooltip.
        ShowTip(aTitle, aText, aFootnote, aImage, Nothing, Me.Chart.PointToScreen(_p))
    End Sub

    Private Sub CreateBGForm()
        f = New Form
        With f
            .FormBorderStyle = FormBorderStyle.None
            .Opacity = 20
            .Size = fMain.Size
            .ShowInTaskbar = False
            .Show()
        End With
    End Sub
#End Region

#Region " OK "
    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        DoHide()
    End Sub

    Private Sub DoHide()
        CloseTranslucentForm(Me)

        ' The main window's saved location and state are restored only when the setting to hide it
        ' during the welcome window is on.
        If My.Settings.StartupHideMainWindowWhenWelcomeWindowIsDisplayed Then
            fMain.SuspendLayout()

            fMain.Location = My.Settings.SetMainWindowLocation
            fMain.WindowState = My.Settings.SetMainWindowState

            fMain.ResumeLayout()
        End If
    End Sub

    Private Sub bOK_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.MouseEnter
        bOK.Image = Image.FromFile((Application.StartupPath & "\Graphics\Startup\icons\ok_on.png").Replace("\", "/"))
    End Sub

    Private Sub bOK_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.MouseLeave
        bOK.Image = Image.FromFile((Application.StartupPath & "\Graphics\Startup\icons\ok_off.png").Replace("\", "/"))
    End Sub
#End Region

#Region " Links "
    Private Sub lNewProfileWizard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lNewProfileWizard.Click
        ShowNewProfileWizard()
    End Sub

    ''' <summary>
    ''' All links share this handler and are told apart by the control name. This requires a
    ''' matching entry in the descriptions file and a matching icon.
    ''' </summary>
    Private Sub l_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lNewProfileWizard.MouseEnter, lEncyclopedia.MouseEnter, lConfigurationWizard.MouseEnter, lChangeEdition.MouseEnter, lUpdate.MouseEnter, lSupport.MouseEnter, lHomepage.MouseEnter
        SetDescription(DirectCast(sender, Control).Name)
    End Sub

    ''' <summary>
    ''' The handler is attached to the panel that holds the links, so the tip panel comes back only
    ''' after the mouse leaves that whole panel.
    ''' </summary>
    Private Sub l_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pLinks.MouseLeave
        NullDescription()
    End Sub

    Private Sub NullDescription()
        Me.SuspendLayout()
        pDescription.Visible = False
        pTip.Visible = True
        Me.ResumeLayout()
    End Sub

    Private Sub SetDescription(ByVal aName As String)
        Me.SuspendLayout()
        pTip.Visible = False
        pDescription.Visible = True

        ' Removes the first character and lower-cases the rest. For example, "lSupport" becomes
        ' "support". Dictionary.Item throws if that key was not loaded.
        Dim x As String = LCase(Strings.Right(aName, Len(aName) - 1))
        lTitle.Text = titles.Item(x)
        lDescription.Text = descrs.Item(x)

        picInfo.Image = New Icon(Application.StartupPath & "\Graphics\Startup\icons\" & x & ".ico", 128, 128).ToBitmap
        Me.ResumeLayout()
    End Sub
#End Region

#Region " Tips "
    Private Sub bNextTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNextTip.Click
        ' Moves forward only when the current tip is not the last one, so the index never passes
        ' UBound(arTips).
        If curTip <> UBound(arTips) Then
            lTip.Text = arTips(curTip + 1)
            curTip += 1
        End If

        TipNavState()
    End Sub

    Private Sub bPreviousTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPreviousTip.Click
        If curTip <> 0 Then
            lTip.Text = arTips(curTip - 1)
            curTip -= 1
        End If

        TipNavState()
    End Sub

    ''' <summary>
    ''' With only one tip, UBound is 0 and both buttons become disabled.
    ''' </summary>
    Private Sub TipNavState()
        bPreviousTip.Enabled = curTip > 0
        bNextTip.Enabled = curTip < UBound(arTips)
    End Sub

    ''' <summary>
    ''' Reads the tips split on CRLF, then fills arTips by taking random entries out of a 1-based
    ''' Collection, so every line appears exactly once in shuffled order.
    ''' </summary>
    Private Sub LoadTips()
        Dim c As New Collection
        Dim str As New IO.StreamReader(Application.StartupPath & "\Text\Startup\tips.txt")
        Dim d As String = str.ReadToEnd
        str.Close()
        Dim cnt As String() = Split(d, vbCrLf)

        For i As Integer = 0 To UBound(cnt)
            c.Add(cnt(i))
        Next

        ReDim Preserve arTips(UBound(cnt))

        For i As Integer = 0 To UBound(cnt)
            ' Rnd returns a value from 0 up to but not including 1, so x ranges over 1..Count. For
            ' example, with 3 items left and Rnd = 0.5, Int(2.5) gives 2, the second remaining
            ' item.
            Dim x As Integer = CInt(Int((c.Count() - 1 + 1) * Rnd() + 1))
            arTips(i) = CStr(c.Item(x))
            c.Remove(x)
        Next

        c = Nothing

        TipNavState()
        ' The first shuffled tip is shown at once, and curTip points to it.
        lTip.Text = arTips(0)
        curTip = 0
    End Sub

    Private Sub lConfigurationWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lConfigurationWizard.Click
        ConfigurationWizard()
    End Sub

    Private Sub lEncyclopedia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lEncyclopedia.Click
        LearnBiorhythms(Me)
    End Sub

    Private Sub lHomepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lHomepage.Click
        VisitHomepage()
    End Sub

    Private Sub lSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSupport.Click
        LaunchSupport()
    End Sub

    Private Sub lUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lUpdate.Click
        CheckForUpdates()
    End Sub

    Private Sub lChangeEdition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lChangeEdition.Click
        UpgradeEdition()
    End Sub
#End Region

End Class
