<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressBarXX
    Inherits System.Windows.Forms.UserControl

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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgressBarXX))
		Me.pValue = New System.Windows.Forms.PictureBox()
		CType(Me.pValue, System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'pValue
		'
		Me.pValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
					Or System.Windows.Forms.AnchorStyles.Left)  _
					Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.pValue.BackColor = System.Drawing.Color.Transparent
		Me.pValue.Image = CType(resources.GetObject("pValue.Image"),System.Drawing.Image)
		Me.pValue.Location = New System.Drawing.Point(0, 1)
		Me.pValue.Name = "pValue"
		Me.pValue.Size = New System.Drawing.Size(156, 11)
		Me.pValue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.pValue.TabIndex = 0
		Me.pValue.TabStop = false
		'
		'ProgressBarXX
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"),System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Controls.Add(Me.pValue)
		Me.DoubleBuffered = true
		Me.Name = "ProgressBarXX"
		Me.Size = New System.Drawing.Size(156, 13)
		CType(Me.pValue, System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

End Sub
	Friend WithEvents pValue As System.Windows.Forms.PictureBox

End Class
