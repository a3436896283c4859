<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeIntervalSelector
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
		Me.components = New System.ComponentModel.Container
		Dim DropDownEditorButton1 As Infragistics.Win.UltraWinEditors.DropDownEditorButton = New Infragistics.Win.UltraWinEditors.DropDownEditorButton
		Me.h = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
		Me.d = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
		Me.m = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
		Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
		CType(Me.h,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.d,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.m,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'h
		'
		Me.h.AutoSize = true
		Me.h.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.h.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.h.FlatMode = true
		Me.h.Location = New System.Drawing.Point(39, 0)
		Me.h.MaskInput = "nn"
		Me.h.MaxValue = 24
		Me.h.MinValue = 0
		Me.h.Name = "h"
		Me.h.Size = New System.Drawing.Size(39, 18)
		Me.h.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
		Me.h.TabIndex = 5
		Me.ToolTip.SetToolTip(Me.h, "Hours")
		'
		'd
		'
		Me.d.AutoSize = true
		Me.d.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.d.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.d.FlatMode = true
		Me.d.Location = New System.Drawing.Point(0, 0)
		Me.d.MaskInput = "nn"
		Me.d.MaxValue = 31
		Me.d.MinValue = 0
		Me.d.Name = "d"
		Me.d.Size = New System.Drawing.Size(39, 18)
		Me.d.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
		Me.d.TabIndex = 6
		Me.ToolTip.SetToolTip(Me.d, "Days")
		Me.d.Value = 1
		'
		'm
		'
		Me.m.AutoSize = true
		Me.m.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.m.ButtonsRight.Add(DropDownEditorButton1)
		Me.m.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.m.FlatMode = true
		Me.m.Location = New System.Drawing.Point(78, 0)
		Me.m.MaskInput = "nn"
		Me.m.MaxValue = 60
		Me.m.MinValue = 0
		Me.m.Name = "m"
		Me.m.Size = New System.Drawing.Size(57, 18)
		Me.m.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
		Me.m.TabIndex = 7
		Me.ToolTip.SetToolTip(Me.m, "Minutes")
		'
		'TimeIntervalSelector
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.d)
		Me.Controls.Add(Me.h)
		Me.Controls.Add(Me.m)
		Me.Name = "TimeIntervalSelector"
		Me.Size = New System.Drawing.Size(136, 18)
		CType(Me.h,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.d,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.m,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

End Sub
	Friend WithEvents h As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents d As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents m As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class
