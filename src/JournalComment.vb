' Dialog for editing the journal comment tied to one document item's profile, cycle and start
' date. Prepare must run first: it keeps the item for later calls, builds the prompt, and fills
' the text box with the saved entry's text. When no entry exists or its text is empty, the default
' cycle text is used instead. OK saves the text and then closes the dialog, while Close only
' closes it.
Partial Friend Class JournalComment
    Private _aDI As Valmelor.Documents.Item

    Friend Sub Prepare(ByVal aDI As Valmelor.Documents.Item)
        _aDI = aDI
        Me.Label.Text = "Please enter a journal comment for " & _aDI.Profile.FullName & "'s " & _aDI.Cycle.Name & " cycle on " & Format(_aDI.StartDate, vo_DateFormatLong) & ":"
        Dim je As Valmelor.JournalEntry
        Dim jeid As Integer = MiscFunctions.GetJournalEntryID(_aDI.StartDate, _aDI.Profile.ID, _aDI.Cycle.ID)
        If jeid > -1 Then
            je = MiscFunctions.GetJournalEntry(jeid)
            If je.Text <> "" Then
                tComment.Text = je.Text
            Else
                SetDefaultComment()
            End If
        Else
            SetDefaultComment()
        End If
    End Sub

    Private Sub SetDefaultComment()
        Me.tComment.Text = Bio.Core.GetCycleText(_aDI.Cycle, _aDI.Value, -1)
    End Sub

    Private Sub Process()
        ' Each single quote is doubled before saving, so "it's" is passed on as "it''s".
        MiscFunctions.SaveJournalEntry(_aDI.StartDate, _aDI.Profile.ID, _aDI.Cycle.ID, -101, Replace(tComment.Text, "'", "''"))
    End Sub

    Private _tcleared As Boolean = False
    Private Sub tComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tComment.Click
        ' Only the first click selects the prefilled text, so that typing replaces it. Later
        ' clicks place the caret normally.
        If Not _tcleared Then
            _tComment.SelectAll()
            _tcleared = True
        End If
    End Sub

    Private Sub DoClose()
        SharedGUI.CloseTranslucentForm(Me)
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Process()
        DoClose()
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        DoClose()
    End Sub

End Class
