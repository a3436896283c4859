' Shows a journal grid of daily cycle values for each selected profile and cycle. It merges
' computed predictions with real values and comments stored in a Journal database table, and
' writes the user's edits back to that table. BindData rebuilds the in-memory table ndt from the
' shared date range and series, and overlays the stored entries onto it by filtering its default
' view. It then applies the value presentation and grid formatting, and runs at construction and
' on each data or presentation change. Edits to the Real Value or Comment cells go through
' Grid_UpdatingCell, which updates the matching journal row or inserts a new one. RemoveHandlers
' detaches the subscriptions the constructor makes.
#Region "Imports"
Imports System.IO
Imports System.Drawing.Printing
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Valmelor.Bio
Imports Valmelor.SharedFunctions
Imports Valmelor.SharedGUI
Imports Valmelor.Bio.Core
Imports Valmelor.Functions
Imports Valmelor.DB

#End Region

Namespace Documents
Friend Class DocumentJournal

#Region "Varibles"

    ''' <summary>
    ''' Backing table for the grid, replaced by a new instance on every BindData call. FormatGrid,
    ''' SetupValuePresentation and both grid handlers address its columns by index 0 to 9, so the
    ''' column order in InitGrid must not change.
    ''' </summary>
    Private ndt As DataTable
    ''' <summary>
    ''' Configured once in the constructor and reused by each Save call.
    ''' </summary>
    Private _sfd As New Vista.SaveFileDialog

#End Region

#Region "Initialize and events"

#Region "Initialize and dispose"

    ''' <summary>
    ''' Configures the dialog and the grid, builds the first data set, then subscribes to change
    ''' events so later changes rebuild or restyle the grid.
    ''' </summary>
    Friend Sub New(ByVal aSharedInfo As Valmelor.Documents.SharedInfo)
        MyBase.New(aSharedInfo, False, False, False)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Only XML is offered. AddExtension appends ".xml" to a name typed without one, so the
        ' extension check in Save matches.
        With _sfd
            .DefaultExt = "xml"
            .Title = "Save Journal"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            .Filter = "XML Document (*.xml)|*.xml"
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With

        With Grid
            .AllowDrop = False
            .BorderStyle = BorderStyle.None
        End With

        'Add any initialization after the InitializeComponent() call
        BindData()

        'Subscribe to Document changes
        AddHandler DataChanged, AddressOf BindData
        ' Data changes and presentation changes both take the full rebuild path, which re-queries
        ' the database each time.
        AddHandler PresentationChanged, AddressOf BindData
        ' Value presentation changes only adjust row height and repaint, without rebuilding rows.
        AddHandler ValuePresentationChanged, AddressOf ValuePresentationChangedHandler
    End Sub

    ''' <summary>
    ''' Mirrors the three AddHandler calls in the constructor, then removes the base-class
    ''' subscriptions as well.
    ''' </summary>
    Public Sub RemoveHandlers()
        RemoveHandler DataChanged, AddressOf BindData
        RemoveHandler PresentationChanged, AddressOf BindData
        RemoveHandler ValuePresentationChanged, AddressOf ValuePresentationChangedHandler
        RemoveBaseHandlers()
    End Sub

