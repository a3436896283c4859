''' <summary>
''' Button version of the hover-image control: Image is swapped for HoverImage on mouse enter and
''' restored on mouse leave, and Dispose detaches both handlers before disposing.
''' </summary>
Friend Class ButtonEx2 : Inherits System.Windows.Forms.Button

    Private _Image As Image
    Private _HoverImage As Image
    <System.ComponentModel.Category("Appearance")> _
    Friend Property HoverImage() As Image
        Get
            Return _HoverImage
        End Get
        Set(ByVal value As Image)
            _HoverImage = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' Flat style with a zero border and transparent pressed, hover and checked colors stops
        ' the button from drawing its own frame or highlight, so only the image shows.
        Me.FlatStyle = Windows.Forms.FlatStyle.Flat
        Me.FlatAppearance.BorderSize = 0
        Me.FlatAppearance.MouseDownBackColor = Color.Transparent
        Me.FlatAppearance.MouseOverBackColor = Color.Transparent
        Me.FlatAppearance.CheckedBackColor = Color.Transparent
        Me.BackColor = Color.Transparent
        Me.Text = ""
        Me.TextImageRelation = Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Cursor = Cursors.Hand
        AddHandler MouseEnter, AddressOf MouseEnterEH
        AddHandler MouseLeave, AddressOf MouseLeaveEH
    End Sub

    Private Sub MouseEnterEH(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The image is saved on every enter, so an Image assigned while the pointer is inside is
        ' replaced by the saved one on leave.
        _Image = Me.Image
        Me.Image = _HoverImage
    End Sub

    Private Sub MouseLeaveEH(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Image = _Image
    End Sub

    Friend Shadows Sub Dispose()
        RemoveHandler MouseEnter, AddressOf MouseEnterEH
        RemoveHandler MouseLeave, AddressOf MouseLeaveEH
        MyBase.Dispose()
    End Sub

End Class
