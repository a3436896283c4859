Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Valmelor.Bio
Imports Valmelor.Documents

''' <summary>The Table and Text views, switching views from the View bar, the live previews and the paid views' prompt.</summary>
<Collection("Program")>
Public Class ViewsTests
    Private ReadOnly M As Valmelor.fMain = Valmelor.My.MyProject.Forms.fMain

    ''' <summary>A click on a View bar button: the button checks itself, then the main window handles the click.</summary>
    Private Sub Click(ByVal aButton As DevComponents.DotNetBar.ButtonItem)
        ' Checked is set first, as a real click does, so the handler sees which view was chosen; a
        ' refused paid view is expected to clear it again.
        aButton.Checked = True
        Run(M, "bv_Click", aButton, EventArgs.Empty)
    End Sub

    ''' <summary>Hands each modal window that opens to aAct until it says it is done.</summary>
    Private Shared Sub OnDialog(ByVal aAct As Func(Of Form, Boolean))
        ' The timer keeps ticking until aAct returns True, so a window aAct does not want is left
        ' for a later tick. It is started before the action, whose modal loop then pumps the
        ' ticks.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' The last modal form in OpenForms is taken, which is the most
                               ' recently opened one.
                               Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal)
                               If f IsNot Nothing AndAlso aAct(f) Then t.Dispose()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Runs aAction and returns the text of the message box it shows, answered No.</summary>
    Private Shared Function MessageOf(ByVal aAction As Action) As String
        Dim s As String = Nothing
        OnDialog(Function(f)
                     If Not TypeOf f Is Valmelor.MBContainerWindow Then Return False
                     s = f.Controls.OfType(Of Valmelor.MessageBoxEx).First.lText.Text
                     ' No is the answer. A paid view's prompt answered No leaves the current view
                     ' unchanged.
                     f.DialogResult = DialogResult.No
                     Return True
                 End Function)
        aAction()
        Return s
    End Function

    ''' <summary>The user picks Save as and types the file name in the save dialog.</summary>
    Private Sub SaveAs(ByVal aFile As String)
        OnDialog(Function(f)
                     ' The file-name field is matched by its exact type, ComboBox with DropDown
                     ' style. Until it exists, the dialog is not ready and False makes the timer
                     ' wait.
                     Dim name As ComboBox = f.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                     If name Is Nothing Then Return False
                     name.Text = aFile
                     f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                     Return True
                 End Function)
        ' The hook is set before the click, because the click blocks inside the save dialog.
        Run(M, "bSave_Click", M, EventArgs.Empty)
    End Sub

    ''' <summary>Print preview from the ribbon: returns the document the preview window shows. There is no printer, so
    ''' Mono's preview reports that in a box, again at each repaint, and leaves a status window: the preview is
    ''' emptied, then all are closed.</summary>
    Private Function PreviewedDocument() As PrintDocument
        Dim d As PrintDocument = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The printing status window is not modal, so it is matched by type
                               ' name and closed instead of given a result.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal OrElse x.GetType.Name = "PrintingDialog").ToList
                                   ' The document is taken and then removed from the preview, so
                                   ' further repaints stop reporting the missing printer.
                                   If TypeOf f Is PrintPreviewDialog Then d = DirectCast(f, PrintPreviewDialog).Document : DirectCast(f, PrintPreviewDialog).Document = Nothing
                                   If f.Modal Then f.DialogResult = DialogResult.Cancel Else f.Close()
                               Next
                           End Sub
        t.Start()
        Run(M, "bPrintPreview_Click", M, EventArgs.Empty)
        ' About half a second of message pumping after the click returns, so the timer can close
        ' windows still left over.
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        t.Dispose()
        Return d
    End Function

    ''' <summary>Print from the ribbon: returns the title of the print dialog, which is cancelled.</summary>
    Private Function PrintDialogTitle() As String
        Dim s As String = Nothing
        OnDialog(Function(f)
                     s = f.Text
                     f.DialogResult = DialogResult.Cancel
                     Return True
                 End Function)
        Run(M, "bPrint_Click", M, EventArgs.Empty)
        Return s
    End Function

    ''' <summary>Prints the first page onto a bitmap of a printer's 72 points an inch, as no printer is here, and counts its dark pixels.</summary>
    Private Shared Function InkOnFirstPage(ByVal aDoc As PrintDocument) As Integer
        ' At 72 pixels an inch, the page is about 5.9 by 7.6 inches, with 20-pixel margins inside
        ' the page bounds.
        Dim b As New Bitmap(425, 550)
        b.SetResolution(72, 72)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            Dim t As Type = GetType(PrintDocument)
            ' Begin-print runs before print-page, in the order PrintController would use, so the
            ' document sets up its state before drawing.
            t.GetMethod("OnBeginPrint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(aDoc, {New PrintEventArgs})
            t.GetMethod("OnPrintPage", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(aDoc, {New PrintPageEventArgs(g, New Rectangle(20, 20, 385, 510), New Rectangle(0, 0, 425, 550), New PageSettings)})
        End Using
        Dim n As Integer = 0
        For x As Integer = 0 To b.Width - 1
            For y As Integer = 0 To b.Height - 1
                ' A pixel with brightness below 0.5 counts as ink; the tests require more than
                ' 1000 of them.
                If b.GetPixel(x, y).GetBrightness < 0.5 Then n += 1
            Next
        Next
        Return n
    End Function

    Private Shared Function TempFile(ByVal aExt As String) As String
        ' "N" formats the GUID as 32 hex digits, giving a new name for each call.
        Return Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & aExt)
    End Function

    <Fact>
    Public Sub TableShowsTheValuesGroupedAndColouredSavesCopiesAndPrints()
        Click(M.bvTable)
        Dim d As DocumentGrid = DirectCast(M.ActiveDocument, DocumentGrid)
        Dim data As DataTable = d.SharedInfo.Data.CyclesData
        Dim shown As DataTable = DirectCast(d.Grid.DataSource, DataTable)
        ' The grid shows one row per data row for each profile. With 31 data rows and two
        ' profiles, that is 62 rows.
        Assert.Equal(data.Rows.Count * d.SharedInfo.Series.ProfilesCount, shown.Rows.Count)
        ' Cells show values rounded to the decimal-places setting.
        Assert.Equal(Math.Round(CDbl(data.Rows(2)(1)), Valmelor.Settings.Default.ViewsValueDecimalPlaces), shown.Rows(2)(1))
        Assert.Equal("Profile", d.Grid.RootTable.Groups(0).Column.Key)

        Dim f As String = TempFile(".xml")
        SaveAs(f)
        ' The saved XML has one element per data row.
        Assert.Equal(data.Rows.Count, XDocument.Load(f).Root.Elements.Count)
        Assert.True(M.bCopy.Enabled)
        Assert.Contains("manually select", MessageOf(Sub() Run(M, "bCopy_Click", M, EventArgs.Empty)))

        ' The user opens the profile's group: the printed page shows its rows, tinted with their cycles' colours.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(d.Grid, {New KeyEventArgs(Keys.Enter)})
        ' The preview shows the grid's own PrintDocument.
        Assert.Same(d.PrintDocument, PreviewedDocument())
        Assert.True(InkOnFirstPage(d.PrintDocument) > 1000)
        ' A cell's background is its cycle's colour at alpha 25.
        Assert.Equal(Color.FromArgb(25, d.SharedInfo.Series(0).Cycle.Color), d.Grid.GetRow(1).Cells(1).FormatStyle.BackColor)
        Assert.Equal("Print", PrintDialogTitle())
        File.Delete(f)
    End Sub

    ''' <summary>Mono's printer graphics takes text in points: on a bitmap of 72 pixels an inch, the Table's header row, an inch
    ''' down, has its captions.</summary>
    <Fact>
    Public Sub TheTablePrintsTheCaptionsOfItsHeaderRow()
        Click(M.bvTable)
        ' 612 by 792 pixels at 72 dpi is an 8.5 by 11 inch page. The page bounds of 850 by 1100
        ' and the margins of 100 are in hundredths of an inch.
        Dim b As New Bitmap(612, 792)
        b.SetResolution(72, 72)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            Dim d As PrintDocument = DirectCast(M.ActiveDocument, DocumentGrid).PrintDocument
            Run(d, "OnBeginPrint", New PrintEventArgs)
            Run(d, "OnPrintPage", New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), New PageSettings))
        End Using
        ' The strip runs from x 72 to 539 and from y 72 to 84: 6.5 inches wide, an inch in from
        ' the margin and an inch down, where at least 51 dark pixels are required.
        Assert.True(Enumerable.Range(72, 468).Sum(Function(x) Enumerable.Range(72, 13).Count(Function(y) b.GetPixel(x, y).GetBrightness < 0.5)) > 50)
    End Sub

    <Fact>
    Public Sub TextShowsTheReportThroughItsStylesheetSavesCopiesAndPrints()
        Click(M.bvText)
        Dim d As DocumentText = DirectCast(M.ActiveDocument, DocumentText)
        Dim report As XDocument = XDocument.Load(Path.Combine(Application.StartupPath, "Templates", "report.xml"))
        ' The text view writes report.xml with one DateUnit per time interval.
        Assert.Equal(d.SharedInfo.Data.TimeIntervalsData.Count, report.Root.Element("Data").Elements("DateUnit").Count)
        Dim p As Profile = d.SharedInfo.Series(0).Profile
        Assert.Equal(WebBrowserReadyState.Complete, d.Browser.ReadyState)
        Assert.StartsWith(p.FirstName & " " & p.LastName, d.Browser.Text)
        Assert.Contains(d.SharedInfo.Series(0).Cycle.Name & " ", d.Browser.Text)

        Dim htm As String = TempFile(".htm"), xml As String = TempFile(".xml")
        SaveAs(htm)
        ' The .htm save holds the browser's text exactly, and the .xml save holds the report's
        ' Data element.
        Assert.Equal(d.Browser.DocumentText, File.ReadAllText(htm))
        SaveAs(xml)
        Assert.Equal(report.Root.Element("Data").ToString, XDocument.Load(xml).Root.Element("Data").ToString)
        Run(M, "bCopy_Click", M, EventArgs.Empty)
        Assert.Equal(d.Browser.DocumentText, Clipboard.GetText)

        Assert.True(InkOnFirstPage(PreviewedDocument()) > 1000)
        Assert.Equal("Print", PrintDialogTitle())
        File.Delete(htm) : File.Delete(xml)
    End Sub

    <Fact>
    Public Sub TextReportsBothShownProfiles()
        ' Starting from the Table view means that switching to Text builds a new text document
        ' from the two-profile selection.
        Click(M.bvTable)
        Dim keys() As Integer = M.ActiveDocument.SharedInfo.Series.ProfilesKeys
        Dim p As New Profile(New Date(1990, 3, 1), Gender.Female, "Sam Lee", "", 0, 1, False)
        Valmelor.Main.vProfiles.AddDB(p)
        Try
            ' After AddDB, the new profile has the last key.
            Run(M, "SelectedProfilesChangedHandler", New Integer() {keys(0), Valmelor.Main.vProfiles.LastKey})
            Click(M.bvText)
            Dim d As DocumentText = DirectCast(M.ActiveDocument, DocumentText)
            For j As Integer = 0 To d.SharedInfo.Series.Count - 1
                Assert.Contains(d.SharedInfo.Series(j).Profile.FullName, d.PrintDocument.DocumentName)
                ' Series j's values are in column j + 1 of the first data row, rounded to the
                ' settings' decimal places and followed by "%".
                Assert.Contains(d.SharedInfo.Series(j).Cycle.Name & " " & Math.Round(CDbl(d.SharedInfo.Data.CyclesData.Rows(0)(j + 1)), Valmelor.Settings.Default.ViewsValueDecimalPlaces) & "%", d.Browser.Text)
            Next
        Finally
            ' The original selection is restored before the profile is removed.
            Run(M, "SelectedProfilesChangedHandler", keys)
            Valmelor.Main.vProfiles.RemoveByDBID(p.ID)
        End Try
    End Sub

    <Fact>
    Public Sub TextShowsAndSavesAnAccentedProfileNameAsTyped()
        Click(M.bvTable)
        Dim keys() As Integer = M.ActiveDocument.SharedInfo.Series.ProfilesKeys
        Dim p As New Profile(New Date(1985, 6, 9), Gender.Female, "Zoë Núñez", "", 0, 1, False)
        Valmelor.Main.vProfiles.AddDB(p)
        Dim htm As String = TempFile(".htm")
        Try
            Run(M, "SelectedProfilesChangedHandler", New Integer() {Valmelor.Main.vProfiles.LastKey})
            Click(M.bvText)
            Dim d As DocumentText = DirectCast(M.ActiveDocument, DocumentText)
            Assert.StartsWith("Zoë Núñez", d.Browser.Text)
            SaveAs(htm)
            Assert.Contains("Zoë Núñez", File.ReadAllText(htm))
        Finally
            Run(M, "SelectedProfilesChangedHandler", keys)
            Valmelor.Main.vProfiles.RemoveByDBID(p.ID)
            File.Delete(htm)
        End Try
    End Sub

    <Fact>
    Public Sub TextListsATickedActivityByNameOnTheDaysItsRangesHold()
        Click(M.bvText)
        Dim d As DocumentText = DirectCast(M.ActiveDocument, DocumentText)
        ' Opens the Activities panel. The second child of the first root node is taken, and its
        ' Tag holds the activity's database ID.
        Run(M, "btsActivities_Click", Nothing, EventArgs.Empty)
        Dim node As TreeNode = M.cActivitySelector.Tree.Nodes(0).Nodes(1)
        Dim a As Activity = Valmelor.Main.vActivities.GetByDBID(CInt(node.Tag))
        Dim p As Profile = d.SharedInfo.Series(0).Profile
        node.Checked = True
        Try
            ' For each DateUnit, whether it lists the activity by name.
            Dim listed = XDocument.Load(Path.Combine(Application.StartupPath, "Templates", "report.xml")).Root.Element("Data").Elements("DateUnit").Select(Function(u) u.Elements("Activity").Any(Function(x) x.Value = a.Name)).ToList
            ' For each interval, whether every one of the activity's cycle ranges holds, bounds
            ' included, the value of that cycle for the profile at the interval's start.
            Dim holds = d.SharedInfo.Data.TimeIntervalsData.Select(Function(t) a.CycleRanges.All(Function(r) r.Range.LowerBound <= Core.GetCycleValueAtDate(t.StartDate, r.Cycle, p) AndAlso Core.GetCycleValueAtDate(t.StartDate, r.Cycle, p) <= r.Range.UpperBound)).ToList
            ' At least one day must hold, so that the comparison with the listed days has a day to
            ' show.
            Assert.Contains(True, holds)
            Assert.Equal(holds, listed)
        Finally
            ' Rebuilding the tree clears the tick, and an empty array empties the activity
            ' selection.
            M.cActivitySelector.BuildTree()
            Run(M, "SelectedActivitiesChangedHandler", New Integer() {})
        End Try
    End Sub

    <Fact>
    Public Sub SwitchingViewsKeepsTheDocumentAndUpdatesTheRibbonAndHistory()
        Click(M.bvGraph)
        Dim si As SharedInfo = M.ActiveDocument.SharedInfo
        Dim range As DateRange = si.DateRange
        ' Each of the three clicks below adds one history entry, giving n + 3, while the
        ' SharedInfo and its DateRange stay the same objects.
        Dim n As Integer = si.Navigation.History.Count
        Click(M.bvTable)
        Assert.IsType(Of DocumentGrid)(M.ActiveDocument)
        Assert.Equal("Table Tools", M.tigview.GroupTitle)
        Assert.StartsWith("Table View", M.Ribbon.TitleText)
        Assert.True(M.tbViewTasks.Checked AndAlso M.bValueOnly.Enabled)
        Click(M.bvText)
        Assert.IsType(Of DocumentText)(M.ActiveDocument)
        ' The rbVP group is disabled in the Text view.
        Assert.False(M.rbVP.Enabled)
        Click(M.bvGraph)
        Assert.IsType(Of DocumentGraph)(M.ActiveDocument)
        Assert.Same(si, M.ActiveDocument.SharedInfo)
        Assert.Same(range, si.DateRange)
        Assert.Equal(n + 3, si.Navigation.History.Count)
        Assert.Equal(NavigationAction.ChangeView, si.Navigation.History.Last.NavigationAction)
        Assert.Equal(DocType.Graph, si.Navigation.History.Last.DocumentType)
    End Sub

    <Fact>
    Public Sub ViewChangesStayOutOfTheHistoryWhenTheSettingsSaySo()
        Click(M.bvGraph)
        Dim h As List(Of NavigationItem) = M.ActiveDocument.SharedInfo.Navigation.History
        Dim n As Integer = h.Count
        ' The assertion below shows that this switch adds no entry either.
        Run(M, "ChangeActiveDocumentView", DocType.Grid, False, False)
        Valmelor.Settings.Default.NavigationHistoryIncludeView = False
        Try
            Click(M.bvGraph)
        Finally
            ' Restored in Finally, so later tests record view changes again.
            Valmelor.Settings.Default.NavigationHistoryIncludeView = True
        End Try
        Assert.Equal(n, h.Count)
    End Sub

    <Theory>
    <InlineData("bvChart", "Chart")>
    <InlineData("bvCalendar", "Calendar")>
    <InlineData("bvTimeline", "Timeline")>
    <InlineData("bvReport", "Report")>
    <InlineData("bvTOs", "ThreatsOpportunities")>
    <InlineData("bvJournal", "Journal")>
    Public Sub APaidViewShowsTheBuyPromptAndKeepsTheCurrentView(ByVal aButton As String, ByVal aName As String)
        Click(M.bvTable)
        Dim doc As Document = M.ActiveDocument
        ' The view buttons are read by reflection as non-public instance properties.
        Dim b As DevComponents.DotNetBar.ButtonItem = DirectCast(GetType(Valmelor.fMain).GetProperty(aButton, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(M), DevComponents.DotNetBar.ButtonItem)
        ' The prompt is answered No, and Click's own Checked = True is expected to be undone.
        Assert.StartsWith(aName & " View is not available in Free Edition!", MessageOf(Sub() Click(b)))
        Assert.True(M.bvTable.Checked)
        Assert.False(b.Checked)
        Assert.Same(doc, M.ActiveDocument)
    End Sub

    <Fact>
    Public Sub HoveringAViewButtonShowsItsLivePreview()
        ' The plain tooltip image is kept, and after the preview is turned off and the button
        ' entered again, this same image is expected back.
        Dim plain As Image = M.STip.GetSuperTooltip(M.bvTable).BodyImage
        Try
            Valmelor.Settings.Default.UILivePreviewEnabled = True
            Run(M, "bv_MouseEnter", M.bvTable, EventArgs.Empty)
            Dim shown As Bitmap = DirectCast(M.STip.GetSuperTooltip(M.bvTable).BodyImage, Bitmap)
            Assert.Equal(Valmelor.Settings.Default.UILivePreviewSize, shown.Width)
            ' The table's header, group row and cells give the picture many colours, where a bare control gives one.
            Dim colours As New HashSet(Of Integer)
            For x As Integer = 0 To shown.Width - 1
                For y As Integer = 0 To shown.Height - 1
                    colours.Add(shown.GetPixel(x, y).ToArgb)
                Next
            Next
            ' More than 20 distinct colours are required; on failure, the count is shown.
            Assert.True(colours.Count > 20, colours.Count.ToString)
        Finally
            Valmelor.Settings.Default.UILivePreviewEnabled = False
            Run(M, "bv_MouseEnter", M.bvTable, EventArgs.Empty)
            ' The setting is turned back on after the plain image has been restored.
            Valmelor.Settings.Default.UILivePreviewEnabled = True
        End Try
        Assert.Same(plain, M.STip.GetSuperTooltip(M.bvTable).BodyImage)
    End Sub

    <Fact>
    Public Sub ClosingTheLastDocumentIsRefused()
        ' Closing the active document's tab is asked for. As the only document, it is refused with
        ' a message and the event is cancelled.
        Dim e As New DevComponents.DotNetBar.DockTabClosingEventArgs(M.ActiveDocumentInfo.DockContainerItem)
        Assert.Contains("Cannot close the only document", MessageOf(Sub() Run(M, "DockMan_DockTabClosing", M.DockMan, e)))
        Assert.True(e.Cancel)
    End Sub

    <Fact>
    Public Sub AWorkspaceFileOfAnotherKindIsRefusedUnread()
        Dim f As String = TempFile(".bws")
        Using s As Stream = File.Create(f)
            ' A serialized ArrayList is written where a workspace is expected.
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, New ArrayList From {1})
        End Using
        Dim dm As DevComponents.DotNetBar.DotNetBarManager = M.DockMan
        ' Invoke wraps the handler's exception in TargetInvocationException; the dock manager
        ' being unchanged shows nothing was replaced.
        Dim ex As TargetInvocationException = Assert.Throws(Of TargetInvocationException)(Sub() Run(M, "DoOpenWorkspace", f))
        Assert.IsType(Of Runtime.Serialization.SerializationException)(ex.InnerException)
        Assert.Same(dm, M.DockMan)
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub TheTableSavesAgainAndTextTellsThatTxtIsNotYetSaved()
        Click(M.bvTable)
        Dim f1 As String = TempFile(".xml"), f As String = TempFile(".xml")
        SaveAs(f1)
        ' Saving twice in a row writes both files.
        SaveAs(f)
        Assert.True(File.Exists(f1) AndAlso File.Exists(f))
        Click(M.bvText)
        Dim txt As String = TempFile(".txt")
        ' Saving the Text view as .txt shows a message and writes no file.
        Assert.Contains("future versions", MessageOf(Sub() SaveAs(txt)))
        Assert.False(File.Exists(txt))
        File.Delete(f1) : File.Delete(f)
    End Sub
End Class
