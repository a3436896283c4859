Imports System.Drawing.SystemIcons
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.Misc
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinChart
Imports DevComponents.DotNetBar
Imports DevComponents.Editors

Partial Friend Class Options
    Inherits ContainerForm

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim componentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Dim Appearance1 As New Infragistics.Win.Appearance
        Dim UltraTab1 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab10 As New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.une_gen_notifymins = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.cb_gen_Notifications = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.list_gen_mainprofile = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.cb_gen_sound = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.cb_start_welcome = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ll_ui_ResetConfirmations = New System.Windows.Forms.LinkLabel
        Me.cb_ui_confirmations = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.cb_ui_livepreviews = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.cb_ui_viewtoolbar = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.cb_ui_opacity = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.cb_ui_mintotray = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ute_loc_ldt = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ute_loc_sdt = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ute_loc_ld = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ute_loc_sd = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ute_loc_lt = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ute_loc_st = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.une_nav_antick = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupPanel12 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.une_nav_zoomm = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.une_nav_zoomp = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.UltraCheckEditor8 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor7 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.GroupPanel11 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.UltraCheckEditor6 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor5 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.une_nav_histsubs = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.une_nav_sdsubs = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.une_view_gthick = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.une_view_dp = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraCheckEditor11 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor10 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor9 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel7 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ll_help_ResetTutor = New System.Windows.Forms.LinkLabel
        Me.UltraCheckEditor13 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraCheckEditor12 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel8 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel9 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.b_astro_zis2 = New DevComponents.DotNetBar.ButtonX
        Me.b_astro_zis1 = New DevComponents.DotNetBar.ButtonX
        Me.Label15 = New System.Windows.Forms.Label
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupPanel10 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.UltraCheckEditor14 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label16 = New System.Windows.Forms.Label
        Me.IP = New DevComponents.DotNetBar.ItemPanel
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem
        Me.Tabs = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.bClose = New DevComponents.DotNetBar.ButtonX
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.UltraTabPageControl1.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.une_gen_notifymins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.list_gen_mainprofile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        CType(Me.ute_loc_ldt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ute_loc_sdt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ute_loc_ld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ute_loc_sd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ute_loc_lt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ute_loc_st, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        CType(Me.une_nav_antick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel12.SuspendLayout()
        CType(Me.une_nav_zoomm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.une_nav_zoomp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel11.SuspendLayout()
        CType(Me.une_nav_histsubs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.une_nav_sdsubs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        CType(Me.une_view_gthick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.une_view_dp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl7.SuspendLayout()
        Me.GroupPanel7.SuspendLayout()
        Me.UltraTabPageControl8.SuspendLayout()
        Me.UltraTabPageControl9.SuspendLayout()
        Me.GroupPanel9.SuspendLayout()
        Me.UltraTabPageControl10.SuspendLayout()
        Me.GroupPanel10.SuspendLayout()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.GroupPanel1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.une_gen_notifymins)
        Me.GroupPanel1.Controls.Add(Me.cb_gen_Notifications)
        Me.GroupPanel1.Controls.Add(Me.list_gen_mainprofile)
        Me.GroupPanel1.Controls.Add(Me.Label1)
        Me.GroupPanel1.Controls.Add(Me.cb_gen_sound)
        Me.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel1.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 7
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.TabIndex = 0
        '
        'une_gen_notifymins
        '
        Me.une_gen_notifymins.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", Global.Valmelor.Settings.Default, "TrayStatusNotifications", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.une_gen_notifymins.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_gen_notifymins.Enabled = Global.Valmelor.Settings.Default.TrayStatusNotifications
        Me.une_gen_notifymins.Location = New System.Drawing.Point(303, 45)
        Me.une_gen_notifymins.MaskInput = "nnn \m\i\n\."
        Me.une_gen_notifymins.MaxValue = 600
        Me.une_gen_notifymins.MinValue = 1
        Me.une_gen_notifymins.Name = "une_gen_notifymins"
        Me.une_gen_notifymins.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_gen_notifymins.Size = New System.Drawing.Size(64, 21)
        Me.une_gen_notifymins.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_gen_notifymins.TabIndex = 4
        '
        'cb_gen_Notifications
        '
        Me.cb_gen_Notifications.Checked = Global.Valmelor.Settings.Default.TrayStatusNotifications
        Me.cb_gen_Notifications.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_gen_Notifications.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "TrayStatusNotifications", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_gen_Notifications.Location = New System.Drawing.Point(17, 48)
        Me.cb_gen_Notifications.Name = "cb_gen_Notifications"
        Me.cb_gen_Notifications.Size = New System.Drawing.Size(400, 16)
        Me.cb_gen_Notifications.TabIndex = 3
        Me.cb_gen_Notifications.Text = "Enable biorhythms notifications in system tray every "
        '
        'list_gen_mainprofile
        '
        Me.list_gen_mainprofile.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.list_gen_mainprofile.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.list_gen_mainprofile.Location = New System.Drawing.Point(118, 19)
        Me.list_gen_mainprofile.Name = "list_gen_mainprofile"
        Me.list_gen_mainprofile.Size = New System.Drawing.Size(188, 21)
        Me.list_gen_mainprofile.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select Main Profile:"
        '
        'cb_gen_sound
        '
        Me.cb_gen_sound.Checked = Global.Valmelor.Settings.Default.SoundEnabled
        Me.cb_gen_sound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_gen_sound.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "SoundEnabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_gen_sound.Location = New System.Drawing.Point(17, 70)
        Me.cb_gen_sound.Name = "cb_gen_sound"
        Me.cb_gen_sound.Size = New System.Drawing.Size(166, 16)
        Me.cb_gen_sound.TabIndex = 0
        Me.cb_gen_sound.Text = "Enable Sound Effects"
        Me.cb_gen_sound.Visible = False
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.GroupPanel2)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.cb_start_welcome)
        Me.GroupPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel2.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 7
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.TabIndex = 1
        '
        'cb_start_welcome
        '
        Me.cb_start_welcome.Checked = Global.Valmelor.Settings.Default.StartupShow
        Me.cb_start_welcome.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_start_welcome.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "StartupShow", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_start_welcome.Location = New System.Drawing.Point(17, 21)
        Me.cb_start_welcome.Name = "cb_start_welcome"
        Me.cb_start_welcome.Size = New System.Drawing.Size(198, 16)
        Me.cb_start_welcome.TabIndex = 0
        Me.cb_start_welcome.Text = "Show Welcome Screen"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.GroupPanel3)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.ll_ui_ResetConfirmations)
        Me.GroupPanel3.Controls.Add(Me.cb_ui_confirmations)
        Me.GroupPanel3.Controls.Add(Me.cb_ui_livepreviews)
        Me.GroupPanel3.Controls.Add(Me.cb_ui_viewtoolbar)
        Me.GroupPanel3.Controls.Add(Me.cb_ui_opacity)
        Me.GroupPanel3.Controls.Add(Me.cb_ui_mintotray)
        Me.GroupPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel3.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel3.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 7
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel3.TabIndex = 1
        '
        'll_ui_ResetConfirmations
        '
        Me.ll_ui_ResetConfirmations.Location = New System.Drawing.Point(14, 131)
        Me.ll_ui_ResetConfirmations.Name = "ll_ui_ResetConfirmations"
        Me.ll_ui_ResetConfirmations.Size = New System.Drawing.Size(189, 21)
        Me.ll_ui_ResetConfirmations.TabIndex = 5
        Me.ll_ui_ResetConfirmations.TabStop = True
        Me.ll_ui_ResetConfirmations.Text = "Click to Reset Confirmations"
        '
        'cb_ui_confirmations
        '
        Me.cb_ui_confirmations.Checked = Global.Valmelor.Settings.Default.UIShowConfirmations
        Me.cb_ui_confirmations.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ui_confirmations.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "UIShowConfirmations", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_ui_confirmations.Location = New System.Drawing.Point(17, 109)
        Me.cb_ui_confirmations.Name = "cb_ui_confirmations"
        Me.cb_ui_confirmations.Size = New System.Drawing.Size(227, 16)
        Me.cb_ui_confirmations.TabIndex = 4
        Me.cb_ui_confirmations.Text = "Show Confirmations"
        '
        'cb_ui_livepreviews
        '
        Me.cb_ui_livepreviews.Checked = Global.Valmelor.Settings.Default.UILivePreviewEnabled
        Me.cb_ui_livepreviews.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ui_livepreviews.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "UILivePreviewEnabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_ui_livepreviews.Location = New System.Drawing.Point(17, 87)
        Me.cb_ui_livepreviews.Name = "cb_ui_livepreviews"
        Me.cb_ui_livepreviews.Size = New System.Drawing.Size(350, 16)
        Me.cb_ui_livepreviews.TabIndex = 3
        Me.cb_ui_livepreviews.Text = "Enable Live Previews for Docuemnts and Dialogs"
        '
        'cb_ui_viewtoolbar
        '
        Me.cb_ui_viewtoolbar.Checked = Global.Valmelor.Settings.Default.UISwitchToViewTasksOnViewChange
        Me.cb_ui_viewtoolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ui_viewtoolbar.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "UISwitchToViewTasksOnViewChange", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_ui_viewtoolbar.Location = New System.Drawing.Point(17, 65)
        Me.cb_ui_viewtoolbar.Name = "cb_ui_viewtoolbar"
        Me.cb_ui_viewtoolbar.Size = New System.Drawing.Size(350, 16)
        Me.cb_ui_viewtoolbar.TabIndex = 2
        Me.cb_ui_viewtoolbar.Text = "Switch to View's Tools Toolbar after changing document view"
        '
        'cb_ui_opacity
        '
        Me.cb_ui_opacity.Checked = Global.Valmelor.Settings.Default.UIDicreaseOpacityOnWindowLeave
        Me.cb_ui_opacity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ui_opacity.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "UIDicreaseOpacityOnWindowLeave", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_ui_opacity.Location = New System.Drawing.Point(17, 43)
        Me.cb_ui_opacity.Name = "cb_ui_opacity"
        Me.cb_ui_opacity.Size = New System.Drawing.Size(300, 16)
        Me.cb_ui_opacity.TabIndex = 1
        Me.cb_ui_opacity.Text = "Increase window's transparency when it is inactive"
        '
        'cb_ui_mintotray
        '
        Me.cb_ui_mintotray.Checked = Global.Valmelor.Settings.Default.UIRich
        Me.cb_ui_mintotray.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ui_mintotray.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "UIRich", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cb_ui_mintotray.Location = New System.Drawing.Point(17, 21)
        Me.cb_ui_mintotray.Name = "cb_ui_mintotray"
        Me.cb_ui_mintotray.Size = New System.Drawing.Size(227, 16)
        Me.cb_ui_mintotray.TabIndex = 0
        Me.cb_ui_mintotray.Text = "Rich User Interface (fading windows)"
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.GroupPanel4)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel4
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.ute_loc_ldt)
        Me.GroupPanel4.Controls.Add(Me.ute_loc_sdt)
        Me.GroupPanel4.Controls.Add(Me.ute_loc_ld)
        Me.GroupPanel4.Controls.Add(Me.ute_loc_sd)
        Me.GroupPanel4.Controls.Add(Me.ute_loc_lt)
        Me.GroupPanel4.Controls.Add(Me.ute_loc_st)
        Me.GroupPanel4.Controls.Add(Me.Label7)
        Me.GroupPanel4.Controls.Add(Me.Label6)
        Me.GroupPanel4.Controls.Add(Me.Label5)
        Me.GroupPanel4.Controls.Add(Me.Label4)
        Me.GroupPanel4.Controls.Add(Me.Label3)
        Me.GroupPanel4.Controls.Add(Me.Label2)
        Me.GroupPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel4.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel4.Name = "GroupPanel4"
        Me.GroupPanel4.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel4.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel4.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.CornerDiameter = 7
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel4.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel4.TabIndex = 1
        '
        'ute_loc_ldt
        '
        Me.ute_loc_ldt.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.Valmelor.Settings.Default, "LocFormatDateTimeLong", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ute_loc_ldt.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ute_loc_ldt.Location = New System.Drawing.Point(161, 153)
        Me.ute_loc_ldt.Name = "ute_loc_ldt"
        Me.ute_loc_ldt.Size = New System.Drawing.Size(170, 21)
        Me.ute_loc_ldt.TabIndex = 11
        Me.ute_loc_ldt.Text = Global.Valmelor.Settings.Default.LocFormatDateTimeLong
        '
        'ute_loc_sdt
        '
        Me.ute_loc_sdt.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.Valmelor.Settings.Default, "LocFormatDateTimeShort", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ute_loc_sdt.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ute_loc_sdt.Location = New System.Drawing.Point(161, 126)
        Me.ute_loc_sdt.Name = "ute_loc_sdt"
        Me.ute_loc_sdt.Size = New System.Drawing.Size(170, 21)
        Me.ute_loc_sdt.TabIndex = 10
        Me.ute_loc_sdt.Text = Global.Valmelor.Settings.Default.LocFormatDateTimeShort
        '
        'ute_loc_ld
        '
        Me.ute_loc_ld.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.Valmelor.Settings.Default, "LocFormatDateLong", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ute_loc_ld.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ute_loc_ld.Location = New System.Drawing.Point(161, 99)
        Me.ute_loc_ld.Name = "ute_loc_ld"
        Me.ute_loc_ld.Size = New System.Drawing.Size(170, 21)
        Me.ute_loc_ld.TabIndex = 9
        Me.ute_loc_ld.Text = Global.Valmelor.Settings.Default.LocFormatDateLong
        '
        'ute_loc_sd
        '
        Me.ute_loc_sd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.Valmelor.Settings.Default, "LocFormatDateShort", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ute_loc_sd.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ute_loc_sd.Location = New System.Drawing.Point(161, 72)
        Me.ute_loc_sd.Name = "ute_loc_sd"
        Me.ute_loc_sd.Size = New System.Drawing.Size(170, 21)
        Me.ute_loc_sd.TabIndex = 8
        Me.ute_loc_sd.Text = Global.Valmelor.Settings.Default.LocFormatDateShort
        '
        'ute_loc_lt
        '
        Me.ute_loc_lt.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.Valmelor.Settings.Default, "LocFormatTimeLong", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ute_loc_lt.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ute_loc_lt.Location = New System.Drawing.Point(161, 45)
        Me.ute_loc_lt.Name = "ute_loc_lt"
        Me.ute_loc_lt.Size = New System.Drawing.Size(170, 21)
        Me.ute_loc_lt.TabIndex = 7
        Me.ute_loc_lt.Text = Global.Valmelor.Settings.Default.LocFormatTimeLong
        '
        'ute_loc_st
        '
        Me.ute_loc_st.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.Valmelor.Settings.Default, "LocFormatTimeShort", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ute_loc_st.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ute_loc_st.Location = New System.Drawing.Point(161, 18)
        Me.ute_loc_st.Name = "ute_loc_st"
        Me.ute_loc_st.Size = New System.Drawing.Size(170, 21)
        Me.ute_loc_st.TabIndex = 6
        Me.ute_loc_st.Text = Global.Valmelor.Settings.Default.LocFormatTimeShort
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(17, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Long Date && Time Format:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(17, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 19)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Short Date && Time Format:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(17, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 19)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Long Date Format:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(17, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 19)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Short Date Format:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(17, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 19)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Long Time Format:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(17, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Short Time Format:"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.GroupPanel5)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel5
        '
        Me.GroupPanel5.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel5.Controls.Add(Me.une_nav_antick)
        Me.GroupPanel5.Controls.Add(Me.Label12)
        Me.GroupPanel5.Controls.Add(Me.GroupPanel12)
        Me.GroupPanel5.Controls.Add(Me.GroupPanel11)
        Me.GroupPanel5.Controls.Add(Me.une_nav_histsubs)
        Me.GroupPanel5.Controls.Add(Me.une_nav_sdsubs)
        Me.GroupPanel5.Controls.Add(Me.Label9)
        Me.GroupPanel5.Controls.Add(Me.Label8)
        Me.GroupPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel5.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel5.Name = "GroupPanel5"
        Me.GroupPanel5.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel5.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel5.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel5.Style.BackColorGradientAngle = 90
        Me.GroupPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderBottomWidth = 1
        Me.GroupPanel5.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderLeftWidth = 1
        Me.GroupPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderRightWidth = 1
        Me.GroupPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderTopWidth = 1
        Me.GroupPanel5.Style.CornerDiameter = 7
        Me.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel5.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel5.TabIndex = 1
        '
        'une_nav_antick
        '
        Me.une_nav_antick.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_nav_antick.Location = New System.Drawing.Point(157, 332)
        Me.une_nav_antick.MaskInput = "nn\ \s\e\c\."
        Me.une_nav_antick.Name = "une_nav_antick"
        Me.une_nav_antick.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_nav_antick.Size = New System.Drawing.Size(59, 21)
        Me.une_nav_antick.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_nav_antick.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(21, 335)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 19)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Update AutoNav every:"
        '
        'GroupPanel12
        '
        Me.GroupPanel12.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel12.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel12.Controls.Add(Me.une_nav_zoomm)
        Me.GroupPanel12.Controls.Add(Me.une_nav_zoomp)
        Me.GroupPanel12.Controls.Add(Me.Label11)
        Me.GroupPanel12.Controls.Add(Me.Label10)
        Me.GroupPanel12.Controls.Add(Me.UltraCheckEditor8)
        Me.GroupPanel12.Controls.Add(Me.UltraCheckEditor7)
        Me.GroupPanel12.Location = New System.Drawing.Point(3, 241)
        Me.GroupPanel12.Name = "GroupPanel12"
        Me.GroupPanel12.Size = New System.Drawing.Size(392, 80)
        '
        '
        '
        Me.GroupPanel12.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.DockSiteBackColor2
        Me.GroupPanel12.Style.BackColorGradientAngle = 90
        Me.GroupPanel12.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.DockSiteBackColor
        Me.GroupPanel12.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderBottomWidth = 1
        Me.GroupPanel12.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel12.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderLeftWidth = 1
        Me.GroupPanel12.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderRightWidth = 1
        Me.GroupPanel12.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel12.Style.BorderTopWidth = 1
        Me.GroupPanel12.Style.CornerDiameter = 4
        Me.GroupPanel12.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel12.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel12.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel12.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel12.TabIndex = 6
        Me.GroupPanel12.Text = "Mouse Wheel Options for Graph && Chart Views"
        '
        'une_nav_zoomm
        '
        Me.une_nav_zoomm.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_nav_zoomm.Location = New System.Drawing.Point(257, 27)
        Me.une_nav_zoomm.MaskInput = "nn%"
        Me.une_nav_zoomm.MaxValue = 99
        Me.une_nav_zoomm.MinValue = 1
        Me.une_nav_zoomm.Name = "une_nav_zoomm"
        Me.une_nav_zoomm.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_nav_zoomm.Size = New System.Drawing.Size(53, 21)
        Me.une_nav_zoomm.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_nav_zoomm.TabIndex = 7
        Me.une_nav_zoomm.Value = 10
        '
        'une_nav_zoomp
        '
        Me.une_nav_zoomp.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_nav_zoomp.Location = New System.Drawing.Point(257, 0)
        Me.une_nav_zoomp.MaskInput = "nn%"
        Me.une_nav_zoomp.MaxValue = 50
        Me.une_nav_zoomp.MinValue = 1
        Me.une_nav_zoomp.Name = "une_nav_zoomp"
        Me.une_nav_zoomp.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_nav_zoomp.Size = New System.Drawing.Size(53, 21)
        Me.une_nav_zoomp.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_nav_zoomp.TabIndex = 6
        Me.une_nav_zoomp.Value = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(201, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 19)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Shift by:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(201, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 19)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Zoom by:"
        '
        'UltraCheckEditor8
        '
        Me.UltraCheckEditor8.Checked = Global.Valmelor.Settings.Default.NavigationMouseWheelInvert
        Me.UltraCheckEditor8.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationMouseWheelInvert", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor8.Location = New System.Drawing.Point(14, 25)
        Me.UltraCheckEditor8.Name = "UltraCheckEditor8"
        Me.UltraCheckEditor8.Size = New System.Drawing.Size(150, 16)
        Me.UltraCheckEditor8.TabIndex = 3
        Me.UltraCheckEditor8.Text = "Invert Mouse Wheel"
        '
        'UltraCheckEditor7
        '
        Me.UltraCheckEditor7.Checked = Global.Valmelor.Settings.Default.NavigationMouseWheelZoomWithCtrl
        Me.UltraCheckEditor7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor7.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationMouseWheelZoomWithCtrl", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor7.Location = New System.Drawing.Point(14, 3)
        Me.UltraCheckEditor7.Name = "UltraCheckEditor7"
        Me.UltraCheckEditor7.Size = New System.Drawing.Size(150, 16)
        Me.UltraCheckEditor7.TabIndex = 2
        Me.UltraCheckEditor7.Text = "Zoom with Ctrl"
        '
        'GroupPanel11
        '
        Me.GroupPanel11.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel11.Controls.Add(Me.UltraCheckEditor6)
        Me.GroupPanel11.Controls.Add(Me.UltraCheckEditor5)
        Me.GroupPanel11.Controls.Add(Me.UltraCheckEditor4)
        Me.GroupPanel11.Controls.Add(Me.UltraCheckEditor3)
        Me.GroupPanel11.Controls.Add(Me.UltraCheckEditor2)
        Me.GroupPanel11.Controls.Add(Me.UltraCheckEditor1)
        Me.GroupPanel11.Location = New System.Drawing.Point(3, 75)
        Me.GroupPanel11.Name = "GroupPanel11"
        Me.GroupPanel11.Size = New System.Drawing.Size(392, 160)
        '
        '
        '
        Me.GroupPanel11.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.DockSiteBackColor2
        Me.GroupPanel11.Style.BackColorGradientAngle = 90
        Me.GroupPanel11.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.DockSiteBackColor
        Me.GroupPanel11.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderBottomWidth = 1
        Me.GroupPanel11.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel11.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderLeftWidth = 1
        Me.GroupPanel11.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderRightWidth = 1
        Me.GroupPanel11.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel11.Style.BorderTopWidth = 1
        Me.GroupPanel11.Style.CornerDiameter = 4
        Me.GroupPanel11.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel11.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel11.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel11.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel11.TabIndex = 5
        Me.GroupPanel11.Text = "Navigation History"
        '
        'UltraCheckEditor6
        '
        Me.UltraCheckEditor6.Checked = Global.Valmelor.Settings.Default.NavigationHistoryIncludeView
        Me.UltraCheckEditor6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor6.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationHistoryIncludeView", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor6.Location = New System.Drawing.Point(14, 113)
        Me.UltraCheckEditor6.Name = "UltraCheckEditor6"
        Me.UltraCheckEditor6.Size = New System.Drawing.Size(227, 16)
        Me.UltraCheckEditor6.TabIndex = 6
        Me.UltraCheckEditor6.Text = "Document View changes are saved"
        '
        'UltraCheckEditor5
        '
        Me.UltraCheckEditor5.Checked = Global.Valmelor.Settings.Default.NavigationHistoryIncludeAutoNav
        Me.UltraCheckEditor5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor5.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationHistoryIncludeAutoNav", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor5.Location = New System.Drawing.Point(14, 91)
        Me.UltraCheckEditor5.Name = "UltraCheckEditor5"
        Me.UltraCheckEditor5.Size = New System.Drawing.Size(227, 16)
        Me.UltraCheckEditor5.TabIndex = 5
        Me.UltraCheckEditor5.Text = "AutoNav changes are saved"
        '
        'UltraCheckEditor4
        '
        Me.UltraCheckEditor4.Checked = Global.Valmelor.Settings.Default.NavigationHistoryIncludeZoom
        Me.UltraCheckEditor4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor4.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationHistoryIncludeZoom", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor4.Location = New System.Drawing.Point(14, 69)
        Me.UltraCheckEditor4.Name = "UltraCheckEditor4"
        Me.UltraCheckEditor4.Size = New System.Drawing.Size(227, 16)
        Me.UltraCheckEditor4.TabIndex = 4
        Me.UltraCheckEditor4.Text = "Zoom changes are saved"
        '
        'UltraCheckEditor3
        '
        Me.UltraCheckEditor3.Checked = Global.Valmelor.Settings.Default.NavigationHistoryIncludeDuration
        Me.UltraCheckEditor3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationHistoryIncludeDuration", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor3.Location = New System.Drawing.Point(14, 47)
        Me.UltraCheckEditor3.Name = "UltraCheckEditor3"
        Me.UltraCheckEditor3.Size = New System.Drawing.Size(227, 16)
        Me.UltraCheckEditor3.TabIndex = 3
        Me.UltraCheckEditor3.Text = "Duration changes are saved"
        '
        'UltraCheckEditor2
        '
        Me.UltraCheckEditor2.Checked = Global.Valmelor.Settings.Default.NavigationHistoryIncludeTI
        Me.UltraCheckEditor2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationHistoryIncludeTI", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor2.Location = New System.Drawing.Point(14, 25)
        Me.UltraCheckEditor2.Name = "UltraCheckEditor2"
        Me.UltraCheckEditor2.Size = New System.Drawing.Size(227, 16)
        Me.UltraCheckEditor2.TabIndex = 2
        Me.UltraCheckEditor2.Text = "Time Interval changes are saved"
        '
        'UltraCheckEditor1
        '
        Me.UltraCheckEditor1.Checked = Global.Valmelor.Settings.Default.NavigationHistoryIncludeStartDate
        Me.UltraCheckEditor1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NavigationHistoryIncludeStartDate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor1.Location = New System.Drawing.Point(14, 3)
        Me.UltraCheckEditor1.Name = "UltraCheckEditor1"
        Me.UltraCheckEditor1.Size = New System.Drawing.Size(227, 16)
        Me.UltraCheckEditor1.TabIndex = 1
        Me.UltraCheckEditor1.Text = "Start Date changes are saved"
        '
        'une_nav_histsubs
        '
        Me.une_nav_histsubs.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_nav_histsubs.Location = New System.Drawing.Point(163, 43)
        Me.une_nav_histsubs.MaskInput = "nn"
        Me.une_nav_histsubs.MaxValue = 22
        Me.une_nav_histsubs.MinValue = 2
        Me.une_nav_histsubs.Name = "une_nav_histsubs"
        Me.une_nav_histsubs.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_nav_histsubs.Size = New System.Drawing.Size(53, 21)
        Me.une_nav_histsubs.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_nav_histsubs.TabIndex = 4
        Me.une_nav_histsubs.Value = 6
        '
        'une_nav_sdsubs
        '
        Me.une_nav_sdsubs.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_nav_sdsubs.Location = New System.Drawing.Point(163, 17)
        Me.une_nav_sdsubs.MaskInput = "nn"
        Me.une_nav_sdsubs.MaxValue = 22
        Me.une_nav_sdsubs.MinValue = 2
        Me.une_nav_sdsubs.Name = "une_nav_sdsubs"
        Me.une_nav_sdsubs.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_nav_sdsubs.Size = New System.Drawing.Size(53, 21)
        Me.une_nav_sdsubs.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_nav_sdsubs.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(17, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 19)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "History Sub-Menu Items:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(17, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 19)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Start Date Sub-Menu Items:"
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.GroupPanel6)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel6
        '
        Me.GroupPanel6.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel6.Controls.Add(Me.une_view_gthick)
        Me.GroupPanel6.Controls.Add(Me.une_view_dp)
        Me.GroupPanel6.Controls.Add(Me.UltraCheckEditor11)
        Me.GroupPanel6.Controls.Add(Me.UltraCheckEditor10)
        Me.GroupPanel6.Controls.Add(Me.UltraCheckEditor9)
        Me.GroupPanel6.Controls.Add(Me.Label14)
        Me.GroupPanel6.Controls.Add(Me.Label13)
        Me.GroupPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel6.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel6.Name = "GroupPanel6"
        Me.GroupPanel6.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel6.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel6.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel6.Style.BackColorGradientAngle = 90
        Me.GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderBottomWidth = 1
        Me.GroupPanel6.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderLeftWidth = 1
        Me.GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderRightWidth = 1
        Me.GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderTopWidth = 1
        Me.GroupPanel6.Style.CornerDiameter = 7
        Me.GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel6.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel6.TabIndex = 2
        '
        'une_view_gthick
        '
        Me.une_view_gthick.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_view_gthick.Location = New System.Drawing.Point(152, 63)
        Me.une_view_gthick.MaskInput = "n"
        Me.une_view_gthick.MaxValue = 9
        Me.une_view_gthick.MinValue = 1
        Me.une_view_gthick.Name = "une_view_gthick"
        Me.une_view_gthick.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_view_gthick.Size = New System.Drawing.Size(53, 21)
        Me.une_view_gthick.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_view_gthick.TabIndex = 8
        Me.une_view_gthick.Value = 2
        '
        'une_view_dp
        '
        Me.une_view_dp.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.une_view_dp.Location = New System.Drawing.Point(208, 17)
        Me.une_view_dp.MaskInput = "n"
        Me.une_view_dp.MaxValue = 3
        Me.une_view_dp.MinValue = 0
        Me.une_view_dp.Name = "une_view_dp"
        Me.une_view_dp.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.une_view_dp.Size = New System.Drawing.Size(53, 21)
        Me.une_view_dp.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.une_view_dp.TabIndex = 7
        Me.une_view_dp.Value = 1
        '
        'UltraCheckEditor11
        '
        Me.UltraCheckEditor11.Checked = Global.Valmelor.Settings.Default.ViewsChartSeriesSpace
        Me.UltraCheckEditor11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor11.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "ViewsChartSeriesSpace", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor11.Location = New System.Drawing.Point(20, 111)
        Me.UltraCheckEditor11.Name = "UltraCheckEditor11"
        Me.UltraCheckEditor11.Size = New System.Drawing.Size(350, 16)
        Me.UltraCheckEditor11.TabIndex = 6
        Me.UltraCheckEditor11.Text = "Include space between series in Chart View"
        '
        'UltraCheckEditor10
        '
        Me.UltraCheckEditor10.Checked = Global.Valmelor.Settings.Default.ViewsGraphHighlightLines
        Me.UltraCheckEditor10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor10.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "ViewsGraphHighlightLines", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor10.Location = New System.Drawing.Point(20, 89)
        Me.UltraCheckEditor10.Name = "UltraCheckEditor10"
        Me.UltraCheckEditor10.Size = New System.Drawing.Size(227, 16)
        Me.UltraCheckEditor10.TabIndex = 5
        Me.UltraCheckEditor10.Text = "Highlight lines in Graph View"
        '
        'UltraCheckEditor9
        '
        Me.UltraCheckEditor9.Checked = Global.Valmelor.Settings.Default.ViewsPrintCollapsedRows
        Me.UltraCheckEditor9.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "ViewsPrintCollapsedRows", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor9.Location = New System.Drawing.Point(20, 43)
        Me.UltraCheckEditor9.Name = "UltraCheckEditor9"
        Me.UltraCheckEditor9.Size = New System.Drawing.Size(400, 16)
        Me.UltraCheckEditor9.TabIndex = 4
        Me.UltraCheckEditor9.Text = "Print collapsed rows for Table, Timeline, Threats & Opportunities Views"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(17, 67)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 19)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Graph View line thickness:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(17, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(201, 19)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Values have this many decimal places:"
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.GroupPanel7)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel7
        '
        Me.GroupPanel7.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel7.Controls.Add(Me.ll_help_ResetTutor)
        Me.GroupPanel7.Controls.Add(Me.UltraCheckEditor13)
        Me.GroupPanel7.Controls.Add(Me.UltraCheckEditor12)
        Me.GroupPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel7.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel7.Name = "GroupPanel7"
        Me.GroupPanel7.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel7.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel7.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel7.Style.BackColorGradientAngle = 90
        Me.GroupPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderBottomWidth = 1
        Me.GroupPanel7.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderLeftWidth = 1
        Me.GroupPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderRightWidth = 1
        Me.GroupPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderTopWidth = 1
        Me.GroupPanel7.Style.CornerDiameter = 7
        Me.GroupPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel7.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel7.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel7.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel7.TabIndex = 1
        '
        'll_help_ResetTutor
        '
        Me.ll_help_ResetTutor.Location = New System.Drawing.Point(14, 64)
        Me.ll_help_ResetTutor.Name = "ll_help_ResetTutor"
        Me.ll_help_ResetTutor.Size = New System.Drawing.Size(189, 21)
        Me.ll_help_ResetTutor.TabIndex = 9
        Me.ll_help_ResetTutor.TabStop = True
        Me.ll_help_ResetTutor.Text = "Click to Reset Tutorial"
        '
        'UltraCheckEditor13
        '
        Me.UltraCheckEditor13.Checked = Global.Valmelor.Settings.Default.HelpTutorTips
        Me.UltraCheckEditor13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor13.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "HelpTutorTips", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor13.Location = New System.Drawing.Point(17, 43)
        Me.UltraCheckEditor13.Name = "UltraCheckEditor13"
        Me.UltraCheckEditor13.Size = New System.Drawing.Size(350, 16)
        Me.UltraCheckEditor13.TabIndex = 8
        Me.UltraCheckEditor13.Text = "Enable Tutorial"
        '
        'UltraCheckEditor12
        '
        Me.UltraCheckEditor12.Checked = Global.Valmelor.Settings.Default.TipsDataTips
        Me.UltraCheckEditor12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor12.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "TipsDataTips", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor12.Location = New System.Drawing.Point(17, 21)
        Me.UltraCheckEditor12.Name = "UltraCheckEditor12"
        Me.UltraCheckEditor12.Size = New System.Drawing.Size(350, 16)
        Me.UltraCheckEditor12.TabIndex = 7
        Me.UltraCheckEditor12.Text = "Enable Data and Content related tips"
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.GroupPanel8)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel8
        '
        Me.GroupPanel8.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel8.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel8.Name = "GroupPanel8"
        Me.GroupPanel8.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel8.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel8.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel8.Style.BackColorGradientAngle = 90
        Me.GroupPanel8.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderBottomWidth = 1
        Me.GroupPanel8.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel8.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderLeftWidth = 1
        Me.GroupPanel8.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderRightWidth = 1
        Me.GroupPanel8.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderTopWidth = 1
        Me.GroupPanel8.Style.CornerDiameter = 7
        Me.GroupPanel8.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel8.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel8.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel8.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel8.TabIndex = 1
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.GroupPanel9)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel9
        '
        Me.GroupPanel9.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel9.Controls.Add(Me.b_astro_zis2)
        Me.GroupPanel9.Controls.Add(Me.b_astro_zis1)
        Me.GroupPanel9.Controls.Add(Me.Label15)
        Me.GroupPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel9.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel9.Name = "GroupPanel9"
        Me.GroupPanel9.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel9.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel9.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel9.Style.BackColorGradientAngle = 90
        Me.GroupPanel9.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderBottomWidth = 1
        Me.GroupPanel9.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel9.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderLeftWidth = 1
        Me.GroupPanel9.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderRightWidth = 1
        Me.GroupPanel9.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel9.Style.BorderTopWidth = 1
        Me.GroupPanel9.Style.CornerDiameter = 7
        Me.GroupPanel9.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel9.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel9.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel9.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel9.TabIndex = 1
        '
        'b_astro_zis2
        '
        Me.b_astro_zis2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b_astro_zis2.Image = CType(componentResourceManager.GetObject("b_astro_zis2.Image"), System.Drawing.Image)
        Me.b_astro_zis2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b_astro_zis2.Location = New System.Drawing.Point(101, 43)
        Me.b_astro_zis2.Name = "b_astro_zis2"
        Me.b_astro_zis2.Size = New System.Drawing.Size(75, 63)
        Me.b_astro_zis2.TabIndex = 5
        Me.b_astro_zis2.Text = "&Graphical"
        '
        'b_astro_zis1
        '
        Me.b_astro_zis1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b_astro_zis1.Image = CType(componentResourceManager.GetObject("b_astro_zis1.Image"), System.Drawing.Image)
        Me.b_astro_zis1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b_astro_zis1.Location = New System.Drawing.Point(20, 43)
        Me.b_astro_zis1.Name = "b_astro_zis1"
        Me.b_astro_zis1.Size = New System.Drawing.Size(75, 63)
        Me.b_astro_zis1.TabIndex = 4
        Me.b_astro_zis1.Text = "&Symbolic"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(17, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(201, 19)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Default Zodiac Image Set:"
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.GroupPanel10)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(406, 415)
        '
        'GroupPanel10
        '
        Me.GroupPanel10.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel10.Controls.Add(Me.UltraCheckEditor14)
        Me.GroupPanel10.Controls.Add(Me.UltraTextEditor1)
        Me.GroupPanel10.Controls.Add(Me.Label16)
        Me.GroupPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupPanel10.Location = New System.Drawing.Point(0, 0)
        Me.GroupPanel10.Name = "GroupPanel10"
        Me.GroupPanel10.Size = New System.Drawing.Size(406, 415)
        '
        '
        '
        Me.GroupPanel10.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel10.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel10.Style.BackColorGradientAngle = 90
        Me.GroupPanel10.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderBottomWidth = 1
        Me.GroupPanel10.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.GroupPanel10.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderLeftWidth = 1
        Me.GroupPanel10.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderRightWidth = 1
        Me.GroupPanel10.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel10.Style.BorderTopWidth = 1
        Me.GroupPanel10.Style.CornerDiameter = 7
        Me.GroupPanel10.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel10.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel10.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.GroupPanel10.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel10.TabIndex = 1
        '
        'UltraCheckEditor14
        '
        Me.UltraCheckEditor14.Checked = Global.Valmelor.Settings.Default.NumerologyUseMasterNumbers
        Me.UltraCheckEditor14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UltraCheckEditor14.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.Valmelor.Settings.Default, "NumerologyUseMasterNumbers", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraCheckEditor14.Location = New System.Drawing.Point(20, 45)
        Me.UltraCheckEditor14.Name = "UltraCheckEditor14"
        Me.UltraCheckEditor14.Size = New System.Drawing.Size(350, 16)
        Me.UltraCheckEditor14.TabIndex = 9
        Me.UltraCheckEditor14.Text = "Use Master Numbers in calculations"
        '
        'UltraTextEditor1
        '
        Me.UltraTextEditor1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.Valmelor.Settings.Default, "NumerologyMasterNumbers", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraTextEditor1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.UltraTextEditor1.Location = New System.Drawing.Point(161, 18)
        Me.UltraTextEditor1.Name = "UltraTextEditor1"
        Me.UltraTextEditor1.Size = New System.Drawing.Size(170, 21)
        Me.UltraTextEditor1.TabIndex = 8
        Me.UltraTextEditor1.Text = Global.Valmelor.Settings.Default.NumerologyMasterNumbers
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(17, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 19)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Master Numbers:"
        '
        'IP
        '
        Me.IP.BackColor = System.Drawing.Color.Transparent
        Me.IP.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.IP.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderBottomWidth = 1
        Me.IP.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.IP.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderLeftWidth = 1
        Me.IP.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderRightWidth = 1
        Me.IP.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderTopWidth = 1
        Me.IP.BackgroundStyle.CornerDiameter = 7
        Me.IP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.IP.BackgroundStyle.PaddingBottom = 1
        Me.IP.BackgroundStyle.PaddingLeft = 1
        Me.IP.BackgroundStyle.PaddingRight = 1
        Me.IP.BackgroundStyle.PaddingTop = 1
        Me.IP.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1, Me.ButtonItem2, Me.ButtonItem3, Me.ButtonItem4, Me.ButtonItem5, Me.ButtonItem6, Me.ButtonItem7, Me.ButtonItem8, Me.ButtonItem9, Me.ButtonItem10})
        Me.IP.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IP.LicenseKey = "00000000-0000-0000-0000-000000000000"
        Me.IP.Location = New System.Drawing.Point(12, 12)
        Me.IP.Name = "IP"
        Me.IP.Size = New System.Drawing.Size(169, 415)
        Me.IP.TabIndex = 0
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.OptionGroup = "ops1"
        Me.ButtonItem1.Text = "General"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.OptionGroup = "ops1"
        Me.ButtonItem2.Text = "Startup"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.OptionGroup = "ops1"
        Me.ButtonItem3.Text = "User Interface"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.OptionGroup = "ops1"
        Me.ButtonItem4.Text = "Formats"
        '
        'ButtonItem5
        '
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.OptionGroup = "ops1"
        Me.ButtonItem5.Text = "Navigation"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.OptionGroup = "ops1"
        Me.ButtonItem6.Text = "Document Views"
        '
        'ButtonItem7
        '
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.OptionGroup = "ops1"
        Me.ButtonItem7.Text = "Help && Tips"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.OptionGroup = "ops1"
        Me.ButtonItem8.Text = "Outlook"
        '
        'ButtonItem9
        '
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.OptionGroup = "ops1"
        Me.ButtonItem9.Text = "Astrology"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.OptionGroup = "ops1"
        Me.ButtonItem10.Text = "Numerology"
        '
        'Tabs
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.Tabs.Appearance = Appearance1
        Me.Tabs.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl1)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl2)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl3)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl4)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl5)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl6)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl7)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl8)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl9)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl10)
        Me.Tabs.Location = New System.Drawing.Point(187, 12)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.Tabs.Size = New System.Drawing.Size(406, 415)
        Me.Tabs.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2007
        Me.Tabs.TabIndex = 1
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "tab1"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "tab2"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "tab3"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "tab4"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "tab5"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        UltraTab6.Text = "tab6"
        UltraTab7.TabPage = Me.UltraTabPageControl7
        UltraTab7.Text = "tab7"
        UltraTab8.TabPage = Me.UltraTabPageControl8
        UltraTab8.Text = "tab8"
        UltraTab9.TabPage = Me.UltraTabPageControl9
        UltraTab9.Text = "tab9"
        UltraTab10.TabPage = Me.UltraTabPageControl10
        UltraTab10.Text = "tab10"
        Me.Tabs.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8, UltraTab9, UltraTab10})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(406, 415)
        '
        'bClose
        '
        Me.bClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bClose.BackColor = System.Drawing.Color.Transparent
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(518, 433)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(75, 23)
        Me.bClose.TabIndex = 13
        Me.bClose.Text = "&Close"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(437, 433)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 14
        Me.bOK.Text = "&OK"
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 468)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.IP)
        Me.Name = "Options"
        Me.Text = "Options"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        CType(Me.une_gen_notifymins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.list_gen_mainprofile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.GroupPanel4.PerformLayout()
        CType(Me.ute_loc_ldt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ute_loc_sdt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ute_loc_ld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ute_loc_sd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ute_loc_lt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ute_loc_st, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.GroupPanel5.PerformLayout()
        CType(Me.une_nav_antick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel12.ResumeLayout(False)
        Me.GroupPanel12.PerformLayout()
        CType(Me.une_nav_zoomm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.une_nav_zoomp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel11.ResumeLayout(False)
        CType(Me.une_nav_histsubs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.une_nav_sdsubs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.GroupPanel6.ResumeLayout(False)
        Me.GroupPanel6.PerformLayout()
        CType(Me.une_view_gthick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.une_view_dp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.GroupPanel7.ResumeLayout(False)
        Me.UltraTabPageControl8.ResumeLayout(False)
        Me.UltraTabPageControl9.ResumeLayout(False)
        Me.GroupPanel9.ResumeLayout(False)
        Me.UltraTabPageControl10.ResumeLayout(False)
        Me.GroupPanel10.ResumeLayout(False)
        Me.GroupPanel10.PerformLayout()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
