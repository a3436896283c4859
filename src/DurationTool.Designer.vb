<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DurationTool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DurationTool))
        Me.Panel = New System.Windows.Forms.Panel
        Me.p1 = New System.Windows.Forms.PictureBox
        Me.p2 = New System.Windows.Forms.PictureBox
        Me.p3 = New System.Windows.Forms.PictureBox
        Me.p4 = New System.Windows.Forms.PictureBox
        Me.Track = New System.Windows.Forms.TrackBar
        Me.List = New System.Windows.Forms.ListBox
        Me.pb = New System.Windows.Forms.PictureBox
        Me.Label = New System.Windows.Forms.Label
        Me.Panel.SuspendLayout()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Track, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel.Controls.Add(Me.p1)
        Me.Panel.Controls.Add(Me.p2)
        Me.Panel.Controls.Add(Me.p3)
        Me.Panel.Controls.Add(Me.p4)
        Me.Panel.Controls.Add(Me.Track)
        Me.Panel.Location = New System.Drawing.Point(1, 144)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(139, 79)
        Me.Panel.TabIndex = 12
        '
        'p1
        '
        Me.p1.BackColor = System.Drawing.Color.Transparent
        Me.p1.Image = CType(resources.GetObject("p1.Image"), System.Drawing.Image)
        Me.p1.Location = New System.Drawing.Point(2, 5)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(32, 32)
        Me.p1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.p1.TabIndex = 4
        Me.p1.TabStop = False
        '
        'p2
        '
        Me.p2.BackColor = System.Drawing.Color.Transparent
        Me.p2.BackgroundImage = CType(resources.GetObject("p2.BackgroundImage"), System.Drawing.Image)
        Me.p2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p2.Image = CType(resources.GetObject("p2.Image"), System.Drawing.Image)
        Me.p2.Location = New System.Drawing.Point(36, 5)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(32, 32)
        Me.p2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.p2.TabIndex = 5
        Me.p2.TabStop = False
        '
        'p3
        '
        Me.p3.BackColor = System.Drawing.Color.Transparent
        Me.p3.Image = CType(resources.GetObject("p3.Image"), System.Drawing.Image)
        Me.p3.Location = New System.Drawing.Point(70, 5)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(32, 32)
        Me.p3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.p3.TabIndex = 3
        Me.p3.TabStop = False
        '
        'p4
        '
        Me.p4.BackColor = System.Drawing.Color.Transparent
        Me.p4.Image = CType(resources.GetObject("p4.Image"), System.Drawing.Image)
        Me.p4.Location = New System.Drawing.Point(104, 5)
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(32, 32)
        Me.p4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.p4.TabIndex = 2
        Me.p4.TabStop = False
        '
        'Track
        '
        Me.Track.AutoSize = False
        Me.Track.Location = New System.Drawing.Point(-1, 41)
        Me.Track.Maximum = 47
        Me.Track.Minimum = 1
        Me.Track.Name = "Track"
        Me.Track.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Track.Size = New System.Drawing.Size(143, 45)
        Me.Track.TabIndex = 0
        Me.Track.TickFrequency = 3
        Me.Track.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.Track.Value = 30
        '
        'List
        '
        Me.List.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.List.FormattingEnabled = True
        Me.List.Items.AddRange(New Object() {"1 Hour", "6 Hours", "12 Hours", "1 Day", "2 Days", "5 Days", "1 Week", "2 Weeks", "3 Weeks", "1 Month", "2 Months", "3 Months", "4 Months", "6 Months", "9 Months", "1 Year", "2 Years"})
        Me.List.Location = New System.Drawing.Point(1, 1)
        Me.List.Name = "List"
        Me.List.Size = New System.Drawing.Size(139, 143)
        Me.List.TabIndex = 11
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.Transparent
        Me.pb.BackgroundImage = CType(resources.GetObject("pb.BackgroundImage"), System.Drawing.Image)
        Me.pb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb.Image = CType(resources.GetObject("pb.Image"), System.Drawing.Image)
        Me.pb.Location = New System.Drawing.Point(40, 256)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(32, 26)
        Me.pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pb.TabIndex = 10
        Me.pb.TabStop = False
        Me.pb.Visible = False
        '
        'Label
        '
        Me.Label.Location = New System.Drawing.Point(39, 256)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(96, 20)
        Me.Label.TabIndex = 9
        Me.Label.Text = "1 Day"
        Me.Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label.Visible = False
        '
        'DurationTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Navy
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.List)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.Label)
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Name = "DurationTool"
        Me.Size = New System.Drawing.Size(141, 224)
        Me.Panel.ResumeLayout(False)
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Track, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents p1 As System.Windows.Forms.PictureBox
    Friend WithEvents p2 As System.Windows.Forms.PictureBox
    Friend WithEvents p3 As System.Windows.Forms.PictureBox
    Friend WithEvents p4 As System.Windows.Forms.PictureBox
    Friend WithEvents Track As System.Windows.Forms.TrackBar
    Friend WithEvents List As System.Windows.Forms.ListBox
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents Label As System.Windows.Forms.Label

End Class
