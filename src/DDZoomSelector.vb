' Lets the user pick a navigation zoom level as a percentage and converts it to and from a
' TimeSpan duration, where 100% equals the NavigationZoomDefaultDuration setting in seconds. The
' editor ute holds the percentage, and a popup menu of preset buttons writes into it. Setting
' Value converts the duration to a percentage under the _sv guard, so no event is raised. A change
' made by the user in ute converts back to a duration, updates the checked preset and raises
' ValueChanged.
Imports Infragistics.Win.UltraWinEditors
Friend Class DDZoomSelector
    Friend Event ValueChanged As ValueChangedEventHandler

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler CType(ute.ButtonsRight(0), EditorButton).Click, AddressOf DropDownHandler

        ' Wires every ButtonItem in the popup to one handler, which reads the chosen percentage
        ' from the button text.
        For i As Integer = 0 To popup.SubItems.Count - 1
            If TypeOf (popup.SubItems(i)) Is DevComponents.DotNetBar.ButtonItem Then
                AddHandler CType(popup.SubItems(i), DevComponents.DotNetBar.ButtonItem).Click, AddressOf BIClickHandler
            End If
        Next

        ' Starts at 30 days; this goes through UpdateUI, so ValueChanged is not raised here.
        Me.Value = New TimeSpan(30, 0, 0, 0)
    End Sub

    Private Function GetValue(ByVal s As String) As Double
        ' Any text not listed falls through to the Double default of 0, the same as "Custom".
        Select Case s
            Case "Custom" : Return 0
            Case "100%" : Return 100
            Case "150%" : Return 150
            Case "200%" : Return 200
            Case "250%" : Return 250
            Case "300%" : Return 300
            Case "400%" : Return 400
            Case "500%" : Return 500
            Case "90%" : Return 90
            Case "80%" : Return 80
            Case "75%" : Return 75
            Case "60%" : Return 60
            Case "50%" : Return 50
            Case "25%" : Return 25
        End Select
    End Function

    Private Sub BIClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bi As DevComponents.DotNetBar.ButtonItem = CType(sender, DevComponents.DotNetBar.ButtonItem)
        Dim txt As String = bi.Text
        ' Closes the popup before the new value is applied.
        popup.ClosePopup()
        ute.Value = GetValue(txt)
    End Sub

    Private Sub DropDownHandler(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)
        ' Opens the preset list 22 pixels below the control's top-left corner, in screen
        ' coordinates.
        popup.Popup(Me.PointToScreen(New Point(0, 22)))
        ' Stays True until popup_PopupClose resets it.
        Main.IsAnyNavUIDroppedDown = True
    End Sub

    Friend ReadOnly Property Coef() As Double
        Get
            ' Returns the percentage as a factor: 150 gives 1.5.
            Return ute.Value / 100
        End Get
    End Property

    Private _value As TimeSpan
    Public Property Value() As TimeSpan
        Get
            Return _value
        End Get
        Set(ByVal value As TimeSpan)
            _value = value
            UpdateUI()
        End Set
    End Property

    ''' <summary>
    ''' True only while UpdateUI writes ute, so ute_ValueChanged neither recomputes _value from the
    ''' rounded percentage nor raises ValueChanged.
    ''' </summary>
    Private _sv As Boolean = False
    Private Sub UpdateUI()
        _sv = True
        ' Percentage = default seconds / value seconds × 100, truncated and kept at least 1. With
        ' a default of 86400 seconds and a Value of 3 days (259200 s), this gives 33.3, which
        ' becomes 33.
        ute.Value = Math.Max(1, Int((My.Settings.NavigationZoomDefaultDuration / CInt(_value.TotalSeconds)) * 100))
        UpdateButtons()
        _sv = False
    End Sub

    Private Sub UpdateButtons()
        ' Any value that matches no preset checks b0.
        Dim intVal As Integer = CInt(ute.Value)
        If intVal = 100 Then
            b100.Checked = True
        ElseIf intVal = 150 Then
            b150.Checked = True
        ElseIf intVal = 200 Then
            b200.Checked = True
        ElseIf intVal = 250 Then
            b250.Checked = True
        ElseIf intVal = 300 Then
            b300.Checked = True
        ElseIf intVal = 400 Then
            b400.Checked = True
        ElseIf intVal = 500 Then
            b500.Checked = True
        ElseIf intVal = 90 Then
            b90.Checked = True
        ElseIf intVal = 80 Then
            b80.Checked = True
        ElseIf intVal = 75 Then
            b75.Checked = True
        ElseIf intVal = 60 Then
            b60.Checked = True
        ElseIf intVal = 50 Then
            b50.Checked = True
        ElseIf intVal = 25 Then
            b25.Checked = True
        Else
            b0.Checked = True
        End If
    End Sub

    Private Sub ute_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ute.MouseEnter
        ' Splits the 100% duration into days, hours, minutes and seconds for the tooltip text.
        Dim ts As TimeSpan = TimeSpan.FromSeconds(My.Settings.NavigationZoomDefaultDuration)
        STIP.SetSuperTooltip(sender, New DevComponents.DotNetBar.SuperTooltipInfo("Zoom", "", "Click and type or use up and down arrows to specify exact zoom level, or click on big down arrow on the far right to see a list of predefined zoom levels." & vbCrLf & vbCrLf & "Current default zoom level (100%) is set to: " & ts.Days & " days " & ts.Hours & " hours " & ts.Minutes & " minutes " & ts.Seconds & " seconds. You can change this in Options.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray))
    End Sub

    Private Sub ute_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ute.ValueChanged
        If _sv = False Then
            ' Inverse of UpdateUI: at 200% with a default of 86400 seconds, this gives 43200
            ' seconds, or 12 hours.
            _value = New TimeSpan(0, 0, 0, My.Settings.NavigationZoomDefaultDuration * (100 / ute.Value))
            UpdateButtons()
            RaiseEvent ValueChanged(_value)
        End If
    End Sub

    Friend Delegate Sub ValueChangedEventHandler(ByVal aValue As TimeSpan)

    Private Sub popup_PopupClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles popup.PopupClose
        Main.IsAnyNavUIDroppedDown = False
    End Sub
End Class
