''' <summary>
''' Builds a timed list of alert entries for cycle values, activity opportunities and moon phases
''' over a look-ahead horizon, then fires the entries that fall due on each tick of fMain's
''' tAlerter. CreateAlerterBuildDataSettings copies Main's options and the alerter-visible profiles,
''' cycles and activities into a settings object. BuildAlerterData samples those over the horizon,
''' and SetAlerterData or RedbuildAlerterData stores the result in the shared AlerterData list.
''' Check scans that list for entries whose StartDate lies inside the last timer interval and passes
''' them to ShowAlert, while GetAlertInfo turns one entry into title, description and dates.
''' AddUserReminderAlert appends user snoozes, and a rebuild keeps those snoozes.
''' </summary>
Module Alerter
    Dim lag As Long

    ''' <summary>
    ''' Shared list of pending entries. SetAlerterData and RedbuildAlerterData replace it,
    ''' AddUserReminderAlert and RemoveAlert change it, and Check reads it. It is Nothing until one
    ''' of the builders has run.
    ''' </summary>
    Friend AlerterData As List(Of AlerterDataItem)

    Friend DummyPopupForm As Form
    ''' <summary>
    ''' Look-ahead horizon in minutes, as BuildAlerterData uses it with AddMinutes: 2160 minutes is
    ''' 36 hours. The sample counts derive from it: 2160 / 5 = 432 cycle slots, and 2160 / 60 = 36
    ''' hourly moon samples.
    ''' </summary>
    Private TimerBuildDataCoeff As Integer = 2160
    Private TimerBuildDataCnt As Integer = 0

    ''' <summary>
    ''' Minutes between repeated copies of one alert. It is also the divisor for the number of cycle
    ''' slots, which only covers the full horizon because the slot loops step a fixed 5 minutes.
    ''' </summary>
    Private TimerCheckCoeff As Integer = 5
    Private TimerCheckCnt As Integer = 0

    Sub ShowAlert(ByVal aInfo As AlerterDataItem)
    End Sub

    ''' <summary>
    ''' Maps an entry to display text by ItemType. Future reminders describe the moment in
    ''' FutureStartDate and take it as their start date, while the others use StartDate.
    ''' </summary>
    Function GetAlertInfo(ByVal aADI As AlerterDataItem) As AlertInfo
        Dim vRet As New AlertInfo

        Select Case aADI.ItemType
            Case AlerterDataItem.AlerterDataItemType.CriticalDay
                If Not aADI.IsFutureReminder Then
                    vRet.Title = aADI.Cycle.Name & " Critical Day"
                    ' The second value passed is the cycle value one day after StartDate, so the
                    ' text can compare today's value with tomorrow's.
                    vRet.Description = Bio.Core.GetCycleTextEx(aADI.Cycle, aADI.Value, Bio.Core.GetCycleValueAtDate(aADI.StartDate.AddDays(1), aADI.Cycle, aADI.Profile), aADI.Profile, aADI.StartDate)
                    vRet.StartDate = aADI.StartDate
                    vRet.EndDate = aADI.EndDate
                Else
                    vRet.Title = "Upcoming " & aADI.Cycle.Name & _
                                    " Critical Day"
                    vRet.Description = aADI.Cycle.Name & " Critical Day" & _
                    " will start at " & Format(aADI.FutureStartDate, "HH:mm") & " on " & _
                        Format(aADI.FutureStartDate, "MMMM dd, yyyy") & vbNewLine & _
                        "On that day, you should not engage in activities like " & _
                        MiscFunctions.PrepareString(aADI.Cycle.Activities, True) & "!"
                    ' The alert's start is the upcoming event time, not the earlier moment when
                    ' the reminder fires.
                    vRet.StartDate = aADI.FutureStartDate
                    vRet.EndDate = aADI.EndDate
                End If


            Case AlerterDataItem.AlerterDataItemType.ZeroDay
                If Not aADI.IsFutureReminder Then
                    vRet.Title = aADI.Cycle.Name & " Zero Day"
                    vRet.Description = Bio.Core.GetCycleTextEx(aADI.Cycle, aADI.Value, Bio.Core.GetCycleValueAtDate(aADI.StartDate.AddDays(1), aADI.Cycle, aADI.Profile), aADI.Profile, aADI.StartDate)
                    vRet.StartDate = aADI.StartDate
                    vRet.EndDate = aADI.EndDate
                Else
                    vRet.Title = "Upcoming " & aADI.Cycle.Name & " Zero Day"
                    vRet.Description = aADI.Cycle.Name & " Zero Day will start at " & Format(aADI.FutureStartDate, "HH:mm") & " on " & _
                        Format(aADI.FutureStartDate, "MMMM dd, yyyy") & vbNewLine & _
                        "On that day, you should not engage in activities like " & _
                        MiscFunctions.PrepareString(aADI.Cycle.Activities, True) & "!"
                    vRet.StartDate = aADI.FutureStartDate
                    vRet.EndDate = aADI.EndDate
                End If


            ' CycleState entries have no reminder branch. The repeated copies that
            ' BuildAlerterData marks as future reminders still get the same text and StartDate
            ' here.
            Case AlerterDataItem.AlerterDataItemType.CycleState
                vRet.Title = aADI.Cycle.Name & " @ " &
                    Format(aADI.StartDate, Main.vo_DateFormat2)
                vRet.Description = Bio.Core.GetCycleText(aADI.Cycle, aADI.Value, -1) & vbNewLine & Bio.Core.GetCycleTextEx(aADI.Cycle, aADI.Value, Bio.Core.GetCycleValueAtDate(aADI.StartDate.AddDays(1), aADI.Cycle, aADI.Profile), aADI.Profile, aADI.StartDate)
                vRet.StartDate = aADI.StartDate
                vRet.EndDate = aADI.EndDate

            Case AlerterDataItem.AlerterDataItemType.Activity
                If Not aADI.IsFutureReminder Then
                    vRet.Title = aADI.Activity.Name & " Opportunity"
                    ' The activity text is built for the whole opportunity window, from StartDate
                    ' to EndDate.
                    vRet.Description = Bio.Core.GetActivityText(aADI.Activity, aADI.Profile, New Bio.DateRange(aADI.StartDate, aADI.EndDate))
                    vRet.StartDate = aADI.StartDate
                    vRet.EndDate = aADI.EndDate
                Else
                    vRet.Title = "Upcoming " & aADI.Activity.Name & " Opportunity"
                    vRet.Description = Bio.Core.GetActivityText(aADI.Activity, aADI.Profile, New Bio.DateRange(aADI.FutureStartDate, aADI.EndDate))
                    vRet.StartDate = aADI.FutureStartDate
                    vRet.EndDate = aADI.EndDate
                End If

            Case AlerterDataItem.AlerterDataItemType.MoonPhase
                If Not aADI.IsFutureReminder Then
                    vRet.Title = "Moon enters " & aADI.MoonInfo.Phase.Name
                    vRet.Description = "The moon is entering " & aADI.MoonInfo.Phase.Name & " phase." & vbNewLine & aADI.MoonInfo.Phase.Description
                    vRet.StartDate = aADI.StartDate
                    vRet.EndDate = aADI.EndDate
                Else
                    vRet.Title = "Moon will enter " & aADI.MoonInfo.Phase.Name
                    vRet.Description = "The moon will enter " & aADI.MoonInfo.Phase.Name & _
                        " phase on " & Format(aADI.FutureStartDate, "MMMM dd, yyyy") & "!" & vbNewLine & _
                        aADI.MoonInfo.Phase.Description
                    vRet.StartDate = aADI.FutureStartDate
                    vRet.EndDate = aADI.EndDate
                End If

            Case AlerterDataItem.AlerterDataItemType.MoonState
                ' The title uses the day component of the moon's age.
                vRet.Title = aADI.MoonInfo.Age.Days & " Days Moon"
                vRet.Description = aADI.MoonInfo.Phase.Description
                vRet.StartDate = aADI.StartDate
                vRet.EndDate = aADI.EndDate
        End Select

        ' CustomCycleValue entries, which BuildAlerterData also creates, match no case here, so
        ' they return with AlertInfo's fields left unset.
        Return vRet
    End Function

    ''' <summary>
    ''' Queues a snooze of aAlert. The snooze fires aTimeSpan after the original start and reports
    ''' the original start as its event time. For example, a start of 10:00 and 15 minutes gives
    ''' StartDate 10:15 and FutureStartDate 10:00. AlerterData must already hold a list.
    ''' </summary>
    Sub AddUserReminderAlert(ByVal aAlert As AlerterDataItem, ByVal aTimeSpan As TimeSpan)
        Dim vAlertQW As AlerterDataItem = aAlert
        ' IsUserFutureReminder is the flag RedbuildAlerterData checks to keep this entry across
        ' rebuilds.
        vAlertQW.IsUserFutureReminder = True
        vAlertQW.IsFutureReminder = True
        vAlertQW.StartDate = aAlert.StartDate.Add(aTimeSpan)
        vAlertQW.FutureStartDate = aAlert.StartDate
        AlerterData.Add(vAlertQW)
    End Sub

    ''' <summary>
    ''' Replaces AlerterData outright. Unlike RedbuildAlerterData, it keeps no user snoozes and does
    ''' not stop the timer.
    ''' </summary>
    Sub SetAlerterData()
        AlerterData = BuildAlerterData(CreateAlerterBuildDataSettings)
    End Sub
    ''' <summary>
    ''' Samples every selected profile over TimerBuildDataCoeff minutes starting now and returns a
    ''' flat, unsorted list. Each sampled event can produce an at-time entry, a reminder entry and
    ''' repeated copies. Check matches entries only by StartDate, so the list order does not matter.
    ''' </summary>
    Function BuildAlerterData(ByVal arg As AlerterBuildDataSettings) As List(Of AlerterDataItem)
        Dim vRet As New List(Of AlerterDataItem)
        Dim vNow As DateTime = Now()
        Dim vCDiv As Integer
        Dim vCCnt As Integer

        ' The VB "/" operator divides as Double and CInt rounds the result: 2160 / 5 gives 432
        ' five-minute slots.
        vCDiv = CInt(arg.TimerBuildDataCoeff / arg.TimerCheckCoeff)
        vCCnt = 0


        For Each vP As Bio.Profile In arg.Profiles
            'Cycles
            'Normal Alerts
            If arg.ShowCycles Then
                For Each vCyToCheck As Bio.Cycle In arg.Cycles
                    ' vCCnt counts the slots that produced an entry. It is reset for each cycle,
                    ' so at most ShowSameAlertExtraNum matching slots per cycle become entries.
                    vCCnt = 0

                    For vIx As Integer = 0 To vCDiv - 1
                        If vCCnt < arg.ShowSameAlertExtraNum Then
                            ' Each slot is compared with the value 5 minutes later, and
                            ' GetValueType classifies the pair.
                            Dim vADT As DateTime = vNow.AddMinutes(vIx * 5)
                            Dim vR As Double = Bio.Core.GetCycleValueAtDate(vADT, vCyToCheck, vP)
                            Dim vR2 As Double = Bio.Core.GetCycleValueAtDate(vADT.AddMinutes(5), vCyToCheck, vP)

                            Dim vADI As New AlerterDataItem

                            Select Case (MiscFunctions.GetValueType(vR, vR2))
                                Case Main.CycleValueType.CriticalDay
                                    If arg.ShowCriticalDays Then
                                        vADI.ItemType = AlerterDataItem.AlerterDataItemType.CriticalDay
                                    Else
                                        ' Continue For jumps past the vCCnt increment, so skipped
                                        ' slots do not count toward the limit. Only slots that
                                        ' added an entry, or slots after the limit was reached,
                                        ' increase it.
                                        Continue For
                                    End If
                                Case Main.CycleValueType.ZeroDay
                                    If arg.ShowZeroDays Then
                                        vADI.ItemType = AlerterDataItem.AlerterDataItemType.ZeroDay
                                    Else
                                        Continue For
                                    End If
                                Case Main.CycleValueType.Custom
                                    vADI.ItemType = AlerterDataItem.AlerterDataItemType.CustomCycleValue
                                Case Else
                                    vADI = Nothing
                                    Continue For
                            End Select


                            vADI.Profile = vP
                            vADI.Cycle = vCyToCheck
                            vADI.Activity = Nothing
                            vADI.StartDate = vADT
                            ' A cycle event is a single point, so EndDate equals StartDate.
                            vADI.EndDate = vADT
                            vADI.Value = vR
                            vADI.ValueText = MiscFunctions.GetValueText(vR, vR2, vCyToCheck.Name & " cycle value is: ")
                            vADI.IsFutureReminder = False
                            vRet.Add(vADI)

                            ' Only slots closer than ComingDayReminder get a reminder copy, which
                            ' starts that lead time before the slot. For example, with a 1-hour
                            ' lead, a slot at now+20 minutes gets a reminder starting 40 minutes
                            ' ago. Check only fires entries inside its last interval.
                            If arg.ShowCyclesReminders AndAlso vADT < vNow.Add(arg.ComingDayReminder) Then

                                vADI.StartDate = vADT.Subtract(arg.ComingDayReminder)
                                vADI.FutureStartDate = vADT
                                vADI.IsFutureReminder = True
                                vRet.Add(vADI)
                            End If

                        End If
                        vCCnt += 1
                    Next

                    vCCnt = 0
                    'Reminders
                    If arg.ShowCyclesReminders Then
                        ' Second pass with its own vCCnt count. It looks ComingDayReminder ahead
                        ' of each slot, so the reminder fires at the slot itself for an event that
                        ' comes a lead time later.
                        For vIx As Integer = 0 To vCDiv - 1
                            If vCCnt < arg.ShowSameAlertExtraNum Then
                                Dim vADT As DateTime = vNow.AddMinutes(vIx * 5)
                                ' For example, with a 1-day lead, the slot at now+10 minutes
                                ' checks the cycle at now+1 day+10 minutes.
                                Dim vADTNext As DateTime = vADT.AddMinutes(arg.ComingDayReminder.TotalMinutes)

                                Dim vR As Double = Bio.Core.GetCycleValueAtDate(vADTNext, vCyToCheck, vP)
                                Dim vR2 As Double = Bio.Core.GetCycleValueAtDate(vADTNext.AddMinutes(5), vCyToCheck, vP)

                                Dim vADI As New AlerterDataItem

                                Select Case (MiscFunctions.GetValueType(vR, vR2))
                                    Case Main.CycleValueType.CriticalDay
                                        If arg.ShowCriticalDays Then
                                            vADI.ItemType = AlerterDataItem.AlerterDataItemType.CriticalDay
                                        Else
                                            Continue For
                                        End If
                                    Case Main.CycleValueType.ZeroDay
                                        If arg.ShowZeroDays Then
                                            vADI.ItemType = AlerterDataItem.AlerterDataItemType.ZeroDay
                                        Else
                                            Continue For
                                        End If
                                    Case Main.CycleValueType.Custom
                                        vADI.ItemType = AlerterDataItem.AlerterDataItemType.CustomCycleValue
                                    Case Else
                                        vADI = Nothing
                                        Continue For
                                End Select


                                vADI.Profile = vP
                                vADI.Cycle = vCyToCheck
                                vADI.Activity = Nothing
                                vADI.StartDate = vADT
                                ' FutureStartDate holds the event time, while StartDate and
                                ' EndDate hold the time the reminder fires.
                                vADI.FutureStartDate = vADTNext
                                vADI.EndDate = vADT
                                vADI.Value = vR
                                vADI.ValueText = MiscFunctions.GetValueText(vR, vR2, vCyToCheck.Name & " cycle value is: ")
                                vADI.IsFutureReminder = True
                                vRet.Add(vADI)
                            End If
                            vCCnt += 1
                        Next
                    End If


                    'Cycles state
                    If arg.ShowCyclesState Then
                        Dim vSDiv As Integer

                        ' Samples the cycle once per interval over the horizon: a 60-minute
                        ' interval gives 2160 / 60 = 36 samples. A zero interval makes the
                        ' quotient infinite, and CInt then throws.
                        vSDiv = CInt(arg.TimerBuildDataCoeff / arg.ShowCyclesStateInterval.TotalMinutes)

                        For vIx As Integer = 0 To vSDiv - 1
                            Dim vADate As DateTime = vNow.AddMinutes(vIx * arg.ShowCyclesStateInterval.TotalMinutes)
                            Dim vR As Double = Bio.Core.GetCycleValueAtDate(vADate, vCyToCheck, vP)
                            ' State text compares the value with the value 20 minutes later, not 5
                            ' minutes later as the slot passes do.
                            Dim vR2 As Double = Bio.Core.GetCycleValueAtDate(vADate.AddMinutes(20), vCyToCheck, vP)

                            Dim vADI As New AlerterDataItem
                            vADI.ItemType = AlerterDataItem.AlerterDataItemType.CycleState
                            vADI.Profile = vP
                            vADI.Cycle = vCyToCheck
                            vADI.StartDate = vADate
                            vADI.EndDate = vADate
                            vADI.IsFutureReminder = False

                            vADI.Value = vR
                            vADI.ValueText = MiscFunctions.GetValueText(vR, vR2, vCyToCheck.Name & " cycle value is: ")
                            vRet.Add(vADI)

                            ' The shift accumulates on the previous StartDate, so with a 5-minute
                            ' coefficient the copies fall at +5, +15 and +30 minutes. Each copy's
                            ' FutureStartDate is the start time of the copy before it.
                            For vX As Integer = 1 To arg.ShowSameAlertExtraNum - 1
                                vADI.FutureStartDate = vADI.StartDate
                                vADI.IsFutureReminder = True
                                vADI.StartDate = vADI.StartDate.AddMinutes(vX * arg.TimerCheckCoeff)
                                vRet.Add(vADI)
                            Next
                        Next

                    End If

                Next
            End If

            'Activities
            If arg.ShowActivities Then
                Dim vFrom As DateTime
                Dim vTo As DateTime
                Dim vDR1, vDR2 As Bio.DateRange

                ' Opportunities are computed over the horizon at 5-minute resolution. vDR2 reaches
                ' 10 days further so that windows cut off at the horizon can be measured.
                vFrom = vNow.AddMinutes(arg.TimerBuildDataCoeff)
                vDR1 = New Bio.DateRange(vNow, vFrom)
                vDR2 = New Bio.DateRange(vNow, vFrom.AddDays(10))

                For Each vActToCheck As Bio.Activity In arg.Activities

                    Dim vTbl As DataTable = Bio.Core.BuildActivityDataForRange(vP, vDR1, New TimeSpan(0, 5, 0), vActToCheck, Bio.Core.BuildActivitiesData(vP, vActToCheck, vDR1))
                    For vDtT As Integer = 0 To vTbl.Rows.Count - 1
                        ' A row ending exactly at vFrom was cut off by the horizon. Its EndDate is
                        ' replaced with the EndDate of the same row index from a 4-hour-step table
                        ' over the longer range.
                        If vTbl.Rows(vDtT)("EndDate") = vFrom Then vTbl.Rows(vDtT)("EndDate") = Bio.Core.BuildActivityDataForRange(vP, vDR2, New TimeSpan(4, 0, 0), vActToCheck, Bio.Core.BuildActivitiesData(vP, vActToCheck, vDR2)).Rows(vDtT)("EndDate")

                        ' The copies are offset from the row start by 0, 5, 10 and so on minutes,
                        ' not cumulatively. Each copy also gets a reminder copy when reminders are
                        ' on.
                        For vX As Integer = 0 To arg.ShowSameAlertExtraNum - 1
                            Dim vADI As New AlerterDataItem
                            vADI.ItemType = AlerterDataItem.AlerterDataItemType.Activity
                            vADI.IsFutureReminder = False
                            vADI.Profile = vP
                            vADI.Cycle = Nothing
                            vADI.Activity = vActToCheck
                            vADI.StartDate = CDate(vTbl.Rows(vDtT)("StartDate")).AddMinutes(vX * arg.TimerCheckCoeff)
                            vADI.EndDate = CDate(vTbl.Rows(vDtT)("EndDate"))
                            vADI.Value = 0
                            vADI.ValueText = ""
                            vRet.Add(vADI)

                            If arg.ShowActivitiesReminders Then
                                ' A reminder fires ComingActivityReminder before its copy's start
                                ' and reports that start as FutureStartDate.
                                vADI.StartDate = CDate(vTbl.Rows(vDtT)("StartDate")).AddMinutes(vX * arg.TimerCheckCoeff).Subtract(arg.ComingActivityReminder)
                                vADI.FutureStartDate = CDate(vTbl.Rows(vDtT)("StartDate")).AddMinutes(vX * arg.TimerCheckCoeff)
                                vADI.IsFutureReminder = True
                                vRet.Add(vADI)
                            End If
                        Next
                    Next
                Next

                'Reminder
                If arg.ShowActivitiesReminders Then
                    ' Covers opportunities that start beyond the horizon but whose reminder time
                    ' still falls before it. The range is from the horizon end to the horizon end
                    ' plus the reminder lead.
                    vFrom = vNow.AddMinutes(arg.TimerBuildDataCoeff)
                    vTo = vFrom.AddMinutes(arg.ComingActivityReminder.TotalMinutes)
                    vDR1 = New Bio.DateRange(vFrom, vTo)
                    vDR2 = New Bio.DateRange(vFrom, vTo.AddDays(10))

                    For Each vActToCheck As Bio.Activity In arg.Activities
                        Dim vTbl As DataTable = Bio.Core.BuildActivityDataForRange(vP, vDR1, New TimeSpan(0, 5, 0), vActToCheck, Bio.Core.BuildActivitiesData(vP, vActToCheck, vDR1))
                        For vDtT As Integer = 0 To vTbl.Rows.Count - 1
                            If vTbl.Rows(vDtT)("EndDate") = vTo Then vTbl.Rows(vDtT)("EndDate") = Bio.Core.BuildActivityDataForRange(vP, vDR2, New TimeSpan(4, 0, 0), vActToCheck, Bio.Core.BuildActivitiesData(vP, vActToCheck, vDR2)).Rows(vDtT)("EndDate")

                            For vX As Integer = 0 To arg.ShowSameAlertExtraNum - 1
                                Dim vADI As New AlerterDataItem
                                vADI.ItemType = AlerterDataItem.AlerterDataItemType.Activity
                                vADI.IsFutureReminder = True
                                vADI.Profile = vP
                                vADI.Cycle = Nothing
                                vADI.Activity = vActToCheck
                                ' Fires the lead time before the opportunity starts, plus the same
                                ' 0, 5, 10 minute copy offsets used above.
                                vADI.StartDate = CDate(vTbl.Rows(vDtT)("StartDate")).Subtract(
                                    TimeSpan.FromMinutes(arg.ComingActivityReminder.TotalMinutes)).AddMinutes(vX * arg.TimerCheckCoeff)
                                vADI.FutureStartDate = CDate(vTbl.Rows(vDtT)("StartDate"))
                                vADI.EndDate = CDate(vTbl.Rows(vDtT)("EndDate"))
                                vADI.Value = 0
                                vADI.ValueText = ""
                                vRet.Add(vADI)
                            Next
                        Next
                    Next

                End If
            End If
        Next
        'Moon
        If arg.ShowMoonData Then
            Dim vMoonData As Bio.MoonInfo
            ' Moon phases are sampled hourly: 2160 / 60 = 36 samples inside the horizon.
            Dim vNDiv As Integer = CInt(arg.TimerBuildDataCoeff / 60)

            Dim vCDate As DateTime
            ' One eighth of the synodic month, with the factor 24 turning it into hours to compare
            ' with Age.TotalHours. Phase boundaries are the multiples 0 to 7 of this value.
            Dim vRng As Double = Bio.Core.SynodicMonth(vNow) / 8 * 24
            Dim vDoOpen As Boolean = False
            Dim vTnt As Integer
            If arg.ShowMoonDataReminders Then
                ' With reminders on, sampling runs past the horizon by the reminder lead in hours.
                ' For example, 36 + 24 - 1 = 59 gives samples 0 to 59 for a 24-hour lead.
                vTnt = CInt(vNDiv + arg.ComingMoonDataReminder.TotalHours - 1)
            Else
                vTnt = vNDiv - 1
            End If

            For vX As Integer = 0 To vTnt
                vCDate = vNow.AddHours(vX)
                vMoonData = Bio.Core.GetMoonInfo(vCDate)
                vDoOpen = False

                For vIx As Integer = 0 To 7
                    ' An hour is flagged when the age lies strictly within one hour of a boundary.
                    ' With hourly samples, one or two consecutive hours can be flagged for the
                    ' same boundary.
                    If vMoonData.Age.TotalHours > vRng * vIx - 1 And vMoonData.Age.TotalHours < vRng * vIx + 1 Then
                        vDoOpen = True
                        Exit For
                    End If
                Next

                If vDoOpen Then
                    Dim vADI As New AlerterDataItem
                    vADI.ItemType = AlerterDataItem.AlerterDataItemType.MoonPhase
                    vADI.MoonInfo = vMoonData


                    ' Samples 0 to vNDiv - 1 lie inside the horizon and get an at-time entry, plus
                    ' an optional reminder starting the lead time earlier.
                    If vX <= vNDiv - 1 Then
                        vADI.StartDate = vCDate
                        vADI.IsFutureReminder = False
                        vADI.EndDate = vCDate
                        vRet.Add(vADI)

                        If arg.ShowMoonDataReminders Then
                            vADI.StartDate = vCDate.Subtract(arg.ComingMoonDataReminder)
                            vADI.IsFutureReminder = True
                            vADI.FutureStartDate = vCDate
                            vADI.EndDate = vCDate
                            vRet.Add(vADI)
                        End If
                    Else
                        ' Beyond the horizon, StartDate works out to now + (vNDiv - 1) hours for
                        ' every vX. For example, vX = 40 gives now+40h - 5h = now+35h, so these
                        ' reminders fire in the horizon's last hour.
                        vADI.StartDate = vCDate.Subtract(TimeSpan.FromHours(vX - (vNDiv - 1)))
                        vADI.FutureStartDate = vCDate
                        vADI.EndDate = vADI.StartDate
                        vADI.IsFutureReminder = True
                        vRet.Add(vADI)
                    End If

                    ' The copies build on whichever entry was added last, which is the reminder
                    ' when one was added, and the shift accumulates by vY times the coefficient.
                    For vY As Integer = 1 To arg.ShowSameAlertExtraNum - 1
                        vADI.StartDate = vADI.StartDate.AddMinutes(vY * arg.TimerCheckCoeff)
                        vRet.Add(vADI)
                    Next
                End If

            Next

            'Moon state
            If arg.ShowMoonDataState Then
                Dim vCount As Integer
                ' One moon-state entry per interval over the horizon. A zero interval makes CInt
                ' throw, as with the cycle state.
                vCount = CInt(arg.TimerBuildDataCoeff / arg.ShowMoonDataStateInterval.TotalMinutes)

                For vX As Integer = 0 To vCount - 1
                    vCDate = vNow.AddMinutes(vX * arg.ShowMoonDataStateInterval.TotalMinutes)

                    vMoonData = Bio.Core.GetMoonInfo(vCDate)

                    Dim vADI As New AlerterDataItem
                    vADI.ItemType = AlerterDataItem.AlerterDataItemType.MoonState
                    vADI.StartDate = vCDate
                    vADI.EndDate = vCDate
                    vADI.IsFutureReminder = False
                    vADI.MoonInfo = vMoonData
                    vRet.Add(vADI)

                    ' Same cumulative copy pattern as the cycle state: +5, +15, +30 minutes with a
                    ' 5-minute coefficient.
                    For vY As Integer = 1 To arg.ShowSameAlertExtraNum - 1
                        vADI.FutureStartDate = vADI.StartDate
                        vADI.IsFutureReminder = True
                        vADI.StartDate = vADI.StartDate.AddMinutes(vY * arg.TimerCheckCoeff)
                        vRet.Add(vADI)
                    Next
                Next
            End If
        End If

        Return vRet

    End Function

    ''' <summary>
    ''' Rebuilds the list between fMain.StopAlerter and fMain.PlayAlerter and keeps pending user
    ''' snoozes from the old list.
    ''' </summary>
    Sub RedbuildAlerterData()
        My.Forms.fMain.StopAlerter()
        ' The old list must be captured before BuildAlerterData replaces AlerterData, because its
        ' pending snoozes are appended afterwards. AlerterData must already hold a list, or
        ' reading Count throws.
        Dim vListQW As List(Of AlerterDataItem) = AlerterData
        AlerterData = BuildAlerterData(CreateAlerterBuildDataSettings)

        Dim vNow As DateTime = Now()
        For vIx As Integer = 0 To vListQW.Count - 1
            Dim vItem As AlerterDataItem = vListQW.Item(vIx)
            ' Every user snooze whose fire time is still ahead is carried over; reminders built
            ' by BuildAlerterData are already rebuilt above.
            If vItem.IsUserFutureReminder And vListQW(vIx).StartDate > vNow Then
                AlerterData.Add(vListQW(vIx))
            End If
        Next
        vListQW = Nothing
        ' Restarted only after the snoozes are appended, so the list is complete when the alerter
        ' resumes.
        My.Forms.fMain.PlayAlerter()

    End Sub

    ''' <summary>
    ''' Copies Main's option values and this module's timing constants into a new settings object.
    ''' Profiles, cycles and activities are kept only when AlerterVisible is set, in the
    ''' dictionaries' enumeration order.
    ''' </summary>
    Function CreateAlerterBuildDataSettings() As AlerterBuildDataSettings
        Dim vS As New AlerterBuildDataSettings
        vS.ShowActivities = Main.vo_AlerterShowActivities
        vS.ShowActivitiesReminders = Main.vo_AlerterShowActivitiesReminders
        vS.ShowCriticalDays = Main.vo_AlerterShowCriticalDays
        vS.ShowCyclesReminders = Main.vo_AlerterShowCyclesReminders
        vS.ShowMoonData = Main.vo_AlerterShowMoonData
        vS.ShowZeroDays = Main.vo_AlerterShowZeroDays
        vS.ShowSameAlertExtraNum = Main.vo_AlerterShowSameAlertExtraNum

        vS.TimerBuildDataCoeff = TimerBuildDataCoeff
        vS.TimerCheckCoeff = TimerCheckCoeff
        vS.ComingActivityReminder = Main.vo_AlerterComingActivityReminder
        vS.ComingDayReminder = Main.vo_AlerterComingDayReminder
        vS.ComingMoonDataReminder = Main.vo_AlerterComingMoonDataReminder
        vS.ShowMoonDataReminders = Main.vo_AlerterShowMoonDataReminders

        vS.ShowCycles = Main.vo_AlerterShowCycles


        vS.ShowMoonDataState = Main.vo_AlerterShowMoonDataState
        vS.ShowMoonDataStateInterval = Main.vo_AlerterShowMoonDataStateInterval


        vS.ShowCyclesState = Main.vo_AlerterShowCyclesState
        vS.ShowCyclesStateInterval = Main.vo_AlerterShowCyclesStateInterval

        Dim vPList As New List(Of Bio.Profile)
        Dim vCList As New List(Of Bio.Cycle)
        Dim vALSt As New List(Of Bio.Activity)
        Dim vCount As Integer = -1
        For Each vP As KeyValuePair(Of Integer, Bio.Profile) In Main.vProfiles
            vCount = vCount + 1
            If vP.Value.AlerterVisible Then vPList.Add(vP.Value)
        Next

        For Each vC As KeyValuePair(Of Integer, Bio.Cycle) In Main.vCycles
            If vC.Value.AlerterVisible Then vCList.Add(vC.Value)
        Next

        For Each vA As KeyValuePair(Of Integer, Bio.Activity) In Main.vActivities
            If vA.Value.AlerterVisible Then vALSt.Add(vA.Value)
        Next


        vS.Profiles = vPList
        vS.Cycles = vCList
        vS.Activities = vALSt
        Return vS
    End Function
    ''' <summary>
    ''' Removes every entry of the given type in place. vCounT counts the removals so far, and vIx -
    ''' vCounT maps the original position onto the shrinking list. With types A, B, A and aType A,
    ''' the loop reads index 0 (removes it), then index 0 (B is kept), then index 1 (removes it).
    ''' </summary>
    Sub RemoveAlert(ByVal aType As AlerterDataItem.AlerterDataItemType)
        Dim vCounT As Integer = 0
        For vIx As Integer = 0 To AlerterData.Count - 1
            If AlerterData(vIx - vCounT).ItemType = aType Then
                AlerterData.RemoveAt(vIx - vCounT)
                vCounT = vCounT + 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Collects the entries that fell due since the previous tick, shows each one, and logs every
    ''' attempt in Main.vDisplayedAlerts.
    ''' </summary>
    Sub Check()
        Dim vAlerts As List(Of AlerterDataItem) = New List(Of AlerterDataItem)
        Dim vAlertsToCheck As List(Of AlerterDataItem) = AlerterData
        Dim vLag As Long = lag
        Dim vNow As DateTime = Now
        For vIx As Integer = 0 To vAlertsToCheck.Count - 1
            ' Window is (now - tAlerter.Interval ms, now]. If the interval were 60000 and now were
            ' 12:00:00, entries starting after 11:59:00 and no later than 12:00:00 would fire.
            ' Entries whose StartDate is already older than that window never fire.
            If vAlertsToCheck(vIx).StartDate <= vNow AndAlso vAlertsToCheck(vIx).StartDate > vNow.AddMilliseconds(-My.Forms.fMain.tAlerter.Interval) Then vAlerts.Add(vAlertsToCheck(vIx))
        Next

        For vIx As Integer = 0 To vAlerts.Count - 1

            Dim vDR As New DisplayedAlertInfo
            vDR.Alert = vAlerts(vIx)
            vDR.Time = Now

            ' An exception from ShowAlert is caught here and recorded as Success = False, so one
            ' failing alert does not stop the others.
            Try
                ShowAlert(vAlerts(vIx))
                vDR.Success = True
            Catch
                vDR.Success = False
            End Try
            Main.vDisplayedAlerts.Add(vDR)

        Next
        If vAlerts.Count > 0 Then
        End If

    End Sub

End Module
