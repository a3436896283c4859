' Pairs an Activity with a flag telling whether it is active. Both are plain fields behind
' read/write properties, with no checks and no database writes.
Namespace Bio
Class ActivityData
    'declarations
    Private _Activity As Activity
    Private _active As Boolean

    'properties
    Friend Property Activity() As Activity
        Get
            Return _Activity
        End Get
        Set(ByVal value As Activity)
            _Activity = value
        End Set
    End Property

    Friend Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal value As Boolean)
            _active = value
        End Set
    End Property

End Class
End Namespace
