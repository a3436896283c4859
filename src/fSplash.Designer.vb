<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class fSplash
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fSplash))
        Me.preloader = New System.Windows.Forms.PictureBox
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Status = New DevComponents.DotNetBar.PanelEx
        Me.Status2 = New DevComponents.DotNetBar.PanelEx
        Me.Copyright = New DevComponents.DotNetBar.PanelEx
        Me.TP = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBarXX1 = New Valmelor.ProgressBarXX
        Me.pEdition = New System.Windows.Forms.PictureBox
        CType(Me.preloader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pEdition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'preloader
        '
        Me.preloader.BackColor = System.Drawing.Color.Transparent
        Me.preloader.Location = New System.Drawing.Point(440, 214)
        Me.preloader.Name = "preloader"
        Me.preloader.Size = New System.Drawing.Size(32, 32)
        Me.preloader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.preloader.TabIndex = 1
        Me.preloader.TabStop = False
        Me.preloader.Visible = False
        '
        'Timer
        '
        '
        'Status
        '
        Me.Status.Location = New System.Drawing.Point(361, 283)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(146, 23)
        '
        '
        '
        Me.Status.Style.Alignment = System.Drawing.StringAlignment.Far
        Me.Status.Style.BackColor1.Alpha = CType(0, Byte)
        Me.Status.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.Status.Style.BackColor2.Alpha = CType(0, Byte)
        Me.Status.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.Status.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.Status.Style.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Status.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.Status.Style.GradientAngle = 90
        Me.Status.TabIndex = 3
        Me.Status.Text = "Version: 1.0.1000.10000"
        '
        'Status2
        '
        Me.Status2.Location = New System.Drawing.Point(137, 231)
        Me.Status2.Name = "Status2"
        Me.Status2.Size = New System.Drawing.Size(260, 23)
        '
        '
        '
        Me.Status2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Status2.Style.BackColor1.Alpha = CType(0, Byte)
        Me.Status2.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.Status2.Style.BackColor2.Alpha = CType(0, Byte)
        Me.Status2.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.Status2.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.Status2.Style.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Status2.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.Status2.Style.GradientAngle = 90
        Me.Status2.TabIndex = 4
        Me.Status2.Text = "Loading..."
        '
        'Copyright
        '
        Me.Copyright.Location = New System.Drawing.Point(189, 276)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(172, 39)
        '
        '
        '
        Me.Copyright.Style.BackColor1.Alpha = CType(0, Byte)
        Me.Copyright.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.Copyright.Style.BackColor2.Alpha = CType(0, Byte)
        Me.Copyright.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.Copyright.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.Copyright.Style.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Copyright.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.Copyright.Style.GradientAngle = 90
        Me.Copyright.TabIndex = 5
        Me.Copyright.Text = "Copyright © 2007 Valmelor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All rights reserv" & _
            "ed."
        Me.Copyright.Visible = False
        '
        'TP
        '
        Me.TP.Interval = 50
        '
        'ProgressBarXX1
        '
        Me.ProgressBarXX1.BackColor = System.Drawing.Color.Transparent
        Me.ProgressBarXX1.BackgroundImage = CType(resources.GetObject("ProgressBarXX1.BackgroundImage"), System.Drawing.Image)
        Me.ProgressBarXX1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ProgressBarXX1.Location = New System.Drawing.Point(189, 254)
        Me.ProgressBarXX1.Name = "ProgressBarXX1"
        Me.ProgressBarXX1.Size = New System.Drawing.Size(156, 13)
        Me.ProgressBarXX1.TabIndex = 6
        Me.ProgressBarXX1.Value = 0
        '
        'pEdition
        '
        Me.pEdition.BackColor = System.Drawing.Color.Transparent
        Me.pEdition.Image = My.Resources.Images.Free
        Me.pEdition.Location = New System.Drawing.Point(178, 31)
        Me.pEdition.Name = "pEdition"
        Me.pEdition.Size = New System.Drawing.Size(178, 54)
        Me.pEdition.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pEdition.TabIndex = 7
        Me.pEdition.TabStop = False
        '
        'fSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(535, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.pEdition)
        Me.Controls.Add(Me.ProgressBarXX1)
        Me.Controls.Add(Me.preloader)
        Me.Controls.Add(Me.Copyright)
        Me.Controls.Add(Me.Status2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fSplash"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.preloader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pEdition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents preloader As System.Windows.Forms.PictureBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents Status As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Status2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Copyright As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TP As System.Windows.Forms.Timer
    Friend WithEvents ProgressBarXX1 As ProgressBarXX
    Friend WithEvents pEdition As System.Windows.Forms.PictureBox
End Class ' fSplash
