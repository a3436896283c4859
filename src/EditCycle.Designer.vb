<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditCycle
    Inherits Valmelor.ContainerForm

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
        Me.components = New System.ComponentModel.Container
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cCombType = New System.Windows.Forms.ComboBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.Color = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.bCancel = New DevComponents.DotNetBar.ButtonX
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.cCycleType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.tDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.tName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.pPeriod = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.pHours = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.pMinutes = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraNumericEditor1 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.pDays = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.pCombination = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.lCycles = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbAlerts = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        CType(Me.Color, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.cCycleType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pPeriod.SuspendLayout()
        CType(Me.pHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNumericEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pCombination.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 178)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Type:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(107, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Seconds:"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Minutes:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Hours:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Days:"
        '
        'cCombType
        '
        Me.cCombType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cCombType.FormattingEnabled = True
        Me.cCombType.Items.AddRange(New Object() {"Average"})
        Me.cCombType.Location = New System.Drawing.Point(194, 4)
        Me.cCombType.Name = "cCombType"
        Me.cCombType.Size = New System.Drawing.Size(150, 21)
        Me.cCombType.TabIndex = 3
        Me.cCombType.Visible = False
        '
        'IL
        '
        Me.IL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IL.ImageSize = New System.Drawing.Size(16, 16)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        '
        'Color
        '
        Me.Color.Color = System.Drawing.SystemColors.Control
        Me.Color.DefaultColor = System.Drawing.Color.Red
        Me.Color.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.Color.Location = New System.Drawing.Point(215, 175)
        Me.Color.Name = "Color"
        Me.Color.Size = New System.Drawing.Size(129, 21)
        Me.Color.TabIndex = 1
        Me.Color.Text = "Control"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(180, 178)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Color:"
        '
        'bCancel
        '
        Me.bCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancel.BackColor = System.Drawing.Color.Transparent
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(294, 429)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 11
        Me.bCancel.Text = "&Cancel"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(213, 429)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 12
        Me.bOK.Text = "&OK"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.cbAlerts)
        Me.GroupPanel1.Controls.Add(Me.cCycleType)
        Me.GroupPanel1.Controls.Add(Me.Color)
        Me.GroupPanel1.Controls.Add(Me.tDescription)
        Me.GroupPanel1.Controls.Add(Me.Label2)
        Me.GroupPanel1.Controls.Add(Me.Label10)
        Me.GroupPanel1.Controls.Add(Me.tName)
        Me.GroupPanel1.Controls.Add(Me.Label12)
        Me.GroupPanel1.Controls.Add(Me.Label15)
        Me.GroupPanel1.Location = New System.Drawing.Point(9, 9)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(360, 213)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel1.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 7
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.TabIndex = 13
        '
        'cCycleType
        '
        Me.cCycleType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cCycleType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem1.DataValue = 0
        ValueListItem1.DisplayText = "Period-Based"
        ValueListItem2.DataValue = 1
        ValueListItem2.DisplayText = "Cycles-Based"
        Me.cCycleType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.cCycleType.Location = New System.Drawing.Point(45, 175)
        Me.cCycleType.Name = "cCycleType"
        Me.cCycleType.Size = New System.Drawing.Size(129, 21)
        Me.cCycleType.TabIndex = 15
        '
        'tDescription
        '
        Me.tDescription.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tDescription.Location = New System.Drawing.Point(8, 55)
        Me.tDescription.Multiline = True
        Me.tDescription.Name = "tDescription"
        Me.tDescription.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.tDescription.Size = New System.Drawing.Size(337, 113)
        Me.tDescription.TabIndex = 14
        '
        'tName
        '
        Me.tName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tName.Location = New System.Drawing.Point(50, 7)
        Me.tName.Name = "tName"
        Me.tName.Size = New System.Drawing.Size(295, 21)
        Me.tName.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Name:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(111, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Description (Optional):"
        '
        'pPeriod
        '
        Me.pPeriod.BackColor = System.Drawing.Color.Transparent
        Me.pPeriod.CanvasColor = System.Drawing.SystemColors.Control
        Me.pPeriod.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pPeriod.Controls.Add(Me.Label7)
        Me.pPeriod.Controls.Add(Me.Label11)
        Me.pPeriod.Controls.Add(Me.Label6)
        Me.pPeriod.Controls.Add(Me.pHours)
        Me.pPeriod.Controls.Add(Me.Label5)
        Me.pPeriod.Controls.Add(Me.pMinutes)
        Me.pPeriod.Controls.Add(Me.Label4)
        Me.pPeriod.Controls.Add(Me.UltraNumericEditor1)
        Me.pPeriod.Controls.Add(Me.Label3)
        Me.pPeriod.Controls.Add(Me.pDays)
        Me.pPeriod.Location = New System.Drawing.Point(9, 228)
        Me.pPeriod.Name = "pPeriod"
        Me.pPeriod.Size = New System.Drawing.Size(360, 124)
        '
        '
        '
        Me.pPeriod.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pPeriod.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pPeriod.Style.BackColorGradientAngle = 90
        Me.pPeriod.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pPeriod.Style.BorderBottomWidth = 1
        Me.pPeriod.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pPeriod.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pPeriod.Style.BorderLeftWidth = 1
        Me.pPeriod.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pPeriod.Style.BorderRightWidth = 1
        Me.pPeriod.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pPeriod.Style.BorderTopWidth = 1
        Me.pPeriod.Style.CornerDiameter = 7
        Me.pPeriod.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.pPeriod.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.pPeriod.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pPeriod.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.pPeriod.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(171, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(173, 71)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Cycle period includes both active and passive phases. Here you can specify it wit" & _
            "h utmost precision by setting the exact number of days, hours, and minutes, it w" & _
            "ill last."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(145, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Please specify cycle's period:"
        '
        'pHours
        '
        Me.pHours.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.pHours.Location = New System.Drawing.Point(50, 55)
        Me.pHours.MaskInput = "nn"
        Me.pHours.MaxValue = 23
        Me.pHours.MinValue = 0
        Me.pHours.Name = "pHours"
        Me.pHours.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.pHours.Size = New System.Drawing.Size(57, 21)
        Me.pHours.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.pHours.TabIndex = 3
        '
        'pMinutes
        '
        Me.pMinutes.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.pMinutes.Location = New System.Drawing.Point(50, 82)
        Me.pMinutes.MaskInput = "nn"
        Me.pMinutes.MaxValue = 59
        Me.pMinutes.MinValue = 0
        Me.pMinutes.Name = "pMinutes"
        Me.pMinutes.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.pMinutes.Size = New System.Drawing.Size(57, 21)
        Me.pMinutes.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.pMinutes.TabIndex = 2
        '
        'UltraNumericEditor1
        '
        Me.UltraNumericEditor1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.UltraNumericEditor1.Location = New System.Drawing.Point(161, 57)
        Me.UltraNumericEditor1.MaskInput = "nn"
        Me.UltraNumericEditor1.MaxValue = 30
        Me.UltraNumericEditor1.MinValue = 0
        Me.UltraNumericEditor1.Name = "UltraNumericEditor1"
        Me.UltraNumericEditor1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UltraNumericEditor1.Size = New System.Drawing.Size(57, 21)
        Me.UltraNumericEditor1.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.UltraNumericEditor1.TabIndex = 1
        Me.UltraNumericEditor1.Visible = False
        '
        'pDays
        '
        Me.pDays.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.pDays.Location = New System.Drawing.Point(50, 28)
        Me.pDays.MaskInput = "nnn"
        Me.pDays.MaxValue = 365
        Me.pDays.MinValue = 0
        Me.pDays.Name = "pDays"
        Me.pDays.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.pDays.Size = New System.Drawing.Size(57, 21)
        Me.pDays.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.pDays.TabIndex = 0
        Me.pDays.Value = 30
        '
        'pCombination
        '
        Me.pCombination.BackColor = System.Drawing.Color.Transparent
        Me.pCombination.CanvasColor = System.Drawing.SystemColors.Control
        Me.pCombination.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pCombination.Controls.Add(Me.cCombType)
        Me.pCombination.Controls.Add(Me.lCycles)
        Me.pCombination.Controls.Add(Me.Label1)
        Me.pCombination.Location = New System.Drawing.Point(9, 299)
        Me.pCombination.Name = "pCombination"
        Me.pCombination.Size = New System.Drawing.Size(360, 124)
        '
        '
        '
        Me.pCombination.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pCombination.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pCombination.Style.BackColorGradientAngle = 90
        Me.pCombination.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pCombination.Style.BorderBottomWidth = 1
        Me.pCombination.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pCombination.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pCombination.Style.BorderLeftWidth = 1
        Me.pCombination.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pCombination.Style.BorderRightWidth = 1
        Me.pCombination.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.pCombination.Style.BorderTopWidth = 1
        Me.pCombination.Style.CornerDiameter = 7
        Me.pCombination.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.pCombination.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.pCombination.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pCombination.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.pCombination.TabIndex = 15
        '
        'lCycles
        '
        Me.lCycles.CheckBoxes = True
        Me.lCycles.Location = New System.Drawing.Point(8, 31)
        Me.lCycles.Name = "lCycles"
        Me.lCycles.Size = New System.Drawing.Size(336, 75)
        Me.lCycles.TabIndex = 4
        Me.lCycles.UseCompatibleStateImageBehavior = False
        Me.lCycles.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(285, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Please check basic cycles on which this cycle will depend:"
        '
        'cbAlerts
        '
        Me.cbAlerts.Checked = True
        Me.cbAlerts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAlerts.Location = New System.Drawing.Point(201, 32)
        Me.cbAlerts.Name = "cbAlerts"
        Me.cbAlerts.Size = New System.Drawing.Size(143, 22)
        Me.cbAlerts.TabIndex = 18
        Me.cbAlerts.Text = "Show alerts for this item"
        '
        'EditCycle
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(377, 461)
        Me.Controls.Add(Me.pPeriod)
        Me.Controls.Add(Me.pCombination)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditCycle"
        Me.Text = "Edit Cycle"
        CType(Me.Color, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        CType(Me.cCycleType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pPeriod.ResumeLayout(False)
        Me.pPeriod.PerformLayout()
        CType(Me.pHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraNumericEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pCombination.ResumeLayout(False)
        Me.pCombination.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cCombType As System.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents Color As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents bCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cCycleType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents pPeriod As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents pHours As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents pMinutes As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraNumericEditor1 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents pDays As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pCombination As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lCycles As System.Windows.Forms.ListView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbAlerts As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
