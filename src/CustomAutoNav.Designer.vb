<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomAutoNav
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomAutoNav))
        Me.bCancel = New DevComponents.DotNetBar.ButtonX
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.Tabs = New DevComponents.DotNetBar.TabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel
        Me.nudRT = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel
        Me.nudP = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabItem3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel
        Me.nDays = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.nHours = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.nMinutes = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.nSeconds = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.nudRT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel3.SuspendLayout()
        CType(Me.nudP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.nDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bCancel
        '
        Me.bCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bCancel.BackColor = System.Drawing.Color.Transparent
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(205, 163)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(74, 25)
        Me.bCancel.TabIndex = 8
        Me.bCancel.Text = "&Cancel"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(125, 163)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(74, 25)
        Me.bOK.TabIndex = 7
        Me.bOK.Text = "&OK"
        '
        'Tabs
        '
        Me.Tabs.BackColor = System.Drawing.Color.Transparent
        Me.Tabs.CanReorderTabs = False
        Me.Tabs.ColorScheme.TabBackground = System.Drawing.Color.Transparent
        Me.Tabs.ColorScheme.TabBackground2 = System.Drawing.Color.Transparent
        Me.Tabs.ColorScheme.TabItemBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer)), CType(0, Single)), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(245, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(230, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(250, Byte), Integer)), 1.0!)})
        Me.Tabs.ColorScheme.TabItemHotBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(250, Byte), Integer)), CType(0, Single)), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(246, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(248, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(253, Byte), Integer)), 1.0!)})
        Me.Tabs.ColorScheme.TabItemSelectedBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer)), CType(0, Single)), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(248, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(253, Byte), Integer)), 1.0!)})
        Me.Tabs.ColorScheme.TabPanelBackground2 = System.Drawing.Color.Transparent
        Me.Tabs.Controls.Add(Me.TabControlPanel1)
        Me.Tabs.Controls.Add(Me.TabControlPanel3)
        Me.Tabs.Controls.Add(Me.TabControlPanel2)
        Me.Tabs.Location = New System.Drawing.Point(11, 12)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Tabs.SelectedTabIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(268, 141)
        Me.Tabs.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Dock
        Me.Tabs.TabIndex = 0
        Me.Tabs.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.Tabs.Tabs.Add(Me.TabItem1)
        Me.Tabs.Tabs.Add(Me.TabItem2)
        Me.Tabs.Tabs.Add(Me.TabItem3)
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.nudRT)
        Me.TabControlPanel1.Controls.Add(Me.PictureBox1)
        Me.TabControlPanel1.Controls.Add(Me.Label1)
        Me.TabControlPanel1.Controls.Add(Me.Label3)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 22)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(268, 119)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Bottom Or DevComponents.DotNetBar.eBorderSide.Left) _
                    Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'nudRT
        '
        Me.nudRT.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nudRT.Location = New System.Drawing.Point(114, 66)
        Me.nudRT.MaskInput = "x nnnnnn"
        Me.nudRT.MaxValue = 100000
        Me.nudRT.MinValue = 1
        Me.nudRT.Name = "nudRT"
        Me.nudRT.Size = New System.Drawing.Size(74, 21)
        Me.nudRT.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nudRT.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(54, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Specify how much faster than realtime AutoNav should be:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(68, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Times:"
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "x Realtime"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.nudP)
        Me.TabControlPanel3.Controls.Add(Me.Label9)
        Me.TabControlPanel3.Controls.Add(Me.PictureBox3)
        Me.TabControlPanel3.Controls.Add(Me.Label8)
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 22)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(268, 119)
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Bottom Or DevComponents.DotNetBar.eBorderSide.Left) _
                    Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = 90
        Me.TabControlPanel3.TabIndex = 3
        Me.TabControlPanel3.TabItem = Me.TabItem3
        '
        'nudP
        '
        Me.nudP.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nudP.Location = New System.Drawing.Point(134, 66)
        Me.nudP.MaskInput = "nnn%"
        Me.nudP.MaxValue = 999
        Me.nudP.MinValue = 1
        Me.nudP.Name = "nudP"
        Me.nudP.Size = New System.Drawing.Size(54, 21)
        Me.nudP.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nudP.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(78, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Percent:"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(16, 15)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(54, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(196, 31)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Specify by what time interval AutoNav should advance every tick:"
        '
        'TabItem3
        '
        Me.TabItem3.AttachedControl = Me.TabControlPanel3
        Me.TabItem3.Name = "TabItem3"
        Me.TabItem3.Text = "Shift View"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.nDays)
        Me.TabControlPanel2.Controls.Add(Me.nHours)
        Me.TabControlPanel2.Controls.Add(Me.nMinutes)
        Me.TabControlPanel2.Controls.Add(Me.nSeconds)
        Me.TabControlPanel2.Controls.Add(Me.PictureBox2)
        Me.TabControlPanel2.Controls.Add(Me.Label7)
        Me.TabControlPanel2.Controls.Add(Me.Label6)
        Me.TabControlPanel2.Controls.Add(Me.Label5)
        Me.TabControlPanel2.Controls.Add(Me.Label4)
        Me.TabControlPanel2.Controls.Add(Me.Label2)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 22)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(268, 119)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Bottom Or DevComponents.DotNetBar.eBorderSide.Left) _
                    Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.TabItem2
        '
        'nDays
        '
        Me.nDays.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nDays.Location = New System.Drawing.Point(194, 80)
        Me.nDays.MaskInput = "nnnn"
        Me.nDays.MaxValue = 9999
        Me.nDays.MinValue = 0
        Me.nDays.Name = "nDays"
        Me.nDays.Size = New System.Drawing.Size(58, 21)
        Me.nDays.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nDays.TabIndex = 11
        '
        'nHours
        '
        Me.nHours.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nHours.Location = New System.Drawing.Point(194, 54)
        Me.nHours.MaskInput = "nn"
        Me.nHours.MaxValue = 24
        Me.nHours.MinValue = -23
        Me.nHours.Name = "nHours"
        Me.nHours.Size = New System.Drawing.Size(58, 21)
        Me.nHours.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nHours.TabIndex = 10
        '
        'nMinutes
        '
        Me.nMinutes.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nMinutes.Location = New System.Drawing.Point(72, 80)
        Me.nMinutes.MaskInput = "nn"
        Me.nMinutes.MaxValue = 60
        Me.nMinutes.MinValue = -59
        Me.nMinutes.Name = "nMinutes"
        Me.nMinutes.Size = New System.Drawing.Size(58, 21)
        Me.nMinutes.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nMinutes.TabIndex = 9
        '
        'nSeconds
        '
        Me.nSeconds.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nSeconds.Location = New System.Drawing.Point(72, 54)
        Me.nSeconds.MaskInput = "nn"
        Me.nSeconds.MaxValue = 60
        Me.nSeconds.MinValue = -59
        Me.nSeconds.Name = "nSeconds"
        Me.nSeconds.Size = New System.Drawing.Size(58, 21)
        Me.nSeconds.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nSeconds.TabIndex = 8
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(146, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Days:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(146, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Hours:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(13, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Minutes:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(13, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Seconds:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(54, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(196, 31)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Specify by what time interval AutoNav should advance every tick:"
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "Increment By"
        '
        'CustomAutoNav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(292, 200)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.Tabs)
        Me.Name = "CustomAutoNav"
        Me.Text = "Custom AutoNav"
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel1.PerformLayout()
        CType(Me.nudRT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel3.ResumeLayout(False)
        Me.TabControlPanel3.PerformLayout()
        CType(Me.nudP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.TabControlPanel2.PerformLayout()
        CType(Me.nDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tabs As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents bCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudRT As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nDays As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nHours As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nMinutes As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nSeconds As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nudP As Infragistics.Win.UltraWinEditors.UltraNumericEditor
End Class
