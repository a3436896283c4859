''' <summary>
''' Shows an image that changes on hover: on mouse enter the current Image is saved and replaced by
''' HoverImage, and on mouse leave the saved image is put back. If HoverImage is Nothing, the
''' control stays blank while hovered. The constructor sets up a borderless, transparent picture box
''' with a hand cursor and wires both handlers, which Dispose detaches before disposing.
''' </summary>
Public Class ButtonEx : Inherits System.Windows.Forms.PictureBox

    Private _Image As Image
    Private _HoverImage As Image
    <System.ComponentModel.Category("Appearance")> _
    Public Property HoverImage() As Image
        Get
            Return _HoverImage
        End Get
        Set(ByVal value As Image)
            _HoverImage = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.BorderStyle = Windows.Forms.BorderStyle.None
        Me.BackColor = Color.Transparent
        Me.Text = ""
        Me.Cursor = Cursors.Hand
        AddHandler MouseEnter, AddressOf MouseEnterEH
        AddHandler MouseLeave, AddressOf MouseLeaveEH
    End Sub

    Private Sub MouseEnterEH(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _Image = Me.Image
        Me.Image = _HoverImage
    End Sub

    Private Sub MouseLeaveEH(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Image = _Image
    End Sub

    Public Shadows Sub Dispose()
        RemoveHandler MouseEnter, AddressOf MouseEnterEH
        RemoveHandler MouseLeave, AddressOf MouseLeaveEH
        MyBase.Dispose()
    End Sub

End Class
