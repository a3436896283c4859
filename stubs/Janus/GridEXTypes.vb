' Stand-in for the Janus Windows controls library: a small working replacement on System.Windows.Forms.
' This file: the grid's enumerations, table, columns, groups, sort keys, rows, cells and event arguments.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports Janus.Data

Namespace Janus.Windows.GridEX

    Public Enum BorderStyle
        [Default]
        None
    End Enum

    Public Enum ButtonAppearance
        Regular
    End Enum

    Public Enum ColumnType
        Text
        CheckBox
        Image
        ImageAndText
    End Enum

    Public Enum EditType
        NoEdit
        TextBox
        Combo
        CheckBox
        NumericUpDown
    End Enum

    Public Enum GridArea
        Nowhere = 0
        ColumnHeader = 1
        GroupRow = 2
        Cell = 9
    End Enum

    Public Enum GroupMode
        Expanded
        Collapsed
    End Enum

    Public Enum GroupRowVisualStyle
        UseFormattingStyle
        Office2003
    End Enum

    Public Enum GroupTotals
        Never
        AboveGroup
    End Enum

    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum RowType
        Record
        GroupRow
    End Enum

    Public Enum SortOrder
        Ascending
        Descending
    End Enum

    Public Enum UpdateMode
        RowUpdate
        CellUpdate
    End Enum

    Public Enum VisualStyle
        Office2003
        Office2007
    End Enum

    Public Class EditorsControlStyle
        Public Property ButtonAppearance As ButtonAppearance
    End Class

    Public Class GridEXFormatStyle
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class GridEXColumn

        Friend IndexValue As Integer

        Public Sub New(ByVal key As String)
            Me.Key = key
            Caption = key
        End Sub

        ''' <summary>The name of the data column shown.</summary>
        Public Property Key As String
        Public Property Caption As String
        Public Property ColumnType As ColumnType
        Public Property EditType As EditType = EditType.TextBox
        Public Property FormatString As String = ""
        Public Property MaxLength As Integer
        Public Property Visible As Boolean = True
        Public Property Width As Integer = 100

        Public ReadOnly Property Index As Integer
            Get
                Return IndexValue
            End Get
        End Property

    End Class

    Public Class GridEXColumnCollection
        Inherits ChangeList(Of GridEXColumn)

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As GridEXColumn
            Get
                For Each c As GridEXColumn In Me
                    If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Overloads Function Add(ByVal key As String, ByVal columnType As ColumnType, ByVal editType As EditType) As GridEXColumn
            Dim c As New GridEXColumn(key) With {.ColumnType = columnType, .EditType = editType}
            Add(c)
            Return c
        End Function

    End Class

    Public Class GridEXGroup

        Friend IndexValue As Integer

        Public Sub New(ByVal column As GridEXColumn, ByVal sortOrder As SortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        Public ReadOnly Property SortOrder As SortOrder

        ''' <summary>The level of the group: its place in RootTable.Groups.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return IndexValue
            End Get
        End Property

    End Class

    Public Class GridEXSortKey

        Public Sub New(ByVal column As GridEXColumn, ByVal sortOrder As SortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        Public ReadOnly Property SortOrder As SortOrder

    End Class

    Public Class GridEXTable

        Private ReadOnly _grid As GridEX

        Friend Sub New(ByVal grid As GridEX)
            _grid = grid
            Columns.Changed = AddressOf Changed
            Groups.Changed = AddressOf Changed
            SortKeys.Changed = AddressOf Changed
        End Sub

        Public ReadOnly Property Columns As New GridEXColumnCollection
        Public ReadOnly Property Groups As New ChangeList(Of GridEXGroup)
        Public ReadOnly Property SortKeys As New ChangeList(Of GridEXSortKey)
        Public Property AllowAddNew As InheritableBoolean
        ''' <summary>Whether group rows start collapsed; read when the rows are next built.</summary>
        Public Property GroupMode As GroupMode
        Public Property RowHeight As Integer

        Private Sub Changed()
            For i As Integer = 0 To Columns.Count - 1
                Columns(i).IndexValue = i
            Next
            For i As Integer = 0 To Groups.Count - 1
                Groups(i).IndexValue = i
            Next
            _grid.Rebuild()
        End Sub

    End Class

    Public Class GridEXCell

        Private ReadOnly _row As GridEXRow
        Friend ReadOnly Column As GridEXColumn

        Friend Sub New(ByVal row As GridEXRow, ByVal column As GridEXColumn)
            _row = row
            Me.Column = column
        End Sub

        Public Property Image As Image
        Public Property FormatStyle As GridEXFormatStyle

        ''' <summary>The data value; for a group row, that of the group's first record.</summary>
        Public ReadOnly Property Value As Object
            Get
                Return _row.ValueOf(Column)
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                Dim v As Object = Value
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
                If Column.FormatString <> "" AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(Column.FormatString, Nothing)
                If TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then Return CDate(v).ToShortDateString
                Return Convert.ToString(v)
            End Get
        End Property

    End Class

    Public Class GridEXCellCollection
        Inherits ReadOnlyCollection(Of GridEXCell)

        Friend Sub New(ByVal cells As IList(Of GridEXCell))
            MyBase.New(cells)
        End Sub

    End Class

    Public Class GridEXRow

        Private _cells As GridEXCellCollection
        Private ReadOnly _columns As GridEXColumnCollection
        Friend Drv As DataRowView
        Friend Parent As GridEXRow
        Friend Level As Integer
        Friend Count As Integer
        Friend Expanded As Boolean
        Friend Formatted As Boolean
        Friend Key As String

        Friend Sub New(ByVal columns As GridEXColumnCollection, ByVal type As RowType, ByVal group As GridEXGroup, ByVal drv As DataRowView, ByVal index As Integer)
            _columns = columns
            RowType = type
            Me.Group = group
            Me.Drv = drv
            RowIndex = index
        End Sub

        Public ReadOnly Property RowType As RowType
        Public ReadOnly Property Group As GridEXGroup
        ''' <summary>The record's position in the bound view; -1 for a group row.</summary>
        Public ReadOnly Property RowIndex As Integer

        Public ReadOnly Property DataRow As Object
            Get
                Return If(RowType = RowType.Record, Drv, Nothing)
            End Get
        End Property

        Public ReadOnly Property Cells As GridEXCellCollection
            Get
                If _cells Is Nothing Then _cells = New GridEXCellCollection(_columns.Select(Function(c) New GridEXCell(Me, c)).ToList)
                Return _cells
            End Get
        End Property

        Friend Function ValueOf(ByVal c As GridEXColumn) As Object
            If c Is Nothing OrElse Drv Is Nothing OrElse Not Drv.Row.Table.Columns.Contains(c.Key) Then Return DBNull.Value
            Return Drv(c.Key)
        End Function

    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As GridEXRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow

    End Class

    Public Class UpdatingCellEventArgs
        Inherits EventArgs

        Public Sub New(ByVal column As GridEXColumn, ByVal value As Object)
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        ''' <summary>The value about to be written; a handler may change it.</summary>
        Public Property Value As Object
        Public Property Cancel As Boolean

    End Class

End Namespace
