' Shows the shared cycle data as a read-only grid with one row per date and profile, grouped and
' collapsed by profile name. BindData flattens the shared CyclesData table into a new DataTable
' and binds it, and FormatGrid then sets column types, widths and grouping from the current value
' presentation. The _loading flag is set while the grid is being rebuilt so that cell changes
' raised during binding are not reported as user selections. Right-clicks on value cells become
' Item objects raised through ItemRightClick, and GetItem reads the cell position stored by the
' mouse handler.
Imports Janus.Windows.GridEX

Namespace Documents
<Serializable()> Friend Class DocumentGrid
    Inherits Document
    ''' <summary>
    ''' Client position of the last right-click on a value cell, stored by Grid_MouseDown before
    ''' GetItem reads it to find the clicked column.
    ''' </summary>
    Private _rlocation As Point

#Region "  Declarations"

    Private _sfd As New Vista.SaveFileDialog
    ''' <summary>
    ''' Starts True so that the first BindData in the constructor, and any cell change it raises, is
    ''' not passed on to SetActiveItem.
    ''' </summary>
    Private _loading As Boolean = True

#End Region

#Region "Construction, Destruction, Loading"

    Friend Sub New(ByVal aSharedInfo As SharedInfo)
        MyBase.New(aSharedInfo, True)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With _sfd
            .DefaultExt = "xml"
            .Title = "Save Table"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            .Filter = "XML Document (*.xml)|*.xml"
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With

        With Grid
            .AllowDrop = False ' disable OLE Drag&Drop
            .BorderStyle = Janus.Windows.GridEX.BorderStyle.Default
        End With

        ' Binds once before the handlers are attached, so the grid has content before any later
        ' change event rebuilds it.
        Me.BindData()
        AddHandler DataChanged, AddressOf Me.BindData
        AddHandler PresentationChanged, AddressOf Me.BindData
        AddHandler ValuePresentationChanged, AddressOf Me.ValuePresentationChangedHandler
        ' Cleared only now, after binding and handler setup, so later current-cell changes count
        ' as user selections.
        _loading = False
    End Sub

    ''' <summary>
    ''' AddressOf builds delegates equal to the ones added in the constructor, which is what lets
    ''' RemoveHandler detach them.
    ''' </summary>
    Public Sub RemoveHandlers()
        RemoveHandler DataChanged, AddressOf Me.BindData
        RemoveHandler PresentationChanged, AddressOf Me.BindData
        RemoveHandler ValuePresentationChanged, AddressOf Me.ValuePresentationChangedHandler
        Me.RemoveBaseHandlers()
    End Sub

#End Region

    Friend Overrides Function CanPrintPreview() As Boolean
        Return True
    End Function

    Friend Overrides Sub Save()
        If _sfd.ShowDialog() = DialogResult.OK Then
            ' Only a ".xml" extension writes a file; any other extension closes the dialog without
            ' saving.
            Select Case IO.Path.GetExtension(_sfd.FileName).ToLower
                Case ".xml"
                    With New System.Data.DataSet("BiorhythmsTable")
                        ' A DataTable can belong to only one DataSet, so a copy is added and the
                        ' table can be saved again.
                        .Tables.Add(Me.SharedInfo.Data.CyclesData.Copy())
                        ' IgnoreSchema writes the rows as plain XML elements with no inline
                        ' schema.
                        .WriteXml(_sfd.FileName, XmlWriteMode.IgnoreSchema)
                    End With
            End Select
        End If
    End Sub

    Friend Overrides Sub Copy()
        SharedGUI.ShowMessage(Application.ProductName, "To copy table's contents to clipboard, manually select the part you want to copy and press Ctrl-C.", _
                              MessageBoxExButtons.Ok, MessageBoxExIcon.Information, False, My.Forms.fMain)
    End Sub

    Friend Overrides Function CanSave() As Boolean
        Return True
    End Function

    Friend Overrides Function CanCopy() As Boolean
        Return True
    End Function

    Friend Overrides Function CanPrint() As Boolean
        Return True
    End Function

#Region " Save and Restore User Layout "

    Public ReadOnly Property PrintDocument() As Printing.PrintDocument
        Get
            ' Name and collapsed-row setting are refreshed on every read, so they follow the
            ' current profiles and settings at print time.
            With jPrintDocument
                .DocumentName = "Biorhythms Table for " & MiscFunctions.ProfilesNamesToString(Me.SharedInfo.Series.ProfilesKeys)
                .PrintCollapsedRows = My.Settings.ViewsPrintCollapsedRows
            End With
            Return jPrintDocument
        End Get
    End Property

    Public ReadOnly Property DocType() As Bio.DocType
        Get
            Return Bio.DocType.Grid
        End Get
    End Property

