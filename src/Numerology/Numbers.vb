' Gives numerology numbers for one profile: each instance property reads the profile's current
' birth date or name and hands it to a shared function that can also be called without a profile.
' Date numbers come from digit sums of day, month and year; name numbers sum letter codes of
' vowels or consonants, with the letter system, master numbers and name part taken from
' My.Settings.
Namespace Numerology
Friend Class Numbers

    Private _p As Bio.Profile
    Friend Sub New(ByVal aProfile As Bio.Profile)
        _p = aProfile
    End Sub

#Region " Pythagoras numerologi "


    Friend ReadOnly Property LifePathNumber() As Integer
        Get
            Return GetLifePathNumber(_p.BirthDate)
        End Get
    End Property
    Friend Shared Function GetLifePathNumber(ByVal aBirthDate As Date) As Integer
        ' Each part is reduced alone and the three results are added with no further reduction, so
        ' 25 December 2001 gives 3 + 7 + 3 = 13.
        Return Numerology.SumUp(aBirthDate.Month, True) + Numerology.SumUp(aBirthDate.Day, True) + Numerology.SumUp(aBirthDate.Year, True)
    End Function

    Friend ReadOnly Property FoundationalNumber() As Integer
        Get
            Return GetFoundationalNumber(_p.BirthDate)
        End Get
    End Property
    Friend Shared Function GetFoundationalNumber(ByVal aBirthDate As Date) As Integer
        ' Day, month and year are joined as unpadded text before the digits are summed, so 5 March
        ' 2024 becomes 532024.
        Return Numerology.SumUp(CInt(aBirthDate.Day.ToString & aBirthDate.Month.ToString & aBirthDate.Year.ToString), True)
    End Function

    Friend ReadOnly Property YearlyCycleNumber(ByVal aDate As Date) As Integer
        Get
            Return GetYearlyCycleNumber(_p.BirthDate, aDate)
        End Get
    End Property
    Friend Shared Function GetYearlyCycleNumber(ByVal aBirthDate As Date, ByVal aDate As Date) As Integer
        ' The year comes from aDate, not the birth date; e.g. born 5 March, for any date in 2024,
        ' 532024 sums to 16 and then 7.
        Return Numerology.SumUp(CInt(aBirthDate.Day.ToString & aBirthDate.Month.ToString & aDate.Year.ToString), False)
    End Function

    Friend ReadOnly Property MonthlyCycleNumber(ByVal aDate As Date) As Integer
        Get
            Return GetMonthlyCycleNumber(_p.BirthDate, aDate)
        End Get
    End Property
    Friend Shared Function GetMonthlyCycleNumber(ByVal aBirthDate As Date, ByVal aDate As Date) As Integer
        ' The inner sum reduces the same joined number without master numbers, the month of aDate
        ' is added, and the total is reduced again, e.g. 7 plus November's 11 gives 18, then 9.
        Return Numerology.SumUp(CInt(Numerology.SumUp(CInt(aBirthDate.Day.ToString & aBirthDate.Month.ToString & aDate.Year.ToString)) + aDate.Month), False)
    End Function


    Friend ReadOnly Property CharacterNumber() As Integer
        Get
            Dim lName As String

            If My.Settings.NumerologyNameMethod = NumerologyNameMethod.FirstNameOnly Then
                lName = Letters.GetVowels(_p.FirstName)
            Else
                lName = Letters.GetVowels(_p.FullName)
            End If

            Return GetCharacterNumber(lName)

        End Get
    End Property
    Friend Shared Function GetCharacterNumber(ByVal aName As String) As Integer
        ' Name numbers allow 1 to 10, so a letter sum of 10, or one such as 19 that first reduces
        ' to 10, is kept as 10 unless a master number stops it first.
        Return Numerology.SumUp(Numerology.StringToLetterCodesArray(aName, CType(My.Settings.NumerologyMethod, NumerologyMethod)), My.Settings.NumerologyUseMasterNumbers, 1, 10)
    End Function

    Friend ReadOnly Property HeartNumber() As Integer
        Get
            Dim lName As String = Letters.GetVowels(_p.FullName)

            Return GetHeartNumber(lName)

        End Get
    End Property
    Friend Shared Function GetHeartNumber(ByVal aName As String) As Integer
        Return Numerology.SumUp(Numerology.StringToLetterCodesArray(aName, CType(My.Settings.NumerologyMethod, NumerologyMethod)), My.Settings.NumerologyUseMasterNumbers, 1, 10)
    End Function

    Friend ReadOnly Property SocialNumber() As Integer
        Get
            Dim lName As String

            If My.Settings.NumerologyNameMethod = NumerologyNameMethod.FirstNameOnly Then
                lName = Letters.GetConsonants(_p.FirstName)
            Else
                lName = Letters.GetConsonants(_p.FullName)
            End If

            Return GetSocialNumber(lName)

        End Get
    End Property
    Friend Shared Function GetSocialNumber(ByVal aName As String) As Integer
        Return Numerology.SumUp(Numerology.StringToLetterCodesArray(aName, CType(My.Settings.NumerologyMethod, NumerologyMethod)), My.Settings.NumerologyUseMasterNumbers, 1, 10)
    End Function

#End Region

End Class
End Namespace
