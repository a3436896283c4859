' Keeps activities and sun zodiac signs in memory and mirrors every property change into database
' tables through Functions.DB on the shared connection v_dbCon. Each constructor fills its fields
' first and then sets _dbbound, so only later property assignments issue UPDATE, DELETE or INSERT
' statements for the row with the object's current ID. Activities is a dictionary whose keys come
' from a private counter, not from database IDs. AddDB inserts a row, reads back the highest ID in
' the table and stores it on the activity and on each of its CycleRange objects, and RemoveDB
' deletes the rows before dropping the entry.
Namespace Bio
	Friend Class Activity
		''' <summary>
		''' Starts as an empty list, but the second constructor and the CycleRanges setter replace
		''' it with the caller's list, so the activity and the caller share one list object.
		''' </summary>
		Private _cycleranges As New List(Of CycleRange)
		Private _name As String
		Private _description As String
		Private _visible As Boolean
		Private _alertervisible As Boolean
		Private _id As Integer
		Private _folder As Integer
		''' <summary>
		''' The setters write to the database only while this is True; both constructors set it True
		''' as their last step.
		''' </summary>
		Private _dbbound As Boolean = False

		''' <summary>
		''' Builds a placeholder with one range from 0 to 100 on a custom cycle; _folder keeps 0 and
		''' _alertervisible keeps False.
		''' </summary>
		Friend Sub New()
			_dbbound = False
			_name = "Activity"
			_description = "Some action"
			' TimeSpan(28, 0, 0) takes hours, minutes and seconds, so this cycle spans 28 hours.
			_cycleranges.Add(New CycleRange(New Range(0, 100), New Cycle(New TimeSpan(28, 0, 0), "Dummy", CycleType.Custom, 0), 0))
			_id = 0
			_visible = True
			_dbbound = True
		End Sub

		''' <summary>
		''' The activity parameter becomes the description, and cycleranges is stored as given, not
		''' copied.
		''' </summary>
		Friend Sub New(ByVal name As String, ByVal activity As String, ByVal cycleranges As List(Of Bio.CycleRange), ByVal visible As Boolean, ByVal ID As Integer, ByVal folder As Integer, ByVal alertervisible As Boolean)
			_dbbound = False
			_name = name
			_description = activity
			_cycleranges = cycleranges
			_id = ID
			_visible = visible
			_alertervisible = alertervisible
			_folder = folder
			_dbbound = True
		End Sub

		Friend Property CycleRanges() As List(Of CycleRange)
			Get
				Return _cycleranges
			End Get
			Set(ByVal aValue As List(Of CycleRange))
				_cycleranges = aValue
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "DELETE FROM ActivitiesRanges WHERE [Activity]=" & ID)
					For i As Integer = 0 To aValue.Count - 1
						Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO ActivitiesRanges([Activity],[Cycle],[Min],[Max]) Values(" & ID & "," & aValue(i).Cycle.ID & "," & aValue(i).Range.LowerBound & "," & aValue(i).Range.UpperBound & ")")
						' Takes the highest ID in the whole table as the ID of the row just
						' inserted.
						_cycleranges(i).ID = Functions.DB.OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM ActivitiesRanges ORDER BY [ID] DESC").Rows(0).Item(0)
					Next
				End If
			End Set
		End Property

		Friend Property Name() As String
			Get
				Return _name
			End Get
			Set(ByVal aValue As String)
				_name = aValue
				If _dbbound Then
					' Doubling each single quote keeps the value inside the SQL string literal, so
					' O'Neil is sent as 'O''Neil'.
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Activities SET [Name]='" & Replace(aValue, "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Description() As String
			Get
				Return _description
			End Get
			Set(ByVal aValue As String)
				_description = aValue
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Activities SET [Description]='" & Replace(aValue, "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Visible() As Boolean
			Get
				Return _visible
			End Get
			Set(ByVal aValue As Boolean)
				_visible = aValue
				If _dbbound Then
					' CInt(True) is -1 in Visual Basic, so Math.Abs stores True as 1 and False as
					' 0.
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Activities SET [Visible]=" & Math.Abs(CInt(aValue)) & " WHERE [id]=" & ID)
				End If
			End Set
		End Property


		Friend Property AlerterVisible() As Boolean
			Get
				Return _alertervisible
			End Get
			Set(ByVal aValue As Boolean)
				_alertervisible = aValue
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Activities SET [AlerterVisible]=" & Math.Abs(CInt(aValue)) & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Folder() As Integer
			Get
				Return _folder
			End Get
			Set(ByVal aValue As Integer)
				_folder = aValue
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Activities SET [Folder]=" & aValue & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		''' <summary>
		''' Runs a query on every read, and Rows(0) raises an exception when no folder row has this
		''' ID.
		''' </summary>
		Friend ReadOnly Property FolderName() As String
			Get
				Return Functions.DB.OleReturnQuery(v_dbCon, "SELECT [Name] FROM ActivitiesFolders WHERE ID=" & _folder).Rows(0).Item(0)
			End Get
		End Property

		''' <summary>
		''' Changes only the in-memory value, which lets AddDB attach a generated key without
		''' another UPDATE.
		''' </summary>
		Friend Property ID() As Integer
			Get
				Return _id
			End Get
			Set(ByVal aValue As Integer)
				_id = aValue
			End Set
		End Property
	End Class

	''' <summary>
	''' Dictionary keys are in-memory counters; GetByDBID and GetKeyByDBID map a database ID back to
	''' an entry by a linear scan.
	''' </summary>
	Friend Class Activities
		Inherits Dictionary(Of Integer, Activity)

		''' <summary>
		''' AddDB raises ActivitiesChanged only while this is True; the batch removals clear it and
		''' then set it to True again, not back to its earlier value.
		''' </summary>
		Private _notify As Boolean = True
		''' <summary>
		''' Starts at -1, so the first Add uses key 0. It only ever grows: after keys 0, 1 and 2,
		''' removing 1 and adding again gives key 3.
		''' </summary>
		Private _counter As Integer = -1

		''' <summary>
		''' Returns the first key, in enumeration order, that differs from aKey. With an empty
		''' dictionary, or only aKey present, it returns 0, which may not be a key.
		''' </summary>
		Friend Function GetDefaultKeyOtherThan(ByVal aKey As Integer) As Integer
			Dim DefaultKey As Integer
			For Each i As KeyValuePair(Of Integer, Activity) In Me
				If i.Key <> aKey Then
					DefaultKey = i.Key
					Exit For
				End If
			Next
			Return DefaultKey
		End Function

		''' <summary>
		''' Returns the first value in enumeration order, or Nothing when the dictionary is empty.
		''' </summary>
		Friend ReadOnly Property DefaultActivity() As Activity
			Get
				Dim ret As Activity = Nothing
				For Each i As KeyValuePair(Of Integer, Activity) In Me
					ret = i.Value
					Exit For
				Next
				Return ret
			End Get
		End Property

		''' <summary>
		''' The last key handed out, -1 before any Add; that entry may since have been removed.
		''' </summary>
		Friend ReadOnly Property LastKey() As Integer
			Get
				Return _counter
			End Get
		End Property

		Friend Overloads Sub Add(ByVal vActivity As Activity)
			_counter += 1
			MyBase.Add(_counter, vActivity)
		End Sub

		''' <summary>
		''' The entry is added first so that _counter names it. The activity row is inserted before
		''' its ranges because each range row needs the new activity ID. Me.Item(_counter) is
		''' vActivity itself, and its ranges are reached through the getter, so the CycleRanges
		''' setter does not run here.
		''' </summary>
		Friend Sub AddDB(ByVal vActivity As Activity)
			Me.Add(vActivity)
			Dim ID As Long
			Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO Activities([Name],[Description],[Folder],[Visible],[AlerterVisible]) Values('" & Replace(vActivity.Name, "'", "''") & "','" & Replace(vActivity.Description, "'", "''") & "'," & vActivity.Folder & "," & Math.Abs(CInt(vActivity.Visible)) & "," & Math.Abs(CInt(vActivity.AlerterVisible)) & ")")
			' The highest ID in Activities is taken as the row just inserted; it is held as Long
			' and narrowed to Integer when assigned to the ID property.
			ID = Functions.DB.OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM Activities ORDER BY [ID] DESC").Rows(0).Item(0)
			Me.Item(_counter).ID = ID
			For a As Integer = 0 To vActivity.CycleRanges.Count - 1
				Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO ActivitiesRanges([Activity],[Cycle],[Min],[Max]) Values(" & ID & "," & vActivity.CycleRanges(a).Cycle.ID & "," & vActivity.CycleRanges(a).Range.LowerBound & "," & vActivity.CycleRanges(a).Range.UpperBound & ")")
				Me.Item(_counter).CycleRanges(a).ID = Functions.DB.OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM ActivitiesRanges ORDER BY [ID] DESC").Rows(0).Item(0)
			Next
			If _notify Then
				RaiseEvent ActivitiesChanged()
			End If
		End Sub

		''' <summary>
		''' A missing key shows a message box instead of throwing.
		''' </summary>
		Friend Overloads Sub Remove(ByVal key As Integer)
			If Not ContainsKey(key) Then
				MessageBox.Show("Index not valid!")
			Else
				MyBase.Remove(key)
			End If
		End Sub

		''' <summary>
		''' Item(key).ID is read for both DELETEs before Remove drops the entry. A missing key
		''' throws KeyNotFoundException on the first Item call, so Remove's message box is never
		''' reached from here.
		''' </summary>
		Friend Sub RemoveDB(ByVal key As Integer)
			Functions.DB.OleExecuteNoQuery(v_dbCon, "DELETE FROM Activities WHERE [id]=" & Item(key).ID)
			Functions.DB.OleExecuteNoQuery(v_dbCon, "DELETE FROM ActivitiesRanges WHERE [Activity]=" & Item(key).ID)
			Remove(key)
		End Sub

		''' <summary>
		''' Keys are gathered first, because removing from a Dictionary while a For Each runs over
		''' it invalidates the enumerator.
		''' </summary>
		Friend Sub RemoveByFolderDB(ByVal folder As Integer)
			_notify = False
			Dim KeysToDelete As New List(Of Integer)
			For Each i As KeyValuePair(Of Integer, Activity) In Me
				If i.Value.Folder = folder Then
					KeysToDelete.Add(i.Key)
				End If
			Next
			For a As Integer = 0 To KeysToDelete.Count - 1
				RemoveDB(KeysToDelete(a))
			Next
			_notify = True
		End Sub

		''' <summary>
		''' Exit For right after RemoveDB is needed, since the dictionary has just changed and the
		''' next step of the enumeration would throw. Only the first match is removed.
		''' </summary>
		Friend Sub RemoveByDBID(ByVal id As Long)
			_notify = False
			For Each i As KeyValuePair(Of Integer, Activity) In Me
				If i.Value.ID = id Then
					RemoveDB(i.Key)
					Exit For
				End If
			Next
			_notify = True
		End Sub

		Friend Overloads ReadOnly Property Item(ByVal key As Integer) As Activity
			Get
				Return MyBase.Item(key)
			End Get
		End Property

		Friend Event ActivitiesChanged()

		''' <summary>
		''' Shared and independent of any instance: inserts a folder, then returns the highest ID in
		''' ActivitiesFolders.
		''' </summary>
		Friend Shared Function NewFolder(ByVal aName As String) As Integer
			Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO ActivitiesFolders([Name]) VALUES('" & Replace(aName, "'", "''") & "')")
			Dim table As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM ActivitiesFolders ORDER BY [ID] DESC")
			Dim id As Integer = table.Rows(0).Item(0)
			Return id
		End Function

		''' <summary>
		''' Builds a new list on each read, in dictionary enumeration order.
		''' </summary>
		Friend ReadOnly Property GetVisible() As List(Of Activity)
			Get
				Dim ret As New List(Of Activity)
				For Each i As KeyValuePair(Of Integer, Activity) In Me
					If i.Value.Visible Then
						ret.Add(i.Value)
					End If
				Next
				Return ret
			End Get
		End Property

		''' <summary>
		''' Names starts with one slot per visible activity, and the first new name trims it through
		''' ReDim Preserve. Folders A, A, B give Names(0) = A at the first activity, a match at the
		''' second, and Names(1) = B at the third, returning {A, B}. With no visible activities, Dim
		''' Names(-1) yields an empty array. FolderName queries the database again on each read.
		''' </summary>
		Friend ReadOnly Property GetVisibleUniqueFolders() As String()
			Get
				Dim ActivitiesList As List(Of Activity) = GetVisible()
				Dim Names(ActivitiesList.Count - 1) As String
				Dim names_count As Integer = -1
				For a As Integer = 0 To ActivitiesList.Count - 1
					If Array.IndexOf(Names, ActivitiesList(a).FolderName) = -1 Then
						names_count += 1
						ReDim Preserve Names(names_count)
						Names(names_count) = ActivitiesList(a).FolderName
					End If
				Next
				Return Names
			End Get
		End Property

		''' <summary>
		''' Returns the first entry whose database ID matches, or Nothing.
		''' </summary>
		Friend Function GetByDBID(ByVal id As Long) As Activity
			For Each i As KeyValuePair(Of Integer, Activity) In Me
				If i.Value.ID = id Then
					Return i.Value
				End If
			Next
			Return Nothing
		End Function

		Friend Function GetKeyByDBID(ByVal id As Long) As Integer
			For Each i As KeyValuePair(Of Integer, Activity) In Me
				If i.Value.ID = id Then
					Return i.Key
				End If
			Next
			' With no match this returns -1, which is never a key.
			Return -1
		End Function
	End Class

	''' <summary>
	''' A plain holder that writes nothing to the database. Its ID is filled in by Activity or
	''' Activities after the range row is inserted, and the parameterless constructor leaves Range
	''' and Cycle as Nothing.
	''' </summary>
	Friend Class CycleRange
		Private _range As Bio.Range
		Private _cycle As Bio.Cycle
		Private _id As Integer

		Friend Sub New()

		End Sub

		Friend Sub New(ByVal vRange As Range, ByVal vCycle As Cycle, ByVal ID As Integer)
			_range = vRange
			_cycle = vCycle
			_id = ID
		End Sub

		Friend Property Range() As Bio.Range
			Get
				Return _range
			End Get
			Set(ByVal aValue As Bio.Range)
				_range = aValue
			End Set
		End Property

		Friend Property Cycle() As Bio.Cycle
			Get
				Return _cycle
			End Get
			Set(ByVal aValue As Bio.Cycle)
				_cycle = aValue
			End Set
		End Property

		Friend Property ID() As Integer
			Get
				Return _id
			End Get
			Set(ByVal aValue As Integer)
				_id = aValue
			End Set
		End Property
	End Class

