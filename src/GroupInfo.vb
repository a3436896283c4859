''' <summary>
''' Holds a titled, numbered group of items with an optional image, used with the comparers below to
''' sort profile groups by title or Id and profiles by age, first name or last name. Two groups
''' count as equal whenever their Id matches, whatever their title, items or image, and the hash
''' comes from Id alone, so hashed collections treat such groups as one key. Items keeps the list
''' passed in by reference, not a copy.
''' </summary>
Class GroupInfo(Of type)
	Private _image As Image
    Private _title As String
	Private _items As List(Of type)
	Private _id As Integer

    Friend Sub New()
   
    End Sub

	Friend Sub New(aTitle As String, aID As Integer, aItems As List(Of type), aImage As Image)
		Title = aTitle
		Id = aID
		Items = aItems
		Image = aImage
	End Sub

	Friend Property Image As Image
		Get
			Return _image
		End Get
		Set(value As Image)
			_image = value
		End Set
	End Property

    Friend Property Title As String
        Get
            Return _title
        End Get
        Set(value As String)
            _title = value
        End Set
    End Property

	Friend Property Items As List(Of type)
		Get
			Return _items
		End Get
		Set(value As List(Of type))
			_items = value
		End Set
	End Property

	Friend Property Id As Integer
		Get
			Return _id
		End Get
		Set(value As Integer)
			_id = value
		End Set
	End Property

	Public Overrides Function GetHashCode() As Integer
		Return _id.GetHashCode()
	End Function

	Public Overrides Function Equals(obj As Object) As Boolean
		' A Nothing argument casts to Nothing and yields False.
		Dim gi As GroupInfo(Of type) = DirectCast(obj, GroupInfo(Of type))
		If gi Is Nothing Then
			Return False
		End If
		Return gi.Id = _id
	End Function
End Class

Class ProfileAgeComparer
	Implements IComparer(Of Bio.Profile)

	Friend Function Compare(x As Bio.Profile, y As Bio.Profile) As Integer Implements IComparer(Of Bio.Profile).Compare
		Dim ct = Now
		' Both spans are measured from one captured Now, so an earlier birth date gives a longer
		' span and sorts later, ordering profiles youngest first.
		Return (ct - x.BirthDate).CompareTo(ct - y.BirthDate)
	End Function
End Class

Class ProfileFirstNameComparer
	Implements IComparer(Of Bio.Profile)

	Friend Function Compare(x As Bio.Profile, y As Bio.Profile) As Integer Implements IComparer(Of Bio.Profile).Compare
		' String.CompareTo orders by the current culture's rules.
		Return x.FirstName.CompareTo(y.FirstName)
	End Function
End Class

Class ProfileLastNameComparer
	Implements IComparer(Of Bio.Profile)

	Friend Function Compare(x As Bio.Profile, y As Bio.Profile) As Integer Implements IComparer(Of Bio.Profile).Compare
		Return x.LastName.CompareTo(y.LastName)
	End Function
End Class

Class GroupInfoTitleComparer
	Implements IComparer(Of GroupInfo(Of Bio.Profile))

	Friend Function Compare(x As GroupInfo(Of Bio.Profile), y As GroupInfo(Of Bio.Profile)) As Integer Implements IComparer(Of GroupInfo(Of Bio.Profile)).Compare
		Return x.Title.CompareTo(y.Title)
	End Function
End Class

Class GroupInfoIDComparer
	Implements IComparer(Of GroupInfo(Of Bio.Profile))

	Friend Function Compare(x As GroupInfo(Of Bio.Profile), y As GroupInfo(Of Bio.Profile)) As Integer Implements IComparer(Of GroupInfo(Of Bio.Profile)).Compare
		' Sorts groups by ascending Id, the same key Equals and GetHashCode use.
		Return x.Id.CompareTo(y.Id)
	End Function
End Class
