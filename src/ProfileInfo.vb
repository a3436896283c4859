' Shows a summary panel for one stored profile as seen from a chosen start date. The panel is a
' designer-built control: both constructors call InitializeComponent, then store a profile index
' and a date. Render reads the profile at that index from Main.vProfiles and fills the zodiac
' image, moon-phase icon and text, date label, character number and the lived-time list. When data
' tips are enabled, Render also attaches tooltips. Render relies on the index and date having been
' set first.
Imports Valmelor.Bio
Imports System.Drawing
Imports DevComponents.DotNetBar

Friend Class ProfileInfo

    ''' <summary>
    ''' Index into Main.vProfiles, read by both Render and SetLivedValues, so it must point at an
    ''' existing profile before either runs.
    ''' </summary>
    Private _PI As Integer
    ''' <summary>
    ''' Reference moment for the moon phase, the date label and the time lived since birth.
    ''' </summary>
    Private _Date As Date

    Property ProfileIndex() As Integer
        Get
            Return _PI
        End Get
        Set(ByVal Value As Integer)
            _PI = Value
        End Set
    End Property

    Property StartDate() As Date
        Get
            Return _Date
        End Get
        Set(ByVal Value As Date)
            _Date = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        ' Without arguments the panel shows profile 0 as of the current moment.
        Me._PI = 0
        Me._Date = Now
    End Sub

    Public Sub New(ByVal aProfileIndex As Integer, ByVal aDate As Date)
        MyBase.New()
        Me.InitializeComponent()

        Me._PI = aProfileIndex
        Me._Date = aDate

    End Sub

    Friend Sub Render()
        Dim oProfile As Profile = Main.vProfiles(Me._PI)
        Dim oMoon As MoonInfo

        Me.iZodiac.Image = GetSunZodiacSignImage(Main.vProfiles(Me._PI).SunZodiacSign, 48)
        SetLivedValues()

        oMoon = Core.GetMoonInfo(Me._Date)
        Me.iMoon.Image = GetIcon(Application.StartupPath & "\Graphics\Moon\ui\photo\" & oMoon.ImageIndex & ".ico", New Size(48, 48))

        Me.lDate.Text = Format(Me._Date, Main.vo_DateFormatLong)
        Me.lText.Text = oMoon.Phase.Description

        Me.lNum.Text = "Character Number: " & oProfile.Numbers.CharacterNumber

        ' -------------------------- SET THE INTELI-TIPS
        If My.Settings.TipsDataTips Then
            Me.STip.SetSuperTooltip(Me.iZodiac, New SuperTooltipInfo(oProfile.SunZodiacSign.Name, _
                "", GetZodiacTip(oProfile), _
                Nothing, Nothing, Main.vo_UIInteliTipColor))
            Me.STip.SetSuperTooltip(Me.cbLived, New SuperTooltipInfo(oProfile.FullName & "'s Age", _
                "", oProfile.FullName & " has lived for " & Math.Abs(DateDiff(DateInterval.Day, oProfile.BirthDate, Me._Date)) & " days.", _
                Nothing, Nothing, Main.vo_UIInteliTipColor))

            Me.STip.SetSuperTooltip(Me.iMoon, New SuperTooltipInfo(oMoon.Phase.Name, _
                        "", GetMoonTip(oMoon), _
                        Nothing, Nothing, Main.vo_UIInteliTipColor))

            Me.STip.SetSuperTooltip(Me.lDate, New SuperTooltipInfo("Starting Date", _
                    "", "Starting date is: " & Format(Me._Date, "HH:mm MMMM dd, yyyy"), _
                    Nothing, Nothing, Main.vo_UIInteliTipColor))
        End If
        ' The duration is applied even when tips are off.
        If My.Settings.TipsDataShowIndefinitely Then
            Me.STip.TooltipDuration = 0
        Else
            Me.STip.TooltipDuration = My.Settings.TipsDataShowTime
        End If
    End Sub

    ' ----------------------------------------------------------------------------------------------------------------------
    Private Sub SetLivedValues()
        ' The gap is taken in whole minutes and made positive, so a date before birth still counts
        ' forward; for example, 10 days gives 14400 minutes.
        Dim oSpan As TimeSpan = New TimeSpan(0, CInt(Math.Abs(DateDiff(DateInterval.Minute, Main.vProfiles(Me._PI).BirthDate, Me._Date))), 0)

        With Me.cbLived
            ' Clearing first stops repeated Render calls from stacking duplicate entries.
            .Items.Clear()

            .Items.Add(oSpan.TotalSeconds & " seconds")
            .Items.Add(CInt(oSpan.TotalMinutes) & " minutes")
            .Items.Add(CInt(oSpan.TotalHours) & " hours")
            .Items.Add(CInt(oSpan.TotalDays) & " days")
            ' Weeks, months and years assume 7, 30 and 365 days and are rounded by CInt; 10 days
            ' shows 1 week and 0 months.
            .Items.Add(CInt(oSpan.TotalDays / 7) & " weeks")
            .Items.Add(CInt(oSpan.TotalDays / 30) & " months")
            .Items.Add(CInt(oSpan.TotalDays / 365) & " years")

            ' Index 3 is the days entry.
            .SelectedIndex = 3
        End With
    End Sub

End Class
