' Describes one page of a tutorial tip and derives its files from the tip key and page number
' under Main.vStartPath\Tutor. Each page has its own HTML content and WAV sound, and all pages of
' a tip share one PNG image. Content and Image read from disk on every access; nothing is cached.
Imports System.IO

#Region " TipPage Class "
Friend Class TipPage

#Region " Class Level Variables "
    Private _id As Integer
    Private _tipkey As String
    Private _page As Integer
    Private _title As String
#End Region

#Region " Constructor(s) "
    Friend Sub New()

    End Sub

    Friend Sub New(ByVal aID As Integer, ByVal aTipKey As String, ByVal aPage As Integer, ByVal aTitle As String)
        Me._id = aID
        Me._tipkey = aTipKey
        Me._page = aPage
        Me._title = aTitle

    End Sub
#End Region

#Region " Properties "
    Friend Property Id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal Value As Integer)
            _id = Value
        End Set
    End Property

    Friend Property TipKey() As String
        Get
            Return _tipkey
        End Get
        Set(ByVal Value As String)
            _tipkey = Value
        End Set
    End Property

    Friend Property Page() As Integer
        Get
            Return _page
        End Get
        Set(ByVal Value As Integer)
            _page = Value
        End Set
    End Property

    Friend Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            _title = Value
        End Set
    End Property

    Friend ReadOnly Property Content() As String
        Get
            ' Reads the whole file each time it is accessed; a missing file throws.
            Return My.Computer.FileSystem.ReadAllText(ContentFilePath)
        End Get
    End Property

    Friend ReadOnly Property SoundFilePath() As String
        Get
            ' Example: key K and page 2 give ...\Tutor\Sound\K_2.wav; ContentFilePath follows the
            ' same pattern with .htm.
            Return Main.vStartPath & "\Tutor\Sound\" & Me._tipkey & "_" & Me._page & ".wav"
        End Get
    End Property

    Friend ReadOnly Property ContentFilePath() As String
        Get
            Return Main.vStartPath & "\Tutor\Content\" & Me._tipkey & "_" & Me._page & ".htm"
        End Get
    End Property

    Friend ReadOnly Property ImagePath() As String
        Get
            Return Main.vStartPath & "\Tutor\Graphics\" & Me._tipkey & ".png"
        End Get
    End Property

    Friend ReadOnly Property Image() As Image
        Get
            ' Image.FromStream needs its stream kept open for the image's lifetime, so the image
            ' is copied into a new Bitmap, which lets the source image and the file be released.
            Dim fs As New FileStream(Me.ImagePath, FileMode.Open, FileAccess.Read)
            Dim src As Image = Image.FromStream(fs)
            Dim img As Image = New System.Drawing.Bitmap(src)
            src.Dispose()
            fs.Close()

            Return img
        End Get
    End Property
#End Region

End Class
#End Region
