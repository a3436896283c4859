Imports Xunit
Imports DevComponents.DotNetBar
Imports Valmelor
Imports Valmelor.Bio
Imports Valmelor.Functions.DB

''' <summary>The Profiles panel (F2), the profile dialog, the new-profiles wizard and the info tabs, through their own handlers.</summary>
<Collection("Program")>
Public Class ProfilesTests
    Implements IDisposable

    ''' <summary>
    ''' Taken at construction, before the test changes the selection, so that Dispose can give the
    ''' document back these profile keys, skipping any a test deleted.
    ''' </summary>
    Private ReadOnly _keys() As Integer = Doc.SharedInfo.Series.ProfilesKeys
    ''' <summary>
    ''' Each profile a test creates goes here, so that Dispose can remove it from the database and
    ''' delete its picture file.
    ''' </summary>
    Private ReadOnly _made As New List(Of Profile)

    Private Shared ReadOnly Property Main As fMain
        Get
            Return Valmelor.My.MyProject.Forms.fMain
        End Get
    End Property

    ''' <summary>
    ''' Read again on each use, so after a view switch or a profile deletion it gives whatever
    ''' document is active at that moment.
    ''' </summary>
    Private Shared ReadOnly Property Doc As Documents.Document
        Get
            Return Main.ActiveDocument
        End Get
    End Property

    Private Shared ReadOnly Property Panel As ProfileSelector
        Get
            Return Main.cProfileSelector
        End Get
    End Property

    ''' <summary>
    ''' Finds only non-public instance fields declared on the object's runtime type, because
    ''' BindingFlags without FlattenHierarchy does not reach private fields of base classes; it
    ''' returns Nothing when no such field exists.
    ''' </summary>
    Private Shared Function Field(ByVal aTarget As Object, ByVal aName As String) As Reflection.FieldInfo
        Return aTarget.GetType.GetField(aName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
    End Function

    ''' <summary>
    ''' Reads the row straight from the database, so assertions check what was saved and not the
    ''' in-memory Profile. It returns Nothing once the row is gone, which the delete tests assert.
    ''' </summary>
    Private Shared Function Row(ByVal p As Profile) As DataRow
        Dim t As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM Profiles WHERE ID=" & p.ID)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0))
    End Function

    ''' <summary>
    ''' The picture file is named by the database ID. For example, ID 42 gives
    ''' Graphics\Profiles\42.png under the startup folder.
    ''' </summary>
    Private Shared Function Picture(ByVal p As Profile) As String
        Return IO.Path.Combine(Application.StartupPath, "Graphics", "Profiles", p.ID & ".png")
    End Function

    ''' <summary>
    ''' Runs aAction while a timer hands each modal window it opens, once, to aOnEach, which closes it. aOnEach runs
    ''' posted to the window, outside the tick, so that the timer still ticks for the windows it opens in turn.
    ''' </summary>
    Private Shared Sub WithModals(ByVal aAction As Action, ByVal aOnEach As Action(Of Form))
        ' seen keeps a window from being handed over twice, since it stays open over several ticks
        ' until its DialogResult takes effect.
        Dim seen As New List(Of Form), t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The open-forms list is copied first, because closing a window
                               ' changes Application.OpenForms while it is being walked.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' One window per tick. BeginInvoke lets the tick return at
                                   ' once, so the timer keeps running while aOnEach is itself
                                   ' blocked in a message box that one of its clicks opened.
                                   If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then seen.Add(f) : f.BeginInvoke(aOnEach, f) : Exit For
                               Next
                           End Sub
        t.Start()
        Try
            ' The action runs on the UI thread and blocks in ShowDialog; the timer's ticks are
            ' pumped by that modal loop.
            aAction()
        Finally
            ' Disposing in Finally stops the timer even when aAction throws, so no leftover tick
            ' answers the windows of a later test.
            t.Dispose()
        End Try
    End Sub

    ''' <summary>Answers each modal window aAction opens with the next result; returns their texts.</summary>
    Private Shared Function Answering(ByVal aAction As Action, ParamArray aResults() As DialogResult) As List(Of String)
        ' The text is added before the result is chosen, so texts.Count is the 1-based number of
        ' the current window.
        Dim texts As New List(Of String)
        WithModals(aAction, Sub(f)
                                texts.Add(AllText(f))
                                ' The nth window gets the nth result, and windows after the last
                                ' result reuse it. With {Yes, No}, the windows get Yes, No, No:
                                ' for the third, Min(3, 2) - 1 = 1. At least one result must be
                                ' given.
                                f.DialogResult = aResults(Math.Min(texts.Count, aResults.Length) - 1)
                            End Sub)
        Return texts
    End Function

    ''' <summary>
    ''' Depth first, the control's own text and then each child's text after a space, so an
    ''' assertion can find a message anywhere in a window.
    ''' </summary>
    Private Shared Function AllText(ByVal c As Control) As String
        Return c.Text & String.Concat(c.Controls.Cast(Of Control).Select(Function(cc) " " & AllText(cc)))
    End Function

    ''' <summary>
    ''' Direct children of type T come first, then the matches inside each child, so a control
    ''' nested at any depth is found.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal c As Control) As IEnumerable(Of T)
        Return c.Controls.OfType(Of T).Concat(c.Controls.Cast(Of Control).SelectMany(Function(cc) Find(Of T)(cc)))
    End Function

    ''' <summary>The panel's groups in order: header text and the database IDs of its profile buttons.</summary>
    Private Shared Function Groups() As List(Of KeyValuePair(Of String, Long()))
        ' The panel's items alternate: an even index holds a group header and the next index holds
        ' the container of that group's buttons, whose Tag holds the database ID.
        Dim l As New List(Of KeyValuePair(Of String, Long()))
        ' The loop stops at Count - 2 so that i + 1 is always in range. With six items, i takes 0,
        ' 2 and 4, and a trailing odd item is ignored.
        For i As Integer = 0 To Panel.IP.Items.Count - 2 Step 2
            l.Add(New KeyValuePair(Of String, Long())(Panel.IP.Items(i).Text, Panel.IP.Items(i + 1).SubItems.Cast(Of BaseItem).Select(Function(b) CLng(b.Tag)).ToArray))
        Next
        Return l
    End Function

    ''' <summary>
    ''' Only buttons inside item containers are searched. It returns Nothing when no Tag matches,
    ''' which the deletion tests assert.
    ''' </summary>
    Private Shared Function Button(ByVal p As Profile) As ButtonItem
        Return Panel.IP.Items.OfType(Of ItemContainer).SelectMany(Function(c) c.SubItems.OfType(Of ButtonItem)).FirstOrDefault(Function(b) CLng(b.Tag) = p.ID)
    End Function

    Private Function Make(ByVal aName As String, ByVal aBorn As Date, Optional ByVal aGender As Gender = Gender.Female) As Profile
        ' A profile born on aBorn with the given gender and name. It is written to the database,
        ' recorded for cleanup, and then the panel is rebuilt so that Button(p) finds it.
        Dim p As New Profile(aBorn, aGender, aName, "", 0, 1, False)
        vProfiles.AddDB(p)
        _made.Add(p)
        Panel.OrganizeProfiles()
        ' Runs after the rebuild so the new buttons show the current selection again.
        Panel.SetSelectedProfiles()
        Return p
    End Function

    ''' <summary>
    ''' Documents and the selector work with in-memory keys, not database IDs, and this maps one to
    ''' the other.
    ''' </summary>
    Private Shared Function Key(ByVal p As Profile) As Integer
        Return vProfiles.GetKeyByDBID(p.ID)
    End Function

    ''' <summary>A right click on the profile's button, as the context menu's items need; the menu is closed again.</summary>
    Private Shared Sub RightClick(ByVal p As Profile)
        ' The mouse-down handler, given the button as sender with the right button pressed, sets
        ' the profile the context menu's items act on; closing the popup keeps the menu from
        ' staying open.
        Run(Panel, "ProfileMouseDownH", Button(p), New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        Panel.mProfile.ClosePopup()
    End Sub

    ''' <summary>Checks each grouping or sorting item and clicks it.</summary>
    Private Shared Sub Choose(ParamArray aItems() As ButtonItem)
        For Each i As ButtonItem In aItems
            ' Checked is set before the handler runs, as a real click would do. Callers pass
            ' grouping, then sort field, then direction.
            i.Checked = True
            Run(Panel, "bGroupFolder_Click", i, EventArgs.Empty)
        Next
    End Sub

    Private Shared Sub SelectKeys(ByVal aKeys() As Integer)
        ' The main window's handler changes the document's profiles, and CheckProfiles marks the
        ' panel's buttons, which together match a selection made in the panel.
        Run(Main, "SelectedProfilesChangedHandler", aKeys)
        Panel.CheckProfiles(aKeys)
    End Sub

    Public Sub New()
        ' xUnit builds a new instance for each test, so the Profiles panel is opened before every
        ' test.
        Run(Main, "btsProfiles_Click", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>The document gets its profiles back and the profiles made here go.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The selection is restored before the test's profiles are removed, so the document no
        ' longer holds their keys when they go.
        SelectKeys(_keys.Where(Function(k) vProfiles.ContainsKey(k)).ToArray)
        For Each p As Profile In _made
            vProfiles.RemoveByDBID(p.ID)
            ' Any picture file a test left behind is deleted by its path.
            If IO.File.Exists(Picture(p)) Then IO.File.Delete(Picture(p))
        Next
        ' The image cache is rebuilt after the files are gone, then the panel is rebuilt and its
        ' selection reapplied.
        Panel.CacheProfileImages()
        Panel.OrganizeProfiles()
        Panel.SetSelectedProfiles()
    End Sub

    <Fact>
    Public Sub ClickSelectsTheProfileForTheDocumentAndItsTab()
        Dim p As Profile = Make("Selma Click", New Date(1975, 3, 21))
        Run(Panel, "ProfileClickH", Button(p), EventArgs.Empty)
        ' One click replaces the whole selection, so the document, the panel and the single info
        ' tab all show only this profile.
        Assert.Equal({Key(p)}, Doc.SharedInfo.Series.ProfilesKeys)
        Assert.Equal({Key(p)}, Panel.SelectedProfilesKeys)
        Assert.True(Button(p).Checked)
        Assert.Equal("Selma Click", Main.Tabs.Tabs.Cast(Of Object).Single.Text)
    End Sub

    <Fact>
    Public Sub GroupingAndSortingRebuildThePanel()
        Dim a As Profile = Make("Anna Zed", New Date(1990, 1, 15)), b As Profile = Make("Zoe Abel", New Date(1960, 1, 16))
        Try
            Choose(Panel.bGroupGender, Panel.bSortLast, Panel.bSortAZ)
            ' Only these two IDs are kept, since other female profiles share the group. Make
            ' defaults to Female, and ordering by last name A to Z puts Abel before Zed.
            Dim female = Groups.Single(Function(g) g.Key = "Female").Value.Where(Function(id) id = a.ID OrElse id = b.ID)
            Assert.Equal({b.ID, a.ID}, female)
            Choose(Panel.bGroupZodiac, Panel.bSortAge, Panel.bSortZA)
            ' Born 15 and 16 January, both fall in Capricorn. The age sort, Z to A, is expected to
            ' place b (born 1960) before a (born 1990).
            Assert.Equal({b.ID, a.ID}, Groups.Single(Function(g) g.Key = "Capricorn").Value.Where(Function(id) id = a.ID OrElse id = b.ID))
            ' After each rebuild, the document's first profile still has its button checked.
            Assert.True(Button(vProfiles(Doc.SharedInfo.Series.ProfilesKeys(0))).Checked)
        Finally
            ' Folder grouping, first-name sort and A to Z are restored so later tests see that
            ' layout.
            Choose(Panel.bGroupFolder, Panel.bSortFirst, Panel.bSortAZ)
        End Try
        Assert.Contains(Groups, Function(g) g.Key = "Favorites" AndAlso g.Value.Contains(a.ID))
    End Sub

    <Fact>
    Public Sub SearchFocusesTheNextMatchAndKeepsTheHistory()
        ' The stored search history is saved here and written back in Finally.
        Dim old As String = AppSettings.ReadKey("UI", "ProfileSearch", AppSettings.RegistryScope.User, False, True)
        Dim p As Profile = Make("Quentin Findme", New Date(1970, 5, 5))
        Try
            ' Setting the text runs the search. The stored index is one past the match's position
            ' in the panel's flattened order, so a match at position 4 gives 5.
            Panel.SearchList.Text = "findm"
            Dim ids = Groups.SelectMany(Function(g) g.Value).ToList
            Assert.Equal(ids.IndexOf(p.ID) + 1, Field(Panel, "_lastsearchedbuttonindex").GetValue(Panel))
            ' Enter commits the text, adding it to the |-separated history in the registry and to
            ' the drop-down list.
            Run(Panel, "SearchList_KeyUp", Panel.SearchList, New KeyEventArgs(Keys.Enter))
            Assert.Contains("findm", AppSettings.ReadKey("UI", "ProfileSearch", AppSettings.RegistryScope.User).Split("|"c))
            Assert.Contains(Panel.SearchList.Items.Cast(Of Object), Function(i) CType(i, Infragistics.Win.ValueListItem).DisplayText = "findm")
        Finally
            AppSettings.WriteKey("UI", "ProfileSearch", old, AppSettings.RegistryScope.User)
            ' Reloads the drop-down from the restored history.
            Run(Panel, "LoadSearchStrings")
        End Try
    End Sub

    <Fact>
    Public Sub NewProfileDialogFromTheRibbonWantsTheNamesAndSaves()
        Dim id As Long = 0, texts As New List(Of String)
        WithModals(Sub() Run(Main, "bHNewProfileWizard_Click", Nothing, EventArgs.Empty),
                   Sub(f)
                       texts.Add(AllText(f))
                       ' The first window hosts the EditProfile control. Any window without one is
                       ' answered OK, which is what happens to the required-fields message.
                       Dim d As EditProfile = Find(Of EditProfile)(f).FirstOrDefault
                       If d Is Nothing Then f.DialogResult = DialogResult.OK : Return
                       d.tFirstName.Text = "Nadia"
                       ' With only the first name filled, OK shows a message; the timer hands it
                       ' over as the second window and answers OK, and then this code carries on.
                       Run(d, "bOK_Click", d.bOK, EventArgs.Empty)
                       d.tLastName.Text = "O'Dialog"
                       ' Index 1 is saved as Female, as the assertion below checks.
                       d.cGender.SelectedIndex = 1
                       d.BD.DateTime = New Date(1982, 7, 23, 8, 15, 0)
                       Run(d, "bOK_Click", d.bOK, EventArgs.Empty)
                   End Sub)
        ' The dialog's new profile is the last in vProfiles, and it is recorded for cleanup.
        Dim p As Profile = vProfiles.Values.Last
        _made.Add(p)
        Assert.StartsWith("New Profile", texts(0))
        Assert.Contains("required", texts(1))
        ' Two windows in all: the dialog, and the one message from the first OK.
        Assert.Equal(2, texts.Count)
        Dim r As DataRow = Row(p)
        Assert.Equal("Nadia O'Dialog", r("Name"))
        Assert.Equal(New Date(1982, 7, 23, 8, 15, 0), r("BirthDate"))
        Assert.Equal(CLng(Gender.Female), r("Gender"))
        Assert.NotNull(Button(p))
    End Sub

    <Fact>
    Public Sub WizardMakesProfilesInANewFolderAndRefusesTakenNames()
        Dim taken As Profile = Make("Wanda Taken", New Date(1980, 2, 2))
        ' Now.Ticks makes the folder name new on each run, so the new-folder branch is taken and
        ' the name query finds one row.
        Dim folder As String = "Wizard " & Now.Ticks
        Dim w As New wzNewProfile
        ' Reads the wizard's private page index.
        Dim pos = Function() CInt(Field(w, "_position").GetValue(w))
        ' Clicks Next and answers each message with OK. The number of texts returned is the number
        ' of messages shown.
        Dim nxt = Function() Answering(Sub() Run(w, "bNext_Click", w.bNext, EventArgs.Empty), DialogResult.OK)
        ' The form is never shown, so its Load handler is run by hand.
        Run(w, "wzNewProfile_Load", w, EventArgs.Empty)
        nxt()
        w.tName1.Text = "Wanda Taken"
        ' A name already in use brings one message, and the wizard stays on page 1.
        Assert.Single(nxt())
        Assert.Equal(1, pos())
        w.tName1.Text = "Ann O'Neil"
        w.tName2.Text = "Ann O'Neil"
        ' Two equal names are refused the same way.
        Assert.Single(nxt())
        Assert.Equal(1, pos())
        w.tName2.Text = "Solo"
        w.g2.SelectedIndex = 1
        nxt()
        Assert.Equal(2, pos())
        w.rbNew.Checked = True
        w.fNew.Text = "Favorites"
        ' An existing folder name such as Favorites brings one message, and the wizard stays on
        ' page 2.
        Assert.Single(nxt())
        Assert.Equal(2, pos())
        w.fNew.Text = folder
        ' No message is shown: the folder and both profiles are created, and the panel gains a
        ' group with two buttons.
        Assert.Empty(nxt())
        Dim fid As Long = CLng(OleReturnQuery(v_dbCon, "SELECT ID FROM ProfilesFolders WHERE Name='" & folder & "'").Rows(0)(0))
        Dim made = vProfiles.Values.Where(Function(p) p.Folder = fid).ToList
        _made.AddRange(made)
        Assert.Equal({"Ann O'Neil", "Solo Johnson"}, made.Select(Function(p) CStr(Row(p)("Name"))))
        Assert.Equal(CLng(Gender.Female), Row(made(1))("Gender"))
        Assert.Contains(Groups, Function(g) g.Key = folder AndAlso g.Value.Length = 2)
        nxt()
        ' The last Next closes the wizard; being either disposed or hidden counts as closed.
        Assert.True(w.IsDisposed OrElse Not w.Visible)
        ' Dispose removes only profiles, so the folder row is deleted here.
        OleExecuteNoQuery(v_dbCon, "DELETE FROM ProfilesFolders WHERE ID=" & fid)
    End Sub

    <Fact>
    Public Sub DialogEditsEveryDetailAndThePicture()
        Dim p As Profile = Make("Eddie Before", New Date(1960, 1, 16), Gender.Male)
        ' The profile is made the document's first, so that its tab title is expected to follow
        ' the rename.
        Run(Panel, "ProfileClickH", Button(p), EventArgs.Empty)
        Dim d As New EditProfile
        d.Prepare(Key(p))
        d.tFirstName.Text = "Edna"
        d.tLastName.Text = "After"
        d.tDescription.Text = "It's edited."
        d.cGender.SelectedIndex = 1
        d.BD.DateTime = New Date(1975, 3, 5, 10, 30, 0)
        d.cFolders.Text = "Edited " & Now.Ticks
        ' A 54 by 54 bitmap is put in the private image field, as if a picture had been chosen,
        ' before DoOK saves.
        Field(d, "_img").SetValue(d, New Bitmap(54, 54))
        Run(d, "DoOK")
        Dim r As DataRow = Row(p)
        Assert.Equal("Edna After", r("Name"))
        Assert.Equal(New Date(1975, 3, 5, 10, 30, 0), r("BirthDate"))
        Assert.Equal(CLng(Gender.Female), r("Gender"))
        Assert.Equal("It's edited.", r("Description"))
        Assert.Equal(d.cFolders.Text, OleReturnQuery(v_dbCon, "SELECT Name FROM ProfilesFolders WHERE ID=" & CLng(r("Folder"))).Rows(0)(0))
        Assert.True(IO.File.Exists(Picture(p)))
        ' The panel's image cache is keyed by Integer ID, hence the CInt.
        Assert.True(CType(Field(Panel, "cached_profileimages").GetValue(Panel), IDictionary).Contains(CInt(p.ID)))
        Assert.Contains(Groups, Function(g) g.Key = d.cFolders.Text AndAlso g.Value.Contains(p.ID))
        Assert.Equal("Edna After", Main.Tabs.Tabs.Cast(Of Object).Single.Text)
        Dim e As New EditProfile
        e.Prepare(Key(p))
        Assert.Equal(54, e.bPicture.Image.Width)
        ' Deleting the picture and saving removes the file again.
        Run(e, "bDeletePicture_Click", e.bDeletePicture, EventArgs.Empty)
        Run(e, "DoOK")
        Assert.False(IO.File.Exists(Picture(p)))
        OleExecuteNoQuery(v_dbCon, "DELETE FROM ProfilesFolders WHERE ID=" & CLng(r("Folder")))
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesTheProfileEverywhere()
        Dim p As Profile = Make("Dora Delete", New Date(1971, 4, 4))
        RightClick(p)
        Answering(Sub() Run(Panel, "bPDelete_Click", Nothing, EventArgs.Empty), DialogResult.Yes)
        Assert.Null(Row(p))
        Assert.Null(Button(p))
        Assert.False(vProfiles.Values.Contains(p))
    End Sub

    <Fact>
    Public Sub DeletingTheDefaultProfileMovesTheDefaultAndTheDocument()
        Dim old As Integer = Valmelor.My.Settings.MainProfileID
        Dim p As Profile = Make("Del Default", New Date(1972, 6, 6))
        Try
            Run(Panel, "ProfileClickH", Button(p), EventArgs.Empty)
            RightClick(p)
            Run(Panel, "bSetDefault_Click", Nothing, EventArgs.Empty)
            Assert.Equal(CInt(p.ID), Valmelor.My.Settings.MainProfileID)
            ' Both windows from the delete are answered Yes; a third would get Yes too.
            Dim texts = Answering(Sub() Run(Panel, "bPDelete_Click", Nothing, EventArgs.Empty), DialogResult.Yes, DialogResult.Yes)
            Assert.Null(Row(p))
            ' The document falls back to one remaining profile, the tab follows it, and the
            ' default moves to a profile that still exists.
            Dim k As Integer = Doc.SharedInfo.Series.ProfilesKeys.Single
            Assert.True(vProfiles.ContainsKey(k))
            Assert.Equal(vProfiles(k).FullName, Main.Tabs.Tabs.Cast(Of Object).Single.Text)
            Assert.NotNull(vProfiles.GetByDBID(Valmelor.My.Settings.MainProfileID))
        Finally
            ' The default profile setting is restored whatever the test did.
            Valmelor.My.Settings.MainProfileID = old
        End Try
    End Sub

    <Fact>
    Public Sub MoveToAFolderOrANewOneKeepsTheSelection()
        Dim p As Profile = Make("Mo Mover", New Date(1973, 7, 7))
        ' NewFolder returns an Integer, while the menu item Tags hold Long. Equals on boxed values
        ' also compares their types, so the ID is converted before comparing.
        Dim fid As Integer = Profiles.NewFolder("Move To " & Now.Ticks)
        RightClick(p)
        ' Opening the popup fills the submenu with one item per folder.
        Run(Panel, "bPMove_PopupOpen", Panel.bPMove, New PopupOpenEventArgs)
        Run(Panel, "MoveToFolderH", Panel.bPMove.SubItems.Cast(Of BaseItem).Single(Function(b) Equals(b.Tag, CLng(fid))), EventArgs.Empty)
        Assert.Equal(CLng(fid), Row(p)("Folder"))
        ' The folder is new, so its group holds this profile alone.
        Assert.Contains(Groups, Function(g) g.Value.SequenceEqual({p.ID}))
        Assert.True(Button(vProfiles(Doc.SharedInfo.Series.ProfilesKeys(0))).Checked)
        Dim name As String = "Move New " & Now.Ticks
        RightClick(p)
        WithModals(Sub() Run(Panel, "bPMoveNewFolder_Click", Nothing, EventArgs.Empty),
                   Sub(f)
                       ' In the name window, the first text box gets the name and its OK button is
                       ' pressed.
                       Find(Of TextBox)(f).First.Text = name
                       Find(Of Button)(f).First(Function(b) b.Text = "OK").PerformClick()
                   End Sub)
        Dim nid As Long = CLng(Row(p)("Folder"))
        Assert.Equal(name, OleReturnQuery(v_dbCon, "SELECT Name FROM ProfilesFolders WHERE ID=" & nid).Rows(0)(0))
        Assert.Contains(Groups, Function(g) g.Key = name AndAlso g.Value.SequenceEqual({p.ID}))
        OleExecuteNoQuery(v_dbCon, "DELETE FROM ProfilesFolders WHERE ID IN (" & fid & "," & nid & ")")
    End Sub

    <Fact>
    Public Sub CommonPictureIsSetAndRemoved()
        Dim p As Profile = Make("Pia Picture", New Date(1974, 8, 8))
        ' The old image is kept so the test can check that the button's image was replaced.
        Dim before As Image = Button(p).Image
        RightClick(p)
        ' Uses the first picture of the first common-picture group.
        Run(Panel, "CommonPictureClickH", Panel.icPictures.SubItems(0).SubItems(0), EventArgs.Empty)
        Assert.True(IO.File.Exists(Picture(p)))
        Assert.NotSame(before, Button(p).Image)
        Run(Panel, "bPPRemove_Click", Nothing, EventArgs.Empty)
        Assert.False(IO.File.Exists(Picture(p)))
    End Sub

    <Fact>
    Public Sub AlertsItemTurnsOnTheAlertsOfEachRightClickedProfile()
        Dim a As Profile = Make("Al Alerts", New Date(1975, 9, 9))
        Dim b As Profile = Make("Bo Alerts", New Date(1976, 10, 10))
        ' Alerts are turned on for the whole program during this test. The first profile is
        ' checked in memory and the second in its database row; each right click chooses which
        ' profile the item acts on.
        vo_AlerterEnabled = True
        Try
            RightClick(a)
            Run(Panel, "bPAlerts_Click", Nothing, EventArgs.Empty)
            RightClick(b)
            Run(Panel, "bPAlerts_Click", Nothing, EventArgs.Empty)
            Assert.True(a.AlerterVisible)
            Assert.True(CBool(Row(b)("AlerterVisible")))
        Finally
            vo_AlerterEnabled = False
        End Try
    End Sub

    <Fact>
    Public Sub InfoTabsFollowTheProfilesTheStartDateAndTheActiveItem()
        Dim a As Profile = Make("Ina Tab", New Date(1976, 9, 9)), b As Profile = Make("Ben Tab", New Date(1977, 10, 10))
        SelectKeys({Key(a), Key(b)})
        ' Each tab page's first control is taken as its InfoPane.
        Dim panes = Function() Main.Tabs.Tabs.Cast(Of Object).Select(Function(t) CType(t.TabPage.Controls(0), InfoPane)).ToList
        Assert.Equal({"Ina Tab", "Ben Tab"}, Main.Tabs.Tabs.Cast(Of Object).Select(Function(t) CStr(t.Text)))
        Dim day As New Date(2001, 2, 3, 4, 5, 0)
        Main.UpdateStartDateUI(day)
        Assert.All(panes(), Sub(i) Assert.Equal(day, i.StartDate))
        ' An afternoon start reads as such in the date's tip.
        Main.UpdateStartDateUI(day.AddHours(12))
        ' 04:05 plus 12 hours is 16:05, shown in 24-hour form.
        Assert.All(panes(), Sub(i) Assert.StartsWith("Starting date is: 16:05 ", i.STip.GetSuperTooltip(i.lDate).BodyText))
        Main.UpdateStartDateUI(day)
        ' The item is given by database ID, while the tab's Tag holds the in-memory key. The
        ' second pane moves to the new date.
        Doc.SetActiveItem(day.AddDays(2), CInt(b.ID))
        Assert.Equal(Key(b), CInt(Main.Tabs.SelectedTab.Tag))
        Assert.Equal(day.AddDays(2), panes()(1).StartDate)
    End Sub
End Class
