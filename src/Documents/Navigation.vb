' Keeps a back/forward history of NavigationItem entries with a current position. The constructor
' seeds entry 0. AddToHistory discards everything ahead of the position before appending, and the
' Navigate methods move the position. Unless Silent is set, each change raises PositionChanged or
' NavigationHistoryItemAdded, and listeners can then read CurrentNavigationItem.
Imports Valmelor.Bio
Namespace Documents
<Serializable()> _
Friend Class Navigation

#Region " Initialization "

    Friend Sub New(ByVal aStartNavItem As NavigationItem)
        _history.Clear()
        Dim newnavitem As NavigationItem
        ' Builds a fresh DateRange from the start and end ticks so the stored entry does not hold
        ' the caller's DateRange instance, and AddToHistory does the same.
        Dim newdatarange As New DateRange(New Date(aStartNavItem.DateRange.StartDate.Ticks), _
                                          New Date(aStartNavItem.DateRange.EndDate.Ticks))
        newnavitem = New NavigationItem(newdatarange, aStartNavItem.TimeInterval, _
                                        aStartNavItem.DocumentType, aStartNavItem.NavigationAction)
        _history.Add(newnavitem)
        _position = 0
    End Sub
#End Region
#Region " Properties "

    Friend Property History() As Generic.List(Of NavigationItem)
        Get
            Return _history
        End Get
        Set(ByVal Value As Generic.List(Of NavigationItem))
            _history = Value
        End Set
    End Property
    Private _history As New Generic.List(Of NavigationItem)

    Friend Property Position() As Integer
        Get
            Return _position
        End Get
        Set(ByVal Value As Integer)
            _position = Value
            If Not _silent Then
                RaiseEvent PositionChanged()
            End If
        End Set
    End Property
    Private _position As Integer = 0

    Friend Property Silent() As Boolean
        Get
            Return _silent
        End Get
        Set(ByVal value As Boolean)
            _silent = value
        End Set
    End Property
    Private _silent As Boolean = False

    Friend ReadOnly Property CurrentNavigationItem() As NavigationItem
        Get
            ' Position must lie between 0 and History.Count - 1, because the list is indexed
            ' directly and neither the Position setter nor NavigateToPosition checks the range.
            Return _history(_position)
        End Get
    End Property

#End Region
#Region " Methods "

    Friend Sub AddToHistory(ByVal aDateRange As DateRange, ByVal aTimeInterval As TimeSpan, _
                            ByVal aDocType As DocType, ByVal aNavAction As NavigationAction)
        Dim newnavitem As NavigationItem
        Dim newdatarange As New DateRange(New Date(aDateRange.StartDate.Ticks), _
                                          New Date(aDateRange.EndDate.Ticks))
        newnavitem = New NavigationItem(newdatarange, aTimeInterval, aDocType, aNavAction)
        ' Each pass removes the element just after the current position, which drops every forward
        ' entry; with 5 entries at position 1 the loop runs for i = 2 to 4 and leaves entries 0
        ' and 1.
        For i As Integer = _position + 1 To _history.Count - 1
            _history.RemoveAt(_position + 1)
        Next
        newnavitem.TimeCreated = Now
        _history.Add(newnavitem)
        ' Trimming removes index 1 rather than 0, so the starting entry survives and the oldest
        ' later entry goes; with a depth of 3 and 4 entries, entry 1 is dropped. A depth of 0 or
        ' less keeps every entry, and only one entry is removed per call.
        If My.Settings.NavigationHistoryDepth > 0 AndAlso _history.Count > My.Settings.NavigationHistoryDepth Then
            _history.RemoveAt(1)
        End If
        _position = _history.Count - 1
        If Not _silent Then
            RaiseEvent NavigationHistoryItemAdded()
        End If
    End Sub

    Friend Sub NavigateFirst()
        _position = 0
        If Not _silent Then
            RaiseEvent PositionChanged()
        End If
    End Sub

    Friend Sub NavigateLast()
        _position = _history.Count - 1
        If Not _silent Then
            RaiseEvent PositionChanged()
        End If
    End Sub

    Friend Sub NavigateForwards(Optional ByVal aSteps As Integer = 1)
        If _position < _history.Count - 1 Then
            Dim steps As Integer
            steps = CInt(GetSmallerValue(aSteps, _history.Count - 1 - _position))
            _position += steps
            If Not _silent Then
                RaiseEvent PositionChanged()
            End If
        End If
    End Sub

    Friend Sub NavigateBackwards(Optional ByVal aSteps As Integer = 1)
        If _position > 0 Then
            Dim steps As Integer
            steps = CInt(GetSmallerValue(aSteps, _position))
            _position -= steps
            If Not _silent Then
                RaiseEvent PositionChanged()
            End If
        End If
    End Sub

    Friend Sub NavigateToPosition(ByVal aPos As Integer)
        _position = aPos
        If Not _silent Then
            RaiseEvent PositionChanged()
        End If
    End Sub

#End Region
#Region " Events "

    Friend Event PositionChanged()
    Friend Event NavigationHistoryItemAdded()

#End Region

End Class
End Namespace
