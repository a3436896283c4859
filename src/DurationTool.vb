''' <summary>
''' Keeps one duration, held in whole seconds, in step across a trackbar, a list of preset durations
''' and four highlight panels, and raises ValueChanged with it as a TimeSpan. Trackbar positions 1
''' to 47 map to seconds piecewise: hours, then days, then weeks, then 30-day months, then years.
''' Each control handler, and the Value setter, writes the seconds and then pushes them to the other
''' controls. The _SV flag stays set during those internal writes, so only a change the user makes
''' raises the event.
''' </summary>
Friend Class DurationTool
    ''' <summary>
    ''' Seconds of the current duration; the starting 2592000 is the preset at list index 9 and
    ''' trackbar position 29.
    ''' </summary>
    Private _Value As Integer = 2592000
    ''' <summary>
    ''' True while this code is itself changing Track or List, so their change handlers do not raise
    ''' ValueChanged.
    ''' </summary>
    Private _SV As Boolean = False

    Private Sub Track_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Track.Scroll
        _SV = True
        ' Clearing the selection first leaves the list empty at positions that have no preset
        ' entry.
        List.SelectedItem = Nothing
        Select Case Track.Value
            Case 1
                _Value = 3600 'Hour
                List.SelectedIndex = 0
            Case 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                ' For example, position 6 gives 6 × 3600 = 21600 seconds, the preset at list index
                ' 1.
                _Value = 3600 * Track.Value
                If Track.Value = 6 Then
                    List.SelectedIndex = 1
                ElseIf Track.Value = 12 Then
                    List.SelectedIndex = 2
                End If
            Case 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26
                ' Position 13 is 1 day (86400) and position 26 is 14 days (1209600).
                _Value = 86400 * (Track.Value - 12) 'Days
                If Track.Value = 13 Then
                    List.SelectedIndex = 3
                ElseIf Track.Value = 14 Then
                    List.SelectedIndex = 4
                ElseIf Track.Value = 17 Then
                    List.SelectedIndex = 5
                ElseIf Track.Value = 19 Then
                    List.SelectedIndex = 6
                ElseIf Track.Value = 26 Then
                    List.SelectedIndex = 7
                End If
            Case 27, 28
                ' Position 27 is 1209600 + 604800 = 1814400 (21 days) and position 28 is 2419200
                ' (28 days); only 27 has a preset.
                _Value = 1209600 + (604800 * (Track.Value - 26)) 'Weeks
                If Track.Value = 27 Then
                    List.SelectedIndex = 8
                End If
            Case 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39
                ' Months count as 30 days: position 34 gives 6 × 2592000 = 15552000 and position
                ' 37 gives 23328000.
                _Value = 2592000 * (Track.Value - 28) 'Months
                If Track.Value = 29 Then
                    List.SelectedIndex = 9
                ElseIf Track.Value = 30 Then
                    List.SelectedIndex = 10
                ElseIf Track.Value = 31 Then
                    List.SelectedIndex = 11
                ElseIf Track.Value = 32 Then
                    List.SelectedIndex = 12
                ElseIf Track.Value = 34 Then
                    List.SelectedIndex = 13
                ElseIf Track.Value = 37 Then
                    List.SelectedIndex = 14
                End If
            Case 40
                _Value = 31536000 'Year
                List.SelectedIndex = 15
            Case 41, 42, 43, 44, 45, 46
                ' The base 31104000 is 12 × 30 days, and each step adds 60 days: position 41 gives
                ' 36288000 and position 46 gives 62208000.
                _Value = 31104000 + (5184000 * (Track.Value - 40)) 'Years
            Case 47
                _Value = 63072000 'Two Years
                List.SelectedIndex = 16
        End Select
        SetImage()
        _SV = False
    End Sub

    Friend Event ValueChanged(ByVal value As System.TimeSpan)

    Friend Property Value() As System.TimeSpan
        Get
            Return New System.TimeSpan(0, 0, _Value)
        End Get
        Set(ByVal Value As System.TimeSpan)
            ' CInt rounds the fractional seconds and throws if the total exceeds the Integer
            ' range. Each helper sets _SV, so assigning Value raises no ValueChanged.
            _Value = CInt(Value.TotalSeconds)
            SetTrackBarValue()
            SetListValue()
            SetImage()
        End Set
    End Property

    ''' <summary>
    ''' Only an exact preset number of seconds selects a list row; any other value leaves the
    ''' selection untouched.
    ''' </summary>
    Private Sub SetListValue()
        _SV = True
        Select Case _Value
            Case 3600
                List.SelectedIndex = 0
            Case 21600
                List.SelectedIndex = 1
            Case 43200
                List.SelectedIndex = 2
            Case 86400
                List.SelectedIndex = 3
            Case 172800
                List.SelectedIndex = 4
            Case 432000
                List.SelectedIndex = 5
            Case 604800
                List.SelectedIndex = 6
            Case 1209600
                List.SelectedIndex = 7
            Case 1814400
                List.SelectedIndex = 8
            Case 2592000
                List.SelectedIndex = 9
            Case 5184000
                List.SelectedIndex = 10
            Case 7776000
                List.SelectedIndex = 11
            Case 10368000
                List.SelectedIndex = 12
            Case 15552000
                List.SelectedIndex = 13
            Case 23328000
                List.SelectedIndex = 14
            Case 31536000
                List.SelectedIndex = 15
            Case 63072000
                List.SelectedIndex = 16
        End Select
        _SV = False
    End Sub

    ''' <summary>
    ''' Snaps arbitrary seconds to the nearest trackbar position, mirroring the mapping in
    ''' Track_Scroll; zero or negative values land on 1.
    ''' </summary>
    Private Sub SetTrackBarValue()
        _SV = True
        If _Value <= 3600 Then 'Hour
            Track.Value = 1
        ElseIf _Value > 3600 And _Value <= 43200 Then '12 Hours
            ' 21600 / 3600 gives 6, and 5000 / 3600 ≈ 1.39 rounds to position 1.
            Track.Value = CInt(_Value / 3600)
        ElseIf _Value > 43200 And _Value <= 1209600 Then 'Two Weeks
            Track.Value = 12 + CInt(_Value / 86400)
        ElseIf _Value > 1209600 And _Value <= 2419200 Then 'one Month
            ' 1814400 gives 26 + 1 = 27, and 2419200 gives 28.
            Track.Value = 26 + CInt((_Value - 1209600) / 604800)
        ElseIf _Value > 2419200 And _Value <= 28512000 Then '11 Months
            ' 2592000 gives 28 + 1 = 29, and the upper bound 28512000 (11 × 30 days) gives 39.
            Track.Value = 28 + CInt(_Value / 2592000)
        ElseIf _Value > 28512000 And _Value <= 31536000 Then '1 Year
            Track.Value = 40
        ElseIf _Value > 31536000 And _Value <= 62208000 Then '2 Years
            ' 36288000 gives 40 + 1 = 41, and 62208000 gives 46.
            Track.Value = 40 + CInt((_Value - 31104000) / 5184000)
        Else '2 Years
            Track.Value = 47
        End If
        _SV = False
    End Sub

    Private Sub Track_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Track.ValueChanged
        ' Programmatic changes run with _SV set and are skipped here.
        If _SV Then Exit Sub
        RaiseEvent ValueChanged(Value)
    End Sub

    ''' <summary>
    ''' Clears all four panels, then highlights at most one, for 1 hour, 1 day, 1 week or 30 days,
    ''' using pb's background image.
    ''' </summary>
    Private Sub SetImage()
        p1.BackgroundImage = Nothing
        p1.BorderStyle = BorderStyle.None
        p2.BackgroundImage = Nothing
        p2.BorderStyle = BorderStyle.None
        p3.BackgroundImage = Nothing
        p3.BorderStyle = BorderStyle.None
        p4.BackgroundImage = Nothing
        p4.BorderStyle = BorderStyle.None

        Select Case _Value
            Case 3600
                p1.BackgroundImage = Me.pb.BackgroundImage
                p1.BackgroundImageLayout = ImageLayout.Stretch
                p1.BorderStyle = BorderStyle.FixedSingle
            Case 86400
                p2.BackgroundImage = Me.pb.BackgroundImage
                p2.BackgroundImageLayout = ImageLayout.Stretch
                p2.BorderStyle = BorderStyle.FixedSingle
            Case 604800
                p3.BackgroundImage = Me.pb.BackgroundImage
                p3.BackgroundImageLayout = ImageLayout.Stretch
                p3.BorderStyle = BorderStyle.FixedSingle
            Case 2592000
                p4.BackgroundImage = Me.pb.BackgroundImage
                p4.BackgroundImageLayout = ImageLayout.Stretch
                p4.BorderStyle = BorderStyle.FixedSingle
        End Select
    End Sub

    Private Sub List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List.SelectedIndexChanged
        ' Keeps the caller's flag, so a selection change triggered from Track_Scroll or
        ' SetListValue stays suppressed and the flag is restored rather than cleared.
        Dim sv As Boolean = _SV
        _SV = True
        ' An index of -1 (no selection) matches no case, so _Value and Track stay unchanged.
        Select Case List.SelectedIndex
            Case 0
                _Value = 3600
                Track.Value = 1
            Case 1
                _Value = 21600
                Track.Value = 6
            Case 2
                _Value = 43200
                Track.Value = 12
            Case 3
                _Value = 86400
                Track.Value = 13
            Case 4
                _Value = 172800
                Track.Value = 14
            Case 5
                _Value = 432000
                Track.Value = 17
            Case 6
                _Value = 604800
                Track.Value = 19
            Case 7
                _Value = 1209600
                Track.Value = 26
            Case 8
                _Value = 1814400
                Track.Value = 27
            Case 9
                _Value = 2592000
                Track.Value = 29
            Case 10
                _Value = 5184000
                Track.Value = 30
            Case 11
                _Value = 7776000
                Track.Value = 31
            Case 12
                _Value = 10368000
                Track.Value = 32
            Case 13
                _Value = 15552000
                Track.Value = 34
            Case 14
                _Value = 23328000
                Track.Value = 37
            Case 15
                _Value = 31536000
                Track.Value = 40
            Case 16
                _Value = 63072000
                Track.Value = 47
        End Select
        SetImage()
        _SV = sv
        ' The event is raised only when the selection came from the user.
        If _SV Then Exit Sub
        RaiseEvent ValueChanged(Value)
    End Sub
End Class
