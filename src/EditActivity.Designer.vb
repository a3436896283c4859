<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditActivity
    Inherits Valmelor.ContainerForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.bCancel = New DevComponents.DotNetBar.ButtonX
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.cbAlerts = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.tDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.tName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cFolders = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.u6 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.l6 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.c6 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cb6 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.u5 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.l5 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.c5 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cb5 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.u4 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.l4 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.c4 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cb4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.u3 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.l3 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.c3 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cb3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.u2 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.l2 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.c2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cb2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.u1 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.l1 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.c1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cb1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupPanel1.SuspendLayout()
        CType(Me.tDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cFolders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.u6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.l6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.u5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.l5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.u4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.l4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.u3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.l3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.u2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.l2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.u1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.l1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bCancel
        '
        Me.bCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancel.BackColor = System.Drawing.Color.Transparent
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(266, 440)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 13
        Me.bCancel.Text = "&Cancel"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(185, 440)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 14
        Me.bOK.Text = "&OK"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.cbAlerts)
        Me.GroupPanel1.Controls.Add(Me.tDescription)
        Me.GroupPanel1.Controls.Add(Me.tName)
        Me.GroupPanel1.Controls.Add(Me.cFolders)
        Me.GroupPanel1.Controls.Add(Me.Label6)
        Me.GroupPanel1.Controls.Add(Me.Label1)
        Me.GroupPanel1.Controls.Add(Me.Label5)
        Me.GroupPanel1.Location = New System.Drawing.Point(9, 9)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(332, 208)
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
        Me.GroupPanel1.TabIndex = 15
        '
        'cbAlerts
        '
        Me.cbAlerts.Checked = True
        Me.cbAlerts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAlerts.Location = New System.Drawing.Point(172, 28)
        Me.cbAlerts.Name = "cbAlerts"
        Me.cbAlerts.Size = New System.Drawing.Size(143, 22)
        Me.cbAlerts.TabIndex = 19
        Me.cbAlerts.Text = "Show alerts for this item"
        '
        'tDescription
        '
        Me.tDescription.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tDescription.Location = New System.Drawing.Point(8, 52)
        Me.tDescription.Multiline = True
        Me.tDescription.Name = "tDescription"
        Me.tDescription.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.tDescription.Size = New System.Drawing.Size(307, 113)
        Me.tDescription.TabIndex = 14
        '
        'tName
        '
        Me.tName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tName.Location = New System.Drawing.Point(49, 3)
        Me.tName.Name = "tName"
        Me.tName.Size = New System.Drawing.Size(266, 21)
        Me.tName.TabIndex = 12
        '
        'cFolders
        '
        Me.cFolders.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cFolders.Location = New System.Drawing.Point(50, 171)
        Me.cFolders.Name = "cFolders"
        Me.cFolders.Size = New System.Drawing.Size(265, 21)
        Me.cFolders.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Folder:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Description (Optional):"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.u6)
        Me.GroupPanel2.Controls.Add(Me.l6)
        Me.GroupPanel2.Controls.Add(Me.c6)
        Me.GroupPanel2.Controls.Add(Me.cb6)
        Me.GroupPanel2.Controls.Add(Me.u5)
        Me.GroupPanel2.Controls.Add(Me.l5)
        Me.GroupPanel2.Controls.Add(Me.c5)
        Me.GroupPanel2.Controls.Add(Me.cb5)
        Me.GroupPanel2.Controls.Add(Me.u4)
        Me.GroupPanel2.Controls.Add(Me.l4)
        Me.GroupPanel2.Controls.Add(Me.c4)
        Me.GroupPanel2.Controls.Add(Me.cb4)
        Me.GroupPanel2.Controls.Add(Me.u3)
        Me.GroupPanel2.Controls.Add(Me.l3)
        Me.GroupPanel2.Controls.Add(Me.c3)
        Me.GroupPanel2.Controls.Add(Me.cb3)
        Me.GroupPanel2.Controls.Add(Me.u2)
        Me.GroupPanel2.Controls.Add(Me.l2)
        Me.GroupPanel2.Controls.Add(Me.c2)
        Me.GroupPanel2.Controls.Add(Me.cb2)
        Me.GroupPanel2.Controls.Add(Me.u1)
        Me.GroupPanel2.Controls.Add(Me.l1)
        Me.GroupPanel2.Controls.Add(Me.c1)
        Me.GroupPanel2.Controls.Add(Me.cb1)
        Me.GroupPanel2.Controls.Add(Me.Label3)
        Me.GroupPanel2.Location = New System.Drawing.Point(9, 224)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(332, 208)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 7
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.TabIndex = 16
        '
        'u6
        '
        Me.u6.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.u6.Enabled = False
        Me.u6.Location = New System.Drawing.Point(263, 173)
        Me.u6.MaskInput = "nnn%"
        Me.u6.MaxValue = 100
        Me.u6.MinValue = -99
        Me.u6.Name = "u6"
        Me.u6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.u6.Size = New System.Drawing.Size(52, 21)
        Me.u6.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.u6.TabIndex = 36
        Me.u6.Value = 50
        '
        'l6
        '
        Me.l6.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.l6.Enabled = False
        Me.l6.Location = New System.Drawing.Point(205, 173)
        Me.l6.MaskInput = "nnn%"
        Me.l6.MaxValue = 99
        Me.l6.MinValue = -100
        Me.l6.Name = "l6"
        Me.l6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.l6.Size = New System.Drawing.Size(52, 21)
        Me.l6.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.l6.TabIndex = 35
        Me.l6.Value = -50
        '
        'c6
        '
        Me.c6.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.c6.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.c6.Enabled = False
        Me.c6.Location = New System.Drawing.Point(73, 173)
        Me.c6.Name = "c6"
        Me.c6.Size = New System.Drawing.Size(126, 21)
        Me.c6.TabIndex = 34
        '
        'cb6
        '
        Me.cb6.Location = New System.Drawing.Point(8, 176)
        Me.cb6.Name = "cb6"
        Me.cb6.Size = New System.Drawing.Size(67, 15)
        Me.cb6.TabIndex = 33
        Me.cb6.Text = "Cycle 6:"
        '
        'u5
        '
        Me.u5.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.u5.Enabled = False
        Me.u5.Location = New System.Drawing.Point(263, 146)
        Me.u5.MaskInput = "nnn%"
        Me.u5.MaxValue = 100
        Me.u5.MinValue = -99
        Me.u5.Name = "u5"
        Me.u5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.u5.Size = New System.Drawing.Size(52, 21)
        Me.u5.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.u5.TabIndex = 32
        Me.u5.Value = 50
        '
        'l5
        '
        Me.l5.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.l5.Enabled = False
        Me.l5.Location = New System.Drawing.Point(205, 146)
        Me.l5.MaskInput = "nnn%"
        Me.l5.MaxValue = 99
        Me.l5.MinValue = -100
        Me.l5.Name = "l5"
        Me.l5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.l5.Size = New System.Drawing.Size(52, 21)
        Me.l5.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.l5.TabIndex = 31
        Me.l5.Value = -50
        '
        'c5
        '
        Me.c5.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.c5.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.c5.Enabled = False
        Me.c5.Location = New System.Drawing.Point(73, 146)
        Me.c5.Name = "c5"
        Me.c5.Size = New System.Drawing.Size(126, 21)
        Me.c5.TabIndex = 30
        '
        'cb5
        '
        Me.cb5.Location = New System.Drawing.Point(8, 149)
        Me.cb5.Name = "cb5"
        Me.cb5.Size = New System.Drawing.Size(67, 15)
        Me.cb5.TabIndex = 29
        Me.cb5.Text = "Cycle 5:"
        '
        'u4
        '
        Me.u4.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.u4.Enabled = False
        Me.u4.Location = New System.Drawing.Point(263, 119)
        Me.u4.MaskInput = "nnn%"
        Me.u4.MaxValue = 100
        Me.u4.MinValue = -99
        Me.u4.Name = "u4"
        Me.u4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.u4.Size = New System.Drawing.Size(52, 21)
        Me.u4.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.u4.TabIndex = 28
        Me.u4.Value = 50
        '
        'l4
        '
        Me.l4.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.l4.Enabled = False
        Me.l4.Location = New System.Drawing.Point(205, 119)
        Me.l4.MaskInput = "nnn%"
        Me.l4.MaxValue = 99
        Me.l4.MinValue = -100
        Me.l4.Name = "l4"
        Me.l4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.l4.Size = New System.Drawing.Size(52, 21)
        Me.l4.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.l4.TabIndex = 27
        Me.l4.Value = -50
        '
        'c4
        '
        Me.c4.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.c4.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.c4.Enabled = False
        Me.c4.Location = New System.Drawing.Point(73, 119)
        Me.c4.Name = "c4"
        Me.c4.Size = New System.Drawing.Size(126, 21)
        Me.c4.TabIndex = 26
        '
        'cb4
        '
        Me.cb4.Location = New System.Drawing.Point(8, 122)
        Me.cb4.Name = "cb4"
        Me.cb4.Size = New System.Drawing.Size(67, 15)
        Me.cb4.TabIndex = 25
        Me.cb4.Text = "Cycle 4:"
        '
        'u3
        '
        Me.u3.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.u3.Enabled = False
        Me.u3.Location = New System.Drawing.Point(263, 92)
        Me.u3.MaskInput = "nnn%"
        Me.u3.MaxValue = 100
        Me.u3.MinValue = -99
        Me.u3.Name = "u3"
        Me.u3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.u3.Size = New System.Drawing.Size(52, 21)
        Me.u3.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.u3.TabIndex = 24
        Me.u3.Value = 50
        '
        'l3
        '
        Me.l3.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.l3.Enabled = False
        Me.l3.Location = New System.Drawing.Point(205, 92)
        Me.l3.MaskInput = "nnn%"
        Me.l3.MaxValue = 99
        Me.l3.MinValue = -100
        Me.l3.Name = "l3"
        Me.l3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.l3.Size = New System.Drawing.Size(52, 21)
        Me.l3.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.l3.TabIndex = 23
        Me.l3.Value = -50
        '
        'c3
        '
        Me.c3.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.c3.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.c3.Enabled = False
        Me.c3.Location = New System.Drawing.Point(73, 92)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(126, 21)
        Me.c3.TabIndex = 22
        '
        'cb3
        '
        Me.cb3.Location = New System.Drawing.Point(8, 95)
        Me.cb3.Name = "cb3"
        Me.cb3.Size = New System.Drawing.Size(67, 15)
        Me.cb3.TabIndex = 21
        Me.cb3.Text = "Cycle 3:"
        '
        'u2
        '
        Me.u2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.u2.Enabled = False
        Me.u2.Location = New System.Drawing.Point(263, 65)
        Me.u2.MaskInput = "nnn%"
        Me.u2.MaxValue = 100
        Me.u2.MinValue = -99
        Me.u2.Name = "u2"
        Me.u2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.u2.Size = New System.Drawing.Size(52, 21)
        Me.u2.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.u2.TabIndex = 20
        Me.u2.Value = 50
        '
        'l2
        '
        Me.l2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.l2.Enabled = False
        Me.l2.Location = New System.Drawing.Point(205, 65)
        Me.l2.MaskInput = "nnn%"
        Me.l2.MaxValue = 99
        Me.l2.MinValue = -100
        Me.l2.Name = "l2"
        Me.l2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.l2.Size = New System.Drawing.Size(52, 21)
        Me.l2.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.l2.TabIndex = 19
        Me.l2.Value = -50
        '
        'c2
        '
        Me.c2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.c2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.c2.Enabled = False
        Me.c2.Location = New System.Drawing.Point(73, 65)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(126, 21)
        Me.c2.TabIndex = 18
        '
        'cb2
        '
        Me.cb2.Location = New System.Drawing.Point(8, 68)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(67, 15)
        Me.cb2.TabIndex = 17
        Me.cb2.Text = "Cycle 2:"
        '
        'u1
        '
        Me.u1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.u1.Enabled = False
        Me.u1.Location = New System.Drawing.Point(263, 38)
        Me.u1.MaskInput = "nnn%"
        Me.u1.MaxValue = 100
        Me.u1.MinValue = -99
        Me.u1.Name = "u1"
        Me.u1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.u1.Size = New System.Drawing.Size(52, 21)
        Me.u1.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.u1.TabIndex = 16
        Me.u1.Value = 50
        '
        'l1
        '
        Me.l1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.l1.Enabled = False
        Me.l1.Location = New System.Drawing.Point(205, 38)
        Me.l1.MaskInput = "nnn%"
        Me.l1.MaxValue = 99
        Me.l1.MinValue = -100
        Me.l1.Name = "l1"
        Me.l1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.l1.Size = New System.Drawing.Size(52, 21)
        Me.l1.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.l1.TabIndex = 15
        Me.l1.Value = -50
        '
        'c1
        '
        Me.c1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.c1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.c1.Enabled = False
        Me.c1.Location = New System.Drawing.Point(73, 38)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(126, 21)
        Me.c1.TabIndex = 14
        '
        'cb1
        '
        Me.cb1.Location = New System.Drawing.Point(8, 41)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(67, 15)
        Me.cb1.TabIndex = 13
        Me.cb1.Text = "Cycle 1:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(310, 26)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Please select the cycles and their values (minimum and maximum) that will determi" & _
            "ne when this activity will occur:"
        '
        'EditActivity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 475)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Name = "EditActivity"
        Me.Text = "EditActivity"
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        CType(Me.tDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cFolders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        CType(Me.u6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.l6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.u5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.l5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.u4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.l4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.u3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.l3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.u2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.l2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.u1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.l1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cFolders As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents u1 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents l1 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents c1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cb1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents u6 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents l6 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents c6 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cb6 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents u5 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents l5 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents c5 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cb5 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents u4 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents l4 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents c4 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cb4 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents u3 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents l3 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents c3 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cb3 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents u2 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents l2 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents c2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cb2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents cbAlerts As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
