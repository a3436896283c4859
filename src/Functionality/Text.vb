' Upper-cases a string's first character and leaves the rest as is; s needs at least one
' character.
Namespace Functionality
    Module Text
        Friend Function Capitalize(ByVal s As String) As String
            If Not Char.IsUpper(s, 0) Then
                Return Char.ToUpper(s(0)) & s.Substring(1)
            End If
            Return s
        End Function
    End Module
End Namespace
