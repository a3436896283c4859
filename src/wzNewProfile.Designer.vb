<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wzNewProfile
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
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(wzNewProfile))
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tName5 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tName4 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tName3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tName2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tName1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.g5 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.g4 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.g3 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.g2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.g1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.bd5 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.bd4 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.bd3 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.bd2 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.bd1 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.rbNew = New System.Windows.Forms.RadioButton()
        Me.rbExisting = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.fNew = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.fExisting = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.lStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.Pages = New System.Windows.Forms.Panel()
        Me.Tabs = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.bClose = New Valmelor.ButtonEx()
        Me.bHelp = New Valmelor.ButtonEx()
        Me.bBack = New Valmelor.ButtonEx()
        Me.bNext = New Valmelor.ButtonEx()
        Me.STip = New DevComponents.DotNetBar.SuperTooltip()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.tName5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bd5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bd4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bd3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bd2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.fExisting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel.SuspendLayout()
        Me.Pages.SuspendLayout()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        CType(Me.bClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bNext, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.tName5)
        Me.UltraTabPageControl1.Controls.Add(Me.tName4)
        Me.UltraTabPageControl1.Controls.Add(Me.tName3)
        Me.UltraTabPageControl1.Controls.Add(Me.tName2)
        Me.UltraTabPageControl1.Controls.Add(Me.tName1)
        Me.UltraTabPageControl1.Controls.Add(Me.g5)
        Me.UltraTabPageControl1.Controls.Add(Me.g4)
        Me.UltraTabPageControl1.Controls.Add(Me.g3)
        Me.UltraTabPageControl1.Controls.Add(Me.g2)
        Me.UltraTabPageControl1.Controls.Add(Me.g1)
        Me.UltraTabPageControl1.Controls.Add(Me.bd5)
        Me.UltraTabPageControl1.Controls.Add(Me.bd4)
        Me.UltraTabPageControl1.Controls.Add(Me.bd3)
        Me.UltraTabPageControl1.Controls.Add(Me.bd2)
        Me.UltraTabPageControl1.Controls.Add(Me.bd1)
        Me.UltraTabPageControl1.Controls.Add(Me.Label7)
        Me.UltraTabPageControl1.Controls.Add(Me.Label6)
        Me.UltraTabPageControl1.Controls.Add(Me.Label5)
        Me.UltraTabPageControl1.Controls.Add(Me.Label4)
        Me.UltraTabPageControl1.Controls.Add(Me.Label3)
        Me.UltraTabPageControl1.Controls.Add(Me.Label2)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(499, 235)
        '
        'tName5
        '
        Me.tName5.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.tName5.Location = New System.Drawing.Point(45, 178)
        Me.tName5.Name = "tName5"
        Me.tName5.Size = New System.Drawing.Size(201, 21)
        Me.tName5.TabIndex = 19
        '
        'tName4
        '
        Me.tName4.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.tName4.Location = New System.Drawing.Point(45, 152)
        Me.tName4.Name = "tName4"
        Me.tName4.Size = New System.Drawing.Size(201, 21)
        Me.tName4.TabIndex = 18
        '
        'tName3
        '
        Me.tName3.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.tName3.Location = New System.Drawing.Point(45, 127)
        Me.tName3.Name = "tName3"
        Me.tName3.Size = New System.Drawing.Size(201, 21)
        Me.tName3.TabIndex = 17
        '
        'tName2
        '
        Me.tName2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.tName2.Location = New System.Drawing.Point(45, 100)
        Me.tName2.Name = "tName2"
        Me.tName2.Size = New System.Drawing.Size(201, 21)
        Me.tName2.TabIndex = 16
        '
        'tName1
        '
        Me.tName1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.tName1.Location = New System.Drawing.Point(45, 74)
        Me.tName1.Name = "tName1"
        Me.tName1.Size = New System.Drawing.Size(201, 21)
        Me.tName1.TabIndex = 15
        '
        'g5
        '
        Me.g5.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.g5.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.g5.ImageList = Me.IL
        Appearance2.Image = 0
        ValueListItem1.Appearance = Appearance2
        ValueListItem1.DataValue = 1
        ValueListItem1.DisplayText = "Male"
        Appearance3.Image = 1
        ValueListItem2.Appearance = Appearance3
        ValueListItem2.DataValue = 2
        ValueListItem2.DisplayText = "Female"
        Me.g5.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.g5.Location = New System.Drawing.Point(401, 178)
        Me.g5.Name = "g5"
        Me.g5.Size = New System.Drawing.Size(78, 21)
        Me.STip.SetSuperTooltip(Me.g5, New DevComponents.DotNetBar.SuperTooltipInfo("Gender", "", "Please select person's gender." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gender is used by some analysis routines in the " & _
                    "program to make more intelligent suggestions and forecasts.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.g5.TabIndex = 14
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "male.png")
        Me.IL.Images.SetKeyName(1, "female.png")
        '
        'g4
        '
        Me.g4.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.g4.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.g4.ImageList = Me.IL
        Appearance4.Image = 0
        ValueListItem3.Appearance = Appearance4
        ValueListItem3.DataValue = 1
        ValueListItem3.DisplayText = "Male"
        Appearance5.Image = 1
        ValueListItem4.Appearance = Appearance5
        ValueListItem4.DataValue = 2
        ValueListItem4.DisplayText = "Female"
        Me.g4.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4})
        Me.g4.Location = New System.Drawing.Point(401, 152)
        Me.g4.Name = "g4"
        Me.g4.Size = New System.Drawing.Size(78, 21)
        Me.STip.SetSuperTooltip(Me.g4, New DevComponents.DotNetBar.SuperTooltipInfo("Gender", "", "Please select person's gender." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gender is used by some analysis routines in the " & _
                    "program to make more intelligent suggestions and forecasts.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.g4.TabIndex = 11
        '
        'g3
        '
        Me.g3.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.g3.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.g3.ImageList = Me.IL
        Appearance6.Image = 0
        ValueListItem5.Appearance = Appearance6
        ValueListItem5.DataValue = 1
        ValueListItem5.DisplayText = "Male"
        Appearance7.Image = 1
        ValueListItem6.Appearance = Appearance7
        ValueListItem6.DataValue = 2
        ValueListItem6.DisplayText = "Female"
        Me.g3.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6})
        Me.g3.Location = New System.Drawing.Point(401, 126)
        Me.g3.Name = "g3"
        Me.g3.Size = New System.Drawing.Size(78, 21)
        Me.STip.SetSuperTooltip(Me.g3, New DevComponents.DotNetBar.SuperTooltipInfo("Gender", "", "Please select person's gender." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gender is used by some analysis routines in the " & _
                    "program to make more intelligent suggestions and forecasts.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.g3.TabIndex = 8
        '
        'g2
        '
        Me.g2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.g2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.g2.ImageList = Me.IL
        Appearance8.Image = 0
        ValueListItem7.Appearance = Appearance8
        ValueListItem7.DataValue = 1
        ValueListItem7.DisplayText = "Male"
        Appearance9.Image = 1
        ValueListItem8.Appearance = Appearance9
        ValueListItem8.DataValue = 2
        ValueListItem8.DisplayText = "Female"
        Me.g2.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8})
        Me.g2.Location = New System.Drawing.Point(401, 100)
        Me.g2.Name = "g2"
        Me.g2.Size = New System.Drawing.Size(78, 21)
        Me.STip.SetSuperTooltip(Me.g2, New DevComponents.DotNetBar.SuperTooltipInfo("Gender", "", "Please select person's gender." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gender is used by some analysis routines in the " & _
                    "program to make more intelligent suggestions and forecasts.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.g2.TabIndex = 5
        '
        'g1
        '
        Me.g1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.g1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.g1.ImageList = Me.IL
        Appearance10.Image = "male.png"
        ValueListItem9.Appearance = Appearance10
        ValueListItem9.DataValue = 1
        ValueListItem9.DisplayText = "Male"
        Appearance1.Image = 1
        ValueListItem10.Appearance = Appearance1
        ValueListItem10.DataValue = 2
        ValueListItem10.DisplayText = "Female"
        Me.g1.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem9, ValueListItem10})
        Me.g1.Location = New System.Drawing.Point(401, 74)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(78, 21)
        Me.STip.SetSuperTooltip(Me.g1, New DevComponents.DotNetBar.SuperTooltipInfo("Gender", "", "Please select person's gender." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gender is used by some analysis routines in the " & _
                    "program to make more intelligent suggestions and forecasts.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.g1.TabIndex = 2
        '
        'bd5
        '
        Me.bd5.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.bd5.Location = New System.Drawing.Point(250, 178)
        Me.bd5.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss tt"
        Me.bd5.Name = "bd5"
        Me.bd5.Size = New System.Drawing.Size(147, 21)
        Me.bd5.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.STip.SetSuperTooltip(Me.bd5, New DevComponents.DotNetBar.SuperTooltipInfo("Birth Date & Time", "", "Please enter birth date & time of the person." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Entering bi" & _
                    "rth time will make biorhythm forecasts more accurate!", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bd5.TabIndex = 13
        '
        'bd4
        '
        Me.bd4.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.bd4.Location = New System.Drawing.Point(250, 152)
        Me.bd4.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss tt"
        Me.bd4.Name = "bd4"
        Me.bd4.Size = New System.Drawing.Size(147, 21)
        Me.bd4.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.STip.SetSuperTooltip(Me.bd4, New DevComponents.DotNetBar.SuperTooltipInfo("Birth Date & Time", "", "Please enter birth date & time of the person." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Entering bi" & _
                    "rth time will make biorhythm forecasts more accurate!", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bd4.TabIndex = 10
        '
        'bd3
        '
        Me.bd3.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.bd3.Location = New System.Drawing.Point(250, 126)
        Me.bd3.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss tt"
        Me.bd3.Name = "bd3"
        Me.bd3.Size = New System.Drawing.Size(147, 21)
        Me.bd3.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.STip.SetSuperTooltip(Me.bd3, New DevComponents.DotNetBar.SuperTooltipInfo("Birth Date & Time", "", "Please enter birth date & time of the person." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Entering bi" & _
                    "rth time will make biorhythm forecasts more accurate!", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bd3.TabIndex = 7
        '
        'bd2
        '
        Me.bd2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.bd2.Location = New System.Drawing.Point(250, 100)
        Me.bd2.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss tt"
        Me.bd2.Name = "bd2"
        Me.bd2.Size = New System.Drawing.Size(147, 21)
        Me.bd2.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.STip.SetSuperTooltip(Me.bd2, New DevComponents.DotNetBar.SuperTooltipInfo("Birth Date & Time", "", "Please enter birth date & time of the person." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Entering bi" & _
                    "rth time will make biorhythm forecasts more accurate!", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bd2.TabIndex = 4
        '
        'bd1
        '
        Me.bd1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.bd1.Location = New System.Drawing.Point(250, 74)
        Me.bd1.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss tt"
        Me.bd1.Name = "bd1"
        Me.bd1.Size = New System.Drawing.Size(147, 21)
        Me.bd1.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.STip.SetSuperTooltip(Me.bd1, New DevComponents.DotNetBar.SuperTooltipInfo("Birth Date & Time", "", "Please enter birth date & time of the person." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Entering bi" & _
                    "rth time will make biorhythm forecasts more accurate!", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bd1.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "5."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "3."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "4."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "2."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(485, 30)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Please enter full name (First Last), birth date, and gender for every individual " & _
            "for whom you want to create profiles:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "1."
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.rbNew)
        Me.UltraTabPageControl2.Controls.Add(Me.rbExisting)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl2.Controls.Add(Me.Label8)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(499, 235)
        '
        'rbNew
        '
        Me.rbNew.AutoSize = True
        Me.rbNew.Location = New System.Drawing.Point(266, 54)
        Me.rbNew.Name = "rbNew"
        Me.rbNew.Size = New System.Drawing.Size(113, 17)
        Me.STip.SetSuperTooltip(Me.rbNew, New DevComponents.DotNetBar.SuperTooltipInfo("Create New Folder", "", "Create a new folder, where new profiles will be placed.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.rbNew.TabIndex = 16
        Me.rbNew.TabStop = True
        Me.rbNew.Text = "Create New Folder"
        Me.rbNew.UseVisualStyleBackColor = True
        '
        'rbExisting
        '
        Me.rbExisting.AutoSize = True
        Me.rbExisting.Checked = True
        Me.rbExisting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbExisting.Location = New System.Drawing.Point(27, 54)
        Me.rbExisting.Name = "rbExisting"
        Me.rbExisting.Size = New System.Drawing.Size(115, 17)
        Me.STip.SetSuperTooltip(Me.rbExisting, New DevComponents.DotNetBar.SuperTooltipInfo("Use Existing Folder", "", "Place new profiles in one of the existing folders.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.rbExisting.TabIndex = 15
        Me.rbExisting.TabStop = True
        Me.rbExisting.Text = "Use Existing Folder"
        Me.rbExisting.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fNew)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(260, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(214, 73)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'fNew
        '
        Me.fNew.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.fNew.Location = New System.Drawing.Point(12, 26)
        Me.fNew.Name = "fNew"
        Me.fNew.Size = New System.Drawing.Size(189, 21)
        Me.fNew.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.fExisting)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(214, 74)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'fExisting
        '
        Me.fExisting.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.fExisting.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.fExisting.Location = New System.Drawing.Point(61, 26)
        Me.fExisting.Name = "fExisting"
        Me.fExisting.Size = New System.Drawing.Size(142, 21)
        Me.STip.SetSuperTooltip(Me.fExisting, New DevComponents.DotNetBar.SuperTooltipInfo("Select Folder", "", "Select existing folder from the list.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.fExisting.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Folder:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(11, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(485, 30)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Please select the folder where you want to store profiles:"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox3)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(499, 235)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.pb)
        Me.GroupBox3.Controls.Add(Me.lStatus)
        Me.GroupBox3.Location = New System.Drawing.Point(37, 47)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(425, 144)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(23, 80)
        Me.pb.Maximum = 5
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(374, 27)
        Me.pb.TabIndex = 1
        '
        'lStatus
        '
        Me.lStatus.Location = New System.Drawing.Point(97, 26)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(231, 30)
        Me.lStatus.TabIndex = 0
        Me.lStatus.Text = "Creating profiles..."
        Me.lStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(169, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(310, 98)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "This wizard will help you create new profiles for people whose biorhythms you wan" & _
            "t to investigate using this program!"
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.Color.White
        Me.Panel.BackgroundImage = CType(resources.GetObject("Panel.BackgroundImage"), System.Drawing.Image)
        Me.Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel.Controls.Add(Me.Pages)
        Me.Panel.Controls.Add(Me.Label1)
        Me.Panel.Controls.Add(Me.bClose)
        Me.Panel.Controls.Add(Me.bHelp)
        Me.Panel.Controls.Add(Me.bBack)
        Me.Panel.Controls.Add(Me.bNext)
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(1, 1)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(499, 387)
        Me.Panel.TabIndex = 5
        '
        'Pages
        '
        Me.Pages.BackColor = System.Drawing.Color.White
        Me.Pages.BackgroundImage = CType(resources.GetObject("Pages.BackgroundImage"), System.Drawing.Image)
        Me.Pages.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Pages.Controls.Add(Me.Tabs)
        Me.Pages.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pages.Location = New System.Drawing.Point(0, 0)
        Me.Pages.Name = "Pages"
        Me.Pages.Size = New System.Drawing.Size(499, 309)
        Me.Pages.TabIndex = 5
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl1)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl2)
        Me.Tabs.Controls.Add(Me.UltraTabPageControl3)
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Tabs.Location = New System.Drawing.Point(0, 74)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.Tabs.Size = New System.Drawing.Size(499, 235)
        Me.Tabs.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2003
        Me.Tabs.TabIndex = 5
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "tab1"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "tab2"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "tab3"
        Me.Tabs.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(499, 235)
        '
        'bClose
        '
        Me.bClose.BackColor = System.Drawing.Color.Transparent
        Me.bClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bClose.ForeColor = System.Drawing.Color.Transparent
        Me.bClose.HoverImage = CType(resources.GetObject("bClose.HoverImage"), System.Drawing.Image)
        Me.bClose.Image = CType(resources.GetObject("bClose.Image"), System.Drawing.Image)
        Me.bClose.Location = New System.Drawing.Point(14, 321)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(48, 48)
        Me.STip.SetSuperTooltip(Me.bClose, New DevComponents.DotNetBar.SuperTooltipInfo("Close Wizard", "", "Quit this wizard." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Changes you made will not be saved when you qui" & _
                    "t.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bClose.TabIndex = 2
        Me.bClose.TabStop = False
        '
        'bHelp
        '
        Me.bHelp.BackColor = System.Drawing.Color.Transparent
        Me.bHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bHelp.ForeColor = System.Drawing.Color.Transparent
        Me.bHelp.HoverImage = CType(resources.GetObject("bHelp.HoverImage"), System.Drawing.Image)
        Me.bHelp.Image = CType(resources.GetObject("bHelp.Image"), System.Drawing.Image)
        Me.bHelp.Location = New System.Drawing.Point(68, 321)
        Me.bHelp.Name = "bHelp"
        Me.bHelp.Size = New System.Drawing.Size(48, 48)
        Me.STip.SetSuperTooltip(Me.bHelp, New DevComponents.DotNetBar.SuperTooltipInfo("Help", "", "Open help topic about this wizard.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bHelp.TabIndex = 3
        Me.bHelp.TabStop = False
        Me.bHelp.Visible = False
        '
        'bBack
        '
        Me.bBack.BackColor = System.Drawing.Color.Transparent
        Me.bBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bBack.ForeColor = System.Drawing.Color.Transparent
        Me.bBack.HoverImage = CType(resources.GetObject("bBack.HoverImage"), System.Drawing.Image)
        Me.bBack.Image = CType(resources.GetObject("bBack.Image"), System.Drawing.Image)
        Me.bBack.Location = New System.Drawing.Point(380, 321)
        Me.bBack.Name = "bBack"
        Me.bBack.Size = New System.Drawing.Size(48, 48)
        Me.STip.SetSuperTooltip(Me.bBack, New DevComponents.DotNetBar.SuperTooltipInfo("Back", "", "Go back to the previous page.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bBack.TabIndex = 1
        Me.bBack.TabStop = False
        Me.bBack.Visible = False
        '
        'bNext
        '
        Me.bNext.BackColor = System.Drawing.Color.Transparent
        Me.bNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bNext.ForeColor = System.Drawing.Color.Transparent
        Me.bNext.HoverImage = CType(resources.GetObject("bNext.HoverImage"), System.Drawing.Image)
        Me.bNext.Image = CType(resources.GetObject("bNext.Image"), System.Drawing.Image)
        Me.bNext.Location = New System.Drawing.Point(434, 321)
        Me.bNext.Name = "bNext"
        Me.bNext.Size = New System.Drawing.Size(48, 48)
        Me.STip.SetSuperTooltip(Me.bNext, New DevComponents.DotNetBar.SuperTooltipInfo("Next", "", "Go to the next page.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.bNext.TabIndex = 0
        Me.bNext.TabStop = False
        '
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        '
        'wzNewProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(501, 389)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "wzNewProfile"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "New Profile Wizard"
        Me.TopMost = True
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.tName5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bd5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bd4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bd3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bd2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.fNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.fExisting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel.ResumeLayout(False)
        Me.Pages.ResumeLayout(False)
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        CType(Me.bClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bNext, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bNext As ButtonEx
    Friend WithEvents bBack As ButtonEx
    Friend WithEvents bClose As ButtonEx
    Friend WithEvents bHelp As ButtonEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents Pages As System.Windows.Forms.Panel
    Friend WithEvents Tabs As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bd5 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents bd4 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents bd3 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents bd2 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents bd1 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents g5 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents g4 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents g3 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents g2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents g1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rbNew As System.Windows.Forms.RadioButton
    Friend WithEvents rbExisting As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fExisting As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lStatus As System.Windows.Forms.Label
    Friend WithEvents tName1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tName5 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tName4 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tName3 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tName2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents fNew As Infragistics.Win.UltraWinEditors.UltraTextEditor
End Class
