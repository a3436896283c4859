<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfileInfo))
        Me.iZodiac = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.iMoon = New System.Windows.Forms.PictureBox
        Me.lDate = New System.Windows.Forms.Label
        Me.lText = New System.Windows.Forms.Label
        Me.Tip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.STip = New DevComponents.DotNetBar.SuperTooltip
        Me.cbLived = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lNum = New System.Windows.Forms.Label
        CType(Me.iZodiac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iMoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbLived, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'iZodiac
        '
        Me.iZodiac.BackColor = System.Drawing.Color.Transparent
        Me.iZodiac.Image = CType(resources.GetObject("iZodiac.Image"), System.Drawing.Image)
        Me.iZodiac.Location = New System.Drawing.Point(0, 24)
        Me.iZodiac.Name = "iZodiac"
        Me.iZodiac.Size = New System.Drawing.Size(54, 53)
        Me.iZodiac.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iZodiac.TabIndex = 0
        Me.iZodiac.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(285, 71)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'iMoon
        '
        Me.iMoon.BackColor = System.Drawing.Color.Transparent
        Me.iMoon.Image = CType(resources.GetObject("iMoon.Image"), System.Drawing.Image)
        Me.iMoon.Location = New System.Drawing.Point(0, 79)
        Me.iMoon.Name = "iMoon"
        Me.iMoon.Size = New System.Drawing.Size(54, 53)
        Me.iMoon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.iMoon.TabIndex = 6
        Me.iMoon.TabStop = False
        '
        'lDate
        '
        Me.lDate.AutoSize = True
        Me.lDate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDate.Location = New System.Drawing.Point(203, 54)
        Me.lDate.Name = "lDate"
        Me.lDate.Size = New System.Drawing.Size(134, 14)
        Me.lDate.TabIndex = 7
        Me.lDate.Text = "September 25, 2005"
        Me.lDate.Visible = False
        '
        'lText
        '
        Me.lText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lText.BackColor = System.Drawing.Color.Transparent
        Me.lText.Location = New System.Drawing.Point(57, 79)
        Me.lText.Name = "lText"
        Me.lText.Size = New System.Drawing.Size(356, 90)
        Me.lText.TabIndex = 8
        Me.lText.Text = "You should be fine today! Just remember not to do dangerous things and you will be" & _
            " fine. You should also try to visit your friends today."
        '
        'Tip
        '
        Me.Tip.ContainingControl = Me
        Me.Tip.ToolTipImage = Infragistics.Win.ToolTipImage.Info
        '
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        '
        'cbLived
        '
        Me.cbLived.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cbLived.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cbLived.Location = New System.Drawing.Point(93, 3)
        Me.cbLived.Name = "cbLived"
        Me.cbLived.Size = New System.Drawing.Size(285, 21)
        Me.cbLived.TabIndex = 9
        '
        'lNum
        '
        Me.lNum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lNum.BackColor = System.Drawing.Color.Transparent
        Me.lNum.Location = New System.Drawing.Point(57, 25)
        Me.lNum.Name = "lNum"
        Me.lNum.Size = New System.Drawing.Size(356, 52)
        Me.lNum.TabIndex = 10
        Me.lNum.Text = "Nums"
        '
        'ProfileInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lNum)
        Me.Controls.Add(Me.cbLived)
        Me.Controls.Add(Me.lText)
        Me.Controls.Add(Me.lDate)
        Me.Controls.Add(Me.iMoon)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.iZodiac)
        Me.Name = "ProfileInfo"
        Me.Size = New System.Drawing.Size(413, 157)
        CType(Me.iZodiac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iMoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbLived, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents iZodiac As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents iMoon As System.Windows.Forms.PictureBox
    Friend WithEvents lDate As System.Windows.Forms.Label
    Friend WithEvents lText As System.Windows.Forms.Label
    Friend WithEvents Tip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents cbLived As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lNum As System.Windows.Forms.Label

End Class
