<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfileSelector))
        Me.ilProfiles = New System.Windows.Forms.ImageList(Me.components)
        Me.SearchList = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.bNewProfile = New DevComponents.DotNetBar.ButtonItem
        Me.bNewDialog = New DevComponents.DotNetBar.ButtonItem
        Me.bNewWizard = New DevComponents.DotNetBar.ButtonItem
        Me.bNewImport = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.bGroupFolder = New DevComponents.DotNetBar.ButtonItem
        Me.bGroupZodiac = New DevComponents.DotNetBar.ButtonItem
        Me.bGroupGender = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.bSortFirst = New DevComponents.DotNetBar.ButtonItem
        Me.bSortLast = New DevComponents.DotNetBar.ButtonItem
        Me.bSortAge = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.bSortAZ = New DevComponents.DotNetBar.ButtonItem
        Me.bSortZA = New DevComponents.DotNetBar.ButtonItem
        Me.Panel = New System.Windows.Forms.Panel
        Me.IP = New DevComponents.DotNetBar.ItemPanel
        Me.Bar = New DevComponents.DotNetBar.Bar
        Me.mProfile = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.bPSelect = New DevComponents.DotNetBar.ButtonItem
        Me.bPEdit = New DevComponents.DotNetBar.ButtonItem
        Me.bSetDefault = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.bPDelete = New DevComponents.DotNetBar.ButtonItem
        Me.bPMove = New DevComponents.DotNetBar.ButtonItem
        Me.bPMoveNewFolder = New DevComponents.DotNetBar.ButtonItem
        Me.bPAlerts = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem
        Me.icPictures = New DevComponents.DotNetBar.ItemContainer
        Me.bPPCustom = New DevComponents.DotNetBar.ButtonItem
        Me.bPPRemove = New DevComponents.DotNetBar.ButtonItem
        Me.STip = New DevComponents.DotNetBar.SuperTooltip
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        CType(Me.SearchList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel.SuspendLayout()
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ilProfiles
        '
        Me.ilProfiles.ImageStream = CType(resources.GetObject("ilProfiles.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilProfiles.TransparentColor = System.Drawing.Color.Transparent
        Me.ilProfiles.Images.SetKeyName(0, "folder2.png")
        Me.ilProfiles.Images.SetKeyName(1, "folder2.png")
        Me.ilProfiles.Images.SetKeyName(2, "favorites2.png")
        Me.ilProfiles.Images.SetKeyName(3, "folder2.png")
        Me.ilProfiles.Images.SetKeyName(4, "male.png")
        Me.ilProfiles.Images.SetKeyName(5, "female.png")
        '
        'SearchList
        '
        Me.SearchList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchList.AutoSize = False
        Me.SearchList.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.SearchList.Location = New System.Drawing.Point(124, 3)
        Me.SearchList.Name = "SearchList"
        Me.SearchList.NullText = "search..."
        Me.SearchList.Size = New System.Drawing.Size(107, 20)
        Me.STip.SetSuperTooltip(Me.SearchList, New DevComponents.DotNetBar.SuperTooltipInfo("Search", "", "Type in a name or part of a name of the person you want to find, and hit Enter." & _
                        " Every consequtive hit will display the next result.", CType(resources.GetObject("SearchList.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Fuchsia, True, False, New System.Drawing.Size(0, 0)))
        Me.SearchList.TabIndex = 9
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNewProfile})
        '
        'bNewProfile
        '
        Me.bNewProfile.Image = CType(resources.GetObject("bNewProfile.Image"), System.Drawing.Image)
        Me.bNewProfile.Name = "bNewProfile"
        Me.bNewProfile.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNewDialog, Me.bNewWizard, Me.bNewImport})
        Me.STip.SetSuperTooltip(Me.bNewProfile, New DevComponents.DotNetBar.SuperTooltipInfo("New Profile", "", "Create a new profile for a particular individual, so that you can see his/her bio" & _
                        "rhythm information.", CType(resources.GetObject("bNewProfile.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Fuchsia, True, False, New System.Drawing.Size(0, 0)))
        Me.bNewProfile.Text = "New Profile"
        '
        'bNewDialog
        '
        Me.bNewDialog.Name = "bNewDialog"
        Me.STip.SetSuperTooltip(Me.bNewDialog, New DevComponents.DotNetBar.SuperTooltipInfo("New Profile Dialog", "", "Opens a New Profile dialog window that lets you add new profile.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Fuchsia, True, False, New System.Drawing.Size(0, 0)))
        Me.bNewDialog.Text = "New Profile Dialog..."
        '
        'bNewWizard
        '
        Me.bNewWizard.Name = "bNewWizard"
        Me.STip.SetSuperTooltip(Me.bNewWizard, New DevComponents.DotNetBar.SuperTooltipInfo("New Profile Wizard", "", "Lets you add one or several profiles using a wizard interface.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Fuchsia, True, False, New System.Drawing.Size(0, 0)))
        Me.bNewWizard.Text = "New Profile Wizard..."
        '
        'bNewImport
        '
        Me.bNewImport.Name = "bNewImport"
        Me.STip.SetSuperTooltip(Me.bNewImport, New DevComponents.DotNetBar.SuperTooltipInfo("Import Profiles", "", "Lets you import peoples' names, birth dates and other information from external s" & _
                        "ource such as csv file. You can then use these profiles in the program.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Fuchsia, True, False, New System.Drawing.Size(0, 0)))
        Me.bNewImport.Text = "Import Profiles..."
        Me.bNewImport.Visible = False
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BeginGroup = True
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1, Me.ButtonItem2})
        '
        'ButtonItem1
        '
        Me.ButtonItem1.AutoExpandOnClick = True
        Me.ButtonItem1.Image = CType(resources.GetObject("ButtonItem1.Image"), System.Drawing.Image)
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bGroupFolder, Me.bGroupZodiac, Me.bGroupGender})
        Me.STip.SetSuperTooltip(Me.ButtonItem1, New DevComponents.DotNetBar.SuperTooltipInfo("Group by", "", "Allows you to group profiles by one of their properties.", CType(resources.GetObject("ButtonItem1.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.ButtonItem1.Text = "ButtonItem1"
        '
        'bGroupFolder
        '
        Me.bGroupFolder.Checked = True
        Me.bGroupFolder.Name = "bGroupFolder"
        Me.bGroupFolder.OptionGroup = "groupby"
        Me.bGroupFolder.Text = "&Folder"
        '
        'bGroupZodiac
        '
        Me.bGroupZodiac.Name = "bGroupZodiac"
        Me.bGroupZodiac.OptionGroup = "groupby"
        Me.bGroupZodiac.Text = "&Zodiac Sign"
        '
        'bGroupGender
        '
        Me.bGroupGender.Name = "bGroupGender"
        Me.bGroupGender.OptionGroup = "groupby"
        Me.bGroupGender.Text = "&Gender"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.AutoExpandOnClick = True
        Me.ButtonItem2.Image = CType(resources.GetObject("ButtonItem2.Image"), System.Drawing.Image)
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.bSortFirst, Me.bSortLast, Me.bSortAge, Me.LabelItem2, Me.bSortAZ, Me.bSortZA})
        Me.STip.SetSuperTooltip(Me.ButtonItem2, New DevComponents.DotNetBar.SuperTooltipInfo("Sort by", "", "Allows you to sort profiles by one of their properties.", CType(resources.GetObject("ButtonItem2.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.ButtonItem2.Text = "ButtonItem2"
        '
        'LabelItem1
        '
        Me.LabelItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem1.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.PaddingBottom = 3
        Me.LabelItem1.PaddingLeft = 10
        Me.LabelItem1.PaddingTop = 3
        Me.LabelItem1.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem1.Text = "Sort By"
        '
        'bSortFirst
        '
        Me.bSortFirst.Checked = True
        Me.bSortFirst.Name = "bSortFirst"
        Me.bSortFirst.OptionGroup = "sortby"
        Me.bSortFirst.Text = "&First Name"
        '
        'bSortLast
        '
        Me.bSortLast.Name = "bSortLast"
        Me.bSortLast.OptionGroup = "sortby"
        Me.bSortLast.Text = "&Last Name"
        '
        'bSortAge
        '
        Me.bSortAge.Name = "bSortAge"
        Me.bSortAge.OptionGroup = "sortby"
        Me.bSortAge.Text = "&Age"
        '
        'LabelItem2
        '
        Me.LabelItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem2.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem2.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.PaddingBottom = 3
        Me.LabelItem2.PaddingLeft = 10
        Me.LabelItem2.PaddingTop = 3
        Me.LabelItem2.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem2.Text = "Sort Mode"
        '
        'bSortAZ
        '
        Me.bSortAZ.Checked = True
        Me.bSortAZ.Image = CType(resources.GetObject("bSortAZ.Image"), System.Drawing.Image)
        Me.bSortAZ.Name = "bSortAZ"
        Me.bSortAZ.OptionGroup = "sortmode"
        Me.bSortAZ.Text = "A&scending"
        '
        'bSortZA
        '
        Me.bSortZA.Image = CType(resources.GetObject("bSortZA.Image"), System.Drawing.Image)
        Me.bSortZA.Name = "bSortZA"
        Me.bSortZA.OptionGroup = "sortmode"
        Me.bSortZA.Text = "&Descending"
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.Panel.Controls.Add(Me.IP)
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(1, 26)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(232, 373)
        Me.Panel.TabIndex = 16
        '
        'IP
        '
        Me.IP.AutoScroll = True
        '
        '
        '
        Me.IP.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.IP.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderBottomWidth = 1
        Me.IP.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.IP.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderLeftWidth = 1
        Me.IP.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderRightWidth = 1
        Me.IP.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IP.BackgroundStyle.BorderTopWidth = 1
        Me.IP.BackgroundStyle.PaddingBottom = 1
        Me.IP.BackgroundStyle.PaddingLeft = 1
        Me.IP.BackgroundStyle.PaddingRight = 1
        Me.IP.BackgroundStyle.PaddingTop = 1
        Me.IP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IP.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IP.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.IP.Location = New System.Drawing.Point(0, 0)
        Me.IP.Name = "IP"
        Me.IP.Size = New System.Drawing.Size(232, 373)
        Me.IP.TabIndex = 0
        Me.IP.Text = "ItemPanel1"
        '
        'Bar
        '
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar.DockLine = 1
        Me.Bar.FadeEffect = True
        Me.Bar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, _
                    Me.ItemContainer2})
        Me.Bar.Location = New System.Drawing.Point(1, 1)
        Me.Bar.Name = "Bar"
        Me.Bar.RoundCorners = False
        Me.Bar.Size = New System.Drawing.Size(232, 25)
        Me.Bar.Stretch = True
        Me.Bar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar.TabIndex = 17
        Me.Bar.TabStop = False
        Me.Bar.Text = "Bar1"
        '
        'mProfile
        '
        Me.mProfile.Name = "mProfile"
        Me.mProfile.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.bPSelect, Me.bPEdit, Me.bSetDefault, Me.LabelItem4, Me.bPDelete, Me.bPMove, Me.bPAlerts, Me.LabelItem5, Me.icPictures, Me.bPPCustom, Me.bPPRemove})
        Me.mProfile.Text = "mProfile"
        Me.mProfile.Visible = False
        '
        'LabelItem3
        '
        Me.LabelItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem3.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem3.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.PaddingBottom = 2
        Me.LabelItem3.PaddingLeft = 10
        Me.LabelItem3.PaddingTop = 2
        Me.LabelItem3.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem3.Text = "Common Tasks"
        '
        'bPSelect
        '
        Me.bPSelect.Image = CType(resources.GetObject("bPSelect.Image"), System.Drawing.Image)
        Me.bPSelect.Name = "bPSelect"
        Me.STip.SetSuperTooltip(Me.bPSelect, New DevComponents.DotNetBar.SuperTooltipInfo("Select Profile", "", "Select this profile for display in the current view.", CType(resources.GetObject("bPSelect.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.bPSelect.Text = "&Select Profile"
        '
        'bPEdit
        '
        Me.bPEdit.Image = CType(resources.GetObject("bPEdit.Image"), System.Drawing.Image)
        Me.bPEdit.Name = "bPEdit"
        Me.STip.SetSuperTooltip(Me.bPEdit, New DevComponents.DotNetBar.SuperTooltipInfo("Edit Profile", "", "Edit this profile in a new window.", CType(resources.GetObject("bPEdit.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.bPEdit.Text = "&Edit Profile..."
        '
        'bSetDefault
        '
        Me.bSetDefault.Image = CType(resources.GetObject("bSetDefault.Image"), System.Drawing.Image)
        Me.bSetDefault.Name = "bSetDefault"
        Me.STip.SetSuperTooltip(Me.bSetDefault, New DevComponents.DotNetBar.SuperTooltipInfo("Set as Default", "", "Set this profile to be default profile. This means that this profile will be disp" & _
                        "layed in Welcome Screen, Your Status, in alerts, and in other places.", CType(resources.GetObject("bSetDefault.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.bSetDefault.Text = "Set as De&fault"
        '
        'LabelItem4
        '
        Me.LabelItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem4.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem4.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.PaddingBottom = 2
        Me.LabelItem4.PaddingLeft = 10
        Me.LabelItem4.PaddingTop = 2
        Me.LabelItem4.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem4.Text = "Management Tasks"
        '
        'bPDelete
        '
        Me.bPDelete.Image = CType(resources.GetObject("bPDelete.Image"), System.Drawing.Image)
        Me.bPDelete.Name = "bPDelete"
        Me.STip.SetSuperTooltip(Me.bPDelete, New DevComponents.DotNetBar.SuperTooltipInfo("Delete Profile", "", "Delete this profile. This operation cannot be undone.", CType(resources.GetObject("bPDelete.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.bPDelete.Text = "&Delete Profile"
        '
        'bPMove
        '
        Me.bPMove.Image = CType(resources.GetObject("bPMove.Image"), System.Drawing.Image)
        Me.bPMove.Name = "bPMove"
        Me.bPMove.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bPMoveNewFolder})
        Me.STip.SetSuperTooltip(Me.bPMove, New DevComponents.DotNetBar.SuperTooltipInfo("Move to Folder", "", "Select an existing folder to which you want to move this profile, or create a new " & _
                        "folder.", CType(resources.GetObject("bPMove.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.bPMove.Text = "&Move Profile"
        '
        'bPMoveNewFolder
        '
        Me.bPMoveNewFolder.BeginGroup = True
        Me.bPMoveNewFolder.Image = CType(resources.GetObject("bPMoveNewFolder.Image"), System.Drawing.Image)
        Me.bPMoveNewFolder.Name = "bPMoveNewFolder"
        Me.bPMoveNewFolder.Text = "&Create New Folder..."
        '
        'bPAlerts
        '
        Me.bPAlerts.Image = CType(resources.GetObject("bPAlerts.Image"), System.Drawing.Image)
        Me.bPAlerts.Name = "bPAlerts"
        Me.bPAlerts.Text = "Turn &on Alerts"
        '
        'LabelItem5
        '
        Me.LabelItem5.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem5.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem5.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.PaddingBottom = 2
        Me.LabelItem5.PaddingLeft = 10
        Me.LabelItem5.PaddingTop = 2
        Me.LabelItem5.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem5.Text = "Picture Tasks"
        '
        'icPictures
        '
        Me.icPictures.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.icPictures.MinimumSize = New System.Drawing.Size(0, 0)
        Me.icPictures.Name = "icPictures"
        '
        'bPPCustom
        '
        Me.bPPCustom.Image = CType(resources.GetObject("bPPCustom.Image"), System.Drawing.Image)
        Me.bPPCustom.Name = "bPPCustom"
        Me.STip.SetSuperTooltip(Me.bPPCustom, New DevComponents.DotNetBar.SuperTooltipInfo("Custom Picture", "", "Select your own picture for this profile.", CType(resources.GetObject("bPPCustom.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.bPPCustom.Text = "&Custom Picture..."
        '
        'bPPRemove
        '
        Me.bPPRemove.Image = CType(resources.GetObject("bPPRemove.Image"), System.Drawing.Image)
        Me.bPPRemove.Name = "bPPRemove"
        Me.STip.SetSuperTooltip(Me.bPPRemove, New DevComponents.DotNetBar.SuperTooltipInfo("Remove Picture", "", "Removes the picture attached to this profile.", CType(resources.GetObject("bPPRemove.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.bPPRemove.Text = "&Remove Picture"
        '
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        Me.STip.PositionBelowControl = False
        '
        'Bar1
        '
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mProfile})
        Me.Bar1.Location = New System.Drawing.Point(29, 53)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.SaveLayoutChanges = False
        Me.Bar1.Size = New System.Drawing.Size(160, 25)
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 18
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        Me.Bar1.Visible = False
        '
        'ProfileSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.Controls.Add(Me.SearchList)
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.Bar)
        Me.Controls.Add(Me.Bar1)
        Me.Name = "ProfileSelector"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(234, 400)
        CType(Me.SearchList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel.ResumeLayout(False)
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ilProfiles As System.Windows.Forms.ImageList
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bNewProfile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents SearchList As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents bNewDialog As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bNewWizard As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bNewImport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar As DevComponents.DotNetBar.Bar
    Friend WithEvents IP As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bGroupFolder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bGroupZodiac As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bSortFirst As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bSortLast As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bSortAge As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bSortAZ As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bSortZA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mProfile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bPSelect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bPEdit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bPDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bPMove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bPMoveNewFolder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bPAlerts As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents icPictures As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bPPCustom As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bPPRemove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bGroupGender As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents bSetDefault As DevComponents.DotNetBar.ButtonItem

End Class
