<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fStartUp
    Inherits System.Windows.Forms.Form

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PaintElement1 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim GradientEffect1 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fStartUp))
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.lTip = New System.Windows.Forms.Label
        Me.picInfo = New System.Windows.Forms.PictureBox
        Me.lDescription = New System.Windows.Forms.Label
        Me.lWelcome = New System.Windows.Forms.Label
        Me.lNewProfileWizard = New Infragistics.Win.Misc.UltraLabel
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.bOK = New System.Windows.Forms.Button
        Me.bNextTip = New System.Windows.Forms.Button
        Me.bPreviousTip = New System.Windows.Forms.Button
        Me.lEncyclopedia = New Infragistics.Win.Misc.UltraLabel
        Me.lConfigurationWizard = New Infragistics.Win.Misc.UltraLabel
        Me.lChangeEdition = New Infragistics.Win.Misc.UltraLabel
        Me.lUpdate = New Infragistics.Win.Misc.UltraLabel
        Me.lSupport = New Infragistics.Win.Misc.UltraLabel
        Me.lHomepage = New Infragistics.Win.Misc.UltraLabel
        Me.pTip = New System.Windows.Forms.Panel
        Me.lTOD = New System.Windows.Forms.Label
        Me.picTip = New System.Windows.Forms.PictureBox
        Me.pDescription = New System.Windows.Forms.Panel
        Me.lTitle = New System.Windows.Forms.Label
        Me.pLinks = New System.Windows.Forms.Panel
        Me.Chart = New Infragistics.Win.UltraWinChart.UltraChart
        Me.lText = New System.Windows.Forms.Label
        Me.iMoon = New System.Windows.Forms.PictureBox
        Me.lBD = New System.Windows.Forms.Label
        Me.lName = New System.Windows.Forms.Label
        Me.iZodiac = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.STip = New DevComponents.DotNetBar.SuperTooltip
        Me.Label1 = New System.Windows.Forms.Label
        Me.lBD2 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lDateInfo = New System.Windows.Forms.Label
        Me.pEdition = New System.Windows.Forms.PictureBox
        Me.cbShow = New DevComponents.DotNetBar.Controls.CheckBoxX
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pTip.SuspendLayout()
        CType(Me.picTip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pDescription.SuspendLayout()
        Me.pLinks.SuspendLayout()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iMoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iZodiac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pEdition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lTip
        '
        Me.lTip.BackColor = System.Drawing.Color.Transparent
        Me.lTip.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTip.Location = New System.Drawing.Point(144, 45)
        Me.lTip.Name = "lTip"
        Me.lTip.Size = New System.Drawing.Size(326, 107)
        Me.lTip.TabIndex = 0
        Me.lTip.Text = "Biorhythms Plus! 2006 has 8 various views to choose from. Each view is unique."
        '
        'picInfo
        '
        Me.picInfo.BackColor = System.Drawing.Color.Transparent
        Me.picInfo.Location = New System.Drawing.Point(3, 22)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Size = New System.Drawing.Size(130, 130)
        Me.picInfo.TabIndex = 1
        Me.picInfo.TabStop = False
        '
        'lDescription
        '
        Me.lDescription.BackColor = System.Drawing.Color.Transparent
        Me.lDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDescription.Location = New System.Drawing.Point(144, 45)
        Me.lDescription.Name = "lDescription"
        Me.lDescription.Size = New System.Drawing.Size(326, 107)
        Me.lDescription.TabIndex = 2
        '
        'lWelcome
        '
        Me.lWelcome.BackColor = System.Drawing.Color.Transparent
        Me.lWelcome.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lWelcome.ForeColor = System.Drawing.Color.SteelBlue
        Me.lWelcome.Location = New System.Drawing.Point(196, 93)
        Me.lWelcome.Name = "lWelcome"
        Me.lWelcome.Size = New System.Drawing.Size(291, 25)
        Me.lWelcome.TabIndex = 3
        Me.lWelcome.Text = "Friday, October 26, 2006"
        '
        'lNewProfileWizard
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.TextVAlignAsString = "Middle"
        Me.lNewProfileWizard.Appearance = Appearance1
        Me.lNewProfileWizard.BackColorInternal = System.Drawing.Color.Transparent
        Me.lNewProfileWizard.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(181, Byte), Integer))
        Appearance2.ForeColor = System.Drawing.Color.Black
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.TextVAlignAsString = "Middle"
        Me.lNewProfileWizard.HotTrackAppearance = Appearance2
        Me.lNewProfileWizard.Location = New System.Drawing.Point(1, 2)
        Me.lNewProfileWizard.Name = "lNewProfileWizard"
        Me.lNewProfileWizard.Size = New System.Drawing.Size(180, 22)
        Me.lNewProfileWizard.TabIndex = 6
        Me.lNewProfileWizard.Text = "Create new user profile..."
        Me.lNewProfileWizard.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Timer
        '
        Me.Timer.Interval = 50
        '
        'bOK
        '
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bOK.FlatAppearance.BorderSize = 0
        Me.bOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bOK.ForeColor = System.Drawing.Color.Transparent
        Me.bOK.Location = New System.Drawing.Point(552, 407)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(128, 128)
        Me.STip.SetSuperTooltip(Me.bOK, New DevComponents.DotNetBar.SuperTooltipInfo("Close Window", "", "Close this window and begin working with the main window of the program.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        Me.bOK.TabIndex = 7
        Me.bOK.TabStop = False
        Me.bOK.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.bOK.UseVisualStyleBackColor = False
        '
        'bNextTip
        '
        Me.bNextTip.BackColor = System.Drawing.Color.Transparent
        Me.bNextTip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bNextTip.FlatAppearance.BorderSize = 0
        Me.bNextTip.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bNextTip.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bNextTip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bNextTip.ForeColor = System.Drawing.Color.Transparent
        Me.bNextTip.Image = CType(resources.GetObject("bNextTip.Image"), System.Drawing.Image)
        Me.bNextTip.Location = New System.Drawing.Point(444, 22)
        Me.bNextTip.Name = "bNextTip"
        Me.bNextTip.Size = New System.Drawing.Size(19, 17)
        Me.STip.SetSuperTooltip(Me.bNextTip, New DevComponents.DotNetBar.SuperTooltipInfo("Next Tip", "", "See next tip of the day.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        Me.bNextTip.TabIndex = 8
        Me.bNextTip.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.bNextTip.UseVisualStyleBackColor = False
        '
        'bPreviousTip
        '
        Me.bPreviousTip.BackColor = System.Drawing.Color.Transparent
        Me.bPreviousTip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bPreviousTip.FlatAppearance.BorderSize = 0
        Me.bPreviousTip.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bPreviousTip.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.bPreviousTip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPreviousTip.ForeColor = System.Drawing.Color.Transparent
        Me.bPreviousTip.Image = CType(resources.GetObject("bPreviousTip.Image"), System.Drawing.Image)
        Me.bPreviousTip.Location = New System.Drawing.Point(425, 22)
        Me.bPreviousTip.Name = "bPreviousTip"
        Me.bPreviousTip.Size = New System.Drawing.Size(19, 17)
        Me.STip.SetSuperTooltip(Me.bPreviousTip, New DevComponents.DotNetBar.SuperTooltipInfo("Previous Tip", "", "See previous tip of the day.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        Me.bPreviousTip.TabIndex = 9
        Me.bPreviousTip.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.bPreviousTip.UseVisualStyleBackColor = False
        '
        'lEncyclopedia
        '
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Appearance3.TextVAlignAsString = "Middle"
        Me.lEncyclopedia.Appearance = Appearance3
        Me.lEncyclopedia.BackColorInternal = System.Drawing.Color.Transparent
        Me.lEncyclopedia.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(181, Byte), Integer))
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        Appearance4.TextVAlignAsString = "Middle"
        Me.lEncyclopedia.HotTrackAppearance = Appearance4
        Me.lEncyclopedia.Location = New System.Drawing.Point(1, 54)
        Me.lEncyclopedia.Name = "lEncyclopedia"
        Me.lEncyclopedia.Size = New System.Drawing.Size(180, 22)
        Me.lEncyclopedia.TabIndex = 10
        Me.lEncyclopedia.Text = "Learn biorhythms..."
        Me.lEncyclopedia.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.lEncyclopedia.Visible = False
        '
        'lConfigurationWizard
        '
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        Appearance5.TextVAlignAsString = "Middle"
        Me.lConfigurationWizard.Appearance = Appearance5
        Me.lConfigurationWizard.BackColorInternal = System.Drawing.Color.Transparent
        Me.lConfigurationWizard.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(181, Byte), Integer))
        Appearance6.ForeColor = System.Drawing.Color.Black
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        Appearance6.TextVAlignAsString = "Middle"
        Me.lConfigurationWizard.HotTrackAppearance = Appearance6
        Me.lConfigurationWizard.Location = New System.Drawing.Point(1, 28)
        Me.lConfigurationWizard.Name = "lConfigurationWizard"
        Me.lConfigurationWizard.Size = New System.Drawing.Size(180, 22)
        Me.lConfigurationWizard.TabIndex = 11
        Me.lConfigurationWizard.Text = "Configure this program..."
        Me.lConfigurationWizard.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        '
        'lChangeEdition
        '
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        Appearance7.TextVAlignAsString = "Middle"
        Me.lChangeEdition.Appearance = Appearance7
        Me.lChangeEdition.BackColorInternal = System.Drawing.Color.Transparent
        Me.lChangeEdition.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(181, Byte), Integer))
        Appearance8.ForeColor = System.Drawing.Color.Black
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        Appearance8.TextVAlignAsString = "Middle"
        Me.lChangeEdition.HotTrackAppearance = Appearance8
        Me.lChangeEdition.Location = New System.Drawing.Point(220, 80)
        Me.lChangeEdition.Name = "lChangeEdition"
        Me.lChangeEdition.Size = New System.Drawing.Size(180, 22)
        Me.lChangeEdition.TabIndex = 12
        Me.lChangeEdition.Text = "Upgrade product edition..."
        Me.lChangeEdition.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        '
        'lUpdate
        '
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        Appearance9.TextVAlignAsString = "Middle"
        Me.lUpdate.Appearance = Appearance9
        Me.lUpdate.BackColorInternal = System.Drawing.Color.Transparent
        Me.lUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(181, Byte), Integer))
        Appearance10.ForeColor = System.Drawing.Color.Black
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        Appearance10.TextVAlignAsString = "Middle"
        Me.lUpdate.HotTrackAppearance = Appearance10
        Me.lUpdate.Location = New System.Drawing.Point(220, 54)
        Me.lUpdate.Name = "lUpdate"
        Me.lUpdate.Size = New System.Drawing.Size(180, 22)
        Me.lUpdate.TabIndex = 14
        Me.lUpdate.Text = "Check for updates..."
        Me.lUpdate.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        '
        'lSupport
        '
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        Appearance11.TextVAlignAsString = "Middle"
        Me.lSupport.Appearance = Appearance11
        Me.lSupport.BackColorInternal = System.Drawing.Color.Transparent
        Me.lSupport.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(181, Byte), Integer))
        Appearance12.ForeColor = System.Drawing.Color.Black
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        Appearance12.TextVAlignAsString = "Middle"
        Me.lSupport.HotTrackAppearance = Appearance12
        Me.lSupport.Location = New System.Drawing.Point(220, 28)
        Me.lSupport.Name = "lSupport"
        Me.lSupport.Size = New System.Drawing.Size(180, 22)
        Me.lSupport.TabIndex = 15
        Me.lSupport.Text = "Get support..."
        Me.lSupport.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        '
        'lHomepage
        '
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        Appearance13.TextVAlignAsString = "Middle"
        Me.lHomepage.Appearance = Appearance13
        Me.lHomepage.BackColorInternal = System.Drawing.Color.Transparent
        Me.lHomepage.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance14.BorderColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(181, Byte), Integer))
        Appearance14.ForeColor = System.Drawing.Color.Black
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        Appearance14.TextVAlignAsString = "Middle"
        Me.lHomepage.HotTrackAppearance = Appearance14
        Me.lHomepage.Location = New System.Drawing.Point(220, 2)
        Me.lHomepage.Name = "lHomepage"
        Me.lHomepage.Size = New System.Drawing.Size(180, 22)
        Me.lHomepage.TabIndex = 16
        Me.lHomepage.Text = "Visit homepage..."
        Me.lHomepage.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        '
        'pTip
        '
        Me.pTip.BackColor = System.Drawing.Color.Transparent
        Me.pTip.Controls.Add(Me.lTOD)
        Me.pTip.Controls.Add(Me.picTip)
        Me.pTip.Controls.Add(Me.lTip)
        Me.pTip.Controls.Add(Me.bPreviousTip)
        Me.pTip.Controls.Add(Me.bNextTip)
        Me.pTip.Location = New System.Drawing.Point(12, 376)
        Me.pTip.Name = "pTip"
        Me.pTip.Size = New System.Drawing.Size(476, 155)
        Me.pTip.TabIndex = 18
        '
        'lTOD
        '
        Me.lTOD.BackColor = System.Drawing.Color.Transparent
        Me.lTOD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTOD.ForeColor = System.Drawing.Color.SteelBlue
        Me.lTOD.Location = New System.Drawing.Point(141, 22)
        Me.lTOD.Name = "lTOD"
        Me.lTOD.Size = New System.Drawing.Size(277, 21)
        Me.lTOD.TabIndex = 10
        Me.lTOD.Text = "Tip of the Day"
        '
        'picTip
        '
        Me.picTip.BackColor = System.Drawing.Color.Transparent
        Me.picTip.Location = New System.Drawing.Point(3, 22)
        Me.picTip.Name = "picTip"
        Me.picTip.Size = New System.Drawing.Size(130, 130)
        Me.picTip.TabIndex = 2
        Me.picTip.TabStop = False
        '
        'pDescription
        '
        Me.pDescription.BackColor = System.Drawing.Color.Transparent
        Me.pDescription.Controls.Add(Me.lTitle)
        Me.pDescription.Controls.Add(Me.lDescription)
        Me.pDescription.Controls.Add(Me.picInfo)
        Me.pDescription.Location = New System.Drawing.Point(12, 376)
        Me.pDescription.Name = "pDescription"
        Me.pDescription.Size = New System.Drawing.Size(476, 155)
        Me.pDescription.TabIndex = 19
        Me.pDescription.Visible = False
        '
        'lTitle
        '
        Me.lTitle.BackColor = System.Drawing.Color.Transparent
        Me.lTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTitle.ForeColor = System.Drawing.Color.SteelBlue
        Me.lTitle.Location = New System.Drawing.Point(141, 22)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(291, 21)
        Me.lTitle.TabIndex = 4
        Me.lTitle.Text = "Title"
        '
        'pLinks
        '
        Me.pLinks.BackColor = System.Drawing.Color.Transparent
        Me.pLinks.Controls.Add(Me.lNewProfileWizard)
        Me.pLinks.Controls.Add(Me.lChangeEdition)
        Me.pLinks.Controls.Add(Me.lConfigurationWizard)
        Me.pLinks.Controls.Add(Me.lEncyclopedia)
        Me.pLinks.Controls.Add(Me.lHomepage)
        Me.pLinks.Controls.Add(Me.lUpdate)
        Me.pLinks.Controls.Add(Me.lSupport)
        Me.pLinks.Location = New System.Drawing.Point(15, 192)
        Me.pLinks.Name = "pLinks"
        Me.pLinks.Size = New System.Drawing.Size(407, 110)
        Me.pLinks.TabIndex = 20
        '
        'Chart
        '
        Me.Chart.AcceptsFocus = False
        Me.Chart.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        PaintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PaintElement1.Fill = System.Drawing.Color.White
        Me.Chart.Axis.PE = PaintElement1
        Me.Chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.Chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.X.Labels.SeriesLabels.OrientationAngle = 90
        Me.Chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.Visible = False
        Me.Chart.Axis.X.LineThickness = 0
        Me.Chart.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X.MajorGridLines.Visible = False
        Me.Chart.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X.MinorGridLines.Visible = False
        Me.Chart.Axis.X.Visible = False
        Me.Chart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.Chart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.Chart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X2.Labels.Visible = False
        Me.Chart.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X2.MajorGridLines.Visible = False
        Me.Chart.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X2.MinorGridLines.Visible = False
        Me.Chart.Axis.X2.Visible = False
        Me.Chart.Axis.Y.Extent = 40
        Me.Chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.Chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE>%"
        Me.Chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.Chart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.LineThickness = 0
        Me.Chart.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y.MajorGridLines.Visible = False
        Me.Chart.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y.MinorGridLines.Visible = False
        Me.Chart.Axis.Y.RangeMax = 100
        Me.Chart.Axis.Y.RangeMin = -100
        Me.Chart.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom
        Me.Chart.Axis.Y.Visible = False
        Me.Chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.00>"
        Me.Chart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.Chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y2.MajorGridLines.Visible = False
        Me.Chart.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y2.MinorGridLines.Visible = False
        Me.Chart.Axis.Y2.Visible = False
        Me.Chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z.Labels.ItemFormatString = "<DATA_VALUE:00.00>"
        Me.Chart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z.MajorGridLines.Visible = True
        Me.Chart.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z.MinorGridLines.Visible = False
        Me.Chart.Axis.Z.Visible = False
        Me.Chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z2.Labels.ItemFormatString = ""
        Me.Chart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z2.MajorGridLines.Visible = False
        Me.Chart.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z2.MinorGridLines.Visible = False
        Me.Chart.Axis.Z2.Visible = False
        Me.Chart.Border.Thickness = 0
        Me.Chart.ColorModel.AlphaLevel = CType(150, Byte)
        Me.Chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.PureRandom
        Me.Chart.Data.EmptyStyle.LineStyle.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash
        GradientEffect1.Style = Infragistics.UltraChart.Shared.Styles.GradientStyle.[Private]
        Me.Chart.Effects.Effects.Add(GradientEffect1)
        Me.Chart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chart.Legend.AlphaLevel = CType(220, Byte)
        Me.Chart.Legend.BackgroundColor = System.Drawing.Color.White
        Me.Chart.Legend.BorderThickness = 0
        Me.Chart.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Bottom
        Me.Chart.Legend.Margins.Bottom = 0
        Me.Chart.Legend.Margins.Left = 0
        Me.Chart.Legend.Margins.Right = 0
        Me.Chart.Legend.Margins.Top = 0
        Me.Chart.Legend.SpanPercentage = 16
        Me.Chart.Location = New System.Drawing.Point(526, 112)
        Me.Chart.Name = "Chart"
        Me.Chart.Size = New System.Drawing.Size(179, 127)
        Me.Chart.TabIndex = 22
        Me.Chart.TitleBottom.Extent = 0
        Me.Chart.TitleBottom.Margins.Bottom = 0
        Me.Chart.TitleBottom.Margins.Left = 0
        Me.Chart.TitleBottom.Margins.Right = 0
        Me.Chart.TitleBottom.Margins.Top = 0
        Me.Chart.TitleBottom.Visible = False
        Me.Chart.TitleTop.Extent = 0
        Me.Chart.TitleTop.Visible = False
        Me.Chart.Tooltips.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Chart.Tooltips.FormatString = ""
        '
        'lText
        '
        Me.lText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lText.BackColor = System.Drawing.Color.Transparent
        Me.lText.Location = New System.Drawing.Point(523, 322)
        Me.lText.Name = "lText"
        Me.lText.Size = New System.Drawing.Size(182, 133)
        Me.lText.TabIndex = 31
        Me.lText.Text = "You should be fine today! Just remember not to do dangerous things and you will b" & _
            "e fine. You should also try to visit your friends today."
        '
        'iMoon
        '
        Me.iMoon.BackColor = System.Drawing.Color.Transparent
        Me.iMoon.Image = CType(resources.GetObject("iMoon.Image"), System.Drawing.Image)
        Me.iMoon.Location = New System.Drawing.Point(138, 93)
        Me.iMoon.Name = "iMoon"
        Me.iMoon.Size = New System.Drawing.Size(54, 53)
        Me.iMoon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iMoon.TabIndex = 29
        Me.iMoon.TabStop = False
        '
        'lBD
        '
        Me.lBD.AutoSize = True
        Me.lBD.BackColor = System.Drawing.Color.Transparent
        Me.lBD.Location = New System.Drawing.Point(584, 290)
        Me.lBD.Name = "lBD"
        Me.lBD.Size = New System.Drawing.Size(72, 13)
        Me.lBD.TabIndex = 27
        Me.lBD.Text = "May 13, 1985"
        '
        'lName
        '
        Me.lName.BackColor = System.Drawing.Color.Transparent
        Me.lName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lName.ForeColor = System.Drawing.Color.SteelBlue
        Me.lName.Location = New System.Drawing.Point(502, 74)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(223, 27)
        Me.lName.TabIndex = 25
        Me.lName.Text = "Jane Example"
        Me.lName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'iZodiac
        '
        Me.iZodiac.BackColor = System.Drawing.Color.Transparent
        Me.iZodiac.Image = CType(resources.GetObject("iZodiac.Image"), System.Drawing.Image)
        Me.iZodiac.Location = New System.Drawing.Point(526, 259)
        Me.iZodiac.Name = "iZodiac"
        Me.iZodiac.Size = New System.Drawing.Size(54, 53)
        Me.iZodiac.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iZodiac.TabIndex = 23
        Me.iZodiac.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(526, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(2, 127)
        Me.Panel1.TabIndex = 34
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(529, 112)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(179, 2)
        Me.Panel2.TabIndex = 35
        '
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(526, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 21)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Daily Insight"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'lBD2
        '
        Me.lBD2.AutoSize = True
        Me.lBD2.BackColor = System.Drawing.Color.Transparent
        Me.lBD2.Location = New System.Drawing.Point(584, 266)
        Me.lBD2.Name = "lBD2"
        Me.lBD2.Size = New System.Drawing.Size(72, 13)
        Me.lBD2.TabIndex = 38
        Me.lBD2.Text = "May 13, 1985"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(232, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 27)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Web Resources"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(9, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(183, 27)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Get Started"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lDateInfo
        '
        Me.lDateInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lDateInfo.BackColor = System.Drawing.Color.Transparent
        Me.lDateInfo.Location = New System.Drawing.Point(197, 117)
        Me.lDateInfo.Name = "lDateInfo"
        Me.lDateInfo.Size = New System.Drawing.Size(288, 30)
        Me.lDateInfo.TabIndex = 41
        Me.lDateInfo.Text = "Date information text description."
        '
        'pEdition
        '
        Me.pEdition.BackColor = System.Drawing.Color.Transparent
        Me.pEdition.Image = My.Resources.Images.Free
        Me.pEdition.Location = New System.Drawing.Point(526, 6)
        Me.pEdition.Name = "pEdition"
        Me.pEdition.Size = New System.Drawing.Size(178, 54)
        Me.pEdition.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pEdition.TabIndex = 44
        Me.pEdition.TabStop = False
        '
        'cbShow
        '
        Me.cbShow.BackColor = System.Drawing.Color.Transparent
        Me.cbShow.Checked = My.Settings.StartupShow
        Me.cbShow.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Settings.Default, "StartupShow", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbShow.Location = New System.Drawing.Point(6, 534)
        Me.cbShow.Name = "cbShow"
        Me.cbShow.Size = New System.Drawing.Size(231, 19)
        Me.cbShow.TabIndex = 47
        Me.cbShow.Text = "Show this window on start up"
        Me.cbShow.TextColor = System.Drawing.Color.Black
        '
        'fStartUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.bOK
        Me.ClientSize = New System.Drawing.Size(750, 560)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbShow)
        Me.Controls.Add(Me.pEdition)
        Me.Controls.Add(Me.lDateInfo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lBD2)
        Me.Controls.Add(Me.lName)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.lBD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lText)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.iMoon)
        Me.Controls.Add(Me.iZodiac)
        Me.Controls.Add(Me.pLinks)
        Me.Controls.Add(Me.pDescription)
        Me.Controls.Add(Me.Chart)
        Me.Controls.Add(Me.pTip)
        Me.Controls.Add(Me.lWelcome)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "fStartUp"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Welcome to Biorhythms Plus! 2008"
        Me.TopMost = True
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pTip.ResumeLayout(False)
        CType(Me.picTip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pDescription.ResumeLayout(False)
        Me.pLinks.ResumeLayout(False)
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iMoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iZodiac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pEdition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lTip As System.Windows.Forms.Label
    Friend WithEvents picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents lDescription As System.Windows.Forms.Label
    Friend WithEvents lWelcome As System.Windows.Forms.Label
    Friend WithEvents lNewProfileWizard As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bNextTip As System.Windows.Forms.Button
    Friend WithEvents bPreviousTip As System.Windows.Forms.Button
    Friend WithEvents lEncyclopedia As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lConfigurationWizard As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lChangeEdition As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lUpdate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lSupport As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lHomepage As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pTip As System.Windows.Forms.Panel
    Friend WithEvents picTip As System.Windows.Forms.PictureBox
    Friend WithEvents pDescription As System.Windows.Forms.Panel
    Friend WithEvents pLinks As System.Windows.Forms.Panel
    Friend WithEvents lTOD As System.Windows.Forms.Label
    Friend WithEvents lTitle As System.Windows.Forms.Label
    Friend WithEvents Chart As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents lText As System.Windows.Forms.Label
    Friend WithEvents iMoon As System.Windows.Forms.PictureBox
    Friend WithEvents lBD As System.Windows.Forms.Label
    Friend WithEvents lName As System.Windows.Forms.Label
    Friend WithEvents iZodiac As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lBD2 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lDateInfo As System.Windows.Forms.Label
    Friend WithEvents pEdition As System.Windows.Forms.PictureBox
    Friend WithEvents cbShow As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
