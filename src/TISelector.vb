''' <summary>
''' Edits a TimeSpan of days, hours and minutes through three numeric controls d, h and m, and
''' raises ValueChanged when the user changes one of them. Setting Value writes each part into its
''' control while _sv is raised, so the change handlers ignore those writes and raise nothing. Each
''' handler carries an overflowed minute or hour into the next unit, commits the control's editor,
''' rebuilds _value from the controls and raises the event.
''' </summary>
Friend Class TISelector
    ''' <summary>
    ''' While True, control changes come from this class, and every handler returns at once.
    ''' </summary>
    Private _sv As Boolean 'Being setted by other code
    Private _value As TimeSpan
    Friend Event ValueChanged(ByVal value As TimeSpan)

    Private Function GetTimeSpan() As TimeSpan
        ' Seconds are always zero, so seconds in a value set through Value are dropped once any
        ' control changes.
        Return New TimeSpan(d.Value, h.Value, m.Value, 0)
    End Function

    Friend Property Value() As TimeSpan
        Get
            Return _value
        End Get
        Set(ByVal t As TimeSpan)
            _value = t
            UpdateUI()
        End Set
    End Property

    Private Sub UpdateUI()
        UpdateDUI()
        UpdateHUI()
        UpdateMUI()
    End Sub

    Private Sub UpdateDUI()
        _sv = True
        d.Value = _value.Days
        _sv = False
    End Sub

    Private Sub UpdateHUI()
        _sv = True
        h.Value = _value.Hours
        _sv = False
    End Sub

    Private Sub UpdateMUI()
        _sv = True
        m.Value = _value.Minutes
        _sv = False
    End Sub

    Private Sub m_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m.ValueChanged
        If _sv = True Then Exit Sub
        _sv = True

        ' A minute of 60 carries over, so 5h with 60m becomes 6h 0m. At 23h it rolls to the next
        ' day at 0h 0m. On the last allowed day it clamps to 23h 59m.
        If m.Value = 60 Then
            If h.Value < 23 Then
                m.Value = 0
                h.Value += 1
            ElseIf d.Value < d.MaxValue Then
                d.Value += 1
                h.Value = 0
                m.Value = 0
            Else
                h.Value = 23
                m.Value = 59
            End If
        End If

        m.Editor.ExitEditMode(True, True)
        m.EndUpdate()

        ' Cleared only after the carry writes, so those writes could not re-enter this handler.
        _sv = False

        _value = GetTimeSpan()
        RaiseEvent ValueChanged(_value)
    End Sub

    Private Sub h_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles h.ValueChanged
        If _sv = True Then Exit Sub
        _sv = True

        ' An hour of 24 rolls to 0h on the next day, or clamps to 23h when d is already at its
        ' maximum.
        If h.Value = 24 Then
            If d.Value < d.MaxValue Then
                d.Value += 1
                h.Value = 0
            Else
                h.Value = 23
            End If
        End If

        h.Editor.ExitEditMode(True, True)
        h.EndUpdate()

        _sv = False

        _value = GetTimeSpan()
        RaiseEvent ValueChanged(_value)
    End Sub

    Private Sub d_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles d.ValueChanged
        ' Days have no carry, so no control is written here and _sv is not raised.
        If _sv = True Then Exit Sub

        d.Editor.ExitEditMode(True, True)
        d.EndUpdate()
        _value = GetTimeSpan()
        RaiseEvent ValueChanged(_value)
    End Sub
End Class
