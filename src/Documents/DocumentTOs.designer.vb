Namespace Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DocumentTOs
    Inherits Document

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentTOs))
        Me.Grid = New Janus.Windows.GridEX.GridEX()
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.jPrintDocument = New Janus.Windows.GridEX.GridEXPrintDocument()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.AllowColumnDrag = False
        Me.Grid.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.Grid.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Grid.GroupByBoxVisible = False
        Me.Grid.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseFormattingStyle
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(516, 341)
        Me.Grid.TabIndex = 1
        Me.Grid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "threat.png")
        Me.IL.Images.SetKeyName(1, "opportunity.png")
        Me.IL.Images.SetKeyName(2, "male.png")
        Me.IL.Images.SetKeyName(3, "female.png")
        '
        'jPrintDocument
        '
        Me.jPrintDocument.GridEX = Me.Grid
        '
        'DocumentTOs
        '
        Me.Controls.Add(Me.Grid)
        Me.Name = "DocumentTOs"
        Me.Size = New System.Drawing.Size(516, 341)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As Janus.Windows.GridEX.GridEX
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents jPrintDocument As Janus.Windows.GridEX.GridEXPrintDocument

End Class
End Namespace