#End Region

#Region " Create DataTable and BindData Grid "

    ''' <summary>
    ''' Rebuilds the bound table from scratch on each data or presentation change, saving and
    ''' restoring _loading so a nested call does not clear it early.
    ''' </summary>
    Friend Sub BindData()
        Dim lWasLoading As Boolean = _loading
        _loading = True
        Dim lCycleIndex, lDecimalPlaces As Integer
        Dim lDataRow As DataRow
        ' Layout is StartDate, one Double column per cycle in series order, then Profile (display
        ' name) and ProfileIndex (profile key); other code finds the last two as Count-2 and
        ' Count-1.
        Dim lTable As New System.Data.DataTable("Data")
        Dim lCyclesIndex As Integer
        Dim lRow As DataRow
        Dim lProfileIndex, lLoopTo As Integer

        With lTable
            With .Columns
                .Add("StartDate", GetType(Date))
                For lCyclesIndex = 1 To Me.SharedInfo.Series.CyclesCount
                    .Add(Me.SharedInfo.Series(lCyclesIndex - 1).Cycle.Name, GetType(Double))
                Next
                .Add("Profile", GetType(String))
                .Add("ProfileIndex", GetType(Integer))
            End With

            lDecimalPlaces = My.Settings.ViewsValueDecimalPlaces
            ' Each source row holds the date in column 0, then one block of CyclesCount values per
            ' profile, so it is split into ProfilesCount grid rows, date-major then profile.
            For Each lRow In Me.SharedInfo.Data.CyclesData.Rows
                For lProfileIndex = 1 To Me.SharedInfo.Series.ProfilesCount
                    lDataRow = .NewRow
                    lDataRow(0) = lRow(0)

                    lLoopTo = Me.SharedInfo.Series.CyclesCount
                    For lCyclesIndex = 1 To lLoopTo
                        ' Worked example: with 3 cycles, profile 2 cycle 1 reads source column
                        ' 3*(2-1)+1 = 4, while profile 1 reads columns 1 to 3.
                        lCycleIndex = Me.SharedInfo.Series.CyclesCount * (lProfileIndex - 1) + lCyclesIndex
                        lDataRow(lCyclesIndex) = Math.Round(lRow(lCycleIndex), lDecimalPlaces)
                    Next

                    ' Profile keys are stored so that handlers can look the profile up again from
                    ' the hidden last column.
                    lDataRow(.Columns.Count - 2) = Main.vProfiles(Me.SharedInfo.Series.ProfilesKeys(lProfileIndex - 1)).FullName
                    lDataRow(.Columns.Count - 1) = Me.SharedInfo.Series.ProfilesKeys(lProfileIndex - 1)
                    .Rows.Add(lDataRow)
                Next
            Next

            ' RetrieveStructure regenerates the grid columns from the new table, which drops
            ' earlier column formatting, so FormatGrid has to run after it.
            With Grid
                .DataSource = lTable
                .RetrieveStructure()
                .RowHeaders = InheritableBoolean.True
            End With
            FormatGrid()
        End With

        _loading = lWasLoading
    End Sub

    ''' <summary>
    ''' Columns 1 to Count-3 are the cycle value columns; the last two are the hidden Profile and
    ''' ProfileIndex columns.
    ''' </summary>
    Private Sub FormatGrid()
        Dim lWasLoading As Boolean = _loading
        _loading = True
        With Grid.RootTable
            .Columns(0).ColumnType = ColumnType.Text
            .Columns(0).FormatString = My.Settings.LocFormatDateTimeShort

            Dim lColumnIndex As Integer
            For lColumnIndex = 1 To .Columns.Count - 3
                Select Case Me.SharedInfo.Presentation.ValuePresentation
                    Case ValuePresentationType.TextOnly
                        .Columns(lColumnIndex).ColumnType = ColumnType.Text
                    Case ValuePresentationType.ImageOnly
                        .Columns(lColumnIndex).ColumnType = ColumnType.Image
                    Case ValuePresentationType.TextAndImage
                        .Columns(lColumnIndex).ColumnType = ColumnType.ImageAndText
                End Select
            Next

            ' Every column, including the date and hidden ones, is made non-editable so the grid
            ' only displays data.
            For lColumnIndex = 0 To .Columns.Count - 1
                .Columns(lColumnIndex).EditType = EditType.NoEdit
            Next

            ' Value column width depends on the mode: image width plus 3 for image only, a fixed
            ' 70 for text only, and image width plus 53 for image and text.
            Select Case Me.SharedInfo.Presentation.ValuePresentation
                Case ValuePresentationType.ImageOnly
                    For lColumnIndex = 1 To .Columns.Count - 3
                        .Columns(lColumnIndex).Width = Me.SharedInfo.Presentation.ImageSize.Width + 3
                    Next

                    Grid.RootTable.RowHeight = Me.SharedInfo.Presentation.ImageSize.Height

                Case ValuePresentationType.TextOnly
                    For lColumnIndex = 1 To .Columns.Count - 3
                        .Columns(lColumnIndex).Width = 70
                    Next

                Case ValuePresentationType.TextAndImage
                    For lColumnIndex = 1 To .Columns.Count - 3
                        .Columns(lColumnIndex).Width = Me.SharedInfo.Presentation.ImageSize.Width + 53
                    Next

                    Grid.RootTable.RowHeight = Me.SharedInfo.Presentation.ImageSize.Height
            End Select

            ' Rows are grouped by Profile below, and the groups start collapsed.
            .GroupMode = GroupMode.Collapsed
            .Columns(.Columns.Count - 2).ColumnType = ColumnType.ImageAndText
            .Columns(.Columns.Count - 2).Visible = False
            .Columns(.Columns.Count - 1).Visible = False
        End With

        ' Clearing first keeps repeated calls from stacking duplicate Profile groups.
        Grid.RootTable.Groups.Clear()
        Grid.RootTable.Groups.Add(New Janus.Windows.GridEX.GridEXGroup(Grid.RootTable.Columns("Profile"), Janus.Windows.GridEX.SortOrder.Ascending))
        Grid.RootTable.AllowAddNew = InheritableBoolean.True
        ' Row height is set again after the grouping change so image rows keep the image height.
        Select Case Me.SharedInfo.Presentation.ValuePresentation
            Case ValuePresentationType.ImageOnly, ValuePresentationType.TextAndImage
                Grid.RootTable.RowHeight = Me.SharedInfo.Presentation.ImageSize.Height
        End Select
        _loading = lWasLoading
    End Sub

    ''' <summary>
    ''' Values are unchanged, so only the formatting is redone; Refresh repaints and runs
    ''' FormattingRow again to redraw the cell images.
    ''' </summary>
    Private Sub ValuePresentationChangedHandler()
        FormatGrid()
        Grid.Refresh()
    End Sub

    Private Sub Grid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.CurrentCellChanged
        Try
            ' Source row is the grid row index divided by ProfilesCount and rounded down, matching
            ' the date-major order in BindData; e.g. row 5 with 2 profiles maps to data row 2. Any
            ' exception, such as when no row is current, is ignored.
            If Not _loading Then SetActiveItem(Me.SharedInfo.Data.CyclesData.Rows(Math.Floor(Grid.GetRow.RowIndex / Me.SharedInfo.Series.ProfilesCount))(0), Main.vProfiles(Grid.GetRow.Cells(Grid.RootTable.Columns.Count - 1).Value).ID)
        Catch
        End Try
    End Sub

    Private Sub Grid_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles Grid.FormattingRow
        Dim lValue As Double
        Dim lColumnIndex As Integer
        Dim lCyclesKeys() As Integer
        Dim lColor As Color
        Dim lCyclesIndex As Integer

        Select Case Me.SharedInfo.Presentation.ValuePresentation
            Case ValuePresentationType.ImageOnly, ValuePresentationType.TextAndImage
                If e.Row.RowType = RowType.Record Then
                    ' In image modes each value cell gets an image from the selected image set,
                    ' built from the cell's numeric value at the configured size.
                    For lColumnIndex = 1 To e.Row.Cells.Count - 3
                        lValue = e.Row.Cells(lColumnIndex).Value
                        e.Row.Cells(lColumnIndex).Image = Main.vImageSets(Me.SharedInfo.Presentation.ImageIndex).Image(lValue, Me.SharedInfo.Presentation.ImageSize)
                    Next
                End If
        End Select

        If e.Row.RowType = RowType.Record Then
            ' Assign Gender image to Profile:
            e.Row.Cells(e.Row.Cells.Count - 2).Image = IL.Images.Item(Main.vProfiles(e.Row.Cells(e.Row.Cells.Count - 1).Value).Gender - 1)

            ' Cycle colours are applied only when the row's cell count matches the current series,
            ' i.e. 3 extra columns beyond the cycles.
            If e.Row.Cells.Count = Me.SharedInfo.Series.CyclesCount + 3 Then
                lCyclesKeys = Me.SharedInfo.Series.CyclesKeys

                For lCyclesIndex = 1 To e.Row.Cells.Count - 3
                    e.Row.Cells(lCyclesIndex).FormatStyle = New Janus.Windows.GridEX.GridEXFormatStyle
                    lColor = Main.vCycles(lCyclesKeys(lCyclesIndex - 1)).Color
                    ' Alpha 25 gives a faint tint of the cycle colour behind each value cell.
                    e.Row.Cells(lCyclesIndex).FormatStyle.BackColor = Color.FromArgb(25, lColor.R, lColor.G, lColor.B)
                Next
            End If
        End If
    End Sub

