<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class EditProfile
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
        Me.components = New System.ComponentModel.Container()
        Dim UltraComboEditorItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraComboEditorItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditProfile))
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.cFolders = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BD = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.cGender = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.cbAlerts = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.bPicture = New DevComponents.DotNetBar.ButtonX()
        Me.bSetPicture = New DevComponents.DotNetBar.ButtonItem()
        Me.bDeletePicture = New DevComponents.DotNetBar.ButtonItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tLastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tFirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.bCancel = New DevComponents.DotNetBar.ButtonX()
        Me.bOK = New DevComponents.DotNetBar.ButtonX()
        CType(Me.cFolders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cGender, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.tDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cFolders
        '
        Me.cFolders.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cFolders.Location = New System.Drawing.Point(103, 84)
        Me.cFolders.Name = "cFolders"
        Me.cFolders.Size = New System.Drawing.Size(117, 21)
        Me.cFolders.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Folder:"
        '
        'BD
        '
        Me.BD.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.BD.Location = New System.Drawing.Point(103, 111)
        Me.BD.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss tt"
        Me.BD.Name = "BD"
        Me.BD.Size = New System.Drawing.Size(212, 21)
        Me.BD.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.BD.TabIndex = 9
        '
        'cGender
        '
        Me.cGender.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cGender.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cGender.ImageList = Me.IL
        Appearance1.Image = 0
        UltraComboEditorItem1.Appearance = Appearance1
        UltraComboEditorItem1.DataValue = 1
        UltraComboEditorItem1.DisplayText = "Male"
        Appearance2.Image = 1
        UltraComboEditorItem2.Appearance = Appearance2
        UltraComboEditorItem2.DataValue = 2
        UltraComboEditorItem2.DisplayText = "Female"
        Me.cGender.Items.AddRange(New Infragistics.Win.ValueListItem() {UltraComboEditorItem1, UltraComboEditorItem2})
        Me.cGender.Location = New System.Drawing.Point(103, 57)
        Me.cGender.Name = "cGender"
        Me.cGender.Size = New System.Drawing.Size(117, 21)
        Me.cGender.TabIndex = 8
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "male.png")
        Me.IL.Images.SetKeyName(1, "female.png")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Description (Optional):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Birth Date && Time:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Gender:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "First Name:"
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
        Me.GroupPanel1.Controls.Add(Me.bPicture)
        Me.GroupPanel1.Controls.Add(Me.Label2)
        Me.GroupPanel1.Controls.Add(Me.tDescription)
        Me.GroupPanel1.Controls.Add(Me.tLastName)
        Me.GroupPanel1.Controls.Add(Me.tFirstName)
        Me.GroupPanel1.Controls.Add(Me.cFolders)
        Me.GroupPanel1.Controls.Add(Me.Label6)
        Me.GroupPanel1.Controls.Add(Me.Label1)
        Me.GroupPanel1.Controls.Add(Me.BD)
        Me.GroupPanel1.Controls.Add(Me.cGender)
        Me.GroupPanel1.Controls.Add(Me.Label3)
        Me.GroupPanel1.Controls.Add(Me.Label4)
        Me.GroupPanel1.Controls.Add(Me.Label5)
        Me.GroupPanel1.Location = New System.Drawing.Point(9, 9)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(332, 299)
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
        Me.GroupPanel1.TabIndex = 8
        '
        'cbAlerts
        '
        Me.cbAlerts.Checked = True
        Me.cbAlerts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAlerts.Location = New System.Drawing.Point(172, 141)
        Me.cbAlerts.Name = "cbAlerts"
        Me.cbAlerts.Size = New System.Drawing.Size(143, 22)
        Me.cbAlerts.TabIndex = 17
        Me.cbAlerts.Text = "Show alerts for this item"
        '
        'bPicture
        '
        Me.bPicture.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bPicture.Image = My.Resources.CommonIcons.nophoto3
        Me.bPicture.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.bPicture.Location = New System.Drawing.Point(226, 3)
        Me.bPicture.Name = "bPicture"
        Me.bPicture.Size = New System.Drawing.Size(89, 89)
        Me.bPicture.SplitButton = True
        Me.bPicture.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bSetPicture, Me.bDeletePicture})
        Me.bPicture.TabIndex = 16
        Me.bPicture.Text = "Set Picture"
        '
        'bSetPicture
        '
        Me.bSetPicture.GlobalItem = False
        Me.bSetPicture.Name = "bSetPicture"
        Me.bSetPicture.Text = "&Set Picture..."
        '
        'bDeletePicture
        '
        Me.bDeletePicture.GlobalItem = False
        Me.bDeletePicture.Name = "bDeletePicture"
        Me.bDeletePicture.Text = "&Delete Picture..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Last Name:"
        '
        'tDescription
        '
        Me.tDescription.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tDescription.Location = New System.Drawing.Point(8, 168)
        Me.tDescription.Multiline = True
        Me.tDescription.Name = "tDescription"
        Me.tDescription.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.tDescription.Size = New System.Drawing.Size(307, 113)
        Me.tDescription.TabIndex = 14
        '
        'tLastName
        '
        Me.tLastName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tLastName.Location = New System.Drawing.Point(103, 30)
        Me.tLastName.Name = "tLastName"
        Me.tLastName.Size = New System.Drawing.Size(117, 21)
        Me.tLastName.TabIndex = 13
        '
        'tFirstName
        '
        Me.tFirstName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.tFirstName.Location = New System.Drawing.Point(103, 3)
        Me.tFirstName.Name = "tFirstName"
        Me.tFirstName.Size = New System.Drawing.Size(117, 21)
        Me.tFirstName.TabIndex = 12
        '
        'bCancel
        '
        Me.bCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bCancel.BackColor = System.Drawing.Color.Transparent
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(266, 314)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 9
        Me.bCancel.Text = "&Cancel"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(185, 314)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 10
        Me.bOK.Text = "&OK"
        '
        'EditProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 345)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditProfile"
        Me.Text = "EditProfile"
        CType(Me.cFolders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cGender, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        CType(Me.tDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents BD As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents cGender As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cFolders As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tFirstName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tLastName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bPicture As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bSetPicture As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bDeletePicture As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cbAlerts As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
