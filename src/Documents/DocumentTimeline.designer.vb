Namespace Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentTimeline
    Inherits Valmelor.Documents.Document

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentTimeline))
        Me.TimeLine = New Janus.Windows.TimeLine.TimeLine()
        Me.jPrintDocument = New Janus.Windows.TimeLine.TimeLinePrintDocument()
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.TimeLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimeLine
        '
        Me.TimeLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TimeLine.DropDownCalendar.Name = ""
        Me.TimeLine.FirstDate = New Date(2005, 9, 11, 0, 0, 0, 0)
        Me.TimeLine.Location = New System.Drawing.Point(0, 0)
        Me.TimeLine.Name = "TimeLine"
        Me.TimeLine.Size = New System.Drawing.Size(613, 311)
        Me.TimeLine.TabIndex = 0
        Me.TimeLine.Text = "TimeLine1"
        Me.TimeLine.VisualStyle = CType(2, Janus.Windows.TimeLine.VisualStyle)
        '
        'jPrintDocument
        '
        Me.jPrintDocument.TimeLine = Me.TimeLine
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "male.png")
        Me.IL.Images.SetKeyName(1, "female.png")
        '
        'DocumentTimeline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TimeLine)
        Me.Name = "DocumentTimeline"
        Me.Size = New System.Drawing.Size(613, 311)
        CType(Me.TimeLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimeLine As Janus.Windows.TimeLine.TimeLine
    Friend WithEvents jPrintDocument As Janus.Windows.TimeLine.TimeLinePrintDocument
    Friend WithEvents IL As System.Windows.Forms.ImageList
End Class
End Namespace
