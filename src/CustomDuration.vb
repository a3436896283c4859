''' <summary>
''' Dialog for choosing either a duration or an end date. The caller sets Duration and EndDate,
''' calls Prepare to load them into the controls, and after OK reads CustomDurationChangeType to
''' learn which of the two values Process updated.
''' </summary>
Friend Class CustomDuration
    Inherits ContainerForm
    Private _CustomDurationChangeType As CustomDurationChangeType
    Friend Property EndDate() As Date
    Friend Property Duration() As TimeSpan
    Friend ReadOnly Property CustomDurationChangeType() As CustomDurationChangeType
        Get
            Return _CustomDurationChangeType
        End Get
    End Property
    Private Sub Process()
        If cb1.Checked Then
            _CustomDurationChangeType = CustomDurationChangeType.Duration
            ' TimeSpan normalizes the fields, so 0 days, 0 hours, 90 minutes and 0 seconds gives
            ' 1:30:00.
            _Duration = New TimeSpan(CInt(nDays.Value), CInt(nHours.Value), CInt(nMinutes.Value), CInt(nSeconds.Value))
        Else
            _CustomDurationChangeType = CustomDurationChangeType.EndDate
            _EndDate = UDEEndDate.Value
        End If
    End Sub
    Private Sub DoClose()
        SharedGUI.CloseTranslucentForm(Me)
    End Sub

    Friend Sub Prepare()
        ' Only whole components are shown, so milliseconds in Duration are lost on the next OK.
        nDays.Value = _Duration.Days
        nHours.Value = _Duration.Hours
        nMinutes.Value = _Duration.Minutes
        nSeconds.Value = _Duration.Seconds
        UDEEndDate.Value = _EndDate
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Process()
        ' Set before closing so the caller sees OK, whereas bClose leaves the result unset.
        DialogResult = DialogResult.OK
        DoClose()
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        DoClose()
    End Sub

    Private Sub cb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb2.CheckedChanged, cb1.CheckedChanged
        p1.Enabled = cb1.Checked
        p2.Enabled = cb2.Checked
    End Sub
End Class
