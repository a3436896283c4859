<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageSetEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImageSetEditor))
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Tree = New System.Windows.Forms.TreeView
        Me.ILTree = New System.Windows.Forms.ImageList(Me.components)
        Me.Bar = New DevComponents.DotNetBar.Bar
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.bNewGroup = New DevComponents.DotNetBar.ButtonItem
        Me.bNewImageSet = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.bRename = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer
        Me.bDefaultIS = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.bDelete = New DevComponents.DotNetBar.ButtonItem
        Me.bCancel = New DevComponents.DotNetBar.ButtonX
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.ThemePanel = New DevComponents.DotNetBar.ExpandablePanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.b0 = New DevComponents.DotNetBar.ButtonX
        Me.b1 = New DevComponents.DotNetBar.ButtonX
        Me.b2 = New DevComponents.DotNetBar.ButtonX
        Me.b3 = New DevComponents.DotNetBar.ButtonX
        Me.b4 = New DevComponents.DotNetBar.ButtonX
        Me.b5 = New DevComponents.DotNetBar.ButtonX
        Me.tName = New System.Windows.Forms.TextBox
        Me.lISName = New System.Windows.Forms.Label
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.bHelp = New DevComponents.DotNetBar.ButtonX
        Me.bApply = New DevComponents.DotNetBar.ButtonX
        Me.ExpandablePanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemePanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorScheme.ItemDesignTimeBorder = System.Drawing.Color.Black
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ExpandablePanel1.Controls.Add(Me.Panel1)
        Me.ExpandablePanel1.ExpandButtonVisible = False
        Me.ExpandablePanel1.Location = New System.Drawing.Point(4, 4)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(181, 304)
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 1
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "All Image Sets"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Tree)
        Me.Panel1.Controls.Add(Me.Bar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(181, 278)
        Me.Panel1.TabIndex = 1
        '
        'Tree
        '
        Me.Tree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree.HideSelection = False
        Me.Tree.ImageIndex = 0
        Me.Tree.ImageList = Me.ILTree
        Me.Tree.LabelEdit = True
        Me.Tree.Location = New System.Drawing.Point(3, 28)
        Me.Tree.Name = "Tree"
        Me.Tree.SelectedImageIndex = 0
        Me.Tree.Size = New System.Drawing.Size(175, 247)
        Me.Tree.TabIndex = 4
        '
        'ILTree
        '
        Me.ILTree.ImageStream = CType(resources.GetObject("ILTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILTree.TransparentColor = System.Drawing.Color.Transparent
        Me.ILTree.Images.SetKeyName(0, "group_s.png")
        Me.ILTree.Images.SetKeyName(1, "groupopen_s.png")
        Me.ILTree.Images.SetKeyName(2, "imageset_s.png")
        '
        'Bar
        '
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.Bar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer3, Me.ItemContainer4, Me.ItemContainer2})
        Me.Bar.Location = New System.Drawing.Point(3, 3)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(175, 25)
        Me.Bar.Stretch = True
        Me.Bar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar.TabIndex = 3
        Me.Bar.TabStop = False
        Me.Bar.Text = "Bar1"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNewGroup, Me.bNewImageSet})
        '
        'bNewGroup
        '
        Me.bNewGroup.Image = CType(resources.GetObject("bNewGroup.Image"), System.Drawing.Image)
        Me.bNewGroup.Name = "bNewGroup"
        Me.bNewGroup.Text = "ButtonItem1"
        '
        'bNewImageSet
        '
        Me.bNewImageSet.Image = CType(resources.GetObject("bNewImageSet.Image"), System.Drawing.Image)
        Me.bNewImageSet.Name = "bNewImageSet"
        Me.bNewImageSet.Text = "ButtonItem2"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BeginGroup = True
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bRename})
        '
        'bRename
        '
        Me.bRename.Image = CType(resources.GetObject("bRename.Image"), System.Drawing.Image)
        Me.bRename.Name = "bRename"
        Me.bRename.Text = "ButtonItem1"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BeginGroup = True
        Me.ItemContainer4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bDefaultIS})
        '
        'bDefaultIS
        '
        Me.bDefaultIS.Image = CType(resources.GetObject("bDefaultIS.Image"), System.Drawing.Image)
        Me.bDefaultIS.Name = "bDefaultIS"
        Me.bDefaultIS.Text = "biii"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BeginGroup = True
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bDelete})
        '
        'bDelete
        '
        Me.bDelete.Image = CType(resources.GetObject("bDelete.Image"), System.Drawing.Image)
        Me.bDelete.Name = "bDelete"
        Me.bDelete.Text = "ButtonItem3"
        '
        'bCancel
        '
        Me.bCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bCancel.BackColor = System.Drawing.Color.Transparent
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(381, 314)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(74, 25)
        Me.bCancel.TabIndex = 6
        Me.bCancel.Text = "&Cancel"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(301, 314)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(74, 25)
        Me.bOK.TabIndex = 5
        Me.bOK.Text = "&OK"
        '
        'ThemePanel
        '
        Me.ThemePanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.ThemePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ThemePanel.Controls.Add(Me.Panel2)
        Me.ThemePanel.ExpandButtonVisible = False
        Me.ThemePanel.Location = New System.Drawing.Point(191, 4)
        Me.ThemePanel.Name = "ThemePanel"
        Me.ThemePanel.Size = New System.Drawing.Size(345, 304)
        Me.ThemePanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ThemePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ThemePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ThemePanel.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
        Me.ThemePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ThemePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ThemePanel.Style.GradientAngle = 90
        Me.ThemePanel.TabIndex = 7
        Me.ThemePanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ThemePanel.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground
        Me.ThemePanel.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground2
        Me.ThemePanel.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ThemePanel.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ThemePanel.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.ThemePanel.TitleStyle.GradientAngle = 90
        Me.ThemePanel.TitleText = "Selected Image Set"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.PanelEx1)
        Me.Panel2.Controls.Add(Me.tName)
        Me.Panel2.Controls.Add(Me.lISName)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 26)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel2.Size = New System.Drawing.Size(345, 278)
        Me.Panel2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(325, 40)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Click on the button to change its image" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(*.ico,*.bmp,*.gif,*.jpg,*.jpeg,*.png,*.wmf fil" & _
            "es accepted)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.b0)
        Me.PanelEx1.Controls.Add(Me.b1)
        Me.PanelEx1.Controls.Add(Me.b2)
        Me.PanelEx1.Controls.Add(Me.b3)
        Me.PanelEx1.Controls.Add(Me.b4)
        Me.PanelEx1.Controls.Add(Me.b5)
        Me.PanelEx1.Location = New System.Drawing.Point(10, 46)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(325, 222)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx1.Style.CornerDiameter = 5
        Me.PanelEx1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 2
        '
        'b0
        '
        Me.b0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b0.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.b0.DialogResult = System.Windows.Forms.DialogResult.None
        Me.b0.Image = CType(resources.GetObject("b0.Image"), System.Drawing.Image)
        Me.b0.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b0.Location = New System.Drawing.Point(218, 115)
        Me.b0.Name = "b0"
        Me.b0.Size = New System.Drawing.Size(100, 100)
        Me.b0.TabIndex = 15
        Me.b0.Text = "Critical Day"
        '
        'b1
        '
        Me.b1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.b1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.b1.Image = CType(resources.GetObject("b1.Image"), System.Drawing.Image)
        Me.b1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b1.Location = New System.Drawing.Point(112, 115)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(100, 100)
        Me.b1.TabIndex = 14
        Me.b1.Text = "Bad"
        '
        'b2
        '
        Me.b2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.b2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.b2.Image = CType(resources.GetObject("b2.Image"), System.Drawing.Image)
        Me.b2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b2.Location = New System.Drawing.Point(6, 115)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(100, 100)
        Me.b2.TabIndex = 13
        Me.b2.Text = "Below Average"
        '
        'b3
        '
        Me.b3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.b3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.b3.Image = CType(resources.GetObject("b3.Image"), System.Drawing.Image)
        Me.b3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b3.Location = New System.Drawing.Point(218, 8)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(100, 100)
        Me.b3.TabIndex = 12
        Me.b3.Text = "Average"
        '
        'b4
        '
        Me.b4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.b4.DialogResult = System.Windows.Forms.DialogResult.None
        Me.b4.Image = CType(resources.GetObject("b4.Image"), System.Drawing.Image)
        Me.b4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b4.Location = New System.Drawing.Point(112, 8)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(100, 100)
        Me.b4.TabIndex = 11
        Me.b4.Text = "Good"
        '
        'b5
        '
        Me.b5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.b5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.b5.DialogResult = System.Windows.Forms.DialogResult.None
        Me.b5.Image = CType(resources.GetObject("b5.Image"), System.Drawing.Image)
        Me.b5.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.b5.Location = New System.Drawing.Point(6, 8)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(100, 100)
        Me.b5.TabIndex = 10
        Me.b5.Text = "Excellent"
        '
        'tName
        '
        Me.tName.Location = New System.Drawing.Point(51, 15)
        Me.tName.Name = "tName"
        Me.tName.Size = New System.Drawing.Size(284, 20)
        Me.tName.TabIndex = 1
        Me.tName.Visible = False
        '
        'lISName
        '
        Me.lISName.AutoSize = True
        Me.lISName.Location = New System.Drawing.Point(7, 18)
        Me.lISName.Name = "lISName"
        Me.lISName.Size = New System.Drawing.Size(38, 13)
        Me.lISName.TabIndex = 0
        Me.lISName.Text = "Name:"
        Me.lISName.Visible = False
        '
        'OFD
        '
        Me.OFD.Filter = "All Image Files (*.ico,*.bmp,*.gif,*.jpg,*.jpeg,*.png,*.wmf)|*.ico;*.bmp;*.gif;*.j" & _
            "pg;*.jpeg;*.png;*.wmf"
        Me.OFD.SupportMultiDottedExtensions = True
        '
        'bHelp
        '
        Me.bHelp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bHelp.BackColor = System.Drawing.Color.Transparent
        Me.bHelp.Location = New System.Drawing.Point(7, 314)
        Me.bHelp.Name = "bHelp"
        Me.bHelp.Size = New System.Drawing.Size(74, 25)
        Me.bHelp.TabIndex = 9
        Me.bHelp.Text = "&Help"
        Me.bHelp.Visible = False
        '
        'bApply
        '
        Me.bApply.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bApply.BackColor = System.Drawing.Color.Transparent
        Me.bApply.Location = New System.Drawing.Point(461, 314)
        Me.bApply.Name = "bApply"
        Me.bApply.Size = New System.Drawing.Size(74, 25)
        Me.bApply.TabIndex = 8
        Me.bApply.Text = "&Apply"
        '
        'ImageSetEditor
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(540, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.Controls.Add(Me.ThemePanel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bApply)
        Me.Controls.Add(Me.bHelp)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImageSetEditor"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.Text = "Image Set Manager"
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemePanel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ThemePanel As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents Bar As DevComponents.DotNetBar.Bar
    Friend WithEvents bNewGroup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bNewImageSet As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents tName As System.Windows.Forms.TextBox
    Friend WithEvents lISName As System.Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents b0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ILTree As System.Windows.Forms.ImageList
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bApply As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bRename As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bHelp As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bDefaultIS As DevComponents.DotNetBar.ButtonItem
End Class
