' Provides a duration picker that combines a combo box, a popup menu of preset lengths and a
' slider, all kept in step with one TimeSpan. Setting Value redraws the menu and the slider, while
' a menu click or a slider move writes the TimeSpan directly and raises ValueChanged. The _sv flag
' is raised during every programmatic UI refresh so that slider events fired by that refresh are
' ignored. Main.IsAnyNavUIDroppedDown is set when the popup opens and cleared when it closes.
Imports DevComponents.DotNetBar

Friend Class DDDurationSelector

#Region "Variables"
    ''' <summary>
    ''' Starts True so nothing reacts to events during InitializeComponent; the constructor clears
    ''' it afterwards.
    ''' </summary>
    Private _sv As Boolean = True
    Private _value As TimeSpan
    ''' <summary>
    ''' Length of one slider step (an hour, a day or a week), chosen by UpdateSliderUI and
    ''' multiplied by the slider position in Slider_ValueChanged.
    ''' </summary>
    Private _sliderunit As TimeSpan
#End Region

#Region "Constructors"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _sv = False

        AddHandler Combo.BeforeDropDown, AddressOf DropDownHandler
        Dim I As Integer
        For I = 0 To popup.SubItems.Count - 1
            If TypeOf popup.SubItems(I) Is ButtonItem Then
                AddHandler CType(popup.SubItems(I), ButtonItem).Click, AddressOf BIClickHandler
            End If
        Next

        ' The slider handler is attached only after this default is applied.
        Value = New TimeSpan(30, 0, 0, 0) 'Set default value
        AddHandler Slider.ValueChanged, AddressOf Slider_ValueChanged
    End Sub
    ''' <summary>
    ''' Raised only by a menu click or a slider move, never by the Value setter.
    ''' </summary>
    Friend Event ValueChanged(ByVal TI As TimeSpan)
#End Region

#Region "Public Properties"
    Public Property Value() As TimeSpan
        Get
            Return _value
        End Get
        Set(ByVal value As TimeSpan)
            _value = value
            UpdateUI()
        End Set
    End Property
#End Region

#Region "DropDown Handling"
    Private Sub DropDownHandler(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Ends any combo edit before the control's own popup is shown instead of the combo's list.
        Combo.Editor.ExitEditMode(True, False)
        ' Opens the popup 22 pixels below the control's top-left corner, in screen coordinates.
        popup.Popup(Me.PointToScreen(New Point(0, 22)))
        Main.IsAnyNavUIDroppedDown = True
    End Sub
#End Region

#Region "Value to UI / UI to Value Converters"
    ''' <summary>
    ''' Text that matches no case falls through to End Function, which returns TimeSpan.Zero.
    ''' </summary>
    Private Function GetTimeSpanFromMenu() As TimeSpan
        Select Case Combo.Text
            Case "1 Hour"
                Return TimeSpan.FromHours(1)
            Case "6 Hours"
                Return TimeSpan.FromHours(6)
            Case "12 Hours"
                Return TimeSpan.FromHours(12)

            Case "1 Day"
                Return TimeSpan.FromDays(1)
            Case "2 Days"
                Return TimeSpan.FromDays(2)
            Case "5 Days"
                Return TimeSpan.FromDays(5)

            Case "1 Week"
                Return TimeSpan.FromDays(7)
            Case "2 Weeks"
                Return TimeSpan.FromDays(2 * 7)
            Case "3 Weeks"
                Return TimeSpan.FromDays(3 * 7)

            Case "1 Month"
                Return TimeSpan.FromDays(30)
            Case "2 Months"
                Return TimeSpan.FromDays(60)
            Case "3 Months"
                Return TimeSpan.FromDays(90)
            Case "4 Months"
                Return TimeSpan.FromDays(120)

            Case "Half a Year"
                Return TimeSpan.FromDays(182)
            Case "1 Year"
                Return TimeSpan.FromDays(365)
            Case "2 Years"
                Return TimeSpan.FromDays(730)
        End Select
    End Function

#End Region

