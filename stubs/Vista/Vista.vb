' Stand-in for the Vista file dialogs library: the settings are handed on to the Windows Forms dialogs.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Vista

    ''' <summary>The settings both dialogs share, handed on to a Windows Forms dialog and read back from it.</summary>
    Public MustInherit Class FileDialog
        Inherits Component

        Public Property FileName As String = ""
        Public Property Filter As String = ""
        Public Property FilterIndex As Integer = 1
        Public Property InitialDirectory As String = ""

        Protected Function Show(ByVal d As System.Windows.Forms.FileDialog) As DialogResult
            Using d
                d.FileName = FileName
                d.Filter = Filter
                d.FilterIndex = FilterIndex
                d.InitialDirectory = InitialDirectory
                Dim r As DialogResult = d.ShowDialog()
                If r = DialogResult.OK Then
                    FileName = d.FileName
                    FilterIndex = d.FilterIndex
                End If
                Return r
            End Using
        End Function
    End Class

    Public Class SaveFileDialog
        Inherits FileDialog

        Public Property AddExtension As Boolean = True
        Public Property DefaultExt As String = ""
        Public Property OverwritePrompt As Boolean = True
        Public Property SupportMultiDottedExtensions As Boolean
        Public Property Title As String = ""
        Public Property ValidateNames As Boolean = True

        Public Function ShowDialog() As DialogResult
            Return Show(New System.Windows.Forms.SaveFileDialog With {.AddExtension = AddExtension, .DefaultExt = DefaultExt,
                .OverwritePrompt = OverwritePrompt, .SupportMultiDottedExtensions = SupportMultiDottedExtensions, .Title = Title, .ValidateNames = ValidateNames})
        End Function

    End Class

    Public Class OpenFileDialog
        Inherits FileDialog

        Public Property Multiselect As Boolean

        Public Function ShowDialog() As DialogResult
            Return Show(New System.Windows.Forms.OpenFileDialog With {.Multiselect = Multiselect})
        End Function

    End Class

End Namespace
