Namespace Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentJournal
    Inherits Valmelor.Documents.Document

#Region "Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Grid As Janus.Windows.GridEX.GridEX
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents jPrintDocument As Janus.Windows.GridEX.GridEXPrintDocument
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentJournal))
        Me.Grid = New Janus.Windows.GridEX.GridEX
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.jPrintDocument = New Janus.Windows.GridEX.GridEXPrintDocument
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.Grid.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Grid.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2003
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(452, 325)
        Me.Grid.TabIndex = 1
        Me.Grid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "male.png")
        Me.IL.Images.SetKeyName(1, "female.png")
        '
        'jPrintDocument
        '
        Me.jPrintDocument.GridEX = Me.Grid
        '
        'DocumentJournal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Grid)
        Me.Name = "DocumentJournal"
        Me.Size = New System.Drawing.Size(452, 325)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
