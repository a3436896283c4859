' Names a folder of numbered .ico files and loads pictures from it, either by explicit number or
' by passing a value through GetIconIndexFromValue to pick the number. The Image and
' ParticularImage members convert the icon to a bitmap and dispose of the icon. The Icon member
' hands the icon itself to the caller. PreviewImage passes the folder to
' CreatePreviewImageForImageSet at size 24.
#Region "Imports"
Imports System
Imports System.Management
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Runtime.CompilerServices

Imports Microsoft.Win32
Imports Infragistics.Win.UltraChart.Resources.Appearance
Imports Infragistics.Win.UltraChart.Data
Imports Infragistics.Win.UltraChart.Resources
Imports Infragistics.Win.UltraChart.Core.Primitives
Imports Infragistics.Win.UltraChart.Core.Layers
Imports Infragistics.Win.UltraChart.Shared.Styles
Imports System.Web.Mail
#End Region


#Region "Imageset"
Class ImageSet
    Private _path As String
    Private _name As String
    Private _groupname As String

    ''' <summary>
    ''' Leaves path, name and group as Nothing, so Path must be set before any image member is used.
    ''' </summary>
    Sub New()

    End Sub

    Sub New(ByVal aPath As String, ByVal aName As String, ByVal aGroupName As String)
        _path = aPath
        _name = aName
        _groupname = aGroupName
    End Sub

    Property Path() As String
        Get
            Return _path
        End Get
        Set(ByVal Value As String)
            _path = Value
        End Set
    End Property

    Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    Property GroupName() As String
        Get
            Return _groupname
        End Get
        Set(ByVal Value As String)
            _groupname = Value
        End Set
    End Property

    Default ReadOnly Property ParticularImage(ByVal aNumber As Integer, ByVal aSize As Size) As Image
        Get
            ' The file is _path, a backslash and the number plus .ico, for example C:\Icons and 3
            ' give C:\Icons\3.ico. ToBitmap creates a separate bitmap, which outlives the icon
            ' that Using disposes.
            Using i As New Icon(_path & "\" & aNumber & ".ico", aSize)
                Return i.ToBitmap
            End Using
        End Get
    End Property

    ReadOnly Property Image(ByVal aValue As Double, ByVal aSize As Size) As Image
        Get
            Using i As New Icon(_path & "\" & GetIconIndexFromValue(aValue) & ".ico", aSize)
                Return i.ToBitmap
            End Using
        End Get
    End Property

    ReadOnly Property Icon(ByVal aValue As Double, ByVal aSize As Size) As Icon
        Get
            ' Unlike the image members, this icon is not disposed here; the caller owns it.
            Dim i As New Icon(_path & "\" & GetIconIndexFromValue(aValue) & ".ico", aSize)
            Return i
        End Get
    End Property

    ReadOnly Property PreviewImage() As Image
        Get
            Return CreatePreviewImageForImageSet(_path, 24)
        End Get
    End Property

    ReadOnly Property FolderName() As String
        Get
            ' The last segment of the path, for example Weather for C:\Icons\Weather.
            Return My.Computer.FileSystem.GetDirectoryInfo(_path).Name
        End Get
    End Property

End Class
#End Region
