Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

''' <summary>
''' Shows one TimeSpan through the preset menu, the Num editor and the slider. ValueChanged is
''' raised only when the user picks a preset or edits Num, never when Value is set in code.
''' </summary>
Friend Class DDTISelector

#Region "Declarations and Events"

    ''' <summary>
    ''' While True, Num changes and menu clicks are not passed on. It starts True so the Num value
    ''' set in InitializeComponent is ignored.
    ''' </summary>
    Private _sv As Boolean = True
    Private _sliderunit As TimeSpan

    ''' <summary>
    ''' Initializes a new instance of the <see cref="DDTISelector"/> class.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _sv = False
        AddHandler Combo.BeforeDropDown, AddressOf DropDownHandler
        ' Label items are skipped, and every ButtonItem, including the hidden bit170, gets the
        ' click handler.
        For i As Integer = 0 To popup.SubItems.Count - 1
            If TypeOf popup.SubItems(i) Is ButtonItem Then
                AddHandler CType(popup.SubItems(i), ButtonItem).Click, AddressOf BIClickHandler
            End If
        Next
        ' This goes through the setter, so all three views show one day. No ValueChanged is raised
        ' here.
        Value = New TimeSpan(1, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Occurs when value changed.
    ''' </summary>
    Friend Event ValueChanged(ByVal TI As TimeSpan)

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Gets or sets value.
    ''' </summary>
    ''' <value>The value.</value>
    ''' <remarks></remarks>
    Private _value As TimeSpan
    Public Property Value() As TimeSpan
        Get
            Return _value
        End Get
        Set(ByVal value As TimeSpan)
            _value = value
            ' This refreshes the views without raising ValueChanged.
            UpdateUI()
        End Set
    End Property

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Handles the BeforeDropDown event of the Combo and displays popup.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.ComponentModel.CancelEventArgs"/> instance containing the event data.</param>
    ''' <remarks></remarks>
    Private Sub DropDownHandler(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Combo.Editor.ExitEditMode(True, False)
        ' Point (0, 22) is in this control's coordinates, just under the combo, which is 21 pixels
        ' high.
        popup.Popup(Me.PointToScreen(New Point(0, 22)))
        ' This is cleared again in popup_PopupClose.
        Main.IsAnyNavUIDroppedDown = True
    End Sub

    ''' <summary>
    ''' Handles the Click event of the sub[button] items of the popup and updates UI appropriately.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    ''' <remarks></remarks>
    Private Sub BIClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This must run before GetTimeSpanFromMenu, which reads Combo.Text.
        Combo.Text = CType(sender, ButtonItem).Text
        _value = GetTimeSpanFromMenu()
        popup.ClosePopup()
        UpdateSliderUI()
        UpdateNumUI()
        If _sv = False Then
            RaiseEvent ValueChanged(_value)
        End If
    End Sub

    ''' <summary>
    ''' Handles the ValueChanged event of the Num control and updates UI appropriately.
    ''' </summary>
    ''' <param name="value">New value.</param>
    ''' <remarks></remarks>
    Private Sub Num_ValueChanged(ByVal value As TimeSpan) Handles Num.ValueChanged
        ' Skipped while a view update is running, so a value pushed into Num by UpdateNumUI does
        ' not echo back here or raise ValueChanged.
        If Not _sv Then
            _value = value
            UpdateMenuUI()
            UpdateSliderUI()
            RaiseEvent ValueChanged(_value)
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Gets the TimeSpan value from the menu.
    ''' </summary>
    ''' <returns>The TimeSpan value representation from the menu.</returns>
    ''' <remarks></remarks>
    Private Function GetTimeSpanFromMenu() As TimeSpan
        ' Each case must match a button text exactly. Any other text, such as "Custom", returns
        ' Nothing, which for TimeSpan is TimeSpan.Zero.
        Select Case Combo.Text
            Case "5 Minutes"
                Return TimeSpan.FromMinutes(5)
            Case "10 Minutes"
                Return TimeSpan.FromMinutes(10)
            Case "15 Minutes"
                Return TimeSpan.FromMinutes(15)
            Case "20 Minutes"
                Return TimeSpan.FromMinutes(20)
            Case "Half-Hour"
                Return TimeSpan.FromMinutes(30)
            Case "45 Minutes"
                Return TimeSpan.FromMinutes(45)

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
                Return TimeSpan.FromDays(14)
            Case "3 Weeks"
                Return TimeSpan.FromDays(21)
            ' A month is counted as 30 days.
            Case "1 Month"
                Return TimeSpan.FromDays(30)
            Case "2 Months"
                Return TimeSpan.FromDays(60)
            Case "3 Months"
                Return TimeSpan.FromDays(90)
            Case "4 Months"
                Return TimeSpan.FromDays(120)
            Case "Half a Year"
                ' Integer division gives 182 days.
                Return TimeSpan.FromDays(365 \ 2)
            Case "1 Year"
                Return TimeSpan.FromDays(365)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Unchecks all buttons in the popup menu.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UncheckAll()
        Combo.Text = "Custom"
        For i As Integer = 0 To popup.SubItems.Count - 1
            If TypeOf popup.SubItems(i) Is ButtonItem Then
                CType(popup.SubItems(i), ButtonItem).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Updates the UI of the menu according to the value resulting from user interacting with the custom numeric TISelector.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateMenuUI()
        _sv = True
        ' UncheckAll leaves "Custom" in the combo, and it stays there only if no case below
        ' matches.
        UncheckAll()
        ' Matching is exact on Double totals, so 5 minutes 1 second matches nothing. No value
        ' matches in more than one block: 60 minutes matches only as 1 hour, and 24 hours only as
        ' 1 day.
        Select Case _value.TotalMinutes
            Case 5 : Combo.Text = bit16.Text : bit16.Checked = True
            Case 10 : Combo.Text = bit17.Text : bit17.Checked = True
            Case 15 : Combo.Text = bit18.Text : bit18.Checked = True
            Case 20 : Combo.Text = bit19.Text : bit19.Checked = True
            Case 30 : Combo.Text = bit20.Text : bit20.Checked = True
            Case 45 : Combo.Text = bit21.Text : bit21.Checked = True
        End Select
        Select Case _value.TotalHours
            Case 1 : Combo.Text = bit1.Text : bit1.Checked = True
            Case 6 : Combo.Text = bit2.Text : bit2.Checked = True
            Case 12 : Combo.Text = bit3.Text : bit3.Checked = True
        End Select
        Select Case _value.TotalDays
            Case 1 : Combo.Text = bit4.Text : bit4.Checked = True
            Case 2 : Combo.Text = bit5.Text : bit5.Checked = True
            Case 5 : Combo.Text = bit6.Text : bit6.Checked = True
            Case 7 : Combo.Text = bit7.Text : bit7.Checked = True
            Case 14 : Combo.Text = bit8.Text : bit8.Checked = True
            Case 21 : Combo.Text = bit9.Text : bit9.Checked = True
            Case 30 : Combo.Text = bit10.Text : bit10.Checked = True
            Case 60 : Combo.Text = bit11.Text : bit11.Checked = True
            Case 90 : Combo.Text = bit12.Text : bit12.Checked = True
            Case 120 : Combo.Text = bit13.Text : bit13.Checked = True
            Case 365 \ 2 : Combo.Text = bit14.Text : bit14.Checked = True
            Case 365 : Combo.Text = bit15.Text : bit15.Checked = True
        End Select
        ' Example: 1 day 2 hours 30 minutes shows "1d 2h 30m 0s". Milliseconds are not shown.
        If Combo.Text = "Custom" Then SetComboText()
        _sv = False
    End Sub

    ''' <summary>
    ''' Sets descriptive text on the combo box representing resulting TimeSpan value. 
    ''' It is used only when "Custom" value is selected.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetComboText()
        Combo.Text = _value.Days & "d " & _value.Hours & "h " & _value.Minutes & "m " & _value.Seconds & "s"
    End Sub

    ''' <summary>
    ''' Updates the UI of the slider control according to the value resulting from user interacting with the custom numeric TISelector.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateSliderUI()
        _sv = True
        ' The slider unit follows the size: over 100 hours it counts days, over 100 minutes hours,
        ' otherwise minutes. The checks run in this order and a later match overwrites an earlier
        ' one. Example: 2 weeks (336 h) gives 14, 12 hours (720 min) gives 12, and 45 minutes
        ' gives 45.
        Slider.Value = 1 : Slider.Maximum = 100
        If _value.TotalHours > 100 Then
            Slider.Value = CInt(_value.TotalDays)
            _sliderunit = TimeSpan.FromDays(1)
            STIP.SetSuperTooltip(Slider, New SuperTooltipInfo("Days Slider", "", "Move this slider to change time interval's length.", Nothing, Nothing, eTooltipColor.Default))
        End If
        If _value.TotalHours < 101 And _value.TotalMinutes > 100 Then
            ' CInt rounds to nearest even, so 90 minutes (1.5 h) gives 2.
            Slider.Value = CInt(_value.TotalHours)
            _sliderunit = TimeSpan.FromHours(1)
            STIP.SetSuperTooltip(Slider, New SuperTooltipInfo("Hours Slider", "", "Move this slider to change time interval's length.", Nothing, Nothing, eTooltipColor.Default))
        End If
        If _value.TotalMinutes < 101 Then
            Slider.Value = CInt(_value.TotalMinutes)
            _sliderunit = TimeSpan.FromMinutes(1)
            STIP.SetSuperTooltip(Slider, New SuperTooltipInfo("Minutes Slider", "", "Move this slider to change time interval's length.", Nothing, Nothing, eTooltipColor.Default))
        End If
        _sv = False
    End Sub

    ''' <summary>
    ''' Updates the UI of the numeric TISelector according to the value resulting from user interacting with the menu.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateNumUI()
        _sv = True
        ' _sv makes Num_ValueChanged ignore any change event this assignment raises.
        Num.Value = _value
        _sv = False
    End Sub

    ''' <summary>
    ''' Updates all UI's according to the existing value. 
    ''' It is used to populate the UI on the initial load.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateUI()
        UpdateMenuUI()
        UpdateSliderUI()
        UpdateNumUI()
    End Sub

    ''' <summary>
    ''' The slider counts in the unit UpdateSliderUI chose for the value it last showed.
    ''' </summary>
    Private Sub Slider_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Slider.ValueChanged
        If _sv Then Exit Sub
        _value = TimeSpan.FromTicks(_sliderunit.Ticks * Slider.Value)
        UpdateMenuUI()
        UpdateNumUI()
        RaiseEvent ValueChanged(_value)
    End Sub

    Private Sub popup_PopupClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles popup.PopupClose
        Main.IsAnyNavUIDroppedDown = False
    End Sub

#End Region
End Class
