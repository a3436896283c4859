<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits ContainerForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.lvNET = New System.Windows.Forms.Label
        Me.lvBIO = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lEULA = New System.Windows.Forms.LinkLabel
        Me.lHP = New System.Windows.Forms.LinkLabel
        Me.lSupport = New System.Windows.Forms.LinkLabel
        Me.lUpdate = New System.Windows.Forms.LinkLabel
        Me.lChangeEd = New System.Windows.Forms.LinkLabel
        Me.lSN = New System.Windows.Forms.Label
        Me.pEdition = New System.Windows.Forms.PictureBox
        CType(Me.pEdition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvNET
        '
        Me.lvNET.AutoSize = True
        Me.lvNET.BackColor = System.Drawing.Color.Transparent
        Me.lvNET.Location = New System.Drawing.Point(37, 342)
        Me.lvNET.Name = "lvNET"
        Me.lvNET.Size = New System.Drawing.Size(222, 13)
        Me.lvNET.TabIndex = 1
        Me.lvNET.Text = "Microsoft® .NET Framework: 2.0.0000.00000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lvBIO
        '
        Me.lvBIO.AutoSize = True
        Me.lvBIO.BackColor = System.Drawing.Color.Transparent
        Me.lvBIO.Location = New System.Drawing.Point(37, 315)
        Me.lvBIO.Name = "lvBIO"
        Me.lvBIO.Size = New System.Drawing.Size(192, 13)
        Me.lvBIO.TabIndex = 0
        Me.lvBIO.Text = "Biorhythms Plus! 2006: 1.0.0000.00000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(398, 315)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Licensed to: Free Edition User"
        '
        'lEULA
        '
        Me.lEULA.BackColor = System.Drawing.Color.Transparent
        Me.lEULA.Image = CType(resources.GetObject("lEULA.Image"), System.Drawing.Image)
        Me.lEULA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lEULA.Location = New System.Drawing.Point(555, 434)
        Me.lEULA.Name = "lEULA"
        Me.lEULA.Size = New System.Drawing.Size(162, 19)
        Me.lEULA.TabIndex = 0
        Me.lEULA.TabStop = True
        Me.lEULA.Text = "End User License Agreement"
        Me.lEULA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lHP
        '
        Me.lHP.BackColor = System.Drawing.Color.Transparent
        Me.lHP.Image = CType(resources.GetObject("lHP.Image"), System.Drawing.Image)
        Me.lHP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lHP.Location = New System.Drawing.Point(37, 406)
        Me.lHP.Name = "lHP"
        Me.lHP.Size = New System.Drawing.Size(180, 19)
        Me.lHP.TabIndex = 4
        Me.lHP.TabStop = True
        Me.lHP.Text = "Biorhythms Plus! 2008 Website..."
        Me.lHP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lSupport
        '
        Me.lSupport.BackColor = System.Drawing.Color.Transparent
        Me.lSupport.Image = CType(resources.GetObject("lSupport.Image"), System.Drawing.Image)
        Me.lSupport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lSupport.Location = New System.Drawing.Point(37, 434)
        Me.lSupport.Name = "lSupport"
        Me.lSupport.Size = New System.Drawing.Size(71, 19)
        Me.lSupport.TabIndex = 3
        Me.lSupport.TabStop = True
        Me.lSupport.Text = "Support..."
        Me.lSupport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lUpdate
        '
        Me.lUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lUpdate.Image = CType(resources.GetObject("lUpdate.Image"), System.Drawing.Image)
        Me.lUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lUpdate.Location = New System.Drawing.Point(322, 406)
        Me.lUpdate.Name = "lUpdate"
        Me.lUpdate.Size = New System.Drawing.Size(126, 19)
        Me.lUpdate.TabIndex = 2
        Me.lUpdate.TabStop = True
        Me.lUpdate.Text = "Check For Updates..."
        Me.lUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lChangeEd
        '
        Me.lChangeEd.BackColor = System.Drawing.Color.Transparent
        Me.lChangeEd.Image = CType(resources.GetObject("lChangeEd.Image"), System.Drawing.Image)
        Me.lChangeEd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lChangeEd.Location = New System.Drawing.Point(322, 434)
        Me.lChangeEd.Name = "lChangeEd"
        Me.lChangeEd.Size = New System.Drawing.Size(146, 19)
        Me.lChangeEd.TabIndex = 1
        Me.lChangeEd.TabStop = True
        Me.lChangeEd.Text = "Change Product Edition..."
        Me.lChangeEd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lSN
        '
        Me.lSN.AutoSize = True
        Me.lSN.BackColor = System.Drawing.Color.Transparent
        Me.lSN.Location = New System.Drawing.Point(398, 342)
        Me.lSN.Name = "lSN"
        Me.lSN.Size = New System.Drawing.Size(144, 13)
        Me.lSN.TabIndex = 5
        Me.lSN.Text = "Licensed to: Registered User"
        '
        'pEdition
        '
        Me.pEdition.BackColor = System.Drawing.Color.Transparent
        Me.pEdition.Image = My.Resources.Images.Free
        Me.pEdition.Location = New System.Drawing.Point(297, 25)
        Me.pEdition.Name = "pEdition"
        Me.pEdition.Size = New System.Drawing.Size(178, 54)
        Me.pEdition.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pEdition.TabIndex = 45
        Me.pEdition.TabStop = False
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(751, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.pEdition)
        Me.Controls.Add(Me.lSN)
        Me.Controls.Add(Me.lUpdate)
        Me.Controls.Add(Me.lSupport)
        Me.Controls.Add(Me.lChangeEd)
        Me.Controls.Add(Me.lHP)
        Me.Controls.Add(Me.lEULA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lvNET)
        Me.Controls.Add(Me.lvBIO)
        Me.Name = "About"
        Me.Text = "About Biorhythms Plus! 2008"
        CType(Me.pEdition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvNET As System.Windows.Forms.Label
    Friend WithEvents lvBIO As System.Windows.Forms.Label
    Friend WithEvents lEULA As System.Windows.Forms.LinkLabel
    Friend WithEvents lHP As System.Windows.Forms.LinkLabel
    Friend WithEvents lSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents lUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents lChangeEd As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lSN As System.Windows.Forms.Label
    Friend WithEvents pEdition As System.Windows.Forms.PictureBox
End Class
