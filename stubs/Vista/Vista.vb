' Stand-in for the Vista file dialogs library: the settings are handed on to the Windows Forms dialogs.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Vista

    Public Class SaveFileDialog
        Inherits Component

        Public Property AddExtension As Boolean = True
        Public Property DefaultExt As String = ""
        Public Property FileName As String = ""
        Public Property Filter As String = ""
        Public Property FilterIndex As Integer = 1
        Public Property InitialDirectory As String = ""
        Public Property OverwritePrompt As Boolean = True
        Public Property SupportMultiDottedExtensions As Boolean
        Public Property Title As String = ""
        Public Property ValidateNames As Boolean = True

        Public Function ShowDialog() As DialogResult
            Using d As New System.Windows.Forms.SaveFileDialog
                d.AddExtension = AddExtension
                d.DefaultExt = DefaultExt
                d.FileName = FileName
                d.Filter = Filter
                d.FilterIndex = FilterIndex
                d.InitialDirectory = InitialDirectory
                d.OverwritePrompt = OverwritePrompt
                d.SupportMultiDottedExtensions = SupportMultiDottedExtensions
                d.Title = Title
                d.ValidateNames = ValidateNames
                Dim r As DialogResult = d.ShowDialog()
                If r = DialogResult.OK Then
                    FileName = d.FileName
                    FilterIndex = d.FilterIndex
                End If
                Return r
            End Using
        End Function

    End Class

    Public Class OpenFileDialog
        Inherits Component

        Public Property FileName As String = ""
        Public Property Filter As String = ""
        Public Property FilterIndex As Integer = 1
        Public Property InitialDirectory As String = ""
        Public Property Multiselect As Boolean

        Public Function ShowDialog() As DialogResult
            Using d As New System.Windows.Forms.OpenFileDialog
                d.FileName = FileName
                d.Filter = Filter
                d.FilterIndex = FilterIndex
                d.InitialDirectory = InitialDirectory
                d.Multiselect = Multiselect
                Dim r As DialogResult = d.ShowDialog()
                If r = DialogResult.OK Then
                    FileName = d.FileName
                    FilterIndex = d.FilterIndex
                End If
                Return r
            End Using
        End Function

    End Class

End Namespace
