<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JournalComment
    Inherits Valmelor.ContainerForm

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
        Me.Label = New System.Windows.Forms.Label()
        Me.tComment = New System.Windows.Forms.TextBox()
        Me.bClose = New DevComponents.DotNetBar.ButtonX()
        Me.bOK = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'Label
        '
        Me.Label.BackColor = System.Drawing.Color.Transparent
        Me.Label.Location = New System.Drawing.Point(10, 10)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(241, 43)
        Me.Label.TabIndex = 2
        Me.Label.Text = "Please enter your comment for Alex Sample's Physical cycle on October 21, 2006:"
        '
        'tComment
        '
        Me.tComment.Location = New System.Drawing.Point(10, 43)
        Me.tComment.Multiline = True
        Me.tComment.Name = "tComment"
        Me.tComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tComment.Size = New System.Drawing.Size(241, 121)
        Me.tComment.TabIndex = 0
        '
        'bClose
        '
        Me.bClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.BackColor = System.Drawing.Color.Transparent
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(177, 172)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(74, 25)
        Me.bClose.TabIndex = 8
        Me.bClose.Text = "&Cancel"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(97, 172)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(74, 25)
        Me.bOK.TabIndex = 7
        Me.bOK.Text = "&OK"
        '
        'JournalComment
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(260, 206)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.tComment)
        Me.Controls.Add(Me.Label)
        Me.Name = "JournalComment"
        Me.Text = "Journal Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents tComment As System.Windows.Forms.TextBox
    Friend WithEvents bClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
End Class
