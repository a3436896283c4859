''' <summary>
''' Base of the dialogs that a ContainerWindow hosts: a borderless form with the SuperTooltip its pages use.
''' </summary>
Friend Class ContainerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents STip As New DevComponents.DotNetBar.SuperTooltip

    Friend Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
    End Sub
End Class
