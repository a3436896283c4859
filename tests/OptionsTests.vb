Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit
Imports Valmelor
Imports Valmelor.Bio

''' <summary>Options, About, tutorial tips, help and web links, the full-screen work area and the tray, through the program's own handlers.</summary>
<Collection("Program")>
Public Class OptionsTests
    ''' <summary>
    ''' Returns the program's default-instance main form, so the tests that use this property all
    ''' act on one shared window and see the state earlier tests left in it.
    ''' </summary>
    Private ReadOnly Property Main As Valmelor.fMain
        Get
            Return Valmelor.My.MyProject.Forms.fMain
        End Get
    End Property

    ''' <summary>
    ''' Calls Run with a Nothing sender and EventArgs.Empty; o is the form or control that owns the
    ''' handler, and the handler is given by name.
    ''' </summary>
    Private Shared Sub Click(o As Object, handler As String)
        Run(o, handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Runs a modal step while a timer hands each dialog host window it opens, with the form it hosts, to answer.</summary>
    Private Shared Function WithDialogs(answer As Action(Of ContainerWindow, Control), run As Action) As List(Of String)
        ' Collects one entry per answered window, its title and all its text, in the order the
        ' timer found the windows.
        Dim seen As New List(Of String)
        ' A Windows Forms timer raises Tick through the UI thread's message loop, and a modal
        ' dialog keeps that loop running, so the ticks still arrive while run() is blocked.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   ' Only visible hosts with no Tag are taken, so each window is
                                   ' answered once. ToList copies the list first because answering
                                   ' can close a window and change OpenForms during the loop.
                                   For Each w In Application.OpenForms.OfType(Of ContainerWindow).Where(Function(x) x.Visible AndAlso x.Tag Is Nothing).ToList()
                                       ' The mark keeps later ticks from answering the same window
                                       ' again while it is still closing.
                                       w.Tag = True
                                       seen.Add(w.Text & ": " & AllText(w))
                                       ' The hosted form is taken as the host's first control;
                                       ' each answer casts it to the form type it expects.
                                       answer(w, w.Controls(0))
                                   Next
                               End Sub
            t.Start()
            ' This blocks until the modal step returns. Leaving the Using block then disposes the
            ' timer, so it stops polling before the texts are returned.
            run()
        End Using
        Return seen
    End Function

    Private Shared Function AllText(c As Control) As String
        ' Joins the control's own text with the text of all its descendants, depth first and
        ' separated by spaces, so a test can find a phrase anywhere in a dialog.
        Return c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control).Select(Function(x) AllText(x)))
    End Function

    Private Shared Function TutorKey() As RegistryKey
        ' Opens the per-user key for tutor tips under the program's base registry path, and
        ' creates it if it is missing; every call returns a new handle.
        Return Registry.CurrentUser.CreateSubKey(AppSettings.GetBaseRegistryPath() & "Tutor")
    End Function

    <Fact>
    Public Sub OptionsOkSavesTheSettingsAndTheyTakeEffect()
        Dim s As Settings = Settings.Default
        ' The original values are kept for the Finally block. UIZodiacImageSet is later restored
        ' from the same zodiac value as AstrologyUIZodiacSet.
        Dim main0 As Integer = s.MainProfileID, tick0 As TimeSpan = s.NavigationAutoNavTick, zodiac0 As Integer = s.AstrologyUIZodiacSet, tray0 As Boolean = s.TrayStatusNotifications
        ' This profile exists only for the test. Adding it to the database puts it in the dialog's
        ' main-profile list, and Finally removes it.
        Dim p As New Profile(New Date(1990, 3, 3), Gender.Female, "Options Tester", 0, 1)
        vProfiles.AddDB(p)
        s.PropertyValues("LocFormatDateLong").SerializedValue = Nothing ' a text setting at its default, as on a first start
        Try
            ' The General button opens Options modally. The answer picks the new profile, sets 90
            ' seconds, picks zodiac set 2, turns tray notifications off and presses OK.
            WithDialogs(Sub(w, f)
                            Dim o As Options = CType(f, Options)
                            ' Items are matched by DataValue against the profile's database ID;
                            ' First throws if the profile is not in the list.
                            o.list_gen_mainprofile.SelectedItem = o.list_gen_mainprofile.Items.Cast(Of Object).First(Function(i) CInt(i.DataValue) = p.ID)
                            o.une_nav_antick.Value = 90
                            Click(o, "b_astro_zis2_Click")
                            o.cb_gen_Notifications.Checked = False
                            Click(o, "bOK_Click")
                        End Sub, Sub() Click(Main, "bOGeneral_Click"))
            ' A new Settings instance loads from storage, so these checks show that the values
            ' were saved and not just set in memory.
            Dim saved As New Settings
            Assert.Equal(p.ID, saved.MainProfileID)
            Assert.Equal(TimeSpan.FromSeconds(90), saved.NavigationAutoNavTick)
            ' One zodiac choice sets both the astrology set and the image set to 2.
            Assert.Equal({2, 2}, {saved.AstrologyUIZodiacSet, saved.UIZodiacImageSet})
            Assert.False(saved.TrayStatusNotifications)
            Assert.Equal("MMMM dd, yyyy", saved.LocFormatDateLong)
            Assert.NotNull(MiscFunctions.GetSunZodiacSignImage(p.SunZodiacSign))
            ' Turning notifications off must also stop the tray timer.
            Assert.False(Main.tNI.Enabled)
            ' Running the tray setup again builds the balloon title from the new main profile's
            ' name.
            Run(Main, "SetupNI")
            Assert.Equal("Options Tester's Status", Main.NI.BalloonTipTitle)
        Finally
            s.MainProfileID = main0 : s.NavigationAutoNavTick = tick0 : s.AstrologyUIZodiacSet = zodiac0 : s.UIZodiacImageSet = zodiac0 : s.TrayStatusNotifications = tray0
            s.Save()
            Main.tNI.Enabled = tray0
            vProfiles.RemoveByDBID(p.ID)
            Run(Main, "SetupNI")
        End Try
        ' Runs after cleanup: the Profiles table must hold no row with the test profile's name.
        Assert.Equal(0, Functions.DB.OleReturnQuery(v_dbCon, "SELECT [ID] FROM Profiles WHERE [Name]='Options Tester'").Rows.Count)
    End Sub

    <Fact>
    Public Sub OptionsOkSavesWhenTheSavedMainProfileIsNotListed()
        Dim s As Settings = Settings.Default
        Dim main0 As Integer = s.MainProfileID, tick0 As TimeSpan = s.NavigationAutoNavTick
        ' -7 matches no profile, so the list has nothing to select when the dialog is filled.
        s.MainProfileID = -7
        Try
            Dim o As New Options
            ' Prepare fills the controls without showing the form, so no timer or modal answer is
            ' needed.
            o.Prepare(0)
            Assert.Null(o.list_gen_mainprofile.SelectedItem)
            o.une_nav_antick.Value = 75
            ' OK with no profile selected must still save the tick and must keep the stored main
            ' profile at -7.
            Click(o, "bOK_Click")
            Dim saved As New Settings
            Assert.Equal(TimeSpan.FromSeconds(75), saved.NavigationAutoNavTick)
            Assert.Equal(-7, saved.MainProfileID)
        Finally
            s.MainProfileID = main0 : s.NavigationAutoNavTick = tick0
            s.Save()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsNeverReadAreSavedAsTheirDefaults()
        ' A new instance is used instead of Default, so the save covers only what this instance
        ' sets or loads.
        Dim s As New Settings
        s.MainProfileID = Settings.Default.MainProfileID ' the first-run save: one set, the rest never read
        s.PropertyValues("LocCulture").SerializedValue = Nothing ' and not in the file, as on a first start
        s.PropertyValues("LocFormatDateLong").SerializedValue = Nothing
        s.Save()
        Dim saved As New Settings
        ' Both cleared text settings come back as their declared defaults after the save.
        Assert.Equal("us", saved.LocCulture)
        Assert.Equal("MMMM dd, yyyy", saved.LocFormatDateLong)
    End Sub

    <Fact>
    Public Sub OptionsCloseSavesNothingAndResetConfirmationsSavesAtOnce()
        Dim tick0 As TimeSpan = Settings.Default.NavigationAutoNavTick
        Dim o As New Options
        o.Prepare(5)
        ' The dialog's value is 7 seconds above the stored tick; Close must leave the stored tick
        ' unchanged.
        o.une_nav_antick.Value = tick0.TotalSeconds + 7
        Click(o, "bClose_Click")
        Assert.Equal(tick0, Settings.Default.NavigationAutoNavTick)

        ' Two confirmations are turned off in memory. The reset link must turn them on and save at
        ' once, which a fresh Messages instance confirms.
        Messages.Default.DeleteProfileShow = False
        Messages.Default.UpdatesShow = False
        Click(New Options, "ll_ui_ResetConfirmations_Click")
        Dim saved As New Messages
        Assert.True(saved.DeleteProfileShow AndAlso saved.UpdatesShow)
    End Sub

    <Fact>
    Public Sub OptionsOutlookAndNumerologyPagesShowTheBuyPrompt()
        ' Answering No only closes each prompt.
        Dim no As Action(Of ContainerWindow, Control) = Sub(w, f) w.DialogResult = DialogResult.No
        Dim seen As List(Of String) = WithDialogs(no, Sub() Click(New Options, "ButtonItem8_Click"))
        ' Each page shows one prompt. Entry 0 comes from the first button and entry 1 from the
        ' second, so each text is checked at its own index.
        seen.AddRange(WithDialogs(no, Sub() Click(New Options, "ButtonItem10_Click")))
        Assert.Equal(2, seen.Count)
        Assert.StartsWith("Consider buying this product!", seen(0))
        Assert.Contains("Outlook export capabilities", seen(0))
        Assert.Contains("Numerology Support", seen(1))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndAClickClosesIt()
        Dim texts As String = "", fore As Color
        Dim seen As List(Of String) = WithDialogs(Sub(w, f)
                                                      ' Text and colour are read before About_Click closes
                                                      ' the form, because they cannot be read after it
                                                      ' closes.
                                                      texts = AllText(f) : fore = f.ForeColor
                                                      Click(f, "About_Click")
                                                  End Sub, Sub() Click(Main, "bAboutBS_Click"))
        Assert.Single(seen)
        ' The version is read from the assembly that defines About, so the text shown must match
        ' the running build.
        Assert.Contains("Product Version: " & GetType(About).Assembly.GetName().Version.ToString(), texts)
        Assert.Contains("Serial Number: XXXXXX-", texts)
        Assert.Equal(SystemColors.ControlText, fore)
    End Sub

    <Fact>
    Public Sub TutorTipIsShownUntilMarkedInTheRegistry()
        ' The old value is kept for the Finally block. Deleting "ti" makes the tip count as never
        ' dismissed.
        Dim k As RegistryKey = TutorKey(), old As Object = k.GetValue("ti")
        Dim r As New Rectangle(Main.Left + 20, Main.Top + 20, 40, 40)
        k.DeleteValue("ti", False)
        ' Tutor tips must be on for ShowTutorTip to show anything; Finally turns them off again.
        Settings.Default.HelpTutorTips = True
        Try
            Dim tip As String = "", at As Point
            Dim seen As List(Of String) = WithDialogs(Sub(w, f)
                                                          tip = CType(f, fTip).wb.Text : at = f.Location
                                                          CType(f, fTip).cbNotShow.Checked = True
                                                          ' Checking "do not show" and pressing Next closes
                                                          ' this one-page tip and records that it was
                                                          ' dismissed.
                                                          Click(f, "bNext_Click")
                                                      End Sub, Sub() SharedGUI.ShowTutorTip("ti", r))
            Assert.Single(seen)
            Assert.Contains("time interval", tip)
            Assert.Equal(New Point(10, 20), at)
            ' The dismissal is stored as the string "True".
            Assert.Equal("True", TutorKey().GetValue("ti"))
            ' Once the tip is marked, a second call opens no window, so the answer never runs and
            ' nothing is collected.
            Assert.Empty(WithDialogs(Sub(w, f) w.Close(), Sub() SharedGUI.ShowTutorTip("ti", r)))
        Finally
            Settings.Default.HelpTutorTips = False
            If old Is Nothing Then k.DeleteValue("ti", False) Else k.SetValue("ti", old)
        End Try
    End Sub

    <Fact>
    Public Sub TutorTipPagesAndCopiesAndTheHelpMenuEnablesAndResetsTips()
        ' A two-page tip: the start-date page first, then the time-interval page.
        Dim t As New Tip("sd")
        t.TipPages.Add(New TipPage(1, "sd", 1, "Start Date"))
        t.TipPages.Add(New TipPage(2, "ti", 1, "Time Interval"))
        Dim f As New fTip(t)
        Assert.Equal("&Continue", f.bNext.Text)
        Assert.Contains("start date", f.wb.Text)
        Click(f, "bNext_Click")
        ' The button reads Continue on the first page and Close Tip on the last page.
        Assert.Equal("&Close Tip", f.bNext.Text)
        Assert.Contains("time interval", f.wb.Text)
        Click(f, "bCopy_Click")
        ' Copy places the page text on the clipboard; Trim removes surrounding whitespace before
        ' the compare.
        Assert.Equal(f.wb.Text, Clipboard.GetText().Trim())
        Click(f, "bBack_Click")
        Assert.Contains("start date", f.wb.Text)

        Dim k As RegistryKey = TutorKey(), old As Object = k.GetValue("ti")
        k.SetValue("ti", "True")
        ' The reset must turn this tip's stored flag from "True" back to "False"; the old value is
        ' written back afterwards.
        Click(Main, "bTutorialReset_Click")
        Assert.Equal("False", TutorKey().GetValue("ti"))
        If old IsNot Nothing Then k.SetValue("ti", old)
        ' The enable item toggles the setting, so two clicks turn it on and then off again.
        Click(Main, "bTutorialEnable_Click")
        Assert.True(Settings.Default.HelpTutorTips)
        Click(Main, "bTutorialEnable_Click")
        Assert.False(Settings.Default.HelpTutorTips)
    End Sub

    ''' <summary>The Help button and the homepage item hand each its whole address, as one argument, to the xdg-open found first in PATH.</summary>
    <Fact>
    Public Sub WebAndHelpItemsHandTheirAddressToXdgOpen()
        ' A unique temporary directory will hold a fake xdg-open, and log is the file that script
        ' writes to.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "xdg-" & Guid.NewGuid.ToString("N")), log As String = Path.Combine(dir, "log"), oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Directory.CreateDirectory(dir)
        ' printf '%s\n' "$@" writes each argument on its own line. An address split into several
        ' arguments would therefore not match a whole logged line.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" >> " & log & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(dir, "xdg-open")).WaitForExit()
        ' Putting dir first in PATH makes this script the xdg-open that is found.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        Try
            Assert.Null(Record.Exception(Sub() Click(Main, "btHelp_Click")))
            Assert.Null(Record.Exception(Sub() Click(Main, "bWebHomepage_Click")))
            Dim got As String() = {}
            ' The opener runs as a separate process, so the log is checked up to 50 times, 100 ms
            ' apart, about five seconds, until two lines appear.
            For i = 1 To 50
                If File.Exists(log) Then got = File.ReadAllLines(log)
                If got.Length >= 2 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Contains("http://www.vendor.example/Products/BiorhythmsPlus/Help/default.aspx?ref=prog&t=u", got)
            Assert.Contains("http://www.vendor.example/Products/BiorhythmsPlus/default.aspx?ref=prog&t=u", got)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            ' The recursive delete removes the script and its log.
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub F12HidesAndBringsBackThePanes()
        Dim panes As Control() = {Main.Ribbon, Main.ViewBar, Main.pInfo, Main.pTaskPane}
        ' The same handler toggles the panes: the first call hides all four and the second shows
        ' them again.
        Click(Main, "bsMaxMin_Click")
        Assert.All(panes, Sub(c) Assert.False(c.Visible))
        Click(Main, "bsMaxMin_Click")
        Assert.All(panes, Sub(c) Assert.True(c.Visible))
    End Sub

    <Fact>
    Public Sub TrayShowsTheMainProfilesStatusOnAClickAndEveryFewMinutes()
        Dim p As Profile = vProfiles.GetByDBID(Settings.Default.MainProfileID)
        ' The private tick counter is read and set through reflection, using the Flags binding.
        Dim count As FieldInfo = GetType(Valmelor.fMain).GetField("_NIStatusUpdateCount", Flags)
        Main.NI.BalloonTipTitle = "" : Main.NI.BalloonTipText = ""
        ' The counter starts two below the interval. As the assertions check, the first tick shows
        ' nothing, and the second shows the status and sets the counter back to 0.
        count.SetValue(Main, Settings.Default.TrayStatusNotificationsMins - 2)
        Click(Main, "tNI_Tick")
        Assert.Equal("", Main.NI.BalloonTipText)
        Click(Main, "tNI_Tick")
        Assert.Equal(p.FullName & "'s Status", Main.NI.BalloonTipTitle)
        ' The text must start with the fixed sentence, followed by an optional minus sign and a
        ' digit.
        Assert.Matches("^The average of Physical, Emotional, Intellectual, Intuitive cycles is: -?\d", Main.NI.BalloonTipText)
        Assert.Equal(0, count.GetValue(Main))

        Main.NI.BalloonTipTitle = ""
        ' A left click shows the status at once, without waiting for the timer.
        Run(Main, "NI_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal(p.FullName & "'s Status", Main.NI.BalloonTipTitle)
        ' A right click opens the tray menu, which is then closed so it does not stay open for
        ' later tests.
        Run(Main, "NI_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        Main.mmTray.ClosePopup()
    End Sub

    <Fact>
    Public Sub TrayStatusComesWhenTheIntervalIsLoweredBelowTheCount()
        Dim count As FieldInfo = GetType(Valmelor.fMain).GetField("_NIStatusUpdateCount", Flags), mins As Integer = Settings.Default.TrayStatusNotificationsMins
        Main.NI.BalloonTipTitle = ""
        ' With the counter at 5 and the interval lowered to 1, the count is already above the
        ' interval. The status must still appear and the counter must go back to 0.
        count.SetValue(Main, 5)
        Try
            Settings.Default.TrayStatusNotificationsMins = 1
            Click(Main, "tNI_Tick")
        Finally
            Settings.Default.TrayStatusNotificationsMins = mins
        End Try
        Assert.EndsWith("'s Status", Main.NI.BalloonTipTitle)
        Assert.Equal(0, count.GetValue(Main))
    End Sub
End Class
