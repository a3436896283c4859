' Groups the pages of one tutorial tip under a key; LoadTips creates one Tip per distinct key and
' appends a TipPage for each of its rows. Both constructors create an empty page list, so TipPages
' holds a list until the setter replaces it.
#Region " Tip Class "
Friend Class Tip

#Region " Class Level Variables "
    Private _key As String
    Private _tippages As List(Of TipPage)
#End Region

#Region " Constructor(s) "
    Friend Sub New()
        Me._tippages = New List(Of TipPage)
    End Sub

    Friend Sub New(ByVal aKey As String)
        Me._tippages = New List(Of TipPage)
        Me._key = aKey
    End Sub

#End Region

#Region " Properties "
    Friend Property Key() As String
        Get
            Return _key
        End Get
        Set(ByVal Value As String)
            _key = Value
        End Set
    End Property

    Friend Property TipPages() As List(Of TipPage)
        Get
            Return _tippages
        End Get
        Set(ByVal Value As List(Of TipPage))
            _tippages = Value
        End Set
    End Property
#End Region

End Class
#End Region
