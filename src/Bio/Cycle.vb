' Describes a cycle with a period, name, type, colour, text fields and a Combination, and a keyed
' collection of cycles backed by the Cycles table. Once _dbbound is True, most setters write the
' changed column to the row named by ID; Period and ID change only the object. The collection keys
' entries with its own counter, separate from database IDs. AddDB inserts a row and then reads the
' highest ID back onto the new entry. DBItem and ItemKey map a database ID to an item or key by
' scanning every entry.
Imports Valmelor.Functions.DB

Namespace Bio
<Serializable()> _
Friend Class Cycle


    'declarations
    Private _period As TimeSpan
    Private _name As String
    Private _type As CycleType
    Private _id As Integer
    Private _combination As Combination
    Private _description As String
    Private _color As Color
    Private _alertervisible As Boolean
    ''' <summary>
    ''' _areas and _activities are free text, stored as-is in the Areas and Activities columns.
    ''' </summary>
    Private _areas, _activities As String

    'stores if changes must be written to db
    Private _dbbound As Boolean = False

    'constructors
    Friend Sub New()
    End Sub

    Friend Sub New(ByVal vPeriod As TimeSpan, ByVal vName As String, ByVal vType As CycleType, ByVal vid As Integer)
        ' The fields are assigned directly, so nothing is written during construction. The new
        ' Combination has type None and ID 0.
        _dbbound = False
        _period = vPeriod
        _name = vName
        _type = vType
        _id = vid
        _combination = New Combination
        _description = "No description."
        _color = Color.Blue
        _dbbound = True
    End Sub

    Friend Sub New(ByVal vPeriod As TimeSpan, ByVal vName As String, ByVal vType As CycleType, ByVal vid As Integer, ByVal vCombination As Combination, ByVal vDesc As String, ByVal vColor As Color, ByVal vAlerterVisible As Boolean, ByVal vAreas As String, ByVal vActivities As String)
        _dbbound = False
        _period = vPeriod
        _name = vName
        _type = vType
        _id = vid
        _combination = vCombination
        ' A combination whose type is not None turns the cycle into a Combination cycle unless it
        ' is Secondary or Expanded; for example, a Secondary cycle given such a combination keeps
        ' Secondary.
        If _combination.Type <> CombinationType.None AndAlso Not _type = CycleType.Secondary AndAlso Not _type = CycleType.Expanded Then _type = CycleType.Combination
        _description = vDesc
        _color = vColor
        _alertervisible = vAlerterVisible
        _areas = vAreas
        _activities = vActivities
        _dbbound = True
    End Sub

    'properties
    Friend Property Period() As TimeSpan
        Get
            Return _period
        End Get
        Set(ByVal value As TimeSpan)
            _period = value
        End Set
    End Property

    Friend Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            ' Single quotes are doubled so the text stays one SQL literal, e.g. it's is sent as
            ' it''s.
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Cycles SET [Name]='" & Replace(value, "'", "''") & "' WHERE [ID]=" & Me.ID)
        End Set
    End Property

    Friend Property Areas() As String
        Get
            Return _areas
        End Get
        Set(ByVal value As String)
            _areas = value
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Cycles SET [Areas]='" & Replace(value, "'", "''") & "' WHERE [ID]=" & Me.ID)
        End Set
    End Property

    Friend Property Activities() As String
        Get
            Return _activities
        End Get
        Set(ByVal value As String)
            _activities = value
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Cycles SET [Activities]='" & Replace(value, "'", "''") & "' WHERE [ID]=" & Me.ID)
        End Set
    End Property

    Friend Property Type() As CycleType
        Get
            Return _type
        End Get
        Set(ByVal value As CycleType)
            _type = value
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Cycles SET [Type]=" & value & " WHERE [ID]=" & Me.ID)
        End Set
    End Property

    Friend Property ID() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Friend Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Cycles SET [Description]='" & Replace(value, "'", "''") & "' WHERE [ID]=" & Me.ID)
        End Set
    End Property

    Friend Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Cycles SET [Color]=" & value.ToArgb & " WHERE [ID]=" & Me.ID)
        End Set
    End Property

    Friend Property AlerterVisible() As Boolean
        Get
            Return _alertervisible
        End Get
        Set(ByVal value As Boolean)
            _alertervisible = value
            ' CInt(True) is -1 in VB, so Math.Abs stores 1 for True and 0 for False.
            If _dbbound = True Then OleExecuteNoQuery(v_dbCon, "UPDATE Cycles SET [AlerterVisible]=" & Math.Abs(CInt(value)) & " WHERE [id]=" & Me.ID)
        End Set
    End Property

    Friend Property Combination() As Combination
        Get
            Return _combination
        End Get
        Set(ByVal value As Combination)
            _combination = value
            ' Here only Secondary keeps its type, whereas the constructor also keeps Expanded. The
            ' change to _type is made in memory only; no Type column update is sent.
            If _combination.Type <> CombinationType.None Then
                If _type <> CycleType.Secondary Then
                    _type = CycleType.Combination
                End If
                If _dbbound = True Then
                    ' The column holds the combination's database ID; with type None it is set to
                    ' 0 instead.
                    OleExecuteNoQuery(v_dbCon, _
                                            "UPDATE Cycles SET [Combination]=" & value.ID & " WHERE [ID]=" & Me.ID)
                End If
            Else
                If _dbbound = True Then
                    OleExecuteNoQuery(v_dbCon, _
                                            "UPDATE Cycles SET [Combination]=" & 0 & " WHERE [ID]=" & Me.ID)
                End If
            End If
        End Set
    End Property
End Class

Friend Class Cycles
    Inherits Dictionary(Of Integer, Cycle)
    Private _counter As Integer = -1
    'retrieves the first available key except for aKey
    Friend Function GetDefaultKeyOtherThan(ByVal aKey As Integer) As Integer
        ' Returns the first key, in enumeration order, that differs from aKey. If there is none,
        ' the function ends without Return and yields 0.
        For Each c As KeyValuePair(Of Integer, Cycle) In Me
            If c.Key <> aKey Then Return c.Key
        Next
    End Function

    Friend ReadOnly Property LastKey() As Integer
        Get
            Return _counter
        End Get
    End Property

    Friend Sub Add(ByVal vCycle As Cycle)
        ' Keys start at 0, rise by one per Add and are not reused after removals; LastKey is -1
        ' before any Add.
        _counter += +1
        MyBase.Add(_counter, vCycle)
    End Sub

    Friend Sub AddDB(ByVal vCycle As Cycle)
        Add(vCycle)
        Dim aID As Long
        ' Period is stored in seconds, e.g. a 23-day TimeSpan is written as 1987200;
        ' AlerterVisible becomes 1 or 0 and Color its ARGB integer.
        OleExecuteNoQuery(v_dbCon, "INSERT INTO Cycles([Name],[Type],[Period],[Combination],[Description],[AlerterVisible],[Areas],[Activities],[Color]) Values('" & Replace(vCycle.Name, "'", "''") & "','" & vCycle.Type & "'," & vCycle.Period.TotalSeconds & "," & vCycle.Combination.ID & ",'" & Replace(vCycle.Description, "'", "''") & "'," & Math.Abs(CInt(vCycle.AlerterVisible)) & ",'" & Replace(vCycle.Areas, "'", "''") & "','" & Replace(vCycle.Activities, "'", "''") & "'," & vCycle.Color.ToArgb & ")")
        ' The highest ID is taken as the row just inserted and is copied onto the entry under
        ' _counter.
        aID = OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM Cycles ORDER BY [ID] DESC").Rows(0).Item(0)
        Me.Item(_counter).ID = aID
    End Sub

    Friend Overloads Sub Remove(ByVal key As Integer)
        If Not Me.ContainsKey(key) Then
            System.Windows.Forms.MessageBox.Show("Key not valid!")
        Else
            MyBase.Remove(key)
        End If
    End Sub

    Friend Sub RemoveDB(ByVal key As Integer)
        ' Item(key) is read before Remove checks the key, so the key must exist.
        OleExecuteNoQuery(v_dbCon, "DELETE FROM Cycles WHERE [id]=" & Me.Item(key).ID)
        Remove(key)
    End Sub

    Friend Overloads Default ReadOnly Property Item(ByVal key As Integer) As Cycle
        Get
            Return MyBase.Item(key)
        End Get
    End Property

    Friend Overloads ReadOnly Property DBItem(ByVal id As Integer) As Cycle
        Get
            For Each c As KeyValuePair(Of Integer, Cycle) In Me
                ' Returns Nothing when no entry carries that database ID.
                If c.Value.ID = id Then Return c.Value
            Next
        End Get
    End Property

    Friend Overloads ReadOnly Property ItemKey(ByVal id As Integer) As Integer
        Get
            For Each c As KeyValuePair(Of Integer, Cycle) In Me
                ' -1 means no entry has that ID; keys start at 0, so it cannot clash with a real
                ' key.
                If c.Value.ID = id Then Return c.Key
            Next
            Return -1
        End Get
    End Property

    'raises event to turn of property values notification
    Friend Event CyclesChanged()
End Class
End Namespace
