<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DDDurationSelector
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
    Private Sub InitializeComponent()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.popup = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeLabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.bi1 = New DevComponents.DotNetBar.ButtonItem
        Me.bi2 = New DevComponents.DotNetBar.ButtonItem
        Me.bi3 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeLabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.bi4 = New DevComponents.DotNetBar.ButtonItem
        Me.bi5 = New DevComponents.DotNetBar.ButtonItem
        Me.bi6 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeLabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.bi7 = New DevComponents.DotNetBar.ButtonItem
        Me.bi8 = New DevComponents.DotNetBar.ButtonItem
        Me.bi9 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeLabelItem5 = New DevComponents.DotNetBar.LabelItem
        Me.bi10 = New DevComponents.DotNetBar.ButtonItem
        Me.bi11 = New DevComponents.DotNetBar.ButtonItem
        Me.bi12 = New DevComponents.DotNetBar.ButtonItem
        Me.bi13 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeLabelItem6 = New DevComponents.DotNetBar.LabelItem
        Me.bi14 = New DevComponents.DotNetBar.ButtonItem
        Me.bi15 = New DevComponents.DotNetBar.ButtonItem
        Me.bi16 = New DevComponents.DotNetBar.ButtonItem
        Me.bi17 = New DevComponents.DotNetBar.ButtonItem
        Me.TryMeLabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.Combo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Slider = New DevComponents.DotNetBar.Controls.Slider
        Me.STIP = New DevComponents.DotNetBar.SuperTooltip
        CType(Me.Combo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.popup})
        Me.RibbonBar1.LicenseKey = "XXXXXXXX-XXXX-XXXX-XXXX-XXXXXXXXXXXX"
        Me.RibbonBar1.Location = New System.Drawing.Point(204, 12)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(128, 50)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 1
        Me.RibbonBar1.Text = "RibbonBar1"
        '
        'popup
        '
        Me.popup.Name = "popup"
        Me.popup.PopupWidth = 128
        Me.popup.Stretch = True
        Me.popup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TryMeLabelItem1, Me.bi1, Me.bi2, Me.bi3, Me.TryMeLabelItem3, Me.bi4, Me.bi5, Me.bi6, Me.TryMeLabelItem4, Me.bi7, Me.bi8, Me.bi9, Me.TryMeLabelItem5, Me.bi10, Me.bi11, Me.bi12, Me.bi13, Me.TryMeLabelItem6, Me.bi14, Me.bi15, Me.bi16, Me.bi17})
        Me.popup.Text = "ButtonItem1aaaaaaa"
        '
        'TryMeLabelItem1
        '
        Me.TryMeLabelItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeLabelItem1.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeLabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeLabelItem1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TryMeLabelItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeLabelItem1.Name = "TryMeLabelItem1"
        Me.TryMeLabelItem1.PaddingBottom = 3
        Me.TryMeLabelItem1.PaddingLeft = 10
        Me.TryMeLabelItem1.PaddingTop = 3
        Me.TryMeLabelItem1.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeLabelItem1.Text = "Hours"
        Me.TryMeLabelItem1.Width = 128
        '
        'bi1
        '
        Me.bi1.Name = "bi1"
        Me.bi1.OptionGroup = "1"
        Me.bi1.Stretch = True
        Me.bi1.Text = "1 Hour"
        '
        'bi2
        '
        Me.bi2.Name = "bi2"
        Me.bi2.OptionGroup = "1"
        Me.bi2.Stretch = True
        Me.bi2.Text = "6 Hours"
        '
        'bi3
        '
        Me.bi3.Name = "bi3"
        Me.bi3.OptionGroup = "1"
        Me.bi3.Stretch = True
        Me.bi3.Text = "12 Hours"
        '
        'TryMeLabelItem3
        '
        Me.TryMeLabelItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeLabelItem3.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeLabelItem3.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeLabelItem3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeLabelItem3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeLabelItem3.Name = "TryMeLabelItem3"
        Me.TryMeLabelItem3.PaddingBottom = 3
        Me.TryMeLabelItem3.PaddingLeft = 10
        Me.TryMeLabelItem3.PaddingTop = 3
        Me.TryMeLabelItem3.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeLabelItem3.Text = "Days"
        Me.TryMeLabelItem3.Width = 128
        '
        'bi4
        '
        Me.bi4.Name = "bi4"
        Me.bi4.OptionGroup = "1"
        Me.bi4.Stretch = True
        Me.bi4.Text = "1 Day"
        '
        'bi5
        '
        Me.bi5.Name = "bi5"
        Me.bi5.OptionGroup = "1"
        Me.bi5.Stretch = True
        Me.bi5.Text = "2 Days"
        '
        'bi6
        '
        Me.bi6.Name = "bi6"
        Me.bi6.OptionGroup = "1"
        Me.bi6.Stretch = True
        Me.bi6.Text = "5 Days"
        '
        'TryMeLabelItem4
        '
        Me.TryMeLabelItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeLabelItem4.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeLabelItem4.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeLabelItem4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeLabelItem4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeLabelItem4.Name = "TryMeLabelItem4"
        Me.TryMeLabelItem4.PaddingBottom = 3
        Me.TryMeLabelItem4.PaddingLeft = 10
        Me.TryMeLabelItem4.PaddingTop = 3
        Me.TryMeLabelItem4.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeLabelItem4.Text = "Weeks"
        Me.TryMeLabelItem4.Width = 128
        '
        'bi7
        '
        Me.bi7.Name = "bi7"
        Me.bi7.OptionGroup = "1"
        Me.bi7.Stretch = True
        Me.bi7.Text = "1 Week"
        '
        'bi8
        '
        Me.bi8.Name = "bi8"
        Me.bi8.OptionGroup = "1"
        Me.bi8.Stretch = True
        Me.bi8.Text = "2 Weeks"
        '
        'bi9
        '
        Me.bi9.Name = "bi9"
        Me.bi9.OptionGroup = "1"
        Me.bi9.Stretch = True
        Me.bi9.Text = "3 Weeks"
        '
        'TryMeLabelItem5
        '
        Me.TryMeLabelItem5.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeLabelItem5.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeLabelItem5.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeLabelItem5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeLabelItem5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeLabelItem5.Name = "TryMeLabelItem5"
        Me.TryMeLabelItem5.PaddingBottom = 3
        Me.TryMeLabelItem5.PaddingLeft = 10
        Me.TryMeLabelItem5.PaddingTop = 3
        Me.TryMeLabelItem5.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeLabelItem5.Text = "Months"
        Me.TryMeLabelItem5.Width = 128
        '
        'bi10
        '
        Me.bi10.Name = "bi10"
        Me.bi10.OptionGroup = "1"
        Me.bi10.Stretch = True
        Me.bi10.Text = "1 Month"
        '
        'bi11
        '
        Me.bi11.Name = "bi11"
        Me.bi11.OptionGroup = "1"
        Me.bi11.Stretch = True
        Me.bi11.Text = "2 Months"
        '
        'bi12
        '
        Me.bi12.Name = "bi12"
        Me.bi12.OptionGroup = "1"
        Me.bi12.Stretch = True
        Me.bi12.Text = "3 Months"
        '
        'bi13
        '
        Me.bi13.Name = "bi13"
        Me.bi13.OptionGroup = "1"
        Me.bi13.Stretch = True
        Me.bi13.Text = "4 Months"
        '
        'TryMeLabelItem6
        '
        Me.TryMeLabelItem6.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TryMeLabelItem6.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TryMeLabelItem6.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeLabelItem6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TryMeLabelItem6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TryMeLabelItem6.Name = "TryMeLabelItem6"
        Me.TryMeLabelItem6.PaddingBottom = 3
        Me.TryMeLabelItem6.PaddingLeft = 10
        Me.TryMeLabelItem6.PaddingTop = 3
        Me.TryMeLabelItem6.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.TryMeLabelItem6.Text = "Years"
        Me.TryMeLabelItem6.Width = 128
        '
        'bi14
        '
        Me.bi14.Name = "bi14"
        Me.bi14.OptionGroup = "1"
        Me.bi14.Stretch = True
        Me.bi14.Text = "Half a Year"
        '
        'bi15
        '
        Me.bi15.Name = "bi15"
        Me.bi15.OptionGroup = "1"
        Me.bi15.Stretch = True
        Me.bi15.Text = "1 Year"
        '
        'bi16
        '
        Me.bi16.Name = "bi16"
        Me.bi16.OptionGroup = "1"
        Me.bi16.Stretch = True
        Me.bi16.Text = "2 Years"
        '
        'bi17
        '
        Me.bi17.Name = "bi17"
        Me.bi17.Stretch = True
        Me.bi17.Text = "bi17aaaaaaaaaaaaaaa"
        Me.bi17.Visible = False
        '
        'TryMeLabelItem2
        '
        Me.TryMeLabelItem2.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TryMeLabelItem2.Name = "TryMeLabelItem2"
        Me.TryMeLabelItem2.PaddingBottom = 3
        Me.TryMeLabelItem2.PaddingTop = 3
        Me.TryMeLabelItem2.Text = "Hours"
        Me.TryMeLabelItem2.Width = 128
        '
        'Combo
        '
        Me.Combo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.Combo.Location = New System.Drawing.Point(0, 0)
        Me.Combo.Name = "Combo"
        Me.Combo.ReadOnly = True
        Me.Combo.Size = New System.Drawing.Size(132, 21)
        Me.STIP.SetSuperTooltip(Me.Combo, New DevComponents.DotNetBar.SuperTooltipInfo("Durations List", "", "Click down arrow to select predefined duration from the list.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003))
        Me.Combo.TabIndex = 2
        Me.Combo.Text = "1 Month"
        '
        'Slider
        '
        Me.Slider.LabelVisible = False
        Me.Slider.Location = New System.Drawing.Point(0, 45)
        Me.Slider.Minimum = 1
        Me.Slider.Name = "Slider"
        Me.Slider.Size = New System.Drawing.Size(132, 23)
        Me.Slider.TabIndex = 3
        Me.Slider.Text = "Slider1"
        Me.Slider.Value = 1
        '
        'STIP
        '
        Me.STIP.AntiAlias = False
        Me.STIP.LicenseKey = "XXXXXXXX-XXXX-XXXX-XXXX-XXXXXXXXXXXX"
        Me.STIP.PositionBelowControl = False
        '
        'DDDurationSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Combo)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Controls.Add(Me.Slider)
        Me.Name = "DDDurationSelector"
        Me.Size = New System.Drawing.Size(379, 87)
        CType(Me.Combo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents popup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bi17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TryMeLabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents TryMeLabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents TryMeLabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents TryMeLabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents TryMeLabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents TryMeLabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Combo As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Slider As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents STIP As DevComponents.DotNetBar.SuperTooltip

End Class
