<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OIC
    Inherits ContainerForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OIC))
        Dim EditorButton1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Me.Grid = New Janus.Windows.GridEX.GridEX()
        Me.ILToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ILBar = New System.Windows.Forms.ImageList(Me.components)
        Me.OD = New System.Windows.Forms.OpenFileDialog()
        Me.bApply = New DevComponents.DotNetBar.ButtonX()
        Me.bClose = New DevComponents.DotNetBar.ButtonX()
        Me.pExport = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ude2 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.ude1 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.bCycles = New DevComponents.DotNetBar.ButtonItem()
        Me.bActivities = New DevComponents.DotNetBar.ButtonItem()
        Me.bMoon = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.cbProfiles = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.bGo = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.bExport = New DevComponents.DotNetBar.ButtonItem()
        Me.bConfigure = New DevComponents.DotNetBar.ButtonItem()
        Me.TabItem3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.pOptions = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tbPath = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.nudReminder = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.cbSoundEnabled = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.cbReminder = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.cbSensitivity = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cbImportance = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cbAllDay = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.ilow = New DevComponents.Editors.ComboItem()
        Me.inormal = New DevComponents.Editors.ComboItem()
        Me.ihigh = New DevComponents.Editors.ComboItem()
        Me.bHelp = New DevComponents.DotNetBar.ButtonX()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pGrid = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        DirectCast(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pExport.SuspendLayout()
        CType(Me.ude2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ude1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pOptions.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        CType(Me.tbPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudReminder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.cbSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbImportance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pGrid.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.AutoEdit = True
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.GroupByBoxVisible = False
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.SaveSettings = False
        Me.Grid.Size = New System.Drawing.Size(468, 262)
        Me.Grid.TabIndex = 8
        Me.Grid.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.Grid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'ILToolbar
        '
        Me.ILToolbar.ImageStream = CType(resources.GetObject("ILToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.ILToolbar.Images.SetKeyName(0, "cycles2.png")
        Me.ILToolbar.Images.SetKeyName(1, "activities2.png")
        Me.ILToolbar.Images.SetKeyName(2, "moon.png")
        Me.ILToolbar.Images.SetKeyName(3, "play.png")
        Me.ILToolbar.Images.SetKeyName(4, "male.png")
        Me.ILToolbar.Images.SetKeyName(5, "female.png")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sensitivity:"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Importance:"
        Me.Label2.Visible = False
        '
        'ILBar
        '
        Me.ILBar.ImageStream = CType(resources.GetObject("ILBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ILBar.Images.SetKeyName(0, "OICExport.png")
        Me.ILBar.Images.SetKeyName(1, "OICChange.png")
        Me.ILBar.Images.SetKeyName(2, "OICDelete.png")
        Me.ILBar.Images.SetKeyName(3, "OICOptions.png")
        '
        'OD
        '
        Me.OD.DefaultExt = "wav"
        Me.OD.FileName = "OpenFileDialog1"
        Me.OD.Filter = "WAV File (*.wav)|*.wav|MPEG-3 File (*.mp3)|*.mp3"
        '
        'bApply
        '
        Me.bApply.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bApply.BackColor = System.Drawing.Color.Transparent
        Me.bApply.Location = New System.Drawing.Point(416, 424)
        Me.bApply.Name = "bApply"
        Me.bApply.Size = New System.Drawing.Size(75, 23)
        Me.bApply.TabIndex = 1
        Me.bApply.Text = "&Apply"
        '
        'bClose
        '
        Me.bClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bClose.BackColor = System.Drawing.Color.Transparent
        Me.bClose.Location = New System.Drawing.Point(497, 424)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(75, 23)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "&Close"
        '
        'pExport
        '
        Me.pExport.BackColor = System.Drawing.Color.Transparent
        Me.pExport.CanvasColor = System.Drawing.SystemColors.Control
        Me.pExport.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pExport.Controls.Add(Me.ude2)
        Me.pExport.Controls.Add(Me.ude1)
        Me.pExport.Controls.Add(Me.Bar1)
        Me.pExport.Location = New System.Drawing.Point(96, 76)
        Me.pExport.Name = "pExport"
        Me.pExport.Size = New System.Drawing.Size(476, 43)
        '
        '
        '
        Me.pExport.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pExport.Style.BackColorGradientAngle = 90
        Me.pExport.Style.BackgroundImage = CType(resources.GetObject("pExport.Style.BackgroundImage"), System.Drawing.Image)
        Me.pExport.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pExport.Style.BorderBottomWidth = 1
        Me.pExport.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.pExport.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pExport.Style.BorderLeftWidth = 1
        Me.pExport.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pExport.Style.BorderRightWidth = 1
        Me.pExport.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pExport.Style.BorderTopWidth = 1
        Me.pExport.Style.CornerDiameter = 7
        Me.pExport.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.pExport.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.pExport.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pExport.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.pExport.TabIndex = 15
        '
        'ude2
        '
        Me.ude2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ude2.Location = New System.Drawing.Point(334, 7)
        Me.ude2.Name = "ude2"
        Me.ude2.Size = New System.Drawing.Size(90, 21)
        Me.ude2.TabIndex = 18
        '
        'ude1
        '
        Me.ude1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ude1.Location = New System.Drawing.Point(219, 7)
        Me.ude1.Name = "ude1"
        Me.ude1.Size = New System.Drawing.Size(90, 21)
        Me.ude1.TabIndex = 17
        '
        'Bar1
        '
        Me.Bar1.BackColor = System.Drawing.Color.Transparent
        Me.Bar1.FadeEffect = True
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer3, Me.ItemContainer4})
        Me.Bar1.Location = New System.Drawing.Point(1, 2)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(540, 33)
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 16
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bCycles, Me.bActivities, Me.bMoon})
        '
        'bCycles
        '
        Me.bCycles.Image = CType(resources.GetObject("bCycles.Image"), System.Drawing.Image)
        Me.bCycles.Name = "bCycles"
        Me.bCycles.Text = "ButtonItem1"
        '
        'bActivities
        '
        Me.bActivities.Image = CType(resources.GetObject("bActivities.Image"), System.Drawing.Image)
        Me.bActivities.Name = "bActivities"
        Me.bActivities.Text = "ButtonItem3"
        '
        'bMoon
        '
        Me.bMoon.Image = CType(resources.GetObject("bMoon.Image"), System.Drawing.Image)
        Me.bMoon.Name = "bMoon"
        Me.bMoon.Text = "ButtonItem2"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BeginGroup = True
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cbProfiles})
        '
        'cbProfiles
        '
        Me.cbProfiles.ComboWidth = 100
        Me.cbProfiles.ItemHeight = 18
        Me.cbProfiles.Name = "cbProfiles"
        Me.cbProfiles.Text = "ComboBoxItem1"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BeginGroup = True
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1})
        '
        'LabelItem1
        '
        Me.LabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem1.Height = 28
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "to"
        Me.LabelItem1.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelItem1.Width = 215
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BeginGroup = True
        Me.ItemContainer4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bGo})
        '
        'bGo
        '
        Me.bGo.Image = CType(resources.GetObject("bGo.Image"), System.Drawing.Image)
        Me.bGo.Name = "bGo"
        Me.bGo.Text = "ButtonItem4"
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerDiameter = 7
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ItemPanel1.BackgroundStyle.PaddingBottom = 1
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 1
        Me.ItemPanel1.BackgroundStyle.PaddingRight = 1
        Me.ItemPanel1.BackgroundStyle.PaddingTop = 1
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bExport, Me.bConfigure})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(7, 76)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(83, 342)
        Me.ItemPanel1.TabIndex = 9
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'bExport
        '
        Me.bExport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bExport.Checked = True
        Me.bExport.Image = CType(resources.GetObject("bExport.Image"), System.Drawing.Image)
        Me.bExport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bExport.Name = "bExport"
        Me.bExport.OptionGroup = "mb"
        Me.bExport.Text = "&Export"
        '
        'bConfigure
        '
        Me.bConfigure.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.bConfigure.Image = CType(resources.GetObject("bConfigure.Image"), System.Drawing.Image)
        Me.bConfigure.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bConfigure.Name = "bConfigure"
        Me.bConfigure.OptionGroup = "mb"
        Me.bConfigure.Text = "&Configure"
        '
        'TabItem3
        '
        Me.TabItem3.Name = "TabItem3"
        Me.TabItem3.Text = ""
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(221, 225)
        '
        '
        '
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.SystemColors.ControlDark
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = 90
        Me.TabControlPanel3.TabIndex = 4
        Me.TabControlPanel3.TabItem = Me.TabItem3
        '
        'pOptions
        '
        Me.pOptions.BackColor = System.Drawing.Color.Transparent
        Me.pOptions.CanvasColor = System.Drawing.SystemColors.Control
        Me.pOptions.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pOptions.Controls.Add(Me.GroupPanel3)
        Me.pOptions.Controls.Add(Me.GroupPanel2)
        Me.pOptions.Location = New System.Drawing.Point(96, 127)
        Me.pOptions.Name = "pOptions"
        Me.pOptions.Size = New System.Drawing.Size(476, 291)
        '
        '
        '
        Me.pOptions.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pOptions.Style.BackColorGradientAngle = 90
        Me.pOptions.Style.BackgroundImage = CType(resources.GetObject("pOptions.Style.BackgroundImage"), System.Drawing.Image)
        Me.pOptions.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pOptions.Style.BorderBottomWidth = 1
        Me.pOptions.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.pOptions.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pOptions.Style.BorderLeftWidth = 1
        Me.pOptions.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pOptions.Style.BorderRightWidth = 1
        Me.pOptions.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pOptions.Style.BorderTopWidth = 1
        Me.pOptions.Style.CornerDiameter = 7
        Me.pOptions.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.pOptions.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.pOptions.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pOptions.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.pOptions.TabIndex = 17
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.tbPath)
        Me.GroupPanel3.Controls.Add(Me.nudReminder)
        Me.GroupPanel3.Controls.Add(Me.cbSoundEnabled)
        Me.GroupPanel3.Controls.Add(Me.cbReminder)
        Me.GroupPanel3.Location = New System.Drawing.Point(237, 3)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(228, 105)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel3.TabIndex = 4
        Me.GroupPanel3.Text = "Reminder Options"
        '
        'tbPath
        '
        Appearance8.TextHAlignAsString = "Center"
        Appearance8.TextVAlignAsString = "Middle"
        EditorButton1.Appearance = Appearance8
        EditorButton1.Text = "..."
        EditorButton1.Width = 19
        Me.tbPath.ButtonsRight.Add(EditorButton1)
        Me.tbPath.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tbPath.Location = New System.Drawing.Point(76, 26)
        Me.tbPath.Name = "tbPath"
        Me.tbPath.Size = New System.Drawing.Size(134, 21)
        Me.tbPath.TabIndex = 3
        Me.tbPath.Visible = False
        '
        'nudReminder
        '
        Me.nudReminder.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nudReminder.Location = New System.Drawing.Point(129, 1)
        Me.nudReminder.MaskInput = "nnn \m\i\n\."
        Me.nudReminder.MaxValue = 999
        Me.nudReminder.MinValue = 1
        Me.nudReminder.Name = "nudReminder"
        Me.nudReminder.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.nudReminder.Size = New System.Drawing.Size(81, 21)
        Me.nudReminder.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.nudReminder.TabIndex = 2
        Me.nudReminder.Value = 15
        '
        'cbSoundEnabled
        '
        Me.cbSoundEnabled.Location = New System.Drawing.Point(11, 29)
        Me.cbSoundEnabled.Name = "cbSoundEnabled"
        Me.cbSoundEnabled.Size = New System.Drawing.Size(102, 20)
        Me.cbSoundEnabled.TabIndex = 1
        Me.cbSoundEnabled.Text = "Sound"
        Me.cbSoundEnabled.Visible = False
        '
        'cbReminder
        '
        Me.cbReminder.Location = New System.Drawing.Point(11, 2)
        Me.cbReminder.Name = "cbReminder"
        Me.cbReminder.Size = New System.Drawing.Size(199, 20)
        Me.cbReminder.TabIndex = 0
        Me.cbReminder.Text = "Show Reminder"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.cbSensitivity)
        Me.GroupPanel2.Controls.Add(Me.cbImportance)
        Me.GroupPanel2.Controls.Add(Me.cbAllDay)
        Me.GroupPanel2.Controls.Add(Me.Label2)
        Me.GroupPanel2.Controls.Add(Me.Label3)
        Me.GroupPanel2.Location = New System.Drawing.Point(3, 3)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(228, 105)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.TabIndex = 3
        Me.GroupPanel2.Text = "General Options"
        '
        'cbSensitivity
        '
        Me.cbSensitivity.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cbSensitivity.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem1.DataValue = "Normal"
        ValueListItem1.DisplayText = "Normal"
        ValueListItem2.DataValue = "Personal"
        ValueListItem2.DisplayText = "Personal"
        ValueListItem3.DataValue = "Private"
        ValueListItem3.DisplayText = "Private"
        ValueListItem4.DataValue = "Confidential"
        ValueListItem4.DisplayText = "Confidential"
        Me.cbSensitivity.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.cbSensitivity.Location = New System.Drawing.Point(77, 56)
        Me.cbSensitivity.Name = "cbSensitivity"
        Me.cbSensitivity.Size = New System.Drawing.Size(133, 21)
        Me.cbSensitivity.TabIndex = 4
        Me.cbSensitivity.Visible = False
        '
        'cbImportance
        '
        Me.cbImportance.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cbImportance.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem5.DataValue = "Low"
        ValueListItem5.DisplayText = "Low"
        ValueListItem6.DataValue = "Normal"
        ValueListItem6.DisplayText = "Normal"
        ValueListItem7.DataValue = "High"
        ValueListItem7.DisplayText = "High"
        Me.cbImportance.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7})
        Me.cbImportance.Location = New System.Drawing.Point(77, 31)
        Me.cbImportance.Name = "cbImportance"
        Me.cbImportance.Size = New System.Drawing.Size(133, 21)
        Me.cbImportance.TabIndex = 3
        Me.cbImportance.Visible = False
        '
        'cbAllDay
        '
        Me.cbAllDay.Location = New System.Drawing.Point(11, 2)
        Me.cbAllDay.Name = "cbAllDay"
        Me.cbAllDay.Size = New System.Drawing.Size(199, 20)
        Me.cbAllDay.TabIndex = 0
        Me.cbAllDay.Text = "All Day Event"
        '
        'ilow
        '
        Me.ilow.Text = "Low"
        '
        'inormal
        '
        Me.inormal.Text = "Normal"
        '
        'ihigh
        '
        Me.ihigh.Text = "High"
        '
        'bHelp
        '
        Me.bHelp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bHelp.BackColor = System.Drawing.Color.Transparent
        Me.bHelp.Location = New System.Drawing.Point(7, 424)
        Me.bHelp.Name = "bHelp"
        Me.bHelp.Size = New System.Drawing.Size(75, 23)
        Me.bHelp.TabIndex = 18
        Me.bHelp.Text = "&Help"
        Me.bHelp.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-17, -7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(550, 103)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(501, 6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 20
        Me.PictureBox2.TabStop = False
        '
        'pGrid
        '
        Me.pGrid.BackColor = System.Drawing.Color.Transparent
        Me.pGrid.CanvasColor = System.Drawing.SystemColors.Control
        Me.pGrid.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pGrid.Controls.Add(Me.Grid)
        Me.pGrid.Controls.Add(Me.Panel1)
        Me.pGrid.Location = New System.Drawing.Point(89, 127)
        Me.pGrid.Name = "pGrid"
        Me.pGrid.Size = New System.Drawing.Size(476, 291)
        '
        '
        '
        Me.pGrid.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pGrid.Style.BackColorGradientAngle = 90
        Me.pGrid.Style.BackgroundImage = CType(resources.GetObject("pGrid.Style.BackgroundImage"), System.Drawing.Image)
        Me.pGrid.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pGrid.Style.BorderBottomWidth = 1
        Me.pGrid.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemSeparator
        Me.pGrid.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pGrid.Style.BorderLeftWidth = 1
        Me.pGrid.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pGrid.Style.BorderRightWidth = 1
        Me.pGrid.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pGrid.Style.BorderTopWidth = 1
        Me.pGrid.Style.CornerDiameter = 7
        Me.pGrid.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.pGrid.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.pGrid.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pGrid.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.pGrid.TabIndex = 21
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.StatusLabel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 262)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(468, 21)
        Me.Panel1.TabIndex = 9
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(1, 5)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(36, 13)
        Me.StatusLabel.TabIndex = 10
        Me.StatusLabel.Text = "Done."
        '
        'OIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 456)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.bHelp)
        Me.Controls.Add(Me.pOptions)
        Me.Controls.Add(Me.pExport)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bApply)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pGrid)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OIC"
        Me.Text = "Outlook Integration Center"
        Me.TopMost = True
        DirectCast(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pExport.ResumeLayout(False)
        Me.pExport.PerformLayout()
        CType(Me.ude2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ude1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pOptions.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        CType(Me.tbPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudReminder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        CType(Me.cbSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbImportance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pGrid.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ILBar As System.Windows.Forms.ImageList
    Friend WithEvents Grid As Janus.Windows.GridEX.GridEX
    Friend WithEvents ILToolbar As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bApply As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pExport As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents bExport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bConfigure As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TabItem3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bCycles As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bActivities As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cbProfiles As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bGo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bMoon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pOptions As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ilow As DevComponents.Editors.ComboItem
    Friend WithEvents cbAllDay As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents inormal As DevComponents.Editors.ComboItem
    Friend WithEvents ihigh As DevComponents.Editors.ComboItem
    Friend WithEvents cbSensitivity As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbImportance As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents cbSoundEnabled As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents cbReminder As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents nudReminder As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents tbPath As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents bHelp As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents pGrid As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ude2 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents ude1 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor

End Class
