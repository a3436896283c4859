' Keeps Profile objects in memory under local integer keys taken from a running counter, while the
' *DB methods mirror each addition or removal into the Profiles table through OleExecuteNoQuery
' and OleReturnQuery on v_dbCon. Local keys and database IDs are separate numbers, and GetByDBID
' and GetKeyByDBID translate between them. AddDB and RemoveDB raise ProfilesChanged after a single
' change. The bulk removals turn _notify off while they call RemoveDB, then raise the event once
' at the end.
#Region "Imports"
Imports System
Imports System.Management
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

Imports Microsoft.Win32
Imports Infragistics.Win.UltraChart.Resources.Appearance
Imports Infragistics.Win.UltraChart.Data
Imports Infragistics.Win.UltraChart.Resources
Imports Infragistics.Win.UltraChart.Core.Primitives
Imports Infragistics.Win.UltraChart.Core.Layers
Imports Infragistics.Win.UltraChart.Shared.Styles
Imports System.Web.Mail

Imports Janus.Windows
Imports Janus.Data
Imports Janus.Windows.GridEX
Imports Controls.Vista
Imports System.Windows.Forms

Imports Valmelor.Functions.DB
#End Region

Namespace Bio

#Region "Collections"
Class Profiles : Inherits Dictionary(Of Integer, Profile)
    Private _notify As Boolean = True
    ''' <summary>
    ''' Starting at -1 makes the first key 0, and keys are never reused: after adds 0, 1, 2 and
    ''' removal of 1, the next add still gets 3.
    ''' </summary>
    Private _counter As Integer = -1

    ''' <summary>
    ''' Returns the first key in enumeration order that differs from aKey; when the dictionary is
    ''' empty or holds only aKey, the loop ends and the function returns 0, the Integer default.
    ''' </summary>
    Friend Function GetDefaultKeyOtherThan(ByVal aKey As Integer) As Integer
        Dim pair As KeyValuePair(Of Integer, Profile)
        For Each pair In Me
            If pair.Key <> aKey Then Return pair.Key
        Next
    End Function

    ''' <summary>
    ''' The most recently issued key, -1 before any add, and unchanged even if that entry has since
    ''' been removed.
    ''' </summary>
    ReadOnly Property LastKey() As Integer
        Get
            Return _counter
        End Get
    End Property

    ''' <summary>
    ''' Shadows hides Dictionary.Add(key, value) behind this one-argument form, so keys come only
    ''' from the counter.
    ''' </summary>
    Friend Shadows Sub Add(ByVal vProfile As Profile)
        _counter += 1
        MyBase.Add(_counter, vProfile)
    End Sub

    Friend Sub AddDB(ByVal vProfile As Profile)
        Dim vid As Long
        Me.Add(vProfile)
        ' Single quotes in the name and description are doubled so they stay inside the SQL
        ' literals, and the birth date is written as dd/MM/yyyy HH:mm:ss. CInt(True) is -1 in
        ' Visual Basic, so Abs stores 1 for visible and 0 otherwise.
        OleExecuteNoQuery(v_dbCon, "INSERT INTO Profiles([Name],[BirthDate],[Gender],[Folder],[Description],[AlerterVisible]) Values('" & Replace(vProfile.FullName, "'", "''") & "','" & vProfile.BirthDate.ToString("dd/MM/yyyy HH:mm:ss") & "'," & vProfile.Gender & "," & vProfile.Folder & ",'" & Replace(vProfile.Description, "'", "''") & "'," & Math.Abs(CInt(vProfile.AlerterVisible)) & ")")
        ' The new row's ID is taken as the highest ID in the table right after the insert.
        vid = CLng(OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM Profiles ORDER BY [ID] DESC").Rows(0).Item(0))
        ' _counter still holds the key that Add just issued, so the database ID lands on the newly
        ' added entry.
        Me.Item(_counter).ID = vid
        If _notify Then RaiseEvent ProfilesChanged()
    End Sub

    ''' <summary>
    ''' An unknown key shows a message box and returns without throwing.
    ''' </summary>
    Friend Overloads Sub Remove(ByVal key As Integer)
        If Not Me.ContainsKey(key) Then
            MessageBox.Show("Key not valid!")
            Exit Sub
        End If
        MyBase.Remove(key)
    End Sub

    Friend Sub RemoveDB(ByVal key As Integer)
        ' Item(key) is read before anything is deleted, so a missing key fails before the DELETE
        ' runs. The row is removed from the database before the entry leaves memory.
        OleExecuteNoQuery(v_dbCon, "DELETE FROM Profiles WHERE [id]=" & Me.Item(key).ID)
        Me.Remove(key)
        If _notify Then RaiseEvent ProfilesChanged()
    End Sub

    Default Friend Shadows ReadOnly Property Item(ByVal key As Integer) As Profile
        Get
            Return MyBase.Item(key)
        End Get
    End Property

    Friend Event ProfilesChanged()

    ''' <summary>
    ''' When no profile matches, the loop ends and the function returns Nothing.
    ''' </summary>
    Friend Function GetByDBID(ByVal id As Long) As Profile
        Dim pair As KeyValuePair(Of Integer, Profile)
        For Each pair In Me
            If pair.Value.ID = id Then
                Return pair.Value
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns -1 when nothing matches, which is never a key. GetByDBID returns
    ''' Nothing in the same case.
    ''' </summary>
    Friend Function GetKeyByDBID(ByVal id As Long) As Integer
        Dim pair As KeyValuePair(Of Integer, Profile)
        For Each pair In Me
            If pair.Value.ID = id Then
                Return pair.Key
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Matching keys are gathered first, because removing from the dictionary inside its own For
    ''' Each would break the enumeration.
    ''' </summary>
    Friend Sub RemoveByFolderDB(ByVal folder As Integer)
        With Me
        _notify = False
        Dim pair As KeyValuePair(Of Integer, Profile)
        Dim howmany As New _
            List(Of Integer)
        For Each pair In Me
            If pair.Value.Folder = folder Then howmany.Add(pair.Key)
        Next
        Dim i As Integer
        For i = 0 To howmany.Count - 1
            .RemoveDB(howmany.Item(i))
        Next
        _notify = True
        ' Raised even when no profile was in the folder.
        RaiseEvent ProfilesChanged()
        End With
    End Sub

    ''' <summary>
    ''' Shared and independent of any Profiles instance: inserts a folder row and returns the
    ''' highest folder ID as its ID.
    ''' </summary>
    Friend Shared Function NewFolder(ByVal aName As String) As Integer
        Dim vid As Integer
        OleExecuteNoQuery(v_dbCon, "INSERT INTO ProfilesFolders([Name]) VALUES('" & Replace(aName, "'", "''") & "')")
        Dim t As DataTable = OleReturnQuery(v_dbCon, "SELECT TOP 1 [ID] FROM ProfilesFolders ORDER BY [ID] DESC")
        vid = CInt(t.Rows(0).Item(0))
        NewFolder = vid
    End Function

    Friend Sub RemoveByDBID(ByVal id As Long)
        With Me
        _notify = False
        Dim pair As KeyValuePair(Of Integer, Profile)
        For Each pair In Me
            If pair.Value.ID = id Then
                .RemoveDB(pair.Key)
                ' Leaving the loop at once is required, since the dictionary has just changed
                ' under the enumerator. Only the first match is removed, and the event is raised
                ' even if none matched.
                Exit For
            End If
        Next
        _notify = True
        RaiseEvent ProfilesChanged()
        End With
    End Sub

End Class

#End Region
End Namespace
