' Lets the user pick a time interval, kept as whole seconds in _Value, through two linked
' controls: the Track slider, whose positions 1 to 74 the code maps to seconds, and the List of 17
' preset intervals. Moving either control recomputes _Value, moves the other control to match,
' refreshes the four highlight boxes in SetImage and raises ValueChanged. Setting the Value
' property does the same syncing but raises nothing. _SV is set around each change the code makes
' to Track or List, so the handlers that fire in response skip the event; it must be cleared again
' afterwards or user changes go unreported.
Imports System.Windows.Forms

Friend Class TimeIntervalTool
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Current interval in seconds; starts at one day, 86400.
    ''' </summary>
    Dim _Value As Integer = 86400
    ''' <summary>
    ''' True while this control's own code is changing Track or List, so their change handlers do
    ''' not raise ValueChanged for that change.
    ''' </summary>
    Dim _SV As Boolean = False


    ''' <summary>
    ''' Maps the notch to seconds piecewise, with coarser steps further right: 10-minute steps up to
    ''' notch 11 (6600), half hours to 20 (21600), hours to 37 (82800), half days to 51 (648000) and
    ''' days to 74 (2592000). For example, notch 26 gives 21600 + 3600 * 6 = 43200 and selects
    ''' preset 8.
    ''' </summary>
    Private Sub Track_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Track.Scroll

        _SV = True
        ' Cleared first so a notch that matches no preset leaves nothing selected. Only notches
        ' equal to a preset reselect an entry below, and _SV keeps that reselection from raising
        ' the event.
        List.SelectedItem = Nothing
        Select Case Track.Value
            Case 1
                _Value = 600
                List.SelectedIndex = 0
            Case 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                _Value = 600 * Track.Value
                If Track.Value = 3 Then
                    List.SelectedIndex = 1
                ElseIf Track.Value = 6 Then
                    List.SelectedIndex = 2
                End If
            Case 12, 13, 14, 15, 16, 17, 18, 19, 20
                _Value = 3600 + (1800 * (Track.Value - 10))
                If Track.Value = 12 Then
                    List.SelectedIndex = 3
                ElseIf Track.Value = 14 Then
                    List.SelectedIndex = 4
                ElseIf Track.Value = 16 Then
                    List.SelectedIndex = 5
                ElseIf Track.Value = 18 Then
                    List.SelectedIndex = 6
                ElseIf Track.Value = 20 Then
                    List.SelectedIndex = 7
                End If
            Case 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37
                _Value = 21600 + (3600 * (Track.Value - 20))
                If Track.Value = 26 Then
                    List.SelectedIndex = 8
                ElseIf Track.Value = 32 Then
                    List.SelectedIndex = 9
                End If
            Case 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51
                _Value = 43200 + (43200 * (Track.Value - 37))
                If Track.Value = 38 Then
                    List.SelectedIndex = 10
                ElseIf Track.Value = 40 Then
                    List.SelectedIndex = 11
                ElseIf Track.Value = 46 Then
                    List.SelectedIndex = 12
                ElseIf Track.Value = 50 Then
                    List.SelectedIndex = 13
                End If
            Case 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63, 64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74
                ' Notch 52 starts at 691200, eight days, and notch 74 reaches 2592000, thirty
                ' days.
                _Value = 604800 + (86400 * (Track.Value - 51))
                If Track.Value = 58 Then
                    List.SelectedIndex = 14
                ElseIf Track.Value = 65 Then
                    List.SelectedIndex = 15
                ElseIf Track.Value = 74 Then
                    List.SelectedIndex = 16
                End If
        End Select
        SetImage()
        _SV = False
    End Sub

    ''' <summary>
    ''' Raised with the new interval when the user moves the slider or picks a list entry, not when
    ''' Value is set from code.
    ''' </summary>
    Friend Event ValueChanged(ByVal value As TimeSpan)
    Friend Property Value() As TimeSpan
        Set(ByVal value As TimeSpan)
            ' CInt rounds fractional seconds and throws OverflowException for spans beyond Integer
            ' range. The exact count is kept even when it falls between notches.
            _Value = CInt(value.TotalSeconds)
            ' Each helper sets _SV, so neither control's change handler raises ValueChanged here.
            SetTrackBarValue()
            SetListValue()
            SetImage()
        End Set
        Get
            ' Rebuilt from whole seconds on each read.
            Return New TimeSpan(0, 0, _Value)
        End Get
    End Property

    ''' <summary>
    ''' Selects the preset whose seconds equal _Value exactly. Any other value, such as 4000, clears
    ''' the selection.
    ''' </summary>
    Private Sub SetListValue()
        _SV = True
        Select Case _Value
            Case 600
                List.SelectedIndex = 0
            Case 1800
                List.SelectedIndex = 1
            Case 3600
                List.SelectedIndex = 2
            Case 7200
                List.SelectedIndex = 3
            Case 10800
                List.SelectedIndex = 4
            Case 14400
                List.SelectedIndex = 5
            Case 18000
                List.SelectedIndex = 6
            Case 21600
                List.SelectedIndex = 7
            Case 43200
                List.SelectedIndex = 8
            Case 64800
                List.SelectedIndex = 9
            Case 86400
                List.SelectedIndex = 10
            Case 172800
                List.SelectedIndex = 11
            Case 432000
                List.SelectedIndex = 12
            Case 604800
                List.SelectedIndex = 13
            Case 1209600
                List.SelectedIndex = 14
            Case 1814400
                List.SelectedIndex = 15
            Case 2592000
                List.SelectedIndex = 16
            Case Else
                List.SelectedItem = Nothing
        End Select
        _SV = False
    End Sub

    ''' <summary>
    ''' Inverse of the Track_Scroll mapping: each range divides by its step and adds an offset so
    ''' that range edges land on the same notches. For example, 7200 gives 8 + 7200/1800 = 12 and
    ''' 86400 gives 36 + 2 = 38. CInt rounds to the nearest notch, half to even, so 4000 gives notch
    ''' 7 (4200 when scrolled) while _Value stays 4000. Zero or negative values go to notch 1, and
    ''' anything above thirty days goes to notch 74.
    ''' </summary>
    Private Sub SetTrackBarValue()

        _SV = True
        If _Value <= 600 Then
            Track.Value = 1
        ElseIf _Value > 600 And _Value <= 6600 Then
            Track.Value = CInt(_Value / 600)
        ElseIf _Value > 6600 And _Value <= 21600 Then
            Track.Value = 8 + CInt(_Value / 1800)
        ElseIf _Value > 21600 And _Value <= 82800 Then
            Track.Value = 14 + CInt(_Value / 3600)
        ElseIf _Value > 82800 And _Value <= 604800 Then
            Track.Value = 36 + CInt(_Value / 43200)
        ElseIf _Value > 604800 And _Value <= 2592000 Then
            Track.Value = 44 + CInt(_Value / 86400)
        Else
            Track.Value = 74
        End If

        _SV = False
    End Sub

    Private Sub Track_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Track.ValueChanged
        ' Skips changes made by this control's own code, so only user changes reach the caller.
        If _SV = True Then Exit Sub

        RaiseEvent ValueChanged(Value)

    End Sub
    ''' <summary>
    ''' Clears all four boxes, then marks at most one whose interval equals _Value exactly (3600,
    ''' 86400, 604800 or 2592000) by copying pb's image into it with a border. Any other value
    ''' leaves none marked.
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
                p1.BackgroundImage = pb.BackgroundImage
                p1.BackgroundImageLayout = ImageLayout.Stretch
                p1.BorderStyle = BorderStyle.FixedSingle
            Case 86400
                p2.BackgroundImage = pb.BackgroundImage
                p2.BackgroundImageLayout = ImageLayout.Stretch
                p2.BorderStyle = BorderStyle.FixedSingle
            Case 604800
                p3.BackgroundImage = pb.BackgroundImage
                p3.BackgroundImageLayout = ImageLayout.Stretch
                p3.BorderStyle = BorderStyle.FixedSingle
            Case 2592000
                p4.BackgroundImage = pb.BackgroundImage
                p4.BackgroundImageLayout = ImageLayout.Stretch
                p4.BorderStyle = BorderStyle.FixedSingle
        End Select
    End Sub
    Private Sub List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List.SelectedIndexChanged
        ' Keeps the caller's flag. When Track_Scroll or SetListValue changed the selection, _SV is
        ' already true and must stay true until that caller finishes, and no event is raised here.
        Dim TmpSV As Boolean = _SV
        _SV = True
        ' Index -1, from a cleared selection, matches no case and leaves _Value and the slider
        ' unchanged.
        Select Case List.SelectedIndex
            Case 0
                _Value = 600
                Track.Value = 1
            Case 1
                _Value = 1800
                Track.Value = 3
            Case 2
                _Value = 3600
                Track.Value = 6
            Case 3
                _Value = 7200
                Track.Value = 12
            Case 4
                _Value = 10800
                Track.Value = 14
            Case 5
                _Value = 14400
                Track.Value = 16
            Case 6
                _Value = 18000
                Track.Value = 18
            Case 7
                _Value = 21600
                Track.Value = 20
            Case 8
                _Value = 43200
                Track.Value = 26
            Case 9
                _Value = 64800
                Track.Value = 32
            Case 10
                _Value = 86400
                Track.Value = 38
            Case 11
                _Value = 172800
                Track.Value = 40
            Case 12
                _Value = 432000
                Track.Value = 46
            Case 13
                _Value = 604800
                Track.Value = 50
            Case 14
                _Value = 1209600
                Track.Value = 58
            Case 15
                _Value = 1814400
                Track.Value = 65
            Case 16
                _Value = 2592000
                Track.Value = 74
        End Select
        SetImage()
        _SV = TmpSV
        If _SV Then Exit Sub
        ' Reached only for a selection the user made, after the slider and highlight already
        ' match.
        RaiseEvent ValueChanged(Value)
    End Sub


End Class
