Partial Friend Class fMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Windows Form Designer generated code "
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.pInfo = New System.Windows.Forms.Panel
        Me.Tabs = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.NI = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PrintPreview = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.ILViewsSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.tAlerter = New System.Windows.Forms.Timer(Me.components)
        Me.tNI = New System.Windows.Forms.Timer(Me.components)
        Me.tPlayStop = New System.Windows.Forms.Timer(Me.components)
        Me.Ribbon = New DevComponents.DotNetBar.RibbonControl
        Me.rpNavigation = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer26 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem17 = New DevComponents.DotNetBar.ButtonItem
        Me.rbAutoNav = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer9 = New DevComponents.DotNetBar.ItemContainer
        Me.bPlayStop = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem17 = New DevComponents.DotNetBar.LabelItem
        Me.bavForwards = New DevComponents.DotNetBar.ButtonItem
        Me.bavBackwards = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem14 = New DevComponents.DotNetBar.LabelItem
        Me.bav100 = New DevComponents.DotNetBar.ButtonItem
        Me.bav1000 = New DevComponents.DotNetBar.ButtonItem
        Me.bav10000 = New DevComponents.DotNetBar.ButtonItem
        Me.bav100000 = New DevComponents.DotNetBar.ButtonItem
        Me.bavCustom = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem15 = New DevComponents.DotNetBar.LabelItem
        Me.bavi1 = New DevComponents.DotNetBar.ButtonItem
        Me.bavi6 = New DevComponents.DotNetBar.ButtonItem
        Me.bavi12 = New DevComponents.DotNetBar.ButtonItem
        Me.bavi24 = New DevComponents.DotNetBar.ButtonItem
        Me.baviCustom = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem16 = New DevComponents.DotNetBar.LabelItem
        Me.bavs10 = New DevComponents.DotNetBar.ButtonItem
        Me.bavs25 = New DevComponents.DotNetBar.ButtonItem
        Me.bavs50 = New DevComponents.DotNetBar.ButtonItem
        Me.bavs100 = New DevComponents.DotNetBar.ButtonItem
        Me.bavsCustom = New DevComponents.DotNetBar.ButtonItem
        Me.rbZoom = New DevComponents.DotNetBar.RibbonBar
        Me.ZSelector = New DDZoomSelector
        Me.ItemContainer10 = New DevComponents.DotNetBar.ItemContainer
        Me.bZoomIn = New DevComponents.DotNetBar.ButtonItem
        Me.bZoomOut = New DevComponents.DotNetBar.ButtonItem
        Me.rbTI = New DevComponents.DotNetBar.RibbonBar
        Me.DdtiSelector1 = New DDTISelector
        Me.ItemContainer27 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem18 = New DevComponents.DotNetBar.LabelItem
        Me.rbDuration = New DevComponents.DotNetBar.RibbonBar
        Me.UDEEndDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.CDDDurationSelector = New DDDurationSelector
        Me.rbStartDate = New DevComponents.DotNetBar.RibbonBar
        Me.CustomStartDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer7 = New DevComponents.DotNetBar.ItemContainer
        Me.bNow = New DevComponents.DotNetBar.ButtonItem
        Me.bNowDateTime = New DevComponents.DotNetBar.ButtonItem
        Me.bNowDate = New DevComponents.DotNetBar.ButtonItem
        Me.bNowTime = New DevComponents.DotNetBar.ButtonItem
        Me.bBirthday = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.bSpecialDates = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.bCustomDates = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem16 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer
        Me.bPrevL3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem
        Me.bPrevL2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem
        Me.bPrevL1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer6 = New DevComponents.DotNetBar.ItemContainer
        Me.bNextL1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem
        Me.bNextL2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem
        Me.bNextL3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem14 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer8 = New DevComponents.DotNetBar.ItemContainer
        Me.bStartL2 = New DevComponents.DotNetBar.ButtonItem
        Me.bStartL1 = New DevComponents.DotNetBar.ButtonItem
        Me.rbHistory = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.bHistoryFirst = New DevComponents.DotNetBar.ButtonItem
        Me.bHistoryHome = New DevComponents.DotNetBar.ButtonItem
        Me.bHistoryLast = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.bHistoryBack = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem
        Me.bHistoryForward = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.rpViewTasks = New DevComponents.DotNetBar.RibbonPanel
        Me.rbFormat = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer22 = New DevComponents.DotNetBar.ItemContainer
        Me.bMarker = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer23 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer24 = New DevComponents.DotNetBar.ItemContainer
        Me.bMarkerCircle = New DevComponents.DotNetBar.ButtonItem
        Me.bMarkerSquare = New DevComponents.DotNetBar.ButtonItem
        Me.bMarkerDiamond = New DevComponents.DotNetBar.ButtonItem
        Me.bMarkerTriangle = New DevComponents.DotNetBar.ButtonItem
        Me.bMarkerArrow = New DevComponents.DotNetBar.ButtonItem
        Me.bMarkerNone = New DevComponents.DotNetBar.ButtonItem
        Me.rbView = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer21 = New DevComponents.DotNetBar.ItemContainer
        Me.Chart2D = New DevComponents.DotNetBar.ButtonItem
        Me.Chart3D = New DevComponents.DotNetBar.ButtonItem
        Me.bReset3D = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer11 = New DevComponents.DotNetBar.ItemContainer
        Me.bChrono = New DevComponents.DotNetBar.ButtonItem
        Me.icCalendarView = New DevComponents.DotNetBar.ItemContainer
        Me.bcvDay = New DevComponents.DotNetBar.ButtonItem
        Me.bcvWeek = New DevComponents.DotNetBar.ButtonItem
        Me.bcvMonth = New DevComponents.DotNetBar.ButtonItem
        Me.rbShowHide = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer13 = New DevComponents.DotNetBar.ItemContainer
        Me.bGrid = New DevComponents.DotNetBar.ButtonItem
        Me.bLegend = New DevComponents.DotNetBar.ButtonItem
        Me.bWeekNumbers = New DevComponents.DotNetBar.ButtonItem
        Me.rbVP = New DevComponents.DotNetBar.RibbonBar
        Me.icVP1 = New DevComponents.DotNetBar.ItemContainer
        Me.bValueOnly = New DevComponents.DotNetBar.ButtonItem
        Me.bImageOnly = New DevComponents.DotNetBar.ButtonItem
        Me.bBoth = New DevComponents.DotNetBar.ButtonItem
        Me.ISGallery = New DevComponents.DotNetBar.GalleryContainer
        Me.icVP2 = New DevComponents.DotNetBar.ItemContainer
        Me.bSize = New DevComponents.DotNetBar.ButtonItem
        Me.bSize16 = New DevComponents.DotNetBar.ButtonItem
        Me.bSize24 = New DevComponents.DotNetBar.ButtonItem
        Me.bSize32 = New DevComponents.DotNetBar.ButtonItem
        Me.bSize48 = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel
        Me.rPersonalize = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer25 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem22 = New DevComponents.DotNetBar.ButtonItem
        Me.bHomeOptions = New DevComponents.DotNetBar.ButtonItem
        Me.bOGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.bOUI = New DevComponents.DotNetBar.ButtonItem
        Me.bONavigation = New DevComponents.DotNetBar.ButtonItem
        Me.bOViews = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer28 = New DevComponents.DotNetBar.ItemContainer
        Me.bHNewProfileWizard = New DevComponents.DotNetBar.ButtonItem
        Me.bNewCycBig = New DevComponents.DotNetBar.ButtonItem
        Me.rBiorhythms = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer29 = New DevComponents.DotNetBar.ItemContainer
        Me.bToolOIC = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonPanel4 = New DevComponents.DotNetBar.RibbonPanel
        Me.rbDisplayData = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer14 = New DevComponents.DotNetBar.ItemContainer
        Me.bDisplayActivities = New DevComponents.DotNetBar.ButtonItem
        Me.bDisplayMoon = New DevComponents.DotNetBar.ButtonItem
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel
        Me.rpTools = New DevComponents.DotNetBar.RibbonPanel
        Me.rpApps = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.LabelItem12 = New DevComponents.DotNetBar.LabelItem
        Me.rbHome = New DevComponents.DotNetBar.RibbonTabItem
        Me.tbNavigation = New DevComponents.DotNetBar.RibbonTabItem
        Me.tbViewTasks = New DevComponents.DotNetBar.RibbonTabItem
        Me.tigview = New DevComponents.DotNetBar.RibbonTabItemGroup
        Me.tbBehavior = New DevComponents.DotNetBar.RibbonTabItem
        Me.RibbonTabItem1 = New DevComponents.DotNetBar.RibbonTabItem
        Me.RibbonTabItem2 = New DevComponents.DotNetBar.RibbonTabItem
        Me.tbTools = New DevComponents.DotNetBar.RibbonTabItem
        Me.tbApps = New DevComponents.DotNetBar.RibbonTabItem
        Me.ltDummy = New DevComponents.DotNetBar.LabelItem
        Me.bMoreLics = New DevComponents.DotNetBar.ButtonItem
        Me.bWeb = New DevComponents.DotNetBar.ButtonItem
        Me.bWebHomepage = New DevComponents.DotNetBar.ButtonItem
        Me.bWebUpdates = New DevComponents.DotNetBar.ButtonItem
        Me.bWebUpgrade = New DevComponents.DotNetBar.ButtonItem
        Me.bWebRequestFeature = New DevComponents.DotNetBar.ButtonItem
        Me.bWebSupport = New DevComponents.DotNetBar.ButtonItem
        Me.btHelp = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem8 = New DevComponents.DotNetBar.LabelItem
        Me.bHelpContents = New DevComponents.DotNetBar.ButtonItem
        Me.bHelpIndex = New DevComponents.DotNetBar.ButtonItem
        Me.bHelpSearch = New DevComponents.DotNetBar.ButtonItem
        Me.bHelpAbout = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem9 = New DevComponents.DotNetBar.LabelItem
        Me.bHelpInterface = New DevComponents.DotNetBar.ButtonItem
        Me.bHelpViews = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem20 = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem20 = New DevComponents.DotNetBar.LabelItem
        Me.bTutorialEnable = New DevComponents.DotNetBar.ButtonItem
        Me.bTutorialReset = New DevComponents.DotNetBar.ButtonItem
        Me.mDI = New DevComponents.DotNetBar.ButtonItem
        Me.lRating = New DevComponents.DotNetBar.LabelItem
        Me.icRating = New DevComponents.DotNetBar.ItemContainer
        Me.br0 = New DevComponents.DotNetBar.ButtonItem
        Me.br1 = New DevComponents.DotNetBar.ButtonItem
        Me.br2 = New DevComponents.DotNetBar.ButtonItem
        Me.br3 = New DevComponents.DotNetBar.ButtonItem
        Me.br4 = New DevComponents.DotNetBar.ButtonItem
        Me.br5 = New DevComponents.DotNetBar.ButtonItem
        Me.bComment = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem
        Me.bCopyValue = New DevComponents.DotNetBar.ButtonItem
        Me.bCopyText = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.bExportOutlook = New DevComponents.DotNetBar.ButtonItem
        Me.bQuickReminder = New DevComponents.DotNetBar.ButtonItem
        Me.bReminder = New DevComponents.DotNetBar.ButtonItem
        Me.mmTray = New DevComponents.DotNetBar.ButtonItem
        Me.b2ShowMyStatus = New DevComponents.DotNetBar.ButtonItem
        Me.bTurnOffAlerter = New DevComponents.DotNetBar.ButtonItem
        Me.bShowLastAlert = New DevComponents.DotNetBar.ButtonItem
        Me.bt2Options = New DevComponents.DotNetBar.ButtonItem
        Me.b2TrayAbout = New DevComponents.DotNetBar.ButtonItem
        Me.b2MinMaxTray = New DevComponents.DotNetBar.ButtonItem
        Me.bt2Exit = New DevComponents.DotNetBar.ButtonItem
        Me.mAlert = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem
        Me.baExportOutlook = New DevComponents.DotNetBar.ButtonItem
        Me.baTurnOffAlert = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem7 = New DevComponents.DotNetBar.LabelItem
        Me.bar5 = New DevComponents.DotNetBar.ButtonItem
        Me.bar10 = New DevComponents.DotNetBar.ButtonItem
        Me.bar15 = New DevComponents.DotNetBar.ButtonItem
        Me.bar30 = New DevComponents.DotNetBar.ButtonItem
        Me.bar60 = New DevComponents.DotNetBar.ButtonItem
        Me.btFile = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem10 = New DevComponents.DotNetBar.LabelItem
        Me.bWorkspace = New DevComponents.DotNetBar.ButtonItem
        Me.bWSNew = New DevComponents.DotNetBar.ButtonItem
        Me.bWSOpen2 = New DevComponents.DotNetBar.ButtonItem
        Me.bWSSave2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.bPageSetup = New DevComponents.DotNetBar.ButtonItem
        Me.bPrintPreview2 = New DevComponents.DotNetBar.ButtonItem
        Me.bPrint2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem21 = New DevComponents.DotNetBar.ButtonItem
        Me.bExportProfiles = New DevComponents.DotNetBar.ButtonItem
        Me.bExportDatabase = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem23 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem19 = New DevComponents.DotNetBar.ButtonItem
        Me.bImportProfiles = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem11 = New DevComponents.DotNetBar.LabelItem
        Me.bOptions2 = New DevComponents.DotNetBar.ButtonItem
        Me.bAbout = New DevComponents.DotNetBar.ButtonItem
        Me.bExit2 = New DevComponents.DotNetBar.ButtonItem
        Me.StatusBar = New DevComponents.DotNetBar.Bar
        Me.ILMisc = New System.Windows.Forms.ImageList(Me.components)
        Me.lsStatus = New DevComponents.DotNetBar.LabelItem
        Me.lsDummy = New DevComponents.DotNetBar.LabelItem
        Me.Progress = New DevComponents.DotNetBar.ProgressBarItem
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer17 = New DevComponents.DotNetBar.ItemContainer
        Me.bWSOpen = New DevComponents.DotNetBar.ButtonItem
        Me.bWSSave = New DevComponents.DotNetBar.ButtonItem
        Me.bWSClose = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer12 = New DevComponents.DotNetBar.ItemContainer
        Me.bHorizontalSplit = New DevComponents.DotNetBar.ButtonItem
        Me.bVerticalSplit = New DevComponents.DotNetBar.ButtonItem
        Me.bNoSplit = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer15 = New DevComponents.DotNetBar.ItemContainer
        Me.bsMaxMin = New DevComponents.DotNetBar.ButtonItem
        Me.bsMaxMinTray = New DevComponents.DotNetBar.ButtonItem
        Me.STip = New DevComponents.DotNetBar.SuperTooltip
        Me.btsProfiles = New DevComponents.DotNetBar.ButtonItem
        Me.btsCycles = New DevComponents.DotNetBar.ButtonItem
        Me.btsActivities = New DevComponents.DotNetBar.ButtonItem
        Me.btsEncyclopedia = New DevComponents.DotNetBar.ButtonItem
        Me.bvGraph = New DevComponents.DotNetBar.ButtonItem
        Me.bvChart = New DevComponents.DotNetBar.ButtonItem
        Me.bvTable = New DevComponents.DotNetBar.ButtonItem
        Me.bvTimeline = New DevComponents.DotNetBar.ButtonItem
        Me.bvCalendar = New DevComponents.DotNetBar.ButtonItem
        Me.bvReport = New DevComponents.DotNetBar.ButtonItem
        Me.bvText = New DevComponents.DotNetBar.ButtonItem
        Me.bvTOs = New DevComponents.DotNetBar.ButtonItem
        Me.bvJournal = New DevComponents.DotNetBar.ButtonItem
        Me.bSave = New DevComponents.DotNetBar.ButtonItem
        Me.bCopy = New DevComponents.DotNetBar.ButtonItem
        Me.bPrintPreview = New DevComponents.DotNetBar.ButtonItem
        Me.bNewWindow = New DevComponents.DotNetBar.ButtonItem
        Me.es_top = New DevComponents.DotNetBar.ExpandableSplitter
        Me.es_left = New DevComponents.DotNetBar.ExpandableSplitter
        Me.ViewBar = New DevComponents.DotNetBar.Bar
        Me.bvDummy = New DevComponents.DotNetBar.ButtonItem
        Me.pTaskPane = New System.Windows.Forms.Panel
        Me.pTaskPaneCCont = New System.Windows.Forms.Panel
        Me.pTaskPaneC = New DevComponents.DotNetBar.PanelEx
        Me.pTaskPaneCC = New System.Windows.Forms.Panel
        Me.pTaskTitle = New DevComponents.DotNetBar.PanelEx
        Me.TaskBar = New DevComponents.DotNetBar.Bar
        Me.bCustomDatesSelector = New DevComponents.DotNetBar.ButtonItem
        Me.btsDummy = New DevComponents.DotNetBar.ButtonItem
        Me.es_right = New DevComponents.DotNetBar.ExpandableSplitter
        Me.es_bottom = New DevComponents.DotNetBar.ExpandableSplitter
        Me.QuickBar = New DevComponents.DotNetBar.Bar
        Me.ItemContainer18 = New DevComponents.DotNetBar.ItemContainer
        Me.bEMail = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer16 = New DevComponents.DotNetBar.ItemContainer
        Me.bPrint = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer20 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem13 = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer19 = New DevComponents.DotNetBar.ItemContainer
        Me.bTrash = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem15 = New DevComponents.DotNetBar.ButtonItem
        Me.DockMan = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.barBottomDockSite = New DevComponents.DotNetBar.DockSite
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.barLeftDockSite = New DevComponents.DotNetBar.DockSite
        Me.barRightDockSite = New DevComponents.DotNetBar.DockSite
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite
        Me.barTopDockSite = New DevComponents.DotNetBar.DockSite
        Me.pDocs = New System.Windows.Forms.Panel
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem
        Me.tTabsTooltipDisplayDelay = New System.Windows.Forms.Timer(Me.components)
        Me.ILViewsTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.pInfo.SuspendLayout()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        Me.Ribbon.SuspendLayout()
        Me.rpNavigation.SuspendLayout()
        Me.rbZoom.SuspendLayout()
        Me.rbTI.SuspendLayout()
        Me.rbDuration.SuspendLayout()
        CType(Me.UDEEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.rbStartDate.SuspendLayout()
        CType(Me.CustomStartDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.rpViewTasks.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.RibbonPanel4.SuspendLayout()
        CType(Me.StatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pTaskPane.SuspendLayout()
        Me.pTaskPaneCCont.SuspendLayout()
        Me.pTaskPaneC.SuspendLayout()
        CType(Me.TaskBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuickBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockSite5.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pDocs.SuspendLayout()
        Me.SuspendLayout()
        '
        'pInfo
        '
        Me.pInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pInfo.Controls.Add(Me.Tabs)
        Me.pInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pInfo.Location = New System.Drawing.Point(93, 496)
        Me.pInfo.Name = "pInfo"
        Me.pInfo.Size = New System.Drawing.Size(730, 233)
        Me.pInfo.TabIndex = 7
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabs.Location = New System.Drawing.Point(0, 0)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.Tabs.Size = New System.Drawing.Size(730, 233)
        Me.Tabs.TabIndex = 0
        Me.Tabs.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(1, 20)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(728, 212)
        '
        'NI
        '
        Me.NI.Text = "Biorhythms Plus! 2008 (Click to see your current status)"
        Me.NI.Visible = True
        '
        'PrintPreview
        '
        Me.PrintPreview.Name = "PrintPreview"
        Me.PrintPreview.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        '
        'ILViewsSmall
        '
        Me.ILViewsSmall.ImageStream = CType(resources.GetObject("ILViewsSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILViewsSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.ILViewsSmall.Images.SetKeyName(0, "view_graph.ico")
        Me.ILViewsSmall.Images.SetKeyName(1, "view_chart.ico")
        Me.ILViewsSmall.Images.SetKeyName(2, "view_table.ico")
        Me.ILViewsSmall.Images.SetKeyName(3, "view_calendar.ico")
        Me.ILViewsSmall.Images.SetKeyName(4, "view_timeline.ico")
        Me.ILViewsSmall.Images.SetKeyName(5, "view_report.ico")
        Me.ILViewsSmall.Images.SetKeyName(6, "view_text2.ico")
        Me.ILViewsSmall.Images.SetKeyName(7, "view_comp.ico")
        Me.ILViewsSmall.Images.SetKeyName(8, "view_astro.ico")
        Me.ILViewsSmall.Images.SetKeyName(9, "journal_view.png")
        Me.ILViewsSmall.Images.SetKeyName(10, "tos_view.png")
        '
        'tAlerter
        '
        Me.tAlerter.Interval = 60000
        '
        'tNI
        '
        Me.tNI.Interval = 60000
        '
        'tPlayStop
        '
        Me.tPlayStop.Interval = 1000
        '
        'Ribbon
        '
        Me.Ribbon.AntiAlias = False
        Me.Ribbon.CaptionVisible = True
        Me.Ribbon.Controls.Add(Me.rpNavigation)
        Me.Ribbon.Controls.Add(Me.rpViewTasks)
        Me.Ribbon.Controls.Add(Me.RibbonPanel1)
        Me.Ribbon.Controls.Add(Me.RibbonPanel4)
        Me.Ribbon.Controls.Add(Me.RibbonPanel3)
        Me.Ribbon.Controls.Add(Me.rpTools)
        Me.Ribbon.Controls.Add(Me.rpApps)
        Me.Ribbon.Controls.Add(Me.RibbonPanel2)
        Me.Ribbon.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ribbon.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Ribbon.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.LabelItem1, Me.LabelItem12, Me.rbHome, Me.tbNavigation, Me.tbViewTasks, Me.tbBehavior, Me.RibbonTabItem1, Me.RibbonTabItem2, Me.tbTools, Me.tbApps, Me.ltDummy, Me.bMoreLics, Me.bWeb, Me.btHelp, Me.mDI, Me.mmTray, Me.mAlert})
        Me.Ribbon.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.Ribbon.Location = New System.Drawing.Point(4, 1)
        Me.Ribbon.MaximumSize = New System.Drawing.Size(0, 149)
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Ribbon.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btFile})
        Me.Ribbon.RibbonStripIndent = 58
        Me.Ribbon.Size = New System.Drawing.Size(1136, 149)
        Me.Ribbon.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Ribbon.TabGroupHeight = 14
        Me.Ribbon.TabGroups.AddRange(New DevComponents.DotNetBar.RibbonTabItemGroup() {Me.tigview})
        Me.Ribbon.TabGroupsVisible = True
        Me.Ribbon.TabIndex = 0
        Me.Ribbon.TitleText = "Graph View<font color=""#1F497D""><b> - Biorhythms Plus! 2008</b></font>"
        '
        'rpNavigation
        '
        Me.rpNavigation.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rpNavigation.Controls.Add(Me.RibbonBar1)
        Me.rpNavigation.Controls.Add(Me.rbAutoNav)
        Me.rpNavigation.Controls.Add(Me.rbZoom)
        Me.rpNavigation.Controls.Add(Me.rbTI)
        Me.rpNavigation.Controls.Add(Me.rbDuration)
        Me.rpNavigation.Controls.Add(Me.rbStartDate)
        Me.rpNavigation.Controls.Add(Me.rbHistory)
        Me.rpNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rpNavigation.Location = New System.Drawing.Point(0, 56)
        Me.rpNavigation.Name = "rpNavigation"
        Me.rpNavigation.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.rpNavigation.Size = New System.Drawing.Size(1136, 91)
        Me.rpNavigation.TabIndex = 1
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AntiAlias = False
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer26})
        Me.RibbonBar1.ItemSpacing = 15
        Me.RibbonBar1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.MinimumSize = New System.Drawing.Size(62, 88)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(62, 88)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 6
        Me.RibbonBar1.Text = "Favorites"
        Me.RibbonBar1.Visible = False
        '
        'ItemContainer26
        '
        Me.ItemContainer26.BeginGroup = True
        Me.ItemContainer26.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer26.Name = "ItemContainer26"
        Me.ItemContainer26.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem8})
        '
        'ButtonItem8
        '
        Me.ButtonItem8.AutoExpandOnClick = True
        Me.ButtonItem8.Image = CType(resources.GetObject("ButtonItem8.Image"), System.Drawing.Image)
        Me.ButtonItem8.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem17})
        Me.ButtonItem8.Text = "Favorites"
        '
        'ButtonItem17
        '
        Me.ButtonItem17.Name = "ButtonItem17"
        Me.ButtonItem17.Text = "Tell us if you need this feature, and what you would like to see in it!"
        '
        'rbAutoNav
        '
        Me.rbAutoNav.AntiAlias = False
        Me.rbAutoNav.AutoOverflowEnabled = True
        Me.rbAutoNav.DialogLauncherVisible = True
        Me.rbAutoNav.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer9})
        Me.rbAutoNav.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbAutoNav.Location = New System.Drawing.Point(988, 0)
        Me.rbAutoNav.Name = "rbAutoNav"
        Me.rbAutoNav.Size = New System.Drawing.Size(78, 88)
        Me.rbAutoNav.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbAutoNav.TabIndex = 5
        Me.rbAutoNav.Text = "AutoNav"
        '
        'ItemContainer9
        '
        Me.ItemContainer9.BeginGroup = True
        Me.ItemContainer9.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer9.Name = "ItemContainer9"
        Me.ItemContainer9.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bPlayStop})
        '
        'bPlayStop
        '
        Me.bPlayStop.Image = CType(resources.GetObject("bPlayStop.Image"), System.Drawing.Image)
        Me.bPlayStop.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bPlayStop.Name = "bPlayStop"
        Me.bPlayStop.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem17, Me.bavForwards, Me.bavBackwards, Me.LabelItem14, Me.bav100, Me.bav1000, Me.bav10000, Me.bav100000, Me.bavCustom, Me.LabelItem15, Me.bavi1, Me.bavi6, Me.bavi12, Me.bavi24, Me.baviCustom, Me.LabelItem16, Me.bavs10, Me.bavs25, Me.bavs50, Me.bavs100, Me.bavsCustom})
        Me.bPlayStop.Text = "Play x1000"
        '
        'LabelItem17
        '
        Me.LabelItem17.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem17.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem17.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem17.Name = "LabelItem17"
        Me.LabelItem17.PaddingBottom = 3
        Me.LabelItem17.PaddingLeft = 10
        Me.LabelItem17.PaddingTop = 3
        Me.LabelItem17.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem17.Text = "Direction"
        '
        'bavForwards
        '
        Me.bavForwards.Checked = True
        Me.bavForwards.Image = CType(resources.GetObject("bavForwards.Image"), System.Drawing.Image)
        Me.bavForwards.Name = "bavForwards"
        Me.bavForwards.OptionGroup = "avd"
        Me.bavForwards.Text = "&Forwards"
        '
        'bavBackwards
        '
        Me.bavBackwards.Image = CType(resources.GetObject("bavBackwards.Image"), System.Drawing.Image)
        Me.bavBackwards.Name = "bavBackwards"
        Me.bavBackwards.OptionGroup = "avd"
        Me.bavBackwards.Text = "&Backwards"
        '
        'LabelItem14
        '
        Me.LabelItem14.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem14.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem14.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem14.Name = "LabelItem14"
        Me.LabelItem14.PaddingBottom = 3
        Me.LabelItem14.PaddingLeft = 10
        Me.LabelItem14.PaddingTop = 3
        Me.LabelItem14.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem14.Text = "Faster Than Realtime"
        '
        'bav100
        '
        Me.bav100.Name = "bav100"
        Me.bav100.OptionGroup = "av"
        Me.bav100.Text = "x 100"
        '
        'bav1000
        '
        Me.bav1000.Name = "bav1000"
        Me.bav1000.OptionGroup = "av"
        Me.bav1000.Text = "x 1000"
        '
        'bav10000
        '
        Me.bav10000.Name = "bav10000"
        Me.bav10000.OptionGroup = "av"
        Me.bav10000.Text = "x 10 000"
        '
        'bav100000
        '
        Me.bav100000.Name = "bav100000"
        Me.bav100000.OptionGroup = "av"
        Me.bav100000.Text = "x 100 000"
        '
        'bavCustom
        '
        Me.bavCustom.BeginGroup = True
        Me.bavCustom.Name = "bavCustom"
        Me.bavCustom.OptionGroup = "av"
        Me.bavCustom.Text = "Custom..."
        '
        'LabelItem15
        '
        Me.LabelItem15.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem15.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem15.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem15.Name = "LabelItem15"
        Me.LabelItem15.PaddingBottom = 3
        Me.LabelItem15.PaddingLeft = 10
        Me.LabelItem15.PaddingTop = 3
        Me.LabelItem15.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem15.Text = "Increment By"
        '
        'bavi1
        '
        Me.bavi1.Name = "bavi1"
        Me.bavi1.OptionGroup = "av"
        Me.bavi1.Text = "1 Hour"
        '
        'bavi6
        '
        Me.bavi6.Name = "bavi6"
        Me.bavi6.OptionGroup = "av"
        Me.bavi6.Text = "6 Hours"
        '
        'bavi12
        '
        Me.bavi12.Name = "bavi12"
        Me.bavi12.OptionGroup = "av"
        Me.bavi12.Text = "12 Hours"
        '
        'bavi24
        '
        Me.bavi24.Name = "bavi24"
        Me.bavi24.OptionGroup = "av"
        Me.bavi24.Text = "1 Day"
        '
        'baviCustom
        '
        Me.baviCustom.BeginGroup = True
        Me.baviCustom.Name = "baviCustom"
        Me.baviCustom.OptionGroup = "av"
        Me.baviCustom.Text = "Custom..."
        '
        'LabelItem16
        '
        Me.LabelItem16.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem16.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem16.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem16.Name = "LabelItem16"
        Me.LabelItem16.PaddingBottom = 3
        Me.LabelItem16.PaddingLeft = 10
        Me.LabelItem16.PaddingTop = 3
        Me.LabelItem16.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem16.Text = "Shift View By"
        '
        'bavs10
        '
        Me.bavs10.Name = "bavs10"
        Me.bavs10.OptionGroup = "av"
        Me.bavs10.Text = "10%"
        '
        'bavs25
        '
        Me.bavs25.Name = "bavs25"
        Me.bavs25.OptionGroup = "av"
        Me.bavs25.Text = "25%"
        '
        'bavs50
        '
        Me.bavs50.Name = "bavs50"
        Me.bavs50.OptionGroup = "av"
        Me.bavs50.Text = "50%"
        '
        'bavs100
        '
        Me.bavs100.Name = "bavs100"
        Me.bavs100.OptionGroup = "av"
        Me.bavs100.Text = "100%"
        '
        'bavsCustom
        '
        Me.bavsCustom.BeginGroup = True
        Me.bavsCustom.Name = "bavsCustom"
        Me.bavsCustom.OptionGroup = "av"
        Me.bavsCustom.Text = "Custom..."
        '
        'rbZoom
        '
        Me.rbZoom.AntiAlias = False
        Me.rbZoom.AutoOverflowEnabled = True
        Me.rbZoom.Controls.Add(Me.ZSelector)
        Me.rbZoom.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer10})
        Me.rbZoom.ItemSpacing = 15
        Me.rbZoom.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbZoom.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbZoom.Location = New System.Drawing.Point(875, 0)
        Me.rbZoom.MinimumSize = New System.Drawing.Size(86, 88)
        Me.rbZoom.Name = "rbZoom"
        Me.rbZoom.Size = New System.Drawing.Size(96, 88)
        Me.rbZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbZoom.TabIndex = 4
        Me.rbZoom.Text = "Zoom"
        '
        'ZSelector
        '
        Me.ZSelector.BackColor = System.Drawing.Color.Transparent
        Me.ZSelector.Location = New System.Drawing.Point(2, 45)
        Me.ZSelector.Name = "ZSelector"
        Me.ZSelector.Size = New System.Drawing.Size(83, 22)
        Me.ZSelector.TabIndex = 3
        Me.ZSelector.Value = System.TimeSpan.Parse("30.00:00:00")
        '
        'ItemContainer10
        '
        Me.ItemContainer10.BeginGroup = True
        Me.ItemContainer10.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer10.Name = "ItemContainer10"
        Me.ItemContainer10.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bZoomIn, Me.bZoomOut})
        '
        'bZoomIn
        '
        Me.bZoomIn.Image = CType(resources.GetObject("bZoomIn.Image"), System.Drawing.Image)
        Me.bZoomIn.Name = "bZoomIn"
        Me.STip.SetSuperTooltip(Me.bZoomIn, New DevComponents.DotNetBar.SuperTooltipInfo("Zoom In", "", "This will decrease the duration and time interval used in the current view, i" & _
                    "ncreasing precision.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bZoomIn.Text = "Zoom In"
        '
        'bZoomOut
        '
        Me.bZoomOut.Image = CType(resources.GetObject("bZoomOut.Image"), System.Drawing.Image)
        Me.bZoomOut.Name = "bZoomOut"
        Me.STip.SetSuperTooltip(Me.bZoomOut, New DevComponents.DotNetBar.SuperTooltipInfo("Zoom out", "", "This will increase the duration and time interval used in the current view, dec" & _
                    "reasing precision.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bZoomOut.Text = "Zoom Out"
        '
        'rbTI
        '
        Me.rbTI.AntiAlias = False
        Me.rbTI.AutoOverflowEnabled = True
        Me.rbTI.Controls.Add(Me.DdtiSelector1)
        Me.rbTI.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer27})
        Me.rbTI.ItemSpacing = 7
        Me.rbTI.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbTI.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbTI.Location = New System.Drawing.Point(725, 0)
        Me.rbTI.MinimumSize = New System.Drawing.Size(140, 88)
        Me.rbTI.Name = "rbTI"
        Me.rbTI.Size = New System.Drawing.Size(140, 88)
        Me.rbTI.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbTI.TabIndex = 3
        Me.rbTI.Text = "Time Interval"
        '
        'DdtiSelector1
        '
        Me.DdtiSelector1.BackColor = System.Drawing.Color.Transparent
        Me.DdtiSelector1.Location = New System.Drawing.Point(4, 5)
        Me.DdtiSelector1.Name = "DdtiSelector1"
        Me.DdtiSelector1.Size = New System.Drawing.Size(134, 64)
        Me.DdtiSelector1.TabIndex = 0
        Me.DdtiSelector1.Value = System.TimeSpan.Parse("1.00:00:00")
        '
        'ItemContainer27
        '
        Me.ItemContainer27.ItemSpacing = 5
        Me.ItemContainer27.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer27.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer27.Name = "ItemContainer27"
        Me.ItemContainer27.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem18})
        '
        'LabelItem18
        '
        Me.LabelItem18.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem18.Height = 5
        Me.LabelItem18.Name = "LabelItem18"
        Me.LabelItem18.PaddingTop = -14
        '
        'rbDuration
        '
        Me.rbDuration.AntiAlias = False
        Me.rbDuration.AutoOverflowEnabled = True
        Me.rbDuration.Controls.Add(Me.UDEEndDate)
        Me.rbDuration.Controls.Add(Me.CDDDurationSelector)
        Me.rbDuration.DialogLauncherVisible = True
        Me.rbDuration.ItemSpacing = 2
        Me.rbDuration.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbDuration.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbDuration.Location = New System.Drawing.Point(575, 0)
        Me.rbDuration.MinimumSize = New System.Drawing.Size(140, 88)
        Me.rbDuration.Name = "rbDuration"
        Me.rbDuration.Size = New System.Drawing.Size(140, 88)
        Me.rbDuration.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbDuration.TabIndex = 2
        Me.rbDuration.Text = "Duration / End Date"
        '
        'UDEEndDate
        '
        Me.UDEEndDate.DateTime = New Date(2006, 2, 26, 0, 0, 0, 0)
        Me.UDEEndDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.UDEEndDate.FormatProvider = New System.Globalization.CultureInfo("ru-RU")
        Me.UDEEndDate.Location = New System.Drawing.Point(4, 29)
        Me.UDEEndDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.UDEEndDate.Name = "UDEEndDate"
        Me.UDEEndDate.Size = New System.Drawing.Size(132, 22)
        Me.UDEEndDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.STip.SetSuperTooltip(Me.UDEEndDate, New DevComponents.DotNetBar.SuperTooltipInfo("End Date", "", "Here you can change the end date for the current view. Click on the big down " & _
                    "arrow on the far right to see drop-down calendar.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.UDEEndDate.TabIndex = 15
        Me.UDEEndDate.Value = New Date(2006, 2, 26, 0, 0, 0, 0)
        '
        'CDDDurationSelector
        '
        Me.CDDDurationSelector.BackColor = System.Drawing.Color.Transparent
        Me.CDDDurationSelector.Location = New System.Drawing.Point(4, 5)
        Me.CDDDurationSelector.Name = "CDDDurationSelector"
        Me.CDDDurationSelector.Size = New System.Drawing.Size(132, 64)
        Me.CDDDurationSelector.TabIndex = 3
        Me.CDDDurationSelector.Value = System.TimeSpan.Parse("30.00:00:00")
        '
        'rbStartDate
        '
        Me.rbStartDate.AntiAlias = False
        Me.rbStartDate.AutoOverflowEnabled = True
        Me.rbStartDate.Controls.Add(Me.CustomStartDate)
        Me.rbStartDate.DialogLauncherVisible = True
        Me.rbStartDate.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.ItemContainer4})
        Me.rbStartDate.ItemSpacing = 3
        Me.rbStartDate.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbStartDate.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbStartDate.Location = New System.Drawing.Point(190, 0)
        Me.rbStartDate.Name = "rbStartDate"
        Me.rbStartDate.Size = New System.Drawing.Size(383, 88)
        Me.rbStartDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbStartDate.TabIndex = 1
        Me.rbStartDate.Text = "Start Date and Time"
        '
        'CustomStartDate
        '
        Me.CustomStartDate.DateTime = New Date(2006, 2, 26, 0, 0, 0, 0)
        Me.CustomStartDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.CustomStartDate.FormatProvider = New System.Globalization.CultureInfo("ru-RU")
        Me.CustomStartDate.Location = New System.Drawing.Point(195, 6)
        Me.CustomStartDate.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss"
        Me.CustomStartDate.Name = "CustomStartDate"
        Me.CustomStartDate.Size = New System.Drawing.Size(176, 22)
        Me.CustomStartDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.STip.SetSuperTooltip(Me.CustomStartDate, New DevComponents.DotNetBar.SuperTooltipInfo("Start Date", "", "Here you can set the start date precisely. Click on the big down arrow on the " & _
                    "far right to see a drop-down calendar.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.CustomStartDate.TabIndex = 14
        Me.CustomStartDate.Value = New Date(2006, 2, 26, 0, 0, 0, 0)
        '
        'ItemContainer3
        '
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer7})
        '
        'ItemContainer7
        '
        Me.ItemContainer7.BeginGroup = True
        Me.ItemContainer7.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer7.Name = "ItemContainer7"
        Me.ItemContainer7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNow, Me.bBirthday, Me.bSpecialDates, Me.bCustomDates})
        '
        'bNow
        '
        Me.bNow.Image = CType(resources.GetObject("bNow.Image"), System.Drawing.Image)
        Me.bNow.Name = "bNow"
        Me.bNow.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNowDateTime, Me.bNowDate, Me.bNowTime})
        Me.STip.SetSuperTooltip(Me.bNow, New DevComponents.DotNetBar.SuperTooltipInfo("Go to Today", "", "Navigate to current time (%rs%).", CType(resources.GetObject("bNow.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Silver, True, False, New System.Drawing.Size(0, 0)))
        Me.bNow.Text = "Today"
        '
        'bNowDateTime
        '
        Me.bNowDateTime.Image = CType(resources.GetObject("bNowDateTime.Image"), System.Drawing.Image)
        Me.bNowDateTime.Name = "bNowDateTime"
        Me.bNowDateTime.Text = "Current Date && Time"
        Me.bNowDateTime.Visible = False
        '
        'bNowDate
        '
        Me.bNowDate.Image = CType(resources.GetObject("bNowDate.Image"), System.Drawing.Image)
        Me.bNowDate.Name = "bNowDate"
        Me.bNowDate.Text = "Current Date"
        '
        'bNowTime
        '
        Me.bNowTime.Image = CType(resources.GetObject("bNowTime.Image"), System.Drawing.Image)
        Me.bNowTime.Name = "bNowTime"
        Me.bNowTime.Text = "Current Time"
        '
        'bBirthday
        '
        Me.bBirthday.AutoExpandOnClick = True
        Me.bBirthday.Image = CType(resources.GetObject("bBirthday.Image"), System.Drawing.Image)
        Me.bBirthday.Name = "bBirthday"
        Me.bBirthday.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem2})
        Me.bBirthday.Text = "Birthday"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "ButtonItem2"
        '
        'bSpecialDates
        '
        Me.bSpecialDates.AutoExpandOnClick = True
        Me.bSpecialDates.Image = CType(resources.GetObject("bSpecialDates.Image"), System.Drawing.Image)
        Me.bSpecialDates.Name = "bSpecialDates"
        Me.bSpecialDates.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem4})
        Me.bSpecialDates.Text = "ButtonItem2"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "ButtonItem4"
        '
        'bCustomDates
        '
        Me.bCustomDates.AutoExpandOnClick = True
        Me.bCustomDates.Image = CType(resources.GetObject("bCustomDates.Image"), System.Drawing.Image)
        Me.bCustomDates.Name = "bCustomDates"
        Me.bCustomDates.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem16})
        Me.bCustomDates.Text = "ButtonItem2"
        Me.bCustomDates.Visible = False
        '
        'ButtonItem16
        '
        Me.ButtonItem16.Name = "ButtonItem16"
        Me.ButtonItem16.Text = "ButtonItem16"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer5, Me.ItemContainer6, Me.ItemContainer8})
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BeginGroup = True
        Me.ItemContainer5.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bPrevL3, Me.bPrevL2, Me.bPrevL1})
        '
        'bPrevL3
        '
        Me.bPrevL3.Image = CType(resources.GetObject("bPrevL3.Image"), System.Drawing.Image)
        Me.bPrevL3.ImagePaddingHorizontal = 13
        Me.bPrevL3.Name = "bPrevL3"
        Me.bPrevL3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem9})
        Me.bPrevL3.Text = "Previous Year"
        '
        'ButtonItem9
        '
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.Text = "ButtonItem9"
        '
        'bPrevL2
        '
        Me.bPrevL2.Image = CType(resources.GetObject("bPrevL2.Image"), System.Drawing.Image)
        Me.bPrevL2.ImagePaddingHorizontal = 13
        Me.bPrevL2.Name = "bPrevL2"
        Me.bPrevL2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem10})
        Me.bPrevL2.Text = "Previous Month"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.Text = "ButtonItem10"
        '
        'bPrevL1
        '
        Me.bPrevL1.Image = CType(resources.GetObject("bPrevL1.Image"), System.Drawing.Image)
        Me.bPrevL1.ImagePaddingHorizontal = 13
        Me.bPrevL1.Name = "bPrevL1"
        Me.bPrevL1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem11})
        Me.bPrevL1.Text = "Previous Day"
        '
        'ButtonItem11
        '
        Me.ButtonItem11.Name = "ButtonItem11"
        Me.ButtonItem11.Text = "ButtonItem11"
        '
        'ItemContainer6
        '
        Me.ItemContainer6.BeginGroup = True
        Me.ItemContainer6.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer6.Name = "ItemContainer6"
        Me.ItemContainer6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNextL1, Me.bNextL2, Me.bNextL3})
        '
        'bNextL1
        '
        Me.bNextL1.Image = CType(resources.GetObject("bNextL1.Image"), System.Drawing.Image)
        Me.bNextL1.ImagePaddingHorizontal = 13
        Me.bNextL1.Name = "bNextL1"
        Me.bNextL1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem12})
        Me.bNextL1.Text = "Next Day"
        '
        'ButtonItem12
        '
        Me.ButtonItem12.Name = "ButtonItem12"
        Me.ButtonItem12.Text = "ButtonItem12"
        '
        'bNextL2
        '
        Me.bNextL2.Image = CType(resources.GetObject("bNextL2.Image"), System.Drawing.Image)
        Me.bNextL2.ImagePaddingHorizontal = 13
        Me.bNextL2.Name = "bNextL2"
        Me.bNextL2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem13})
        Me.bNextL2.Text = "Next Month"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.Text = "ButtonItem13"
        '
        'bNextL3
        '
        Me.bNextL3.Image = CType(resources.GetObject("bNextL3.Image"), System.Drawing.Image)
        Me.bNextL3.ImagePaddingHorizontal = 13
        Me.bNextL3.Name = "bNextL3"
        Me.bNextL3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem14})
        Me.bNextL3.Text = "Next Year"
        '
        'ButtonItem14
        '
        Me.ButtonItem14.Name = "ButtonItem14"
        Me.ButtonItem14.Text = "ButtonItem14"
        '
        'ItemContainer8
        '
        Me.ItemContainer8.BeginGroup = True
        Me.ItemContainer8.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer8.Name = "ItemContainer8"
        Me.ItemContainer8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bStartL2, Me.bStartL1})
        '
        'bStartL2
        '
        Me.bStartL2.Image = CType(resources.GetObject("bStartL2.Image"), System.Drawing.Image)
        Me.bStartL2.Name = "bStartL2"
        Me.bStartL2.Text = "ButtonItem18"
        '
        'bStartL1
        '
        Me.bStartL1.Image = CType(resources.GetObject("bStartL1.Image"), System.Drawing.Image)
        Me.bStartL1.Name = "bStartL1"
        Me.bStartL1.Text = "ButtonItem17"
        '
        'rbHistory
        '
        Me.rbHistory.AntiAlias = False
        Me.rbHistory.AutoOverflowEnabled = True
        Me.rbHistory.DialogLauncherVisible = True
        Me.rbHistory.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2})
        Me.rbHistory.ItemSpacing = 3
        Me.rbHistory.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbHistory.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbHistory.Location = New System.Drawing.Point(80, 0)
        Me.rbHistory.Name = "rbHistory"
        Me.rbHistory.Size = New System.Drawing.Size(108, 88)
        Me.rbHistory.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbHistory.TabIndex = 0
        Me.rbHistory.Text = "History"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.ItemSpacing = 0
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bHistoryFirst, Me.bHistoryHome, Me.bHistoryLast})
        '
        'bHistoryFirst
        '
        Me.bHistoryFirst.Image = CType(resources.GetObject("bHistoryFirst.Image"), System.Drawing.Image)
        Me.bHistoryFirst.Name = "bHistoryFirst"
        Me.bHistoryFirst.Text = "First"
        '
        'bHistoryHome
        '
        Me.bHistoryHome.Image = CType(resources.GetObject("bHistoryHome.Image"), System.Drawing.Image)
        Me.bHistoryHome.Name = "bHistoryHome"
        Me.bHistoryHome.Text = "Home"
        '
        'bHistoryLast
        '
        Me.bHistoryLast.Image = CType(resources.GetObject("bHistoryLast.Image"), System.Drawing.Image)
        Me.bHistoryLast.Name = "bHistoryLast"
        Me.bHistoryLast.Text = "Last"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BeginGroup = True
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bHistoryBack, Me.bHistoryForward})
        '
        'bHistoryBack
        '
        Me.bHistoryBack.Image = CType(resources.GetObject("bHistoryBack.Image"), System.Drawing.Image)
        Me.bHistoryBack.ImagePaddingHorizontal = 14
        Me.bHistoryBack.Name = "bHistoryBack"
        Me.bHistoryBack.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem5})
        Me.bHistoryBack.Text = "Previous"
        '
        'ButtonItem5
        '
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.Text = "ButtonItem5"
        '
        'bHistoryForward
        '
        Me.bHistoryForward.Image = CType(resources.GetObject("bHistoryForward.Image"), System.Drawing.Image)
        Me.bHistoryForward.ImagePaddingHorizontal = 14
        Me.bHistoryForward.Name = "bHistoryForward"
        Me.bHistoryForward.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem6})
        Me.bHistoryForward.Text = "Next"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Text = "ButtonItem6"
        '
        'rpViewTasks
        '
        Me.rpViewTasks.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rpViewTasks.Controls.Add(Me.rbFormat)
        Me.rpViewTasks.Controls.Add(Me.rbView)
        Me.rpViewTasks.Controls.Add(Me.rbShowHide)
        Me.rpViewTasks.Controls.Add(Me.rbVP)
        Me.rpViewTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rpViewTasks.Location = New System.Drawing.Point(0, 0)
        Me.rpViewTasks.Name = "rpViewTasks"
        Me.rpViewTasks.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.rpViewTasks.Size = New System.Drawing.Size(1136, 147)
        Me.rpViewTasks.TabIndex = 2
        Me.rpViewTasks.Visible = False
        '
        'rbFormat
        '
        Me.rbFormat.AntiAlias = False
        Me.rbFormat.AutoOverflowEnabled = True
        Me.rbFormat.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer22})
        Me.rbFormat.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbFormat.Location = New System.Drawing.Point(1074, 0)
        Me.rbFormat.Name = "rbFormat"
        Me.rbFormat.Size = New System.Drawing.Size(52, 88)
        Me.rbFormat.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbFormat.TabIndex = 5
        Me.rbFormat.Text = "Format"
        '
        'ItemContainer22
        '
        Me.ItemContainer22.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer22.Name = "ItemContainer22"
        Me.ItemContainer22.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bMarker})
        '
        'bMarker
        '
        Me.bMarker.AutoExpandOnClick = True
        Me.bMarker.Image = CType(resources.GetObject("bMarker.Image"), System.Drawing.Image)
        Me.bMarker.ImagePaddingVertical = 10
        Me.bMarker.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bMarker.Name = "bMarker"
        Me.bMarker.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer23})
        Me.STip.SetSuperTooltip(Me.bMarker, New DevComponents.DotNetBar.SuperTooltipInfo("Marker", "", "Select the marker (ending of the line segment) for the Graph view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bMarker.Text = "Marker"
        '
        'ItemContainer23
        '
        Me.ItemContainer23.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer23.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer23.Name = "ItemContainer23"
        Me.ItemContainer23.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer24})
        '
        'ItemContainer24
        '
        Me.ItemContainer24.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer24.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer24.Name = "ItemContainer24"
        Me.ItemContainer24.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bMarkerCircle, Me.bMarkerSquare, Me.bMarkerDiamond, Me.bMarkerTriangle, Me.bMarkerArrow, Me.bMarkerNone})
        '
        'bMarkerCircle
        '
        Me.bMarkerCircle.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMarkerCircle.Checked = True
        Me.bMarkerCircle.Image = CType(resources.GetObject("bMarkerCircle.Image"), System.Drawing.Image)
        Me.bMarkerCircle.Name = "bMarkerCircle"
        Me.bMarkerCircle.OptionGroup = "marker"
        Me.bMarkerCircle.Text = "Circle"
        '
        'bMarkerSquare
        '
        Me.bMarkerSquare.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMarkerSquare.Image = CType(resources.GetObject("bMarkerSquare.Image"), System.Drawing.Image)
        Me.bMarkerSquare.Name = "bMarkerSquare"
        Me.bMarkerSquare.OptionGroup = "marker"
        Me.bMarkerSquare.Text = "Square"
        '
        'bMarkerDiamond
        '
        Me.bMarkerDiamond.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMarkerDiamond.Image = CType(resources.GetObject("bMarkerDiamond.Image"), System.Drawing.Image)
        Me.bMarkerDiamond.Name = "bMarkerDiamond"
        Me.bMarkerDiamond.OptionGroup = "marker"
        Me.bMarkerDiamond.Text = "Diamond"
        '
        'bMarkerTriangle
        '
        Me.bMarkerTriangle.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMarkerTriangle.Image = CType(resources.GetObject("bMarkerTriangle.Image"), System.Drawing.Image)
        Me.bMarkerTriangle.Name = "bMarkerTriangle"
        Me.bMarkerTriangle.OptionGroup = "marker"
        Me.bMarkerTriangle.Text = "Triangle"
        '
        'bMarkerArrow
        '
        Me.bMarkerArrow.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMarkerArrow.Image = CType(resources.GetObject("bMarkerArrow.Image"), System.Drawing.Image)
        Me.bMarkerArrow.Name = "bMarkerArrow"
        Me.bMarkerArrow.OptionGroup = "marker"
        Me.bMarkerArrow.Text = "Arrow"
        '
        'bMarkerNone
        '
        Me.bMarkerNone.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMarkerNone.Image = CType(resources.GetObject("bMarkerNone.Image"), System.Drawing.Image)
        Me.bMarkerNone.Name = "bMarkerNone"
        Me.bMarkerNone.OptionGroup = "marker"
        Me.bMarkerNone.Text = "None"
        '
        'rbView
        '
        Me.rbView.AntiAlias = False
        Me.rbView.AutoOverflowEnabled = True
        Me.rbView.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer21, Me.ItemContainer11, Me.icCalendarView})
        Me.rbView.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbView.Location = New System.Drawing.Point(768, 0)
        Me.rbView.Name = "rbView"
        Me.rbView.Size = New System.Drawing.Size(300, 88)
        Me.rbView.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbView.TabIndex = 4
        Me.rbView.Text = "View"
        '
        'ItemContainer21
        '
        Me.ItemContainer21.BeginGroup = True
        Me.ItemContainer21.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer21.Name = "ItemContainer21"
        Me.ItemContainer21.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Chart2D, Me.Chart3D})
        '
        'Chart2D
        '
        Me.Chart2D.Checked = True
        Me.Chart2D.Image = My.Resources.CommonIcons.line2d
        Me.Chart2D.ImagePaddingVertical = 23
        Me.Chart2D.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Chart2D.Name = "Chart2D"
        Me.Chart2D.OptionGroup = "dview"
        Me.STip.SetSuperTooltip(Me.Chart2D, New DevComponents.DotNetBar.SuperTooltipInfo("2D View", "", "Use two-dimensional view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.Chart2D.Text = "2D"
        '
        'Chart3D
        '
        Me.Chart3D.Image = CType(resources.GetObject("Chart3D.Image"), System.Drawing.Image)
        Me.Chart3D.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Chart3D.Name = "Chart3D"
        Me.Chart3D.OptionGroup = "dview"
        Me.Chart3D.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bReset3D})
        Me.STip.SetSuperTooltip(Me.Chart3D, New DevComponents.DotNetBar.SuperTooltipInfo("3D View", "", "Use three-dimensional view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.Chart3D.Text = "3D"
        '
        'bReset3D
        '
        Me.bReset3D.Name = "bReset3D"
        Me.STip.SetSuperTooltip(Me.bReset3D, New DevComponents.DotNetBar.SuperTooltipInfo("Reset 3D View", "", "Resets 3D view to its default position, rotating the chart as needed.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bReset3D.Text = "Reset 3D View"
        '
        'ItemContainer11
        '
        Me.ItemContainer11.BeginGroup = True
        Me.ItemContainer11.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer11.Name = "ItemContainer11"
        Me.ItemContainer11.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bChrono})
        '
        'bChrono
        '
        Me.bChrono.Image = CType(resources.GetObject("bChrono.Image"), System.Drawing.Image)
        Me.bChrono.ImagePaddingVertical = 11
        Me.bChrono.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bChrono.Name = "bChrono"
        Me.STip.SetSuperTooltip(Me.bChrono, New DevComponents.DotNetBar.SuperTooltipInfo("Chronological Order", "", "Show items in chronological order.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bChrono.Text = "Chronological" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Order"
        '
        'icCalendarView
        '
        Me.icCalendarView.BeginGroup = True
        Me.icCalendarView.MinimumSize = New System.Drawing.Size(0, 0)
        Me.icCalendarView.Name = "icCalendarView"
        Me.icCalendarView.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bcvDay, Me.bcvWeek, Me.bcvMonth})
        '
        'bcvDay
        '
        Me.bcvDay.Image = CType(resources.GetObject("bcvDay.Image"), System.Drawing.Image)
        Me.bcvDay.ImagePaddingVertical = 11
        Me.bcvDay.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bcvDay.Name = "bcvDay"
        Me.bcvDay.OptionGroup = "cv1"
        Me.STip.SetSuperTooltip(Me.bcvDay, New DevComponents.DotNetBar.SuperTooltipInfo("Day View", "", "Set calendar to Day view. This view allows you to see most of the details.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bcvDay.Text = "Day" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "View"
        '
        'bcvWeek
        '
        Me.bcvWeek.Checked = True
        Me.bcvWeek.Image = CType(resources.GetObject("bcvWeek.Image"), System.Drawing.Image)
        Me.bcvWeek.ImagePaddingVertical = 11
        Me.bcvWeek.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bcvWeek.Name = "bcvWeek"
        Me.bcvWeek.OptionGroup = "cv1"
        Me.STip.SetSuperTooltip(Me.bcvWeek, New DevComponents.DotNetBar.SuperTooltipInfo("Week View", "", "Set calendar to Week view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bcvWeek.Text = "Week" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "View"
        '
        'bcvMonth
        '
        Me.bcvMonth.Image = CType(resources.GetObject("bcvMonth.Image"), System.Drawing.Image)
        Me.bcvMonth.ImagePaddingVertical = 11
        Me.bcvMonth.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bcvMonth.Name = "bcvMonth"
        Me.bcvMonth.OptionGroup = "cv1"
        Me.STip.SetSuperTooltip(Me.bcvMonth, New DevComponents.DotNetBar.SuperTooltipInfo("Month View", "", "Set calendar to Month view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bcvMonth.Text = "Month" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "View"
        '
        'rbShowHide
        '
        Me.rbShowHide.AntiAlias = False
        Me.rbShowHide.AutoOverflowEnabled = True
        Me.rbShowHide.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer13})
        Me.rbShowHide.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbShowHide.Location = New System.Drawing.Point(610, 0)
        Me.rbShowHide.Name = "rbShowHide"
        Me.rbShowHide.Size = New System.Drawing.Size(152, 88)
        Me.rbShowHide.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbShowHide.TabIndex = 1
        Me.rbShowHide.Text = "Show / Hide"
        '
        'ItemContainer13
        '
        Me.ItemContainer13.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer13.Name = "ItemContainer13"
        Me.ItemContainer13.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bGrid, Me.bLegend, Me.bWeekNumbers})
        '
        'bGrid
        '
        Me.bGrid.Checked = True
        Me.bGrid.Image = CType(resources.GetObject("bGrid.Image"), System.Drawing.Image)
        Me.bGrid.ImagePaddingVertical = 23
        Me.bGrid.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bGrid.Name = "bGrid"
        Me.STip.SetSuperTooltip(Me.bGrid, New DevComponents.DotNetBar.SuperTooltipInfo("Toggle Grid", "", "Toggle grid on or off for the current view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bGrid.Text = "Grid"
        '
        'bLegend
        '
        Me.bLegend.Checked = True
        Me.bLegend.Image = CType(resources.GetObject("bLegend.Image"), System.Drawing.Image)
        Me.bLegend.ImagePaddingVertical = 23
        Me.bLegend.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bLegend.Name = "bLegend"
        Me.STip.SetSuperTooltip(Me.bLegend, New DevComponents.DotNetBar.SuperTooltipInfo("Toggle Legend", "", "Toggle Legend on or off for the current view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bLegend.Text = "Legend"
        '
        'bWeekNumbers
        '
        Me.bWeekNumbers.Image = CType(resources.GetObject("bWeekNumbers.Image"), System.Drawing.Image)
        Me.bWeekNumbers.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bWeekNumbers.Name = "bWeekNumbers"
        Me.STip.SetSuperTooltip(Me.bWeekNumbers, New DevComponents.DotNetBar.SuperTooltipInfo("Toggle Week Numbers", "", "Toggle Week Numbers on or off for the current view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bWeekNumbers.Text = "Week" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Numbers"
        '
        'rbVP
        '
        Me.rbVP.AntiAlias = False
        Me.rbVP.AutoOverflowEnabled = True
        Me.rbVP.DialogLauncherVisible = True
        Me.rbVP.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.icVP1, Me.ISGallery, Me.icVP2})
        Me.rbVP.ItemSpacing = 3
        Me.rbVP.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbVP.Location = New System.Drawing.Point(3, 3)
        Me.rbVP.Name = "rbVP"
        Me.rbVP.Size = New System.Drawing.Size(490, 88)
        Me.rbVP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbVP.TabIndex = 0
        Me.rbVP.Text = "Value Presentation"
        '
        'icVP1
        '
        Me.icVP1.BeginGroup = True
        Me.icVP1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.icVP1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.icVP1.Name = "icVP1"
        Me.icVP1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bValueOnly, Me.bImageOnly, Me.bBoth})
        '
        'bValueOnly
        '
        Me.bValueOnly.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bValueOnly.Image = CType(resources.GetObject("bValueOnly.Image"), System.Drawing.Image)
        Me.bValueOnly.Name = "bValueOnly"
        Me.bValueOnly.OptionGroup = "vp1"
        Me.STip.SetSuperTooltip(Me.bValueOnly, New DevComponents.DotNetBar.SuperTooltipInfo("Value Only", "", "This will show only textual values in the current view, tihout images.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bValueOnly.Text = "Value Only"
        '
        'bImageOnly
        '
        Me.bImageOnly.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bImageOnly.Image = CType(resources.GetObject("bImageOnly.Image"), System.Drawing.Image)
        Me.bImageOnly.Name = "bImageOnly"
        Me.bImageOnly.OptionGroup = "vp1"
        Me.STip.SetSuperTooltip(Me.bImageOnly, New DevComponents.DotNetBar.SuperTooltipInfo("Image Only", "", "This will show just the image in the current view, without more precise textua" & _
                    "l value.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bImageOnly.Text = "Image Only"
        '
        'bBoth
        '
        Me.bBoth.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bBoth.Checked = True
        Me.bBoth.Image = CType(resources.GetObject("bBoth.Image"), System.Drawing.Image)
        Me.bBoth.Name = "bBoth"
        Me.bBoth.OptionGroup = "vp1"
        Me.bBoth.Stretch = True
        Me.STip.SetSuperTooltip(Me.bBoth, New DevComponents.DotNetBar.SuperTooltipInfo("Value and Image", "", "This will display both the value and the image in the current view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bBoth.Text = "Value && Image"
        '
        'ISGallery
        '
        Me.ISGallery.BackgroundStyle.Class = "RibbonGalleryContainer"
        Me.ISGallery.DefaultSize = New System.Drawing.Size(256, 68)
        Me.ISGallery.MinimumSize = New System.Drawing.Size(58, 68)
        Me.ISGallery.Name = "ISGallery"
        '
        'icVP2
        '
        Me.icVP2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.icVP2.Name = "icVP2"
        Me.icVP2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSize})
        '
        'bSize
        '
        Me.bSize.AutoExpandOnClick = True
        Me.bSize.Image = CType(resources.GetObject("bSize.Image"), System.Drawing.Image)
        Me.bSize.ImagePaddingVertical = 10
        Me.bSize.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bSize.Name = "bSize"
        Me.bSize.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSize16, Me.bSize24, Me.bSize32, Me.bSize48})
        Me.STip.SetSuperTooltip(Me.bSize, New DevComponents.DotNetBar.SuperTooltipInfo("Image Size", "", "Select the size of the images displayed in the current view.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bSize.Text = "Size: 32 x 32"
        '
        'bSize16
        '
        Me.bSize16.Name = "bSize16"
        Me.bSize16.OptionGroup = "vp2"
        Me.bSize16.Text = "16 x 16"
        '
        'bSize24
        '
        Me.bSize24.Name = "bSize24"
        Me.bSize24.OptionGroup = "vp2"
        Me.bSize24.Text = "24 x 24"
        '
        'bSize32
        '
        Me.bSize32.Checked = True
        Me.bSize32.Name = "bSize32"
        Me.bSize32.OptionGroup = "vp2"
        Me.bSize32.Text = "32 x 32"
        '
        'bSize48
        '
        Me.bSize48.Name = "bSize48"
        Me.bSize48.OptionGroup = "vp2"
        Me.bSize48.Text = "48 x 48"
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel1.Controls.Add(Me.rPersonalize)
        Me.RibbonPanel1.Controls.Add(Me.rBiorhythms)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(1136, 147)
        Me.RibbonPanel1.TabIndex = 5
        Me.RibbonPanel1.Visible = False
        '
        'rPersonalize
        '
        Me.rPersonalize.AutoOverflowEnabled = True
        Me.rPersonalize.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer25, Me.ItemContainer28})
        Me.rPersonalize.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rPersonalize.Location = New System.Drawing.Point(6, 1)
        Me.rPersonalize.Name = "rPersonalize"
        Me.rPersonalize.Size = New System.Drawing.Size(281, 87)
        Me.rPersonalize.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rPersonalize.TabIndex = 1
        Me.rPersonalize.Text = "Personalize"
        '
        'ItemContainer25
        '
        Me.ItemContainer25.BeginGroup = True
        Me.ItemContainer25.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer25.Name = "ItemContainer25"
        Me.ItemContainer25.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem22, Me.bHomeOptions})
        '
        'ButtonItem22
        '
        Me.ButtonItem22.Image = CType(resources.GetObject("ButtonItem22.Image"), System.Drawing.Image)
        Me.ButtonItem22.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem22.Name = "ButtonItem22"
        Me.ButtonItem22.Text = "Configuration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wizard"
        Me.ButtonItem22.Visible = False
        '
        'bHomeOptions
        '
        Me.bHomeOptions.Image = CType(resources.GetObject("bHomeOptions.Image"), System.Drawing.Image)
        Me.bHomeOptions.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bHomeOptions.Name = "bHomeOptions"
        Me.bHomeOptions.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bOGeneral, Me.bOUI, Me.bONavigation, Me.bOViews})
        Me.STip.SetSuperTooltip(Me.bHomeOptions, New DevComponents.DotNetBar.SuperTooltipInfo("Program Options", "", "Configure this program by adjusting various settings.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bHomeOptions.Text = "Options"
        '
        'bOGeneral
        '
        Me.bOGeneral.Name = "bOGeneral"
        Me.bOGeneral.Text = "&General..."
        '
        'bOUI
        '
        Me.bOUI.Name = "bOUI"
        Me.bOUI.Text = "User &Interface..."
        '
        'bONavigation
        '
        Me.bONavigation.Name = "bONavigation"
        Me.bONavigation.Text = "&Navigation..."
        '
        'bOViews
        '
        Me.bOViews.Name = "bOViews"
        Me.bOViews.Text = "&Views..."
        '
        'ItemContainer28
        '
        Me.ItemContainer28.BeginGroup = True
        Me.ItemContainer28.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer28.Name = "ItemContainer28"
        Me.ItemContainer28.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bHNewProfileWizard, Me.bNewCycBig})
        '
        'bHNewProfileWizard
        '
        Me.bHNewProfileWizard.Image = CType(resources.GetObject("bHNewProfileWizard.Image"), System.Drawing.Image)
        Me.bHNewProfileWizard.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bHNewProfileWizard.Name = "bHNewProfileWizard"
        Me.STip.SetSuperTooltip(Me.bHNewProfileWizard, New DevComponents.DotNetBar.SuperTooltipInfo("Create New Profile", "", "Create new user profile using New Profile dialog.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bHNewProfileWizard.Text = "Create" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "New Profile"
        '
        'bNewCycBig
        '
        Me.bNewCycBig.Name = "bNewCycBig"
        Me.bNewCycBig.Text = "ButtonItem7"
        Me.bNewCycBig.Visible = False
        '
        'rBiorhythms
        '
        Me.rBiorhythms.AutoOverflowEnabled = True
        Me.rBiorhythms.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer29})
        Me.rBiorhythms.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rBiorhythms.Location = New System.Drawing.Point(293, 0)
        Me.rBiorhythms.Name = "rBiorhythms"
        Me.rBiorhythms.Size = New System.Drawing.Size(314, 88)
        Me.rBiorhythms.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rBiorhythms.TabIndex = 0
        Me.rBiorhythms.Text = "Tools"
        '
        'ItemContainer29
        '
        Me.ItemContainer29.BeginGroup = True
        Me.ItemContainer29.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer29.Name = "ItemContainer29"
        Me.ItemContainer29.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bToolOIC})
        '
        'bToolOIC
        '
        Me.bToolOIC.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bToolOIC.Image = CType(resources.GetObject("bToolOIC.Image"), System.Drawing.Image)
        Me.bToolOIC.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bToolOIC.Name = "bToolOIC"
        Me.STip.SetSuperTooltip(Me.bToolOIC, New DevComponents.DotNetBar.SuperTooltipInfo("Export to Outlook", "", "Open a new window, which will help you export desired items from the current vi" & _
                    "ew to Outlook.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bToolOIC.Text = "Export to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Outlook..."
        '
        'RibbonPanel4
        '
        Me.RibbonPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel4.Controls.Add(Me.rbDisplayData)
        Me.RibbonPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel4.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel4.Name = "RibbonPanel4"
        Me.RibbonPanel4.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel4.Size = New System.Drawing.Size(1136, 91)
        Me.RibbonPanel4.TabIndex = 8
        Me.RibbonPanel4.Visible = False
        '
        'rbDisplayData
        '
        Me.rbDisplayData.AntiAlias = False
        Me.rbDisplayData.AutoOverflowEnabled = True
        Me.rbDisplayData.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer14})
        Me.rbDisplayData.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbDisplayData.Location = New System.Drawing.Point(5, 3)
        Me.rbDisplayData.Name = "rbDisplayData"
        Me.rbDisplayData.Size = New System.Drawing.Size(103, 88)
        Me.rbDisplayData.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbDisplayData.TabIndex = 3
        Me.rbDisplayData.Text = "Display Data"
        '
        'ItemContainer14
        '
        Me.ItemContainer14.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer14.Name = "ItemContainer14"
        Me.ItemContainer14.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bDisplayActivities, Me.bDisplayMoon})
        '
        'bDisplayActivities
        '
        Me.bDisplayActivities.Image = CType(resources.GetObject("bDisplayActivities.Image"), System.Drawing.Image)
        Me.bDisplayActivities.ImagePaddingVertical = 23
        Me.bDisplayActivities.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bDisplayActivities.Name = "bDisplayActivities"
        Me.bDisplayActivities.Stretch = True
        Me.bDisplayActivities.Text = "Activities"
        '
        'bDisplayMoon
        '
        Me.bDisplayMoon.Image = CType(resources.GetObject("bDisplayMoon.Image"), System.Drawing.Image)
        Me.bDisplayMoon.ImagePaddingVertical = 23
        Me.bDisplayMoon.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bDisplayMoon.Name = "bDisplayMoon"
        Me.bDisplayMoon.Stretch = True
        Me.bDisplayMoon.Text = "Moon"
        '
        'RibbonPanel3
        '
        Me.RibbonPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel3.Size = New System.Drawing.Size(1136, 91)
        Me.RibbonPanel3.TabIndex = 7
        Me.RibbonPanel3.Visible = False
        '
        'rpTools
        '
        Me.rpTools.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rpTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rpTools.Location = New System.Drawing.Point(0, 56)
        Me.rpTools.Name = "rpTools"
        Me.rpTools.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.rpTools.Size = New System.Drawing.Size(1136, 91)
        Me.rpTools.TabIndex = 3
        Me.rpTools.Visible = False
        '
        'rpApps
        '
        Me.rpApps.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rpApps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rpApps.Location = New System.Drawing.Point(0, 56)
        Me.rpApps.Name = "rpApps"
        Me.rpApps.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.rpApps.Size = New System.Drawing.Size(1136, 91)
        Me.rpApps.TabIndex = 4
        Me.rpApps.Visible = False
        '
        'RibbonPanel2
        '
        Me.RibbonPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel2.Size = New System.Drawing.Size(1136, 91)
        Me.RibbonPanel2.TabIndex = 6
        Me.RibbonPanel2.Visible = False
        '
        'LabelItem3
        '
        Me.LabelItem3.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.LabelItem3.Width = 1
        '
        'LabelItem1
        '
        Me.LabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem1.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(116, Byte), Integer))
        '
        'LabelItem12
        '
        Me.LabelItem12.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem12.Name = "LabelItem12"
        Me.LabelItem12.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.LabelItem12.Width = 1
        '
        'rbHome
        '
        Me.rbHome.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.rbHome.Image = CType(resources.GetObject("rbHome.Image"), System.Drawing.Image)
        Me.rbHome.Name = "rbHome"
        Me.rbHome.Panel = Me.RibbonPanel1
        Me.rbHome.Text = "Home"
        '
        'tbNavigation
        '
        Me.tbNavigation.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.tbNavigation.Checked = True
        Me.tbNavigation.Image = CType(resources.GetObject("tbNavigation.Image"), System.Drawing.Image)
        Me.tbNavigation.Name = "tbNavigation"
        Me.tbNavigation.Panel = Me.rpNavigation
        Me.tbNavigation.Text = "Navigation"
        '
        'tbViewTasks
        '
        Me.tbViewTasks.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.tbViewTasks.Group = Me.tigview
        Me.tbViewTasks.Image = CType(resources.GetObject("tbViewTasks.Image"), System.Drawing.Image)
        Me.tbViewTasks.Name = "tbViewTasks"
        Me.tbViewTasks.Panel = Me.rpViewTasks
        Me.tbViewTasks.Text = "View Options"
        '
        'tigview
        '
        Me.tigview.Color = DevComponents.DotNetBar.eRibbonTabGroupColor.Magenta
        Me.tigview.GroupTitle = "Graph Tools"
        Me.tigview.Name = "tigview"
        Me.tigview.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.tigview.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.tigview.Style.BackColorGradientAngle = 90
        Me.tigview.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.tigview.Style.BorderBottomWidth = 1
        Me.tigview.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.tigview.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.tigview.Style.BorderLeftWidth = 1
        Me.tigview.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.tigview.Style.BorderRightWidth = 1
        Me.tigview.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.tigview.Style.BorderTopWidth = 1
        Me.tigview.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.tigview.Style.TextColor = System.Drawing.Color.White
        Me.tigview.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.tigview.Style.TextShadowColor = System.Drawing.Color.Black
        Me.tigview.Style.TextShadowOffset = New System.Drawing.Point(1, 1)
        '
        'tbBehavior
        '
        Me.tbBehavior.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.tbBehavior.Group = Me.tigview
        Me.tbBehavior.Image = CType(resources.GetObject("tbBehavior.Image"), System.Drawing.Image)
        Me.tbBehavior.Name = "tbBehavior"
        Me.tbBehavior.Panel = Me.RibbonPanel4
        Me.tbBehavior.Text = "Tasks"
        Me.tbBehavior.Visible = False
        '
        'RibbonTabItem1
        '
        Me.RibbonTabItem1.Name = "RibbonTabItem1"
        Me.RibbonTabItem1.Panel = Me.RibbonPanel2
        Me.RibbonTabItem1.Text = "Analysis"
        Me.RibbonTabItem1.Visible = False
        '
        'RibbonTabItem2
        '
        Me.RibbonTabItem2.Name = "RibbonTabItem2"
        Me.RibbonTabItem2.Panel = Me.RibbonPanel3
        Me.RibbonTabItem2.Text = "Compatibility"
        Me.RibbonTabItem2.Visible = False
        '
        'tbTools
        '
        Me.tbTools.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.tbTools.Image = CType(resources.GetObject("tbTools.Image"), System.Drawing.Image)
        Me.tbTools.Name = "tbTools"
        Me.tbTools.Panel = Me.rpTools
        Me.tbTools.Text = "Tools"
        Me.tbTools.Visible = False
        '
        'tbApps
        '
        Me.tbApps.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.tbApps.Image = CType(resources.GetObject("tbApps.Image"), System.Drawing.Image)
        Me.tbApps.Name = "tbApps"
        Me.tbApps.Panel = Me.rpApps
        Me.tbApps.Text = "Extras"
        Me.tbApps.Visible = False
        '
        'ltDummy
        '
        Me.ltDummy.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.ltDummy.Name = "ltDummy"
        Me.ltDummy.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.ltDummy.Stretch = True
        '
        'bMoreLics
        '
        Me.bMoreLics.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bMoreLics.Image = CType(resources.GetObject("bMoreLics.Image"), System.Drawing.Image)
        Me.bMoreLics.Name = "bMoreLics"
        Me.STip.SetSuperTooltip(Me.bMoreLics, New DevComponents.DotNetBar.SuperTooltipInfo("Buy Biorhythms Plus! License", "", "If you want to use all features of Biorhythms Plus!, buy a license from our s" & _
                    "ecure website!", CType(resources.GetObject("bMoreLics.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bMoreLics.Text = "Buy Biorhythms Plus!"
        '
        'bWeb
        '
        Me.bWeb.Image = CType(resources.GetObject("bWeb.Image"), System.Drawing.Image)
        Me.bWeb.Name = "bWeb"
        Me.bWeb.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bWebHomepage, Me.bWebUpdates, Me.bWebUpgrade, Me.bWebRequestFeature, Me.bWebSupport})
        Me.STip.SetSuperTooltip(Me.bWeb, New DevComponents.DotNetBar.SuperTooltipInfo("Biorhythms Plus! on the Web", "", "Click to see various web destinations for this product.", CType(resources.GetObject("bWeb.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bWeb.Text = "On The web"
        '
        'bWebHomepage
        '
        Me.bWebHomepage.Name = "bWebHomepage"
        Me.bWebHomepage.Text = "Homepage..."
        '
        'bWebUpdates
        '
        Me.bWebUpdates.BeginGroup = True
        Me.bWebUpdates.Name = "bWebUpdates"
        Me.bWebUpdates.Text = "Check for Updates..."
        '
        'bWebUpgrade
        '
        Me.bWebUpgrade.Name = "bWebUpgrade"
        Me.bWebUpgrade.Text = "Upgrade Edition..."
        Me.bWebUpgrade.Visible = False
        '
        'bWebRequestFeature
        '
        Me.bWebRequestFeature.BeginGroup = True
        Me.bWebRequestFeature.Name = "bWebRequestFeature"
        Me.bWebRequestFeature.Text = "Request a Feature..."
        '
        'bWebSupport
        '
        Me.bWebSupport.Name = "bWebSupport"
        Me.bWebSupport.Text = "Support..."
        Me.bWebSupport.Visible = False
        '
        'btHelp
        '
        Me.btHelp.Image = CType(resources.GetObject("btHelp.Image"), System.Drawing.Image)
        Me.btHelp.Name = "btHelp"
        Me.btHelp.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem8, Me.bHelpContents, Me.bHelpIndex, Me.bHelpSearch, Me.bHelpAbout, Me.LabelItem9, Me.bHelpInterface, Me.bHelpViews, Me.ButtonItem20, Me.LabelItem20, Me.bTutorialEnable, Me.bTutorialReset})
        Me.STip.SetSuperTooltip(Me.btHelp, New DevComponents.DotNetBar.SuperTooltipInfo("Biorhythms Plus! Help", "F1", "Launch help to learn how to use this program.", CType(resources.GetObject("btHelp.SuperTooltip"), System.Drawing.Image), CType(resources.GetObject("btHelp.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.btHelp.Text = "ButtonItem3"
        '
        'LabelItem8
        '
        Me.LabelItem8.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem8.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem8.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelItem8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem8.Name = "LabelItem8"
        Me.LabelItem8.PaddingBottom = 3
        Me.LabelItem8.PaddingLeft = 10
        Me.LabelItem8.PaddingTop = 3
        Me.LabelItem8.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem8.Text = "General"
        '
        'bHelpContents
        '
        Me.bHelpContents.Name = "bHelpContents"
        Me.bHelpContents.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.bHelpContents.Text = "&Contents..."
        '
        'bHelpIndex
        '
        Me.bHelpIndex.Name = "bHelpIndex"
        Me.bHelpIndex.Text = "&Index..."
        Me.bHelpIndex.Visible = False
        '
        'bHelpSearch
        '
        Me.bHelpSearch.Name = "bHelpSearch"
        Me.bHelpSearch.Text = "&Search..."
        Me.bHelpSearch.Visible = False
        '
        'bHelpAbout
        '
        Me.bHelpAbout.BeginGroup = True
        Me.bHelpAbout.Name = "bHelpAbout"
        Me.bHelpAbout.Text = "&About..."
        '
        'LabelItem9
        '
        Me.LabelItem9.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.LabelItem9.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem9.Name = "LabelItem9"
        Me.LabelItem9.PaddingBottom = 3
        Me.LabelItem9.PaddingTop = 3
        Me.LabelItem9.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelItem9.Text = "Hot Topics"
        Me.LabelItem9.Visible = False
        '
        'bHelpInterface
        '
        Me.bHelpInterface.Name = "bHelpInterface"
        Me.bHelpInterface.Text = "Interface Overview..."
        Me.bHelpInterface.Visible = False
        '
        'bHelpViews
        '
        Me.bHelpViews.Name = "bHelpViews"
        Me.bHelpViews.Text = "Document Views..."
        Me.bHelpViews.Visible = False
        '
        'ButtonItem20
        '
        Me.ButtonItem20.Name = "ButtonItem20"
        Me.ButtonItem20.Text = "ButtonItem20"
        Me.ButtonItem20.Visible = False
        '
        'LabelItem20
        '
        Me.LabelItem20.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem20.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem20.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelItem20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem20.Name = "LabelItem20"
        Me.LabelItem20.PaddingBottom = 3
        Me.LabelItem20.PaddingLeft = 10
        Me.LabelItem20.PaddingTop = 3
        Me.LabelItem20.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem20.Text = "Tutorial"
        '
        'bTutorialEnable
        '
        Me.bTutorialEnable.Checked = True
        Me.bTutorialEnable.Name = "bTutorialEnable"
        Me.bTutorialEnable.Text = "&Tutorial Enabled"
        '
        'bTutorialReset
        '
        Me.bTutorialReset.Name = "bTutorialReset"
        Me.bTutorialReset.Text = "&Reset all tips"
        '
        'mDI
        '
        Me.mDI.Name = "mDI"
        Me.mDI.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lRating, Me.icRating, Me.bComment, Me.LabelItem5, Me.bCopyValue, Me.bCopyText, Me.LabelItem4, Me.bExportOutlook, Me.bQuickReminder, Me.bReminder})
        Me.mDI.Text = "mDI"
        Me.mDI.Visible = False
        '
        'lRating
        '
        Me.lRating.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lRating.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.lRating.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.lRating.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lRating.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.lRating.Name = "lRating"
        Me.lRating.PaddingBottom = 3
        Me.lRating.PaddingLeft = 10
        Me.lRating.PaddingTop = 3
        Me.lRating.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.lRating.Text = "Journal Tasks"
        '
        'icRating
        '
        Me.icRating.MinimumSize = New System.Drawing.Size(0, 0)
        Me.icRating.Name = "icRating"
        Me.icRating.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.br0, Me.br1, Me.br2, Me.br3, Me.br4, Me.br5})
        '
        'br0
        '
        Me.br0.Name = "br0"
        Me.br0.Text = "0"
        '
        'br1
        '
        Me.br1.Name = "br1"
        Me.br1.Text = "1"
        '
        'br2
        '
        Me.br2.Name = "br2"
        Me.br2.Text = "2"
        '
        'br3
        '
        Me.br3.Name = "br3"
        Me.br3.Text = "3"
        '
        'br4
        '
        Me.br4.Name = "br4"
        Me.br4.Text = "4"
        '
        'br5
        '
        Me.br5.Name = "br5"
        Me.br5.Text = "5"
        '
        'bComment
        '
        Me.bComment.Image = CType(resources.GetObject("bComment.Image"), System.Drawing.Image)
        Me.bComment.Name = "bComment"
        Me.STip.SetSuperTooltip(Me.bComment, New DevComponents.DotNetBar.SuperTooltipInfo("Comment", "", "Leave a comment in the Journal about how you felt on this day.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bComment.Text = "Comment..."
        '
        'LabelItem5
        '
        Me.LabelItem5.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem5.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem5.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.PaddingBottom = 3
        Me.LabelItem5.PaddingLeft = 10
        Me.LabelItem5.PaddingTop = 3
        Me.LabelItem5.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem5.Text = "Copy to Clipboard"
        '
        'bCopyValue
        '
        Me.bCopyValue.Image = CType(resources.GetObject("bCopyValue.Image"), System.Drawing.Image)
        Me.bCopyValue.Name = "bCopyValue"
        Me.STip.SetSuperTooltip(Me.bCopyValue, New DevComponents.DotNetBar.SuperTooltipInfo("Copy Value to Clipboard", "", "Copies the value of the currently selected item to clipboard for use in other ap" & _
                    "plications.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bCopyValue.Text = "Copy value"
        '
        'bCopyText
        '
        Me.bCopyText.Image = CType(resources.GetObject("bCopyText.Image"), System.Drawing.Image)
        Me.bCopyText.Name = "bCopyText"
        Me.STip.SetSuperTooltip(Me.bCopyText, New DevComponents.DotNetBar.SuperTooltipInfo("Copy Text to Clipboard", "", "Copies the text associated with the currently selected item to clipboard for us" & _
                    "e in other applications.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bCopyText.Text = "Copy text"
        '
        'LabelItem4
        '
        Me.LabelItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem4.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem4.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.PaddingBottom = 3
        Me.LabelItem4.PaddingLeft = 10
        Me.LabelItem4.PaddingTop = 3
        Me.LabelItem4.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem4.Text = "Other Tasks"
        '
        'bExportOutlook
        '
        Me.bExportOutlook.Image = CType(resources.GetObject("bExportOutlook.Image"), System.Drawing.Image)
        Me.bExportOutlook.Name = "bExportOutlook"
        Me.STip.SetSuperTooltip(Me.bExportOutlook, New DevComponents.DotNetBar.SuperTooltipInfo("Export to Outlook", "", "Export current item to Outlook, using default settings. You can change export s" & _
                    "ettings in Options, Outlook.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bExportOutlook.Text = "Export to Outlook"
        '
        'bQuickReminder
        '
        Me.bQuickReminder.BeginGroup = True
        Me.bQuickReminder.Name = "bQuickReminder"
        Me.bQuickReminder.Text = "Add quick reminder"
        Me.bQuickReminder.Visible = False
        '
        'bReminder
        '
        Me.bReminder.Image = CType(resources.GetObject("bReminder.Image"), System.Drawing.Image)
        Me.bReminder.Name = "bReminder"
        Me.bReminder.Text = "Add reminder..."
        Me.bReminder.Visible = False
        '
        'mmTray
        '
        Me.mmTray.AutoExpandOnClick = True
        Me.mmTray.Name = "mmTray"
        Me.mmTray.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.b2ShowMyStatus, Me.bTurnOffAlerter, Me.bShowLastAlert, Me.bt2Options, Me.b2TrayAbout, Me.b2MinMaxTray, Me.bt2Exit})
        Me.mmTray.Text = "mTray"
        Me.mmTray.Visible = False
        '
        'b2ShowMyStatus
        '
        Me.b2ShowMyStatus.Image = CType(resources.GetObject("b2ShowMyStatus.Image"), System.Drawing.Image)
        Me.b2ShowMyStatus.Name = "b2ShowMyStatus"
        Me.b2ShowMyStatus.Text = "Show my status"
        '
        'bTurnOffAlerter
        '
        Me.bTurnOffAlerter.BeginGroup = True
        Me.bTurnOffAlerter.Name = "bTurnOffAlerter"
        Me.bTurnOffAlerter.Text = "Turn off alerter"
        Me.bTurnOffAlerter.Visible = False
        '
        'bShowLastAlert
        '
        Me.bShowLastAlert.Image = CType(resources.GetObject("bShowLastAlert.Image"), System.Drawing.Image)
        Me.bShowLastAlert.Name = "bShowLastAlert"
        Me.bShowLastAlert.Text = "Show last alert"
        Me.bShowLastAlert.Visible = False
        '
        'bt2Options
        '
        Me.bt2Options.BeginGroup = True
        Me.bt2Options.Image = CType(resources.GetObject("bt2Options.Image"), System.Drawing.Image)
        Me.bt2Options.Name = "bt2Options"
        Me.bt2Options.Text = "Program options..."
        '
        'b2TrayAbout
        '
        Me.b2TrayAbout.BeginGroup = True
        Me.b2TrayAbout.Name = "b2TrayAbout"
        Me.b2TrayAbout.Text = "&About..."
        '
        'b2MinMaxTray
        '
        Me.b2MinMaxTray.BeginGroup = True
        Me.b2MinMaxTray.Name = "b2MinMaxTray"
        Me.b2MinMaxTray.Text = "&Minimize to Tray"
        Me.b2MinMaxTray.Visible = False
        '
        'bt2Exit
        '
        Me.bt2Exit.Image = CType(resources.GetObject("bt2Exit.Image"), System.Drawing.Image)
        Me.bt2Exit.Name = "bt2Exit"
        Me.bt2Exit.Text = "Exit"
        '
        'mAlert
        '
        Me.mAlert.Name = "mAlert"
        Me.mAlert.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem6, Me.baExportOutlook, Me.baTurnOffAlert, Me.LabelItem7, Me.bar5, Me.bar10, Me.bar15, Me.bar30, Me.bar60})
        Me.mAlert.Text = "mAlert"
        Me.mAlert.Visible = False
        '
        'LabelItem6
        '
        Me.LabelItem6.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.LabelItem6.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.PaddingBottom = 3
        Me.LabelItem6.PaddingTop = 3
        Me.LabelItem6.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelItem6.Text = "Alert Tasks"
        '
        'baExportOutlook
        '
        Me.baExportOutlook.Image = CType(resources.GetObject("baExportOutlook.Image"), System.Drawing.Image)
        Me.baExportOutlook.Name = "baExportOutlook"
        Me.baExportOutlook.Text = "Export to Outlook"
        '
        'baTurnOffAlert
        '
        Me.baTurnOffAlert.Image = CType(resources.GetObject("baTurnOffAlert.Image"), System.Drawing.Image)
        Me.baTurnOffAlert.Name = "baTurnOffAlert"
        Me.baTurnOffAlert.Text = "Turn off this alert"
        '
        'LabelItem7
        '
        Me.LabelItem7.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.LabelItem7.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem7.Name = "LabelItem7"
        Me.LabelItem7.PaddingBottom = 3
        Me.LabelItem7.PaddingTop = 3
        Me.LabelItem7.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelItem7.Text = "Remind Me Again in:"
        '
        'bar5
        '
        Me.bar5.Name = "bar5"
        Me.bar5.Text = "5 minutes"
        '
        'bar10
        '
        Me.bar10.Name = "bar10"
        Me.bar10.Text = "10 minutes"
        '
        'bar15
        '
        Me.bar15.Name = "bar15"
        Me.bar15.Text = "15 minutes"
        '
        'bar30
        '
        Me.bar30.Name = "bar30"
        Me.bar30.Text = "Half an hour"
        '
        'bar60
        '
        Me.bar60.Name = "bar60"
        Me.bar60.Text = "One hour"
        '
        'btFile
        '
        Me.btFile.AutoExpandOnClick = True
        Me.btFile.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btFile.HoverImage = CType(resources.GetObject("btFile.HoverImage"), System.Drawing.Image)
        Me.btFile.Image = CType(resources.GetObject("btFile.Image"), System.Drawing.Image)
        Me.btFile.ImagePaddingHorizontal = 2
        Me.btFile.ImagePaddingVertical = 2
        Me.btFile.Name = "btFile"
        Me.btFile.PressedImage = CType(resources.GetObject("btFile.PressedImage"), System.Drawing.Image)
        Me.btFile.ShowSubItems = False
        Me.btFile.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem10, Me.bWorkspace, Me.ButtonItem3, Me.ButtonItem21, Me.ButtonItem19, Me.LabelItem11, Me.bOptions2, Me.bAbout, Me.bExit2})
        Me.btFile.Text = "File"
        '
        'LabelItem10
        '
        Me.LabelItem10.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem10.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem10.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelItem10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem10.Name = "LabelItem10"
        Me.LabelItem10.PaddingBottom = 3
        Me.LabelItem10.PaddingLeft = 10
        Me.LabelItem10.PaddingTop = 3
        Me.LabelItem10.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem10.Text = "Tasks"
        '
        'bWorkspace
        '
        Me.bWorkspace.Image = CType(resources.GetObject("bWorkspace.Image"), System.Drawing.Image)
        Me.bWorkspace.Name = "bWorkspace"
        Me.bWorkspace.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bWSNew, Me.bWSOpen2, Me.bWSSave2})
        Me.bWorkspace.Text = "Workspace"
        Me.bWorkspace.Visible = False
        '
        'bWSNew
        '
        Me.bWSNew.Name = "bWSNew"
        Me.bWSNew.Text = "New Workspace"
        '
        'bWSOpen2
        '
        Me.bWSOpen2.Image = CType(resources.GetObject("bWSOpen2.Image"), System.Drawing.Image)
        Me.bWSOpen2.Name = "bWSOpen2"
        Me.bWSOpen2.Text = "Open Workspace..."
        '
        'bWSSave2
        '
        Me.bWSSave2.Image = CType(resources.GetObject("bWSSave2.Image"), System.Drawing.Image)
        Me.bWSSave2.Name = "bWSSave2"
        Me.bWSSave2.Text = "Save Workspace..."
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Image = CType(resources.GetObject("ButtonItem3.Image"), System.Drawing.Image)
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bPageSetup, Me.bPrintPreview2, Me.bPrint2})
        Me.ButtonItem3.Text = "Print"
        '
        'bPageSetup
        '
        Me.bPageSetup.Image = CType(resources.GetObject("bPageSetup.Image"), System.Drawing.Image)
        Me.bPageSetup.Name = "bPageSetup"
        Me.bPageSetup.Text = "Page setup..."
        Me.bPageSetup.Visible = False
        '
        'bPrintPreview2
        '
        Me.bPrintPreview2.Image = CType(resources.GetObject("bPrintPreview2.Image"), System.Drawing.Image)
        Me.bPrintPreview2.Name = "bPrintPreview2"
        Me.bPrintPreview2.Text = "Print Preview..."
        '
        'bPrint2
        '
        Me.bPrint2.Image = CType(resources.GetObject("bPrint2.Image"), System.Drawing.Image)
        Me.bPrint2.Name = "bPrint2"
        Me.bPrint2.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlP)
        Me.bPrint2.Text = "Print..."
        '
        'ButtonItem21
        '
        Me.ButtonItem21.BeginGroup = True
        Me.ButtonItem21.Image = CType(resources.GetObject("ButtonItem21.Image"), System.Drawing.Image)
        Me.ButtonItem21.Name = "ButtonItem21"
        Me.ButtonItem21.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bExportProfiles, Me.bExportDatabase, Me.ButtonItem23})
        Me.ButtonItem21.Text = "Export"
        Me.ButtonItem21.Visible = False
        '
        'bExportProfiles
        '
        Me.bExportProfiles.Image = CType(resources.GetObject("bExportProfiles.Image"), System.Drawing.Image)
        Me.bExportProfiles.Name = "bExportProfiles"
        Me.bExportProfiles.Text = "Profiles..."
        Me.bExportProfiles.Visible = False
        '
        'bExportDatabase
        '
        Me.bExportDatabase.Name = "bExportDatabase"
        Me.bExportDatabase.Text = "Database..."
        Me.bExportDatabase.Visible = False
        '
        'ButtonItem23
        '
        Me.ButtonItem23.BeginGroup = True
        Me.ButtonItem23.Image = CType(resources.GetObject("ButtonItem23.Image"), System.Drawing.Image)
        Me.ButtonItem23.Name = "ButtonItem23"
        Me.ButtonItem23.Text = "To Outlook..."
        '
        'ButtonItem19
        '
        Me.ButtonItem19.Image = CType(resources.GetObject("ButtonItem19.Image"), System.Drawing.Image)
        Me.ButtonItem19.Name = "ButtonItem19"
        Me.ButtonItem19.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bImportProfiles})
        Me.ButtonItem19.Text = "Import"
        Me.ButtonItem19.Visible = False
        '
        'bImportProfiles
        '
        Me.bImportProfiles.Image = CType(resources.GetObject("bImportProfiles.Image"), System.Drawing.Image)
        Me.bImportProfiles.Name = "bImportProfiles"
        Me.bImportProfiles.Text = "Profiles..."
        '
        'LabelItem11
        '
        Me.LabelItem11.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem11.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem11.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelItem11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem11.Name = "LabelItem11"
        Me.LabelItem11.PaddingBottom = 3
        Me.LabelItem11.PaddingLeft = 10
        Me.LabelItem11.PaddingTop = 3
        Me.LabelItem11.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem11.Text = "Program"
        '
        'bOptions2
        '
        Me.bOptions2.Image = CType(resources.GetObject("bOptions2.Image"), System.Drawing.Image)
        Me.bOptions2.Name = "bOptions2"
        Me.bOptions2.Text = "Options..."
        '
        'bAbout
        '
        Me.bAbout.Name = "bAbout"
        Me.bAbout.Text = "About..."
        '
        'bExit2
        '
        Me.bExit2.BeginGroup = True
        Me.bExit2.Image = CType(resources.GetObject("bExit2.Image"), System.Drawing.Image)
        Me.bExit2.Name = "bExit2"
        Me.bExit2.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.AltF4)
        Me.bExit2.Text = "Exit"
        '
        'StatusBar
        '
        Me.StatusBar.AccessibleDescription = "Bar1 (StatusBar)"
        Me.StatusBar.AccessibleName = "Bar1"
        Me.StatusBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.StatusBar.AntiAlias = True
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.StatusBar.Images = Me.ILMisc
        Me.StatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lsStatus, Me.lsDummy, Me.Progress, Me.LabelItem2, Me.ItemContainer17, Me.ItemContainer12, Me.ItemContainer15})
        Me.StatusBar.Location = New System.Drawing.Point(4, 729)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(1136, 21)
        Me.StatusBar.Stretch = True
        Me.StatusBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.StatusBar.TabIndex = 1
        Me.StatusBar.TabStop = False
        Me.StatusBar.Text = "Bar1"
        '
        'ILMisc
        '
        Me.ILMisc.ImageStream = CType(resources.GetObject("ILMisc.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILMisc.TransparentColor = System.Drawing.Color.Transparent
        Me.ILMisc.Images.SetKeyName(0, "maximize.png")
        Me.ILMisc.Images.SetKeyName(1, "minimize.png")
        '
        'lsStatus
        '
        Me.lsStatus.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lsStatus.ForeColor = System.Drawing.Color.Navy
        Me.lsStatus.Name = "lsStatus"
        Me.lsStatus.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.lsStatus.Text = "Welcome to Biorhythms Plus! 2008"
        Me.lsStatus.Width = 300
        '
        'lsDummy
        '
        Me.lsDummy.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lsDummy.Name = "lsDummy"
        Me.lsDummy.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.lsDummy.Stretch = True
        '
        'Progress
        '
        Me.Progress.ChunkGradientAngle = 0.0!
        Me.Progress.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.Progress.Name = "Progress"
        Me.Progress.RecentlyUsed = False
        Me.Progress.Value = 50
        Me.Progress.Visible = False
        Me.Progress.Width = 200
        '
        'LabelItem2
        '
        Me.LabelItem2.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.LabelItem2.Width = 1
        '
        'ItemContainer17
        '
        Me.ItemContainer17.BeginGroup = True
        Me.ItemContainer17.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer17.Name = "ItemContainer17"
        Me.ItemContainer17.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bWSOpen, Me.bWSSave, Me.bWSClose})
        Me.ItemContainer17.Visible = False
        '
        'bWSOpen
        '
        Me.bWSOpen.Image = CType(resources.GetObject("bWSOpen.Image"), System.Drawing.Image)
        Me.bWSOpen.Name = "bWSOpen"
        Me.bWSOpen.Text = "ButtonItem4"
        '
        'bWSSave
        '
        Me.bWSSave.Image = CType(resources.GetObject("bWSSave.Image"), System.Drawing.Image)
        Me.bWSSave.Name = "bWSSave"
        Me.bWSSave.Text = "ButtonItem22"
        '
        'bWSClose
        '
        Me.bWSClose.Image = CType(resources.GetObject("bWSClose.Image"), System.Drawing.Image)
        Me.bWSClose.Name = "bWSClose"
        Me.bWSClose.Text = "ButtonItem24"
        '
        'ItemContainer12
        '
        Me.ItemContainer12.BeginGroup = True
        Me.ItemContainer12.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer12.Name = "ItemContainer12"
        Me.ItemContainer12.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bHorizontalSplit, Me.bVerticalSplit, Me.bNoSplit})
        Me.ItemContainer12.Visible = False
        '
        'bHorizontalSplit
        '
        Me.bHorizontalSplit.Image = CType(resources.GetObject("bHorizontalSplit.Image"), System.Drawing.Image)
        Me.bHorizontalSplit.Name = "bHorizontalSplit"
        Me.bHorizontalSplit.OptionGroup = "ogs1"
        Me.bHorizontalSplit.Text = "ButtonItem4"
        '
        'bVerticalSplit
        '
        Me.bVerticalSplit.Image = CType(resources.GetObject("bVerticalSplit.Image"), System.Drawing.Image)
        Me.bVerticalSplit.Name = "bVerticalSplit"
        Me.bVerticalSplit.OptionGroup = "ogs1"
        Me.bVerticalSplit.Text = "ButtonItem22"
        '
        'bNoSplit
        '
        Me.bNoSplit.Checked = True
        Me.bNoSplit.Image = CType(resources.GetObject("bNoSplit.Image"), System.Drawing.Image)
        Me.bNoSplit.Name = "bNoSplit"
        Me.bNoSplit.OptionGroup = "ogs1"
        Me.bNoSplit.Text = "ButtonItem4"
        '
        'ItemContainer15
        '
        Me.ItemContainer15.BeginGroup = True
        Me.ItemContainer15.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer15.Name = "ItemContainer15"
        Me.ItemContainer15.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bsMaxMin, Me.bsMaxMinTray})
        '
        'bsMaxMin
        '
        Me.bsMaxMin.Image = CType(resources.GetObject("bsMaxMin.Image"), System.Drawing.Image)
        Me.bsMaxMin.Name = "bsMaxMin"
        Me.bsMaxMin.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F12)
        Me.STip.SetSuperTooltip(Me.bsMaxMin, New DevComponents.DotNetBar.SuperTooltipInfo("Maximize/Restore View Area", "F12", "This will maximize, and when clicked again, restore to normal the View area.", Nothing, CType(resources.GetObject("bsMaxMin.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bsMaxMin.Text = "Maximize Working Area"
        '
        'bsMaxMinTray
        '
        Me.bsMaxMinTray.Image = CType(resources.GetObject("bsMaxMinTray.Image"), System.Drawing.Image)
        Me.bsMaxMinTray.Name = "bsMaxMinTray"
        Me.STip.SetSuperTooltip(Me.bsMaxMinTray, New DevComponents.DotNetBar.SuperTooltipInfo("Minimize to Tray", "", "Hide the main window completely, leaving only small icon in the system tray.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bsMaxMinTray.Text = "Minimize to Tray"
        Me.bsMaxMinTray.Visible = False
        '
        'STip
        '
        Me.STip.AntiAlias = False
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime)
        Me.STip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        Me.STip.PositionBelowControl = False
        '
        'btsProfiles
        '
        Me.btsProfiles.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btsProfiles.Checked = True
        Me.btsProfiles.HoverImage = CType(resources.GetObject("btsProfiles.HoverImage"), System.Drawing.Image)
        Me.btsProfiles.Image = CType(resources.GetObject("btsProfiles.Image"), System.Drawing.Image)
        Me.btsProfiles.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btsProfiles.Name = "btsProfiles"
        Me.btsProfiles.OptionGroup = "2"
        Me.btsProfiles.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.STip.SetSuperTooltip(Me.btsProfiles, New DevComponents.DotNetBar.SuperTooltipInfo("Profiles Panel", "F2", "The Profiles Panel allows you to manage user profiles: select, add, edit, and " & _
                    "delete them or the folders they reside in.", Nothing, CType(resources.GetObject("btsProfiles.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.btsProfiles.Text = "Profiles"
        '
        'btsCycles
        '
        Me.btsCycles.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btsCycles.HoverImage = CType(resources.GetObject("btsCycles.HoverImage"), System.Drawing.Image)
        Me.btsCycles.Image = CType(resources.GetObject("btsCycles.Image"), System.Drawing.Image)
        Me.btsCycles.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btsCycles.Name = "btsCycles"
        Me.btsCycles.OptionGroup = "2"
        Me.btsCycles.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.STip.SetSuperTooltip(Me.btsCycles, New DevComponents.DotNetBar.SuperTooltipInfo("Cycles Panel", "F3", "The Cycles Panel allows you to manage biohythm cycles: select, create, edit, an" & _
                    "d delete them, change their colors, periods, and more.", Nothing, CType(resources.GetObject("btsCycles.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.btsCycles.Text = "Cycles"
        '
        'btsActivities
        '
        Me.btsActivities.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btsActivities.HoverImage = CType(resources.GetObject("btsActivities.HoverImage"), System.Drawing.Image)
        Me.btsActivities.Image = CType(resources.GetObject("btsActivities.Image"), System.Drawing.Image)
        Me.btsActivities.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btsActivities.Name = "btsActivities"
        Me.btsActivities.OptionGroup = "2"
        Me.btsActivities.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.STip.SetSuperTooltip(Me.btsActivities, New DevComponents.DotNetBar.SuperTooltipInfo("Activities Panel", "F4", resources.GetString("btsActivities.SuperTooltip"), Nothing, CType(resources.GetObject("btsActivities.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.btsActivities.Text = "Activities"
        '
        'btsEncyclopedia
        '
        Me.btsEncyclopedia.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btsEncyclopedia.HoverImage = CType(resources.GetObject("btsEncyclopedia.HoverImage"), System.Drawing.Image)
        Me.btsEncyclopedia.Image = CType(resources.GetObject("btsEncyclopedia.Image"), System.Drawing.Image)
        Me.btsEncyclopedia.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btsEncyclopedia.Name = "btsEncyclopedia"
        Me.btsEncyclopedia.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.STip.SetSuperTooltip(Me.btsEncyclopedia, New DevComponents.DotNetBar.SuperTooltipInfo("Encyclopedia Panel", "F5", "The Encyclopedia Panel allows you to browse through various topics realted to bior" & _
                    "hythms, health, astrology, moon phases, and more that are included in the built" & _
                    "-in encyclopedia.", Nothing, CType(resources.GetObject("btsEncyclopedia.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.btsEncyclopedia.Text = "Encyclopedia"
        '
        'bvGraph
        '
        Me.bvGraph.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvGraph.Checked = True
        Me.bvGraph.Image = CType(resources.GetObject("bvGraph.Image"), System.Drawing.Image)
        Me.bvGraph.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvGraph.Name = "bvGraph"
        Me.bvGraph.OptionGroup = "1"
        Me.bvGraph.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF1)
        Me.STip.SetSuperTooltip(Me.bvGraph, New DevComponents.DotNetBar.SuperTooltipInfo("Graph View", "Shift-F1", "The Graph View allows you to see biorhythms state in the form of a sine graph." & _
                    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can clearly identify active and passive phases, as well as transition days.", CType(resources.GetObject("bvGraph.SuperTooltip"), System.Drawing.Image), CType(resources.GetObject("bvGraph.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvGraph.Text = "Graph"
        '
        'bvChart
        '
        Me.bvChart.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvChart.Image = CType(resources.GetObject("bvChart.Image"), System.Drawing.Image)
        Me.bvChart.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvChart.Name = "bvChart"
        Me.bvChart.OptionGroup = "1"
        Me.bvChart.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF2)
        Me.STip.SetSuperTooltip(Me.bvChart, New DevComponents.DotNetBar.SuperTooltipInfo("Chart View", "Shift-F2", "The Chart View lets you see  biorhythms state in the form of a vertical bar cha" & _
                    "rt, making it easy to visually compare cycle states on different dates.", CType(resources.GetObject("bvChart.SuperTooltip"), System.Drawing.Image), CType(resources.GetObject("bvChart.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvChart.Text = "Chart"
        '
        'bvTable
        '
        Me.bvTable.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvTable.Image = CType(resources.GetObject("bvTable.Image"), System.Drawing.Image)
        Me.bvTable.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvTable.Name = "bvTable"
        Me.bvTable.OptionGroup = "1"
        Me.bvTable.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF3)
        Me.STip.SetSuperTooltip(Me.bvTable, New DevComponents.DotNetBar.SuperTooltipInfo("Table View", "Shift-F3", resources.GetString("bvTable.SuperTooltip"), Nothing, CType(resources.GetObject("bvTable.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvTable.Text = "Table"
        '
        'bvTimeline
        '
        Me.bvTimeline.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvTimeline.Image = CType(resources.GetObject("bvTimeline.Image"), System.Drawing.Image)
        Me.bvTimeline.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvTimeline.Name = "bvTimeline"
        Me.bvTimeline.OptionGroup = "1"
        Me.bvTimeline.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF4)
        Me.STip.SetSuperTooltip(Me.bvTimeline, New DevComponents.DotNetBar.SuperTooltipInfo("Timeline View", "Shift-F4", resources.GetString("bvTimeline.SuperTooltip"), Nothing, CType(resources.GetObject("bvTimeline.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvTimeline.Text = "Timeline"
        '
        'bvCalendar
        '
        Me.bvCalendar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvCalendar.Image = CType(resources.GetObject("bvCalendar.Image"), System.Drawing.Image)
        Me.bvCalendar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvCalendar.Name = "bvCalendar"
        Me.bvCalendar.OptionGroup = "1"
        Me.bvCalendar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF5)
        Me.STip.SetSuperTooltip(Me.bvCalendar, New DevComponents.DotNetBar.SuperTooltipInfo("Calendar View", "Shift-F5", resources.GetString("bvCalendar.SuperTooltip"), Nothing, CType(resources.GetObject("bvCalendar.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvCalendar.Text = "Calendar"
        '
        'bvReport
        '
        Me.bvReport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvReport.Image = CType(resources.GetObject("bvReport.Image"), System.Drawing.Image)
        Me.bvReport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvReport.Name = "bvReport"
        Me.bvReport.OptionGroup = "1"
        Me.bvReport.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF6)
        Me.STip.SetSuperTooltip(Me.bvReport, New DevComponents.DotNetBar.SuperTooltipInfo("Report View", "Shift-F6", resources.GetString("bvReport.SuperTooltip"), Nothing, CType(resources.GetObject("bvReport.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvReport.Text = "Report"
        '
        'bvText
        '
        Me.bvText.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvText.Image = CType(resources.GetObject("bvText.Image"), System.Drawing.Image)
        Me.bvText.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvText.Name = "bvText"
        Me.bvText.OptionGroup = "1"
        Me.bvText.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF7)
        Me.STip.SetSuperTooltip(Me.bvText, New DevComponents.DotNetBar.SuperTooltipInfo("Text View", "Shift-F7", "The Text View provides detailed information about individual's biorhythms stat" & _
                    "e and activities in a condensed and clear textual form." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use this view if you prefer to se" & _
                    "e the raw data.", Nothing, CType(resources.GetObject("bvText.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvText.Text = "Text"
        '
        'bvTOs
        '
        Me.bvTOs.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvTOs.Image = CType(resources.GetObject("bvTOs.Image"), System.Drawing.Image)
        Me.bvTOs.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvTOs.Name = "bvTOs"
        Me.bvTOs.OptionGroup = "1"
        Me.bvTOs.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF8)
        Me.STip.SetSuperTooltip(Me.bvTOs, New DevComponents.DotNetBar.SuperTooltipInfo("Threats & Opportunities View", "Shift-F8", resources.GetString("bvTOs.SuperTooltip"), Nothing, CType(resources.GetObject("bvTOs.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvTOs.Text = "Thr-s & Opp-s"
        '
        'bvJournal
        '
        Me.bvJournal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bvJournal.Image = CType(resources.GetObject("bvJournal.Image"), System.Drawing.Image)
        Me.bvJournal.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bvJournal.Name = "bvJournal"
        Me.bvJournal.OptionGroup = "1"
        Me.bvJournal.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftF9)
        Me.STip.SetSuperTooltip(Me.bvJournal, New DevComponents.DotNetBar.SuperTooltipInfo("Journal View", "Shift-F9", resources.GetString("bvJournal.SuperTooltip"), Nothing, CType(resources.GetObject("bvJournal.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Silver))
        Me.bvJournal.Text = "Journal"
        '
        'bSave
        '
        Me.bSave.BeginGroup = True
        Me.bSave.Image = CType(resources.GetObject("bSave.Image"), System.Drawing.Image)
        Me.bSave.Name = "bSave"
        Me.STip.SetSuperTooltip(Me.bSave, New DevComponents.DotNetBar.SuperTooltipInfo("Save as...", "", "Save current view as file on disk in one of the formats it supports.", CType(resources.GetObject("bSave.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        '
        'bCopy
        '
        Me.bCopy.Image = CType(resources.GetObject("bCopy.Image"), System.Drawing.Image)
        Me.bCopy.Name = "bCopy"
        Me.STip.SetSuperTooltip(Me.bCopy, New DevComponents.DotNetBar.SuperTooltipInfo("Copy to Clipboard", "", "Copies current view to clipboard for use in other applications. Currently now a" & _
                    "ll view support this functionality. Future versions will have extended support.", CType(resources.GetObject("bCopy.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bCopy.Text = "ButtonItem25"
        '
        'bPrintPreview
        '
        Me.bPrintPreview.Image = CType(resources.GetObject("bPrintPreview.Image"), System.Drawing.Image)
        Me.bPrintPreview.Name = "bPrintPreview"
        Me.STip.SetSuperTooltip(Me.bPrintPreview, New DevComponents.DotNetBar.SuperTooltipInfo("Print Preview", "", "See how the current view would look when printed on paper.", CType(resources.GetObject("bPrintPreview.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.bPrintPreview.Text = "Print Preview..."
        '
        'bNewWindow
        '
        Me.bNewWindow.Image = CType(resources.GetObject("bNewWindow.Image"), System.Drawing.Image)
        Me.bNewWindow.Name = "bNewWindow"
        Me.STip.SetSuperTooltip(Me.bNewWindow, New DevComponents.DotNetBar.SuperTooltipInfo("New View", "", "Create another view. This will create an identical copy of the current view.", CType(resources.GetObject("bNewWindow.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lime, True, False, New System.Drawing.Size(0, 0)))
        Me.bNewWindow.Text = "ButtonItem16"
        '
        'es_top
        '
        Me.es_top.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.es_top.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.es_top.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_top.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.es_top.ExpandableControl = Me.Ribbon
        Me.es_top.ExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_top.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_top.ExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_top.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_top.GripDarkColor = System.Drawing.SystemColors.ControlText
        Me.es_top.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_top.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_top.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_top.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.es_top.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.es_top.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_top.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_top.HotExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_top.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_top.HotExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_top.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_top.HotGripDarkColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_top.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_top.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_top.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_top.Location = New System.Drawing.Point(4, 150)
        Me.es_top.MinExtra = 0
        Me.es_top.MinSize = 149
        Me.es_top.Name = "es_top"
        Me.es_top.Size = New System.Drawing.Size(1136, 10)
        Me.es_top.TabIndex = 0
        Me.es_top.TabStop = False
        '
        'es_left
        '
        Me.es_left.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.es_left.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.es_left.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_left.BackColorGradientAngle = 90
        Me.es_left.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_left.ExpandableControl = Me.ViewBar
        Me.es_left.ExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_left.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_left.ExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_left.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_left.GripDarkColor = System.Drawing.SystemColors.ControlText
        Me.es_left.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_left.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_left.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_left.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.es_left.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.es_left.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_left.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_left.HotExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_left.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_left.HotExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_left.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_left.HotGripDarkColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_left.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_left.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_left.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_left.Location = New System.Drawing.Point(83, 160)
        Me.es_left.MinExtra = 0
        Me.es_left.MinSize = 117
        Me.es_left.Name = "es_left"
        Me.es_left.Size = New System.Drawing.Size(10, 569)
        Me.es_left.TabIndex = 4
        Me.es_left.TabStop = False
        '
        'ViewBar
        '
        Me.ViewBar.AccessibleDescription = "DotNetBar Bar (ViewBar)"
        Me.ViewBar.AccessibleName = "DotNetBar Bar"
        Me.ViewBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ViewBar.BackgroundImage = CType(resources.GetObject("ViewBar.BackgroundImage"), System.Drawing.Image)
        Me.ViewBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.ViewBar.DockOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ViewBar.EqualButtonSize = True
        Me.ViewBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bvGraph, Me.bvChart, Me.bvTable, Me.bvTimeline, Me.bvCalendar, Me.bvReport, Me.bvText, Me.bvTOs, Me.bvJournal, Me.bvDummy})
        Me.ViewBar.ItemSpacing = 1
        Me.ViewBar.LayoutType = DevComponents.DotNetBar.eLayoutType.TaskList
        Me.ViewBar.Location = New System.Drawing.Point(4, 160)
        Me.ViewBar.Name = "ViewBar"
        Me.ViewBar.Size = New System.Drawing.Size(79, 569)
        Me.ViewBar.Stretch = True
        Me.ViewBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ViewBar.TabIndex = 3
        Me.ViewBar.TabStop = False
        Me.ViewBar.Text = "Bar1"
        '
        'bvDummy
        '
        Me.bvDummy.Name = "bvDummy"
        Me.bvDummy.Text = "Encyclopedia"
        Me.bvDummy.Visible = False
        '
        'pTaskPane
        '
        Me.pTaskPane.BackColor = System.Drawing.Color.Transparent
        Me.pTaskPane.Controls.Add(Me.pTaskPaneCCont)
        Me.pTaskPane.Controls.Add(Me.TaskBar)
        Me.pTaskPane.Dock = System.Windows.Forms.DockStyle.Right
        Me.pTaskPane.Location = New System.Drawing.Point(833, 160)
        Me.pTaskPane.Name = "pTaskPane"
        Me.pTaskPane.Padding = New System.Windows.Forms.Padding(1)
        Me.pTaskPane.Size = New System.Drawing.Size(307, 569)
        Me.pTaskPane.TabIndex = 5
        '
        'pTaskPaneCCont
        '
        Me.pTaskPaneCCont.Controls.Add(Me.pTaskPaneC)
        Me.pTaskPaneCCont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pTaskPaneCCont.Location = New System.Drawing.Point(1, 1)
        Me.pTaskPaneCCont.Name = "pTaskPaneCCont"
        Me.pTaskPaneCCont.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.pTaskPaneCCont.Size = New System.Drawing.Size(223, 567)
        Me.pTaskPaneCCont.TabIndex = 23
        '
        'pTaskPaneC
        '
        Me.pTaskPaneC.AntiAlias = False
        Me.pTaskPaneC.CanvasColor = System.Drawing.Color.Transparent
        Me.pTaskPaneC.ColorScheme.ItemDesignTimeBorder = System.Drawing.Color.Black
        Me.pTaskPaneC.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pTaskPaneC.Controls.Add(Me.pTaskPaneCC)
        Me.pTaskPaneC.Controls.Add(Me.pTaskTitle)
        Me.pTaskPaneC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pTaskPaneC.Location = New System.Drawing.Point(0, 0)
        Me.pTaskPaneC.Name = "pTaskPaneC"
        Me.pTaskPaneC.Padding = New System.Windows.Forms.Padding(4)
        Me.pTaskPaneC.Size = New System.Drawing.Size(221, 567)
        Me.pTaskPaneC.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pTaskPaneC.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pTaskPaneC.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pTaskPaneC.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pTaskPaneC.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.pTaskPaneC.Style.CornerDiameter = 4
        Me.pTaskPaneC.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pTaskPaneC.Style.GradientAngle = 90
        Me.pTaskPaneC.TabIndex = 7
        Me.pTaskPaneC.Text = "PanelEx1"
        '
        'pTaskPaneCC
        '
        Me.pTaskPaneCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pTaskPaneCC.Location = New System.Drawing.Point(4, 19)
        Me.pTaskPaneCC.Name = "pTaskPaneCC"
        Me.pTaskPaneCC.Size = New System.Drawing.Size(213, 544)
        Me.pTaskPaneCC.TabIndex = 22
        '
        'pTaskTitle
        '
        Me.pTaskTitle.AntiAlias = False
        Me.pTaskTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pTaskTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pTaskTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTaskTitle.Location = New System.Drawing.Point(4, 4)
        Me.pTaskTitle.Name = "pTaskTitle"
        Me.pTaskTitle.Size = New System.Drawing.Size(213, 15)
        Me.pTaskTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pTaskTitle.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.pTaskTitle.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.pTaskTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pTaskTitle.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.pTaskTitle.Style.ForeColor.Color = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pTaskTitle.Style.GradientAngle = 90
        Me.pTaskTitle.TabIndex = 21
        Me.pTaskTitle.Text = "Profiles"
        '
        'TaskBar
        '
        Me.TaskBar.AccessibleDescription = "DotNetBar Bar (TaskBar)"
        Me.TaskBar.AccessibleName = "DotNetBar Bar"
        Me.TaskBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.TaskBar.AlwaysDisplayKeyAccelerators = True
        Me.TaskBar.BackgroundImage = CType(resources.GetObject("TaskBar.BackgroundImage"), System.Drawing.Image)
        Me.TaskBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.TaskBar.DockOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.TaskBar.DockSide = DevComponents.DotNetBar.eDockSide.Right
        Me.TaskBar.EqualButtonSize = True
        Me.TaskBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btsProfiles, Me.btsCycles, Me.btsActivities, Me.bCustomDatesSelector, Me.btsEncyclopedia, Me.btsDummy})
        Me.TaskBar.ItemSpacing = 1
        Me.TaskBar.LayoutType = DevComponents.DotNetBar.eLayoutType.TaskList
        Me.TaskBar.Location = New System.Drawing.Point(224, 1)
        Me.TaskBar.Name = "TaskBar"
        Me.TaskBar.Size = New System.Drawing.Size(82, 567)
        Me.TaskBar.Stretch = True
        Me.TaskBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.TaskBar.TabIndex = 6
        Me.TaskBar.TabStop = False
        Me.TaskBar.Text = "Bar1"
        '
        'bCustomDatesSelector
        '
        Me.bCustomDatesSelector.Name = "bCustomDatesSelector"
        Me.bCustomDatesSelector.Text = "Dates"
        Me.bCustomDatesSelector.Visible = False
        '
        'btsDummy
        '
        Me.btsDummy.Name = "btsDummy"
        Me.btsDummy.Text = "ButtonItem1"
        Me.btsDummy.Visible = False
        '
        'es_right
        '
        Me.es_right.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.es_right.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.es_right.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_right.BackColorGradientAngle = 90
        Me.es_right.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_right.Dock = System.Windows.Forms.DockStyle.Right
        Me.es_right.ExpandableControl = Me.pTaskPane
        Me.es_right.ExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_right.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_right.ExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_right.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_right.GripDarkColor = System.Drawing.SystemColors.ControlText
        Me.es_right.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_right.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_right.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_right.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.es_right.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.es_right.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_right.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_right.HotExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_right.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_right.HotExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_right.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_right.HotGripDarkColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_right.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_right.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_right.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_right.Location = New System.Drawing.Point(823, 160)
        Me.es_right.MinExtra = 0
        Me.es_right.MinSize = 117
        Me.es_right.Name = "es_right"
        Me.es_right.Size = New System.Drawing.Size(10, 569)
        Me.es_right.TabIndex = 6
        Me.es_right.TabStop = False
        '
        'es_bottom
        '
        Me.es_bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.es_bottom.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.es_bottom.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_bottom.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.es_bottom.ExpandableControl = Me.pInfo
        Me.es_bottom.ExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_bottom.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_bottom.ExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_bottom.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_bottom.GripDarkColor = System.Drawing.SystemColors.ControlText
        Me.es_bottom.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_bottom.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_bottom.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_bottom.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.es_bottom.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.es_bottom.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_bottom.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.es_bottom.HotExpandFillColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_bottom.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_bottom.HotExpandLineColor = System.Drawing.SystemColors.ControlText
        Me.es_bottom.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.es_bottom.HotGripDarkColor = System.Drawing.SystemColors.ControlDarkDark
        Me.es_bottom.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.es_bottom.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.es_bottom.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.es_bottom.Location = New System.Drawing.Point(93, 486)
        Me.es_bottom.MinExtra = 0
        Me.es_bottom.MinSize = 117
        Me.es_bottom.Name = "es_bottom"
        Me.es_bottom.Size = New System.Drawing.Size(730, 10)
        Me.es_bottom.TabIndex = 8
        Me.es_bottom.TabStop = False
        '
        'QuickBar
        '
        Me.QuickBar.AntiAlias = True
        Me.QuickBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.QuickBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.QuickBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer18, Me.ItemContainer16, Me.ItemContainer20, Me.LabelItem13, Me.ItemContainer19})
        Me.QuickBar.Location = New System.Drawing.Point(93, 160)
        Me.QuickBar.Name = "QuickBar"
        Me.QuickBar.PaddingBottom = 3
        Me.QuickBar.Size = New System.Drawing.Size(730, 27)
        Me.QuickBar.Stretch = True
        Me.QuickBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.QuickBar.TabIndex = 9
        Me.QuickBar.TabStop = False
        Me.QuickBar.Text = "Bar1"
        '
        'ItemContainer18
        '
        Me.ItemContainer18.BeginGroup = True
        Me.ItemContainer18.ItemSpacing = 0
        Me.ItemContainer18.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer18.Name = "ItemContainer18"
        Me.ItemContainer18.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSave, Me.bCopy, Me.bEMail})
        '
        'bEMail
        '
        Me.bEMail.Image = CType(resources.GetObject("bEMail.Image"), System.Drawing.Image)
        Me.bEMail.Name = "bEMail"
        Me.bEMail.Text = "ButtonItem18"
        Me.bEMail.Visible = False
        '
        'ItemContainer16
        '
        Me.ItemContainer16.BeginGroup = True
        Me.ItemContainer16.ItemSpacing = 0
        Me.ItemContainer16.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer16.Name = "ItemContainer16"
        Me.ItemContainer16.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bPrint, Me.bPrintPreview})
        '
        'bPrint
        '
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Text = "ButtonItem15"
        '
        'ItemContainer20
        '
        Me.ItemContainer20.BeginGroup = True
        Me.ItemContainer20.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer20.Name = "ItemContainer20"
        Me.ItemContainer20.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNewWindow})
        '
        'LabelItem13
        '
        Me.LabelItem13.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem13.Name = "LabelItem13"
        Me.LabelItem13.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.LabelItem13.Stretch = True
        '
        'ItemContainer19
        '
        Me.ItemContainer19.BeginGroup = True
        Me.ItemContainer19.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer19.Name = "ItemContainer19"
        Me.ItemContainer19.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bTrash})
        Me.ItemContainer19.Visible = False
        '
        'bTrash
        '
        Me.bTrash.AutoExpandOnClick = True
        Me.bTrash.Image = CType(resources.GetObject("bTrash.Image"), System.Drawing.Image)
        Me.bTrash.Name = "bTrash"
        Me.bTrash.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem15})
        Me.bTrash.Text = "ButtonItem2"
        '
        'ButtonItem15
        '
        Me.ButtonItem15.Name = "ButtonItem15"
        Me.ButtonItem15.Text = "ButtonItem15"
        '
        'DockMan
        '
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DockMan.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DockMan.BottomDockSite = Me.barBottomDockSite
        Me.DockMan.ColorScheme.BarBackground = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.DockMan.ColorScheme.BarBackground2 = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.DockMan.DefinitionName = ""
        Me.DockMan.EnableFullSizeDock = False
        Me.DockMan.FillDockSite = Me.DockSite5
        Me.DockMan.LeftDockSite = Me.barLeftDockSite
        Me.DockMan.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.DockMan.ParentForm = Me
        Me.DockMan.RightDockSite = Me.barRightDockSite
        Me.DockMan.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DockMan.ToolbarBottomDockSite = Me.DockSite4
        Me.DockMan.ToolbarLeftDockSite = Me.DockSite1
        Me.DockMan.ToolbarRightDockSite = Me.DockSite2
        Me.DockMan.ToolbarTopDockSite = Me.DockSite3
        Me.DockMan.TopDockSite = Me.barTopDockSite
        Me.DockMan.UseGlobalColorScheme = True
        '
        'barBottomDockSite
        '
        Me.barBottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barBottomDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barBottomDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.barBottomDockSite.Location = New System.Drawing.Point(0, 299)
        Me.barBottomDockSite.Name = "barBottomDockSite"
        Me.barBottomDockSite.Size = New System.Drawing.Size(730, 0)
        Me.barBottomDockSite.TabIndex = 13
        Me.barBottomDockSite.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Controls.Add(Me.Bar1)
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockSite5.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.Bar1, 730, 299)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.DockSite5.Location = New System.Drawing.Point(93, 187)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(730, 299)
        Me.DockSite5.TabIndex = 19
        Me.DockSite5.TabStop = False
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "DotNetBar Bar (Bar1)"
        Me.Bar1.AccessibleName = "DotNetBar Bar"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar1.AlwaysDisplayDockTab = True
        Me.Bar1.CanCustomize = False
        Me.Bar1.CanDockBottom = False
        Me.Bar1.CanDockDocument = True
        Me.Bar1.CanDockLeft = False
        Me.Bar1.CanDockRight = False
        Me.Bar1.CanDockTop = False
        Me.Bar1.CanHide = True
        Me.Bar1.CanUndock = False
        Me.Bar1.DockTabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Top
        Me.Bar1.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(730, 299)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 0
        Me.Bar1.TabNavigation = True
        Me.Bar1.TabStop = False
        '
        'barLeftDockSite
        '
        Me.barLeftDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barLeftDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.barLeftDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.barLeftDockSite.Location = New System.Drawing.Point(0, 0)
        Me.barLeftDockSite.Name = "barLeftDockSite"
        Me.barLeftDockSite.Size = New System.Drawing.Size(0, 299)
        Me.barLeftDockSite.TabIndex = 10
        Me.barLeftDockSite.TabStop = False
        '
        'barRightDockSite
        '
        Me.barRightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barRightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.barRightDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.barRightDockSite.Location = New System.Drawing.Point(730, 0)
        Me.barRightDockSite.Name = "barRightDockSite"
        Me.barRightDockSite.Size = New System.Drawing.Size(0, 299)
        Me.barRightDockSite.TabIndex = 11
        Me.barRightDockSite.TabStop = False
        '
        'DockSite4
        '
        Me.DockSite4.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite4.Location = New System.Drawing.Point(4, 750)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(1136, 0)
        Me.DockSite4.TabIndex = 18
        Me.DockSite4.TabStop = False
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.Location = New System.Drawing.Point(4, 1)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(0, 749)
        Me.DockSite1.TabIndex = 15
        Me.DockSite1.TabStop = False
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.Location = New System.Drawing.Point(1140, 1)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(0, 749)
        Me.DockSite2.TabIndex = 16
        Me.DockSite2.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.Location = New System.Drawing.Point(4, 1)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(1136, 0)
        Me.DockSite3.TabIndex = 17
        Me.DockSite3.TabStop = False
        '
        'barTopDockSite
        '
        Me.barTopDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barTopDockSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.barTopDockSite.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.barTopDockSite.Location = New System.Drawing.Point(0, 0)
        Me.barTopDockSite.Name = "barTopDockSite"
        Me.barTopDockSite.Size = New System.Drawing.Size(730, 0)
        Me.barTopDockSite.TabIndex = 12
        Me.barTopDockSite.TabStop = False
        '
        'pDocs
        '
        Me.pDocs.Controls.Add(Me.barLeftDockSite)
        Me.pDocs.Controls.Add(Me.barRightDockSite)
        Me.pDocs.Controls.Add(Me.barTopDockSite)
        Me.pDocs.Controls.Add(Me.barBottomDockSite)
        Me.pDocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDocs.Location = New System.Drawing.Point(93, 187)
        Me.pDocs.Name = "pDocs"
        Me.pDocs.Size = New System.Drawing.Size(730, 299)
        Me.pDocs.TabIndex = 14
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "DockContainerItem1"
        '
        'ILViewsTabs
        '
        Me.ILViewsTabs.ImageStream = CType(resources.GetObject("ILViewsTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILViewsTabs.TransparentColor = System.Drawing.Color.Transparent
        Me.ILViewsTabs.Images.SetKeyName(0, "graph.png")
        Me.ILViewsTabs.Images.SetKeyName(1, "chart.png")
        Me.ILViewsTabs.Images.SetKeyName(2, "table.png")
        Me.ILViewsTabs.Images.SetKeyName(3, "calendar.png")
        Me.ILViewsTabs.Images.SetKeyName(4, "timeline.png")
        Me.ILViewsTabs.Images.SetKeyName(5, "report.png")
        Me.ILViewsTabs.Images.SetKeyName(6, "text.png")
        Me.ILViewsTabs.Images.SetKeyName(7, "compatibility.png")
        Me.ILViewsTabs.Images.SetKeyName(8, "astrology.png")
        Me.ILViewsTabs.Images.SetKeyName(9, "journal.png")
        Me.ILViewsTabs.Images.SetKeyName(10, "tos.png")
        '
        'ButtonItem1
        '
        Me.ButtonItem1.AutoExpandOnClick = True
        Me.ButtonItem1.CanCustomize = False
        Me.ButtonItem1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.ButtonItem1.HoverImage = CType(resources.GetObject("ButtonItem1.HoverImage"), System.Drawing.Image)
        Me.ButtonItem1.Image = CType(resources.GetObject("ButtonItem1.Image"), System.Drawing.Image)
        Me.ButtonItem1.ImagePaddingHorizontal = 2
        Me.ButtonItem1.ImagePaddingVertical = 2
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.PressedImage = CType(resources.GetObject("ButtonItem1.PressedImage"), System.Drawing.Image)
        Me.ButtonItem1.ShowSubItems = False
        Me.ButtonItem1.Text = "&File"
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1144, 752)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.pDocs)
        Me.Controls.Add(Me.QuickBar)
        Me.Controls.Add(Me.es_bottom)
        Me.Controls.Add(Me.pInfo)
        Me.Controls.Add(Me.es_right)
        Me.Controls.Add(Me.pTaskPane)
        Me.Controls.Add(Me.es_left)
        Me.Controls.Add(Me.ViewBar)
        Me.Controls.Add(Me.es_top)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Ribbon)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.DockSite4)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fMain"
        Me.Text = "Biorhythms Plus! 2007"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.pInfo.ResumeLayout(False)
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        Me.Ribbon.ResumeLayout(False)
        Me.Ribbon.PerformLayout()
        Me.rpNavigation.ResumeLayout(False)
        Me.rbZoom.ResumeLayout(False)
        Me.rbTI.ResumeLayout(False)
        Me.rbDuration.ResumeLayout(False)
        Me.rbDuration.PerformLayout()
        CType(Me.UDEEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rbStartDate.ResumeLayout(False)
        Me.rbStartDate.PerformLayout()
        CType(Me.CustomStartDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rpViewTasks.ResumeLayout(False)
        Me.RibbonPanel1.ResumeLayout(False)
        Me.RibbonPanel4.ResumeLayout(False)
        CType(Me.StatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pTaskPane.ResumeLayout(False)
        Me.pTaskPaneCCont.ResumeLayout(False)
        Me.pTaskPaneC.ResumeLayout(False)
        CType(Me.TaskBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuickBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockSite5.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pDocs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
