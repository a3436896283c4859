Imports Valmelor.Functions.DB
Imports Valmelor.Functions.Arrays

Namespace Astrology
''' <summary>
''' Typed list of sun zodiac signs. AddDB and RemoveDB change the list and the SunZodiacSigns table
''' together.
''' </summary>
Class SunZodiacSigns
    Inherits CollectionBase
    'stores the added notifications static
    Private _notify As Boolean = True

    Friend Sub Add(ByVal vSunZodiacSign As SunZodiacSign)
        List.Add(vSunZodiacSign)
    End Sub

    Friend Sub AddDB(ByVal vSunZodiacSign As SunZodiacSign)
        Add(vSunZodiacSign)
        Dim aID As Long
        OleExecuteNoQuery(v_dbCon, _
                "INSERT INTO SunZodiacSigns([Name],[StartMonth],[StartDay],[EndMonth],[EndDay],[Description],[DescriptionMale],[DescriptionFemale],[Color],[Planet],[Likes],[Dislikes],[Characteristics],[Triplicity]) Values('" & Replace(vSunZodiacSign.Name, "'", "''") & "'," & vSunZodiacSign.StartMonth & "," & vSunZodiacSign.StartDay & "," & vSunZodiacSign.EndMonth & "," & vSunZodiacSign.EndDay & ",'" & Replace(vSunZodiacSign.Description, "'", "''") & "','" & Replace(vSunZodiacSign.DescriptionMale, "'", "''") & "','" & Replace(vSunZodiacSign.DescriptionFemale, "'", "''") & "'," & vSunZodiacSign.Color.ToArgb & ",'" & Replace(vSunZodiacSign.Planet, "'", "''") & "','" & Replace(ArrayToString(vSunZodiacSign.Likes, ","), "'", "''") & "','" & Replace(ArrayToString(vSunZodiacSign.Dislikes, ","), "'", "''") & "','" & Replace(ArrayToString(vSunZodiacSign.Characteristics, ","), "'", "''") & "'," & vSunZodiacSign.Triplicity & ")")
        ' The new row's ID is read back as the highest ID in the table. It goes to the last list
        ' item, which Add has just appended.
        aID = OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM SunZodiacSigns ORDER BY [ID] DESC").Rows(0).Item(0)
        Me.Item(Count - 1).ID = aID
        If _notify = True Then RaiseEvent SunZodiacSignsChanged()
    End Sub

    Friend Sub Remove(ByVal index As Integer)
        ' An out-of-range index shows a message box instead of throwing, and nothing is removed.
        If index > Count - 1 Or index < 0 Then
            System.Windows.Forms.MessageBox.Show("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    Friend Sub RemoveDB(ByVal index As Integer)
        ' The row is deleted by the item's ID before Remove runs, because after removal the index
        ' no longer points at this item.
        OleExecuteNoQuery(v_dbCon, "DELETE FROM SunZodiacSigns WHERE [id]=" & Me.Item(index).ID)
        Remove(index)
        If _notify = True Then RaiseEvent SunZodiacSignsChanged()
    End Sub

    Friend Default ReadOnly Property Item(ByVal index As Integer) As SunZodiacSign
        Get
            Return CType(List.Item(index), SunZodiacSign)
        End Get
    End Property

    'raises event to turn of property values notification
    Friend Event SunZodiacSignsChanged()

    'retrieves the item having the specified dbid
    'returns nothing when resource not found with dbid
    Friend Function GetByDBID(ByVal id As Long) As SunZodiacSign
        For i As Integer = 0 To Me.Count - 1
            If Me(i).ID = id Then Return Me(i)
        Next
    End Function

    'retrieves the index for an item having the specified dbid
    'returns -1 when resource not found with dbid
    Friend Function GetIndexByDBID(ByVal id As Long) As Integer
        ' A missing ID gives -1, which is never a valid index.
        For i As Integer = 0 To Me.Count - 1
            If Me(i).ID = id Then Return i
        Next
        Return -1
    End Function

    'removes the item having the specified dbid from the list and the db
    Friend Sub RemoveByIDDB(ByVal id As Long)
        ' With notifications off, RemoveDB raises no SunZodiacSignsChanged here. Only the first
        ' item with the ID is removed.
        _notify = False
        For i As Integer = 0 To Me.Count - 1
            If Me(i).ID = id Then
                RemoveDB(i)
                Exit For
            End If
        Next
        _notify = True
    End Sub

    'retrieves the item having the specified startcode
    'returns nothing when resource not found with dbid
    Friend Function GetByStartCode(ByVal aCode As Integer) As SunZodiacSign
        For i As Integer = 0 To Me.Count - 1
            ' Returns the first match in list order.
            If Me(i).StartCode = aCode Then Return Me(i)
        Next
    End Function
End Class
End Namespace
