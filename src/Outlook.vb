''' <summary>Outlook specific export operations</summary>
Module Outlook
    '' PURPOSE: Add a document item
    Friend Sub AddDocumentItem(ByVal aDocumentItem As Documents.Item)
        ' In this edition every Outlook export only offers the paid edition.
        NotFree("Outlook export capabilities are not available in Free Edition!", "outlook")
    End Sub

    '' PURPOSE: Add a technical alert item
    Friend Sub AddAlertItem(ByVal aAlert As AlerterDataItem)
        NotFree("Outlook export capabilities are not available in Free Edition!", "outlook")
    End Sub

    ''' <summary>
    ''' Does nothing in this edition.
    ''' </summary>
    Friend Sub AddAppointment(ByVal aStartDate As DateTime, ByVal aEndDate As DateTime, ByVal aTitle As String, ByVal aDescription As String, Optional ByVal aIsAllDayEvent As Boolean = False)

    End Sub

    ' Outlook object
    Private oApp As Object

    ' MAPI NameSpace object
    Private mapiNS As Object
End Module
