<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoPane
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InfoPane))
        Dim PaintElement4 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement()
        Dim GradientEffect4 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.lZodiacName = New System.Windows.Forms.Label()
        Me.iProfile = New System.Windows.Forms.PictureBox()
        Me.iZodiac = New System.Windows.Forms.PictureBox()
        Me.iNum = New System.Windows.Forms.PictureBox()
        Me.lProfile = New System.Windows.Forms.Label()
        Me.lNums = New System.Windows.Forms.Label()
        Me.lProfileName = New System.Windows.Forms.Label()
        Me.lZodiac = New System.Windows.Forms.Label()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.lMoonName = New System.Windows.Forms.Label()
        Me.lDate = New System.Windows.Forms.Label()
        Me.iNum2 = New System.Windows.Forms.PictureBox()
        Me.iMoon = New System.Windows.Forms.PictureBox()
        Me.iAge = New System.Windows.Forms.PictureBox()
        Me.lAge = New System.Windows.Forms.Label()
        Me.lMoon = New System.Windows.Forms.Label()
        Me.lNums2 = New System.Windows.Forms.Label()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Chart = New Infragistics.Win.UltraWinChart.UltraChart()
        Me.STip = New DevComponents.DotNetBar.SuperTooltip()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.iProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iZodiac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        CType(Me.iNum2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iMoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iAge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel3.SuspendLayout()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupPanel1
        '
        Me.GroupPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupPanel1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.lZodiacName)
        Me.GroupPanel1.Controls.Add(Me.iProfile)
        Me.GroupPanel1.Controls.Add(Me.iZodiac)
        Me.GroupPanel1.Controls.Add(Me.iNum)
        Me.GroupPanel1.Controls.Add(Me.lProfile)
        Me.GroupPanel1.Controls.Add(Me.lNums)
        Me.GroupPanel1.Controls.Add(Me.lProfileName)
        Me.GroupPanel1.Controls.Add(Me.lZodiac)
        Me.GroupPanel1.Location = New System.Drawing.Point(3, 3)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(205, 205)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor = System.Drawing.Color.White
        Me.GroupPanel1.Style.BackColor2 = System.Drawing.Color.White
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
        Me.GroupPanel1.TabIndex = 0
        '
        'lZodiacName
        '
        Me.lZodiacName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lZodiacName.BackColor = System.Drawing.Color.Transparent
        Me.lZodiacName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lZodiacName.Location = New System.Drawing.Point(65, 73)
        Me.lZodiacName.Name = "lZodiacName"
        Me.lZodiacName.Size = New System.Drawing.Size(129, 16)
        Me.lZodiacName.TabIndex = 19
        Me.lZodiacName.Text = "Zodiac"
        '
        'iProfile
        '
        Me.iProfile.BackColor = System.Drawing.Color.Transparent
        Me.iProfile.Image = CType(resources.GetObject("iProfile.Image"), System.Drawing.Image)
        Me.iProfile.Location = New System.Drawing.Point(7, 7)
        Me.iProfile.Name = "iProfile"
        Me.iProfile.Size = New System.Drawing.Size(52, 52)
        Me.iProfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iProfile.TabIndex = 18
        Me.iProfile.TabStop = False
        '
        'iZodiac
        '
        Me.iZodiac.BackColor = System.Drawing.Color.Transparent
        Me.iZodiac.Image = CType(resources.GetObject("iZodiac.Image"), System.Drawing.Image)
        Me.iZodiac.Location = New System.Drawing.Point(7, 73)
        Me.iZodiac.Name = "iZodiac"
        Me.iZodiac.Size = New System.Drawing.Size(52, 52)
        Me.iZodiac.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iZodiac.TabIndex = 17
        Me.iZodiac.TabStop = False
        '
        'iNum
        '
        Me.iNum.BackColor = System.Drawing.Color.Transparent
        Me.iNum.Image = CType(resources.GetObject("iNum.Image"), System.Drawing.Image)
        Me.iNum.Location = New System.Drawing.Point(7, 139)
        Me.iNum.Name = "iNum"
        Me.iNum.Size = New System.Drawing.Size(52, 52)
        Me.iNum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iNum.TabIndex = 1
        Me.iNum.TabStop = False
        '
        'lProfile
        '
        Me.lProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lProfile.BackColor = System.Drawing.Color.Transparent
        Me.lProfile.Location = New System.Drawing.Point(65, 23)
        Me.lProfile.Name = "lProfile"
        Me.lProfile.Size = New System.Drawing.Size(129, 36)
        Me.lProfile.TabIndex = 16
        Me.lProfile.Text = "Zodiac"
        '
        'lNums
        '
        Me.lNums.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lNums.BackColor = System.Drawing.Color.Transparent
        Me.lNums.Location = New System.Drawing.Point(65, 139)
        Me.lNums.Name = "lNums"
        Me.lNums.Size = New System.Drawing.Size(129, 52)
        Me.lNums.TabIndex = 15
        Me.lNums.Text = "Zodiac"
        '
        'lProfileName
        '
        Me.lProfileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lProfileName.BackColor = System.Drawing.Color.Transparent
        Me.lProfileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lProfileName.Location = New System.Drawing.Point(65, 7)
        Me.lProfileName.Name = "lProfileName"
        Me.lProfileName.Size = New System.Drawing.Size(129, 16)
        Me.lProfileName.TabIndex = 13
        Me.lProfileName.Text = "Zodiac"
        '
        'lZodiac
        '
        Me.lZodiac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lZodiac.BackColor = System.Drawing.Color.Transparent
        Me.lZodiac.Location = New System.Drawing.Point(65, 89)
        Me.lZodiac.Name = "lZodiac"
        Me.lZodiac.Size = New System.Drawing.Size(129, 36)
        Me.lZodiac.TabIndex = 11
        Me.lZodiac.Text = "Zodiac"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.lMoonName)
        Me.GroupPanel2.Controls.Add(Me.lDate)
        Me.GroupPanel2.Controls.Add(Me.iNum2)
        Me.GroupPanel2.Controls.Add(Me.iMoon)
        Me.GroupPanel2.Controls.Add(Me.iAge)
        Me.GroupPanel2.Controls.Add(Me.lAge)
        Me.GroupPanel2.Controls.Add(Me.lMoon)
        Me.GroupPanel2.Controls.Add(Me.lNums2)
        Me.GroupPanel2.Location = New System.Drawing.Point(211, 3)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(205, 205)
        '
        '
        '
        Me.GroupPanel2.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel2.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 7
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.TabIndex = 1
        '
        'lMoonName
        '
        Me.lMoonName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lMoonName.BackColor = System.Drawing.Color.Transparent
        Me.lMoonName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lMoonName.Location = New System.Drawing.Point(65, 73)
        Me.lMoonName.Name = "lMoonName"
        Me.lMoonName.Size = New System.Drawing.Size(129, 16)
        Me.lMoonName.TabIndex = 21
        Me.lMoonName.Text = "Zodiac"
        '
        'lDate
        '
        Me.lDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lDate.BackColor = System.Drawing.Color.Transparent
        Me.lDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lDate.Location = New System.Drawing.Point(65, 7)
        Me.lDate.Name = "lDate"
        Me.lDate.Size = New System.Drawing.Size(129, 16)
        Me.lDate.TabIndex = 20
        Me.lDate.Text = "Zodiac"
        '
        'iNum2
        '
        Me.iNum2.BackColor = System.Drawing.Color.Transparent
        Me.iNum2.Image = CType(resources.GetObject("iNum2.Image"), System.Drawing.Image)
        Me.iNum2.Location = New System.Drawing.Point(7, 139)
        Me.iNum2.Name = "iNum2"
        Me.iNum2.Size = New System.Drawing.Size(52, 52)
        Me.iNum2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iNum2.TabIndex = 1
        Me.iNum2.TabStop = False
        '
        'iMoon
        '
        Me.iMoon.BackColor = System.Drawing.Color.Transparent
        Me.iMoon.Image = CType(resources.GetObject("iMoon.Image"), System.Drawing.Image)
        Me.iMoon.Location = New System.Drawing.Point(7, 73)
        Me.iMoon.Name = "iMoon"
        Me.iMoon.Size = New System.Drawing.Size(52, 52)
        Me.iMoon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iMoon.TabIndex = 1
        Me.iMoon.TabStop = False
        '
        'iAge
        '
        Me.iAge.BackColor = System.Drawing.Color.Transparent
        Me.iAge.Image = CType(resources.GetObject("iAge.Image"), System.Drawing.Image)
        Me.iAge.Location = New System.Drawing.Point(7, 7)
        Me.iAge.Name = "iAge"
        Me.iAge.Size = New System.Drawing.Size(52, 52)
        Me.iAge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iAge.TabIndex = 1
        Me.iAge.TabStop = False
        '
        'lAge
        '
        Me.lAge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lAge.BackColor = System.Drawing.Color.Transparent
        Me.lAge.Location = New System.Drawing.Point(65, 23)
        Me.lAge.Name = "lAge"
        Me.lAge.Size = New System.Drawing.Size(129, 36)
        Me.lAge.TabIndex = 19
        Me.lAge.Text = "Zodiac"
        '
        'lMoon
        '
        Me.lMoon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lMoon.BackColor = System.Drawing.Color.Transparent
        Me.lMoon.Location = New System.Drawing.Point(65, 89)
        Me.lMoon.Name = "lMoon"
        Me.lMoon.Size = New System.Drawing.Size(129, 36)
        Me.lMoon.TabIndex = 18
        Me.lMoon.Text = "Zodiac"
        '
        'lNums2
        '
        Me.lNums2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lNums2.BackColor = System.Drawing.Color.Transparent
        Me.lNums2.Location = New System.Drawing.Point(65, 139)
        Me.lNums2.Name = "lNums2"
        Me.lNums2.Size = New System.Drawing.Size(129, 52)
        Me.lNums2.TabIndex = 17
        Me.lNums2.Text = "Zodiac"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupPanel3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.Chart)
        Me.GroupPanel3.Location = New System.Drawing.Point(419, 3)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(373, 205)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor = System.Drawing.Color.White
        Me.GroupPanel3.Style.BackColor2 = System.Drawing.Color.White
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 7
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel3.TabIndex = 2
        '
        'Chart
        '
        Me.Chart.AcceptsFocus = False
        Me.Chart.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PaintElement4.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Chart.Axis.PE = PaintElement4
        Me.Chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.Chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.X.Labels.SeriesLabels.OrientationAngle = 90
        Me.Chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.Visible = False
        Me.Chart.Axis.X.LineThickness = 1
        Me.Chart.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X.MajorGridLines.Visible = True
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
        Me.Chart.Axis.X2.MajorGridLines.Visible = True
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
        Me.Chart.Axis.Y.LineThickness = 1
        Me.Chart.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y.MajorGridLines.Visible = True
        Me.Chart.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y.MinorGridLines.Visible = True
        Me.Chart.Axis.Y.RangeMax = 100.0R
        Me.Chart.Axis.Y.RangeMin = -100.0R
        Me.Chart.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom
        Me.Chart.Axis.Y.Visible = True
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
        Me.Chart.Axis.Y2.MajorGridLines.Visible = True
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
        Me.Chart.Axis.Z2.MajorGridLines.Visible = True
        Me.Chart.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z2.MinorGridLines.Visible = False
        Me.Chart.Axis.Z2.Visible = False
        Me.Chart.Border.Thickness = 0
        Me.Chart.ColorModel.AlphaLevel = CType(150, Byte)
        Me.Chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.Chart.Data.EmptyStyle.LineStyle.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash
        Me.Chart.Dock = System.Windows.Forms.DockStyle.Fill
        GradientEffect4.Style = Infragistics.UltraChart.Shared.Styles.GradientStyle.PathRectangle
        Me.Chart.Effects.Effects.Add(GradientEffect4)
        Me.Chart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chart.Legend.AlphaLevel = CType(220, Byte)
        Me.Chart.Legend.BackgroundColor = System.Drawing.Color.White
        Me.Chart.Legend.BorderThickness = 0
        Me.Chart.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Right
        Me.Chart.Legend.Margins.Bottom = 0
        Me.Chart.Legend.Margins.Left = 0
        Me.Chart.Legend.Margins.Right = 0
        Me.Chart.Legend.Margins.Top = 0
        Me.Chart.Legend.SpanPercentage = 16
        Me.Chart.Location = New System.Drawing.Point(0, 0)
        Me.Chart.Name = "Chart"
        Me.Chart.Size = New System.Drawing.Size(365, 197)
        Me.Chart.TabIndex = 5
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
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        '
        'InfoPane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.Name = "InfoPane"
        Me.Size = New System.Drawing.Size(795, 211)
        Me.GroupPanel1.ResumeLayout(False)
        CType(Me.iProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iZodiac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        CType(Me.iNum2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iMoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iAge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel3.ResumeLayout(False)
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Chart As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents lZodiac As System.Windows.Forms.Label
    Friend WithEvents lProfileName As System.Windows.Forms.Label
    Friend WithEvents lNums As System.Windows.Forms.Label
    Friend WithEvents iNum As System.Windows.Forms.PictureBox
    Friend WithEvents lMoon As System.Windows.Forms.Label
    Friend WithEvents lNums2 As System.Windows.Forms.Label
    Friend WithEvents iNum2 As System.Windows.Forms.PictureBox
    Friend WithEvents iMoon As System.Windows.Forms.PictureBox
    Friend WithEvents lProfile As System.Windows.Forms.Label
    Friend WithEvents iAge As System.Windows.Forms.PictureBox
    Friend WithEvents lAge As System.Windows.Forms.Label
    Friend WithEvents iProfile As System.Windows.Forms.PictureBox
    Friend WithEvents iZodiac As System.Windows.Forms.PictureBox
    Friend WithEvents lDate As System.Windows.Forms.Label
    Friend WithEvents lZodiacName As System.Windows.Forms.Label
    Friend WithEvents lMoonName As System.Windows.Forms.Label

End Class
