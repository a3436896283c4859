' Dialog that picks a start moment from a date editor, a time editor and a time-zone selector,
' then applies it to the active document when OK is clicked. Prepare seeds both editors, the
' editor buttons fill, copy or paste them through the clipboard, and GetDate joins them on OK.
Imports Infragistics.Win.UltraWinEditors

Friend Class CustomStartDate

    Private Function GetDate() As Date
        Dim d As Date
        d = SDate.DateTime
        ' Keeps only SDate's day and then adds STime's time of day, so SDate at 17:45 with STime
        ' at 09:30 yields SDate's day at 09:30.
        d = d.Subtract(d.TimeOfDay)
        d = d.Add(STime.DateTime.TimeOfDay)
        ' Reads the joined value as wall-clock time in the selected zone, converts it to UTC, then
        ' to this machine's local time.
        Return DateTime.SpecifyKind(CType(TZ.Value, Infragistics.Win.TimeZoneInfo).ToUniversalTime(d), DateTimeKind.Utc).ToLocalTime()
    End Function

    Private Sub Process()
        fMain.SetDocStartDate(fMain.ActiveDocument, GetDate, True)
    End Sub

    Private Sub DoClose()
        CloseTranslucentForm(Me)
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Process()
        DoClose()
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        DoClose()
    End Sub

    Friend Sub Prepare(ByVal aDate As Date)
        SDate.DateTime = aDate
        STime.DateTime = aDate
    End Sub

    Private Sub STime_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles STime.EditorButtonClick
        Dim who As String
        who = e.Button.Key
        If who = "bnow" Then
            STime.DateTime = Now
        ElseIf who = "bcopy" Then
            Clipboard.SetText(Format(STime.DateTime, "HH:mm:ss"))
        ElseIf who = "bpaste" Then
            Dim d As Date
            ' Invalid clipboard text leaves the editor unchanged; a full date-time may land here,
            ' but GetDate uses only its time.
            If DateTime.TryParse(Clipboard.GetText, d) = True Then STime.DateTime = d
        End If
    End Sub

    Private Sub SDate_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles SDate.EditorButtonClick
        Dim who As String
        who = e.Button.Key
        If who = "bnow" Then
            SDate.DateTime = Now
        ElseIf who = "bcopy" Then
            Clipboard.SetText(SDate.DateTime.Date.ToString)
        ElseIf who = "bpaste" Then
            Dim d As Date
            If DateTime.TryParse(Clipboard.GetText, d) = True Then SDate.DateTime = d
        End If
    End Sub

End Class
