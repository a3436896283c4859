' Turns letters into numeric codes under the Pythagorean or Chaldean table and reduces numbers by
' summing their digits until a result lies in a given range or is one of the master numbers listed
' in My.Settings. The array overload first totals the codes and checks that total before reducing;
' the Long overload reduces any number of two or more digits straight away.
Namespace Numerology
Friend Class Numerology

    Friend Shared Function SumUp(ByVal aNumbers() As Integer, _
        Optional ByVal aUseMasterNumbers As Boolean = False, _
        Optional ByVal aMin As Integer = 1, _
        Optional ByVal aMax As Integer = 9) As Integer

        Dim lNumber As Integer = 0

        For i As Integer = 0 To UBound(aNumbers)
            lNumber += aNumbers(i)
        Next

        ' A total already in range is returned unreduced, which is how name numbers keep 10 when
        ' aMax is 10.
        If lNumber >= aMin And lNumber <= aMax Then
            Return lNumber
        End If

        If aUseMasterNumbers Then
            ' The setting is split on commas and compared as exact text, so each listed entry must
            ' match the number's digits with no spaces.
            If Array.IndexOf(Split(My.Settings.NumerologyMasterNumbers, ","), lNumber.ToString) > -1 Then
                Return lNumber
            End If
        End If

        Dim lNumerologySum As Integer = 0
        Dim lSumString As String = lNumber.ToString
        ' A single-digit total outside the range, such as 0 from an empty name or from characters
        ' with no code, is returned as it is.
        If lSumString.Length > 1 Then
            Do While lSumString.Length > 1
                lNumerologySum = 0
                For lSubsumCount As Integer = 1 To lSumString.Length
                    lNumerologySum += CInt(lSumString.Chars(lSubsumCount - 1).ToString)
                Next
                ' E.g. with the range 1 to 9, 28 gives 10, which is out of range, so the loop runs
                ' again and returns 1, unless a master number stops it first.
                If lNumerologySum >= aMin And lNumerologySum <= aMax Then
                    Return lNumerologySum
                End If
                If aUseMasterNumbers Then
                    If Array.IndexOf(Split(My.Settings.NumerologyMasterNumbers, ","), lNumerologySum.ToString) > -1 Then
                        Return lNumerologySum
                    End If
                End If
                lSumString = lNumerologySum.ToString
            Loop
            Return lNumerologySum
        Else
            Return lNumber
        End If

    End Function

    Friend Shared Function SumUp(ByVal aNumber As Long, _
            Optional ByVal aUseMasterNumbers As Boolean = False, _
            Optional ByVal aMin As Integer = 1, _
            Optional ByVal aMax As Integer = 9) As Integer

        Dim lNumberString As String = aNumber.ToString
        Dim lNumerologySum As Integer = 0

        ' No range check happens before reducing, so 11 becomes 2 even with master numbers on,
        ' because the master test only sees digit sums; a one-digit input is returned unchanged.
        If lNumberString.Length > 1 Then
            Do While lNumberString.Length > 1
                lNumerologySum = 0
                For lSubsumCount As Integer = 1 To lNumberString.Length
                    lNumerologySum += CInt(lNumberString.Chars(lSubsumCount - 1).ToString)
                Next
                If lNumerologySum >= aMin And lNumerologySum <= aMax Then
                    Return lNumerologySum
                End If
                If aUseMasterNumbers Then
                    If Array.IndexOf(Split(My.Settings.NumerologyMasterNumbers, ","), lNumerologySum.ToString) > -1 Then
                        Return lNumerologySum
                    End If
                End If
                lNumberString = lNumerologySum.ToString
            Loop
            Return lNumerologySum
        Else
            Return CInt(aNumber)
        End If

    End Function

    Friend Shared Function GetLetterCode(ByVal aLetter As Char, Optional ByVal aMethod As NumerologyMethod = NumerologyMethod.Pythagorean) As Integer

        Select Case aMethod

            Case NumerologyMethod.Pythagorean
                ' Letters not in the chosen table, and any other character, fall out of the Select
                ' and the function returns 0, so they add nothing to a sum; the Chaldean table
                ' gives no letter 9.
                Select Case aLetter.ToString.ToLower
                    Case "a", "j", "s"
                        Return 1
                    Case "b", "k", "t"
                        Return 2
                    Case "c", "l", "u"
                        Return 3
                    Case "d", "m", "v"
                        Return 4
                    Case "e", "n", "w"
                        Return 5
                    Case "f", "o", "x"
                        Return 6
                    Case "g", "p", "y"
                        Return 7
                    Case "h", "q", "z"
                        Return 8
                    Case "i", "r"
                        Return 9
                End Select

            Case NumerologyMethod.Chaldean
                Select Case aLetter.ToString.ToLower
                    Case "a", "i", "j", "q", "y"
                        Return 1
                    Case "b", "k", "r"
                        Return 2
                    Case "c", "g", "l", "s"
                        Return 3
                    Case "d", "m", "t"
                        Return 4
                    Case "e", "h", "n", "x"
                        Return 5
                    Case "u", "v", "w"
                        Return 6
                    Case "o", "z"
                        Return 7
                    Case "f", "p"
                        Return 8
                End Select

        End Select

    End Function

    Friend Shared Function StringToLetterCodesArray(ByVal aString As String, ByVal aMethod As NumerologyMethod) As Integer()

        ' An empty string gives an empty array, which SumUp totals to 0.
        Dim lCodes(aString.Length - 1) As Integer

        For lCharCount As Integer = 1 To aString.Length
            lCodes(lCharCount - 1) = GetLetterCode(aString.Chars(lCharCount - 1), aMethod)
        Next

        Return lCodes

    End Function

End Class
End Namespace
