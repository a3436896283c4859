Imports Xunit
Imports Valmelor.Bio

''' <summary>The core's calculations, through the program's own code on the seeded data.</summary>
<Collection("Program")>
Public Class CoreTests
    Private ReadOnly Birth As New Date(2000, 1, 1)

    Private Function NewProfile(ByVal aBirthDate As Date) As Profile
        Return New Profile(aBirthDate, Gender.Male, "Test Person", 0, 1)
    End Function

    <Fact>
    Public Sub CycleValueAtDateFollowsTheSine()
        Dim c As New Cycle(TimeSpan.FromDays(23), "Physical", CycleType.Primary, 0)
        Dim p As Profile = NewProfile(Birth)
        ' With phase 0 the expected value is 100·sin(2π·t/23) for t days after birth: 5.75 days, a
        ' quarter period, gives 100; 230 days, ten whole periods, gives 0; 17.25 days gives -100.
        Assert.Equal(100, Core.GetCycleValueAtDate(Birth.AddDays(23 / 4), c, p), 6)
        Assert.Equal(0, Core.GetCycleValueAtDate(Birth.AddDays(23 * 10), c, p), 6)
        Assert.Equal(-100, Core.GetCycleValueAtDate(Birth.AddDays(23 * 3 / 4), c, p), 6)
    End Sub

    <Fact>
    Public Sub ZeroAndCriticalDaysFallAtWholeAndHalfPeriods()
        Dim c As New Cycle(TimeSpan.FromDays(20), "Test", CycleType.Primary, 0)
        Dim p As Profile = NewProfile(Birth)
        Dim r As New DateRange(Birth.AddDays(45), Birth.AddDays(105))
        ' For a 20-day period the whole periods within days 45 to 105 are 60, 80 and 100, and the
        ' half periods are 50, 70 and 90.
        Assert.Equal({Birth.AddDays(60), Birth.AddDays(80), Birth.AddDays(100)}, Core.GetZeroDays(p, c, r))
        Assert.Equal({Birth.AddDays(50), Birth.AddDays(70), Birth.AddDays(90)}, Core.GetCriticalDays(p, c, r))
        ' Up phases run from 12.5 to 37.5 % of the period, down phases from 62.5 to 87.5 %: the up
        ' phase under way at the range start is listed, the down phase that ended before it is not.
        Assert.Equal({42.5, 62.5, 82.5, 102.5}, Core.GetUPPhases(p, c, r).Select(Function(x) (x.StartDate - Birth).TotalDays))
        ' The down phase from 32.5 ended at 37.5, before day 45, so the list starts at 52.5.
        Assert.Equal({52.5, 72.5, 92.5}, Core.GetDOWNPhases(p, c, r).Select(Function(x) (x.StartDate - Birth).TotalDays))
    End Sub

    <Fact>
    Public Sub SunSignComesFromTheBirthDate()
        Assert.Equal("Leo", NewProfile(New Date(1990, 8, 7)).SunZodiacSign.Name)
        Assert.Equal("Aries", NewProfile(New Date(1990, 3, 21)).SunZodiacSign.Name)
        ' 5 January checks a sign that spans the turn of the year.
        Assert.Equal("Capricorn", NewProfile(New Date(1990, 1, 5)).SunZodiacSign.Name)
    End Sub

    <Fact>
    Public Sub NumerologyNumbersOfANameAndDate()
        ' 1+1+1+9+8+7 = 27, and 2+7 = 9.
        Assert.Equal(9, Numerology.Numbers.GetLifePathNumber(New Date(1987, 1, 1)))
        ' Pythagorean codes: J1 O6 H8 N5 = 20 -> 2
        Assert.Equal(2, Numerology.Numerology.SumUp(Numerology.Numerology.StringToLetterCodesArray("JOHN", Numerology.NumerologyMethod.Pythagorean), False, 1, 9))
    End Sub

    <Fact>
    Public Sub HolidaysFallOnTheirDatesInARange()
        ' 1 November 2026 is a Sunday, so the fourth Thursday is the 26th; the sequences must also
        ' match in date order.
        Dim h() As Days.HolidayInfo = Days.GenerateHolidaysDates(New Date(2026, 11, 1), New Date(2026, 12, 31), Days.GetCultureHolidaysIndexes(Settings.Default.LocCulture))
        Assert.Equal({"Thanksgiving", "Christmas Day"}, h.Select(Function(x) x.Holiday.Name))
        Assert.Equal({New Date(2026, 11, 26), New Date(2026, 12, 25)}, h.Select(Function(x) x.StartDate))
        Assert.Empty(Days.GenerateHolidaysDates(New Date(2026, 8, 1), New Date(2026, 8, 31), Days.GetCultureHolidaysIndexes(Settings.Default.LocCulture)))
    End Sub

    <Fact>
    Public Sub AgeOnTheDayBeforeAMonthlyAnniversaryLacksThatMonth()
        Dim a As Valmelor.Dates.DLDateInterval = Valmelor.Dates.CalcDateInterval(New Date(1980, 6, 15), New Date(2026, 12, 14, 22, 35, 0))
        ' The 46th year ends on 15 June 2026 and five more months end on 15 November, leaving 29
        ' days to 14 December; the interval splits those days into weeks and days, so they are
        ' added back together.
        Assert.Equal({46, 5, 29}, {a.Years, a.Months, a.Weeks * 7 + a.Days})
    End Sub

    <Fact>
    Public Sub MoonAgeAndPhaseAtADate()
        ' The day after the reference new moon of MoonAge (21 May 1993), and half a month later.
        Dim mNew As MoonInfo = Core.GetMoonInfo(New Date(1993, 5, 22))
        Dim mFull As MoonInfo = Core.GetMoonInfo(New Date(1993, 6, 6))
        Assert.True(mNew.Age.TotalDays < 1)
        Assert.Equal(MoonPhaseType.NewMoon, CType(mNew.Phase.ID, MoonPhaseType))
        Assert.Equal(MoonPhaseType.FullMoon, CType(mFull.Phase.ID, MoonPhaseType))
        Assert.Equal(CInt(Math.Floor(mFull.Age.TotalDays)), mFull.ImageIndex)
    End Sub
End Class
