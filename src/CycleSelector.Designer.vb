<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CycleSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CycleSelector))
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel = New System.Windows.Forms.Panel
        Me.list = New System.Windows.Forms.ListView
        Me.ItemContainerH1 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.bPrimary = New DevComponents.DotNetBar.ButtonItem
        Me.bSecondary = New DevComponents.DotNetBar.ButtonItem
        Me.bIChing = New DevComponents.DotNetBar.ButtonItem
        Me.bCustom = New DevComponents.DotNetBar.ButtonItem
        Me.bCombinatory = New DevComponents.DotNetBar.ButtonItem
        Me.bAllCycles = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainerH2 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.bColor = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer6 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem14 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem15 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem16 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer7 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem17 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem18 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem19 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem20 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem21 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem22 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem23 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem24 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer8 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem25 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem26 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem27 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem28 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem29 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem30 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem31 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem32 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer9 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem33 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem34 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem35 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem36 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem37 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem38 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem39 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem40 = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.bMoreColors = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer
        Me.bNew = New DevComponents.DotNetBar.ButtonItem
        Me.bModify = New DevComponents.DotNetBar.ButtonItem
        Me.bDelete = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer10 = New DevComponents.DotNetBar.ItemContainer
        Me.bAlerterToggle = New DevComponents.DotNetBar.ButtonItem
        Me.STip = New DevComponents.DotNetBar.SuperTooltip
        Me.CD = New System.Windows.Forms.ColorDialog
        Me.Bar = New DevComponents.DotNetBar.Bar
        Me.Panel.SuspendLayout()
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "primary.png")
        Me.IL.Images.SetKeyName(1, "secondary.png")
        Me.IL.Images.SetKeyName(2, "iching.png")
        Me.IL.Images.SetKeyName(3, "custom.png")
        Me.IL.Images.SetKeyName(4, "customcycles.png")
        Me.IL.Images.SetKeyName(5, "allcycles.png")
        Me.IL.Images.SetKeyName(6, "cyclecolors2.png")
        Me.IL.Images.SetKeyName(7, "cycleadd2.png")
        Me.IL.Images.SetKeyName(8, "properties.png")
        Me.IL.Images.SetKeyName(9, "delete.png")
        '
        'Panel
        '
        Me.Panel.Controls.Add(Me.list)
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(1, 52)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(184, 347)
        Me.Panel.TabIndex = 17
        '
        'list
        '
        Me.list.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.list.CheckBoxes = True
        Me.list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list.FullRowSelect = True
        Me.list.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.list.HideSelection = False
        Me.list.LabelEdit = True
        Me.list.Location = New System.Drawing.Point(0, 0)
        Me.list.MultiSelect = False
        Me.list.Name = "list"
        Me.list.Size = New System.Drawing.Size(184, 347)
        Me.list.TabIndex = 4
        Me.list.UseCompatibleStateImageBehavior = False
        Me.list.View = System.Windows.Forms.View.Details
        '
        'ItemContainerH1
        '
        Me.ItemContainerH1.BeginGroup = True
        Me.ItemContainerH1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainerH1.Name = "ItemContainerH1"
        Me.ItemContainerH1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bPrimary, Me.bSecondary, Me.bIChing, Me.bCustom, Me.bCombinatory, Me.bAllCycles})
        Me.STip.SetSuperTooltip(Me.ItemContainer1, New DevComponents.DotNetBar.SuperTooltipInfo("Primary Cycles", "", "Toggle Primary Cycles, so that they are used in calculations.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        '
        'bPrimary
        '
        Me.bPrimary.Checked = True
        Me.bPrimary.Image = CType(resources.GetObject("bPrimary.Image"), System.Drawing.Image)
        Me.bPrimary.Name = "bPrimary"
        Me.STip.SetSuperTooltip(Me.bPrimary, New DevComponents.DotNetBar.SuperTooltipInfo("Primary Cycles", "", "Toggle Primary Cycles: Physical, Emotional, Intellectual, and Intuitive. These " & _
                        "cycles will be used in calculations.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bPrimary.Text = "Primary"
        '
        'bSecondary
        '
        Me.bSecondary.Image = CType(resources.GetObject("bSecondary.Image"), System.Drawing.Image)
        Me.bSecondary.Name = "bSecondary"
        Me.STip.SetSuperTooltip(Me.bSecondary, New DevComponents.DotNetBar.SuperTooltipInfo("Secondary Cycles", "", "Toggle Secondary Cycles: Passion, Mastery, Wisdom. These cycles will be used in " & _
                        "calculations.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bSecondary.Text = "Secondary"
        '
        'bIChing
        '
        Me.bIChing.Image = CType(resources.GetObject("bIChing.Image"), System.Drawing.Image)
        Me.bIChing.Name = "bIChing"
        Me.STip.SetSuperTooltip(Me.bIChing, New DevComponents.DotNetBar.SuperTooltipInfo("I-Ching Cycles", "", "Toggle I-Ching Cycles: Compassion, Aesthetic, Awareness, Spiritual. These cycles " & _
                        "will be used in calculations.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bIChing.Text = "I-Ching"
        '
        'bCustom
        '
        Me.bCustom.Image = CType(resources.GetObject("bCustom.Image"), System.Drawing.Image)
        Me.bCustom.Name = "bCustom"
        Me.STip.SetSuperTooltip(Me.bCustom, New DevComponents.DotNetBar.SuperTooltipInfo("Custom Cycles", "", "Toggle Custom Cycles, so that they will be used in calculations.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.bCustom.Text = "User Defined"
        Me.bCustom.Visible = False
        '
        'bCombinatory
        '
        Me.bCombinatory.Image = CType(resources.GetObject("bCombinatory.Image"), System.Drawing.Image)
        Me.bCombinatory.Name = "bCombinatory"
        Me.STip.SetSuperTooltip(Me.bCombinatory, New DevComponents.DotNetBar.SuperTooltipInfo("Intuitive Patterns", "", "Toggle Intuitive Patterns cycles: Perception, Psychic, Success. These cycles wil" & _
                        "l be used in calculations.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office))
        Me.bCombinatory.Text = "Combinatory"
        '
        'bAllCycles
        '
        Me.bAllCycles.Image = CType(resources.GetObject("bAllCycles.Image"), System.Drawing.Image)
        Me.bAllCycles.Name = "bAllCycles"
        Me.STip.SetSuperTooltip(Me.bAllCycles, New DevComponents.DotNetBar.SuperTooltipInfo("All Cycles", "", "Toggle All Cycles, so that all cycles are used in calculations.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.bAllCycles.Text = "All Cycles"
        Me.bAllCycles.Visible = False
        '
        'ItemContainerH2
        '
        Me.ItemContainerH2.BeginGroup = True
        Me.ItemContainerH2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainerH2.Name = "ItemContainerH2"
        Me.ItemContainerH2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer4, Me.LabelItem3, Me.ItemContainer10})
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BeginGroup = True
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bColor})
        '
        'bColor
        '
        Me.bColor.AutoExpandOnClick = True
        Me.bColor.Image = CType(resources.GetObject("bColor.Image"), System.Drawing.Image)
        Me.bColor.Name = "bColor"
        Me.bColor.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ItemContainer3, Me.LabelItem2, Me.bMoreColors})
        Me.STip.SetSuperTooltip(Me.bColor, New DevComponents.DotNetBar.SuperTooltipInfo("Set Color", "", "Set the color that will be used to show cycle in Graph and Chart views.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bColor.Text = "Color Selector"
        '
        'LabelItem1
        '
        Me.LabelItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.LabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.PaddingBottom = 3
        Me.LabelItem1.PaddingTop = 3
        Me.LabelItem1.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelItem1.Text = "Standard Colors"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer5, Me.ItemContainer6, Me.ItemContainer7, Me.ItemContainer8, Me.ItemContainer9})
        '
        'ItemContainer5
        '
        Me.ItemContainer5.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1, Me.ButtonItem2, Me.ButtonItem3, Me.ButtonItem4, Me.ButtonItem5, Me.ButtonItem6, Me.ButtonItem7, Me.ButtonItem8})
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.OptionGroup = "1"
        Me.ButtonItem1.Text = "ButtonItem1"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.OptionGroup = "1"
        Me.ButtonItem2.Text = "ButtonItem2"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.OptionGroup = "1"
        Me.ButtonItem3.Text = "ButtonItem3"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.OptionGroup = "1"
        Me.ButtonItem4.Text = "ButtonItem4"
        '
        'ButtonItem5
        '
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.OptionGroup = "1"
        Me.ButtonItem5.Text = "ButtonItem5"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.OptionGroup = "1"
        Me.ButtonItem6.Text = "ButtonItem6"
        '
        'ButtonItem7
        '
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.OptionGroup = "1"
        Me.ButtonItem7.Text = "ButtonItem7"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.OptionGroup = "1"
        Me.ButtonItem8.Text = "ButtonItem8"
        '
        'ItemContainer6
        '
        Me.ItemContainer6.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer6.Name = "ItemContainer6"
        Me.ItemContainer6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem9, Me.ButtonItem10, Me.ButtonItem11, Me.ButtonItem12, Me.ButtonItem13, Me.ButtonItem14, Me.ButtonItem15, Me.ButtonItem16})
        '
        'ButtonItem9
        '
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.OptionGroup = "1"
        Me.ButtonItem9.Text = "ButtonItem9"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.OptionGroup = "1"
        Me.ButtonItem10.Text = "ButtonItem10"
        '
        'ButtonItem11
        '
        Me.ButtonItem11.Name = "ButtonItem11"
        Me.ButtonItem11.OptionGroup = "1"
        Me.ButtonItem11.Text = "ButtonItem11"
        '
        'ButtonItem12
        '
        Me.ButtonItem12.Name = "ButtonItem12"
        Me.ButtonItem12.OptionGroup = "1"
        Me.ButtonItem12.Text = "ButtonItem12"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.OptionGroup = "1"
        Me.ButtonItem13.Text = "ButtonItem13"
        '
        'ButtonItem14
        '
        Me.ButtonItem14.Name = "ButtonItem14"
        Me.ButtonItem14.OptionGroup = "1"
        Me.ButtonItem14.Text = "ButtonItem14"
        '
        'ButtonItem15
        '
        Me.ButtonItem15.Name = "ButtonItem15"
        Me.ButtonItem15.OptionGroup = "1"
        Me.ButtonItem15.Text = "ButtonItem15"
        '
        'ButtonItem16
        '
        Me.ButtonItem16.Name = "ButtonItem16"
        Me.ButtonItem16.OptionGroup = "1"
        Me.ButtonItem16.Text = "ButtonItem16"
        '
        'ItemContainer7
        '
        Me.ItemContainer7.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer7.Name = "ItemContainer7"
        Me.ItemContainer7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem17, Me.ButtonItem18, Me.ButtonItem19, Me.ButtonItem20, Me.ButtonItem21, Me.ButtonItem22, Me.ButtonItem23, Me.ButtonItem24})
        '
        'ButtonItem17
        '
        Me.ButtonItem17.Name = "ButtonItem17"
        Me.ButtonItem17.OptionGroup = "1"
        Me.ButtonItem17.Text = "ButtonItem17"
        '
        'ButtonItem18
        '
        Me.ButtonItem18.Name = "ButtonItem18"
        Me.ButtonItem18.OptionGroup = "1"
        Me.ButtonItem18.Text = "ButtonItem18"
        '
        'ButtonItem19
        '
        Me.ButtonItem19.Name = "ButtonItem19"
        Me.ButtonItem19.OptionGroup = "1"
        Me.ButtonItem19.Text = "ButtonItem19"
        '
        'ButtonItem20
        '
        Me.ButtonItem20.Name = "ButtonItem20"
        Me.ButtonItem20.OptionGroup = "1"
        Me.ButtonItem20.Text = "ButtonItem20"
        '
        'ButtonItem21
        '
        Me.ButtonItem21.Name = "ButtonItem21"
        Me.ButtonItem21.OptionGroup = "1"
        Me.ButtonItem21.Text = "ButtonItem21"
        '
        'ButtonItem22
        '
        Me.ButtonItem22.Name = "ButtonItem22"
        Me.ButtonItem22.OptionGroup = "1"
        Me.ButtonItem22.Text = "ButtonItem22"
        '
        'ButtonItem23
        '
        Me.ButtonItem23.Name = "ButtonItem23"
        Me.ButtonItem23.OptionGroup = "1"
        Me.ButtonItem23.Text = "ButtonItem23"
        '
        'ButtonItem24
        '
        Me.ButtonItem24.Name = "ButtonItem24"
        Me.ButtonItem24.OptionGroup = "1"
        Me.ButtonItem24.Text = "ButtonItem24"
        '
        'ItemContainer8
        '
        Me.ItemContainer8.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer8.Name = "ItemContainer8"
        Me.ItemContainer8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem25, Me.ButtonItem26, Me.ButtonItem27, Me.ButtonItem28, Me.ButtonItem29, Me.ButtonItem30, Me.ButtonItem31, Me.ButtonItem32})
        '
        'ButtonItem25
        '
        Me.ButtonItem25.Name = "ButtonItem25"
        Me.ButtonItem25.OptionGroup = "1"
        Me.ButtonItem25.Text = "ButtonItem25"
        '
        'ButtonItem26
        '
        Me.ButtonItem26.Name = "ButtonItem26"
        Me.ButtonItem26.OptionGroup = "1"
        Me.ButtonItem26.Text = "ButtonItem26"
        '
        'ButtonItem27
        '
        Me.ButtonItem27.Name = "ButtonItem27"
        Me.ButtonItem27.OptionGroup = "1"
        Me.ButtonItem27.Text = "ButtonItem27"
        '
        'ButtonItem28
        '
        Me.ButtonItem28.Name = "ButtonItem28"
        Me.ButtonItem28.OptionGroup = "1"
        Me.ButtonItem28.Text = "ButtonItem28"
        '
        'ButtonItem29
        '
        Me.ButtonItem29.Name = "ButtonItem29"
        Me.ButtonItem29.OptionGroup = "1"
        Me.ButtonItem29.Text = "ButtonItem29"
        '
        'ButtonItem30
        '
        Me.ButtonItem30.Name = "ButtonItem30"
        Me.ButtonItem30.OptionGroup = "1"
        Me.ButtonItem30.Text = "ButtonItem30"
        '
        'ButtonItem31
        '
        Me.ButtonItem31.Name = "ButtonItem31"
        Me.ButtonItem31.OptionGroup = "1"
        Me.ButtonItem31.Text = "ButtonItem31"
        '
        'ButtonItem32
        '
        Me.ButtonItem32.Name = "ButtonItem32"
        Me.ButtonItem32.OptionGroup = "1"
        Me.ButtonItem32.Text = "ButtonItem32"
        '
        'ItemContainer9
        '
        Me.ItemContainer9.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer9.Name = "ItemContainer9"
        Me.ItemContainer9.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem33, Me.ButtonItem34, Me.ButtonItem35, Me.ButtonItem36, Me.ButtonItem37, Me.ButtonItem38, Me.ButtonItem39, Me.ButtonItem40})
        '
        'ButtonItem33
        '
        Me.ButtonItem33.Name = "ButtonItem33"
        Me.ButtonItem33.OptionGroup = "1"
        Me.ButtonItem33.Text = "ButtonItem33"
        '
        'ButtonItem34
        '
        Me.ButtonItem34.Name = "ButtonItem34"
        Me.ButtonItem34.OptionGroup = "1"
        Me.ButtonItem34.Text = "ButtonItem34"
        '
        'ButtonItem35
        '
        Me.ButtonItem35.Name = "ButtonItem35"
        Me.ButtonItem35.OptionGroup = "1"
        Me.ButtonItem35.Text = "ButtonItem35"
        '
        'ButtonItem36
        '
        Me.ButtonItem36.Name = "ButtonItem36"
        Me.ButtonItem36.OptionGroup = "1"
        Me.ButtonItem36.Text = "ButtonItem36"
        '
        'ButtonItem37
        '
        Me.ButtonItem37.Name = "ButtonItem37"
        Me.ButtonItem37.OptionGroup = "1"
        Me.ButtonItem37.Text = "ButtonItem37"
        '
        'ButtonItem38
        '
        Me.ButtonItem38.Name = "ButtonItem38"
        Me.ButtonItem38.OptionGroup = "1"
        Me.ButtonItem38.Text = "ButtonItem38"
        '
        'ButtonItem39
        '
        Me.ButtonItem39.Name = "ButtonItem39"
        Me.ButtonItem39.OptionGroup = "1"
        Me.ButtonItem39.Text = "ButtonItem39"
        '
        'ButtonItem40
        '
        Me.ButtonItem40.Name = "ButtonItem40"
        Me.ButtonItem40.OptionGroup = "1"
        Me.ButtonItem40.Text = "ButtonItem40"
        '
        'LabelItem2
        '
        Me.LabelItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.LabelItem2.BeginGroup = True
        Me.LabelItem2.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.PaddingBottom = 3
        Me.LabelItem2.PaddingTop = 3
        Me.LabelItem2.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelItem2.Text = "More Options"
        '
        'bMoreColors
        '
        Me.bMoreColors.Image = CType(resources.GetObject("bMoreColors.Image"), System.Drawing.Image)
        Me.bMoreColors.Name = "bMoreColors"
        Me.STip.SetSuperTooltip(Me.bMoreColors, New DevComponents.DotNetBar.SuperTooltipInfo("More Colors", "", "Click to select a color using color picker dialog that offers more options.", CType(resources.GetObject("bMoreColors.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bMoreColors.Text = "More Colors..."
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BeginGroup = True
        Me.ItemContainer4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNew, Me.bModify, Me.bDelete})
        '
        'bNew
        '
        Me.bNew.Image = CType(resources.GetObject("bNew.Image"), System.Drawing.Image)
        Me.bNew.Name = "bNew"
        Me.STip.SetSuperTooltip(Me.bNew, New DevComponents.DotNetBar.SuperTooltipInfo("New Cycle", "", "Create a new cycle and add it to the list, so it can be used in biorhythm calcula" & _
                        "tions.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bNew.Text = "New Cycle"
        '
        'bModify
        '
        Me.bModify.Image = CType(resources.GetObject("bModify.Image"), System.Drawing.Image)
        Me.bModify.Name = "bModify"
        Me.STip.SetSuperTooltip(Me.bModify, New DevComponents.DotNetBar.SuperTooltipInfo("Modify Cycle", "", "Change selected cycle's properties such as name, period, etc.", CType(resources.GetObject("bModify.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bModify.Text = "Modify"
        '
        'bDelete
        '
        Me.bDelete.Image = CType(resources.GetObject("bDelete.Image"), System.Drawing.Image)
        Me.bDelete.Name = "bDelete"
        Me.STip.SetSuperTooltip(Me.bDelete, New DevComponents.DotNetBar.SuperTooltipInfo("Delete Cycle", "", "Remove selected cycle from the list and delete it from the database, so it can no" & _
                        " longer be used.", CType(resources.GetObject("bDelete.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Office, True, False, New System.Drawing.Size(0, 0)))
        Me.bDelete.Text = "Delete"
        '
        'LabelItem3
        '
        Me.LabelItem3.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.LabelItem3.Visible = False
        Me.LabelItem3.Width = 61
        '
        'ItemContainer10
        '
        Me.ItemContainer10.BeginGroup = True
        Me.ItemContainer10.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer10.Name = "ItemContainer10"
        Me.ItemContainer10.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bAlerterToggle})
        '
        'bAlerterToggle
        '
        Me.bAlerterToggle.Image = CType(resources.GetObject("bAlerterToggle.Image"), System.Drawing.Image)
        Me.bAlerterToggle.Name = "bAlerterToggle"
        Me.STip.SetSuperTooltip(Me.bAlerterToggle, New DevComponents.DotNetBar.SuperTooltipInfo("Toggle Alerts", "", "Toggle alerts for the selected cycle. If the Alerter feature is turned off, you " & _
                        "will not see alerts.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office))
        Me.bAlerterToggle.Text = "ButtonItem41"
        '
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        Me.STip.PositionBelowControl = False
        '
        'Bar
        '
        Me.Bar.AccessibleDescription = "Bar1 (Bar)"
        Me.Bar.AccessibleName = "Bar1"
        Me.Bar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar.DockOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Bar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainerH1, Me.ItemContainerH2})
        Me.Bar.Location = New System.Drawing.Point(1, 1)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(158, 51)
        Me.Bar.Stretch = True
        Me.Bar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar.TabIndex = 19
        Me.Bar.TabStop = False
        Me.Bar.Text = "Bar1"
        '
        'CycleSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.Bar)
        Me.Name = "CycleSelector"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(186, 400)
        Me.Panel.ResumeLayout(False)
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents list As System.Windows.Forms.ListView
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bPrimary As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bSecondary As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bIChing As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bCustom As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bCombinatory As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bAllCycles As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bColor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer6 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer7 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer8 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer9 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bNew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bModify As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem20 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem22 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem23 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem24 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem25 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem26 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem27 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem28 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem29 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem30 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem31 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem32 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem33 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem34 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem35 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem36 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem37 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem38 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem39 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem40 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bMoreColors As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents CD As System.Windows.Forms.ColorDialog
    Friend WithEvents ItemContainerH1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainerH2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Bar As DevComponents.DotNetBar.Bar
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer10 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bAlerterToggle As DevComponents.DotNetBar.ButtonItem
End Class
