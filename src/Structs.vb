' Plain value types carry alert data, dialog results and moon data between methods. An
' AlerterDataItem describes one alert: its profile, cycle or activity, its time window, its value
' and its kind. TimerCheckData and DisplayedAlertInfo wrap such items, and
' AlerterBuildDataSettings gathers the switches and intervals used to build them. Because these
' are structures, assigning one copies its fields, but list fields still refer to the same list.
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports Valmelor.Bio
Friend Structure IndexValuePair(Of ItemType)
    Friend Value As ItemType
    Friend Index As Integer
End Structure
''' <summary>
''' Adds a "don't show again" choice to the standard DialogResult.
''' </summary>
Friend Structure DialogResultEx
    Friend DontShowAgain As Boolean
    Friend Result As DialogResult
End Structure
#Region "Alerter"
''' <summary>
''' An item read from a List(Of AlerterDataItem) is a copy, so changing a field requires assigning
''' the item back to the list.
''' </summary>
Structure AlerterDataItem
    Friend Profile As Profile
    Friend Cycle As Cycle
    Friend Activity As Bio.Activity
    Friend StartDate As DateTime
    Friend EndDate As DateTime
    Friend Value As Double
    Friend ItemType As AlerterDataItemType
    ''' <summary>
    ''' The numbering starts at 1, so a default AlerterDataItem has ItemType 0, which matches no
    ''' member.
    ''' </summary>
    Enum AlerterDataItemType
        CriticalDay = 1
        ZeroDay = 2
        CustomCycleValue = 3
        [Activity] = 4
        [Opportunity] = 5
        Threat = 6
        MoonPhase = 7
        MoonState = 8
        CycleState = 9
    End Enum
    Friend ValueText As String
    Friend IsFutureReminder As Boolean
    ''' <summary>
    ''' if IsFutureReminder is true then FutureStartDate contains start date of future item
    ''' </summary>
    Friend FutureStartDate As DateTime
    Friend MoonInfo As MoonInfo
    ''' <summary>
    ''' This is used for DisplayReminder method to determine wheter to show future reminder differently
    ''' </summary>
    Friend IsUserFutureReminder As Boolean
End Structure
''' <summary>
''' Copying this structure shares the same AlerterData list; it does not duplicate it.
''' </summary>
Structure TimerCheckData
    Friend AlerterData As List(Of AlerterDataItem)
    Friend Lag As Long
End Structure
''' <summary>
''' this is used to sort by starttime
''' </summary>
Structure DisplayedAlertInfo
    ''' <summary>
    ''' Alert holds its own copy of the item, taken when the value is assigned.
    ''' </summary>
    Friend Alert As AlerterDataItem
    Friend Time As DateTime
    Friend Success As Boolean 'indicates wheeter datatime was set successfuly or not
End Structure
''' <summary>
''' In a new instance every Show flag is False and every interval is TimeSpan.Zero, so each feature
''' stays off until it is set.
''' </summary>
Structure AlerterBuildDataSettings
    Friend Profiles As List(Of Profile)
    Friend Cycles As List(Of Cycle)
    Friend Activities As List(Of Bio.Activity)
    Friend ShowCyclesReminders As Boolean
    Friend ShowCriticalDays As Boolean
    Friend ShowZeroDays As Boolean
    Friend ShowActivities As Boolean
    Friend ShowActivitiesReminders As Boolean
    Friend ShowMoonData As Boolean
    Friend ShowMoonDataReminders As Boolean
    Friend ShowMoonDataState As Boolean
    Friend ShowMoonDataStateInterval As TimeSpan
    Friend ShowCyclesState As Boolean
    Friend ShowCyclesStateInterval As TimeSpan
    Friend ShowSameAlertExtraNum As Integer
    Friend TimerBuildDataCoeff As Integer
    Friend TimerCheckCoeff As Integer
    Friend ComingActivityReminder As TimeSpan
    Friend ComingDayReminder As TimeSpan
    Friend ComingMoonDataReminder As TimeSpan
    Friend ShowCycles As Boolean
End Structure
#End Region

Structure AlertInfo
    Friend Title As String
    Friend Description As String
    Friend StartDate As String
    Friend EndDate As String
End Structure

Namespace Bio
    Structure MoonInfo
        Friend Phase As MoonPhase
        Friend Age As TimeSpan
        Friend CalculationDate As DateTime
        Friend ImageIndex As Integer
    End Structure
End Namespace