End Namespace

Namespace Astrology

	''' <summary>
	''' The base class holds only the ID, and its setter never touches the database.
	''' </summary>
	Friend Class ZodiacSign
		Private _id As Integer
		Public Sub New()

		End Sub

		Friend Property ID() As Integer
			Get
				Return _id
			End Get
			Set(ByVal value As Integer)
				_id = value
			End Set
		End Property
	End Class

	<Serializable()> _
	Friend Class SunZodiacSign
		Inherits ZodiacSign

		Private _startmonth As Integer
		Private _startday As Integer
		Private _endmonth As Integer
		Private _endday As Integer
		Private _name As String
		Private _description As String
		Private _descriptionmale As String
		Private _descriptionfemale As String
		Private _color As Color
		Private _planet As String
		Private _likes As String()
		Private _dislikes As String()
		Private _characteristics As String()
		Private _triplicity As Bio.ZodiacTriplicity
		Private _dbbound As Boolean = False

		''' <summary>
		''' aColor arrives as a Long and is narrowed to Integer for Color.FromArgb, and aTriplicity
		''' is converted to the enum. Likes, Dislikes and Characteristics come in as comma-separated
		''' text.
		''' </summary>
		Friend Sub New(ByVal aName As String, ByVal aDescription As String, ByVal aDescriptionMale As String, ByVal aDescriptionFemale As String, ByVal aStartMonth As Integer, ByVal aStartDay As Integer, ByVal aEndMonth As Integer, ByVal aEndDay As Integer, ByVal aColor As Long, ByVal aPlanet As String, ByVal aLikes As String, ByVal aDislikes As String, ByVal aCharacteristics As String, ByVal aTriplicity As Integer, ByVal aID As Integer)
			_dbbound = False
			_name = aName
			_description = aDescription
			_descriptionmale = aDescriptionMale
			_descriptionfemale = aDescriptionFemale
			_startmonth = aStartMonth
			_startday = aStartDay
			_endmonth = aEndMonth
			_endday = aEndDay
			_color = Color.FromArgb(aColor)
			_planet = aPlanet
			' Split cuts at each comma, so "calm,loyal" becomes {"calm", "loyal"}.
			_likes = Split(aLikes, ",")
			_dislikes = Split(aDislikes, ",")
			_characteristics = Split(aCharacteristics, ",")
			_triplicity = aTriplicity
			' Set through the inherited property, whose setter writes nothing to the database.
			ID = aID
			_dbbound = True
		End Sub

		Friend Property Name() As String
			Get
				Return _name
			End Get
			Set(ByVal value As String)
				_name = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Name]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Description() As String
			Get
				Return _description
			End Get
			Set(ByVal value As String)
				_description = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Description]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property DescriptionMale() As String
			Get
				Return _descriptionmale
			End Get
			Set(ByVal value As String)
				_descriptionmale = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [DescriptionMale]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property DescriptionFemale() As String
			Get
				Return _descriptionfemale
			End Get
			Set(ByVal value As String)
				_descriptionfemale = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [DescriptionFemale]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Color() As Color
			Get
				Return _color
			End Get
			Set(ByVal value As Color)
				_color = value
				If _dbbound Then
					' ToArgb stores the color as one signed 32-bit integer, the same form that
					' FromArgb reads in the constructor.
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Color]=" & value.ToArgb & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Planet() As String
			Get
				Return _planet
			End Get
			Set(ByVal value As String)
				_planet = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Planet]='" & Replace(value, "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Likes() As String()
			Get
				Return _likes
			End Get
			Set(ByVal value As String())
				_likes = value
				If _dbbound Then
					' The array goes to ArrayToString with "," as the separator argument, the
					' character the constructor splits on, before its quotes are doubled.
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Likes]='" & Replace(Functions.Arrays.ArrayToString(value, ","), "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Dislikes() As String()
			Get
				Return _dislikes
			End Get
			Set(ByVal value As String())
				_dislikes = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Dislikes]='" & Replace(Functions.Arrays.ArrayToString(value, ","), "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Characteristics() As String()
			Get
				Return _characteristics
			End Get
			Set(ByVal value As String())
				_characteristics = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Characteristics]='" & Replace(Functions.Arrays.ArrayToString(value, ","), "'", "''") & "' WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property Triplicity() As Bio.ZodiacTriplicity
			Get
				Return _triplicity
			End Get
			Set(ByVal value As Bio.ZodiacTriplicity)
				_triplicity = value
				If _dbbound Then
					' Stores the enum's underlying number.
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [Triplicity]=" & CInt(value) & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property StartMonth() As Integer
			Get
				Return _startmonth
			End Get
			Set(ByVal value As Integer)
				_startmonth = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [StartMonth]=" & value & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property StartDay() As Integer
			Get
				Return _startday
			End Get
			Set(ByVal value As Integer)
				_startday = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [StartDay]=" & value & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property EndMonth() As Integer
			Get
				Return _endmonth
			End Get
			Set(ByVal value As Integer)
				_endmonth = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [EndMonth]=" & value & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		Friend Property EndDay() As Integer
			Get
				Return _endday
			End Get
			Set(ByVal value As Integer)
				_endday = value
				If _dbbound Then
					Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE SunZodiacSigns SET [EndDay]=" & value & " WHERE [id]=" & ID)
				End If
			End Set
		End Property

		''' <summary>
		''' Packs month and day into one number, so March 21 gives 321 and December 22 gives 1222;
		''' comparing codes orders start dates within one year.
		''' </summary>
		Friend ReadOnly Property StartCode() As Integer
			Get
				Return _startmonth * 100 + _startday
			End Get
		End Property

	End Class

End Namespace
