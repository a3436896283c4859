' Keeps moon phase records in memory and mirrors edits to the MoonPhases database table. A
' MoonPhase built through its constructor is bound to the table, so changing Name, Description or
' DescriptionEx issues an UPDATE for the row with its ID. MoonPhases is the list of these records.
' Add and Remove change only memory, while AddDB and RemoveDB also insert or delete the row and
' raise MoonPhasesChanged unless notification has been switched off.
Namespace Bio

Class MoonPhase

    Private _name As String
    Private _description As String
    Private _descriptionex As String
    Private _id As Integer
    Private _dbbound As Boolean = False

    Friend Sub New(ByVal aName As String, ByVal aDescription As String, ByVal aDescriptionEx As String, ByVal aID As Integer)
        ' _dbbound stays False while the constructor assigns the fields and becomes True at its
        ' end. So only later property changes reach the database.
        _dbbound = False
        _name = aName
        _description = aDescription
        _descriptionex = aDescriptionEx
        _id = aID
        _dbbound = True
    End Sub

    Friend Property ID As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Friend Property Name As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            If _dbbound Then
                ' Single quotes are doubled so that a value containing an apostrophe stays inside
                ' the SQL string literal. The ID setter writes nothing, and each UPDATE targets
                ' whatever ID holds at that moment.
                Functions.DB.OleExecuteNoQuery(v_dbcon, "UPDATE MoonPhases SET [Name]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
            End If
        End Set
    End Property

    Friend Property Description As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
            If _dbbound Then
                Functions.DB.OleExecuteNoQuery(v_dbcon, "UPDATE MoonPhases SET [Description]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
            End If
        End Set
    End Property

    Friend Property DescriptionEx As String
        Get
            Return _descriptionex
        End Get
        Set(ByVal value As String)
            _descriptionex = value
            If _dbbound Then
                Functions.DB.OleExecuteNoQuery(v_dbcon, "UPDATE MoonPhases SET [DescriptionEx]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
            End If
        End Set
    End Property

End Class

Class MoonPhases
    Inherits CollectionBase

    ''' <summary>
    ''' RemoveByIDDB clears this flag so that its call into RemoveDB raises no MoonPhasesChanged
    ''' event.
    ''' </summary>
    Private _notify As Boolean = True

    Friend Sub Add(ByVal vMoonPhase As MoonPhase)
        MyBase.List.Add(vMoonPhase)
    End Sub

    Friend Sub AddDB(ByVal vMoonPhase As MoonPhase)
        Add(vMoonPhase)
        Functions.DB.OleExecuteNoQuery(v_dbcon, "INSERT INTO MoonPhases([Name],[Description],[DescriptionEx]) Values('" & Replace(vMoonPhase.Name, "'", "''") & "','" & Replace(vMoonPhase.Description, "'", "''") & "','" & Replace(vMoonPhase.DescriptionEx, "'", "''") & "')")
        ' Reads the new row's ID back as the highest ID in the table and copies it onto the phase
        ' just added at the end of the list. This depends on the insert above being the most
        ' recent one.
        Dim id As Long = Functions.DB.OleReturnQuery(v_dbcon, "SELECT TOP 1 [ID] FROM MoonPhases ORDER BY [ID] DESC").Rows(0)(0)
        Item(Me.Count - 1).ID = id
        If _notify Then RaiseEvent MoonPhasesChanged()
    End Sub

    Friend Sub Remove(ByVal index As Integer)
        ' An out-of-range index shows a message and leaves the list unchanged instead of throwing.
        If index > Me.Count - 1 Or index < 0 Then
            MessageBox.Show("Index not valid!")
            Exit Sub
        End If
        Me.List.RemoveAt(index)
    End Sub

    Friend Sub RemoveDB(ByVal index As Integer)
        ' Deletes the row by the phase's ID before removing the entry from the list.
        Functions.DB.OleExecuteNoQuery(v_dbcon, "DELETE FROM MoonPhases WHERE [id]=" & Item(index).ID)
        Remove(index)
        If _notify Then RaiseEvent MoonPhasesChanged()
    End Sub

    Default Friend ReadOnly Property Item(ByVal index As Integer) As MoonPhase
        Get
            Return CType(Me.List(index), MoonPhase)
        End Get
    End Property

    Friend Event MoonPhasesChanged()

    ''' <summary>
    ''' Returns Nothing when no phase has this ID, because the function ends without a Return.
    ''' </summary>
    Friend Function GetByDBID(ByVal id As Long) As MoonPhase
        For i As Integer = 0 To Me.Count - 1
            If Item(i).ID = id Then
                Return Item(i)
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns -1 when no phase has this ID, which is never an index.
    ''' </summary>
    Friend Function GetIndexByDBID(ByVal id As Long) As Integer
        For i As Integer = 0 To Me.Count - 1
            If Item(i).ID = id Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Removes only the first phase with this ID. Notification is off around the call, so no
    ''' MoonPhasesChanged event is raised on this path.
    ''' </summary>
    Friend Sub RemoveByIDDB(ByVal id As Long)
        _notify = False
        For i As Integer = 0 To Me.Count - 1
            If Item(i).ID = id Then
                RemoveDB(i)
                Exit For
            End If
        Next
        _notify = True
    End Sub

End Class

End Namespace