#Region "UI Handling"
    ''' <summary>
    ''' Leaves the combo reading "Custom" so that UpdateMenuUI can tell whether any preset matched.
    ''' </summary>
    Private Sub UncheckAll()
        Combo.Text = "Custom"
        Dim I As Integer
        For I = 0 To popup.SubItems.Count - 1
            If TypeOf popup.SubItems(I) Is ButtonItem Then CType(popup.SubItems(I), ButtonItem).Checked = False
        Next
    End Sub

    Private Sub BIClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Combo.Text = CType(sender, ButtonItem).Text
        ' Sets the field rather than Value, so UpdateMenuUI is not run again after a click.
        _value = GetTimeSpanFromMenu()
        popup.ClosePopup()
        ' Rescales the slider, which may switch its unit, for example to weeks for 1 Year.
        UpdateSliderUI()
        If _sv = False Then RaiseEvent ValueChanged(_value)
    End Sub

    Private Sub UpdateMenuUI()
        _sv = True
        UncheckAll()
        ' Matches exact totals only. For example, 1.5 days gives TotalDays 1.5, so nothing matches
        ' and the combo shows "1d 12h 0m 0s".
        Select Case _value.TotalHours
            Case 1
                Combo.Text = bi1.Text
                bi1.Checked = True
            Case 6
                Combo.Text = bi2.Text
                bi2.Checked = True
            Case 12
                Combo.Text = bi3.Text
                bi3.Checked = True
        End Select
        Select Case _value.TotalDays
            Case 1
                Combo.Text = bi4.Text
                bi4.Checked = True
            Case 2
                Combo.Text = bi5.Text
                bi5.Checked = True
            Case 5
                Combo.Text = bi6.Text
                bi6.Checked = True

            Case 7
                Combo.Text = bi7.Text
                bi7.Checked = True
            Case 14
                Combo.Text = bi8.Text
                bi8.Checked = True
            Case 21
                Combo.Text = bi9.Text
                bi9.Checked = True

            Case 30
                Combo.Text = bi10.Text
                bi10.Checked = True
            Case 60
                Combo.Text = bi11.Text
                bi11.Checked = True
            Case 90
                Combo.Text = bi12.Text
                bi12.Checked = True
            Case 120
                Combo.Text = bi13.Text
                bi13.Checked = True

            Case 182
                Combo.Text = bi14.Text
                bi14.Checked = True
            Case 365
                Combo.Text = bi15.Text
                bi15.Checked = True
            Case 730
                Combo.Text = bi16.Text
                bi16.Checked = True

        End Select
        If Combo.Text = "Custom" Then SetComboText()
        _sv = False
    End Sub

    Private Sub SetComboText()
        Combo.Text = _value.Days & "d " & _value.Hours & "h " & _value.Minutes & "m " & _value.Seconds & "s"
    End Sub

    ''' <summary>
    ''' Picks a unit by size: over 100 days uses weeks, up to 100 hours uses hours, and anything in
    ''' between uses days. For example, 182 days gives slider position 26 with a one-week unit.
    ''' </summary>
    Private Sub UpdateSliderUI()
        _sv = True
        ' Moves the slider to 1 before shrinking Maximum back to 100, so the old position never
        ' lies beyond the new range.
        Slider.Value = 1
        Slider.Maximum = 100
        If _value.TotalDays > 100 Then
            If _value.TotalDays > 700 Then
                ' Extends the range past 100 so that long durations such as 730 days still fit in
                ' weeks.
                Slider.Maximum = _value.TotalDays / 7
            End If
            Slider.Value = _value.TotalDays / 7
            _sliderunit = TimeSpan.FromDays(7)
            STIP.SetSuperTooltip(Slider, New SuperTooltipInfo("Weeks Slider", "", "Move this slider to change time interval's length.", Nothing, Nothing, eTooltipColor.Default))
        End If
        ' A value between 100 and 101 days passes both tests, and this later branch wins, so days
        ' are used.
        If _value.TotalDays < 101 And _value.TotalHours > 100 Then
            Slider.Value = _value.TotalDays
            _sliderunit = TimeSpan.FromDays(1)
            STIP.SetSuperTooltip(Slider, New SuperTooltipInfo("Days Slider", "", "Move this slider to change time interval's length.", Nothing, Nothing, eTooltipColor.Default))

        End If
        If _value.TotalHours < 101 Then
            Slider.Value = _value.TotalHours
            _sliderunit = TimeSpan.FromHours(1)
            STIP.SetSuperTooltip(Slider, New SuperTooltipInfo("Hours Slider", "", "Move this slider to change time interval's length.", Nothing, Nothing, eTooltipColor.Default))

        End If
        _sv = False
    End Sub

    Private Sub UpdateUI()
        UpdateMenuUI()
        UpdateSliderUI()
    End Sub
#End Region

    ''' <summary>
    ''' The slider counts in the unit UpdateSliderUI chose for the value it last showed.
    ''' </summary>
    Private Sub Slider_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If _sv Then Exit Sub
        ' Uses the unit chosen at the last slider refresh. For example, with a one-day unit,
        ' position 45 gives 45 days.
        _value = TimeSpan.FromTicks(_sliderunit.Ticks * Slider.Value)
        ' Refreshes only the menu, so the unit stays fixed while the slider is being dragged.
        UpdateMenuUI()
        RaiseEvent ValueChanged(_value)
    End Sub

    Private Sub popup_PopupClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles popup.PopupClose
        Main.IsAnyNavUIDroppedDown = False
    End Sub
End Class
