' Shared helpers for the main form: picking and scaling a profile picture, blocking cycle deletes
' that other cycles or activities depend on, building tooltip text, showing one data tip at a
' time, mapping cycle values to labels and icons, building icon previews, reading and writing
' Journal rows and tooltip use counters, and reloading image sets. The tip members share _tip,
' _ttimer and _tcnt, and PrepareTipTimer must run before ShowTip, because ShowTip sets
' _ttimer.Enabled without checking it. Most tip text builders pass their result through
' NormalizeStringForTip, and the value helpers all use the same ±vo_CriticalZeroDayThreshold test,
' so labels, types and icons agree.
Imports DevComponents.DotNetBar
Imports System.IO

Module MiscFunctions

    ''' <summary>
    ''' The one tooltip on screen, or Nothing. ShowTip replaces it and HideTip disposes and clears
    ''' it.
    ''' </summary>
    Private _tip As SuperTooltipControl
    ''' <summary>
    ''' Created by PrepareTipTimer and ticks once per second while enabled. ShowTip turns it off and
    ''' back on to restart the countdown.
    ''' </summary>
    Private _ttimer As Timer
    ''' <summary>
    ''' Counts timer ticks. Only TipTimerH resets it, when it reaches TipsDataShowTime. ShowTip does
    ''' not reset it.
    ''' </summary>
    Private _tcnt As Integer = 0

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled or when any load step fails after its message
    ''' has been shown. Exit Function in a Function returns the default value. Icons become 48x48
    ''' bitmaps and other image files are scaled to 54x54.
    ''' </summary>
    Friend Function SetCustomProfilePictureUI(ByVal aForm As Form, ByVal aOFD As Vista.OpenFileDialog) As Image
        Dim bRes As DialogResult = aOFD.ShowDialog
        If bRes = DialogResult.OK Then
            Dim mImage As Image
            ' The extension test is case-insensitive, so ".ICO" also takes the icon path.
            If aOFD.FileName.ToLower.EndsWith(".ico") Then
                Try
                    ' Any exception from loading the icon is reported with the 48 x 48 message,
                    ' and the function returns Nothing.
                    Dim pIcon As Icon = New Icon(aOFD.FileName, New Size(48, 48))
                    mImage = pIcon.ToBitmap
                Catch ex As Exception
                    SharedGUI.ShowMessage(Application.ProductName, "Invalid icon! Selected icon must contain 48 x 48 size!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, aForm)
                    Exit Function
                End Try
            Else
                Dim uFileStream As FileStream = Nothing
                Dim uImage As Image
                Try
                    ' This is not a Using block, so the stream must be closed on both paths: after
                    ' the copy on success and in the Catch on failure.
                    uFileStream = New FileStream(aOFD.FileName, FileMode.Open, FileAccess.Read)
                    ' A copy is kept, because an image read from a stream needs that stream open.
                    uImage = New Bitmap(Image.FromStream(uFileStream))
                    uFileStream.Close()
                Catch ex As Exception
                    SharedGUI.ShowMessage(Application.ProductName, "Error has occured while loading an image: " & ex.Message, MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, aForm)
                    If Not uFileStream Is Nothing Then uFileStream.Close()
                    Exit Function
                End Try
                Try
                    ' Any exception from scaling is reported with the size message, and the
                    ' function returns Nothing.
                    mImage = Functionality.FGraphics.ScaleImageToSize(uImage, 54, 54)
                Catch
                    SharedGUI.ShowMessage(Application.ProductName, "Image is too small! Must be at least 60 by 60 pixels!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, aForm)
                    Exit Function
                End Try
            End If
            ' Only the OK path reaches this line. Cancel falls past End If and returns Nothing.
            Return mImage
        End If
    End Function

    ''' <summary>
    ''' Returns True, meaning the caller must not delete, when any Combination-type cycle lists this
    ''' cycle's ID in Combination.Cycles. It then shows one message that names all those cycles. The
    ''' lookup uses aKey, but the match uses the cycle's ID.
    ''' </summary>
    Friend Function CheckCycleDepsForDelete(ByVal aKey As Integer) As Boolean
        Dim uDeletedCycle As Bio.Cycle = Main.vCycles(aKey)
        ' The function name serves as both the running flag and the return value, so it stays
        ' False when nothing matches.
        CheckCycleDepsForDelete = False
        Dim uStr As String = ""
        Dim uKVP As KeyValuePair(Of Integer, Bio.Cycle)
        For Each uKVP In Main.vCycles
            If uKVP.Value.Type = Bio.CycleType.Combination Then
                If uKVP.Value.Combination.Cycles.Contains(uDeletedCycle.ID) Then
                    CheckCycleDepsForDelete = True
                    uStr &= uKVP.Value.Name & ", "
                End If
            End If
        Next
        ' The length guard keeps an empty list as "" instead of passing a negative length to Left.
        If uStr.Length > 2 Then uStr = Microsoft.VisualBasic.Left(uStr, uStr.Length - 2)
        If CheckCycleDepsForDelete = True Then
            SharedGUI.ShowMessage(Application.ProductName, "Cannot delete this cycle, because the following other cycles depend on it: " & uStr & "." & vbCrLf & vbCrLf & "If you want to delete it, first remove the above dependencies.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, fMain)
        End If
    End Function

    ''' <summary>
    ''' Same check as CheckCycleDepsForDelete, but it scans each activity's CycleRanges for a range
    ''' whose Cycle ID matches the deleted cycle.
    ''' </summary>
    Friend Function CheckActivityCycleDepsForDelete(ByVal aKey As Integer) As Boolean
        Dim uDeletedCycle As Bio.Cycle = Main.vCycles(aKey)
        CheckActivityCycleDepsForDelete = False
        Dim uStr As String = ""
        Dim uKVP As KeyValuePair(Of Integer, Bio.Activity)
        Dim IsL As Boolean = False
        For Each uKVP In Main.vActivities
            ' IsL is reset for each activity and set on its first matching range. An activity with
            ' several ranges on the same cycle is therefore listed once.
            IsL = False
            For Each uCR As Bio.CycleRange In uKVP.Value.CycleRanges
                If IsL = False Then
                    If uCR.Cycle.ID = uDeletedCycle.ID Then
                        CheckActivityCycleDepsForDelete = True
                        uStr &= uKVP.Value.Name & ", "
                        IsL = True
                    End If
                End If
            Next
        Next
        If uStr.Length > 2 Then uStr = Microsoft.VisualBasic.Left(uStr, uStr.Length - 2)
        If CheckActivityCycleDepsForDelete = True Then
            SharedGUI.ShowMessage(Application.ProductName, "Cannot delete this cycle, because the following activities depend on it: " & uStr & "." & vbCrLf & vbCrLf & "If you want to delete it, first remove the above dependencies.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, fMain)
        End If
    End Function

    ''' <summary>
    ''' Joins the FullName of each profile key as "A, B". The array must hold at least one key. With
    ''' an empty array, UBound is -1, the loop is skipped, and Left gets a length of -2, which
    ''' raises an error. GetProfileNamesWithBirthDateAtDate returns early so it never passes an
    ''' empty array.
    ''' </summary>
    Friend Function ProfilesNamesToString(ByVal aProfiles() As Integer) As String
        Dim uStr As String = ""
        For i As Integer = 0 To UBound(aProfiles)
            uStr &= Main.vProfiles(aProfiles(i)).FullName & ", "
        Next
        uStr = Left(uStr, uStr.Length - 2)
        Return uStr
    End Function

    ''' <summary>
    ''' Uses the Days/Hours/Minutes/Seconds parts, not totals, and adds a part only when it is above
    ''' zero and its flag is True. For 1 day 0 h 5 min 30 s in short form the result is "1d 5m 30s
    ''' ", with the trailing space kept. A zero span gives "". With bDays False and 26 hours, the
    ''' result is only "2 hours ".
    ''' </summary>
    Friend Function GetTimeSpanText(ByVal aTS As TimeSpan, Optional ByVal aUseShort As Boolean = False, Optional bDays As Boolean = True, Optional bHours As Boolean = True, Optional bMinutes As Boolean = True, Optional bSeconds As Boolean = True) As String
        Dim uDay As String = ""
        If aTS.Days > 0 And bDays = True Then
            If aUseShort = False Then
                uDay = aTS.Days & " days "
            Else
                uDay = aTS.Days & "d "
            End If
        End If
        Dim uHour As String = ""
        If aTS.Hours > 0 And bHours = True Then
            If aUseShort = False Then
                uHour = aTS.Hours & " hours "
            Else
                uHour = aTS.Hours & "h "
            End If
        End If
        Dim uMinute As String = ""
        If aTS.Minutes > 0 And bMinutes = True Then
            If aUseShort = False Then
                uMinute = aTS.Minutes & " minutes "
            Else
                uMinute = aTS.Minutes & "m "
            End If
        End If
        Dim uSecond As String = ""
        If aTS.Seconds > 0 And bSeconds = True Then
            If aUseShort = False Then
                uSecond = aTS.Seconds & " seconds "
            Else
                uSecond = aTS.Seconds & "s "
            End If
        End If
        Return uDay & uHour & uMinute & uSecond
    End Function

    ''' <summary>
    ''' When threshold is 0, valueA is rounded to the given decimals, for example 3.14159 with 2
    ''' gives CInt(314.159)/100 = 3.14. Otherwise decimals is not used. Precision rises from 0 to 5
    ''' places until rounded A and rounded B differ by less than the delta, and the result is A at
    ''' the last precision tried.
    ''' </summary>
    Friend Function AdjustValue(ByVal valueA As Double, ByVal valueB As Double, ByVal threshold As Double, Optional ByVal decimals As Integer = 0) As Double
        Dim uValueA, uValueB As Double

        If threshold = 0 Then Return CInt(valueA * (10 ^ decimals)) / 10 ^ decimals

        ' The delta is threshold percent of valueA, rounded to an integer. For valueA 50 and
        ' threshold 10 it is 5. For 50 against 50.3, i=0 gives 50 vs 50, and 50 is returned. For
        ' valueA 3 the delta is CInt(0.3) = 0, and a negative valueA gives a negative delta. In
        ' both cases "< uDelta" never holds, so the loop runs to 5 places.
        Dim uDelta As Integer = CInt(valueA / 100 * threshold)

        Dim i As Integer = 0
        Do
            uValueA = CInt(valueA * (10 ^ i)) / 10 ^ i
            uValueB = CInt(valueB * (10 ^ i)) / 10 ^ i
            If Math.Abs(uValueA - uValueB) < uDelta Then Exit Do
            i += 1
            ' When i=5 fails, i becomes 6 and the loop exits, so uValueA keeps its 5-decimal
            ' rounding.
            If i > 5 Then Exit Do
        Loop

        Return uValueA
    End Function

    ''' <summary>
    ''' Return inside Using still disposes the icon once ToBitmap has produced the returned bitmap.
    ''' </summary>
    Friend Function GetIcon(ByVal path As String, ByVal size As Size) As Image
        Using uIcon As New System.Drawing.Icon(path, size)
            Return uIcon.ToBitmap
        End Using
    End Function

    ''' <summary>
    ''' Builds the birth date line in long format, then a zodiac line when astrology is on, then
    ''' five fixed numerology lines when numerology is on, then the description.
    ''' </summary>
    Friend Function GetProfileTip(ByVal aProfile As Bio.Profile) As String
        Dim uZodiacSignText As String = ""
        Dim uNumerologyText As String = ""

        If My.Settings.AstrologyEnabled = True Then
            uZodiacSignText = "Zodiac Sign: " & aProfile.SunZodiacSign.Name & vbCrLf
        End If

        If My.Settings.NumerologyEnabled = True Then
            uNumerologyText = "Life Path # = Free Edition" & vbCrLf
            uNumerologyText &= "Foundational # = Free Edition" & vbCrLf
            uNumerologyText &= "Character # = Free Edition" & vbCrLf
            uNumerologyText &= "Heart # = Free Edition" & vbCrLf
            uNumerologyText &= "Social # = Free Edition" & vbCrLf
        End If

        Return NormalizeStringForTip("Birth Date: " & Format(aProfile.BirthDate, vo_DateTimeFormatLong) & vbCrLf & _
                                     uZodiacSignText & _
                                     uNumerologyText & _
                                     aProfile.Description)
    End Function

    ''' <summary>
    ''' Builds "Description", a new line, then "Name is affected by the following cycles: A, B.".
    ''' With no cycle ranges, the Left cut removes the header's own ": ", so the text ends
    ''' "...following cycles.".
    ''' </summary>
    Friend Function GetActivityTip(ByVal aActivity As Bio.Activity) As String
        GetActivityTip = aActivity.Description
        GetActivityTip &= vbCrLf & aActivity.Name & " is affected by the following cycles: "
        For i As Integer = 0 To aActivity.CycleRanges.Count - 1
            GetActivityTip &= aActivity.CycleRanges(i).Cycle.Name & ", "
        Next
        GetActivityTip = Left(GetActivityTip, Len(GetActivityTip) - 2)
        GetActivityTip &= "."
        GetActivityTip = NormalizeStringForTip(GetActivityTip)
    End Function

    Friend Function GetCycleTip(ByVal aCycle As Bio.Cycle) As String
        Return NormalizeStringForTip(aCycle.Description)
    End Function

    ''' <summary>
    ''' Four sentences using a pronoun from GetGenderText and the sign's lists. Each list is joined
    ''' with ", " and lowercased.
    ''' </summary>
    Friend Function GetZodiacTip(ByVal aProfile As Bio.Profile) As String
        Return NormalizeStringForTip(aProfile.FullName & "'s sun zodiac sign is " & aProfile.SunZodiacSign.Name & "." & vbCrLf & _
                                     GetGenderText(aProfile.Gender) & " is likely to have these qualities: " & LCase(Functions.Arrays.ArrayToString(aProfile.SunZodiacSign.Characteristics, ", ")) & "." & vbCrLf & _
                                     GetGenderText(aProfile.Gender) & " likes " & LCase(Functions.Arrays.ArrayToString(aProfile.SunZodiacSign.Likes, ", ")) & "." & vbCrLf & _
                                     GetGenderText(aProfile.Gender) & " does not like " & LCase(Functions.Arrays.ArrayToString(aProfile.SunZodiacSign.Dislikes, ", ")) & ".")
    End Function

    Friend Function GetGenderTip(ByVal aProfile As Bio.Profile) As String
        Return NormalizeStringForTip(aProfile.FullName & " gender is " & aProfile.Gender.ToString & ".")
    End Function

    ''' <summary>
    ''' "##.0" shows one decimal and optional whole digits, so an age of 14.53 days shows "14.5" and
    ''' 0.4 shows ".4".
    ''' </summary>
    Friend Function GetMoonTip(ByVal aMoonInfo As Bio.MoonInfo) As String
        Return NormalizeStringForTip("Moon Phase: " & aMoonInfo.Phase.Name & vbCrLf & _
                                             aMoonInfo.Phase.Description & vbCrLf & _
                                             "Moon Age: " & Format(aMoonInfo.Age.TotalDays, "##.0") & " days")
    End Function

    Friend Function GetNameTip(ByVal aProfile As Bio.Profile) As String
    End Function

    ''' <summary>
    ''' Each line ends in vbCrLf and is added only when its setting is on. Unlike the other tip
    ''' builders, the result does not pass through NormalizeStringForTip. An action not listed in
    ''' the Select adds no action line.
    ''' </summary>
    Friend Function GetNavigationItemTip(ByVal aNavItem As Documents.NavigationItem) As String
        Dim uNavTip As String = ""
        With aNavItem
            Select Case .NavigationAction
                Case Bio.NavigationAction.None : uNavTip &= "Action: None" & vbCrLf
                Case Bio.NavigationAction.ChangeStartDate : uNavTip &= "Action: Change Start Date" & vbCrLf
                Case Bio.NavigationAction.ChangeDuration : uNavTip &= "Action: Change Duration" & vbCrLf
                Case Bio.NavigationAction.ChangeTimeInterval : uNavTip &= "Action: Change Time Interval" & vbCrLf
                Case Bio.NavigationAction.Zoom : uNavTip &= "Action: Zoom" & vbCrLf
                Case Bio.NavigationAction.ChangeView : uNavTip &= "Action: Change View" & vbCrLf
                Case Bio.NavigationAction.AutoNav : uNavTip &= "Action: Auto-Navigate" & vbCrLf
            End Select
            If My.Settings.NavigationHistoryIncludeView = True Then uNavTip &= "View: " & .DocumentType.ToString & vbCrLf
            If My.Settings.NavigationHistoryIncludeStartDate = True Then uNavTip &= "Start Date: " & Format(.StartDate, vo_DateTimeFormatLong) & vbCrLf
            ' Both branches print DateRange.EndDate. The label is "Duration" when the start date
            ' line is off and "End Date" when it is on. When NavigationHistoryIncludeDuration is
            ' off, neither line is added.
            If My.Settings.NavigationHistoryIncludeStartDate = False And My.Settings.NavigationHistoryIncludeDuration = True Then
                uNavTip &= "Duration: " & Format(.DateRange.EndDate, vo_DateTimeFormatLong) & vbCrLf
            ElseIf My.Settings.NavigationHistoryIncludeDuration = True Then
                uNavTip &= "End Date: " & Format(.DateRange.EndDate, vo_DateTimeFormatLong) & vbCrLf
            End If
            If My.Settings.NavigationHistoryIncludeTI = True Then uNavTip &= "Time Interval: " & .TimeInterval.ToString & vbCrLf
        End With
        Return uNavTip
    End Function

    Friend Function GetDayTip(ByVal aDate As Date, ByVal aCycle As Bio.Cycle, ByVal aProfile As Bio.Profile, ByVal aValue As Double, ByVal aNextValue As Double) As String
        ' A period of zero or less returns "" before GetTINumInCycle is reached.
        If aCycle.Period.TotalSeconds <= 0 Then Return ""
        ' The day number is computed from the birth date to aDate using the cycle period and a
        ' one-day step, TimeSpan(1,0,0,0).
        Return NormalizeStringForTip("Day in cycle: " & Bio.Core.GetTINumInCycle(aProfile.BirthDate, aDate, aCycle.Period, New TimeSpan(1, 0, 0, 0)) & vbCrLf & _
                                     Bio.Core.GetCycleTextEx(aCycle, aValue, aNextValue, aProfile, aDate))
    End Function
    Friend Function GetDayTipWithValue(ByVal aDate As Date, ByVal aCycle As Bio.Cycle, ByVal aProfile As Bio.Profile, ByVal aValue As Double, ByVal aNextValue As Double) As String
        ' With a period of zero or less, the value and cycle text are still shown and only the
        ' day-in-cycle line is dropped.
        If aCycle.Period.TotalSeconds <= 0 Then Return NormalizeStringForTip(GetValueText(aValue, aNextValue, "Value: ") & vbCrLf & Bio.Core.GetCycleTextEx(aCycle, aValue, aNextValue, aProfile, aDate))
        Return NormalizeStringForTip(GetValueText(aValue, aNextValue, "Value: ") & vbCrLf & _
                                     "Day in cycle: " & Bio.Core.GetTINumInCycle(aProfile.BirthDate, aDate, aCycle.Period, New TimeSpan(1, 0, 0, 0)) & vbCrLf & _
                                     Bio.Core.GetCycleTextEx(aCycle, aValue, aNextValue, aProfile, aDate))
    End Function

    ''' <summary>
    ''' Must run before the first ShowTip. The 1000 ms interval makes each tick count as one second
    ''' of TipsDataShowTime.
    ''' </summary>
    Friend Sub PrepareTipTimer()
        _ttimer = New Timer
        _ttimer.Interval = 1000
        AddHandler _ttimer.Tick, AddressOf TipTimerH
    End Sub

    ''' <summary>
    ''' Does nothing unless data tips are enabled. Otherwise it hides any current tip first, so only
    ''' one exists at a time. An empty header or footer hides that section.
    ''' </summary>
    Friend Sub ShowTip(ByVal aHeader As String, ByVal aBody As String, ByVal aFooter As String, ByVal aImage As Image, ByVal aFooterImage As Image, ByVal aLocation As Point)
        If My.Settings.TipsDataTips = True Then
            HideTip()

            _tip = New SuperTooltipControl
            With _tip
            End With

            Dim uToolTipInfo As New SuperTooltipInfo
            With uToolTipInfo
                .BodyImage = aImage
                .FooterImage = aFooterImage
                .HeaderText = aHeader
                .BodyText = aBody
                .FooterText = aFooter
                .HeaderVisible = aHeader <> ""
                .FooterVisible = aFooter <> ""
                .Color = vo_UIInteliTipColor
            End With

            ' Turning the timer off and then on restarts its interval. When
            ' TipsDataShowIndefinitely is True, the timer stays off and the tip stays until
            ' HideTip is called.
            _ttimer.Enabled = False
            _ttimer.Enabled = Not My.Settings.TipsDataShowIndefinitely

            _tip.ShowTooltip(uToolTipInfo, aLocation.X, aLocation.Y, True)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no tip is shown. Otherwise it hides and disposes the control and sets _tip
    ''' to Nothing, so a later ShowTip creates a new one.
    ''' </summary>
    Friend Sub HideTip()
        If _tip Is Nothing = False Then
            With _tip
                .Visible = False
                .Dispose()
            End With
            _tip = Nothing
        End If
    End Sub

    Private Sub TipTimerH(ByVal sender As Object, ByVal e As EventArgs)
        _tcnt += 1
        ' This is an equality test. With a show time of 5, the tip hides on the fifth tick, about
        ' five seconds after the timer started.
        If _tcnt = My.Settings.TipsDataShowTime Then
            _tcnt = 0
            _ttimer.Enabled = False
            HideTip()
        End If
    End Sub

    ''' <summary>
    ''' Draws 5.ico to 1.ico left to right as a strip aHeight*5 wide. With aHeight 24 the bitmap is
    ''' 120x24 and the icons sit at x = 1, 25, 49, 73, 97.
    ''' </summary>
    Friend Function CreatePreviewImageForImageSet(ByVal aPath As String, Optional ByVal aHeight As Integer = 24) As Image
        Dim uBitmap As New Bitmap(aHeight * 5, aHeight)
        Dim uGraphics As Graphics = Graphics.FromImage(uBitmap)
        uGraphics.DrawImage(New Icon(aPath & "\5.ico", New Size(aHeight, aHeight)).ToBitmap, 1, 1)
        uGraphics.DrawImage(New Icon(aPath & "\4.ico", New Size(aHeight, aHeight)).ToBitmap, 1 + aHeight, 1)
        uGraphics.DrawImage(New Icon(aPath & "\3.ico", New Size(aHeight, aHeight)).ToBitmap, 1 + aHeight * 2, 1)
        uGraphics.DrawImage(New Icon(aPath & "\2.ico", New Size(aHeight, aHeight)).ToBitmap, 1 + aHeight * 3, 1)
        uGraphics.DrawImage(New Icon(aPath & "\1.ico", New Size(aHeight, aHeight)).ToBitmap, 1 + aHeight * 4, 1)
        Return uBitmap
    End Function

    ''' <summary>
    ''' Draws a 2x3 grid with 5, 4, 3 on top and 2, 1, 0 below. With aHeight 24 the bitmap is 84x64,
    ''' the top row is at y=5 and the bottom row at y=34, with columns at x = 5, 29, 53.
    ''' </summary>
    Friend Function CreatePreviewImageForImageSet2(ByVal aPath As String, Optional ByVal aHeight As Integer = 24) As Image
        Dim uBitmap As New Bitmap(aHeight * 3 + 12, aHeight * 2 + 16)
        Dim uGraphics As Graphics = Graphics.FromImage(uBitmap)
        With Cache.cached_rsc_ImageSetsIcons
            Dim i As Integer
            For i = 0 To 5
                ' Each icon file is loaded once at 48x48 and cached under its full path, so
                ' several image sets do not collide. Later calls only resize from the cache.
                If Not .ContainsKey(aPath & "\" & i & ".ico") Then .Add(aPath & "\" & i & ".ico", New Icon(aPath & "\" & i & ".ico", 48, 48))
            Next
        End With
        uGraphics.DrawImage(New Icon(Cache.cached_rsc_ImageSetsIcons(aPath & "\5.ico"), aHeight, aHeight).ToBitmap, 1 + 4, 1 + 4)
        uGraphics.DrawImage(New Icon(Cache.cached_rsc_ImageSetsIcons(aPath & "\4.ico"), aHeight, aHeight).ToBitmap, 1 + aHeight + 4, 1 + 4)
        uGraphics.DrawImage(New Icon(Cache.cached_rsc_ImageSetsIcons(aPath & "\3.ico"), aHeight, aHeight).ToBitmap, 1 + aHeight * 2 + 4, 1 + 4)
        uGraphics.DrawImage(New Icon(Cache.cached_rsc_ImageSetsIcons(aPath & "\2.ico"), aHeight, aHeight).ToBitmap, 1 + 4, 1 + aHeight + 5 + 4)
        uGraphics.DrawImage(New Icon(Cache.cached_rsc_ImageSetsIcons(aPath & "\1.ico"), aHeight, aHeight).ToBitmap, 1 + aHeight + 4, 1 + aHeight + 5 + 4)
        uGraphics.DrawImage(New Icon(Cache.cached_rsc_ImageSetsIcons(aPath & "\0.ico"), aHeight, aHeight).ToBitmap, 1 + aHeight * 2 + 4, 1 + aHeight + 5 + 4)
        Return uBitmap
    End Function

    Friend Function GetUserDayOfWeek(ByVal aDate As Date) As Integer
        ' Shifts DayOfWeek (Sunday = 0) by the first-day setting, wraps into 0..6 and adds 1. With
        ' Monday (1) as first day, Sunday gives 0-1 = -1, CycleValue wraps it to 6, and the result
        ' is 7. Monday gives 1.
        Return CycleValue(aDate.DayOfWeek - (My.Settings.LocFirstDayOfWeek - 0), 0, 6) + 1
    End Function

    ''' <summary>
    ''' Wraps a value that lies outside [aMin, aMax]. Mod binds tighter than + and -. For 0..6, a
    ''' value of 8 gives 0 + (8 Mod 6) - 1 = 1, 7 gives 0, and -1 takes the aMin = 0 branch: 6 - 1 +
    ''' 1 = 6.
    ''' </summary>
    Friend Function CycleValue(ByVal aValue As Double, ByVal aMin As Double, ByVal aMax As Double) As Double
        If aValue > aMax Or aValue < aMin Then
            If aValue > aMax Then
                If aMax <> 0 Then
                    Return aMin + Math.Abs(aValue) Mod Math.Abs(aMax) - 1
                Else
                    Return aMin + Math.Abs(aValue) - 1
                End If
            Else
                If aMin <> 0 Then
                    Return aMax - Math.Abs(aValue) Mod Math.Abs(aMin) + 1
                Else
                    Return aMax - Math.Abs(aValue) + 1
                End If
            End If
        Else
            Return aValue
        End If
    End Function

    ''' <summary>
    ''' Splits on vbCrLf and joins the pieces back with vbCrLf between them and none after the last,
    ''' so the text keeps the same line breaks.
    ''' </summary>
    Friend Function NormalizeStringForTip(ByVal aString As String, Optional ByVal aLength As Integer = 40) As String
        Dim uSplit() As String = Split(aString, vbCrLf)
        Dim uUB As Integer = UBound(uSplit)
        Dim uResult As String = ""
        Dim uTemp As String
        Dim uFinalTemp As String = ""
        uTemp = ""
        For i As Integer = 0 To uUB
            If i < uUB Then
                uTemp &= uSplit(i) & vbCrLf
            Else
                uTemp &= uSplit(i)
            End If
        Next
        Return uTemp
    End Function

    ''' <summary>
    ''' Male gives "He" and Female gives "She". Any other value leaves the Select and returns
    ''' Nothing, which concatenates as an empty string.
    ''' </summary>
    Friend Function GetGenderText(ByVal aGender As Bio.Gender) As String
        Select Case aGender
            Case Bio.Gender.Male : Return "He"
            Case Bio.Gender.Female : Return "She"
        End Select
    End Function

    ''' <summary>
    ''' A value within ±vo_CriticalZeroDayThreshold becomes "Zero Day!" when the next value is
    ''' higher and "Critical Day!" otherwise. It is shown as aValue/100 in vo_ValueFormat. With the
    ''' default aNextValue of -200 and a near-zero value, the label is "Critical Day!". Other values
    ''' are rounded to the configured decimal places.
    ''' </summary>
    Friend Function GetValueText(ByVal aValue As Double, Optional ByVal aNextValue As Double = -200, Optional ByVal aIntroText As String = "") As String
        Dim uText As String = ""
        If ((aValue <= vo_CriticalZeroDayThreshold) And (aValue >= -1 * vo_CriticalZeroDayThreshold)) Then
            If aNextValue > aValue Then
                uText = aIntroText & "Zero Day! (" & Format(aValue / 100, vo_ValueFormat) & vo_ValuePercent & ")"
            Else
                uText = aIntroText & "Critical Day! (" & Format(aValue / 100, vo_ValueFormat) & vo_ValuePercent & ")"
            End If
        Else
            uText = aIntroText & "" & Math.Round(aValue, My.Settings.ViewsValueDecimalPlaces) & vo_ValuePercent & ""
        End If
        Return uText
    End Function

    ''' <summary>
    ''' Uses the same threshold and rising test as GetValueText, so the type always matches the text
    ''' label. Values outside the threshold band give NA.
    ''' </summary>
    Friend Function GetValueType(ByVal aValue As Double, ByVal aNextValue As Double) As CycleValueType
        If ((aValue <= vo_CriticalZeroDayThreshold) And (aValue >= -1 * vo_CriticalZeroDayThreshold)) Then
            If aNextValue > aValue Then
                Return CycleValueType.ZeroDay
            Else
                Return CycleValueType.CriticalDay
            End If
        Else
            Return CycleValueType.NA
        End If
    End Function

    ''' <summary>
    ''' For "PNG Image" and "png" the filter is "PNG Image (*.png)|*.png". FileName is returned
    ''' whichever button closes the dialog.
    ''' </summary>
    Friend Function CreateSaveFilePath(ByVal aTitle As String, ByVal aFormat As String, ByVal aFormatName As String) As String
        Dim uSFD As New SaveFileDialog
        With uSFD
            .Title = aTitle
            .Filter = aFormatName & " (*." & aFormat & ")|*." & aFormat
            .AddExtension = True
            .DefaultExt = aFormat
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .ShowDialog()
            Return .FileName
        End With
    End Function

    ''' <summary>
    ''' The counter lives under Settings\\Tooltips\\&lt;folder&gt;. An empty read counts as 0, and
    ''' the stored text must be numeric for CInt.
    ''' </summary>
    Friend Sub IncrementTooltipUse(ByVal aFolder As String, ByVal aKey As String)
        Dim uCount As Integer
        Dim uATRes As String = AppSettings.ReadKey("Settings\\Tooltips\\" & aFolder, aKey, AppSettings.RegistryScope.User, False, True)
        If uATRes = "" Then
            uCount = 0
        Else
            uCount = CInt(uATRes)
        End If
        AppSettings.WriteKey("Settings\\Tooltips\\" & aFolder, aKey, CStr(uCount + 1), AppSettings.RegistryScope.User, True)
    End Sub

    ''' <summary>
    ''' A count of 0, or no stored value, returns 0. Each row of vo_TooltipsSmartBehavior holds a
    ''' repeat count in column 0 and a value in column 1. The rows are expanded into uArr, and the
    ''' number of times shown picks uArr(count-1). For rows {2,5000},{1,3000}, uArr is
    ''' [5000,5000,3000], so counts 1 and 2 give 5000, count 3 gives 3000, and count 4 or more gives
    ''' the last row's 3000.
    ''' </summary>
    Friend Function GetTooltipShowTime(ByVal aFolder As String, ByVal aKey As String) As Long
        Dim uATRes As String = AppSettings.ReadKey("Settings\\Tooltips\\" & aFolder, aKey, AppSettings.RegistryScope.User, False, True)
        If uATRes = "" Then Return 0
        Dim uAtps As Integer = CInt(uATRes)

        Dim i, j As Integer
        Dim uMaxCount As Integer = -1
        For i = 0 To UBound(vo_TooltipsSmartBehavior)
            uMaxCount += vo_TooltipsSmartBehavior(i, 0)
        Next
        Dim uArr(uMaxCount) As Integer
        Dim ArrIndex As Integer = -1
        For i = 0 To UBound(vo_TooltipsSmartBehavior)
            For j = 1 To vo_TooltipsSmartBehavior(i, 0)
                ArrIndex += 1
                uArr(ArrIndex) = vo_TooltipsSmartBehavior(i, 1)
            Next
        Next

        Select Case uAtps 'How many times the tip has been shown
            Case 0 : Return 0
            Case Is > UBound(uArr) + 1 : Return vo_TooltipsSmartBehavior(UBound(vo_TooltipsSmartBehavior), 1)
            Case Else : Return uArr(uAtps - 1)
        End Select
    End Function

    ''' <summary>
    ''' Splits on commas and rejoins with ", ". With aAnd and more than one piece, the last piece
    ''' gets "and ", so "red,green,blue" becomes "red, green, and blue". Spaces already in the
    ''' pieces are kept. uResult starts as Nothing, which &amp;= and Len treat as empty.
    ''' </summary>
    Friend Function PrepareString(ByVal aStr As String, Optional ByVal aAnd As Boolean = False) As String
        Dim uSplit() As String = Split(aStr, ",")
        Dim uResult As String
        For i As Integer = 0 To UBound(uSplit)
            If i = UBound(uSplit) And i > 0 And aAnd = True Then
                uResult &= "and " & uSplit(i) & ", "
            Else
                uResult &= uSplit(i) & ", "
            End If
        Next
        If Len(uResult) > 0 Then uResult = Left(uResult, Len(uResult) - 2)
        Return uResult
    End Function

    Friend Function GetSunZodiacSignImage(ByVal aSunZodiacSign As Astrology.SunZodiacSign, Optional ByVal aSize As Integer = 48) As Image
        Return GetIcon(System.Windows.Forms.Application.StartupPath & "\Graphics\Zodiac\ui\" & My.Settings.AstrologyUIZodiacSet & "\" & aSunZodiacSign.ID & ".ico", New Size(aSize, aSize))
    End Function

    ''' <summary>
    ''' Reads a PNG named by the sign ID from the set in UIZodiacImageSet. Image.FromFile keeps the
    ''' file locked until the returned image is disposed.
    ''' </summary>
    Friend Function GetSunZodiacSignImageBig(ByVal aSunZodiacSign As Astrology.SunZodiacSign) As Image
        Return Bitmap.FromFile(Application.StartupPath & "\Templates\images\zodiac\ui\" & My.Settings.UIZodiacImageSet & "\big\" & aSunZodiacSign.ID & ".png")
    End Function

    Friend Function FolderExists(ByVal aFolder As String) As Boolean
        ' Single quotes are doubled, so a name such as "Kid's" stays inside the SQL literal. The
        ' result is True when any row matches.
        Return Functions.DB.OleReturnQuery(v_dbCon, "SELECT * FROM ProfilesFolders WHERE [Name]='" & Replace(aFolder, "'", "''") & "'").Rows.Count > 0
    End Function

    Friend Function ProfileExists(ByVal aProfile As String) As Boolean
        Return Functions.DB.OleReturnQuery(v_dbCon, "SELECT * FROM Profiles WHERE [Name]='" & Replace(aProfile, "'", "''") & "'").Rows.Count > 0
    End Function

    ''' <summary>
    ''' Linear search for an exact path match. When nothing matches, the loop ends and the function
    ''' returns the default 0.
    ''' </summary>
    Friend Function GetImageSetIndexFromPath(ByVal aPath As String) As Integer
        Dim i As Integer
        For i = 0 To vImageSets.Count - 1
            If vImageSets(i).Path = aPath Then Return i
        Next
    End Function

    ''' <summary>
    ''' Near-zero values map to icon 0. Otherwise the first vo_IconValues row whose inclusive range
    ''' in columns 1..2 holds the value returns its column 0. A value in no range returns the
    ''' default 0.
    ''' </summary>
    Friend Function GetIconIndexFromValue(ByVal aValue As Double) As Integer
        If ((aValue <= vo_CriticalZeroDayThreshold) And (aValue >= -1 * vo_CriticalZeroDayThreshold)) Then
            Return 0
        Else
            For i As Integer = 0 To UBound(vo_IconValues)
                If aValue >= vo_IconValues(i, 1) And aValue <= vo_IconValues(i, 2) Then Return vo_IconValues(i, 0)
            Next
        End If
    End Function

    Friend Function GetMidValueForValue(ByVal aValue As Double) As Double
        If ((aValue <= vo_CriticalZeroDayThreshold) And (aValue >= -1 * vo_CriticalZeroDayThreshold)) Then
            Return 0
        Else
            For i As Integer = 0 To UBound(vo_IconValues)
                ' Returns the midpoint of the matching range, rounded by CInt. For 20..40,
                ' (120+140)/2-100 = 30. For 21..40 the midpoint is 30.5, and banker's rounding in
                ' CInt gives 30.
                If aValue >= vo_IconValues(i, 1) And aValue <= vo_IconValues(i, 2) Then Return CInt(((vo_IconValues(i, 1) + 100) + (vo_IconValues(i, 2) + 100)) / 2 - 100)
            Next
        End If
    End Function

    Friend Function GetMidValueForIconIndex(ByVal aIndex As Integer) As Double
        If aIndex = 0 Then
            Return 0
        Else
            ' aIndex is used directly as the row of vo_IconValues. It agrees with
            ' GetIconIndexFromValue only where a row's column 0 equals its row position.
            Return CInt(((vo_IconValues(aIndex, 1) + 100) + (vo_IconValues(aIndex, 2) + 100)) / 2 - 100)
        End If
    End Function

    Friend Function GetSmallerValue(ByVal aValue1 As Double, ByVal aValue2 As Double) As Double
        If aValue1 >= aValue2 Then Return aValue2 Else Return aValue1
    End Function

    ''' <summary>
    ''' -101 means "not supplied". A missing prediction is computed by GetCycleValueAtDate for the
    ''' cycle and for the profile looked up by database ID. A missing real value leaves ValueReal
    ''' out of the column list.
    ''' </summary>
    Friend Sub InsertJournalEntry(ByVal aDate As Date, ByVal aProfileID As Integer, ByVal aCycleID As Integer, Optional ByVal aValue As Double = -101, Optional ByVal aPrediction As Double = -101, Optional ByVal aText As String = "")
        If aPrediction = -101 Then
            If aValue = -101 Then
                ' The date is formatted as MM/dd/yyyy inside # # as an OLE/Access date literal.
                ' "/" in a format string becomes the culture's date separator, hence the Replace
                ' of "." back to "/". Str always writes "." as the decimal point.
                Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO Journal([Date],[ProfileID],[CycleID],[ValuePrediction],[Text]) VALUES(#" & Replace(Format(aDate, "MM/dd/yyyy"), ".", "/") & "#," & aProfileID & "," & aCycleID & "," & Str(Bio.Core.GetCycleValueAtDate(aDate, vCycles(aCycleID), vProfiles.GetByDBID(aProfileID))) & ",'" & Replace(aText, "'", "''") & "')")
            Else
                Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO Journal([Date],[ProfileID],[CycleID],[ValueReal],[ValuePrediction],[Text]) VALUES(#" & Replace(Format(aDate, "MM/dd/yyyy"), ".", "/") & "#," & aProfileID & "," & aCycleID & "," & Str(aValue) & "," & Str(Bio.Core.GetCycleValueAtDate(aDate, vCycles(aCycleID), vProfiles.GetByDBID(aProfileID))) & ",'" & Replace(aText, "'", "''") & "')")
            End If
        Else
            If aValue = -101 Then
                Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO Journal([Date],[ProfileID],[CycleID],[ValuePrediction],[Text]) VALUES(#" & Replace(Format(aDate, "MM/dd/yyyy"), ".", "/") & "#," & aProfileID & "," & aCycleID & "," & Str(aPrediction) & ",'" & Replace(aText, "'", "''") & "')")
            Else
                Functions.DB.OleExecuteNoQuery(v_dbCon, "INSERT INTO Journal([Date],[ProfileID],[CycleID],[ValueReal],[ValuePrediction],[Text]) VALUES(#" & Replace(Format(aDate, "MM/dd/yyyy"), ".", "/") & "#," & aProfileID & "," & aCycleID & "," & Str(aValue) & "," & Str(aPrediction) & ",'" & Replace(aText, "'", "''") & "')")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only supplied fields are set: -101 for the numbers and "" for the text mean "leave
    ''' unchanged". Text therefore cannot be cleared to "" through this sub, and with nothing
    ''' supplied no statement runs.
    ''' </summary>
    Friend Sub UpdateJournalEntry(ByVal aID As Integer, Optional ByVal aValue As Double = -101, Optional ByVal aPrediction As Double = -101, Optional ByVal aText As String = "")
        If aPrediction = -101 Then
            If aText = "" Then
                If aValue = -101 Then
                    'No use
                Else
                    Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Journal SET [ValueReal]=" & Str(aValue) & " WHERE ID=" & aID)
                End If
            Else
                If aValue = -101 Then
                    Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Journal SET [Text]='" & Replace(aText, "'", "''") & "' WHERE ID=" & aID)
                Else
                    Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Journal SET [ValueReal]=" & Str(aValue) & ",[Text]='" & Replace(aText, "'", "''") & "' WHERE ID=" & aID)
                End If
            End If
        Else
            If aText = "" Then
                If aValue = -101 Then
                    Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Journal SET [ValuePrediction]=" & Str(aPrediction) & " WHERE ID=" & aID)
                Else
                    Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Journal SET [ValueReal]=" & Str(aValue) & ",[ValuePrediction]=" & Str(aPrediction) & " WHERE ID=" & aID)
                End If
            Else
                If aValue = -101 Then
                    Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Journal SET [ValuePrediction]=" & Str(aPrediction) & ",[Text]='" & Replace(aText, "'", "''") & "' WHERE ID=" & aID)
                Else
                    Functions.DB.OleExecuteNoQuery(v_dbCon, "UPDATE Journal SET [ValueReal]=" & Str(aValue) & ",[ValuePrediction]=" & Str(aPrediction) & ",[Text]='" & Replace(aText, "'", "''") & "' WHERE ID=" & aID)
                End If
            End If
        End If
    End Sub

    Friend Sub SaveJournalEntry(ByVal aDate As Date, ByVal aProfileID As Integer, ByVal aCycleID As Integer, Optional ByVal aValue As Double = -101, Optional ByVal aText As String = "")
        ' Only shows the Free Edition notice. No row is written.
        SharedGUI.NotFree("Journal is not available in Free Edition!", "journal")
    End Sub

    Friend Function GetJournalEntryID(ByVal aDate As Date, ByVal aProfileID As Integer, ByVal aCycleID As Integer) As Integer
        ' Matches on date, profile and cycle. The first row's ID is returned, or -1 when there is
        ' no row.
        Dim uDT As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT [ID] FROM Journal WHERE [Date]=#" & Replace(Format(aDate, "MM/dd/yyyy"), ".", "/") & "# AND [ProfileID]=" & aProfileID & " AND [CycleID]=" & aCycleID)
        If uDT.Rows.Count > 0 Then
            Return CInt(uDT.Rows(0)(0))
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Returns an unfilled JournalEntry when the ID has no row. Fields are assigned in order, and
    ''' any exception is swallowed, so a failure leaves the fields set before it and defaults after
    ''' it.
    ''' </summary>
    Friend Function GetJournalEntry(ByVal aID As Integer) As JournalEntry
        Dim uDT As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT * FROM Journal WHERE [ID]=" & aID)
        Dim uJournalEntry As New JournalEntry
        If uDT.Rows.Count > 0 Then
            With uDT
                Try
                    uJournalEntry.ID = aID
                    uJournalEntry.Profile = Main.vProfiles.GetByDBID(CLng(.Rows(0)("ProfileID")))
                    uJournalEntry.Cycle = Main.vCycles(CInt(.Rows(0)("CycleID")))
                    uJournalEntry.StartDate = CDate(.Rows(0)("Date"))
                    ' An entry inserted without a real value has a null ValueReal and keeps Value at 0.
                    If Not IsDBNull(.Rows(0)("ValueReal")) Then uJournalEntry.Value = .Rows(0)("ValueReal")
                    uJournalEntry.Prediction = .Rows(0)("ValuePrediction")
                    uJournalEntry.Text = .Rows.Item(0)("Text")
                Catch
                End Try
            End With
        End If
        Return uJournalEntry
    End Function

    ''' <summary>
    ''' Returns the keys of profiles whose birth day and month match aDate, ignoring the year, so a
    ''' 29 February birth matches only 29 February. Returns an empty array with UBound -1 when none
    ''' match. The array grows one slot per match through ReDim Preserve.
    ''' </summary>
    Friend Function GetPIsWithBirthDateAtDate(ByVal aDate As Date) As Integer()
        Dim uArray() As Integer = New Integer() {}
        Dim uCounter As Integer = -1
        Dim uIteration As Integer = -1
        Dim uKVP As KeyValuePair(Of Integer, Bio.Profile)
        For Each uKVP In Main.vProfiles
            uIteration += 1
            If uKVP.Value.BirthDate.Day = aDate.Day And uKVP.Value.BirthDate.Month = aDate.Month Then
                uCounter += 1
                ReDim Preserve uArray(uCounter)
                uArray(uCounter) = uKVP.Key
            End If
        Next
        Return uArray
    End Function

    ''' <summary>
    ''' Returns "no one" for no matches. With five or more matches, only the first four keys are
    ''' used, because uMaxCount is an upper bound (0..3). With four or fewer, all are used.
    ''' </summary>
    Friend Function GetProfileNamesWithBirthDateAtDate(ByVal aDate As Date) As String
        Dim uM As Integer() = GetPIsWithBirthDateAtDate(aDate)
        If UBound(uM) < 0 Then Return "no one"
        Dim uMaxCount As Integer = 3
        Dim uArr() As Integer
        If UBound(uM) > uMaxCount Then
            ReDim Preserve uArr(uMaxCount)
            For i As Integer = 0 To UBound(uArr) Step 1
                uArr(i) = uM(i)
            Next
        Else
            ReDim Preserve uArr(UBound(uM))
            For i As Integer = 0 To UBound(uM) Step 1
                uArr(i) = uM(i)
            Next
        End If
        Return ProfilesNamesToString(uArr)
    End Function

    ''' <summary>
    ''' The order matters: the list is cleared and reloaded, the main form reloads its UI sets, and
    ''' then Commit runs on every docked document against the new list.
    ''' </summary>
    Friend Sub RebuildImageSets()
        vImageSets.Clear()
        Load.LoadImageSets()
        fMain.LoadUIImageSets()
        For i As Integer = 0 To fMain.DockMan.Bars.Count - 1
            For x As Integer = 0 To fMain.DockMan.Bars(i).Items.Count - 1
                ' Each dock bar item must be a DockContainerItem whose control is a
                ' PanelDockContainer with a Documents.Document as its first child. Otherwise CType
                ' throws.
                CType(CType(CType(fMain.DockMan.Bars(i).Items(x), DevComponents.DotNetBar.DockContainerItem).Control, DevComponents.DotNetBar.PanelDockContainer).Controls(0), Documents.Document).Commit()
            Next
        Next
    End Sub

End Module
