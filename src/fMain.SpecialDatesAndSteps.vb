' Fills ribbon menus that move the active document's start date, either to a holiday, to a date
' from a profile's birth date, or by a computed number of seconds from the current start. The
' holiday and birthday menus are rebuilt each time they open. The old sub-items are cleared and
' their handlers detached first, then new buttons are made with the target date stored in Tag and
' a tooltip showing it. Every click handler reads the active document's
' SharedInfo.DateRange.StartDate or a stored Tag and passes the new date to SetDocStartDate.
' Navigation buttons get their offsets in seconds from NavStepInfo by button name, and step
' sub-items carry their multiplier in their own names.
#Region " Namespaces "
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.OperatingSystem

Imports Valmelor.Bio
Imports Valmelor.Bio.Days
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.Printing
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.DateAndTime
Imports DevComponents.DotNetBar
Imports Valmelor.Bio.Properties
Imports Valmelor.DocObjects
Imports Infragistics.Win.UltraWinMaskedEdit
#End Region


#Region "fMain - Sub New: Initialize GUI, Calendar, Look && Feel "

#End Region
Partial Friend Class fMain
    Inherits Office2007RibbonForm

#Region " Custom dates "
    ''' <summary>
    ''' Shows only a BetaMessage describing the planned feature; no dates are read or changed.
    ''' </summary>
    Private Sub CustomDatesEditClickH(ByVal sender As Object, ByVal e As System.EventArgs)
        BetaMessage("Custom dates are user-defined events (say every 3rd Wednesday you play golf) with or without reccurence pattern (similar to MS Outlook). These let you quickly jump to a particular date and find out you biorhythm/astrology/numerology state on that date. Please tell us if you need this feature (menu of user-defined events in the Start Date tab)!")
    End Sub
#End Region

#Region " Special Dates && Birthdays "

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind its MouseEnter, Click and
    ''' PopupOpen events.
    ''' </summary>
    Friend WithEvents bSpecialDates As ButtonItem

#Region " Special Dates: Jump to a holiday "
#Region "Code TEST"
    ''' <summary>
    ''' Detaches SpecialDateClickH from every sub-item before the collection is emptied, so
    ''' discarded buttons keep no handler from the form; a failed RemoveHandler is ignored.
    ''' </summary>
    Private Sub bSpecialDatesClearSubItems()
        If bSpecialDates.SubItems.Count > 0 Then
            For Each b As ButtonItem In bSpecialDates.SubItems
                Try
                    RemoveHandler b.Click, AddressOf SpecialDateClickH
                Catch : End Try
            Next
            bSpecialDates.SubItems.Clear()
        End If
    End Sub
    ''' <summary>
    ''' The tooltip is reassigned on each hover rather than once at setup.
    ''' </summary>
    Private Sub bSpecialDates_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSpecialDates.MouseEnter
        Me.STip.SetSuperTooltip(bSpecialDates, New SuperTooltipInfo( _
            "Navigate to Holidays", _
    "", _
            "See a list of holidays and special dates that are available in the locale you selected, so you can navigate to a chosen holiday.", _
            Nothing, Nothing, _
            eTooltipColor.Lemon))
    End Sub

    Private Sub bSpecialDates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSpecialDates.Click
    End Sub

    ''' <summary>
    ''' Rebuilds the holiday list on every open, so it always follows the current start date and the
    ''' locale setting in My.Settings.LocCulture.
    ''' </summary>
    Private Sub bSpecialDates_PopupOpen(ByVal sender As Object, ByVal e As PopupOpenEventArgs) Handles bSpecialDates.PopupOpen
        Dim b As ButtonItem = sender

        ' Clearing first keeps items from earlier openings from piling up in the menu.
        bSpecialDatesClearSubItems()

        ' The search window runs from NavigationHolidaysLB days before the start date to
        ' NavigationHolidaysUB days after it. Example: start 2023-12-01 with LB 30 and UB 60 gives
        ' 2023-11-01 to 2024-01-30.
        Dim dDate As Date = Me.ActiveDocument.SharedInfo.DateRange.StartDate
        Dim arh() As HolidayInfo = GenerateHolidaysDates( _
            dDate.Subtract(TimeSpan.FromDays(My.Settings.NavigationHolidaysLB)), _
            dDate.Add(TimeSpan.FromDays(My.Settings.NavigationHolidaysUB)), _
            GetCultureHolidaysIndexes(My.Settings.LocCulture))

        Dim bTmp As ButtonItem, ih As HolidayInfo, img As Image
        Dim fn As String, fs As FileStream
        ' An empty result array has UBound -1, so the loop adds no items.
        For i As Integer = 0 To UBound(arh)
            bTmp = New ButtonItem()
            ih = arh(i)
            With bTmp
                .CanCustomize = False
                .Name = "b_sd_" & i
                .Text = ih.Holiday.Name & " " & ih.StartDate.Year
                ' The holiday's start date goes in Tag so SpecialDateClickH can navigate without
                ' looking the holiday up again.
                .Tag = ih.StartDate
            End With

            AddHandler bTmp.Click, AddressOf SpecialDateClickH

            ' An optional picture for the tooltip is looked up by holiday ID under the
            ' application's Graphics\Holidays folder; with no file the tooltip has no image.
            fn = Application.StartupPath & "\Graphics\Holidays\" & ih.Holiday.ID & ".png"
            If My.Computer.FileSystem.FileExists(fn) Then
                ' The file is opened read-only and the stream is closed once the image has been
                ' built from it.
                fs = New FileStream(fn, FileMode.Open, FileAccess.Read)
                img = Image.FromStream(fs)
                fs.Close()
            Else
                img = Nothing
            End If
            STip.SetSuperTooltip(bTmp, New SuperTooltipInfo( _
                "Navigate to " & ih.Holiday.Name & " " & ih.StartDate.Year, _
                "", _
                "Set start date and time to " & ih.Holiday.Name & " " & ih.StartDate.Year & " - " & _
                Format(ih.StartDate, My.Settings.LocFormatDateTimeLong) & vbNewLine & vbNewLine & ih.Holiday.Description, _
                img, Nothing, _
                eTooltipColor.Lemon))
            ' Items are added to the sender, which is the bSpecialDates button that raised
            ' PopupOpen.
            b.SubItems.Add(bTmp)
        Next

    End Sub

    ''' <summary>
    ''' Any failure, such as a sender that is not a ButtonItem or a Tag that is not a Date, is
    ''' swallowed, and the start date stays as it was.
    ''' </summary>
    Private Sub SpecialDateClickH(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim b As ButtonItem = sender
            Dim dDate As Date = b.Tag

            SetDocStartDate(Me.ActiveDocument, dDate, True)
        Catch
        End Try
    End Sub

#End Region
#End Region

#Region " Birthdays: Jump to a profile's birth date and time "
    Private Sub bBirthday_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBirthday.MouseEnter
        Me.STip.SetSuperTooltip(bBirthday, New SuperTooltipInfo( _
            "Navigate to Birthdays", _
    "", _
            "See a list of individuals whoose birthdays you can navigate to.", _
            Nothing, Nothing, _
            eTooltipColor.Lemon))
    End Sub

    ''' <summary>
    ''' The menu mixes LabelItem headers with ButtonItems, so only ButtonItems have BirthDayClickH
    ''' detached before the whole collection is cleared.
    ''' </summary>
    Private Sub bBirthdayClearSubItems()
        If bBirthday.SubItems.Count > 0 Then
            For Each bn As BaseItem In bBirthday.SubItems
                If TypeOf bn Is ButtonItem Then
                    Try
                        RemoveHandler bn.Click, AddressOf Me.BirthDayClickH
                    Catch : End Try
                End If
            Next
            bBirthday.SubItems.Clear()
        End If

    End Sub
    ''' <summary>
    ''' For each profile in the active document's series, adds a header label followed by six
    ''' buttons. Each button holds its target date in Tag, and all six share BirthDayClickH. With no
    ''' profiles the menu is left empty.
    ''' </summary>
    Private Sub bBirthday_PopupOpen(ByVal sender As Object, ByVal e As PopupOpenEventArgs) Handles bBirthday.PopupOpen

        Dim ixProfile, iProfilesCount, ixProfileKey As Integer
        Dim p As Profile

        iProfilesCount = Me.ActiveDocument.SharedInfo.Series.ProfilesCount
        Dim bBDT, bBD, bBT, bBN, bBC, bBP As ButtonItem
        Dim lProfile As LabelItem
        Dim dBD, dBDT, dBDate As Date, db As ButtonItem = sender
        dBD = Me.ActiveDocument.SharedInfo.DateRange.StartDate
        Dim dBTP, dBTC, dBTN As Date

        bBirthdayClearSubItems()

        For ixProfile = 1 To iProfilesCount
            ' ProfilesKeys is zero-based while the loop counter starts at 1, hence ixProfile - 1.
            ' The key then selects the profile in Main.vProfiles.
            ixProfileKey = Me.ActiveDocument.SharedInfo.Series.ProfilesKeys(ixProfile - 1)

            p = Main.vProfiles(ixProfileKey)

            lProfile = New LabelItem
            With lProfile
                .CanCustomize = False
                .Name = "l_bd_" & ixProfile
                .Text = p.FullName
                .Tag = ixProfileKey
                ' Every gender other than Male gets the female icon.
                If p.Gender = Gender.Male Then
                    .Image = My.Resources.CommonIcons.male16
                Else
                    .Image = My.Resources.CommonIcons.female16
                End If
                .BackColor = Color.FromArgb(236, 236, 236)
                .BorderType = eBorderType.SingleLine
                .SingleLineColor = Color.FromArgb(225, 225, 225)
                .PaddingBottom = 3
                .PaddingTop = 6
                .BorderSide = eBorderSide.Bottom
            End With

            bBDT = New ButtonItem
            With bBDT
                .CanCustomize = False
                .Name = "b_bdt_" & ixProfile
                .Text = "Birth Date and Time (" & Format(p.BirthDate, My.Settings.LocFormatDateTimeLong) & ")"
                ' Jumps to the exact birth moment, date and time together.
                .Tag = p.BirthDate
            End With

            bBD = New ButtonItem
            With bBD
                .CanCustomize = False
                .Name = "b_bd_" & ixProfile
                ' Drops the time of day, so this button sets the start to midnight of the birth
                ' date.
                dBDate = New Date(p.BirthDate.Year, p.BirthDate.Month, p.BirthDate.Day)
                .Text = "Birth Date (" & Format(dBDate, My.Settings.LocFormatDateLong) & ")"
                .Tag = dBDate
                .Image = My.Resources.ButtonIcons.birthdate
            End With

            bBT = New ButtonItem
            With bBT
                ' Keeps the current start's calendar day and puts the birth time on it. Example:
                ' start 2023-10-01 14:00 with birth 1990-07-04 08:30 gives 2023-10-01 08:30:00.
                dBDT = New Date( _
                        dBD.Year, dBD.Month, dBD.Day, _
                        p.BirthDate.Hour, p.BirthDate.Minute, p.BirthDate.Second)
                .CanCustomize = False
                .Name = "b_bt_" & ixProfile
                .Text = "Birth Time (" & Format(dBDT, My.Settings.LocFormatTimeShort) & ")"
                .Tag = dBDT
                .Image = My.Resources.ButtonIcons.birthtime
            End With

            ' This is the birthday in the start date's year, whether or not it has already passed.
            ' It can equal either the next or the last birthday. AddYears puts a birthday on 29
            ' February on the 28th in other years.
            dBTC = p.BirthDate.AddYears(dBD.Year - p.BirthDate.Year)

            'Find out year of the next birthday
            bBN = New ButtonItem
            ' Ties go to the following year. If the start date falls on the birthday in its year,
            ' the next birthday is a year later. Example: start 2023-10-01, birth 1990-07-04
            ' 08:30; 2023-10-01 >= 2023-07-04, so the next birthday is 2024-07-04 08:30.
            If dBD.Date >= dBTC.Date Then
                dBTN = p.BirthDate.AddYears(dBD.Year + 1 - p.BirthDate.Year)
            Else
                ' The start is still before this year's birthday, so the next birthday is the one
                ' in the start's year. Example: start 2023-03-01 with birth 1990-07-04 08:30 gives
                ' 2023-07-04 08:30.
                dBTN = p.BirthDate.AddYears(dBD.Year - p.BirthDate.Year)
            End If
            With bBN
                .CanCustomize = False
                ' Starts a new group so the three anniversary buttons are set apart from the three
                ' birth-date buttons.
                .BeginGroup = True
                .Name = "b_bd_n_" & ixProfile
                .Text = "Next Birthday (" & Format(dBTN, My.Settings.LocFormatDateTimeLong) & ")"
                .Image = My.Resources.ButtonIcons.birthdayn
                .Tag = dBTN
            End With

            'Find out year of the birthday
            bBC = New ButtonItem
            With bBC
                .CanCustomize = False
                .Name = "b_bd_c_" & ixProfile
                .Text = "Birthday (" & Format(dBTC, My.Settings.LocFormatDateTimeLong) & ")"
                .Image = My.Resources.ButtonIcons.birthday
                .Tag = dBTC
            End With

            'Find out year of the last birthday
            bBP = New ButtonItem
            ' Ties go to the previous year, mirroring the next-birthday rule. For the same
            ' example, 2023-10-01 > 2023-07-04, so the last birthday is 2023-07-04 08:30.
            If dBD.Date <= dBTC.Date Then
                ' On or before this year's birthday, the last birthday falls one year earlier.
                ' Example: start 2023-03-01 gives 2022-07-04 08:30.
                dBTP = p.BirthDate.AddYears(dBD.Year - 1 - p.BirthDate.Year)
            Else
                dBTP = p.BirthDate.AddYears(dBD.Year - p.BirthDate.Year)

            End If
            With bBP
                .CanCustomize = False
                ' Disabled unless the birth moment is before the current start, since otherwise no
                ' birthday has yet taken place.
                .Enabled = p.BirthDate < dBD
                .Name = "b_bd_p_" & ixProfile
                .Text = "Last Birthday (" & Format(dBTP, My.Settings.LocFormatDateTimeLong) & ")"
                .Image = My.Resources.ButtonIcons.birthdayp
                .Tag = dBTP
            End With

            AddHandler bBDT.Click, AddressOf Me.BirthDayClickH
            AddHandler bBD.Click, AddressOf Me.BirthDayClickH
            AddHandler bBT.Click, AddressOf Me.BirthDayClickH
            AddHandler bBN.Click, AddressOf Me.BirthDayClickH
            AddHandler bBC.Click, AddressOf Me.BirthDayClickH
            AddHandler bBP.Click, AddressOf Me.BirthDayClickH

            Me.STip.SetSuperTooltip(bBDT, New SuperTooltipInfo( _
                p.FullName & "'s Birth Date and Time", _
                "", _
                    "Set start date and time to " & p.FullName & "'s date and time of birth - " & Format(p.BirthDate, My.Settings.LocFormatDateTimeLong), _
                    Nothing, Nothing, _
                eTooltipColor.Lemon))

            Me.STip.SetSuperTooltip(bBD, New SuperTooltipInfo( _
                p.FullName & "'s Birth Date", _
                "", _
                "Set the date part of current start date and time to " & p.FullName & "'s date of birth " & Format(p.BirthDate, My.Settings.LocFormatDateLong), _
                Nothing, Nothing, _
                eTooltipColor.Lemon))


            Me.STip.SetSuperTooltip(bBT, New SuperTooltipInfo( _
                p.FullName & "'s Birth Time", _
                "", _
                "Set the time part of current start date and time to " & p.FullName & "'s time of birth - " & Format(p.BirthDate, My.Settings.LocFormatTimeLong), _
                Nothing, Nothing, _
                eTooltipColor.Lemon))

            Me.STip.SetSuperTooltip(bBN, New SuperTooltipInfo( _
                p.FullName & "'s Next Birthday", _
                "", _
                "Set start date and time to " & p.FullName & "'s next birthday - " & Format(dBTN, My.Settings.LocFormatDateTimeLong), _
                Nothing, Nothing, _
                eTooltipColor.Lemon))
            Me.STip.SetSuperTooltip(bBC, New SuperTooltipInfo( _
                p.FullName & "'s Birthday", _
                "", _
                "Set start date and time to " & p.FullName & "'s birthday - " & Format(dBTC, My.Settings.LocFormatDateTimeLong), _
                Nothing, Nothing, _
                eTooltipColor.Lemon))

            Me.STip.SetSuperTooltip(bBP, New SuperTooltipInfo( _
                p.FullName & "'s Last Birthday", _
                "", _
                "Set start date and time to " & p.FullName & "'s last birthday - " & Format(dBTP, My.Settings.LocFormatDateTimeLong), _
                Nothing, Nothing, _
                eTooltipColor.Lemon))

            ' Adding in this order gives each profile a header, then date-and-time, date, time,
            ' next, this year's and last birthday.
            db.SubItems.Add(lProfile)
            db.SubItems.Add(bBDT)
            db.SubItems.Add(bBD)
            db.SubItems.Add(bBT)
            db.SubItems.Add(bBN)
            db.SubItems.Add(bBC)
            db.SubItems.Add(bBP)
        Next
    End Sub
    ''' <summary>
    ''' Navigates to the date held in the clicked button's Tag; CDate converts the Tag back from
    ''' Object.
    ''' </summary>
    Private Sub BirthDayClickH(ByVal sender As Object, ByVal e As EventArgs)
        Dim b As ButtonItem = sender
        SetDocStartDate(Me.ActiveDocument, CDate(b.Tag), True)
    End Sub
#End Region
#End Region

#Region " Navigation: START "

#Region "Start Navigation Buttons - Go to absolute start of ... minute/hour/day/week/month/decade/century/millennia"

    ''' <summary>
    ''' Shared by bStartL1 and bStartL2. NavStepInfo gives the offset in seconds from the current
    ''' start to the start of the period tied to the clicked button's name, and that offset is then
    ''' added.
    ''' </summary>
    Private Sub bStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bStartL1.Click, bStartL2.Click
        Dim bSS As ButtonItem = sender
        Dim dSS As Date = Me.ActiveDocument.SharedInfo.DateRange.StartDate
        Dim nAdvance As Decimal = NavStepInfo.GetAdvance(dSS, bSS.Name)
        SetDocStartDate(Me.ActiveDocument, dSS.AddSeconds(nAdvance), True)
    End Sub

    Private Sub bStart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bStartL1.MouseEnter, bStartL2.MouseEnter
        Dim bTmp, b As ButtonItem, dta As Date
        'Fill current date to infotip
        b = sender
        ' The level info for the button name supplies the period name and size used in both
        ' tooltip branches.
        Dim oInfo As NavStepLevelInfo = NavStepInfo.GetLevelInfo(b.Name)
        ' For an enabled button the tooltip previews the exact target, worked out the same way
        ' bStart_Click does.
        If b.Enabled Then
            Dim dta1 As Date = Me.ActiveDocument.SharedInfo.DateRange.StartDate
            Dim nAdvance As Decimal = NavStepInfo.GetAdvance(dta1, b.Name)
            dta = dta1.AddSeconds(nAdvance)
            Me.STip.SetSuperTooltip(b, New DevComponents.DotNetBar.SuperTooltipInfo( _
                "Start of the " & oInfo.Name, _
                "", _
                "Set starting date && time to " & Format(dta, vo_DateTimeFormatLong) & ".", _
                Nothing, Nothing, _
                eTooltipColor.Lemon))
        Else
            Dim s As String
            ' The plural "s" is added only when the rounded period count is above 1, so a count of
            ' 1 or 1.4 stays singular.
            If CInt(oInfo.Num) > 1 Then s = "s" Else s = ""
            Dim tilde As String
            ' A count that is not whole gets a leading "~". Example: Num 2.5 rounds with CInt to
            ' 2, which differs from 2.5, so the text reads "~2.5" followed by the name and "s".
            If CInt(oInfo.Num) <> oInfo.Num Then
                tilde = "~"
            Else
                tilde = ""
            End If
            Me.STip.SetSuperTooltip(b, New DevComponents.DotNetBar.SuperTooltipInfo( _
                "To start of the first [time period] button is disabled", _
                "", _
                "This button normally allows you to navigate to the beginning of the first minute/hour/day/week/month/year/decade (depending on what setting you selected). In this case, however, custom setting was selected." & vbNewLine & _
                "Because it is not possible to navigate to the beginning of [" & tilde & oInfo.Num & " " & oInfo.Name & s & "] period, as it is simply meaningless, this button has been disabled.", _
                Nothing, Nothing, _
                eTooltipColor.Lemon))
        End If

    End Sub

#End Region

#Region "Navigation One Step Back && Forward Buttons - Go to absolute start of ... minute/hour/day/week/month/decade/century/millennia"

    ''' <summary>
    ''' The six step buttons use a fixed offset in seconds looked up by button name alone;
    ''' NavStepInfo supplies its size and sign. The offset is added to the current start.
    ''' </summary>
    Private Sub NavStepClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrevL3.Click, bPrevL2.Click, bPrevL1.Click, bNextL1.Click, bNextL2.Click, bNextL3.Click
        Dim nAdvance As Decimal = NavStepInfo.GetAdvance(CType(sender, ButtonItem).Name)
        SetDocStartDate(Me.ActiveDocument, Me.ActiveDocument.SharedInfo.DateRange.StartDate.AddSeconds(nAdvance), True)
    End Sub

    Private Sub bNavStep_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrevL3.MouseEnter, bPrevL2.MouseEnter, bPrevL1.MouseEnter, bNextL1.MouseEnter, bNextL2.MouseEnter, bNextL3.MouseEnter
        Dim dCurrent As Date
        Dim b As ButtonItem = sender
        ' The NavStepInfo built for one step supplies both the tooltip title and the offset used
        ' for the preview date.
        Dim n As New NavStepInfo(b, 1)

        dCurrent = Me.ActiveDocument.SharedInfo.DateRange.StartDate.AddSeconds(n.Advance)
        Me.STip.SetSuperTooltip(b, New DevComponents.DotNetBar.SuperTooltipInfo( _
            n.Tip, _
            "", _
            "Set starting date to " & Format(dCurrent, vo_DateFormatLong) & ".", _
            Nothing, Nothing, _
            eTooltipColor.Lemon))
    End Sub

    ''' <summary>
    ''' Lists NavigationStepItems targets, one to N steps away from the current start. Each
    ''' sub-item's name is the parent button's name plus "_" and its step count, which NavStepClickH
    ''' reads back.
    ''' </summary>
    Private Sub bNavStep_PopupOpen(ByVal sender As Object, ByVal e As PopupOpenEventArgs) Handles bPrevL3.PopupOpen, bPrevL2.PopupOpen, bPrevL1.PopupOpen, bNextL1.PopupOpen, bNextL2.PopupOpen, bNextL3.PopupOpen
        Dim b As ButtonItem = sender
        Dim m As New NavStepInfo(b, 1)

        Dim bnew As ButtonItem, dc As Date, dm As Date
        ' Old items are detached from NavStepClickH and removed, so each opening starts from an
        ' empty list.
        If b.SubItems.Count > 0 Then
            For Each bold As ButtonItem In b.SubItems
                RemoveHandler bold.Click, AddressOf Me.NavStepClickH
            Next
            b.SubItems.Clear()
        End If

        dc = Me.ActiveDocument.SharedInfo.DateRange.StartDate
        For i As Integer = 1 To My.Settings.NavigationStepItems
            bnew = New ButtonItem
            ' The i-th item lies i steps away. Example: an Advance of 86400 seconds with i = 3
            ' gives the start plus three days.
            dm = dc.AddSeconds(m.Advance * i)
            With bnew
                .CanCustomize = False
                .Name = CType(sender, ButtonItem).Name & "_" & i
                .Text = Format(dm, vo_DateFormatLong)
            End With
            ' Item is set before Tip is read, so each sub-item's tooltip title reflects its own
            ' step count.
            m.Item = i
            Me.STip.SetSuperTooltip(bnew, New DevComponents.DotNetBar.SuperTooltipInfo( _
                m.Tip, _
                "", _
                "Set starting date to " & Format(dm, vo_DateTimeFormatLong) & ".", _
                Nothing, Nothing, _
                eTooltipColor.Lemon))
            AddHandler bnew.Click, AddressOf Me.NavStepClickH
            b.SubItems.Add(bnew)
        Next
    End Sub

    ''' <summary> Handle the Click event of a navigation step sub-item </summary>
    Private Sub NavStepClickH(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim b As ButtonItem = sender
        ' The name has the form parent_step. Example: "bNextL2_3" splits into "bNextL2" and "3",
        ' so the parent name must contain no underscore for this split to work.
        Dim a() As String = Split(b.Name, "_")
        ' The step text is converted to Integer by assignment.
        Dim i As Integer = a(1)
        Dim nAdvance As Decimal = NavStepInfo.GetAdvance(a(0))
        ' The parent's one-step offset times the step count gives the same target that the
        ' sub-item's tooltip showed when the popup was built, provided the start has not changed
        ' since.
        SetDocStartDate(Me.ActiveDocument, Me.ActiveDocument.SharedInfo.DateRange.StartDate.AddSeconds(nAdvance * i), True)
    End Sub
#End Region

#End Region

End Class
#Region "	NavStepInfo - hold object and static information "
#End Region

#Region " NavStepLevelInfo && NavStepInfo "
#End Region