#End Region

#Region " Context Menu "

    Friend Event ItemRightClick(ByVal aItem As Item, ByVal aLocation As Drawing.Point)
    Friend Event HidePopupMenu()

    ''' <summary>
    ''' Builds the item for the right-clicked cell, so _rlocation must be set first; the column
    ''' index minus one gives the series position.
    ''' </summary>
    Private Function GetItem() As Item
        Dim lItem As New Item
        With lItem
            .Type = Item.DocumentItemType.Cycle
            .StartDate = Me.SharedInfo.Data.CyclesData.Rows(Math.Floor(Grid.GetRow.RowIndex / Me.SharedInfo.Series.ProfilesCount))(0)
            .EndDate = .StartDate
            .Cycle = Me.SharedInfo.Series(Grid.ColumnFromPoint(_rlocation.X, _rlocation.Y).Index - 1).Cycle
            .Profile = Main.vProfiles(Grid.GetRow.Cells(Grid.RootTable.Columns.Count - 1).Value)

            ' With P profiles and C cycles, a row index remainder k > 0 reads block k-1, and
            ' remainder 0 reads block P-1; e.g. P=2, C=3, column 2: remainder 1 gives source
            ' column 2 and SerieIndex 1, remainder 0 gives column 5 and SerieIndex 4.
            If Grid.GetRow.RowIndex Mod Me.SharedInfo.Series.ProfilesCount = 0 Then
                .Value = Me.SharedInfo.Data.CyclesData.Rows(Math.Floor(Grid.GetRow.RowIndex / Me.SharedInfo.Series.ProfilesCount))((Me.SharedInfo.Series.ProfilesCount - 1) * Me.SharedInfo.Series.CyclesCount + Grid.ColumnFromPoint(_rlocation.X, _rlocation.Y).Index)
                .SerieIndex = (Me.SharedInfo.Series.ProfilesCount - 1) * Me.SharedInfo.Series.CyclesCount + Grid.ColumnFromPoint(_rlocation.X, _rlocation.Y).Index - 1
            Else
                .Value = Me.SharedInfo.Data.CyclesData.Rows(Math.Floor(Grid.GetRow.RowIndex / Me.SharedInfo.Series.ProfilesCount))((Grid.GetRow.RowIndex Mod Me.SharedInfo.Series.ProfilesCount - 1) * Me.SharedInfo.Series.CyclesCount + Grid.ColumnFromPoint(_rlocation.X, _rlocation.Y).Index)
                .SerieIndex = (Grid.GetRow.RowIndex Mod Me.SharedInfo.Series.ProfilesCount - 1) * Me.SharedInfo.Series.CyclesCount + Grid.ColumnFromPoint(_rlocation.X, _rlocation.Y).Index - 1
            End If
            .Description = Bio.Core.GetCycleText(Me.SharedInfo.Series(.SerieIndex).Cycle, .Value, -1)
        End With
        Return lItem
    End Function

    ''' <summary>
    ''' Any button other than the right one raises HidePopupMenu, so a left click closes an open
    ''' popup.
    ''' </summary>
    Private Sub Grid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Grid.HitTest(e.X, e.Y) = Janus.Windows.GridEX.GridArea.Cell Then
                ' Only value columns qualify, which excludes the date in column 0 and the two
                ' trailing profile columns.
                If Grid.ColumnFromPoint(e.X, e.Y).Index > 0 And Grid.ColumnFromPoint(e.X, e.Y).Index < Grid.RootTable.Columns.Count - 2 Then
                    ' Stored before the event is raised because GetItem, evaluated as its
                    ' argument, reads this location.
                    _rlocation = e.Location
                    RaiseEvent ItemRightClick(GetItem, Grid.PointToScreen(e.Location))
                End If
            End If
        Else
            RaiseEvent HidePopupMenu()
        End If
    End Sub

#End Region
End Class
End Namespace
