''' <summary>
''' Shared helpers that the main window and dialogs call to show modal and non-modal windows,
''' prompts and tips, to gate paid-edition features, and to open web and mail addresses. Most
''' dialogs go through ShowTranslucentForm, which wraps the form in a ContainerWindow and shows it
''' modally over fMain. ShowMessage is the common prompt that NotFree, BetaMessage and UpdatesCheck
''' build on, and a Yes in NotFree leads on to Buy and OpenAddress. Startup and update state is kept
''' in user-scope registry keys through AppSettings and in Messages.Default, and DoExit saves these
''' settings before ending the process.
''' </summary>
Module SharedGUI
    '' PURPOSE: Commit all information in open documents
    Friend Sub RecommitAllOpenDocuments()
        ' Each DockContainerItem in the first dock bar must host a Panel whose first child control
        ' is a Documents.Document, or the casts throw. Other item types in that bar are skipped.
        With fMain
            Dim bi As DevComponents.DotNetBar.BaseItem
            Dim act_doc_c As Documents.Document
            For Each bi In .DockMan.Bars(0).Items
                If TypeOf bi Is DevComponents.DotNetBar.DockContainerItem Then
                    Dim dc As DevComponents.DotNetBar.DockContainerItem = DirectCast(bi, DevComponents.DotNetBar.DockContainerItem)
                    act_doc_c = DirectCast(DirectCast(dc.Control, System.Windows.Forms.Panel).Controls(0), Documents.Document)
                    act_doc_c.Commit() '' Commit changes in every document
                End If
            Next
        End With
    End Sub

    '' PURPOSE: Show about dialog
    Friend Sub ShowAboutDialog()
        Dim m As New About
        ShowTranslucentForm(m)
    End Sub

    '' PURPOSE: Show options dialog
    Friend Sub ShowOptionsDialog(Optional ByVal aPage As Integer = -1)
        Dim m As New Options
        m.Prepare(aPage)
        ShowTranslucentForm(m)
    End Sub

    '' PURPOSE: Show OIC window support
    Friend Sub ShowOICDialog(Optional ByVal aOptions As Boolean = False)
        NotFree("Outlook export capabilities are not available in Free Edition!", "outlook")
    End Sub

    '' PURPOSE: Show profile editing dialog
    Friend Sub ShowProfileDialog(Optional ByVal aKey As Int32 = -1)
        Dim m As New EditProfile
        m.Prepare(aKey)
        ShowTranslucentForm(m)
    End Sub

    '' PURPOSE: Show cycle editing dialog
    Friend Sub ShowCycleDialog(Optional ByVal aKey As Int32 = -1)
        NotFree("You cannot edit existing or add new cycles in the Free Edition.", "cycles")
    End Sub

    '' PURPOSE: Show activity editing dialog
    Friend Sub ShowActivityDialog(Optional ByVal aKey As Int32 = -1)
        NotFree("You cannot edit existing or add new activities in the Free Edition.", "activities")
    End Sub

    '' PURPOSE: Safely exit the application
    Friend Sub DoExit()
        ' Closing vCon and saving Messages.Default and My.Settings must come before the End
        ' statement. End stops the process at once without running form closing handlers, so
        ' anything not saved here is lost.
        vCon.Close()
        With Messages.Default : .Save() : End With
        With My.Settings : .Save() : End With
        ' fMain.NI is hidden here, before End, because no later cleanup runs.
        fMain.NI.Visible = False
        End
    End Sub

    '' PURPOSE: Update splash binary with status information
    Friend Sub SplashStatus(ByVal aValue As Integer, Optional ByVal aText As String = "Loading")
        fSplash.UpdateStatus(aValue, aText)
    End Sub

    '' PURPOSE: Popup a message relating to Beta restrictions or status
    Friend Sub BetaMessage(ByVal aMessage As String)
        ' Only a Yes result from the Beta button set opens a mail message, and its body quotes
        ' aMessage.
        If ShowMessage("BETA TEST NOTIFICATION", aMessage, Main.MessageBoxExButtons.Beta, Main.MessageBoxExIcon.Exclamation, False, fMain).Result = DialogResult.Yes Then
            OpenAddress("mailto:suggestions@vendor.example?Subject=Biorhythms 2007 Feedbcak&Body=RE: " & aMessage)
        End If
    End Sub

    '' PURPOSE: Show Image Sets editor
    Friend Sub ShowImageSetEditor()
        NotFree("Image Sets Manager is not available in Free Edition!", "is")
    End Sub

    '' PURPOSE: Show New Profile Wizard (Obsolete)
    Friend Sub ShowNewProfileWizard()
        ShowTranslucentForm(New wzNewProfile)
    End Sub

    '' PURPOSE: Show journal comment editor
    Friend Sub ShowJournalCommentEditor(ByVal aDocumentItem As Documents.Item)
        NotFree("Journal is not available in Free Edition!", "journal")
    End Sub

    Friend Function ShowMessage(ByVal aCaption As String, ByVal aText As String, ByVal aButtons As Main.MessageBoxExButtons, ByVal aIcon As Main.MessageBoxExIcon, ByVal aDontShowAgainOption As Boolean, ByVal aOwner As System.Windows.Forms.IWin32Window) As DialogResultEx
        Dim m As New MBContainerWindow

        ' CType converts one enum to the other by number, so each Main.MessageBoxExButtons value
        ' is read as the MessageBoxButtons value that has the same number.
        m.PrepareMessage(aCaption, aText, CType(aButtons, System.Windows.Forms.MessageBoxButtons), aIcon, aDontShowAgainOption)

        Dim defres As System.Windows.Forms.DialogResult = m.ShowDialog(aOwner)
        ' The don't-show-again flag is read before Dispose, while the window's state is still
        ' there.
        Dim DSA As Boolean = m.DSA
        m.Dispose()

        ' The answer and the DontShowAgain flag travel back together, so callers such as
        ' UpdatesCheck can both act on the answer and remember it.
        Dim res As New DialogResultEx
        res.DontShowAgain = DSA
        res.Result = defres

        Return res

    End Function

    '' PURPOSE: Show a tutorial tip with given key and specified position
    '' INPUTS: Position - See Main.TutorPosition (Left, Right, Top, FavorTop, Bottom, FavorBottom)
    Friend Sub ShowTutorTip(ByVal aKey As String, ByVal aRectangle As Rectangle, Optional ByVal aPos As Main.TutorPos = Main.TutorPos.FavorBottom)
        ' All tips are suppressed while the HelpTutorTips setting is off.
        If My.Settings.HelpTutorTips = False Then Exit Sub
        Dim autorun As Boolean = False
        ' A tip is skipped only when the user-scope Tutor key holds a value named aKey that reads
        ' as True. A missing key or value lets the tip show. Nothing in this method writes that
        ' value.
        autorun = AppSettings.KeyExists("Tutor", AppSettings.RegistryScope.User)
        If autorun Then
            Using tutorKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(AppSettings.GetBaseRegistryPath() & "Tutor", False)
                If Array.IndexOf(tutorKey.GetValueNames, aKey) > -1 Then
                    autorun = AppSettings.ReadKey(Of Boolean)("Tutor", aKey, AppSettings.RegistryScope.User, False, False)
                Else
                    autorun = False
                End If
            End Using
        End If
        If autorun Then Exit Sub

        Dim m As fTip

        Dim fcw As New ContainerWindow
        ' Main.vTips(aKey) supplies the tip content, and fcw is the modal host that shows it.
        m = New fTip(Main.vTips(aKey))
        fcw.StartPosition = FormStartPosition.Manual

        Dim fH, fW, fX, fY, fR As Int32

        '' Prepare for fourway split
        Dim DimsList As New List(Of Rectangle)
        ' The overlay area is the main window's bounds, clamped at the screen's top-left. With
        ' Location.X = -8 and Right = 1000, fX becomes 0 and fR becomes 992. A negative Y is
        ' raised to 0, and fH is then Bottom minus the clamped top.
        fX = fMain.Location.X
        fY = fMain.Location.Y
        fR = fMain.Right
        If fX < 0 Then
            fR += fX
            fX = 0
        End If
        If fY < 0 Then fY = 0
        fW = fMain.Width
        fH = fMain.Bottom - fY

        ' Four strips surround aRectangle and leave it uncovered: one to its left at full height,
        ' one above and one below at its width, and one to its right at full height. For a window
        ' at (0,0) with Right 1000 and Bottom 700, and aRectangle (200,100,300,50), the strips are
        ' (0,0,200,700), (200,0,300,100), (200,150,300,550) and (500,0,500,700).
        DimsList.Add(New Rectangle(fX, fY, aRectangle.X - fX, fH))
        ' Each strip is a borderless, topmost, 45% opaque black form, kept out of the taskbar and
        ' placed by hand at its strip's location.
        f1 = New Form
        With f1
            .FormBorderStyle = FormBorderStyle.None
            .ControlBox = False
            .BackColor = Color.Black
            .Opacity = 0.45
            .TopMost = True
            .StartPosition = FormStartPosition.Manual
            .ShowInTaskbar = False
            .Location = DimsList(0).Location
        End With
        DimsList.Add(New Rectangle(aRectangle.X, fY, aRectangle.Width, aRectangle.Location.Y - fY))
        f2 = New Form
        With f2
            .FormBorderStyle = FormBorderStyle.None
            .ControlBox = False
            .BackColor = Color.Black
            .Opacity = 0.45
            .TopMost = True
            .StartPosition = FormStartPosition.Manual
            .ShowInTaskbar = False
            .Location = DimsList(1).Location
        End With
        DimsList.Add(New Rectangle(aRectangle.X, aRectangle.Y + aRectangle.Height, aRectangle.Width, fY + fH - (aRectangle.Top + aRectangle.Height)))
        f3 = New Form
        With f3
            .FormBorderStyle = FormBorderStyle.None
            .ControlBox = False
            .BackColor = Color.Black
            .Opacity = 0.45
            .TopMost = True
            .StartPosition = FormStartPosition.Manual
            .ShowInTaskbar = False
            .Location = DimsList(2).Location
        End With
        DimsList.Add(New Rectangle(aRectangle.X + aRectangle.Width, fY, fR - (aRectangle.X + aRectangle.Width), fH))
        f4 = New Form
        With f4
            .FormBorderStyle = FormBorderStyle.None
            .ControlBox = False
            .BackColor = Color.Black
            .Opacity = 0.45
            .TopMost = True
            .StartPosition = FormStartPosition.Manual
            .ShowInTaskbar = False
            .Location = DimsList(3).Location
        End With

        ' The tip's X centres a 780-pixel width in the primary working area, so a 1920-wide area
        ' gives X = 570.
        Dim tpnt As New Point

        ' Get the size of the screen display area. 
        tpnt.X = CInt((Screen.PrimaryScreen.WorkingArea.Width - 780) / 2)
        ' FavorBottom puts the tip 300 pixels above the working area's bottom, and FavorTop puts
        ' it at Y = 50. Any other aPos leaves Y at 0.
        Select Case aPos
            Case Main.TutorPos.FavorBottom
                tpnt.Y = Screen.PrimaryScreen.WorkingArea.Height - 300
            Case Main.TutorPos.FavorTop
                tpnt.Y = 50
        End Select
        fcw.Prepare(tpnt, m)

        ' Each strip's location is set before Show and its size after. All four strips are shown
        ' before the modal tip, so they stay on screen behind it while ShowDialog blocks.
        f1.Show() : f1.Size = DimsList(0).Size
        f2.Show() : f2.Size = DimsList(1).Size
        f3.Show() : f3.Size = DimsList(2).Size
        f4.Show() : f4.Size = DimsList(3).Size

        fcw.ShowDialog()
    End Sub

    Friend Sub ShowStartup()
        Dim ux As New fStartUp
        ux.TopMost = True
        Dim fcw As New ContainerWindow
        ' The start-up form is made topmost, wrapped in a ContainerWindow prepared with the point
        ' (10,20), and shown modally with fMain as owner.
        fcw.Prepare(New Point(10, 20), ux)
        fcw.ShowDialog(fMain)
    End Sub

    Friend Sub ShowTranslucentForm(ByVal aForm As Form)
        Dim aw As New ContainerWindow
        ' Prepare receives aForm and the point (10,20). ShowDialog then blocks, with fMain as
        ' owner, until the container closes.
        aw.Prepare(New Point(10, 20), aForm)
        aw.ShowDialog(fMain)
    End Sub

    Friend Sub ShowTranslucentFormNonModal(ByVal aForm As Form)
        Dim aw As New ContainerWindow
        aw.Prepare(New Point(10, 20), aForm)
        ' This variant returns at once and keeps its container topmost.
        aw.TopMost = True
        aw.Show()
    End Sub

    Friend Sub CloseTranslucentForm(ByVal aForm As Form)
        aForm.Close()
        ' Focus goes back to fMain once the form has closed.
        fMain.Activate()
    End Sub

    Friend Sub NotFree(ByVal aMessage As String, ByVal aRef As String)
        ' aRef is never shown to the user. On a Yes answer it goes to Buy, which puts it into the
        ' order address so the request records which feature led to it.
        If ShowMessage("Consider buying this product!", aMessage & " This feature is present in paid edition only." & vbCrLf & vbCrLf & "Would you like to buy Biorhythms Plus! now on our secure website?", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Exclamation, False, fMain).Result = DialogResult.Yes Then
            Buy(aRef)
        End If
    End Sub
    Friend Sub ShowEncyclopedia(ByVal aForm As Form)
        NotFree("Encyclopedia is not available in Free Edition!", "encyclopedia")
    End Sub
    Friend Sub OpenHelpSection(ByVal aSection As String)
    End Sub

    Friend Sub ImportProfiles()
    End Sub

    '' PURPOSE: Hand a web or mail address to the system's opener, on Unix through xdg-open as one argument
    Friend Sub OpenAddress(ByVal aAddress As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The double quotes keep an address that contains spaces together as a single
            ' argument. On other platforms, Process.Start with one string goes through the shell
            ' on .NET Framework, which opens the address in its registered handler.
            System.Diagnostics.Process.Start("xdg-open", """" & aAddress & """")
        Else
            System.Diagnostics.Process.Start(aAddress)
        End If
    End Sub

    Friend Sub Buy(ByVal aRef As String)
        ' Only the reference code aRef changes from call to call; edition and serial values are
        ' not added to this address.
        OpenAddress("http://www.vendor.example/Order/sworder.aspx?ref=" & aRef & "&t=u&id=25&ed=1")
    End Sub

    Friend Sub VisitHomepage()
        OpenAddress("http://www.vendor.example/Products/BiorhythmsPlus/default.aspx?ref=prog&t=u")
    End Sub

    Friend Sub ShowEULA()
        ' Main.A_Ed and Main.A_SN are appended to the query string, as they are in
        ' CheckForUpdates, LaunchSupport and RequestFeature.
        OpenAddress("http://www.vendor.example/Legal/eula.aspx?ref=prog&t=u&id=25&ed=" & Main.A_Ed & "&sn=" & Main.A_SN)
    End Sub

    Friend Sub CheckForUpdates()
        OpenAddress("http://www.vendor.example/Products/Updates/default.aspx?ref=prog&t=u&id=25&ed=" & Main.A_Ed & "&sn=" & Main.A_SN)
    End Sub

    Friend Sub LaunchHelp(Optional ByVal aTopicID As Int32 = -1)
        OpenAddress("http://www.vendor.example/Products/BiorhythmsPlus/Help/default.aspx?ref=prog&t=u")
    End Sub

    Friend Sub LaunchSupport()
        OpenAddress("http://www.vendor.example/Support/contact.aspx?ref=prog&t=u&pid=25&sn=" & Main.A_SN & "&ed=" & Main.A_Ed)
    End Sub

    Friend Sub UpgradeEdition()
        Buy("upgradeedition")
    End Sub

    Friend Sub RequestFeature()
        ' Same request as LaunchSupport, with one extra enq=2 parameter.
        OpenAddress("http://www.vendor.example/Support/contact.aspx?ref=prog&t=u&pid=25&sn=" & Main.A_SN & "&ed=" & Main.A_Ed & "&enq=2")
    End Sub

    Friend Sub LearnBiorhythms(ByVal aForm As Form)
        ' Goes through ShowEncyclopedia, so it ends in the NotFree prompt.
        ShowEncyclopedia(aForm)
    End Sub

    Friend Sub ConfigurationWizard()
        ' Opens the options dialog with the default page value of -1.
        ShowOptionsDialog()
    End Sub

    Friend Sub ShowFirstTimeDialog()
        ' The splash is hidden while the modal GetStarted dialog runs and shown again once the
        ' dialog closes.
        fSplash.SetVisible(False)
        Dim m As New GetStarted
        ShowTranslucentForm(m)
        fSplash.SetVisible(True)
    End Sub

    Friend Sub FirstTimeCheck()
        ' Any stored value other than the exact string "yes", including a missing key, brings up
        ' the first-time dialog. This method never writes the value itself.
        If AppSettings.ReadKey("Startup", "Started", AppSettings.RegistryScope.User, False, False) <> "yes" Then
            ShowFirstTimeDialog()
        End If
    End Sub

    Friend Sub UpdatesCheck(ByVal aForm As Form)
        ' Any failure is swallowed and the check is skipped for this run. A stored date that
        ' cannot be parsed is replaced with the current time.
        Try
            ' With no LastUpdateCheck key, or an empty Date value, the current time is stored and
            ' no prompt appears, so the first prompt can come no sooner than ten days later.
            If AppSettings.KeyExists("LastUpdateCheck", AppSettings.RegistryScope.User) Then
                Dim ludatestr As String = AppSettings.ReadKey("LastUpdateCheck", "Date", AppSettings.RegistryScope.User, False, False)
                If ludatestr <> "" Then
                    Dim lastupdatedate As DateTime
                    If Not Date.TryParse(ludatestr, lastupdatedate) Then
                        AppSettings.WriteKey("LastUpdateCheck", "Date", Now().ToString, AppSettings.RegistryScope.User, True)
                        Exit Sub
                    End If
                    Dim period As TimeSpan = Now() - lastupdatedate
                    ' Only gaps of more than 10 days lead to a prompt. A check 12 days ago gives
                    ' TotalDays 12 and a prompt that reads 12 days. A gap of 9.5 days does nothing
                    ' and leaves the stored date unchanged.
                    If period.TotalDays > 10 Then
                        Dim res As DialogResult
                        If Messages.Default.UpdatesShow Then
                            Dim DRX As DialogResultEx = ShowMessage(Application.ProductName, "It has been " & period.Days & " days since you last checked for updates! It is therefore highly recommended that you check for updates now! Would you like to check for updates?", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Question, True, aForm)
                            ' The date is written again as soon as the prompt closes, whatever the
                            ' answer, so saying No puts off the next prompt by another ten days.
                            AppSettings.WriteKey("LastUpdateCheck", "Date", Now().ToString, AppSettings.RegistryScope.User, True)
                            If DRX.DontShowAgain Then
                                Messages.Default.UpdatesShow = False
                                Messages.Default.UpdatesShowAnswer = DRX.Result
                            End If
                            res = DRX.Result
                        Else
                            ' With the prompt suppressed, the remembered answer decides without
                            ' asking. A remembered No leaves the stored date unchanged, so every
                            ' later run past the limit comes back here.
                            res = Messages.Default.UpdatesShowAnswer
                        End If
                        If res = DialogResult.Yes Then
                            ' The date is written again before the updates page opens.
                            AppSettings.WriteKey("LastUpdateCheck", "Date", Now().ToString, AppSettings.RegistryScope.User, True)
                            CheckForUpdates()
                        End If
                    End If
                Else
                    AppSettings.WriteKey("LastUpdateCheck", "Date", Now().ToString, AppSettings.RegistryScope.User, True)
                End If
            Else
                AppSettings.WriteKey("LastUpdateCheck", "Date", Now().ToString, AppSettings.RegistryScope.User, True)
            End If

        Catch
        End Try
    End Sub
End Module

    Friend Structure ActiveDocumentInfo
        Friend ReadOnly Property ActiveDocument() As Documents.Document
            Get
                Try
                    ' Reads the first child of the item's PanelDockContainer. When no item is set,
                    ' the NullReferenceException is caught and Nothing is returned, while a
                    ' control of the wrong type still raises an InvalidCastException.
                    Return DirectCast(DirectCast(_DockContainerItem.Control, DevComponents.DotNetBar.PanelDockContainer).Controls(0), Documents.Document)
                Catch ex As NullReferenceException
                    Return Nothing
                End Try
            End Get
        End Property
        Friend Property DockContainerItem() As DevComponents.DotNetBar.DockContainerItem
            Get
                Return Me._DockContainerItem
            End Get
            Set(ByVal value As DevComponents.DotNetBar.DockContainerItem)
                Me._DockContainerItem = value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for DockContainerItem. Its default of Nothing makes ActiveDocument return
        ''' Nothing.
        ''' </summary>
        Public _DockContainerItem As DevComponents.DotNetBar.DockContainerItem
    End Structure
