' Shows biorhythm cycle values, and optionally activities, for the selected profiles as a grouped,
' read-only timeline that can be saved as an image, copied, printed or right-clicked. The
' constructor configures the save dialog and the control, binds once and subscribes to the shared
' change events. BindData rebuilds a flat DataTable from SharedInfo on every call, binds it,
' defines fields, calls FormatTimeline and then the groups. FormatTimeline also runs alone on
' PresentationChanged, so it only restyles items that are already bound. MouseDown stores the
' right-click point in _rlocation, and GetItem reads that point to build the Item sent with
' ItemRightClick.
Option Explicit On

Imports Valmelor.Bio

Namespace Documents
Partial Friend Class DocumentTimeline
    Inherits Document

    ''' <summary>
    ''' Renders the control into a bitmap of the control's size only after the dialog returns OK,
    ''' and picks the encoder from the chosen file's extension; a cancelled dialog creates no
    ''' bitmap.
    ''' </summary>
    Friend Overrides Sub Save()

        Dim l_Result As System.Windows.Forms.DialogResult = _sfd.ShowDialog

        If l_Result = Windows.Forms.DialogResult.OK Then

            Dim l_Format As String

            ' Lower-casing lets a name typed as "chart.PNG" match the ".png" case below.
            l_Format = System.IO.Path.GetExtension(_sfd.FileName).ToLower

            Dim l_bm As New Bitmap(TimeLine.Width, TimeLine.Height)

            TimeLine.DrawToBitmap(l_bm, TimeLine.Bounds)

            ' An extension outside these four cases falls through, so no file is written, but the
            ' bitmap is still disposed below.
            Select Case l_Format
                Case ".jpg"
                    l_bm.Save(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case ".png"
                    l_bm.Save(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Png)
                Case ".gif"
                    l_bm.Save(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                Case ".bmp"
                    l_bm.Save(_sfd.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            End Select
            l_bm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same rendering as Save but puts the image on the clipboard instead of a file.
    ''' </summary>
    Friend Overrides Sub Copy()

        Dim l_bm As New Bitmap(TimeLine.Width, TimeLine.Height)

        TimeLine.DrawToBitmap(l_bm, TimeLine.Bounds)

        Windows.Forms.Clipboard.SetImage(l_bm)

    End Sub

    ''' <summary>
    ''' These capability checks unconditionally report that print preview, save, copy and print are
    ''' all available for this view.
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
    ''' InitializeComponent has to run before the TimeLine block below because it creates the
    ''' control; _sfd is created by its field initializer, so it can be configured even earlier.
    ''' </summary>
    Friend Sub New(ByVal aSharedInfo As SharedInfo)
        MyBase.New(aSharedInfo, True, True, False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        With _sfd
            .DefaultExt = "jpg"
            .Title = "Save Timeline"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            .Filter = "Jpeg Image (*.jpg)|*.jpg|Portable Network Graphics (*.png)|*.png|" + _
                      "Graphics Interchange Format (*.gif)|*.gif|" + _
                      "Windows Bitmap (*.bmp)|*.bmp"
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With

        ' Add any initialization after the InitializeComponent() call.
        With Me.TimeLine
            ' Dropping, editing and item dragging are switched off, so the user cannot change the
            ' generated rows that BindData replaces on every rebuild.
            .AllowDrop = False
            .AllowEdit = False
            .AllowItemDrag = Janus.Windows.TimeLine.AllowItemDrag.None
            .BorderStyle = Janus.Windows.TimeLine.BorderStyle.FixedSingle
        End With

        ' Bind data and wire-up events
        BindData()
        ' Data and value-presentation changes rebuild the whole table, while presentation changes
        ' only restyle current items; RemoveHandlers must detach these same three delegates, or
        ' the shared source keeps calling into this document.
        AddHandler DataChanged, AddressOf BindData
        AddHandler PresentationChanged, AddressOf FormatTimeline
        AddHandler ValuePresentationChanged, AddressOf BindData
    End Sub

    ''' <summary>
    ''' Mirrors the constructor's subscriptions and then clears the base class's own handlers, so
    ''' callers should invoke it before discarding the document.
    ''' </summary>
    Public Sub RemoveHandlers()
        ' Unwire events.
        RemoveHandler DataChanged, AddressOf BindData
        RemoveHandler PresentationChanged, AddressOf FormatTimeline
        RemoveHandler ValuePresentationChanged, AddressOf BindData
        ' Remove handlers in base class.
        Me.RemoveBaseHandlers()
    End Sub

#Region " Print "

    ''' <summary>
    ''' Each read reconfigures the same jPrintDocument, so profile names and the collapsed-rows
    ''' setting are picked up again for every print or preview.
    ''' </summary>
    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument
        Get
            With Me.jPrintDocument
                ' Setup Print document name and defaults
                .DocumentName = "Biorhythms Timeline for " + ProfilesNamesToString(Me.SharedInfo.Series.ProfilesKeys)
                .PrinterSettings.DefaultPageSettings.Landscape = True
                ' A PageSettings built from the printer settings starts from that printer's
                ' defaults; landscape is set on it as well as on the printer defaults before it
                ' becomes the document default.
                Dim l_PgSettings As New System.Drawing.Printing.PageSettings(.PrinterSettings)
                l_PgSettings.Landscape = True
                .DefaultPageSettings = l_PgSettings
                ' User settings
                .PrintCollapsedRows = My.Settings.ViewsPrintCollapsedRows
            End With

            Return Me.jPrintDocument
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Identifies this document as the timeline kind.
    ''' </summary>
    Public ReadOnly Property DocType() As Valmelor.Bio.DocType
        Get
            Return Valmelor.Bio.DocType.Timeline
        End Get
    End Property

    ''' <summary>
    ''' Both branches set the same line style; only the GridLines value depends on the Grid flag.
    ''' </summary>
    Private Sub SetupGridLines()

        ' -----------------------------------------------------------------------
        ' Description: Setup gridlines based on the presentation.Grid setting.
        ' Created    : 9/28/2005
        ' -----------------------------------------------------------------------

        If Me.SharedInfo.Presentation.Grid Then
            TimeLine.GridLines = CType(0, Janus.Windows.TimeLine.GridLines)
            TimeLine.GridLineStyle = CType(1, Janus.Windows.TimeLine.GridLineStyle)
        Else
            Me.TimeLine.GridLines = CType(3, Janus.Windows.TimeLine.GridLines)
            TimeLine.GridLineStyle = CType(1, Janus.Windows.TimeLine.GridLineStyle)
        End If
    End Sub

    ''' <summary>
    ''' Holds the tier setting so that BindData can reapply it each time it rebuilds the control.
    ''' </summary>
    Private _timescaletiers As Janus.Windows.TimeLine.TimescaleTiers = CType(2, Janus.Windows.TimeLine.TimescaleTiers)

    ''' <summary>
    ''' The setter applies the value to the control immediately and also stores it for later
    ''' rebuilds.
    ''' </summary>
    Friend Property TimeScaleTiers() As Janus.Windows.TimeLine.TimescaleTiers
        Get
            Return _timescaletiers
        End Get
        Set(ByVal value As Janus.Windows.TimeLine.TimescaleTiers)
            _timescaletiers = value
            Me.TimeLine.TimescaleTiers = value
        End Set
    End Property

    ''' <summary>
    ''' Works only on items already bound, so BindData calls it after setting DataSource; as the
    ''' PresentationChanged handler it restyles the current items without rebuilding data.
    ''' </summary>
    Private Sub FormatTimeline()

        ' -----------------------------------------------------------------------
        ' Description:  procedure to standardize format options for the
        '               timeline control.
        ' Created    : 8/15/2005
        ' -----------------------------------------------------------------------
        SetupGridLines()

        Me.TimeLine.TimeFormat = Janus.Windows.TimeLine.TimeFormat.ShortDate
        Me.TimeLine.ShowWeekNumbers = Me.SharedInfo.Presentation.WeekNumbers

        Dim l_val As Double
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' For the two image modes, each Cycles item's number is recovered from its text by
        ' dropping the last character, the "%" added by BindData, so "73.5%" gives 73.5 and
        ' selects the image from the chosen image set; both the formatting and CDbl use the
        ' current culture, so they agree.
        Select Case Me.SharedInfo.Presentation.ValuePresentation
            Case ValuePresentationType.ImageOnly
                ' Image-only rows are the image height plus 2, while text-and-image rows below are
                ' exactly the image height.
                Me.TimeLine.RowHeight = Me.SharedInfo.Presentation.ImageSize.Height + 2

                For i = 0 To Me.TimeLine.Items.Count - 1
                    If Me.TimeLine.Items.Item(i).DataRow.Item("EntryType") = "Cycles" Then
                        l_val = CDbl(Microsoft.VisualBasic.Left(Me.TimeLine.Items.Item(i).Text, Len(Me.TimeLine.Items.Item(i).Text) - 1))
                        Me.TimeLine.Items(i).Image = vImageSets.Item(Me.SharedInfo.Presentation.ImageIndex).Image(l_val, Me.SharedInfo.Presentation.ImageSize)
                    End If
                Next

            Case ValuePresentationType.TextAndImage
                Me.TimeLine.RowHeight = Me.SharedInfo.Presentation.ImageSize.Height

                For j = 0 To Me.TimeLine.Items.Count - 1
                    If Me.TimeLine.Items.Item(j).DataRow.Item("EntryType") = "Cycles" Then
                        l_val = CDbl(Microsoft.VisualBasic.Left(Me.TimeLine.Items.Item(j).Text, Len(Me.TimeLine.Items.Item(j).Text) - 1))
                        Me.TimeLine.Items(j).Image = vImageSets.Item(Me.SharedInfo.Presentation.ImageIndex).Image(l_val, Me.SharedInfo.Presentation.ImageSize)
                    End If
                Next

            ' Text-only mode assigns no cycle images; rows are 20 high unless moon data is on,
            ' when they need room for the moon icon.
            Case ValuePresentationType.TextOnly
                If Not Me.SharedInfo.Presentation.MoonData Then
                    Me.TimeLine.RowHeight = 20
                Else
                    Me.TimeLine.RowHeight = Me.SharedInfo.Presentation.ImageSize.Height + 2
                End If

        End Select

        If Me.SharedInfo.Presentation.MoonData Then
            For k = 0 To Me.TimeLine.Items.Count - 1
                If Me.TimeLine.Items.Item(k).DataRow.Item("EntryType") = "Moon" Then
                    Me.TimeLine.Items(k).Image = MiscFunctions.GetIcon(Application.StartupPath & "\Templates\images\moon\ui\full\" & Me.TimeLine.Items(k).DataRow.Item("Value") & ".ico", Me.SharedInfo.Presentation.ImageSize)
                End If
            Next
        End If

    End Sub

#Region " Data Connections "

    ''' <summary>
    ''' One dialog instance is reused by every Save; the constructor sets its title, filters,
    ''' default extension and start folder.
    ''' </summary>
    Private _sfd As New Vista.SaveFileDialog

    ''' <summary>
    ''' Rebuilds the table, binding, fields and groups from scratch on every call, so any earlier
    ''' per-item images are replaced.
    ''' </summary>
    Friend Sub BindData()

        ' -----------------------------------------------------------------------
        '   Description: the data format is basically a flat table filled with
        '                data to be displayed in the timeline
        ' Created    : 8/22/2005
        ' -----------------------------------------------------------------------

        ' behaviors and timescale configuration
        With Me.TimeLine
            .MouseWheelBehavior = My.Settings.ViewsTimelineMouseWheelBehavior
            .TimescaleTiers = Me._timescaletiers

            ' Setup date range
            If Me.SharedInfo.DateRange.StartDate >= .MaxDate Then
                .MaxDate = Me.SharedInfo.DateRange.EndDate
                .MinDate = Me.SharedInfo.DateRange.StartDate
            ElseIf Me.SharedInfo.DateRange.EndDate <= .MinDate Then
                .MinDate = Me.SharedInfo.DateRange.StartDate
                .MaxDate = Me.SharedInfo.DateRange.EndDate
            Else
                .MinDate = Me.SharedInfo.DateRange.StartDate
                .MaxDate = Me.SharedInfo.DateRange.EndDate
            End If

            ' Set the intervals according to the daterange
            Dim ts As TimeSpan = Me.SharedInfo.TimeInterval
            ' Intervals of a day or more get one tier set; shorter intervals get finer tiers, and
            ' an hour or less the finest.
            Select Case ts.TotalHours
                ' For example, a 24-hour interval takes this case, a 6-hour interval the next, and
                ' 1 hour or 0.5 hours the last.
                Case Is >= 24
                    Me.TimeLine.BottomTier.Interval = CType(3, Janus.Windows.TimeLine.TimeLineInterval)
                    Me.TimeLine.MiddleTier.Interval = CType(2, Janus.Windows.TimeLine.TimeLineInterval)
                    Me.TimeLine.TopTier.Interval = CType(1, Janus.Windows.TimeLine.TimeLineInterval)

                Case Is > 1
                    Me.TimeLine.BottomTier.Interval = CType(4, Janus.Windows.TimeLine.TimeLineInterval)
                    Me.TimeLine.MiddleTier.Interval = CType(3, Janus.Windows.TimeLine.TimeLineInterval)
                    Me.TimeLine.TopTier.Interval = CType(2, Janus.Windows.TimeLine.TimeLineInterval)

                Case Is <= 1
                    Me.TimeLine.BottomTier.Interval = CType(5, Janus.Windows.TimeLine.TimeLineInterval)
                    Me.TimeLine.MiddleTier.Interval = CType(4, Janus.Windows.TimeLine.TimeLineInterval)
                    Me.TimeLine.TopTier.Interval = CType(3, Janus.Windows.TimeLine.TimeLineInterval)

            End Select
        End With

        ' build datasource
        Dim l_DataTable As New DataTable("Data")

        ' Cycle and activity rows share one schema: for activities, Cycle holds the activity name,
        ' CycleType the folder, and CycleID the activity ID, while SerieIndex -1 marks a row that
        ' is not a series.
        With l_DataTable
            .Columns.Add("ID", GetType(Integer))
            .Columns.Add("StartDate", GetType(Date))
            .Columns.Add("EndDate", GetType(Date))
            .Columns.Add("Cycle", GetType(String))
            .Columns.Add("CycleType", GetType(String))
            .Columns.Add("EntryType", GetType(String))
            .Columns.Add("Profile", GetType(String))
            .Columns.Add("ProfileIndex", GetType(Integer))
            .Columns.Add("Value", GetType(Double))
            .Columns.Add("Text", GetType(String))
            .Columns.Add("CycleID", GetType(Integer))
            .Columns.Add("SerieIndex", GetType(Integer))
        End With

        Dim l_prow As DataRow
        Dim l_vrow As DataRow
        Dim l_col As Integer
        Dim p As Integer
        Dim i As Integer
        Dim y As Integer
        Dim dp As Integer

        l_col = 0
        ' Number of decimal places used when rounding the displayed value in each cycle row's
        ' Text.
        dp = My.Settings.ViewsValueDecimalPlaces

        ' Produces one row per date, profile and cycle, so 10 dates, 2 profiles and 3 cycles give
        ' 60 rows.
        For Each l_vrow In Me.SharedInfo.Data.CyclesData.Rows
            For i = 1 To Me.SharedInfo.Series.ProfilesCount
                For y = 1 To Me.SharedInfo.Series.CyclesCount

                    ' Cycle values are read by position starting at column 1, profile by profile;
                    ' with 3 cycles, profile 2's first cycle gives p = 3*1+1 = 4 and SerieIndex 3.
                    p = (Me.SharedInfo.Series.CyclesCount * (i - 1)) + y

                    ' IDs run from 1 across every cycle row; the activity numbering below
                    ' continues from this count.
                    l_col += 1

                    l_prow = l_DataTable.NewRow()
                    l_prow.Item("ID") = l_col
                    l_prow.Item("StartDate") = l_vrow.Item("Date")
                    l_prow.Item("EndDate") = l_vrow.Item("Date")

                    l_prow.Item("EntryType") = "Cycles"
                    l_prow.Item("Profile") = vProfiles.Item(Me.SharedInfo.Series.ProfilesKeys(i - 1)).FullName
                    l_prow.Item("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(i - 1)
                    l_prow.Item("Cycle") = Me.SharedInfo.Series(y - 1).Cycle.Name
                    l_prow.Item("CycleType") = Me.SharedInfo.Series(y - 1).Cycle.Type.ToString
                    l_prow.Item("Value") = l_vrow.Item(p)
                    ' The trailing "%" is what FormatTimeline strips to parse the value back; with
                    ' 1 decimal place, 73.46 becomes "73.5%".
                    l_prow.Item("Text") = Math.Round(l_vrow.Item(p), dp) & "%"
                    l_prow.Item("CycleID") = Me.SharedInfo.Series(y - 1).Cycle.ID
                    l_prow.Item("SerieIndex") = p - 1

                    l_DataTable.Rows.Add(l_prow)

                Next
            Next
        Next

        ' add activities
        If Me.SharedInfo.Presentation.ActivitiesData Then

            ' iterate thru profiles
            Dim profindex As Integer
            Dim xx As Bio.Profile
            Dim dtActData As DataTable

            ' Activity rows are built per profile over the shared date range in one-day steps.
            For profindex = 1 To Me.SharedInfo.Series.ProfilesCount

                xx = vProfiles.Item(Me.SharedInfo.Series.ProfilesKeys(profindex - 1))
                dtActData = BuildActivitiesDataForRange(xx, _
                                                        Me.SharedInfo.DateRange, _
                                                        New TimeSpan(1, 0, 0, 0), _
                                                        Me.SharedInfo.ActivitiesKeys, _
                                                        Me.SharedInfo.Data.ActivitiesData)

                Dim ic As Integer
                ' Starting from the current row count, after cycle rows and any earlier profile's
                ' activity rows, keeps IDs unique and consecutive.
                ic = l_DataTable.Rows.Count

                Dim d As Integer
                For d = 0 To dtActData.Rows.Count - 1
                    l_prow = l_DataTable.NewRow
                    ic += 1

                    l_prow.Item("ID") = ic
                    l_prow.Item("StartDate") = dtActData.Rows(d)("StartDate")
                    l_prow.Item("EndDate") = dtActData.Rows(d)("EndDate")
                    l_prow.Item("Cycle") = dtActData.Rows(d)("Activity")
                    l_prow.Item("CycleType") = dtActData.Rows(d)("Folder")
                    l_prow.Item("EntryType") = "Activities"
                    l_prow.Item("Profile") = vProfiles.Item(Me.SharedInfo.Series.ProfilesKeys(profindex - 1)).FullName
                    l_prow.Item("ProfileIndex") = Me.SharedInfo.Series.ProfilesKeys(profindex - 1)
                    ' Activities carry a fixed Value of 1 and no series index; their Text is the
                    ' activity name, not a percentage.
                    l_prow.Item("Value") = 1
                    l_prow.Item("Text") = dtActData.Rows(d)("Activity")
                    l_prow.Item("CycleID") = dtActData.Rows(d)("ActivityID")
                    l_prow.Item("SerieIndex") = -1
                    l_DataTable.Rows.Add(l_prow)

                Next
            Next

        End If
        ' The member names set next must match column names in this table.
        TimeLine.DataSource = l_DataTable

        ' setup dataswith to field and group definitions
        TimeLine.StartTimeMember = "StartDate"
        TimeLine.EndTimeMember = "EndDate"
        TimeLine.TextMember = "Text"

        ' define the fields

        TimeLine.Fields.Clear()
        ' Field order matters: Fields(0) to Fields(3) become the group levels, and the
        ' FormattingGroupRow handler treats group 0 as Profile, while Fields(4), Text, is the
        ' field that carries item images.
        TimeLine.Fields.Add(New Janus.Windows.TimeLine.TimeLineField("Profile"))
        TimeLine.Fields.Add(New Janus.Windows.TimeLine.TimeLineField("EntryType"))
        TimeLine.Fields.Add(New Janus.Windows.TimeLine.TimeLineField("CycleType"))
        TimeLine.Fields.Add(New Janus.Windows.TimeLine.TimeLineField("Cycle"))
        TimeLine.Fields.Add(New Janus.Windows.TimeLine.TimeLineField("Text"))
        TimeLine.Fields(4).ItemsImage = True

        ' Runs after binding so the items exist to receive images, and before the groups are
        ' rebuilt.
        FormatTimeline()

        ' define the group levels
        TimeLine.Groups.Clear()
        ' Nesting is Profile, then EntryType, then CycleType, then Cycle.
        TimeLine.Groups.Add(New Janus.Windows.TimeLine.TimeLineGroup(TimeLine.Fields(0)))
        TimeLine.Groups.Add(New Janus.Windows.TimeLine.TimeLineGroup(TimeLine.Fields(1)))
        TimeLine.Groups.Add(New Janus.Windows.TimeLine.TimeLineGroup(TimeLine.Fields(2)))
        TimeLine.Groups.Add(New Janus.Windows.TimeLine.TimeLineGroup(TimeLine.Fields(3)))

    End Sub

    ''' <summary>
    ''' Array.Find takes the first profile key whose full name matches, so two selected profiles
    ''' with the same full name both get the first one's gender image.
    ''' </summary>
    Private Sub TimeLine_FormattingGroupRow(ByVal sender As Object, ByVal e As Janus.Windows.TimeLine.FormattingGroupRowEventArgs) Handles TimeLine.FormattingGroupRow

        ' -----------------------------------------------------------------------
        ' Description: Add gender images to profile group header rows.
        ' Created    : 7/9/2006
        ' -----------------------------------------------------------------------

        ' default the group header image depending on gender
        If e.GroupRow.Group.Index = 0 Then
            ' A profile header's value is the profile's full name, as BindData fills the Profile
            ' field; headers come in the timeline's own order and may be formatted again. Gender
            ' minus 1 indexes IL, so 1 gives male.png and 2 gives female.png.
            e.GroupRow.Image = IL.Images(CInt(vProfiles.Item(Array.Find(Me.SharedInfo.Series.ProfilesKeys, Function(k) vProfiles.Item(k).FullName = CStr(e.GroupRow.Value))).Gender) - 1)
        End If

    End Sub

#End Region

#Region " Mouse Events "

    ''' <summary>
    ''' Carries the Item built for the clicked row and the click point converted to screen
    ''' coordinates.
    ''' </summary>
    Friend Event ItemRightClick(ByVal aItem As Item, ByVal aLocation As Point)
    Friend Event HidePopupMenu()

    ''' <summary>
    ''' Builds its result from the item under _rlocation, so it is only meaningful right after a
    ''' right-click on an item has stored that point.
    ''' </summary>
    Private Function GetItem() As Item

        Dim l_item As New Item
        With l_item
            Dim l_row As Janus.Windows.TimeLine.TimeLineItem = Me.TimeLine.GetItemAt(_rlocation)
            .StartDate = l_row.StartTime
            .EndDate = l_row.EndTime
            ' ProfileIndex holds the profile key written by BindData, which is also the lookup key
            ' into vProfiles.
            .Profile = vProfiles.Item(CInt(l_row.DataRow.Item("ProfileIndex")))

            Select Case l_row.DataRow.Item("EntryType").ToString
                Case "Cycles"
                    .Type = Item.DocumentItemType.Cycle
                    ' For cycle rows CycleID is the cycle's ID; for activity rows the same column
                    ' holds the activity's database ID, read as Long.
                    .Cycle = vCycles.DBItem(CInt(l_row.DataRow.Item("CycleID")))
                    .Value = CDbl(l_row.DataRow.Item("Value"))
                    .Description = GetCycleText(.Cycle, .Value, -1)
                    .SerieIndex = CInt(l_row.DataRow.Item("SerieIndex"))
                Case "Activities"
                    .Type = Item.DocumentItemType.Activity
                    .Activity = vActivities.GetByDBID(CLng(l_row.DataRow.Item("CycleID")))
                    ' Non-cycle items get Value -101 and SerieIndex -1 instead of data taken from
                    ' the row.
                    .Value = -101
                    .Description = GetActivityText(.Activity, .Profile, New DateRange(.StartDate, _
                                                                                      .EndDate))
                    .SerieIndex = -1
                Case "Moon"
                    .Type = Item.DocumentItemType.Moon
                    .Value = -101
                    .SerieIndex = -1
                    ' Moon details are computed from the item's start date rather than read from
                    ' the row.
                    .MoonInfo = GetMoonInfo(.StartDate)
                    .Description = .MoonInfo.Phase.Description
            End Select

        End With

        Return l_item
    End Function

    ''' <summary>
    ''' Client coordinates of the last right-click on an item, written by MouseDown and read by
    ''' GetItem.
    ''' </summary>
    Private _rlocation As Point

    Private Sub TimeLine_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TimeLine.MouseDown

        ' display popup menus for items

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Right-clicks act only when the hit test returns the area value compared here;
            ' anywhere else nothing is raised.
            If TimeLine.HitTest(e.X, e.Y) = CType(3, Janus.Windows.TimeLine.TimeLineArea) Then

                _rlocation = e.Location

                ' Clears every selection before selecting the clicked item, so only that item is
                ' highlighted while the popup menu shows.
                For i As Integer = 0 To TimeLine.Items.Count - 1
                    TimeLine.Items(i).Selected = False
                Next
                TimeLine.GetItemAt(e.Location).Selected = True

                ' trigger the event that will ultimately notify the main form
                ' to show the popup menu.
                RaiseEvent ItemRightClick(GetItem, TimeLine.PointToScreen(e.Location))
            End If

        Else

            ' raise event to hide popup menu
            RaiseEvent HidePopupMenu()

            ' Set the active item
            If e.Button = Windows.Forms.MouseButtons.Left AndAlso _
                TimeLine.HitTest(e.X, e.Y) = CType(3, Janus.Windows.TimeLine.TimeLineArea) Then

                ' A left-click on an item sets the active date and profile; the stored profile key
                ' is turned into the profile's ID through vProfiles before being passed on.
                SetActiveItem(CDate(TimeLine.GetItemAt(e.Location).DataRow.Item("StartDate")), _
                              CInt(vProfiles.Item(CInt(TimeLine.GetItemAt(e.Location).DataRow.Item("ProfileIndex"))).ID))
            End If

        End If
    End Sub


#End Region

End Class
End Namespace
