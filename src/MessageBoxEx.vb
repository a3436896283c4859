''' <summary>
''' Fills in a custom message dialog and reports the user's choice to an owning container window.
''' Prepare must run before the dialog is shown: it sets the caption, text, icon, visible buttons
''' with their DialogResult values and positions, and the height. A click on either button copies
''' its DialogResult, and the don't-show-again choice when offered, onto the owner, then closes the
''' dialog through CloseTranslucentForm.
''' </summary>
Friend Class MessageBoxEx

    Private _Owner As MBContainerWindow

    Friend Sub Prepare(ByVal aCaption As String, ByVal aText As String, ByVal aButtons As Main.MessageBoxExButtons, _
                       ByVal aIcon As Main.MessageBoxExIcon, ByVal aDontShowAgainOption As Boolean, ByVal aOwner As MBContainerWindow)

        _Owner = aOwner

        'set text and caption
        Me.Text = Application.ProductName
        ' An empty caption keeps the application's product name as the title.
        If aCaption <> "" Then
            Me.Text = aCaption
        End If
        lText.Text = aText

        'icon
        Select Case aIcon
            Case Main.MessageBoxExIcon.None
                pIcon.Visible = False
            Case Main.MessageBoxExIcon.Information
                pIcon.Visible = True
                ' The image list is indexed in the order Information, Exclamation, Exception,
                ' Question.
                pIcon.Image = ILIcon.Images(0)
            Case Main.MessageBoxExIcon.Exclamation
                pIcon.Visible = True
                pIcon.Image = ILIcon.Images(1)
            Case Main.MessageBoxExIcon.Exception
                pIcon.Visible = True
                pIcon.Image = ILIcon.Images(2)
            Case Main.MessageBoxExIcon.Question
                pIcon.Visible = True
                pIcon.Image = ILIcon.Images(3)
        End Select

        'buttons
        Select Case aButtons
            Case Main.MessageBoxExButtons.Ok
                b1.Text = "&OK"
                b1.DialogResult = Windows.Forms.DialogResult.OK
                Me.AcceptButton = b1
                b1.Visible = True
                b2.Visible = False
                b3.Visible = False
                ' Centers the single button: in a 300-pixel panel, a 75-pixel button gives (300 -
                ' 75) / 2 = 112.5, which the Integer Left rounds to the even value 112.
                b1.Left = (PanelB.Width - b1.Width) / 2
            Case Main.MessageBoxExButtons.YesNo
                b1.Text = "&Yes"
                b1.DialogResult = Windows.Forms.DialogResult.Yes
                Me.AcceptButton = b1
                b2.Text = "&No"
                b2.DialogResult = Windows.Forms.DialogResult.No
                Me.CancelButton = b2
                b1.Visible = True
                b2.Visible = True
                b3.Visible = False
                ' Centers the pair with a 7-pixel gap: widths 75 + 75 + 7 = 157 in a 300-pixel
                ' panel give b1 a Left of 72, and b2 gets 72 + 75 + 7 = 154.
                b1.Left = (PanelB.Width - (b1.Width + b2.Width + 7)) / 2
                b2.Left = b1.Left + b1.Width + 7
            ' Beta reuses the Yes and No results, so callers tell Feedback from Close by Yes
            ' versus No.
            Case Main.MessageBoxExButtons.Beta
                b1.Text = "&Feedback..."
                b1.DialogResult = Windows.Forms.DialogResult.Yes
                Me.AcceptButton = b1
                b2.Text = "&Close"
                b2.DialogResult = Windows.Forms.DialogResult.No
                Me.CancelButton = b2
                b1.Visible = True
                b2.Visible = True
                b3.Visible = False
                b1.Left = (PanelB.Width - (b1.Width + b2.Width + 7)) / 2
                b2.Left = b1.Left + b1.Width + 7
        End Select

        'set height according to whether the dont show again option is showed
        If aDontShowAgainOption Then
            ' The taller height leaves room for the checkbox, which every Prepare resets to
            ' unchecked.
            Height = 161
            cbDSA.Visible = True
            cbDSA.Checked = False
        Else
            Height = 141
            cbDSA.Visible = False
        End If

    End Sub

    Private Sub b1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b1.Click
        _Owner.DialogResult = b1.DialogResult
        ' The owner's DSA is set only when the checkbox was offered.
        If cbDSA.Visible Then _Owner.DSA = cbDSA.Checked
        CloseTranslucentForm(Me)
    End Sub

    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b2.Click
        _Owner.DialogResult = b2.DialogResult
        If cbDSA.Visible Then _Owner.DSA = cbDSA.Checked
        CloseTranslucentForm(Me)
    End Sub

End Class
