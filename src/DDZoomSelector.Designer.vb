<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DDZoomSelector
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
        Dim ButtonAppearance As Infragistics.Win.Appearance
        Dim EditorButton1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        ButtonAppearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DDZoomSelector))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.popup = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.b150 = New DevComponents.DotNetBar.ButtonItem
        Me.b200 = New DevComponents.DotNetBar.ButtonItem
        Me.b250 = New DevComponents.DotNetBar.ButtonItem
        Me.b300 = New DevComponents.DotNetBar.ButtonItem
        Me.b400 = New DevComponents.DotNetBar.ButtonItem
        Me.b500 = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.b90 = New DevComponents.DotNetBar.ButtonItem
        Me.b80 = New DevComponents.DotNetBar.ButtonItem
        Me.b75 = New DevComponents.DotNetBar.ButtonItem
        Me.b60 = New DevComponents.DotNetBar.ButtonItem
        Me.b50 = New DevComponents.DotNetBar.ButtonItem
        Me.b25 = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem
        Me.b100 = New DevComponents.DotNetBar.ButtonItem
        Me.b0 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem17 = New DevComponents.DotNetBar.ButtonItem
        Me.ute = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.STIP = New DevComponents.DotNetBar.SuperTooltip
        CType(Me.ute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.popup})
        Me.RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar1.Location = New System.Drawing.Point(9, 56)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(132, 39)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 2
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleVisible = False
        '
        'popup
        '
        Me.popup.Name = "popup"
        Me.popup.PopupWidth = 124
        Me.popup.Stretch = True
        Me.popup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.b150, Me.b200, Me.b250, Me.b300, Me.b400, Me.b500, Me.LabelItem3, Me.b90, Me.b80, Me.b75, Me.b60, Me.b50, Me.b25, Me.LabelItem4, Me.b100, Me.b0, Me.ButtonItem17})
        Me.popup.Text = "ButtonItem1aaaaaaaaa"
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
        Me.LabelItem1.Text = "Zoom In"
        Me.LabelItem1.Width = 77
        '
        'b150
        '
        Me.b150.Name = "b150"
        Me.b150.OptionGroup = "1"
        Me.b150.Stretch = True
        Me.b150.Text = "150%"
        '
        'b200
        '
        Me.b200.Name = "b200"
        Me.b200.OptionGroup = "1"
        Me.b200.Stretch = True
        Me.b200.Text = "200%"
        '
        'b250
        '
        Me.b250.Name = "b250"
        Me.b250.OptionGroup = "1"
        Me.b250.Stretch = True
        Me.b250.Text = "250%"
        '
        'b300
        '
        Me.b300.Name = "b300"
        Me.b300.OptionGroup = "1"
        Me.b300.Stretch = True
        Me.b300.Text = "300%"
        '
        'b400
        '
        Me.b400.Name = "b400"
        Me.b400.OptionGroup = "1"
        Me.b400.Stretch = True
        Me.b400.Text = "400%"
        '
        'b500
        '
        Me.b500.Name = "b500"
        Me.b500.OptionGroup = "1"
        Me.b500.Stretch = True
        Me.b500.Text = "500%"
        '
        'LabelItem3
        '
        Me.LabelItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem3.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem3.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelItem3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.PaddingBottom = 3
        Me.LabelItem3.PaddingLeft = 10
        Me.LabelItem3.PaddingTop = 3
        Me.LabelItem3.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.LabelItem3.Text = "Zoom Out"
        Me.LabelItem3.Width = 77
        '
        'b90
        '
        Me.b90.Name = "b90"
        Me.b90.OptionGroup = "1"
        Me.b90.Stretch = True
        Me.b90.Text = "90%"
        '
        'b80
        '
        Me.b80.Name = "b80"
        Me.b80.OptionGroup = "1"
        Me.b80.Stretch = True
        Me.b80.Text = "80%"
        '
        'b75
        '
        Me.b75.Name = "b75"
        Me.b75.OptionGroup = "1"
        Me.b75.Stretch = True
        Me.b75.Text = "75%"
        '
        'b60
        '
        Me.b60.Name = "b60"
        Me.b60.OptionGroup = "1"
        Me.b60.Stretch = True
        Me.b60.Text = "60%"
        '
        'b50
        '
        Me.b50.Name = "b50"
        Me.b50.OptionGroup = "1"
        Me.b50.Stretch = True
        Me.b50.Text = "50%"
        '
        'b25
        '
        Me.b25.Name = "b25"
        Me.b25.OptionGroup = "1"
        Me.b25.Stretch = True
        Me.b25.Text = "25%"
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
        Me.LabelItem4.Text = "Zoom"
        Me.LabelItem4.Width = 77
        '
        'b100
        '
        Me.b100.Name = "b100"
        Me.b100.OptionGroup = "1"
        Me.b100.Stretch = True
        Me.b100.Text = "100%"
        '
        'b0
        '
        Me.b0.Name = "b0"
        Me.b0.OptionGroup = "1"
        Me.b0.Stretch = True
        Me.b0.Text = "Custom"
        Me.b0.Visible = False
        '
        'ButtonItem17
        '
        Me.ButtonItem17.Name = "ButtonItem17"
        Me.ButtonItem17.Stretch = True
        Me.ButtonItem17.Text = "Button"
        Me.ButtonItem17.Visible = False
        '
        'ute
        '
        Me.ute.AlwaysInEditMode = True
        ButtonAppearance.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        EditorButton1.Appearance = CType(ButtonAppearance, Infragistics.Win.AppearanceBase)
        EditorButton1.Width = 17
        Me.ute.ButtonsRight.Add(EditorButton1)
        Me.ute.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.ute.Location = New System.Drawing.Point(0, 0)
        Me.ute.MaskInput = "nn,nnn%"
        Me.ute.MaxValue = 99999
        Me.ute.MinValue = 1
        Me.ute.Name = "ute"
        Me.ute.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ute.Size = New System.Drawing.Size(83, 21)
        Me.ute.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.ute.TabIndex = 3
        Me.ute.Value = 1
        '
        'STIP
        '
        Me.STIP.AntiAlias = False
        Me.STIP.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STIP.PositionBelowControl = False
        '
        'DDZoomSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ute)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Name = "DDZoomSelector"
        Me.Size = New System.Drawing.Size(200, 144)
        CType(Me.ute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents popup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents b150 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b200 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b250 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents b90 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b80 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b75 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents b300 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b400 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b500 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b60 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b50 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b25 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b100 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b0 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ute As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents STIP As DevComponents.DotNetBar.SuperTooltip

End Class
