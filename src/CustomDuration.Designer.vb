<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomDuration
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
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.nDays = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.nHours = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.nMinutes = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.nSeconds = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UDEEndDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.bClose = New DevComponents.DotNetBar.ButtonX
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.p1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cb1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.p2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.cb2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        CType(Me.nDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDEEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.p1.SuspendLayout()
        Me.p2.SuspendLayout()
        Me.SuspendLayout()
        '
        'nDays
        '
        Me.nDays.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nDays.Location = New System.Drawing.Point(61, 9)
        Me.nDays.MaskInput = "nnnn"
        Me.nDays.MaxValue = 1000
        Me.nDays.MinValue = 0
        Me.nDays.Name = "nDays"
        Me.nDays.Size = New System.Drawing.Size(100, 21)
        Me.nDays.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.nDays.TabIndex = 0
        '
        'nHours
        '
        Me.nHours.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nHours.Location = New System.Drawing.Point(61, 37)
        Me.nHours.MaskInput = "nn"
        Me.nHours.MaxValue = 23
        Me.nHours.MinValue = 0
        Me.nHours.Name = "nHours"
        Me.nHours.Size = New System.Drawing.Size(100, 21)
        Me.nHours.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.nHours.TabIndex = 1
        '
        'nMinutes
        '
        Me.nMinutes.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nMinutes.Location = New System.Drawing.Point(61, 65)
        Me.nMinutes.MaskInput = "nn"
        Me.nMinutes.MaxValue = 59
        Me.nMinutes.MinValue = 0
        Me.nMinutes.Name = "nMinutes"
        Me.nMinutes.Size = New System.Drawing.Size(100, 21)
        Me.nMinutes.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.nMinutes.TabIndex = 2
        '
        'nSeconds
        '
        Me.nSeconds.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.nSeconds.Location = New System.Drawing.Point(61, 92)
        Me.nSeconds.MaskInput = "nn"
        Me.nSeconds.MaxValue = 59
        Me.nSeconds.MinValue = 0
        Me.nSeconds.Name = "nSeconds"
        Me.nSeconds.Size = New System.Drawing.Size(100, 21)
        Me.nSeconds.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.nSeconds.TabIndex = 3
        '
        'UDEEndDate
        '
        Me.UDEEndDate.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(137, Byte), Integer))
        Me.UDEEndDate.ButtonAppearance = appearance1
        Me.UDEEndDate.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.UDEEndDate.DateTime = New Date(2006, 2, 26, 0, 0, 0, 0)
        Me.UDEEndDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.UDEEndDate.FormatProvider = New System.Globalization.CultureInfo("ru-RU")
        Me.UDEEndDate.Location = New System.Drawing.Point(10, 11)
        Me.UDEEndDate.MaskInput = "{LOC}mm/dd/yyyy hh:mm:ss"
        Me.UDEEndDate.Name = "UDEEndDate"
        Me.UDEEndDate.Size = New System.Drawing.Size(151, 19)
        Me.UDEEndDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UDEEndDate.TabIndex = 16
        Me.UDEEndDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.UDEEndDate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UDEEndDate.Value = New Date(2006, 2, 26, 0, 0, 0, 0)
        '
        'bClose
        '
        Me.bClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.BackColor = System.Drawing.Color.Transparent
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(111, 247)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(74, 25)
        Me.bClose.TabIndex = 18
        Me.bClose.Text = "&Cancel"
        '
        'bOK
        '
        Me.bOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.BackColor = System.Drawing.Color.Transparent
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(31, 247)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(74, 25)
        Me.bOK.TabIndex = 17
        Me.bOK.Text = "&OK"
        '
        'p1
        '
        Me.p1.BackColor = System.Drawing.Color.Transparent
        Me.p1.CanvasColor = System.Drawing.SystemColors.Control
        Me.p1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.p1.Controls.Add(Me.Label4)
        Me.p1.Controls.Add(Me.Label3)
        Me.p1.Controls.Add(Me.Label2)
        Me.p1.Controls.Add(Me.Label1)
        Me.p1.Controls.Add(Me.nHours)
        Me.p1.Controls.Add(Me.nDays)
        Me.p1.Controls.Add(Me.nSeconds)
        Me.p1.Controls.Add(Me.nMinutes)
        Me.p1.Location = New System.Drawing.Point(9, 35)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(176, 127)
        '
        '
        '
        Me.p1.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.p1.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.p1.Style.BackColorGradientAngle = 90
        Me.p1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p1.Style.BorderBottomWidth = 1
        Me.p1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.p1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p1.Style.BorderLeftWidth = 1
        Me.p1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p1.Style.BorderRightWidth = 1
        Me.p1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p1.Style.BorderTopWidth = 1
        Me.p1.Style.CornerDiameter = 4
        Me.p1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.p1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.p1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.p1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.p1.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(7, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Seconds:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Minutes:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(7, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Hours:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Days:"
        '
        'cb1
        '
        Me.cb1.BackColor = System.Drawing.Color.Transparent
        Me.cb1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.cb1.Checked = True
        Me.cb1.Location = New System.Drawing.Point(9, 12)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(64, 17)
        Me.cb1.TabIndex = 20
        Me.cb1.Text = "Duration"
        '
        'p2
        '
        Me.p2.BackColor = System.Drawing.Color.Transparent
        Me.p2.CanvasColor = System.Drawing.SystemColors.Control
        Me.p2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.p2.Controls.Add(Me.UDEEndDate)
        Me.p2.Enabled = False
        Me.p2.Location = New System.Drawing.Point(9, 191)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(176, 48)
        '
        '
        '
        Me.p2.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.p2.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.p2.Style.BackColorGradientAngle = 90
        Me.p2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p2.Style.BorderBottomWidth = 1
        Me.p2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.p2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p2.Style.BorderLeftWidth = 1
        Me.p2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p2.Style.BorderRightWidth = 1
        Me.p2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.p2.Style.BorderTopWidth = 1
        Me.p2.Style.CornerDiameter = 4
        Me.p2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.p2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.p2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.p2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.p2.TabIndex = 21
        '
        'cb2
        '
        Me.cb2.BackColor = System.Drawing.Color.Transparent
        Me.cb2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.cb2.Location = New System.Drawing.Point(9, 168)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(73, 17)
        Me.cb2.TabIndex = 22
        Me.cb2.Text = "End Date"
        '
        'CustomDuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(194, 281)
        Me.Controls.Add(Me.cb2)
        Me.Controls.Add(Me.p2)
        Me.Controls.Add(Me.cb1)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bOK)
        Me.Name = "CustomDuration"
        Me.Text = "Duration"
        CType(Me.nDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDEEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.p1.ResumeLayout(False)
        Me.p1.PerformLayout()
        Me.p2.ResumeLayout(False)
        Me.p2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nDays As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nSeconds As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nMinutes As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nHours As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UDEEndDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents p1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents bClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cb1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cb2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents p2 As DevComponents.DotNetBar.Controls.GroupPanel
End Class
