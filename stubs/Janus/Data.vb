' Stand-in for the Janus Windows controls library: a small working replacement on System.Windows.Forms.
' This file: the list type the grid and the timeline use for their columns, groups and sort keys.
Imports System.Collections.ObjectModel

Namespace Janus.Data

    ''' <summary>A list that tells its owner about every change, so the owner lays out again.</summary>
    Public Class ChangeList(Of T)
        Inherits Collection(Of T)

        Friend Changed As Action

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Changed?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub

    End Class

End Namespace
