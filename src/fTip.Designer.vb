<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fTip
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fTip))
        Me.cbNotShow = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.wb = New System.Windows.Forms.WebBrowser()
        Me.lMore = New System.Windows.Forms.LinkLabel()
        Me.pImage = New System.Windows.Forms.PictureBox()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.bPlay = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.bCopy = New DevComponents.DotNetBar.ButtonItem()
        Me.bPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.bBack = New DevComponents.DotNetBar.ButtonX()
        Me.bNext = New DevComponents.DotNetBar.ButtonX()
        Me.lTitle = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx1.SuspendLayout()
        CType(Me.pImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbNotShow
        '
        Me.cbNotShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbNotShow.BackColor = System.Drawing.Color.Transparent
        Me.cbNotShow.Location = New System.Drawing.Point(12, 199)
        Me.cbNotShow.Name = "cbNotShow"
        Me.cbNotShow.Size = New System.Drawing.Size(155, 31)
        Me.cbNotShow.TabIndex = 2
        Me.cbNotShow.Text = "Do not show this tip again"
        Me.cbNotShow.TextColor = System.Drawing.Color.Black
        '
        'PanelEx1
        '
        Me.PanelEx1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorScheme.ItemDesignTimeBorder = System.Drawing.Color.Black
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.wb)
        Me.PanelEx1.Controls.Add(Me.lMore)
        Me.PanelEx1.Location = New System.Drawing.Point(157, 8)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(579, 184)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.PanelEx1.Style.CornerType = CType(2, DevComponents.DotNetBar.eCornerType)
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 4
        '
        'wb
        '
        Me.wb.AllowNavigation = False
        Me.wb.AllowWebBrowserDrop = False
        Me.wb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb.IsWebBrowserContextMenuEnabled = False
        Me.wb.Location = New System.Drawing.Point(12, 11)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.ScriptErrorsSuppressed = True
        Me.wb.Size = New System.Drawing.Size(555, 148)
        Me.wb.TabIndex = 2
        Me.wb.TabStop = False
        Me.wb.WebBrowserShortcutsEnabled = False
        '
        'lMore
        '
        Me.lMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lMore.AutoSize = True
        Me.lMore.LinkColor = System.Drawing.Color.RoyalBlue
        Me.lMore.Location = New System.Drawing.Point(499, 162)
        Me.lMore.Name = "lMore"
        Me.lMore.Size = New System.Drawing.Size(70, 13)
        Me.lMore.TabIndex = 1
        Me.lMore.TabStop = True
        Me.lMore.Text = "Print this tip..."
        '
        'pImage
        '
        Me.pImage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pImage.BackColor = System.Drawing.Color.Transparent
        Me.pImage.Image = CType(resources.GetObject("pImage.Image"), System.Drawing.Image)
        Me.pImage.Location = New System.Drawing.Point(12, 39)
        Me.pImage.Name = "pImage"
        Me.pImage.Size = New System.Drawing.Size(128, 128)
        Me.pImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pImage.TabIndex = 0
        Me.pImage.TabStop = False
        '
        'ItemPanel1
        '
        Me.ItemPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemPanel1.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel1.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel1.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
        Me.ItemPanel1.BackgroundStyle.PaddingBottom = 1
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 1
        Me.ItemPanel1.BackgroundStyle.PaddingRight = 1
        Me.ItemPanel1.BackgroundStyle.PaddingTop = 1
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2})
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(709, 8)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(111, 24)
        Me.ItemPanel1.TabIndex = 7
        Me.ItemPanel1.Text = "ItemPanel1"
        Me.ItemPanel1.Visible = False
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bPlay})
        Me.ItemContainer1.Visible = False
        '
        'bPlay
        '
        Me.bPlay.Image = Global.Valmelor.My.Resources.ButtonIcons.pause_16
        Me.bPlay.Name = "bPlay"
        Me.bPlay.Text = "ButtonItem1"
        Me.bPlay.Visible = False
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BeginGroup = True
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bCopy, Me.bPrint})
        '
        'bCopy
        '
        Me.bCopy.Image = CType(resources.GetObject("bCopy.Image"), System.Drawing.Image)
        Me.bCopy.Name = "bCopy"
        Me.bCopy.Text = "ButtonItem1"
        Me.bCopy.Visible = False
        '
        'bPrint
        '
        Me.bPrint.Image = CType(resources.GetObject("bPrint.Image"), System.Drawing.Image)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Text = "ButtonItem2"
        '
        'bBack
        '
        Me.bBack.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bBack.BackColor = System.Drawing.Color.Transparent
        Me.bBack.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.bBack.Image = CType(resources.GetObject("bBack.Image"), System.Drawing.Image)
        Me.bBack.Location = New System.Drawing.Point(542, 199)
        Me.bBack.Name = "bBack"
        Me.bBack.Size = New System.Drawing.Size(94, 27)
        Me.bBack.TabIndex = 9
        Me.bBack.Text = "&Previous"
        '
        'bNext
        '
        Me.bNext.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bNext.BackColor = System.Drawing.Color.Transparent
        Me.bNext.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.bNext.Image = CType(resources.GetObject("bNext.Image"), System.Drawing.Image)
        Me.bNext.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.bNext.Location = New System.Drawing.Point(642, 199)
        Me.bNext.Name = "bNext"
        Me.bNext.Size = New System.Drawing.Size(94, 27)
        Me.bNext.TabIndex = 5
        Me.bNext.Text = "&Continue"
        '
        'lTitle
        '
        Me.lTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.lTitle.Location = New System.Drawing.Point(12, 1)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(597, 36)
        Me.lTitle.Style.BackColor1.Alpha = CType(0, Byte)
        Me.lTitle.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.lTitle.Style.BackColor2.Alpha = CType(0, Byte)
        Me.lTitle.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.lTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.lTitle.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTitle.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.lTitle.Style.GradientAngle = 90
        Me.lTitle.TabIndex = 10
        Me.lTitle.Text = "PanelEx2"
        Me.lTitle.Visible = False
        '
        'fTip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(746, 234)
        Me.Controls.Add(Me.bBack)
        Me.Controls.Add(Me.pImage)
        Me.Controls.Add(Me.bNext)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.cbNotShow)
        Me.Controls.Add(Me.lTitle)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Name = "fTip"
        Me.Text = "Tip"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.pImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pImage As System.Windows.Forms.PictureBox
    Friend WithEvents cbNotShow As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents bNext As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lMore As System.Windows.Forms.LinkLabel
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bPlay As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bCopy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bBack As DevComponents.DotNetBar.ButtonX
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents lTitle As DevComponents.DotNetBar.PanelEx
End Class