#End Region

    ''' <summary>
    ''' Does nothing if the dialog is cancelled or the chosen extension, compared in lower case, is
    ''' anything other than ".xml".
    ''' </summary>
    Friend Overrides Sub Save()
        Dim sfdResult As DialogResult = _sfd.ShowDialog

        If sfdResult = DialogResult.OK Then
            Dim FileExtension As String = Path.GetExtension(_sfd.FileName).ToLower

            Select Case FileExtension
                Case ".xml"
                    ' The DataSet name becomes the XML root element, and each row is written as a
                    ' "Data" element after the table's name.
                    Dim dsExport As DataSet = New DataSet("BiorhythmsTable")
                    ' Exports a copy of the grid table. IgnoreSchema writes
                    ' the rows without an XSD.
                    dsExport.Tables.Add(ndt.Copy())

                    With dsExport
                        .WriteXml(_sfd.FileName, XmlWriteMode.IgnoreSchema)
                    End With
            End Select
        End If
    End Sub

    Friend Overrides Sub Copy()
        ' Nothing is placed on the clipboard here; the user only gets instructions for copying by
        ' hand.
        ShowMessage(Application.ProductName, "To copy Journal's contents to clipboard, manually select the part you want to copy and press Ctrl-C.", MessageBoxExButtons.Ok, MessageBoxExIcon.Information, False, fMain)
    End Sub

    ''' <summary>
    ''' All four capability checks return True, so print preview, save, copy and print are always
    ''' enabled for this document.
    ''' </summary>
    Friend Overrides Function CanPrintPreview() As Boolean
        Return True
    End Function

    Friend Overrides Function CanSave() As Boolean
        Return True
    End Function

    Friend Overrides Function CanCopy() As Boolean
        Return True
    End Function

    Friend Overrides Function CanPrint() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Detaches the grid before creating a fresh ten-column table. RetrieveStructure then generates
    ''' grid columns in the same order, which is the order the index-based formatting relies on.
    ''' </summary>
    Private Sub InitGrid()
        With Grid
            .DataSource = Nothing

            ndt = New DataTable("Data")

            With ndt
                .Columns.Add("Date", GetType(Date))
                .Columns.Add("Cycle", GetType(String))
                .Columns.Add("Profile", GetType(String))
                .Columns.Add("ValueReal", GetType(Integer))
                .Columns.Add("ValuePrediction", GetType(Integer))
                .Columns.Add("Text", GetType(String))
                .Columns.Add("CycleIndex", GetType(Integer))
                .Columns.Add("ProfileIndex", GetType(Integer))
                .Columns.Add("CycleID", GetType(Integer))
                .Columns.Add("ProfileID", GetType(Integer))
            End With

            .DataSource = ndt
            .RetrieveStructure()
        End With
    End Sub

#End Region

