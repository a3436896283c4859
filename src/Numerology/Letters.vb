' Sorts characters into vowels and consonants without regard to case, counting y as a vowel, and
' filters a string down to one group. IsConsonant is the plain opposite of IsVowel, so digits,
' spaces and punctuation count as consonants.
Namespace Numerology
Friend Class Letters

    Friend Shared Function IsVowel(ByVal aChar As Char) As Boolean
        Select Case aChar.ToString.ToLower
            Case "a", "e", "i", "o", "u", "y"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Friend Shared Function IsConsonant(ByVal aChar As Char) As Boolean
        Select Case aChar.ToString.ToLower
            Case "a", "e", "i", "o", "u", "y"
                Return False
            Case Else
                Return True
        End Select
    End Function

    Friend Shared Function GetVowels(ByVal aString As String) As String
        Dim lString As String = Trim(aString)
        Dim lVowels As String = ""

        ' Trim removes only outer whitespace; inside spaces stay, so GetConsonants of John Doe
        ' gives Jhn D, space included.
        For i As Integer = 1 To lString.Length
            If IsVowel(lString.Chars(i - 1)) Then
                lVowels &= lString.Chars(i - 1)
            End If
        Next

        Return lVowels
    End Function

    Friend Shared Function GetConsonants(ByVal aString As String) As String
        Dim lString As String = Trim(aString)
        Dim lConsonants As String = ""

        For i As Integer = 1 To lString.Length
            If IsConsonant(lString.Chars(i - 1)) Then
                lConsonants &= lString.Chars(i - 1)
            End If
        Next

        Return lConsonants
    End Function

End Class
End Namespace
