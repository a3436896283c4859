<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EndDateSmallerThanStartDate
    Inherits ContainerForm

    'Form overrides dispose to clean up the component list.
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
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.cAlwaysUseSelected = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Label1 = New System.Windows.Forms.Label
        Me.oO1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.oO2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(354, 125)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(74, 25)
        Me.bOK.TabIndex = 8
        Me.bOK.Text = "&OK"
        '
        'cAlwaysUseSelected
        '
        Me.cAlwaysUseSelected.Location = New System.Drawing.Point(12, 130)
        Me.cAlwaysUseSelected.Name = "cAlwaysUseSelected"
        Me.cAlwaysUseSelected.Size = New System.Drawing.Size(167, 24)
        Me.cAlwaysUseSelected.TabIndex = 9
        Me.cAlwaysUseSelected.Text = "&Always use selected option"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(419, 34)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "The End Date you selected is smaller than current Start Date!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please choose what t" & _
            "he program should do:"
        '
        'oO1
        '
        Me.oO1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.oO1.Checked = True
        Me.oO1.Location = New System.Drawing.Point(10, 10)
        Me.oO1.Name = "oO1"
        Me.oO1.Size = New System.Drawing.Size(416, 23)
        Me.oO1.TabIndex = 10
        Me.oO1.Text = "&Shift the Start Date by Duration"
        '
        'oO2
        '
        Me.oO2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.oO2.Location = New System.Drawing.Point(10, 37)
        Me.oO2.Name = "oO2"
        Me.oO2.Size = New System.Drawing.Size(416, 23)
        Me.oO2.TabIndex = 11
        Me.oO2.Text = "&Cancel End Date change"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.oO1)
        Me.PanelEx1.Controls.Add(Me.oO2)
        Me.PanelEx1.Location = New System.Drawing.Point(12, 46)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(416, 70)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 12
        '
        'EndDateSmallerThanStartDate
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 162)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cAlwaysUseSelected)
        Me.Controls.Add(Me.bOK)
        Me.Name = "EndDateSmallerThanStartDate"
        Me.Text = "End Date Smaller Than Start Date!"
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cAlwaysUseSelected As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents oO1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents oO2 As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
