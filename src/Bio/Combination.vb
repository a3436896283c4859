' Models a combination of cycles as a type plus a list of cycle numbers, and a keyed collection of
' such combinations kept in step with the Combinations and CombinationsCycles tables. While
' _dbbound is True, the Type and Cycles setters write straight to the database row named by ID, so
' ID must hold the row's ID before they are used. The collection hands out its own integer keys
' from a counter, separate from database IDs. ItemKey and GetByDBID map a database ID back to a
' key or an item by scanning every entry.
Imports Valmelor.Functions.DB

Namespace Bio

<Serializable()> _
Friend Class Combination

    'declarations
    Private _type As CombinationType
    Private _cycles As List(Of Integer)
    Private _id As Long

    'stores if values should be bound ot db
    Private _dbbound As Boolean = False
    'constructors

    Friend Sub New()
        ' _dbbound is False while the fields are set and True afterwards, so later property writes
        ' reach the database; _cycles is left as Nothing here.
        _dbbound = False
        _type = CombinationType.None
        _id = 0
        _dbbound = True
    End Sub

    Friend Sub New(ByVal vType As CombinationType, ByVal vCycles As List(Of Integer), ByVal vID As Long)
        _dbbound = False
        _type = vType
        _cycles = vCycles
        _id = vID
        _dbbound = True
    End Sub

    'properties
    Friend Property Type() As CombinationType
        Get
            Return _type
        End Get
        Set(ByVal value As CombinationType)
            _type = value
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Combinations SET [Type]=" & value & " WHERE [ID]=" & Me.ID)
        End Set
    End Property

    Friend Property Cycles() As List(Of Integer)
        Get
            Return _cycles
        End Get
        Set(ByVal value As List(Of Integer))
            _cycles = value
            ' The link rows are replaced as a whole: every row for this ID is deleted, then one
            ' row is inserted per list entry, so [3, 5] yields two rows.
            If _dbbound = True Then
                OleExecuteNoQuery(v_dbCon, "DELETE FROM CombinationsCycles WHERE [Combination]=" & Me.ID)
                For c As Integer = 0 To value.Count - 1
                    OleExecuteNoQuery(v_dbCon, "INSERT INTO CombinationsCycles([Combination],[Cycle]) VALUES(" & Me.ID & "," & value(c) & ")")
                Next
            End If
        End Set
    End Property

    Friend Property ID() As Long
        Get
            Return _id
        End Get
        Set(ByVal value As Long)
            _id = value
        End Set
    End Property
End Class

Friend Class Combinations
    Inherits Dictionary(Of Integer, Combination)
    Private _counter As Integer = -1

    Friend ReadOnly Property LastKey() As Integer
        Get
            Return _counter
        End Get
    End Property

    Friend Sub Add(ByVal vCombination As Combination)
        ' Keys start at 0 and rise by one per Add. Keys of removed items are not handed out again,
        ' and LastKey is -1 until the first Add.
        _counter += +1
        MyBase.Add(_counter, vCombination)
    End Sub

    Friend Sub AddDB(ByVal vCombination As Combination)
        Add(vCombination)
        OleExecuteNoQuery(v_dbCon, "INSERT INTO Combinations([Type]) Values(" & vCombination.Type & ")")
        ' The highest ID is taken as the row just inserted and is stored on the entry under
        ' _counter before the link rows are written with it.
        Dim aID As Long = OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM Combinations ORDER BY ID DESC").Rows(0).Item(0)
        Me.Item(_counter).ID = aID

        OleExecuteNoQuery(v_dbCon, "DELETE FROM CombinationsCycles WHERE [Combination]=" & aID)

        ' Cycles must not be Nothing here, since its Count is read.
        For c As Integer = 0 To vCombination.Cycles.Count - 1
            OleExecuteNoQuery(v_dbCon, "INSERT INTO CombinationsCycles([Combination],[Cycle]) VALUES(" & aID & "," & vCombination.Cycles(c) & ")")
        Next

        RaiseEvent CombinationsChanged()
    End Sub

    Friend Overloads Sub Remove(ByVal key As Integer)
        If Not ContainsKey(key) Then
            System.Windows.Forms.MessageBox.Show("Index not valid!")
        Else
            MyBase.Remove(key)
        End If
    End Sub

    Friend Sub RemoveDB(ByVal key As Integer)
        ' Item(key) is read before Remove checks the key, so the key must exist.
        OleExecuteNoQuery(v_dbCon, "DELETE FROM Combinations WHERE [id]=" & Me.Item(key).ID)
        OleExecuteNoQuery(v_dbCon, "DELETE FROM CombinationsCycles WHERE [Combination]=" & Me.Item(key).ID)
        Remove(key)
        RaiseEvent CombinationsChanged()
    End Sub

    Friend Overloads Default ReadOnly Property Item(ByVal key As Integer) As Combination
        Get
            Return MyBase.Item(key)
        End Get
    End Property

    Friend Overloads ReadOnly Property ItemKey(ByVal id As Integer) As Integer
        Get
            For Each c As KeyValuePair(Of Integer, Combination) In Me
                If c.Value.ID = id Then Return c.Key
            Next
            Return -1
        End Get
    End Property

    'retrieves the item having the specified dbid
    'returns nothing when resource not found with dbid
    Friend Function GetByDBID(ByVal id As Long) As Combination
        For Each c As KeyValuePair(Of Integer, Combination) In Me
            If c.Value.ID = id Then Return c.Value
        Next
    End Function
    'raises event to turn of property values notification
    Friend Event CombinationsChanged()
End Class
End Namespace
