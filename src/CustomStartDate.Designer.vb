<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomStartDate
    Inherits ContainerForm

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
        Dim ButtonX1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("bnow")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonX2 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("bcopy")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonX3 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("bpaste")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonX4 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("bnow")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonX5 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("bcopy")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonX6 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("bpaste")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.bClose = New DevComponents.DotNetBar.ButtonX
        Me.bOK = New DevComponents.DotNetBar.ButtonX
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.STime = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label3 = New System.Windows.Forms.Label
        Me.TZ = New Infragistics.Win.UltraWinEditors.UltraTimeZoneEditor
        CType(Me.SDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.STime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bClose
        '
        Me.bClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.BackColor = System.Drawing.Color.Transparent
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(213, 96)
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
        Me.bOK.Location = New System.Drawing.Point(133, 96)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(74, 25)
        Me.bOK.TabIndex = 7
        Me.bOK.Text = "&OK"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Time Zone:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Start Date:"
        '
        'SDate
        '
        Appearance9.FontData.Name = "Webdings"
        Appearance9.FontData.SizeInPoints = 13.0!
        Appearance9.TextHAlignAsString = "Center"
        Appearance9.TextVAlignAsString = "Middle"
        ButtonX1.Appearance = Appearance9
        ButtonX1.Key = "bnow"
        ButtonX1.Text = "~"
        ButtonX1.Width = 19
        Appearance10.FontData.Name = "Wingdings 2"
        Appearance10.FontData.SizeInPoints = 12.0!
        Appearance10.TextHAlignAsString = "Center"
        Appearance10.TextVAlignAsString = "Middle"
        ButtonX2.Appearance = Appearance10
        ButtonX2.Key = "bcopy"
        ButtonX2.Text = "+"
        ButtonX2.Width = 19
        Appearance11.FontData.Name = "Webdings"
        Appearance11.FontData.SizeInPoints = 13.0!
        Appearance11.TextHAlignAsString = "Center"
        Appearance11.TextVAlignAsString = "Middle"
        ButtonX3.Appearance = Appearance11
        ButtonX3.Key = "bpaste"
        ButtonX3.Text = "¤"
        ButtonX3.Width = 19
        Me.SDate.ButtonsRight.Add(ButtonX1)
        Me.SDate.ButtonsRight.Add(ButtonX2)
        Me.SDate.ButtonsRight.Add(ButtonX3)
        Me.SDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.SDate.Location = New System.Drawing.Point(79, 39)
        Me.SDate.MaskInput = "{LOC}mm/dd/yyyy"
        Me.SDate.Name = "SDate"
        Me.SDate.Size = New System.Drawing.Size(208, 21)
        Me.SDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.SDate.TabIndex = 12
        '
        'STime
        '
        Appearance7.FontData.Name = "Webdings"
        Appearance7.FontData.SizeInPoints = 13.0!
        Appearance7.TextHAlignAsString = "Center"
        Appearance7.TextVAlignAsString = "Middle"
        ButtonX4.Appearance = Appearance7
        ButtonX4.Key = "bnow"
        ButtonX4.Text = "~"
        ButtonX4.Width = 19
        Appearance8.FontData.Name = "Wingdings 2"
        Appearance8.FontData.SizeInPoints = 12.0!
        Appearance8.TextHAlignAsString = "Center"
        Appearance8.TextVAlignAsString = "Top"
        ButtonX5.Appearance = Appearance8
        ButtonX5.Key = "bcopy"
        ButtonX5.Text = "+"
        ButtonX5.Width = 19
        Appearance12.FontData.Name = "Webdings"
        Appearance12.FontData.SizeInPoints = 13.0!
        Appearance12.TextHAlignAsString = "Center"
        Appearance12.TextVAlignAsString = "Middle"
        ButtonX6.Appearance = Appearance12
        ButtonX6.Key = "bpaste"
        ButtonX6.Text = "¤"
        ButtonX6.Width = 19
        Me.STime.ButtonsRight.Add(ButtonX4)
        Me.STime.ButtonsRight.Add(ButtonX5)
        Me.STime.ButtonsRight.Add(ButtonX6)
        Me.STime.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.STime.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.STime.Location = New System.Drawing.Point(79, 66)
        Me.STime.MaskInput = "{longtime}"
        Me.STime.Name = "STime"
        Me.STime.Size = New System.Drawing.Size(208, 21)
        Me.STime.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.STime.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Start Time:"
        '
        'TZ
        '
        Me.TZ.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.TZ.Location = New System.Drawing.Point(79, 12)
        Me.TZ.Name = "TZ"
        Me.TZ.Size = New System.Drawing.Size(208, 21)
        Me.TZ.TabIndex = 21
        Me.TZ.Text = "(GMT+03:00) Moscow, St. Petersburg, Volgograd"
        '
        'CustomStartDate
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(297, 133)
        Me.Controls.Add(Me.TZ)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.STime)
        Me.Controls.Add(Me.SDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bOK)
        Me.Name = "CustomStartDate"
        Me.Text = "Select Start Date & Time"
        CType(Me.SDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.STime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents bOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents STime As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents SDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TZ As Infragistics.Win.UltraWinEditors.UltraTimeZoneEditor
End Class
