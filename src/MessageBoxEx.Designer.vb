<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MessageBoxEx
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageBoxEx))
        Me.Panel = New System.Windows.Forms.Panel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.b1 = New DevComponents.DotNetBar.ButtonX
        Me.b2 = New DevComponents.DotNetBar.ButtonX
        Me.b3 = New DevComponents.DotNetBar.ButtonX
        Me.lText = New System.Windows.Forms.Label
        Me.pIcon = New System.Windows.Forms.PictureBox
        Me.ILIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.cbDSA = New System.Windows.Forms.CheckBox
        Me.Panel.SuspendLayout()
        Me.PanelB.SuspendLayout()
        CType(Me.pIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.Color.White
        Me.Panel.Controls.Add(Me.cbDSA)
        Me.Panel.Controls.Add(Me.pIcon)
        Me.Panel.Controls.Add(Me.lText)
        Me.Panel.Controls.Add(Me.PanelB)
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(1, 1)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(373, 159)
        Me.Panel.TabIndex = 0
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.b3)
        Me.PanelB.Controls.Add(Me.b2)
        Me.PanelB.Controls.Add(Me.b1)
        Me.PanelB.Location = New System.Drawing.Point(3, 94)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(367, 34)
        Me.PanelB.TabIndex = 0
        '
        'b1
        '
        Me.b1.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.b1.Location = New System.Drawing.Point(14, 6)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(74, 25)
        Me.b1.TabIndex = 7
        Me.b1.Text = "button"
        '
        'b2
        '
        Me.b2.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.b2.Location = New System.Drawing.Point(94, 6)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(74, 25)
        Me.b2.TabIndex = 8
        Me.b2.Text = "button"
        '
        'b3
        '
        Me.b3.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.b3.Location = New System.Drawing.Point(174, 6)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(74, 25)
        Me.b3.TabIndex = 9
        Me.b3.Text = "button"
        '
        'lText
        '
        Me.lText.Location = New System.Drawing.Point(80, 10)
        Me.lText.Name = "lText"
        Me.lText.Size = New System.Drawing.Size(290, 81)
        Me.lText.TabIndex = 1
        Me.lText.Text = "Label1"
        '
        'pIcon
        '
        Me.pIcon.Image = CType(resources.GetObject("pIcon.Image"), System.Drawing.Image)
        Me.pIcon.Location = New System.Drawing.Point(10, 16)
        Me.pIcon.Name = "pIcon"
        Me.pIcon.Size = New System.Drawing.Size(64, 64)
        Me.pIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pIcon.TabIndex = 2
        Me.pIcon.TabStop = False
        '
        'ILIcon
        '
        Me.ILIcon.ImageStream = CType(resources.GetObject("ILIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.ILIcon.Images.SetKeyName(0, "info.png")
        Me.ILIcon.Images.SetKeyName(1, "exclamation.png")
        Me.ILIcon.Images.SetKeyName(2, "error.png")
        Me.ILIcon.Images.SetKeyName(3, "question.png")
        '
        'cbDSA
        '
        Me.cbDSA.AutoSize = True
        Me.cbDSA.Location = New System.Drawing.Point(10, 135)
        Me.cbDSA.Name = "cbDSA"
        Me.cbDSA.Size = New System.Drawing.Size(189, 17)
        Me.cbDSA.TabIndex = 3
        Me.cbDSA.Text = "Don't show me this message again"
        Me.cbDSA.UseVisualStyleBackColor = True
        '
        'MessageBoxEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(375, 161)
        Me.Controls.Add(Me.Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MessageBoxEx"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MessageBoxEx"
        Me.TopMost = True
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.PanelB.ResumeLayout(False)
        CType(Me.pIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents b3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ILIcon As System.Windows.Forms.ImageList
    Friend WithEvents lText As System.Windows.Forms.Label
    Friend WithEvents pIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cbDSA As System.Windows.Forms.CheckBox
End Class
