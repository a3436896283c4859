' Shows, for the selected profiles and cycles, a read-only grid of dated threats and
' opportunities: critical days, zero days, down and up phases, and optionally activity
' opportunities and full-moon threats. BindData rebuilds the whole table and grid structure from
' the shared series and date range. It then calls FormatGrid, which sets column types, grouping
' and sorting according to the chronological-order presentation option. Both are re-run by the
' base class's data and presentation change events wired in the constructor, and RemoveHandlers
' undoes that wiring. Grid_FormattingRow adds images to rows, Grid_MouseDown turns clicks into
' active-item changes or an item right-click event built by GetItem, and Save, Copy and
' PrintDocument export the grid.
Option Explicit On
Option Strict On

Imports Janus.Windows.GridEX
Imports System.Drawing.Printing

Namespace Documents
''' <summary>
''' Every index-based column and cell access in this class assumes the eleven-column layout that
''' BindData creates, in that exact order.
''' </summary>
<Serializable()> _
Friend Class DocumentTOs

  Inherits Document

#Region " Class Members Declarations "

  ''' <summary>
  ''' The dialog is kept for the life of the document so it reopens in the last folder the user
  ''' chose; it is configured once in the constructor.
  ''' </summary>
  Private _sfd As New Vista.SaveFileDialog

  ''' <summary>
  ''' Grid-relative point of the last right-click on a row area, recorded in Grid_MouseDown before
  ''' ItemRightClick is raised.
  ''' </summary>
  Private _rlocation As Point

#End Region

  ''' <summary>
  ''' The dialog and grid are set up before BindData first fills the grid, and the change handlers
  ''' are attached only after that first bind.
  ''' </summary>
  Friend Sub New(ByVal aSharedInfo As SharedInfo)

    MyBase.New(aSharedInfo, False)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    With _sfd
      .DefaultExt = "jpg"
      .Title = "Save Threats and Opportunities"
      .AddExtension = True
      .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
      .OverwritePrompt = True
      ' Each filter pattern matches one of the four extensions that Save handles.
      .Filter = "Jpeg Image (*.jpg)|*.jpg|Portable Network Graphics (*.png)|*.png|Graphics Interchange Format (*.gif)|*.gif|Windows Bitmap (*.bmp)|*.bmp"
      .FilterIndex = 0
      .SupportMultiDottedExtensions = True
      .ValidateNames = True
    End With

    With Grid
      .AllowDrop = False
      .BorderStyle = Janus.Windows.GridEX.BorderStyle.None
    End With

    BindData()

    ' Each base DataChanged rebuilds the DataTable and grid structure from scratch, while
    ' PresentationChanged only reapplies FormatGrid over the existing columns.
    AddHandler MyBase.DataChanged, AddressOf BindData

    ' Apply visualization options
    AddHandler PresentationChanged, AddressOf FormatGrid

  End Sub

