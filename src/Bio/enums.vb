' Declares the enumerations for zodiac signs, moon phases, cycles, views, navigation, recurrence,
' numerology and date-selector behaviour. Every enum in the Bio and Bio.Days namespaces except
' CycleValueType reserves zero for None, so a field left at its default reads as "no choice made".
' The Numerology enums and the two root-level enums give no explicit values, so their first member
' is zero and is therefore the default.
Namespace Bio
#Region "ChineseZodiac"
    ''' <summary>
    ''' The numbering does not follow the traditional animal order: it starts at Dog and ends at
    ''' Tiger. Casting an integer to this type picks the sign by these exact values, so changing
    ''' them changes which sign any stored or computed number names.
    ''' </summary>
    Enum ChineseZodiac
        None = 0
        Dog = 1
        Pig = 2
        Rooster = 3
        Dragon = 4
        Ox = 5
        Sheep = 6
        Horse = 7
        Rabbit = 8
        Snake = 9
        Monkey = 10
        Rat = 11
        Tiger = 12
    End Enum
#End Region
#Region "Zodiac"
    ''' <summary>
    ''' The numbering groups the signs three at a time as fire, earth, air and water, the same order
    ''' as ZodiacTriplicity. So (value - 1) \ 3 + 1 gives the triplicity; for example, Virgo 5 gives
    ''' 4 \ 3 + 1 = 2, which is Earth.
    ''' </summary>
    Enum Zodiac
        None = 0
        Aries = 1
        Leo = 2
        Sagittarius = 3
        Taurus = 4
        Virgo = 5
        Capricorn = 6
        Gemini = 7
        Libra = 8
        Aquarius = 9
        Cancer = 10
        Scorpio = 11
        Pisces = 12
    End Enum
#End Region
#Region "ZodiacTriplicity"
    ''' <summary>
    ''' The values follow the order of the three-sign blocks in Zodiac.
    ''' </summary>
    Enum ZodiacTriplicity
        None = 0
        Fire = 1
        Earth = 2
        Air = 3
        Water = 4
    End Enum
#End Region
#Region "CycleGrade"
    Enum CycleGrade
        None = 0
        Best = 1
        Worst = 2
        Normal = 3
    End Enum
#End Region
#Region "Gender"
    Enum Gender
        None = 0
        Male = 1
        Female = 2
    End Enum
#End Region
#Region "DateUnit"
    ''' <summary>
    ''' The values rise with the length of the unit, from an hour to a week, so comparing the
    ''' numbers compares unit sizes.
    ''' </summary>
    Enum DateUnit
        None = 0
        Hour = 1
        Hours6 = 2
        Hours12 = 3
        Day = 4
        Days5 = 5
        Week = 6
    End Enum
#End Region
#Region "CycleType"
    Enum CycleType
        None = 0
        Primary = 1
        Secondary = 2
        IChing = 3
        Custom = 4
        Combination = 5
        Expanded = 6
    End Enum
#End Region
#Region "MoonPhaseType"
    ''' <summary>
    ''' The eight phases are numbered in order around the lunar cycle, so WanningCrescent at 8 is
    ''' followed by NewMoon at 1 and not by None.
    ''' </summary>
    Enum MoonPhaseType
        None = 0
        NewMoon = 1
        WaxingCrescent = 2
        FirstQuarter = 3
        WaxingGibbous = 4
        FullMoon = 5
        WanningGibbous = 6
        LastQuarter = 7
        WanningCrescent = 8
    End Enum
#End Region
#Region "CycleValueType"
    ''' <summary>
    ''' Unlike the other Bio enums, zero here is Normal, so a default-initialized field reads as
    ''' Normal rather than unset.
    ''' </summary>
    Enum CycleValueType
        Normal = 0
        Active = 1
        Passive = 2
        Critical = 3
    End Enum
#End Region
#Region "Trend"
    Enum Trend
        None = 0
        Up = 1
        Down = 2
    End Enum
#End Region
#Region "CombinationType"
    Enum CombinationType
        None = 0
        [Average] = 1
    End Enum
#End Region
#Region "DocType"
    Enum DocType
        None = 0
        Graph = 1
        Chart = 2
        Grid = 3
        Calendar = 4
        Timeline = 5
        Report = 6
        Text = 7
        Compatibility = 8
        AstroChart = 9
        Journal = 10
        ThreatsOpportunities = 11
    End Enum
#End Region
#Region "NavigationAction"
    Enum NavigationAction
        None = 0
        ChangeStartDate = 1
        ChangeDuration = 2
        ChangeTimeInterval = 3
        Zoom = 4
        ChangeView = 5
        AutoNav = 6
    End Enum
#End Region
#Region "AutoNavType"
    Enum AutoNavType
        None = 0
        RealTimeBased = 1
        TimeIntervalBased = 2
        DurationBased = 3
    End Enum
#End Region
#Region "AutoNavDirection"
    Enum AutoNavDirection
        None = 0
        Forwards = 1
        Backwards = 2
    End Enum
#End Region
#Region "TipType"
    Enum TipType
        None = 0
        Information = 1
        Warning = 2
    End Enum
#End Region
End Namespace

Namespace Bio.Days
#Region "REccuranceType"
    Enum ReccuranceType
        None = 0
        Weekly = 1
        Monthly = 2
        Yearly = 3
    End Enum
#End Region
End Namespace

Namespace Numerology
#Region "NumerologyMethod"
    ''' <summary>
    ''' Pythagorean is 0 and therefore the default.
    ''' </summary>
    Enum NumerologyMethod
        Pythagorean
        Chaldean
    End Enum
#End Region
#Region "NumerologyNameMethod"
    ''' <summary>
    ''' FirstNameOnly is 0 and therefore the default.
    ''' </summary>
    Enum NumerologyNameMethod
        FirstNameOnly
        FullName
    End Enum
#End Region
End Namespace

#Region "EndDateSmallerThanStartDateAction"
''' <summary>
''' Indicate what to do with other selectors then end date when user sets end date smaller tha start date 
''' </summary>
Enum EndDateSmallerThanStartDateAction
    ''' <summary>
    ''' This member is 0, so it is what an unset field holds.
    ''' </summary>
    ShiftStartDateByDuration
    LeaveOldEndDate
End Enum
#End Region
#Region "CustomDurationChangeType"
''' <summary>
''' Duration is 0 and is the default.
''' </summary>
Enum CustomDurationChangeType
    Duration
    EndDate
End Enum
#End Region
