<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TISelector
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
        Me.STip = New DevComponents.DotNetBar.SuperTooltip
        Me.d = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.h = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.m = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        CType(Me.d, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'STip
        '
        Me.STip.DefaultFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.STip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.STip.MinimumTooltipSize = New System.Drawing.Size(150, 50)
        '
        'd
        '
        Me.d.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.d.Location = New System.Drawing.Point(0, 0)
        Me.d.MaskInput = "nnn"
        Me.d.MaxValue = 730
        Me.d.MinValue = 0
        Me.d.Name = "d"
        Me.d.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.d.Size = New System.Drawing.Size(45, 21)
        Me.d.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.STip.SetSuperTooltip(Me.d, New DevComponents.DotNetBar.SuperTooltipInfo("Days", "", "Enter number of days.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.d.TabIndex = 0
        Me.d.Value = 1
        '
        'h
        '
        Me.h.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.h.Location = New System.Drawing.Point(44, 0)
        Me.h.MaskInput = "nn"
        Me.h.MaxValue = 24
        Me.h.MinValue = 0
        Me.h.Name = "h"
        Me.h.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.h.Size = New System.Drawing.Size(45, 21)
        Me.h.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.STip.SetSuperTooltip(Me.h, New DevComponents.DotNetBar.SuperTooltipInfo("Hours", "", "Enter number of hours.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.h.TabIndex = 1
        '
        'm
        '
        Me.m.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.m.Location = New System.Drawing.Point(87, 0)
        Me.m.MaskInput = "nn"
        Me.m.MaxValue = 60
        Me.m.MinValue = 0
        Me.m.Name = "m"
        Me.m.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.m.Size = New System.Drawing.Size(45, 21)
        Me.m.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.STip.SetSuperTooltip(Me.m, New DevComponents.DotNetBar.SuperTooltipInfo("Minutes", "", "Enter number of minutes.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.m.TabIndex = 2
        '
        'TISelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.m)
        Me.Controls.Add(Me.h)
        Me.Controls.Add(Me.d)
        Me.Name = "TISelector"
        Me.Size = New System.Drawing.Size(132, 21)
        CType(Me.d, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents STip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents d As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents h As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents m As Infragistics.Win.UltraWinEditors.UltraNumericEditor

End Class
