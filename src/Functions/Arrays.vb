' Generic helpers that find the largest or smallest element of an array together with its index,
' and that join strings with a separator. Max and Min sort a copy, take its last or first element,
' then search an unsorted copy for the first occurrence of that value.
Namespace Functions
Module Arrays
	Friend Function Max(Of ItemType)(ByVal vArray() As ItemType) As IndexValuePair(Of ItemType)
		Dim count As Integer
		Dim max_array_clone() As ItemType
		Dim cloned_array() As ItemType = CType(vArray.Clone, ItemType())
		max_array_clone = CType(vArray.Clone, ItemType())
		Array.Sort(max_array_clone)
		' The Index is the value's first occurrence, so {3,7,7} gives Index 1 and Value 7. An
		' empty array throws, because UBound is -1.
		count = Array.IndexOf(cloned_array, max_array_clone(UBound(max_array_clone)))

		Dim result As New IndexValuePair(Of ItemType)
		result.Index = count
		result.Value = max_array_clone(UBound(max_array_clone))
		Return result
	End Function

	Friend Function Min(Of ItemType)(ByVal vArray() As ItemType) As IndexValuePair(Of ItemType)
		Dim count As Integer
		Dim max_array_clone() As ItemType
		Dim cloned_array() As ItemType = CType(vArray.Clone, ItemType())
		max_array_clone = CType(vArray.Clone, ItemType())
		Array.Sort(max_array_clone)
		count = Array.IndexOf(cloned_array, max_array_clone(0))

		Dim result As New IndexValuePair(Of ItemType)
		result.Index = count
		result.Value = max_array_clone(0)
		Return result
	End Function

	Friend Function ArrayToString(ByVal aArray() As String, ByVal aSeparator As String) As String
		Dim i As Integer
		Dim HighBoundary As Integer = UBound(aArray)
		Dim Result As String
		For i = 0 To HighBoundary
			' Result starts as Nothing, and &= treats Nothing as empty. For example {"a","b"}
			' joined with "," gives "a,b", while an empty array returns Nothing.
			Result &= aArray(i)
			If i < HighBoundary Then Result &= aSeparator
		Next i
		Return Result
	End Function
End Module
End Namespace
