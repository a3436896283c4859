<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivitySelector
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivitySelector))
        Me.Panel = New System.Windows.Forms.Panel
        Me.Tree = New System.Windows.Forms.TreeView
        Me.STip = New DevComponents.DotNetBar.SuperTooltip
        Me.SearchList = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.bNewFolder = New DevComponents.DotNetBar.ButtonItem
        Me.bNewActivity = New DevComponents.DotNetBar.ButtonItem
        Me.bModify = New DevComponents.DotNetBar.ButtonItem
        Me.bDelete = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.ilActivities = New System.Windows.Forms.ImageList(Me.components)
        Me.Bar = New DevComponents.DotNetBar.Bar
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.bAlerterToggle = New DevComponents.DotNetBar.ButtonItem
        Me.Panel.SuspendLayout()
        CType(Me.SearchList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Controls.Add(Me.Tree)
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(1, 26)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(210, 373)
        Me.Panel.TabIndex = 16
        '
        'Tree
        '
        Me.Tree.AllowDrop = True
        Me.Tree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tree.CheckBoxes = True
        Me.Tree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree.HideSelection = False
        Me.Tree.LabelEdit = True
        Me.Tree.Location = New System.Drawing.Point(0, 0)
        Me.Tree.Name = "Tree"
        Me.Tree.Size = New System.Drawing.Size(210, 373)
        Me.Tree.TabIndex = 5
        '
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        '
        'SearchList
        '
        Me.SearchList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.SearchList.Appearance = Appearance1
        Me.SearchList.AutoSize = False
        Me.SearchList.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(137, Byte), Integer))
        Me.SearchList.ButtonAppearance = Appearance2
        Me.SearchList.ButtonStyle = CType(4, Infragistics.Win.UIElementButtonStyle)
        Me.SearchList.Location = New System.Drawing.Point(114, 3)
        Me.SearchList.Name = "SearchList"
        Me.SearchList.Size = New System.Drawing.Size(516, 20)
        Me.STip.SetSuperTooltip(Me.SearchList, New DevComponents.DotNetBar.SuperTooltipInfo("Search", "", "Type in a name or part of a name of the person you want to find, and hit Enter" & _
                    ". Every consequtive hit will display the next result.", CType(resources.GetObject("SearchList.SuperTooltip"), System.Drawing.Image), Nothing, CType(17, DevComponents.DotNetBar.eTooltipColor), True, False, New System.Drawing.Size(0, 0)))
        Me.SearchList.TabIndex = 9
        Me.SearchList.Text = "search..."
        Me.SearchList.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.SearchList.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'bNewFolder
        '
        Me.bNewFolder.Image = CType(resources.GetObject("bNewFolder.Image"), System.Drawing.Image)
        Me.bNewFolder.Name = "bNewFolder"
        Me.STip.SetSuperTooltip(Me.bNewFolder, New DevComponents.DotNetBar.SuperTooltipInfo("New Folder", "", "Create a new folder to hold related activities.", CType(resources.GetObject("bNewFolder.SuperTooltip"), System.Drawing.Image), Nothing, CType(17, DevComponents.DotNetBar.eTooltipColor), True, False, New System.Drawing.Size(0, 0)))
        Me.bNewFolder.Text = "New Folder"
        '
        'bNewActivity
        '
        Me.bNewActivity.Image = CType(resources.GetObject("bNewActivity.Image"), System.Drawing.Image)
        Me.bNewActivity.Name = "bNewActivity"
        Me.STip.SetSuperTooltip(Me.bNewActivity, New DevComponents.DotNetBar.SuperTooltipInfo("New Activity", "", "Create a new activity, so that you can use it in the program.", CType(resources.GetObject("bNewActivity.SuperTooltip"), System.Drawing.Image), Nothing, CType(17, DevComponents.DotNetBar.eTooltipColor), True, False, New System.Drawing.Size(0, 0)))
        Me.bNewActivity.Text = "New Activity"
        '
        'bModify
        '
        Me.bModify.Image = CType(resources.GetObject("bModify.Image"), System.Drawing.Image)
        Me.bModify.Name = "bModify"
        Me.STip.SetSuperTooltip(Me.bModify, New DevComponents.DotNetBar.SuperTooltipInfo("Modify Activity", "", "Modify selected activity's properties, such as name, cycles that affect it, etc." & _
                    "", CType(resources.GetObject("bModify.SuperTooltip"), System.Drawing.Image), Nothing, CType(17, DevComponents.DotNetBar.eTooltipColor), True, False, New System.Drawing.Size(0, 0)))
        Me.bModify.Text = "Modify"
        '
        'bDelete
        '
        Me.bDelete.Image = CType(resources.GetObject("bDelete.Image"), System.Drawing.Image)
        Me.bDelete.Name = "bDelete"
        Me.STip.SetSuperTooltip(Me.bDelete, New DevComponents.DotNetBar.SuperTooltipInfo("Delete", "", "Delete selected folder or activity. This will remove the selected folder or acti" & _
                    "vity from the list and from the database.", CType(resources.GetObject("bDelete.SuperTooltip"), System.Drawing.Image), Nothing, CType(17, DevComponents.DotNetBar.eTooltipColor), True, False, New System.Drawing.Size(0, 0)))
        Me.bDelete.Text = "Delete"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BeginGroup = True
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bNewFolder, Me.bNewActivity})
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BeginGroup = True
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bModify, Me.bDelete})
        '
        'ilActivities
        '
        Me.ilActivities.ImageStream = CType(resources.GetObject("ilActivities.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilActivities.TransparentColor = System.Drawing.Color.Transparent
        Me.ilActivities.Images.SetKeyName(0, "folder2.png")
        Me.ilActivities.Images.SetKeyName(1, "activitys.png")
        '
        'Bar
        '
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer3})
        Me.Bar.Location = New System.Drawing.Point(1, 1)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(210, 25)
        Me.Bar.Stretch = True
        Me.Bar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar.TabIndex = 18
        Me.Bar.TabStop = False
        Me.Bar.Text = "Bar1"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BeginGroup = True
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bAlerterToggle})
        '
        'bAlerterToggle
        '
        Me.bAlerterToggle.Image = CType(resources.GetObject("bAlerterToggle.Image"), System.Drawing.Image)
        Me.bAlerterToggle.Name = "bAlerterToggle"
        Me.bAlerterToggle.Text = "ButtonItem1"
        '
        'ActivitySelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.Controls.Add(Me.SearchList)
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.Bar)
        Me.Name = "ActivitySelector"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(212, 400)
        Me.Panel.ResumeLayout(False)
        CType(Me.SearchList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents SearchList As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bNewFolder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bNewActivity As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bModify As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ilActivities As System.Windows.Forms.ImageList
    Friend WithEvents Bar As DevComponents.DotNetBar.Bar
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bAlerterToggle As DevComponents.DotNetBar.ButtonItem
End Class
