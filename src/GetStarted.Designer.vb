<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetStarted
    Inherits ContainerForm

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
      Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
      Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
      Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
      Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetStarted))
      Me.lTitle = New System.Windows.Forms.Label()
      Me.tFolder = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
      Me.bPicture = New DevComponents.DotNetBar.ButtonX()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.tLastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
      Me.tFirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
      Me.Label6 = New System.Windows.Forms.Label()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.BD = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
      Me.cGender = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
      Me.Label3 = New System.Windows.Forms.Label()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.Label7 = New System.Windows.Forms.Label()
      Me.UltraCheckEditor12 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
      Me.cb_ui_livepreviews = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
      Me.cb_ui_confirmations = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
      Me.Label5 = New System.Windows.Forms.Label()
      Me.STip = New DevComponents.DotNetBar.SuperTooltip()
      Me.bOK = New System.Windows.Forms.Button()
      Me.pEdition = New System.Windows.Forms.PictureBox()
      Me.UltraCheckEditor13 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
      Me.cb_ui_mintotray = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
      Me.cbEULA = New DevComponents.DotNetBar.Controls.CheckBoxX()
      Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
      Me.Label8 = New System.Windows.Forms.Label()
      CType(Me.tFolder, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.tLastName, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.tFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.BD, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.cGender, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pEdition, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'lTitle
      '
      Me.lTitle.BackColor = System.Drawing.Color.Transparent
      Me.lTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lTitle.ForeColor = System.Drawing.Color.SteelBlue
      Me.lTitle.Location = New System.Drawing.Point(37, 320)
      Me.lTitle.Name = "lTitle"
      Me.lTitle.Size = New System.Drawing.Size(291, 21)
      Me.lTitle.TabIndex = 19
      Me.lTitle.Text = "1. Create Your Profile"
      '
      'tFolder
      '
      Me.tFolder.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
      Me.tFolder.Location = New System.Drawing.Point(136, 430)
      Me.tFolder.Name = "tFolder"
      Me.tFolder.Size = New System.Drawing.Size(117, 21)
      Me.tFolder.TabIndex = 18
      Me.tFolder.Text = "My Personal"
      '
      'bPicture
      '
      Me.bPicture.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
      Me.bPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
      Me.bPicture.Image = My.Resources.CommonIcons.nophoto3
      Me.bPicture.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
      Me.bPicture.Location = New System.Drawing.Point(259, 349)
      Me.bPicture.Name = "bPicture"
      Me.bPicture.Size = New System.Drawing.Size(89, 102)
      Me.bPicture.TabIndex = 16
      Me.bPicture.Text = "Set Picture" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Optional)"
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.BackColor = System.Drawing.Color.Transparent
      Me.Label2.Location = New System.Drawing.Point(38, 380)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(61, 13)
      Me.Label2.TabIndex = 15
      Me.Label2.Text = "Last Name:"
      '
      'tLastName
      '
      Me.tLastName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
      Me.tLastName.Location = New System.Drawing.Point(136, 376)
      Me.tLastName.Name = "tLastName"
      Me.tLastName.Size = New System.Drawing.Size(117, 21)
      Me.tLastName.TabIndex = 13
      Me.tLastName.Text = "Smith"
      '
      'tFirstName
      '
      Me.tFirstName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
      Me.tFirstName.Location = New System.Drawing.Point(136, 349)
      Me.tFirstName.Name = "tFirstName"
      Me.tFirstName.Size = New System.Drawing.Size(117, 21)
      Me.tFirstName.TabIndex = 12
      Me.tFirstName.Text = "John"
      '
      'Label6
      '
      Me.Label6.AutoSize = True
      Me.Label6.BackColor = System.Drawing.Color.Transparent
      Me.Label6.Location = New System.Drawing.Point(38, 433)
      Me.Label6.Name = "Label6"
      Me.Label6.Size = New System.Drawing.Size(39, 13)
      Me.Label6.TabIndex = 10
      Me.Label6.Text = "Folder:"
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.BackColor = System.Drawing.Color.Transparent
      Me.Label1.Location = New System.Drawing.Point(38, 352)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(60, 13)
      Me.Label1.TabIndex = 0
      Me.Label1.Text = "First Name:"
      '
      'BD
      '
      Me.BD.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
      Me.BD.Location = New System.Drawing.Point(136, 457)
      Me.BD.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss tt"
      Me.BD.Name = "BD"
      Me.BD.Size = New System.Drawing.Size(212, 21)
      Me.BD.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
      Me.BD.TabIndex = 9
      '
      'cGender
      '
      Me.cGender.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
      Me.cGender.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
      Appearance2.Image = My.Resources.CommonIcons.male16
      ValueListItem1.Appearance = Appearance2
      ValueListItem1.DataValue = 1
      ValueListItem1.DisplayText = "Male"
      Appearance1.Image = My.Resources.CommonIcons.female16
      ValueListItem2.Appearance = Appearance1
      ValueListItem2.DataValue = 2
      ValueListItem2.DisplayText = "Female"
      Me.cGender.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
      Me.cGender.Location = New System.Drawing.Point(136, 403)
      Me.cGender.Name = "cGender"
      Me.cGender.Size = New System.Drawing.Size(117, 21)
      Me.cGender.TabIndex = 8
      '
      'Label3
      '
      Me.Label3.AutoSize = True
      Me.Label3.BackColor = System.Drawing.Color.Transparent
      Me.Label3.Location = New System.Drawing.Point(38, 406)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(45, 13)
      Me.Label3.TabIndex = 2
      Me.Label3.Text = "Gender:"
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.BackColor = System.Drawing.Color.Transparent
      Me.Label4.Location = New System.Drawing.Point(38, 461)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(92, 13)
      Me.Label4.TabIndex = 3
      Me.Label4.Text = "Birth Date && Time:"
      '
      'Label7
      '
      Me.Label7.AutoSize = True
      Me.Label7.BackColor = System.Drawing.Color.Transparent
      Me.Label7.Location = New System.Drawing.Point(402, 461)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(274, 13)
      Me.Label7.TabIndex = 23
      Me.Label7.Text = "Much more preferences are available in program options."
      '
      'UltraCheckEditor12
      '
      Me.UltraCheckEditor12.BackColor = System.Drawing.Color.Transparent
      Me.UltraCheckEditor12.BackColorInternal = System.Drawing.Color.Transparent
      Me.UltraCheckEditor12.Checked = Settings.Default.TipsDataTips
      Me.UltraCheckEditor12.CheckState = System.Windows.Forms.CheckState.Checked
      Me.UltraCheckEditor12.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Settings.Default, "TipsDataTips", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
      Me.UltraCheckEditor12.Location = New System.Drawing.Point(405, 390)
      Me.UltraCheckEditor12.Name = "UltraCheckEditor12"
      Me.UltraCheckEditor12.Size = New System.Drawing.Size(350, 16)
      Me.UltraCheckEditor12.TabIndex = 22
      Me.UltraCheckEditor12.Text = "Enable Data and Content related tips"
      '
      'cb_ui_livepreviews
      '
      Me.cb_ui_livepreviews.BackColor = System.Drawing.Color.Transparent
      Me.cb_ui_livepreviews.BackColorInternal = System.Drawing.Color.Transparent
      Me.cb_ui_livepreviews.Checked = Settings.Default.UILivePreviewEnabled
      Me.cb_ui_livepreviews.CheckState = System.Windows.Forms.CheckState.Checked
      Me.cb_ui_livepreviews.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Settings.Default, "UILivePreviewEnabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
      Me.cb_ui_livepreviews.Location = New System.Drawing.Point(405, 368)
      Me.cb_ui_livepreviews.Name = "cb_ui_livepreviews"
      Me.cb_ui_livepreviews.Size = New System.Drawing.Size(350, 16)
      Me.cb_ui_livepreviews.TabIndex = 21
      Me.cb_ui_livepreviews.Text = "Enable Live Previews for Docuemnts and Dialogs"
      '
      'cb_ui_confirmations
      '
      Me.cb_ui_confirmations.BackColor = System.Drawing.Color.Transparent
      Me.cb_ui_confirmations.BackColorInternal = System.Drawing.Color.Transparent
      Me.cb_ui_confirmations.Checked = Settings.Default.UIShowConfirmations
      Me.cb_ui_confirmations.CheckState = System.Windows.Forms.CheckState.Checked
      Me.cb_ui_confirmations.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Settings.Default, "UIShowConfirmations", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
      Me.cb_ui_confirmations.Location = New System.Drawing.Point(405, 347)
      Me.cb_ui_confirmations.Name = "cb_ui_confirmations"
      Me.cb_ui_confirmations.Size = New System.Drawing.Size(227, 16)
      Me.cb_ui_confirmations.TabIndex = 20
      Me.cb_ui_confirmations.Text = "Show Confirmations"
      '
      'Label5
      '
      Me.Label5.BackColor = System.Drawing.Color.Transparent
      Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
      Me.Label5.Location = New System.Drawing.Point(401, 320)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(291, 21)
      Me.Label5.TabIndex = 19
      Me.Label5.Text = "2. Choose Your Preferences"
      '
      'STip
      '
      Me.STip.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
      '
      'bOK
      '
      Me.bOK.BackColor = System.Drawing.Color.Transparent
      Me.bOK.Cursor = System.Windows.Forms.Cursors.Hand
      Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.bOK.FlatAppearance.BorderSize = 0
      Me.bOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
      Me.bOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
      Me.bOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.bOK.ForeColor = System.Drawing.Color.Transparent
      Me.bOK.Image = My.Resources.ButtonIcons.i_off48
      Me.bOK.Location = New System.Drawing.Point(673, 498)
      Me.bOK.Name = "bOK"
      Me.bOK.Size = New System.Drawing.Size(52, 52)
      Me.STip.SetSuperTooltip(Me.bOK, New DevComponents.DotNetBar.SuperTooltipInfo("Start", "", "Close this window and start using the program!", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
      Me.bOK.TabIndex = 48
      Me.bOK.TabStop = False
      Me.bOK.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
      Me.bOK.UseVisualStyleBackColor = False
      '
      'pEdition
      '
      Me.pEdition.BackColor = System.Drawing.Color.Transparent
      Me.pEdition.Image = My.Resources.Images.Free
      Me.pEdition.Location = New System.Drawing.Point(296, 22)
      Me.pEdition.Name = "pEdition"
      Me.pEdition.Size = New System.Drawing.Size(178, 54)
      Me.pEdition.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
      Me.pEdition.TabIndex = 45
      Me.pEdition.TabStop = False
      '
      'UltraCheckEditor13
      '
      Me.UltraCheckEditor13.BackColor = System.Drawing.Color.Transparent
      Me.UltraCheckEditor13.BackColorInternal = System.Drawing.Color.Transparent
      Me.UltraCheckEditor13.Checked = Settings.Default.HelpTutorTips
      Me.UltraCheckEditor13.CheckState = System.Windows.Forms.CheckState.Checked
      Me.UltraCheckEditor13.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Settings.Default, "HelpTutorTips", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
      Me.UltraCheckEditor13.Location = New System.Drawing.Point(405, 412)
      Me.UltraCheckEditor13.Name = "UltraCheckEditor13"
      Me.UltraCheckEditor13.Size = New System.Drawing.Size(350, 16)
      Me.UltraCheckEditor13.TabIndex = 24
      Me.UltraCheckEditor13.Text = "Enable Tutorial"
      '
      'cb_ui_mintotray
      '
      Me.cb_ui_mintotray.BackColor = System.Drawing.Color.Transparent
      Me.cb_ui_mintotray.BackColorInternal = System.Drawing.Color.Transparent
      Me.cb_ui_mintotray.Checked = Settings.Default.MinimizeToTray
      Me.cb_ui_mintotray.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Settings.Default, "MinimizeToTray", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
      Me.cb_ui_mintotray.Location = New System.Drawing.Point(405, 434)
      Me.cb_ui_mintotray.Name = "cb_ui_mintotray"
      Me.cb_ui_mintotray.Size = New System.Drawing.Size(227, 16)
      Me.cb_ui_mintotray.TabIndex = 25
      Me.cb_ui_mintotray.Text = "Minimize to Tray"
      '
      'cbEULA
      '
      Me.cbEULA.BackColor = System.Drawing.Color.Transparent
      Me.cbEULA.Location = New System.Drawing.Point(24, 514)
      Me.cbEULA.Name = "cbEULA"
      Me.cbEULA.Size = New System.Drawing.Size(23, 22)
      Me.cbEULA.TabIndex = 46
      Me.cbEULA.TextColor = System.Drawing.Color.Black
      '
      'PanelEx1
      '
      Me.PanelEx1.Location = New System.Drawing.Point(45, 516)
      Me.PanelEx1.Name = "PanelEx1"
      Me.PanelEx1.Size = New System.Drawing.Size(293, 20)
      Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
      Me.PanelEx1.Style.BackColor1.Alpha = CType(0, Byte)
      Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.Transparent
      Me.PanelEx1.Style.BackColor2.Alpha = CType(0, Byte)
      Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.Transparent
      Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
      Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
      Me.PanelEx1.Style.GradientAngle = 90
      Me.PanelEx1.TabIndex = 47
      Me.PanelEx1.Text = "<p><font color=""#000000"">I have read and accepted</font> <a href=""eula"">End Use" & _
          "r License Agreement</a></p>"
      '
      'Label8
      '
      Me.Label8.BackColor = System.Drawing.Color.Transparent
      Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
      Me.Label8.Location = New System.Drawing.Point(615, 518)
      Me.Label8.Name = "Label8"
      Me.Label8.Size = New System.Drawing.Size(110, 21)
      Me.Label8.TabIndex = 49
      Me.Label8.Text = "3. Start"
      '
      'GetStarted
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
      Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
      Me.ClientSize = New System.Drawing.Size(752, 562)
      Me.Controls.Add(Me.bOK)
      Me.Controls.Add(Me.cb_ui_mintotray)
      Me.Controls.Add(Me.lTitle)
      Me.Controls.Add(Me.UltraCheckEditor13)
      Me.Controls.Add(Me.tFolder)
      Me.Controls.Add(Me.Label7)
      Me.Controls.Add(Me.cbEULA)
      Me.Controls.Add(Me.UltraCheckEditor12)
      Me.Controls.Add(Me.bPicture)
      Me.Controls.Add(Me.cb_ui_livepreviews)
      Me.Controls.Add(Me.pEdition)
      Me.Controls.Add(Me.cb_ui_confirmations)
      Me.Controls.Add(Me.Label2)
      Me.Controls.Add(Me.Label5)
      Me.Controls.Add(Me.tLastName)
      Me.Controls.Add(Me.tFirstName)
      Me.Controls.Add(Me.Label6)
      Me.Controls.Add(Me.Label4)
      Me.Controls.Add(Me.Label1)
      Me.Controls.Add(Me.Label3)
      Me.Controls.Add(Me.BD)
      Me.Controls.Add(Me.cGender)
      Me.Controls.Add(Me.PanelEx1)
      Me.Controls.Add(Me.Label8)
      Me.Name = "GetStarted"
      Me.Text = "Welcome to First Time Startup Configuration"
      CType(Me.tFolder, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.tLastName, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.tFirstName, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.BD, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.cGender, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pEdition, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

  End Sub
  Friend WithEvents tFolder As Infragistics.Win.UltraWinEditors.UltraTextEditor
  Friend WithEvents bPicture As DevComponents.DotNetBar.ButtonX
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents tLastName As Infragistics.Win.UltraWinEditors.UltraTextEditor
  Friend WithEvents tFirstName As Infragistics.Win.UltraWinEditors.UltraTextEditor
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents BD As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
  Friend WithEvents cGender As Infragistics.Win.UltraWinEditors.UltraComboEditor
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents lTitle As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents cb_ui_confirmations As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents cb_ui_livepreviews As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents UltraCheckEditor12 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
  Friend WithEvents pEdition As System.Windows.Forms.PictureBox
  Friend WithEvents UltraCheckEditor13 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents cb_ui_mintotray As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents cbEULA As DevComponents.DotNetBar.Controls.CheckBoxX
  Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
  Friend WithEvents bOK As System.Windows.Forms.Button
  Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
