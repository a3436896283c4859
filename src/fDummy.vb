''' <summary>
''' Declares an empty Friend class with no members or behavior of its own.
''' </summary>
Friend Class fDummy

End Class