#Region "Presentation changing"

    Private Sub ValuePresentationChangedHandler()
        ' Only the row height changes here; the column widths and types set by
        ' SetupValuePresentation remain until the next BindData.
        Grid.RootTable.RowHeight = SharedInfo.Presentation.ImageSize.Height
        Grid.Refresh()
    End Sub

    ''' <summary>
    ''' Hides Date and Profile because they become the two group levels below. Rows are grouped by
    ''' profile, then by day, and start collapsed, so expanding a day shows one row per cycle.
    ''' </summary>
    Private Sub FormatGrid()
        With Grid
            .RowHeaders = InheritableBoolean.False
        End With

        With Grid.RootTable
            .Columns.Item(0).ColumnType = ColumnType.Text
            .Columns.Item(0).EditType = EditType.NoEdit
            .Columns.Item(0).Visible = False

            .Columns.Item(1).ColumnType = ColumnType.Text
            .Columns.Item(1).EditType = EditType.NoEdit

            .Columns.Item(2).ColumnType = ColumnType.Text
            .Columns.Item(2).EditType = EditType.NoEdit
            .Columns.Item(2).Visible = False

            ' Only Real Value and Comment are editable, which matches the two column keys handled
            ' in Grid_UpdatingCell.
            .Columns.Item(3).EditType = EditType.NumericUpDown
            .Columns.Item(3).Caption = "Real Value"

            .Columns.Item(4).EditType = EditType.NoEdit
            .Columns.Item(4).Caption = "Prediction"

            .Columns.Item(5).ColumnType = ColumnType.Text
            .Columns.Item(5).EditType = EditType.TextBox
            .Columns.Item(5).Caption = "Comment"
            .Columns.Item(5).MaxLength = 50
            .Columns.Item(5).Width = 250

            .Columns.Item(6).ColumnType = ColumnType.Text
            .Columns.Item(6).EditType = EditType.NoEdit
            .Columns.Item(6).Visible = False

            .Columns.Item(7).ColumnType = ColumnType.Text
            .Columns.Item(7).EditType = EditType.NoEdit
            .Columns.Item(7).Visible = False

            .Columns.Item(8).ColumnType = ColumnType.Text
            .Columns.Item(8).EditType = EditType.NoEdit
            .Columns.Item(8).Visible = False

            .Columns.Item(9).ColumnType = ColumnType.Text
            .Columns.Item(9).EditType = EditType.NoEdit
            .Columns.Item(9).Visible = False

            .GroupMode = GroupMode.Collapsed
        End With

        With Grid.RootTable.Groups
            .Clear()
            .Add(New GridEXGroup(Grid.RootTable.Columns.Item("Profile"), Janus.Windows.GridEX.SortOrder.Ascending))
            .Add(New GridEXGroup(Grid.RootTable.Columns.Item("Date"), Janus.Windows.GridEX.SortOrder.Ascending))
        End With

        With Grid
            .GroupTotals = GroupTotals.AboveGroup
            .RecordNavigator = True
        End With


    End Sub

    ''' <summary>
    ''' Styles the real-value and prediction columns (indexes 3 and 4). Image width plus 3 is used
    ''' for image only (a 32-pixel image gives 35), plus 53 for image and text (85), and a fixed 70
    ''' for text only. Text only leaves the row height unchanged.
    ''' </summary>
    Private Sub SetupValuePresentation()
        With Grid.RootTable
            Select Case SharedInfo.Presentation.ValuePresentation
                Case Main.ValuePresentationType.ImageOnly
                    For i As Integer = 3 To 4
                        .Columns.Item(i).Width = SharedInfo.Presentation.ImageSize.Width + 3
                        .Columns.Item(i).ColumnType = ColumnType.Image
                    Next
                    Grid.RootTable.RowHeight = SharedInfo.Presentation.ImageSize.Height
                Case Main.ValuePresentationType.TextOnly
                    For i As Integer = 3 To 4
                        .Columns.Item(i).Width = 70
                        .Columns.Item(i).ColumnType = ColumnType.Text
                    Next
                Case Main.ValuePresentationType.TextAndImage
                    For i As Integer = 3 To 4
                        .Columns.Item(i).Width = SharedInfo.Presentation.ImageSize.Width + 53
                        .Columns.Item(i).ColumnType = ColumnType.ImageAndText
                    Next
                    .RowHeight = SharedInfo.Presentation.ImageSize.Height
            End Select
        End With
    End Sub

#End Region

#Region "Data binding"

    ''' <summary>
    ''' Each read renames the shared jPrintDocument after the selected profiles, rereads the
    ''' collapsed-rows print setting and returns the same instance.
    ''' </summary>
    Public ReadOnly Property PrintDocument() As Printing.PrintDocument
        Get
            With jPrintDocument
                .DocumentName = "Biorhythms Journal for " & MiscFunctions.ProfilesNamesToString(SharedInfo.Series.ProfilesKeys)
                .PrintCollapsedRows = My.Settings.ViewsPrintCollapsedRows
            End With

            Return jPrintDocument
        End Get
    End Property

    Public ReadOnly Property DocType() As Bio.DocType
        Get
            Return Bio.DocType.Journal
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds everything in a fixed order: a fresh table, generated prediction rows, the overlay
    ''' of stored journal values, then presentation and formatting.
    ''' </summary>
    Friend Sub BindData()
        Dim dbCon As String = v_dbCon

        InitGrid()

        ndt.Rows.Clear()

        Dim StartDate As Date = SharedInfo.DateRange.StartDate
        Dim EndDate As Date = SharedInfo.DateRange.EndDate
        ' Whole days between the two dates. The loop below runs from 0 to Days-1, so a start of
        ' day 1 and an end of day 4 give Days 3 and rows for days 1 to 3.
        Dim Days As Integer = DateDiff(DateInterval.Day, StartDate, EndDate)

        Dim iCycleIndex As Integer
        Dim iProfileIndex As Integer
        Dim dDate As Date
        Dim dMainCommand As String

        ' From here to the end of the method, any runtime error is skipped and execution resumes
        ' at the next statement. This includes the overlay loop, where a filter matching no row
        ' makes Item(0) fail.
        On Error Resume Next 'If dbCon is Nothing then default values will be ""

        ' Produces profiles × days × cycles rows; for example, 2 profiles, 30 days and 3 cycles
        ' give 180 rows. ValueReal stays DBNull unless a stored entry fills it.
        For n As Integer = 0 To SharedInfo.Series.ProfilesCount - 1
            iProfileIndex = SharedInfo.Series.ProfilesKeys(n)

            For d As Integer = 0 To Days - 1
                dDate = StartDate.AddDays(d).Date

                For c As Integer = 0 To SharedInfo.Series.CyclesCount - 1
                    iCycleIndex = SharedInfo.Series.CyclesKeys(c)

                    ' NewRow returns a detached row. Its ItemArray is copied into a separate new
                    ' row by Rows.Add, so this row object itself is never added.
                    With ndt.NewRow
                        .Item(0) = dDate
                        .Item(1) = vCycles(iCycleIndex).Name
                        .Item(2) = vProfiles(iProfileIndex).FullName
                        .Item(4) = Core.GetCycleValueAtDate(DateAdd(DateInterval.Day, d, StartDate), iCycleIndex, iProfileIndex)
                        .Item(5) = ""
                        .Item(6) = iCycleIndex
                        .Item(7) = iProfileIndex
                        .Item(8) = vCycles(iCycleIndex).ID
                        .Item(9) = vProfiles(iProfileIndex).ID
                        ndt.Rows.Add(.ItemArray)
                    End With
                Next
            Next
        Next

        ' Builds parenthesised ID lists for the IN clauses. IDs 4 and 7 give "(4,7)" once Left
        ' drops the trailing comma; with zero entries, Left returns "" and the list becomes ")".
        Dim sSqlProfile As String = "("
        Dim sSqlCycle As String = "("

        For p As Integer = 1 To SharedInfo.Series.ProfilesCount
            sSqlProfile &= vProfiles.Item(SharedInfo.Series.ProfilesKeys(p - 1)).ID & ","
        Next

        sSqlProfile = Strings.Left(sSqlProfile, Len(sSqlProfile) - 1) & ")"

        For c As Integer = 1 To SharedInfo.Series.CyclesCount
            sSqlCycle &= vCycles.Item(SharedInfo.Series.CyclesKeys(c - 1)).ID & ","
        Next

        sSqlCycle = Strings.Left(sSqlCycle, Len(sSqlCycle) - 1) & ")"

        ' Dates use #-delimited month/day/year literals. The "/" in a custom format emits the
        ' culture's date separator, so Replace turns a dot separator back into "/".
        dMainCommand = "SELECT * FROM Journal WHERE (" & _
        "[Date]>=#" & Replace(Format(StartDate, "MM/dd/yyyy"), ".", "/") & "# AND [Date]<=#" & Replace(Format(EndDate, "MM/dd/yyyy"), ".", "/") & "# AND " & _
        "([ProfileID] IN " & sSqlProfile & ") AND ([CycleID] IN " & sSqlCycle & ")" & ") ORDER BY [Date] ASC"

        Dim dt As DataTable = DB.OleReturnQuery(dbCon, dMainCommand)

        For i As Integer = 0 To dt.Rows.Count - 1
            ' Selects the generated row with the same date, profile ID and cycle ID. Writing
            ' through DefaultView.Item(0) changes that first matching row in ndt itself.
            ndt.DefaultView.RowFilter = "[Date]='" & dt.Rows(i).Item("Date") & _
            "' AND [ProfileID]=" & dt.Rows(i).Item("ProfileID") & _
            " AND [CycleID]=" & dt.Rows(i).Item("CycleID")
            ndt.DefaultView.Item(0).Item("ValueReal") = dt.Rows(i).Item("ValueReal")
            ndt.DefaultView.Item(0).Item("Text") = dt.Rows(i).Item("Text")
        Next

        ' Clears the last overlay filter so the grid shows every row again.
        ndt.DefaultView.RowFilter = ""

        SetupValuePresentation()

        Grid.DataSource = ndt

        FormatGrid()
    End Sub

#End Region

#Region "Grid events"

    ''' <summary>
    ''' In the image modes, turns each non-null value in columns 3 and 4 into a picture from the
    ''' selected image set; empty real values get no image. The profile icon is looked up through
    ''' the hidden ProfileIndex column: Gender minus 1 indexes IL, so Gender 1 uses image 0.
    ''' </summary>
    Private Sub Grid_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles Grid.FormattingRow
        Select Case SharedInfo.Presentation.ValuePresentation
            Case Main.ValuePresentationType.ImageOnly, Main.ValuePresentationType.TextAndImage
                If e.Row.RowType = RowType.Record Then
                    Dim val As Double

                    For i As Integer = 3 To 4
                        If Not TypeOf e.Row.Cells.Item(i).Value Is DBNull Then
                            val = e.Row.Cells.Item(i).Value
                            e.Row.Cells.Item(i).Image = vImageSets(SharedInfo.Presentation.ImageIndex).Image(val, SharedInfo.Presentation.ImageSize)
                        End If
                    Next

                    e.Row.Cells.Item(2).Image = IL.Images(CInt(vProfiles(e.Row.Cells.Item(7).Value).Gender) - 1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Rejects real values outside -100 to 100 by cancelling the edit, but lets DBNull through so a
    ''' value can be cleared. Then it looks up any stored entry for the current row's date, profile
    ''' ID (cell 9) and cycle ID (cell 8).
    ''' </summary>
    Private Sub Grid_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles Grid.UpdatingCell
        If e.Column.Key = "ValueReal" Then
            If Not TypeOf e.Value Is DBNull AndAlso (CInt(e.Value) < -100 Or CInt(e.Value) > 100) Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        Dim dbCon As String = v_dbCon

        Dim dt As DataTable

        dt = DB.OleReturnQuery(dbCon, "SELECT * FROM Journal WHERE [Date]=#" & _
                            Replace(Format(CDate(Grid.GetRow(Grid.Row).Cells.Item(0).Value), "MM/dd/yyyy"), ".", "/") & "# AND [ProfileID]=" & CInt(Grid.GetRow(Grid.Row).Cells.Item(9).Value) & " AND [CycleID]=" & CInt(Grid.GetRow(Grid.Row).Cells.Item(8).Value))


        ' Holds the real value passed to the journal calls: the text "NULL" when the value is
        ' cleared, otherwise the number as a string.
        Dim sValuePrediction As String
        Select Case e.Column.Key
            Case "ValueReal"
                If TypeOf e.Value Is DBNull Then
                    sValuePrediction = "NULL"
                Else
                    sValuePrediction = e.Value
                End If

                'Check if current entry exists for specified date and profile
                If dt.Rows.Count > 0 Then
                    ' The comment comes from the row's cell 5, because only the real value is
                    ' changing in this case.
                    MiscFunctions.UpdateJournalEntry(dt.Rows(0).Item("ID"), sValuePrediction, -101, Grid.GetRow(Grid.Row).Cells.Item(5).Value)
                Else 'No journal entry exist, need to insert one
                    ' The new entry also stores the row's computed prediction from cell 4.
                    MiscFunctions.InsertJournalEntry(CDate(Grid.GetRow(Grid.Row).Cells.Item(0).Value), CInt(Grid.GetRow(Grid.Row).Cells.Item(9).Value), CInt(Grid.GetRow(Grid.Row).Cells.Item(8).Value), sValuePrediction, CDbl(Grid.GetRow(Grid.Row).Cells.Item(4).Value), Grid.GetRow(Grid.Row).Cells.Item(5).Value)
                End If

            Case "Text"
                ' When the comment is edited, the real value is read from cell 3, and -101 is
                ' passed when that cell is DBNull.
                If TypeOf Grid.GetRow(Grid.Row).Cells.Item(3).Value Is DBNull Then
                    sValuePrediction = -101
                Else
                    sValuePrediction = Grid.GetRow(Grid.Row).Cells.Item(3).Value
                End If

                'Check if current entry exists for specified date and profile
                If dt.Rows.Count > 0 Then
                    ' The new comment is taken from e.Value because the cell itself has not yet
                    ' been updated while UpdatingCell runs.
                    MiscFunctions.UpdateJournalEntry(dt.Rows(0).Item("ID"), sValuePrediction, -101, e.Value)
                Else 'No journal entry exist, need to insert one
                    MiscFunctions.InsertJournalEntry(CDate(Grid.GetRow(Grid.Row).Cells.Item(0).Value), CInt(Grid.GetRow(Grid.Row).Cells.Item(9).Value), CInt(Grid.GetRow(Grid.Row).Cells.Item(8).Value), sValuePrediction, CDbl(Grid.GetRow(Grid.Row).Cells.Item(4).Value), e.Value)
                End If
        End Select
    End Sub

#End Region

End Class
End Namespace
