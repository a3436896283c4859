' Builds the main window's document area and runs its startup: fMain_Load loads data in a fixed
' order while reporting splash progress, fills the image-set gallery, then opens a first graph
' document through NewDocument. NewDocument builds the requested document type, wires its
' right-click events to the shared item popup and hands it to CreateDocumentUI, which adds it as a
' tab on a single document bar. A right-click stores the item in _ActiveDocumentItem, and the
' popup's rating buttons then read and write the journal entry keyed by that item's start date,
' profile and cycle. Image-set buttons carry a running index in Tag, and a click writes it into
' the active document's presentation.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports DevComponents.DotNetBar
Imports Valmelor.Documents
Imports Valmelor.Bio

Partial Class fMain
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Builds one document of the given type on aSDI and shows it focused. Graph, chart, grid,
    ''' timeline and calendar documents route item right-clicks to the shared popup; report, text,
    ''' threats-and-opportunities and journal documents get no right-click handler here.
    ''' </summary>
    Private Sub NewDocument(ByVal aType As DocType, ByVal aSDI As SharedInfo)
        Dim xNewDoc As Object
        Dim xIconIndex As Integer

        Select Case aType
            Case DocType.Graph
                xNewDoc = New DocumentGraph(aSDI)
                AddHandler DirectCast(xNewDoc, DocumentGraph).ItemRightClick, AddressOf DocumentItemRightClickHandler
                ' xIconIndex selects the tab image in ILViewsSmall: 0 to 6 in case order, but 10
                ' for threats-and-opportunities and 9 for journal.
                xIconIndex = 0
            Case DocType.Chart
                xNewDoc = New DocumentChart(aSDI)
                AddHandler DirectCast(xNewDoc, DocumentChart).ItemRightClick, AddressOf DocumentItemRightClickHandler
                xIconIndex = 1
            Case DocType.Grid
                xNewDoc = New DocumentGrid(aSDI)
                AddHandler DirectCast(xNewDoc, DocumentGrid).ItemRightClick, AddressOf DocumentItemRightClickHandler
                ' Only the grid raises HidePopupMenu, which closes the popup menu through
                ' DocumentItemHidePopupMenuHandler.
                AddHandler DirectCast(xNewDoc, DocumentGrid).HidePopupMenu, AddressOf DocumentItemHidePopupMenuHandler
                xIconIndex = 2
            Case DocType.Timeline
                xNewDoc = New DocumentTimeline(aSDI)
                AddHandler DirectCast(xNewDoc, DocumentTimeline).ItemRightClick, AddressOf DocumentItemRightClickHandler
                xIconIndex = 3
            Case DocType.Calendar
                xNewDoc = New DocumentCalendar(aSDI)
                AddHandler DirectCast(xNewDoc, DocumentCalendar).ItemRightClick, AddressOf DocumentItemRightClickHandler
                xIconIndex = 4
            Case DocType.Report
                xNewDoc = New DocumentReport(aSDI)
                xIconIndex = 5
            Case DocType.Text
                xNewDoc = New DocumentText(aSDI)
                xIconIndex = 6
            Case DocType.ThreatsOpportunities
                xNewDoc = New DocumentTOs(aSDI)
                xIconIndex = 10
            Case DocType.Journal
                xNewDoc = New DocumentJournal(aSDI)
                xIconIndex = 9
        End Select

        AddDocumentHandlers(CType(xNewDoc, Document))

        With CType(xNewDoc, Document)
            .Dock = DockStyle.Fill

            ' With shared info given, its Presentation object is assigned to the document. Without
            ' it, only the image index on the document's presentation is set, from the default
            ' image set setting.
            If aSDI IsNot Nothing Then
                .SharedInfo.Presentation = aSDI.Presentation
            Else
                .SharedInfo.Presentation.ImageIndex = My.Settings.UIDefaultImageSet
            End If
        End With

        CreateDocumentUI(CType(xNewDoc, Document), xIconIndex, True)
    End Sub

    ''' <summary>
    ''' Wraps the document in a panel and a dock tab on bar 0, so every document shares one tab
    ''' strip. aAutoFocus selects and focuses the new tab, and _OpenDocsCount is incremented either
    ''' way.
    ''' </summary>
    Private Sub CreateDocumentUI(ByVal aDoc As Document, ByVal aIconIndex As Integer, Optional ByVal aAutoFocus As Boolean = True)
        Dim xDCI As DevComponents.DotNetBar.DockContainerItem
        Dim xDCont As DevComponents.DotNetBar.PanelDockContainer
        Dim i As Integer
        Dim x As Integer

        ' The first call creates the bar. It docks only in the document area and cannot undock, so
        ' documents stay tabs on one strip.
        If DockMan.Bars.Count = 0 Then
            Dim bar As Bar = New Bar()
            With bar
                .AlwaysDisplayDockTab = True
                .CanDockDocument = True
                .CanDockLeft = False
                .CanDockTop = False
                .CanDockRight = False
                .CanDockBottom = False
                .CanUndock = False
                .DockTabAlignment = eTabStripAlignment.Top
                .DockSide = eDockSide.Document
                .LayoutType = eLayoutType.DockContainer
                .Stretch = True
                .Style = eDotNetBarStyle.Office2007
                .ColorScheme.BarBackground = Color.FromArgb(198, 219, 250)
                .ColorScheme.BarBackground2 = Color.FromArgb(198, 219, 250)
                .TabStop = False
            End With

            DockMan.Bars.Add(bar)
        End If

        xDCI = New DockContainerItem
        With xDCI
            .Text = aDoc.SharedInfo.Title
            .Image = ILViewsSmall.Images(aIconIndex)
        End With

        xDCont = New DevComponents.DotNetBar.PanelDockContainer
        With xDCont
            .Controls.Add(aDoc)
            .TabIndex = 1
            .Padding = New Padding(0)
            With .Style
                .Border = eBorderType.None
                .MarginLeft = 0
                .MarginRight = 0
            End With
        End With

        aDoc.Dock = DockStyle.Fill
        ' The counter is raised before naming, so the first document is named doc_1, the second
        ' doc_2.
        vCreatedDocuments += 1
        aDoc.Name = "doc_" & vCreatedDocuments

        xDCI.Control = xDCont

        '// Make sure event is added onèy once!
        For i = 0 To DockMan.Bars.Count - 1
            Try
                ' Removing first and then adding in the next loop leaves each bar with one
                ' DockTabChange subscription, however many documents are created; the empty Catch
                ' swallows any error from the removal.
                RemoveHandler DockMan.Bars.Item(i).DockTabChange, AddressOf DocumentDockBarTabChangedH
            Catch : End Try
        Next

        For x = 0 To DockMan.Bars.Count - 1
            AddHandler DockMan.Bars.Item(x).DockTabChange, AddressOf DocumentDockBarTabChangedH
        Next

        DockMan.Bars.Item(0).Items.Add(xDCI)

        ' Showing a hidden bar lays it out; a bar already visible needs RecalcLayout so the new
        ' tab appears.
        If Not DockMan.Bars.Item(0).Visible Then
            DockMan.Bars.Item(0).Visible = True
        Else
            DockMan.Bars.Item(0).RecalcLayout()
        End If

        If aAutoFocus Then
            '// Activate newly created doc item
            _ActiveDocumentInfo.DockContainerItem = DirectCast(DockMan.Bars.Item(0).Items.Item(DockMan.Bars.Item(0).Items.Count - 1), DockContainerItem)

            '// Activate newly created doc
            With DirectCast(DirectCast(DockMan.Bars.Item(0).Items.Item(DockMan.Bars.Item(0).Items.Count - 1), DockContainerItem).Control, PanelDockContainer)
                .Focus()
                .Controls(0).Focus()
                .Controls(0).TabIndex = 1
            End With

            ' The item just added is last in bar 0, so Count - 1 is its tab index.
            DockMan.Bars.Item(0).TabIndex = 1
            DockMan.Bars.Item(0).SelectedDockTab = DockMan.Bars.Item(0).Items.Count - 1
        End If

        _OpenDocsCount += 1
    End Sub

    ''' <summary>
    ''' Moves the start date tabs to the active document's date, then selects the profile tab whose
    ''' Tag equals the active profile's key. No match selects tab 0, and with two or more matches
    ''' the last one wins. Example: tags 0, 3, 5 and active key 3 select index 1.
    ''' </summary>
    Private Sub ActiveItemChangedHandler()
        Dim xIndexToSelect As Integer

        UpdateTabsStartDate(ActiveDocument.ActiveDate)

        '// Switch Tabs to current profile
        If Tabs.Tabs.Count > 1 Then
            xIndexToSelect = 0

            For i As Integer = 0 To Tabs.Tabs.Count - 1
                If CType(Tabs.Tabs(i).Tag, Integer) = vProfiles.GetKeyByDBID(ActiveDocument.ActiveProfileID) Then
                    xIndexToSelect = i
                End If
            Next

            Tabs.SelectedTab = Tabs.Tabs(xIndexToSelect)
        End If
    End Sub

    ''' <summary>
    ''' Rating buttons save a journal entry for the right-clicked cycle item, keyed by its start
    ''' date, profile ID and cycle ID, the same key mDI_PopupOpen looks up. br0 stores 0; br1 to br5
    ''' store GetMidValueForIconIndex of their own number.
    ''' </summary>
    Private Sub br0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles br0.Click
        MiscFunctions.SaveJournalEntry(_ActiveDocumentItem.StartDate, CInt(_ActiveDocumentItem.Profile.ID), _ActiveDocumentItem.Cycle.ID, 0, "")
    End Sub

    Private Sub br1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles br1.Click
        MiscFunctions.SaveJournalEntry(_ActiveDocumentItem.StartDate, CInt(_ActiveDocumentItem.Profile.ID), _ActiveDocumentItem.Cycle.ID, GetMidValueForIconIndex(1), "")
    End Sub

    Private Sub br2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles br2.Click
        MiscFunctions.SaveJournalEntry(_ActiveDocumentItem.StartDate, CInt(_ActiveDocumentItem.Profile.ID), _ActiveDocumentItem.Cycle.ID, GetMidValueForIconIndex(2), "")
    End Sub

    Private Sub br3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles br3.Click
        MiscFunctions.SaveJournalEntry(_ActiveDocumentItem.StartDate, CInt(_ActiveDocumentItem.Profile.ID), _ActiveDocumentItem.Cycle.ID, GetMidValueForIconIndex(3), "")
    End Sub

    Private Sub br4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles br4.Click
        MiscFunctions.SaveJournalEntry(_ActiveDocumentItem.StartDate, CInt(_ActiveDocumentItem.Profile.ID), _ActiveDocumentItem.Cycle.ID, GetMidValueForIconIndex(4), "")
    End Sub

    Private Sub br5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles br5.Click
        MiscFunctions.SaveJournalEntry(_ActiveDocumentItem.StartDate, CInt(_ActiveDocumentItem.Profile.ID), _ActiveDocumentItem.Cycle.ID, GetMidValueForIconIndex(5), "")
    End Sub

    ''' <summary>
    ''' Opens the comment editor for the item last right-clicked.
    ''' </summary>
    Private Sub bComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bComment.Click
        ShowJournalCommentEditor(_ActiveDocumentItem)
    End Sub

    Private Sub DocumentItemHidePopupMenuHandler()
        mDI.ClosePopup()
    End Sub

    ''' <summary>
    ''' Stores the item for the popup's buttons. Rating images and the comment button are shown only
    ''' for cycle items, then the popup opens at the given point.
    ''' </summary>
    Private Sub DocumentItemRightClickHandler(ByVal aItem As Item, ByVal aLocation As Point)
        Dim xEnable As Boolean

        _ActiveDocumentItem = aItem

        xEnable = aItem.Type = Item.DocumentItemType.Cycle
        lRating.Visible = xEnable
        icRating.Visible = xEnable
        bComment.Visible = xEnable

        mDI.PopupMenu(aLocation)
    End Sub

    ''' <summary>
    ''' For cycle items, clears every rating button, loads each one's 24x24 image from the active
    ''' document's image set and checks the button matching any saved entry.
    ''' </summary>
    Private Sub mDI_PopupOpen(ByVal sender As Object, ByVal e As PopupOpenEventArgs) Handles mDI.PopupOpen
        If _ActiveDocumentItem.Type = Valmelor.Documents.Item.DocumentItemType.Cycle Then
            br0.Checked = False
            br1.Checked = False
            br2.Checked = False
            br3.Checked = False
            br4.Checked = False
            br5.Checked = False

            br0.Image = vImageSets(ActiveDocument.SharedInfo.Presentation.ImageIndex)(0, New Size(24, 24))
            br1.Image = vImageSets(ActiveDocument.SharedInfo.Presentation.ImageIndex)(1, New Size(24, 24))
            br2.Image = vImageSets(ActiveDocument.SharedInfo.Presentation.ImageIndex)(2, New Size(24, 24))
            br3.Image = vImageSets(ActiveDocument.SharedInfo.Presentation.ImageIndex)(3, New Size(24, 24))
            br4.Image = vImageSets(ActiveDocument.SharedInfo.Presentation.ImageIndex)(4, New Size(24, 24))
            br5.Image = vImageSets(ActiveDocument.SharedInfo.Presentation.ImageIndex)(5, New Size(24, 24))

            Dim xID As Integer = MiscFunctions.GetJournalEntryID(_ActiveDocumentItem.StartDate, CInt(_ActiveDocumentItem.Profile.ID), _ActiveDocumentItem.Cycle.ID)

            ' A result of -1 means no saved entry, so all buttons stay unchecked.
            If xID > -1 Then
                Dim xJEntry As JournalEntry = MiscFunctions.GetJournalEntry(xID)
                ' ValueII 0 to 5 checks the button of the same number; any other value leaves all
                ' unchecked.
                Select Case xJEntry.ValueII
                    Case 0
                        br0.Checked = True
                    Case 1
                        br1.Checked = True
                    Case 2
                        br2.Checked = True
                    Case 3
                        br3.Checked = True
                    Case 4
                        br4.Checked = True
                    Case 5
                        br5.Checked = True
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' ActiveDocument has one concrete type, so every DirectCast to another type throws. On Error
    ''' Resume Next skips those lines, and only the handlers of the matching type are removed.
    ''' </summary>
    Private Sub RemoveDocumentRightClickHandlers()
        On Error Resume Next
        RemoveHandler DirectCast(ActiveDocument, DocumentGraph).ItemRightClick, AddressOf DocumentItemRightClickHandler
        RemoveHandler DirectCast(ActiveDocument, DocumentChart).ItemRightClick, AddressOf DocumentItemRightClickHandler
        RemoveHandler DirectCast(ActiveDocument, DocumentGrid).ItemRightClick, AddressOf DocumentItemRightClickHandler
        RemoveHandler DirectCast(ActiveDocument, DocumentGrid).HidePopupMenu, AddressOf DocumentItemHidePopupMenuHandler
        RemoveHandler DirectCast(ActiveDocument, DocumentTimeline).ItemRightClick, AddressOf DocumentItemRightClickHandler
        RemoveHandler DirectCast(ActiveDocument, DocumentCalendar).ItemRightClick, AddressOf DocumentItemRightClickHandler
        RemoveHandler DirectCast(ActiveDocument, DocumentTOs).ItemRightClick, AddressOf DocumentItemRightClickHandler
    End Sub

    ''' <summary>
    ''' Stores location and window state as an integer when remembering is enabled; fMain_Load reads
    ''' them back.
    ''' </summary>
    Private Sub fMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If My.Settings.StartupRememberMainWindowState Then
            My.Settings.SetMainWindowLocation = Me.Location
            My.Settings.SetMainWindowState = CInt(Me.WindowState)
        End If

    End Sub

    Private Sub fMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fSplash.FinalizeLoad()

        ' Keeps rbDuration's styles in fields before other startup code runs.
        _TitleStyle = rbDuration.TitleStyle
        _BackStyle = rbDuration.BackgroundStyle
        _TitleStyleMO = rbDuration.TitleStyleMouseOver
        _BackStyleMO = rbDuration.BackgroundMouseOverStyle

        PrepareTipTimer()

        ' _loading stays True until the end of this method.
        _loading = True

        ' Forces en-US formatting for the application thread, whatever the user's locale.
        System.Windows.Forms.Application.CurrentCulture = CultureInfo.GetCultureInfo("en-US")

        SplashStatus(5, "Preloading")
        Cache.PreloadAll()

        SplashStatus(10, "Loading database")
        ' The database is opened before the Load calls that follow.
        Valmelor.Load.OpenDB()

        SplashStatus(15, "Loading tips")
        Valmelor.Load.LoadTips()

        SplashStatus(20, "Loading combinations")
        Valmelor.Load.LoadCombinations()

        SplashStatus(25, "Loading cycles")
        Valmelor.Load.LoadCycles()

        SplashStatus(30, "Loading profiles")
        Valmelor.Load.LoadProfiles()

        SplashStatus(35, "Loading zodiac")
        Valmelor.Load.LoadSunZodiacSigns()

        SplashStatus(40, "Loading moon")
        Valmelor.Load.LoadMoonPhases()

        SplashStatus(45, "Loading activities")
        Valmelor.Load.LoadActivities()

        SplashStatus(50, "Loading image sets")
        Valmelor.Load.LoadImageSets()
        ' Needs the image-set folders on disk; SetStartUIDefaults below clicks the first gallery
        ' item, so it runs after this.
        LoadUIImageSets()

        Valmelor.Load.LoadDays()

        SplashStatus(70, "Loading UI")

        FirstTimeCheck()
        ' Runs before any document exists, so the image-set click only checks the first button.
        SetStartUIDefaults()

        SplashStatus(85, "Initializing")

        cProfileSelector = New ProfileSelector
        cCycleSelector = New CycleSelector
        cActivitySelector = New ActivitySelector

        ' Selectors are created and wired before the first document so their change events reach
        ' this form.
        AddHandler cProfileSelector.SelectedProfilesChanged, AddressOf SelectedProfilesChangedHandler
        AddHandler cCycleSelector.SelectedCyclesChanged, AddressOf SelectedCyclesChangedHandler
        AddHandler cActivitySelector.SelectedActivitiesChanged, AddressOf SelectedActivitiesChangedHandler
        AddHandler CustomStartDate.ValueChanged, AddressOf NavigateCustomDateH

        Dim s As New Series
        ' GetKeyByDBID turns the saved main profile's database ID into the key vProfiles is
        ' indexed by.
        Dim xP() As Integer = {vProfiles.GetKeyByDBID(My.Settings.MainProfileID)}
        Dim xC() As Integer = {0, 1}
        ' Each series covers now to 30 days ahead; xTS is a one-day time span.
        Dim DateRange As New DateRange(Now, DateAdd(DateInterval.Day, 30, Now))
        Dim xTS As New TimeSpan(1, 0, 0, 0)

        ' One series per profile and cycle pair: 1 profile times 2 cycle keys gives 2 series.
        For p As Integer = 0 To UBound(xP)
            For c As Integer = 0 To UBound(xC)
                s.Add(New Serie(vProfiles(xP(p)), vCycles(xC(c)), DateRange))
            Next
        Next

        Dim xSDI As New SharedInfo(ProfilesNamesToString(xP), s, xTS, DocType.Graph)
        xSDI.Presentation.ImageIndex = My.Settings.UIDefaultImageSet
        ' After this call ActiveDocument is the new graph, which the selector setup below reads.
        NewDocument(DocType.Graph, xSDI)

        SetupTabs()

        NavigationHistoryButtonsState()

        pTaskPaneCC.Controls.Clear()
        pTaskPaneCC.Controls.Add(cProfileSelector)
        pTaskPaneCC.Controls(0).Dock = DockStyle.Fill

        ' Selectors are synchronised with the first document's profiles, cycles and activities.
        cProfileSelector.CheckProfiles(ActiveDocument.SharedInfo.Series.ProfilesKeys)

        cCycleSelector.SelectedCycles = ActiveDocument.SharedInfo.Series.CyclesKeys

        cActivitySelector.CheckActivities(ActiveDocument.SharedInfo.ActivitiesKeys)

        RefreshViewToolbars()

        If vo_AlerterEnabled Then
            tAlerter.Enabled = True
        End If

        SetupUI()
        SetupNI()

        vShouldHideSplash = True
        _tNI.Enabled = My.Settings.TrayStatusNotifications

        ' Minimising for the welcome window takes precedence over restoring the saved location and
        ' state.
        If My.Settings.StartupHideMainWindowWhenWelcomeWindowIsDisplayed Then
            Me.WindowState = FormWindowState.Minimized
        ElseIf My.Settings.StartupRememberMainWindowState Then
            Me.Location = My.Settings.SetMainWindowLocation
            Me.WindowState = CType(My.Settings.SetMainWindowState, FormWindowState)
        End If

        '// Docking arrows for RibbonBars does not return good info
        rbHistory.Width = 254
        ' Fixed pixel widths replace the computed sizes of these ribbon bars.
        rbStartDate.Width = 245
        rbDuration.Width = 142
        rbTI.Width = 142
        rbZoom.Width = 126

        ' Checks the gallery button for the first document's image set and scrolls it into view.
        Dim xDefIS As DevComponents.DotNetBar.ButtonItem = GetImageSetUIItemByIndex(xSDI.Presentation.ImageIndex)
        xDefIS.Checked = True
        ISGallery.EnsureVisible(xDefIS)

        bTutorialEnable.Checked = My.Settings.HelpTutorTips

        _loading = False
    End Sub

    ''' <summary>
    ''' Selects the first image-set button and the 32-pixel size as though clicked, then mirrors the
    ''' tutor tip setting.
    ''' </summary>
    Private Sub SetStartUIDefaults()
        ValueImageClickHandler(ISGallery.SubItems(0), New System.EventArgs)
        bSize_Click(bSize32, New System.EventArgs)
        bTutorialEnable.Checked = My.Settings.HelpTutorTips
    End Sub

    ''' <summary>
    ''' Each top-level folder under Graphics\Image Sets, sorted by path, becomes a gallery group,
    ''' and each of its subfolders becomes a button. Tag holds a running index over all groups from
    ''' 0: groups of 2 and 3 sets get tags 0, 1 then 2, 3, 4.
    ''' </summary>
    Friend Sub LoadUIImageSets()
        Dim xTempDirs As ReadOnlyCollection(Of String)
        Dim xTempSubDirs As ReadOnlyCollection(Of String)
        Dim xCurrImageIndex As Integer
        Dim xCurrISCount As Integer
        Dim xISGCount As Integer = 2
        Dim xMaxISInRow As Integer = 3
        Dim xVImageSets As List(Of String) ' same sorting as old method
        Dim a As Integer
        Dim b As Integer

        xTempDirs = My.Computer.FileSystem.GetDirectories(Application.StartupPath & "\Graphics\Image Sets\", FileIO.SearchOption.SearchTopLevelOnly, "*")

        xCurrISCount = 0
        xCurrImageIndex = -1

        xVImageSets = New List(Of String)

        For a = 0 To xTempDirs.Count - 1
            xVImageSets.Add(xTempDirs(a))
        Next

        ' Paths share one parent, so this orders the groups by folder name and fixes DisplayOrder
        ' below.
        xVImageSets.Sort()

        For a = 0 To xVImageSets.Count - 1
            xTempSubDirs = My.Computer.FileSystem.GetDirectories(xVImageSets.Item(a), FileIO.SearchOption.SearchTopLevelOnly, "*")
            xISGCount = xTempSubDirs.Count

            xCurrISCount = 0

            Dim xISGroup As New GalleryGroup
            With xISGroup
                .Name = "ISGGroup_" & a
                .Text = "<b>" & My.Computer.FileSystem.GetDirectoryInfo(xVImageSets.Item(a)).Name & "</b>"
                .DisplayOrder = a
            End With

            ISGallery.GalleryGroups.Add(xISGroup)

            For b = 0 To xTempSubDirs.Count - 1
                xCurrISCount += 1
                xCurrImageIndex += 1

                If xCurrISCount > xMaxISInRow Then xCurrISCount = 1

                Dim xI As New DevComponents.DotNetBar.ButtonItem
                With xI
                    .Image = MiscFunctions.CreatePreviewImageForImageSet2(xTempSubDirs(b), 24)
                    ' One OptionGroup across all groups keeps a single image set checked at a
                    ' time.
                    .OptionGroup = "imsg"
                    .Tag = xCurrImageIndex
                    .Name = "isg_is_" & a & "_" & b
                End With

                STip.SetSuperTooltip(xI, New DevComponents.DotNetBar.SuperTooltipInfo("Select " & My.Computer.FileSystem.GetDirectoryInfo(xTempSubDirs(b)).Name & " image set", "", "", MiscFunctions.CreatePreviewImageForImageSet2(xTempSubDirs(b), 48), Nothing, eTooltipColor.Lemon))

                AddHandler xI.Click, AddressOf ValueImageClickHandler
                AddHandler xI.MouseEnter, AddressOf ValueImageMouseEnterH

                ISGallery.SubItems.Add(xI)
                ISGallery.SetGalleryGroup(xI, xISGroup)
            Next
        Next

        ' Two command items are added to the popup part of the gallery: managing sets and sets
        ' online.
        Dim xIS As New DevComponents.DotNetBar.ButtonItem
        With xIS
            .Text = "Manage image sets..."
        End With

        STip.SetSuperTooltip(xIS, New DevComponents.DotNetBar.SuperTooltipInfo("Manage Image Sets", "", "Allows you create your own image sets, as well as edit and edit existing ones.", Nothing, Nothing, eTooltipColor.Lemon))

        AddHandler xIS.Click, AddressOf ManageImageSetsH
        ISGallery.PopupGalleryItems.Add(xIS)

        Dim xDownload As New DevComponents.DotNetBar.ButtonItem
        With xDownload
            .Text = "Image sets on the web..."
            .BeginGroup = True
        End With

        STip.SetSuperTooltip(xDownload, New DevComponents.DotNetBar.SuperTooltipInfo("More Image Sets", "", "Get more image sets on our website.", Nothing, Nothing, eTooltipColor.Lemon))

        AddHandler xDownload.Click, AddressOf MoreImageSetsH
        ISGallery.PopupGalleryItems.Add(xDownload)
    End Sub

    ''' <summary>
    ''' Shows the "is" tutor tip anchored to rbVP's screen rectangle, preferring a spot below it.
    ''' </summary>
    Private Sub ValueImageMouseEnterH(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowTutorTip("is", New Rectangle(rbVP.PointToScreen(New Point(0, 0)), rbVP.Size), TutorPos.FavorBottom)
    End Sub

    ''' <summary>
    ''' Checks the clicked button; only when a document exists does its Tag become the active
    ''' document's image index, and the tabs are rebuilt to show it.
    ''' </summary>
    Private Sub ValueImageClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As DevComponents.DotNetBar.ButtonItem

        c = CType(sender, DevComponents.DotNetBar.ButtonItem)
        c.Checked = True
        ISGallery.EnsureVisible(c)

        If ADExists Then
            ActiveDocument.SharedInfo.Presentation.ImageIndex = CInt(c.Tag)
            SetupTabs()
        End If
    End Sub

    Private Sub ManageImageSetsH(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowImageSetEditor()
    End Sub

    ''' <summary>
    ''' After the message, launches msiexec.exe with no arguments and exits the program.
    ''' </summary>
    Private Sub AddRemoveImageSetsH(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(Application.ProductName & " will now exit and Setup will be launched." & vbCrLf & vbCrLf & _
            "In the Setup, you should select ""Modify"" option and choose which image sets you want to add, which you want to keep, and which you want to remove. Then Setup program will perform the requested tasks." & vbCrLf & vbCrLf & _
            "After it has done that, launch the program again to see the changes you made.")

        Process.Start("msiexec.exe")
        DoExit()
    End Sub

    ''' <summary>
    ''' Opens the image-sets web page with A_SN appended as the sn query parameter.
    ''' </summary>
    Private Sub MoreImageSetsH(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenAddress("http://www.biosoftware.example/Products/BiorhythmsPlus/Resources/imagesets.aspx?ref=bp2008&sn=" & A_SN)
    End Sub
End Class
