''' <summary>
''' Form type built on ContainerForm; its constructor only calls InitializeComponent.
''' </summary>
Friend Class EditCycle
    Inherits ContainerForm

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
