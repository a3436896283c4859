<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DDTISelector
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
        Me.TryMeXLabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.Combo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.popup = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeXLabelItem7 = New DevComponents.DotNetBar.LabelItem
        Me.bit16 = New DevComponents.DotNetBar.ButtonItem
        Me.bit17 = New DevComponents.DotNetBar.ButtonItem
        Me.bit18 = New DevComponents.DotNetBar.ButtonItem
        Me.bit19 = New DevComponents.DotNetBar.ButtonItem
        Me.bit20 = New DevComponents.DotNetBar.ButtonItem
        Me.bit21 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeXLabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.bit1 = New DevComponents.DotNetBar.ButtonItem
        Me.bit2 = New DevComponents.DotNetBar.ButtonItem
        Me.bit3 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeXLabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.bit4 = New DevComponents.DotNetBar.ButtonItem
        Me.bit5 = New DevComponents.DotNetBar.ButtonItem
        Me.bit6 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeXLabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.bit7 = New DevComponents.DotNetBar.ButtonItem
        Me.bit8 = New DevComponents.DotNetBar.ButtonItem
        Me.bit9 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeXLabelItem5 = New DevComponents.DotNetBar.LabelItem
        Me.bit10 = New DevComponents.DotNetBar.ButtonItem
        Me.bit11 = New DevComponents.DotNetBar.ButtonItem
        Me.bit12 = New DevComponents.DotNetBar.ButtonItem
        Me.bit13 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeXLabelItem6 = New DevComponents.DotNetBar.LabelItem
        Me.bit14 = New DevComponents.DotNetBar.ButtonItem
        Me.bit15 = New DevComponents.DotNetBar.ButtonItem
        Me.bit170 = New DevComponents.DotNetBar.ButtonItem
        Me.Slider = New DevComponents.DotNetBar.Controls.Slider
        Me.STIP = New DevComponents.DotNetBar.SuperTooltip
        Me.Num = New TISelector
        CType(Me.Combo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TryMeXLabelItem2
        '
        Me.TryMeXLabelItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.TryMeXLabelItem2.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeXLabelItem2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.TryMeXLabelItem2.Name = "TryMeXLabelItem2"
        Me.TryMeXLabelItem2.PaddingBottom = 3
        Me.TryMeXLabelItem2.PaddingTop = 3
        Me.TryMeXLabelItem2.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.TryMeXLabelItem2.Text = "Hours"
        Me.TryMeXLabelItem2.Width = 132
        '
        'Combo
        '
        Me.Combo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.Combo.Location = New System.Drawing.Point(0, 0)
        Me.Combo.Name = "Combo"
        Me.Combo.ReadOnly = True
        Me.Combo.Size = New System.Drawing.Size(132, 21)
        Me.STIP.SetSuperTooltip(Me.Combo, New DevComponents.DotNetBar.SuperTooltipInfo("Time Intervals List", "", "Click down arrow to select predefined time interval from the list.", Nothing, Nothing, CType(18, DevComponents.DotNetBar.eTooltipColor)))
        Me.Combo.TabIndex = 2
        Me.Combo.Text = "1 Day"
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.popup})
        Me.RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar1.Location = New System.Drawing.Point(151, 14)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(128, 50)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 3
        Me.RibbonBar1.Text = "RibbonBar1"
        '
        'popup
        '
        Me.popup.Name = "popup"
        Me.popup.PopupWidth = 128
        Me.popup.Stretch = True
        Me.popup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TryMeXLabelItem7, Me.bit16, Me.bit17, Me.bit18, Me.bit19, Me.bit20, Me.bit21, Me.TryMeXLabelItem1, Me.bit1, Me.bit2, Me.bit3, Me.TryMeXLabelItem3, Me.bit4, Me.bit5, Me.bit6, Me.TryMeXLabelItem4, Me.bit7, Me.bit8, Me.bit9, Me.TryMeXLabelItem5, Me.bit10, Me.bit11, Me.bit12, Me.bit13, Me.TryMeXLabelItem6, Me.bit14, Me.bit15, Me.bit170})
        Me.popup.Text = "ButtonItem1aaaaaaa"
        '
        'TryMeXLabelItem7
        '
        Me.TryMeXLabelItem7.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeXLabelItem7.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeXLabelItem7.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeXLabelItem7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TryMeXLabelItem7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeXLabelItem7.Name = "TryMeXLabelItem7"
        Me.TryMeXLabelItem7.PaddingBottom = 3
        Me.TryMeXLabelItem7.PaddingLeft = 10
        Me.TryMeXLabelItem7.PaddingTop = 3
        Me.TryMeXLabelItem7.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeXLabelItem7.Text = "Minutes"
        Me.TryMeXLabelItem7.Width = 128
        '
        'bit16
        '
        Me.bit16.Name = "bit16"
        Me.bit16.OptionGroup = "1"
        Me.bit16.Stretch = True
        Me.bit16.Text = "5 Minutes"
        '
        'bit17
        '
        Me.bit17.Name = "bit17"
        Me.bit17.OptionGroup = "1"
        Me.bit17.Stretch = True
        Me.bit17.Text = "10 Minutes"
        '
        'bit18
        '
        Me.bit18.Name = "bit18"
        Me.bit18.OptionGroup = "1"
        Me.bit18.Stretch = True
        Me.bit18.Text = "15 Minutes"
        '
        'bit19
        '
        Me.bit19.Name = "bit19"
        Me.bit19.OptionGroup = "1"
        Me.bit19.Stretch = True
        Me.bit19.Text = "20 Minutes"
        '
        'bit20
        '
        Me.bit20.Name = "bit20"
        Me.bit20.OptionGroup = "1"
        Me.bit20.Stretch = True
        Me.bit20.Text = "Half-Hour"
        '
        'bit21
        '
        Me.bit21.Name = "bit21"
        Me.bit21.OptionGroup = "1"
        Me.bit21.Stretch = True
        Me.bit21.Text = "45 Minutes"
        '
        'TryMeXLabelItem1
        '
        Me.TryMeXLabelItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeXLabelItem1.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeXLabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeXLabelItem1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TryMeXLabelItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeXLabelItem1.Name = "TryMeXLabelItem1"
        Me.TryMeXLabelItem1.PaddingBottom = 3
        Me.TryMeXLabelItem1.PaddingLeft = 10
        Me.TryMeXLabelItem1.PaddingTop = 3
        Me.TryMeXLabelItem1.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeXLabelItem1.Text = "Hours"
        Me.TryMeXLabelItem1.Width = 128
        '
        'bit1
        '
        Me.bit1.Name = "bit1"
        Me.bit1.OptionGroup = "1"
        Me.bit1.Stretch = True
        Me.bit1.Text = "1 Hour"
        '
        'bit2
        '
        Me.bit2.Name = "bit2"
        Me.bit2.OptionGroup = "1"
        Me.bit2.Stretch = True
        Me.bit2.Text = "6 Hours"
        '
        'bit3
        '
        Me.bit3.Name = "bit3"
        Me.bit3.OptionGroup = "1"
        Me.bit3.Stretch = True
        Me.bit3.Text = "12 Hours"
        '
        'TryMeXLabelItem3
        '
        Me.TryMeXLabelItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeXLabelItem3.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeXLabelItem3.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeXLabelItem3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeXLabelItem3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeXLabelItem3.Name = "TryMeXLabelItem3"
        Me.TryMeXLabelItem3.PaddingBottom = 3
        Me.TryMeXLabelItem3.PaddingLeft = 10
        Me.TryMeXLabelItem3.PaddingTop = 3
        Me.TryMeXLabelItem3.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeXLabelItem3.Text = "Days"
        Me.TryMeXLabelItem3.Width = 128
        '
        'bit4
        '
        Me.bit4.Name = "bit4"
        Me.bit4.OptionGroup = "1"
        Me.bit4.Stretch = True
        Me.bit4.Text = "1 Day"
        '
        'bit5
        '
        Me.bit5.Name = "bit5"
        Me.bit5.OptionGroup = "1"
        Me.bit5.Stretch = True
        Me.bit5.Text = "2 Days"
        '
        'bit6
        '
        Me.bit6.Name = "bit6"
        Me.bit6.OptionGroup = "1"
        Me.bit6.Stretch = True
        Me.bit6.Text = "5 Days"
        '
        'TryMeXLabelItem4
        '
        Me.TryMeXLabelItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeXLabelItem4.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeXLabelItem4.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeXLabelItem4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeXLabelItem4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeXLabelItem4.Name = "TryMeXLabelItem4"
        Me.TryMeXLabelItem4.PaddingBottom = 3
        Me.TryMeXLabelItem4.PaddingLeft = 10
        Me.TryMeXLabelItem4.PaddingTop = 3
        Me.TryMeXLabelItem4.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeXLabelItem4.Text = "Weeks"
        Me.TryMeXLabelItem4.Width = 128
        '
        'bit7
        '
        Me.bit7.Name = "bit7"
        Me.bit7.OptionGroup = "1"
        Me.bit7.Stretch = True
        Me.bit7.Text = "1 Week"
        '
        'bit8
        '
        Me.bit8.Name = "bit8"
        Me.bit8.OptionGroup = "1"
        Me.bit8.Stretch = True
        Me.bit8.Text = "2 Weeks"
        '
        'bit9
        '
        Me.bit9.Name = "bit9"
        Me.bit9.OptionGroup = "1"
        Me.bit9.Stretch = True
        Me.bit9.Text = "3 Weeks"
        '
        'TryMeXLabelItem5
        '
        Me.TryMeXLabelItem5.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeXLabelItem5.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeXLabelItem5.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeXLabelItem5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeXLabelItem5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeXLabelItem5.Name = "TryMeXLabelItem5"
        Me.TryMeXLabelItem5.PaddingBottom = 3
        Me.TryMeXLabelItem5.PaddingLeft = 10
        Me.TryMeXLabelItem5.PaddingTop = 3
        Me.TryMeXLabelItem5.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeXLabelItem5.Text = "Months"
        Me.TryMeXLabelItem5.Width = 128
        '
        'bit10
        '
        Me.bit10.Name = "bit10"
        Me.bit10.OptionGroup = "1"
        Me.bit10.Stretch = True
        Me.bit10.Text = "1 Month"
        '
        'bit11
        '
        Me.bit11.Name = "bit11"
        Me.bit11.OptionGroup = "1"
        Me.bit11.Stretch = True
        Me.bit11.Text = "2 Months"
        '
        'bit12
        '
        Me.bit12.Name = "bit12"
        Me.bit12.OptionGroup = "1"
        Me.bit12.Stretch = True
        Me.bit12.Text = "3 Months"
        '
        'bit13
        '
        Me.bit13.Name = "bit13"
        Me.bit13.OptionGroup = "1"
        Me.bit13.Stretch = True
        Me.bit13.Text = "4 Months"
        '
        'TryMeXLabelItem6
        '
        Me.TryMeXLabelItem6.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeXLabelItem6.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeXLabelItem6.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeXLabelItem6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeXLabelItem6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeXLabelItem6.Name = "TryMeXLabelItem6"
        Me.TryMeXLabelItem6.PaddingBottom = 3
        Me.TryMeXLabelItem6.PaddingLeft = 10
        Me.TryMeXLabelItem6.PaddingTop = 3
        Me.TryMeXLabelItem6.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeXLabelItem6.Text = "Years"
        Me.TryMeXLabelItem6.Width = 128
        '
        'bit14
        '
        Me.bit14.Name = "bit14"
        Me.bit14.OptionGroup = "1"
        Me.bit14.Stretch = True
        Me.bit14.Text = "Half a Year"
        '
        'bit15
        '
        Me.bit15.Name = "bit15"
        Me.bit15.OptionGroup = "1"
        Me.bit15.Stretch = True
        Me.bit15.Text = "1 Year"
        '
        'bit170
        '
        Me.bit170.Name = "bit170"
        Me.bit170.Stretch = True
        Me.bit170.Text = "bit17aaaaaaaaaaaaaa"
        Me.bit170.Visible = False
        '
        'Slider
        '
        Me.Slider.LabelVisible = False
        Me.Slider.Location = New System.Drawing.Point(0, 45)
        Me.Slider.Minimum = 1
        Me.Slider.Name = "Slider"
        Me.Slider.Size = New System.Drawing.Size(132, 23)
        Me.Slider.TabIndex = 4
        Me.Slider.Text = "Slider1"
        Me.Slider.Value = 1
        '
        'STIP
        '
        Me.STIP.AntiAlias = False
        Me.STIP.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STIP.PositionBelowControl = False
        '
        'Num
        '
        Me.Num.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Num.Location = New System.Drawing.Point(0, 24)
        Me.Num.Name = "Num"
        Me.Num.Size = New System.Drawing.Size(132, 21)
        Me.Num.TabIndex = 5
        Me.Num.Value = System.TimeSpan.Parse("1.00:00:00")
        '
        'DDTISelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Num)
        Me.Controls.Add(Me.Slider)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Controls.Add(Me.Combo)
        Me.Name = "DDTISelector"
        Me.Size = New System.Drawing.Size(336, 161)
        CType(Me.Combo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TryMeXLabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Combo As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents popup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TryMeXLabelItem7 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bit16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TryMeXLabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bit1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TryMeXLabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bit4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TryMeXLabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bit7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TryMeXLabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bit10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TryMeXLabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents bit14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit170 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit20 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bit21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Slider As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents Num As Valmelor.TISelector
    Friend WithEvents STIP As DevComponents.DotNetBar.SuperTooltip

End Class
