''' <summary>
''' The window that hosts a dialog: the form sits inside at the given offset under a caption
''' with its title, and the window closes when the form closes.
''' </summary>
Friend Class ContainerWindow
    Inherits System.Windows.Forms.Form

    Private _Form As Form

    Friend Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowInTaskbar = False
        Me.BackColor = Color.FromArgb(64, 64, 64)
    End Sub

    ''' <summary>
    ''' Puts aForm inside under the caption; with StartPosition Manual, aOffset is the window's location.
    ''' </summary>
    Friend Sub Prepare(ByVal aOffset As Point, ByVal aForm As Form)
        _Form = aForm
        Me.Text = aForm.Text
        Me.Location = aOffset
        aForm.TopLevel = False
        aForm.FormBorderStyle = FormBorderStyle.None
        aForm.Location = New Point(10, 20)
        Me.Controls.Add(aForm)
        AddHandler aForm.FormClosed, AddressOf Form_FormClosed
        AddHandler aForm.SizeChanged, AddressOf Form_SizeChanged
        Form_SizeChanged(aForm, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The hosted form is shown once this window exists, so that its Load runs before its Shown.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        _Form.Show()
    End Sub

    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.ClientSize = New Size(_Form.Right + _Form.Left, _Form.Bottom + _Form.Left)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        If Me.DialogResult = DialogResult.None Then Me.DialogResult = _Form.DialogResult
        Me.Close()
    End Sub

    ''' <summary>
    ''' A modal window disables the other open forms, the hosted one among them: it is enabled again.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        _Form.Enabled = True
        MyBase.OnShown(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, New Point(6, 3), Color.White)
    End Sub
End Class

''' <summary>
''' The window that hosts a MessageBoxEx; the box writes its result and the "don't show again" state here.
''' </summary>
Friend Class MBContainerWindow
    Inherits ContainerWindow

    Friend DSA As Boolean

    Friend Sub PrepareMessage(ByVal aCaption As String, ByVal aText As String, ByVal aButtons As MessageBoxButtons, ByVal aIcon As Main.MessageBoxExIcon, ByVal aDontShowAgainOption As Boolean)
        Dim m As New MessageBoxEx
        m.Prepare(aCaption, aText, CType(aButtons, Main.MessageBoxExButtons), aIcon, aDontShowAgainOption, Me)
        Me.TopMost = True
        Prepare(New Point(10, 20), m)
    End Sub
End Class