#Region " IPrintableDocument "

  ''' <summary>
  ''' Renders the grid at its current size into a bitmap and writes it in the format picked by the
  ''' file extension, compared case-insensitively through ToLower; for example "Report.PNG" gives
  ''' ".png" and a PNG file.
  ''' </summary>
  Friend Overrides Sub Save()

    'The initial directory, when ShowDialog is called,
    'is set to the last directory where the user was.
    Dim dr As DialogResult = _sfd.ShowDialog

    If dr = DialogResult.OK Then

      Dim theExt As String = IO.Path.GetExtension(_sfd.FileName).ToLower

      Dim bm As New Bitmap(Grid.Width, Grid.Height)

      Grid.DrawToBitmap(bm, Grid.Bounds)

      ' A name ending in any other extension matches no case, so no file is written, though the
      ' bitmap is still disposed below.
      Select Case theExt

        Case ".jpg"

          bm.Save(_sfd.FileName, Imaging.ImageFormat.Jpeg)

        Case ".png"

          bm.Save(_sfd.FileName, Imaging.ImageFormat.Png)

        Case ".gif"

          bm.Save(_sfd.FileName, Imaging.ImageFormat.Gif)

        Case ".bmp"

          bm.Save(_sfd.FileName, Imaging.ImageFormat.Bmp)

      End Select

      bm.Dispose()

    End If

  End Sub

  ''' <summary>
  ''' Uses the same rendering as Save, but places the image on the clipboard instead of in a file.
  ''' </summary>
  Friend Overrides Sub Copy()

    Dim bm As New Bitmap(Grid.Width, Grid.Height)

    Grid.DrawToBitmap(bm, Grid.Bounds)

    Clipboard.SetImage(bm)

  End Sub

  ''' <summary>
  ''' All four capability checks return True, so print preview, save, copy and print are all
  ''' reported as available for this document.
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

#End Region

  ''' <summary>
  ''' Detaches both handlers added in the constructor plus those the base class registered, so later
  ''' data or presentation changes no longer rebind or reformat this grid.
  ''' </summary>
  Public Sub RemoveHandlers()
    RemoveHandler MyBase.DataChanged, AddressOf BindData
    RemoveHandler PresentationChanged, AddressOf FormatGrid
    RemoveBaseHandlers()
  End Sub

  ''' <summary>
  ''' Refreshes the print document's name from the current profiles and the collapsed-rows setting
  ''' each time it is read, then returns the same jPrintDocument instance.
  ''' </summary>
  Public ReadOnly Property PrintDocument() As PrintDocument
    Get
      With jPrintDocument
        .DocumentName = "Biorhythms Threats and Opportunities for " & MiscFunctions.ProfilesNamesToString(Me.SharedInfo.Series.ProfilesKeys)
        .PrintCollapsedRows = My.Settings.ViewsPrintCollapsedRows
      End With

      Return Me.jPrintDocument
    End Get
  End Property

  Public ReadOnly Property DocType() As Bio.DocType
    Get
      Return Bio.DocType.ThreatsOpportunities
    End Get
  End Property

  ''' <summary>
  ''' Resets grouping and sorting, then applies one of two layouts keyed on ChronologicalOrder.
  ''' Column indices follow BindData's order: 0 StartDate, 4 Profile, 6 Type. The default mode
  ''' groups by Profile, Type and SubType, so Profile and Type cells carry images in group headers.
  ''' Chronological mode groups by Profile only, sorts by StartDate, and shows the type image in
  ''' each record's StartDate cell instead.
  ''' </summary>
  Private Sub FormatGrid()

    With Grid
      With .RootTable
        .AllowAddNew = InheritableBoolean.False
        ' Clearing first keeps groups and sort keys from piling up when PresentationChanged calls
        ' this again on the same structure.
        .Groups.Clear()
        .SortKeys.Clear()
      End With
    End With

    If Not Me.SharedInfo.Presentation.ChronologicalOrder Then

      With Grid.RootTable

        .Columns(0).ColumnType = ColumnType.Text
        .Columns(1).ColumnType = ColumnType.Text
        .Columns(2).ColumnType = ColumnType.Text
        .Columns(3).ColumnType = ColumnType.Text
        .Columns(4).ColumnType = ColumnType.ImageAndText
        .Columns(5).ColumnType = ColumnType.Text
        .Columns(6).ColumnType = ColumnType.ImageAndText
        .Columns(7).ColumnType = ColumnType.Text
        .Columns(8).ColumnType = ColumnType.Text
        .Columns(9).ColumnType = ColumnType.Text
        .Columns(10).ColumnType = ColumnType.Text

      End With

      With Grid.RootTable.Groups
        ' Grouping works even though BindData hides Profile, Type and SubType; the group rows are
        ' what display these values.
        .Add(New GridEXGroup(Grid.RootTable.Columns("Profile"), Janus.Windows.GridEX.SortOrder.Ascending))
        .Add(New GridEXGroup(Grid.RootTable.Columns("Type"), Janus.Windows.GridEX.SortOrder.Ascending))
        .Add(New GridEXGroup(Grid.RootTable.Columns("SubType"), Janus.Windows.GridEX.SortOrder.Ascending))
      End With

    Else

      With Grid.RootTable

        .Columns(0).ColumnType = ColumnType.ImageAndText
        .Columns(1).ColumnType = ColumnType.Text
        .Columns(2).ColumnType = ColumnType.Text
        .Columns(3).ColumnType = ColumnType.Text
        .Columns(4).ColumnType = ColumnType.ImageAndText
        .Columns(5).ColumnType = ColumnType.Text
        .Columns(6).ColumnType = ColumnType.ImageAndText
        .Columns(7).ColumnType = ColumnType.Text
        .Columns(8).ColumnType = ColumnType.Text
        .Columns(9).ColumnType = ColumnType.Text
        .Columns(10).ColumnType = ColumnType.Text

      End With

      With Grid.RootTable
        .Groups.Add(New GridEXGroup(Grid.RootTable.Columns("Profile"), Janus.Windows.GridEX.SortOrder.Ascending))
      End With

      ' Sorting puts records within each profile group in date order rather than the category
      ' order in which BindData added them.
      With Grid.RootTable.SortKeys
        .Add(New GridEXSortKey(Grid.RootTable.Columns("StartDate"), Janus.Windows.GridEX.SortOrder.Ascending))
      End With

    End If

  End Sub

  ''' <summary>
  ''' Cell offsets from the end assume eleven cells: Count - 7 is Profile (4), Count - 6 is
  ''' ProfileIndex (5), Count - 5 is Type (6). Group index 0 is the Profile grouping; group index 1
  ''' is Type, which exists only in the non-chronological layout.
  ''' </summary>
  Private Sub Grid_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles Grid.FormattingRow
    Select Case e.Row.RowType
      Case Janus.Windows.GridEX.RowType.GroupRow
        If e.Row.Group.Index = 0 Then
          ' The image index is Gender - 1 + 2, so a Gender value of 1 maps to image 2 and 2 to
          ' image 3, leaving images 0 and 1 for Threats and Opportunities; the profile is looked
          ' up through the hidden ProfileIndex cell.
          e.Row.Cells(e.Row.Cells.Count - 7).Image = Me.IL.Images(CInt(vProfiles.Item(CInt(e.Row.Cells(e.Row.Cells.Count - 6).Value)).Gender) - 1 + 2)
        ElseIf e.Row.Group.Index = 1 Then
          Select Case e.Row.Cells(e.Row.Cells.Count - 5).Text
            Case "Threats"
              e.Row.Cells(e.Row.Cells.Count - 5).Image = Me.IL.Images(0)
            Case "Opportunities"
              e.Row.Cells(e.Row.Cells.Count - 5).Image = Me.IL.Images(1)
          End Select
        End If
      Case Janus.Windows.GridEX.RowType.Record
        ' The chronological layout has no Type group, so the type image goes on cell 0, which
        ' FormatGrid makes ImageAndText in that mode.
        If Me.SharedInfo.Presentation.ChronologicalOrder Then
          Select Case e.Row.Cells(e.Row.Cells.Count - 5).Text
            Case "Threats"
              e.Row.Cells(0).Image = Me.IL.Images(0)
            Case "Opportunities"
              e.Row.Cells(0).Image = Me.IL.Images(1)
          End Select
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Rebuilds the whole data source. An eleven-column table gets one row per event for each
  ''' selected profile, category by category, and then the grid retrieves its structure from it.
  ''' Display order comes from FormatGrid's grouping and sorting, not from the insertion order.
  ''' </summary>
  Friend Sub BindData()

    Dim dt As New DataTable("Data")
    Dim dr As DataRow

    With dt
      ' Other code relies on this column order by position: FormatGrid sets types by index,
      ' Grid_FormattingRow reads cells by offset from the end, and the hiding code below hides the
      ' last eight.
      .Columns.Add("StartDate", GetType(DateTime))
      .Columns.Add("EndDate", GetType(DateTime))
      .Columns.Add("Name", GetType(String))
      .Columns.Add("Description", GetType(String))
      .Columns.Add("Profile", GetType(String))
      .Columns.Add("ProfileIndex", GetType(Integer))
      .Columns.Add("Type", GetType(String))
      .Columns.Add("SubType", GetType(String))
      .Columns.Add("ActivityIndex", GetType(Integer))
      .Columns.Add("CycleIndex", GetType(Integer))
      .Columns.Add("ItemType", GetType(Integer))
    End With

    Dim p As Integer
    Dim c As Integer

    'Critical Days
    For p = 0 To Me.SharedInfo.Series.ProfilesCount - 1
      ' Each profile is paired with each cycle; for example, 2 profiles and 3 cycles make 6 calls,
      ' each adding one row per critical day in the date range.
      For c = 0 To Me.SharedInfo.Series.CyclesCount - 1
        Dim cd() As DateTime = Bio.Core.GetCriticalDays(vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)), vCycles(Me.SharedInfo.Series.CyclesKeys(c)), Me.SharedInfo.DateRange)
        Dim i As Integer
        ' UBound of an empty array is -1, so a pair with no critical days adds no rows.
        For i = 0 To UBound(cd)
          dr = dt.NewRow
          dr("StartDate") = cd(i)
          dr("EndDate") = cd(i)
          dr("Name") = vCycles.Item(Me.SharedInfo.Series.CyclesKeys(c)).Name & " Critical Day"
          dr("Description") = "descr"
          dr("Profile") = vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)).FullName
          dr("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(p)
          dr("Type") = "Threats"
          dr("SubType") = "Critical Days"
          ' -1 marks a column that does not apply to this row; GetItem reads CycleIndex for cycle
          ' and phase rows and ActivityIndex only for activity rows.
          dr("ActivityIndex") = -1
          dr("CycleIndex") = Me.SharedInfo.Series.CyclesKeys(c)
          ' Critical days and zero days both use the Cycle item type, so GetItem treats both as a
          ' cycle value on a single date.
          dr("ItemType") = CInt(Item.DocumentItemType.Cycle)
          dt.Rows.Add(dr)
        Next
      Next
    Next

    'Zero Days
    For p = 0 To Me.SharedInfo.Series.ProfilesCount - 1
      For c = 0 To Me.SharedInfo.Series.CyclesCount - 1
        Dim zd() As DateTime = Bio.Core.GetZeroDays(vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)), vCycles(Me.SharedInfo.Series.CyclesKeys(c)), Me.SharedInfo.DateRange)
        Dim i As Integer
        For i = 0 To UBound(zd)
          dr = dt.NewRow
          dr("StartDate") = zd(i)
          dr("EndDate") = zd(i)
          dr("Name") = vCycles.Item(Me.SharedInfo.Series.CyclesKeys(c)).Name & " Zero Day"
          dr("Description") = "descr"
          dr("Profile") = vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)).FullName
          dr("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(p)
          dr("Type") = "Threats"
          dr("SubType") = "Zero Days"
          dr("ActivityIndex") = -1
          dr("CycleIndex") = Me.SharedInfo.Series.CyclesKeys(c)
          dr("ItemType") = CInt(Item.DocumentItemType.Cycle)
          dt.Rows.Add(dr)
        Next
      Next
    Next

    'Down Phases
    For p = 0 To Me.SharedInfo.Series.ProfilesCount - 1
      For c = 0 To Me.SharedInfo.Series.CyclesCount - 1
        ' Phases are date ranges, so StartDate and EndDate can differ, unlike the single-day rows
        ' above.
        Dim d() As Bio.DateRange = Bio.Core.GetDOWNPhases(vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)), vCycles(Me.SharedInfo.Series.CyclesKeys(c)), Me.SharedInfo.DateRange)
        Dim i As Integer
        For i = 0 To UBound(d)
          dr = dt.NewRow
          dr("StartDate") = d(i).StartDate
          dr("EndDate") = d(i).EndDate
          dr("Name") = vCycles.Item(Me.SharedInfo.Series.CyclesKeys(c)).Name & " Down Phase"
          dr("Description") = "descr"
          dr("Profile") = vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)).FullName
          dr("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(p)
          dr("Type") = "Threats"
          dr("SubType") = "Down Phases"
          dr("ActivityIndex") = -1
          dr("CycleIndex") = Me.SharedInfo.Series.CyclesKeys(c)
          dr("ItemType") = CInt(Item.DocumentItemType.DownPhase)
          dt.Rows.Add(dr)
        Next
      Next
    Next

    'Up Phases
    For p = 0 To Me.SharedInfo.Series.ProfilesCount - 1
      For c = 0 To Me.SharedInfo.Series.CyclesCount - 1
        Dim d() As Bio.DateRange = Bio.Core.GetUPPhases(vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)), vCycles(Me.SharedInfo.Series.CyclesKeys(c)), Me.SharedInfo.DateRange)
        Dim i As Integer
        For i = 0 To UBound(d)
          dr = dt.NewRow
          dr("StartDate") = d(i).StartDate
          dr("EndDate") = d(i).EndDate
          dr("Name") = vCycles.Item(Me.SharedInfo.Series.CyclesKeys(c)).Name & " Up Phase"
          dr("Description") = "descr"
          dr("Profile") = vProfiles(Me.SharedInfo.Series.ProfilesKeys(p)).FullName
          dr("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(p)
          ' Up phases are the only cycle-based rows filed under Opportunities.
          dr("Type") = "Opportunities"
          dr("SubType") = "Up Phases"
          dr("ActivityIndex") = -1
          dr("CycleIndex") = Me.SharedInfo.Series.CyclesKeys(c)
          dr("ItemType") = CInt(Item.DocumentItemType.UpPhase)
          dt.Rows.Add(dr)
        Next
      Next
    Next

    'Activities opportunities
    Dim row As Integer
    Dim j As Integer

    ' Activity rows are added only when the presentation's ActivitiesData option is on.
    If Me.SharedInfo.Presentation.ActivitiesData Then

      For row = 0 To Me.SharedInfo.Series.ProfilesCount - 1

        ' Activity data is built for one profile at a time with a one-day step over the shared
        ' date range and activities keys. Each resulting row supplies StartDate, EndDate, Activity
        ' and a database ActivityID.
        Dim Activities As DataTable = Bio.Core.BuildActivitiesDataForRange( _
        vProfiles.Item(Me.SharedInfo.Series.ProfilesKeys(row)), _
        Me.SharedInfo.DateRange, _
        New TimeSpan(1, 0, 0, 0), _
        Me.SharedInfo.ActivitiesKeys, _
        Bio.Core.BuildActivitiesData(New Integer() {Me.SharedInfo.Series.ProfilesKeys(row)}, Me.SharedInfo.ActivitiesKeys, Me.SharedInfo.DateRange, New TimeSpan(1, 0, 0, 0)))

        For j = 0 To Activities.Rows.Count - 1
          dr = dt.NewRow
          dr("StartDate") = Activities.Rows(j)("StartDate")
          dr("EndDate") = Activities.Rows(j)("EndDate")
          dr("Name") = Activities.Rows(j)("Activity")
          dr("Description") = "descr"
          dr("Profile") = vProfiles.Item(Me.SharedInfo.Series.ProfilesKeys(row)).FullName
          dr("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(row)
          dr("Type") = "Opportunities"
          ' The database ID is mapped to the activity's folder name, so each folder becomes its
          ' own SubType group; for example, a folder named X groups under "X Activities".
          dr("SubType") = vActivities.GetByDBID(CLng(Activities.Rows(j)("ActivityID"))).FolderName & " Activities"
          dr("ActivityIndex") = vActivities.GetKeyByDBID(CLng(Activities.Rows(j)("ActivityID")))
          dr("CycleIndex") = -1
          dr("ItemType") = CInt(Item.DocumentItemType.Activity)
          dt.Rows.Add(dr)
        Next

      Next

    End If

    'Moon Threats
    If Me.SharedInfo.Presentation.MoonData Then

      ' Moon threat dates do not depend on the profile, so they are computed once and the same
      ' dates are repeated under every profile.
      Dim mts() As Date = Bio.Core.GetMoonThreats(Me.SharedInfo.DateRange)

      For row = 0 To Me.SharedInfo.Series.ProfilesCount - 1
        For j = 0 To UBound(mts)
          dr = dt.NewRow
          dr("StartDate") = mts(j)
          dr("EndDate") = mts(j)
          dr("Name") = "Full Moon"
          dr("Description") = "descr"
          dr("Profile") = vProfiles.Item(Me.SharedInfo.Series.ProfilesKeys(row)).FullName
          dr("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(row)
          dr("Type") = "Threats"
          dr("SubType") = "Moon"
          dr("ActivityIndex") = -1
          dr("CycleIndex") = -1
          dr("ItemType") = CInt(Item.DocumentItemType.Moon)
          dt.Rows.Add(dr)
        Next
      Next

    End If

    With Grid
      .DataSource = dt
      ' RetrieveStructure regenerates the root table's columns from the new DataTable, which is
      ' why edit types, visibility and FormatGrid are reapplied after it on every bind.
      .RetrieveStructure()
      .RowHeaders = InheritableBoolean.False
    End With

    With Grid.RootTable

      Dim i As Integer

      For i = 0 To .Columns.Count - 1
        .Columns(i).EditType = EditType.NoEdit
      Next

      .GroupMode = GroupMode.Collapsed
      ' Hiding the last eight of eleven columns leaves StartDate, EndDate and Name visible; the
      ' hidden columns still feed grouping, images and GetItem.
      .Columns(.Columns.Count - 1).Visible = False
      .Columns(.Columns.Count - 2).Visible = False
      .Columns(.Columns.Count - 3).Visible = False
      .Columns(.Columns.Count - 4).Visible = False
      .Columns(.Columns.Count - 5).Visible = False
      .Columns(.Columns.Count - 6).Visible = False
      .Columns(.Columns.Count - 7).Visible = False
      .Columns(.Columns.Count - 8).Visible = False
    End With

    ' The groups and sort keys refer to the columns just retrieved, so FormatGrid has to run after
    ' RetrieveStructure.
    FormatGrid()

  End Sub

  ''' <summary>
  ''' Only clicks whose HitTest result is 9 act on a row. A right-click there raises ItemRightClick
  ''' with the current row's item and a screen position. Any other button first raises
  ''' HidePopupMenu, and a left click there makes the row's start date and profile ID the active
  ''' item.
  ''' </summary>
  Private Sub Grid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid.MouseDown
    If e.Button = Windows.Forms.MouseButtons.Right Then
      If Grid.HitTest(e.X, e.Y) = 9 Then
        _rlocation = e.Location
        RaiseEvent ItemRightClick(GetItem, Me.Grid.PointToScreen(e.Location))
      End If
    Else
      RaiseEvent HidePopupMenu()
      If e.Button = Windows.Forms.MouseButtons.Left Then
        If Grid.HitTest(e.X, e.Y) = 9 Then
          ' ProfileIndex is a vProfiles key; SetActiveItem receives the profile's ID, not that
          ' key.
          SetActiveItem(CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("StartDate")), CInt(vProfiles.Item(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ProfileIndex"))).ID))
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Raised on a right-click over a row, with the location converted to screen coordinates.
  ''' </summary>
  Friend Event ItemRightClick(ByVal aItem As Item, ByVal aLocation As System.Drawing.Point)

  ''' <summary>
  ''' Raised on any mouse-down other than the right button.
  ''' </summary>
  Friend Event HidePopupMenu()

  ''' <summary>
  ''' Builds an Item from the grid's current row according to its ItemType column. Profile comes
  ''' from ProfileIndex in every case, and SerieIndex is always -1. Only cycle items compute a
  ''' Value; the others use -101.0. An ItemType that matches no case returns a new Item with none of
  ''' these members assigned.
  ''' </summary>
  Private Function GetItem() As Item

    Dim aItem As New Item

    Select Case CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ItemType"))

      Case Item.DocumentItemType.Activity

        With aItem
          .Type = Item.DocumentItemType.Activity
          .StartDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("StartDate"))
          .EndDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("EndDate"))
          .Activity = vActivities(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ActivityIndex")))
          .Profile = vProfiles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ProfileIndex")))
          .Value = -101.0R
          .SerieIndex = -1
          .Description = Bio.Core.GetActivityText(.Activity, .Profile, New Bio.DateRange(.StartDate, .EndDate))
        End With

      Case Item.DocumentItemType.Cycle

        With aItem
          .Type = Item.DocumentItemType.Cycle
          .StartDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("StartDate"))
          ' Cycle rows are single days, so EndDate equals StartDate and the value is taken at that
          ' date.
          .EndDate = .StartDate
          .Cycle = vCycles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("CycleIndex")))
          .Profile = vProfiles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ProfileIndex")))
          .Value = Bio.Core.GetCycleValueAtDate(.StartDate, .Cycle, .Profile)
          .SerieIndex = -1
          .Description = Bio.Core.GetCycleText(.Cycle, .Value, -1)
        End With

      Case Item.DocumentItemType.Moon

        With aItem
          .Type = Item.DocumentItemType.Moon
          .StartDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("StartDate"))
          .EndDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("EndDate"))
          .Profile = vProfiles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ProfileIndex")))
          ' The moon item has no cycle; its description comes from the moon phase at the row's
          ' date.
          .MoonInfo = Bio.Core.GetMoonInfo(.StartDate)
          .Value = -101.0R
          .SerieIndex = -1
          .Description = .MoonInfo.Phase.Description
        End With

      Case Item.DocumentItemType.DownPhase

        With aItem
          .Type = Item.DocumentItemType.DownPhase
          .StartDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("StartDate"))
          .EndDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("EndDate"))
          .Cycle = vCycles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("CycleIndex")))
          .Profile = vProfiles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ProfileIndex")))
          .Value = -101.0R
          .SerieIndex = -1
          .Description = Bio.Core.GetDownPhaseText(.Profile, .Cycle, New Bio.DateRange(.StartDate, .EndDate))
        End With

      Case Item.DocumentItemType.UpPhase

        With aItem
          .Type = Item.DocumentItemType.UpPhase
          .StartDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("StartDate"))
          .EndDate = CDate(CType(Me.Grid.GetRow.DataRow, DataRowView)("EndDate"))
          .Cycle = vCycles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("CycleIndex")))
          .Profile = vProfiles(CInt(CType(Me.Grid.GetRow.DataRow, DataRowView)("ProfileIndex")))
          .Value = -101.0R
          .SerieIndex = -1
          .Description = Bio.Core.GetUpPhaseText(.Profile, .Cycle, New Bio.DateRange(.StartDate, .EndDate))
        End With

    End Select

    Return aItem

  End Function

End Class
End Namespace
