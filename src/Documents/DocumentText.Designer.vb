Namespace Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentText
    Inherits Valmelor.Documents.Document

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
        Me.Text = New System.Windows.Forms.RichTextBox
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.Browser = New System.Windows.Forms.WebBrowser
        Me.SuspendLayout()
        '
        'Text
        '
        Me.Text.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text.HideSelection = False
        Me.Text.Location = New System.Drawing.Point(0, 0)
        Me.Text.Name = "Text"
        Me.Text.ReadOnly = True
        Me.Text.RichTextShortcutsEnabled = False
        Me.Text.Size = New System.Drawing.Size(556, 297)
        Me.Text.TabIndex = 0
        Me.Text.Text = ""
        '
        'Browser
        '
        Me.Browser.AllowNavigation = False
        Me.Browser.AllowWebBrowserDrop = False
        Me.Browser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Browser.IsWebBrowserContextMenuEnabled = False
        Me.Browser.Location = New System.Drawing.Point(0, 0)
        Me.Browser.Name = "Browser"
        Me.Browser.Size = New System.Drawing.Size(556, 297)
        Me.Browser.WebBrowserShortcutsEnabled = False
        '
        'DocumentText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Browser)
        Me.Controls.Add(Me.Text)
        Me.Name = "DocumentText"
        Me.Size = New System.Drawing.Size(556, 297)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Text As System.Windows.Forms.RichTextBox
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents Browser As System.Windows.Forms.WebBrowser

End Class
End Namespace
