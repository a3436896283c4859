Imports Xunit
Imports Valmelor
Imports Valmelor.Bio
Imports Valmelor.Functions.DB

''' <summary>The task pane's Activities (F4) and Cycles (F3) panels, through their own handlers.</summary>
<Collection("Program")>
Public Class PanelsTests
    Private Shared Function Query(ByVal aSql As String) As Object
        ' Returns the first column of the first row and throws if there is no row. Counts come
        ' back as Long, which is why the tests compare them with 0L and 1L.
        Return OleReturnQuery(v_dbCon, aSql).Rows(0)(0)
    End Function

    Private Shared Function AllText(ByVal c As Control) As String
        ' Builds the form's text recursively from the control and its children, depth first, so a
        ' prompt's message can be searched in one string.
        Dim s As String = c.Text
        For Each cc As Control In c.Controls
            s &= " " & AllText(cc)
        Next
        Return s
    End Function

    ''' <summary>Runs aAction while a timer answers each modal window it opens with the next result; returns their texts.</summary>
    Private Shared Function Answering(ByVal aAction As Action, ByVal aOnEach As Action(Of Form), ByVal ParamArray aResults() As DialogResult) As List(Of String)
        ' Each entry holds one answered modal window's text, in the order the windows were found.
        Dim seen As New List(Of String)
        ' The timer ticks on the UI thread while aAction's modal loop runs. Each tick answers at
        ' most one visible modal form.
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   ' Once every result has been used, no more windows are
                                   ' answered. The count is the index of the next result.
                                   If f.Modal AndAlso f.Visible AndAlso seen.Count < aResults.Length Then
                                       seen.Add(AllText(f))
                                       ' aOnEach can set up the form, for example a colour choice,
                                       ' before the result closes it.
                                       If aOnEach IsNot Nothing Then aOnEach(f)
                                       ' After the Add, seen.Count - 1 is this window's position,
                                       ' so the nth dialog gets the nth result.
                                       f.DialogResult = aResults(seen.Count - 1)
                                       ' Leaving the loop after one answer avoids going on through
                                       ' OpenForms while the answered form is closing.
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        aAction()
        ' Disposing stops the timer once aAction has returned.
        t.Dispose()
        Return seen
    End Function

    Private Shared ReadOnly Property Doc As Documents.Document
        Get
            ' The main form's active document. Its SharedInfo holds the activity keys and cycle
            ' keys that the panels write to.
            Return Valmelor.My.MyProject.Forms.fMain.ActiveDocument
        End Get
    End Property

    Private Shared Function Activities() As ActivitySelector
        ' Clicking the panel button shows the Activities panel, and the selector is then read from
        ' the main form.
        Run(Valmelor.My.MyProject.Forms.fMain, "btsActivities_Click", Nothing, EventArgs.Empty)
        Return Valmelor.My.MyProject.Forms.fMain.cActivitySelector
    End Function

    Private Shared Function Cycles() As CycleSelector
        Run(Valmelor.My.MyProject.Forms.fMain, "btsCycles_Click", Nothing, EventArgs.Empty)
        Return Valmelor.My.MyProject.Forms.fMain.cCycleSelector
    End Function

    ''' <summary>A folder of its own with activities named aName 1..aCount, and the tree rebuilt; returns the folder's node.</summary>
    Private Shared Function NewFolder(ByVal s As ActivitySelector, ByVal aName As String, ByVal aCount As Integer) As TreeNode
        ' Every activity gets one range, 0 to 50, on the first cycle. An aCount of 0 gives an
        ' empty folder.
        Dim id As Integer = Bio.Activities.NewFolder(aName)
        For i As Integer = 1 To aCount
            vActivities.AddDB(New Activity(aName & " " & i, "d", New List(Of CycleRange) From {New CycleRange(New Range(0, 50), vCycles(0), 0)}, True, 0, id, False))
        Next
        ' The tree is rebuilt so the new folder has a node. Top-level nodes carry folder IDs in
        ' Tag, and their children carry activity IDs.
        s.BuildTree()
        Return s.Tree.Nodes.Cast(Of TreeNode).First(Function(n) CInt(n.Tag) = id)
    End Function

    Private Shared Sub DropFolder(ByVal s As ActivitySelector, ByVal aID As Integer)
        ' The folder's activities are removed first, so the key filter below drops their keys from
        ' the document.
        vActivities.RemoveByFolderDB(aID)
        OleExecuteNoQuery(v_dbCon, "DELETE FROM ActivitiesFolders WHERE ID=" & aID)
        ' The selection is cleared before the rebuild, so no removed node stays selected.
        s.Tree.SelectedNode = Nothing
        s.BuildTree()
        ' The document keeps only keys that still exist in the collection, and the tree's check
        ' marks are then set to match it.
        Doc.SharedInfo.ActivitiesKeys = Doc.SharedInfo.ActivitiesKeys.Where(AddressOf vActivities.ContainsKey).ToArray
        s.CheckActivities(Doc.SharedInfo.ActivitiesKeys)
    End Sub

    ''' <summary>Types aText into the tree's in-place editor of aNode and ends the edit.</summary>
    Private Shared Sub EditLabel(ByVal s As ActivitySelector, ByVal aNode As TreeNode, ByVal aText As String)
        ' While a label is being edited, the in-place editor is a TextBox child of the tree.
        ' EndEdit(False) commits the typed text instead of cancelling it.
        aNode.BeginEdit()
        s.Tree.Controls.OfType(Of TextBox).First.Text = aText
        aNode.EndEdit(False)
    End Sub

    <Fact>
    Public Sub CheckingActivitiesAndFoldersSetsTheDocumentsActivities()
        Dim s As ActivitySelector = Activities()
        Dim f As TreeNode = NewFolder(s, "Chk", 2)
        f.Nodes(0).Checked = True
        ' The document stores collection keys, not database IDs, so each node's ID is changed to a
        ' key with GetKeyByDBID.
        Assert.Contains(vActivities.GetKeyByDBID(CInt(f.Nodes(0).Tag)), Doc.SharedInfo.ActivitiesKeys)
        Assert.DoesNotContain(vActivities.GetKeyByDBID(CInt(f.Nodes(1).Tag)), Doc.SharedInfo.ActivitiesKeys)
        ' Checking a folder checks all its activities and adds their keys; unchecking it removes
        ' the keys again.
        f.Checked = True
        Assert.True(f.Nodes(1).Checked)
        Assert.Contains(vActivities.GetKeyByDBID(CInt(f.Nodes(1).Tag)), Doc.SharedInfo.ActivitiesKeys)
        f.Checked = False
        Assert.False(f.Nodes(1).Checked)
        Assert.DoesNotContain(vActivities.GetKeyByDBID(CInt(f.Nodes(1).Tag)), Doc.SharedInfo.ActivitiesKeys)
        DropFolder(s, CInt(f.Tag))
    End Sub

    <Fact>
    Public Sub CheckingAFolderOfMoreThanFiveAsksFirst()
        Dim s As ActivitySelector = Activities()
        Dim f As TreeNode = NewFolder(s, "Big", 6)
        ' Six activities is more than five, so one confirmation appears. No leaves the folder and
        ' all its activities unchecked.
        Dim seen As List(Of String) = Answering(Sub() f.Checked = True, Nothing, DialogResult.No)
        Assert.Single(seen)
        Assert.False(f.Checked)
        Assert.False(f.Nodes(5).Checked)
        ' Yes checks all six activities.
        Answering(Sub() f.Checked = True, Nothing, DialogResult.Yes)
        Assert.True(f.Nodes.Cast(Of TreeNode).All(Function(n) n.Checked))
        ' Unchecking asks nothing and unchecks them all.
        Assert.Empty(Answering(Sub() f.Checked = False, Nothing, DialogResult.Yes))
        Assert.False(f.Nodes.Cast(Of TreeNode).Any(Function(n) n.Checked))
        DropFolder(s, CInt(f.Tag))
    End Sub

    <Fact>
    Public Sub SearchSelectsEachMatchInTurnAndKeepsTheString()
        Dim s As ActivitySelector = Activities()
        ' The stored search string is kept and written back at the end.
        Dim saved As String = AppSettings.ReadKey("UI", "ActivitySearch", AppSettings.RegistryScope.User)
        Dim f As TreeNode = NewFolder(s, "Qzx", 2)
        Assert.True(s.SearchList.Visible)
        ' The folder is "Qzx", so "qzx" matches it without regard to case. Each Enter selects the
        ' next matching activity.
        s.SearchList.Text = "qzx"
        Run(s, "SearchList_KeyUp", s.SearchList, New KeyEventArgs(Keys.Enter))
        Assert.Same(f.Nodes(0), s.Tree.SelectedNode)
        Run(s, "SearchList_KeyUp", s.SearchList, New KeyEventArgs(Keys.Enter))
        Assert.Same(f.Nodes(1), s.Tree.SelectedNode)
        ' The search string is stored under UI/ActivitySearch, and the stored value must end with
        ' the text just searched.
        Assert.EndsWith("qzx", AppSettings.ReadKey("UI", "ActivitySearch", AppSettings.RegistryScope.User))
        AppSettings.WriteKey("UI", "ActivitySearch", saved, AppSettings.RegistryScope.User)
        DropFolder(s, CInt(f.Tag))
    End Sub

    <Fact>
    Public Sub NewFolderIsNamedInPlaceAndStored()
        Dim s As ActivitySelector = Activities()
        Assert.True(s.bNewFolder.Visible)
        ' The new folder is added as the last top-level node and starts in edit mode, so its
        ' editor can be typed into directly.
        Run(s, "bNewFolder_Click", Nothing, EventArgs.Empty)
        Dim n As TreeNode = s.Tree.Nodes(s.Tree.Nodes.Count - 1)
        s.Tree.Controls.OfType(Of TextBox).First.Text = "Hob'bies"
        n.EndEdit(False)
        ' The apostrophe must reach the database unchanged. The node shows the name followed by
        ' its activity count in parentheses.
        Assert.Equal("Hob'bies", Query("SELECT Name FROM ActivitiesFolders WHERE ID=" & CInt(n.Tag)))
        Assert.Equal("Hob'bies (0)", n.Text)
        DropFolder(s, CInt(n.Tag))
    End Sub

    <Fact>
    Public Sub FoldersAndActivitiesAreRenamedInPlace()
        Dim s As ActivitySelector = Activities()
        Dim f As TreeNode = NewFolder(s, "Ren", 2)
        EditLabel(s, f, "Renamed")
        Assert.Equal("Renamed", Query("SELECT Name FROM ActivitiesFolders WHERE ID=" & CInt(f.Tag)))
        Assert.Equal("Renamed (2)", f.Text)
        ' A second rename must still give one count suffix, not a suffix added to the old one.
        EditLabel(s, f, "Again")
        Assert.Equal("Again (2)", f.Text)
        Dim a As TreeNode = f.Nodes(0)
        EditLabel(s, a, "Reading")
        ' An activity's rename is written both to its database row and to the in-memory
        ' collection.
        Assert.Equal("Reading", Query("SELECT Name FROM Activities WHERE ID=" & CInt(a.Tag)))
        Assert.Equal("Reading", vActivities.GetByDBID(CInt(a.Tag)).Name)
        ' The first folder is built in and keeps its name.
        s.Tree.Nodes(0).BeginEdit()
        Assert.False(s.Tree.Nodes(0).IsEditing)
        DropFolder(s, CInt(f.Tag))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheActivityOrTheFolderOnceConfirmed()
        Dim s As ActivitySelector = Activities()
        Dim f As TreeNode = NewFolder(s, "Del", 3)
        Dim ids() As Integer = f.Nodes.Cast(Of TreeNode).Select(Function(n) CInt(n.Tag)).ToArray
        ' k is the collection key of the activity deleted first; kept holds the document's keys so
        ' they can be restored at the end.
        Dim k As Integer = vActivities.GetKeyByDBID(ids(0))
        Dim kept() As Integer = Doc.SharedInfo.ActivitiesKeys
        ' The document holds only the activity deleted first; deleting the next must still work.
        s.CheckActivities(New Integer() {k})
        Doc.SharedInfo.ActivitiesKeys = New Integer() {k}
        s.Tree.SelectedNode = f.Nodes(0)
        ' After Yes, the key leaves the document, its row is deleted, the next activity's row
        ' stays, and the folder count drops to 2.
        Answering(Sub() Run(s, "bDelete_Click", Nothing, EventArgs.Empty), Nothing, DialogResult.Yes)
        Assert.False(vActivities.ContainsKey(k))
        Assert.Empty(Doc.SharedInfo.ActivitiesKeys)
        Assert.Equal(0L, Query("SELECT count(*) FROM Activities WHERE ID=" & ids(0)))
        Assert.Equal(1L, Query("SELECT count(*) FROM Activities WHERE ID=" & ids(1)))
        Assert.Equal("Del (2)", f.Text)
        ' After the deletion, the second activity is the folder's first child.
        s.Tree.SelectedNode = f.Nodes(0)
        Answering(Sub() Run(s, "bDelete_Click", Nothing, EventArgs.Empty), Nothing, DialogResult.Yes)
        Assert.Equal(0L, Query("SELECT count(*) FROM Activities WHERE ID=" & ids(1)))
        s.Tree.SelectedNode = f
        ' Deleting a folder node names the folder in its prompt and removes the folder row and its
        ' remaining activity.
        Dim seen As List(Of String) = Answering(Sub() Run(s, "bDelete_Click", Nothing, EventArgs.Empty), Nothing, DialogResult.Yes)
        Assert.Contains("delete Del group", seen(0))
        Assert.Equal(0L, Query("SELECT count(*) FROM ActivitiesFolders WHERE ID=" & CInt(f.Tag)))
        Assert.Equal(0L, Query("SELECT count(*) FROM Activities WHERE ID=" & ids(2)))
        Assert.Null(vActivities.GetByDBID(ids(2)))
        Doc.SharedInfo.ActivitiesKeys = kept
        s.CheckActivities(kept)
    End Sub

    <Fact>
    Public Sub DeletingTheLastActivityIsRefused()
        Dim s As ActivitySelector = Activities()
        Dim all As Bio.Activities = vActivities
        ' The collection is replaced by one that holds only the default activity, so the delete
        ' sees it as the last activity.
        vActivities = New Bio.Activities
        vActivities.Add(all.DefaultActivity)
        s.BuildTree()
        s.Tree.SelectedNode = s.Tree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).First(Function(n) CInt(n.Tag) = all.DefaultActivity.ID)
        Dim seen As List(Of String) = Answering(Sub() Run(s, "bDelete_Click", Nothing, EventArgs.Empty), Nothing, DialogResult.OK)
        ' The full collection is put back before the assertions, so it is restored even if an
        ' assertion fails.
        vActivities = all
        Assert.Contains("Cannot delete the only activity!", seen(0))
        Assert.Single(seen)
        ' After the refusal, the default activity's row is still in the database.
        Assert.Equal(1L, Query("SELECT count(*) FROM Activities WHERE ID=" & all.DefaultActivity.ID))
        s.BuildTree()
    End Sub

    <Fact>
    Public Sub DraggingMovesAnActivityAndCtrlCopiesIt()
        Dim s As ActivitySelector = Activities()
        Dim aid As Integer = CInt(NewFolder(s, "From", 3).Tag)
        Dim b As TreeNode = NewFolder(s, "To", 0)
        ' The first folder's node is looked up again because the second NewFolder rebuilt the
        ' tree.
        Dim a As TreeNode = s.Tree.Nodes.Cast(Of TreeNode).First(Function(n) CInt(n.Tag) = aid)
        Dim moved As Integer = CInt(a.Nodes(0).Tag)
        ' Copies follow a deletion, so the collection's keys no longer match its count.
        vActivities.RemoveByDBID(CInt(a.Nodes(2).Tag))
        s.Tree.SelectedNode = b
        ' A key state of 0 with a Move effect is a plain move: the activity's Folder changes in
        ' the database and in memory, and it becomes the first child of b.
        Run(s, "Tree_DragDrop", s.Tree, New DragEventArgs(New DataObject(a.Nodes(0)), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move))
        Assert.Equal(CLng(b.Tag), Query("SELECT Folder FROM Activities WHERE ID=" & moved))
        Assert.Equal(CInt(b.Tag), vActivities.GetByDBID(moved).Folder)
        Assert.Equal(moved, CInt(b.Nodes(0).Tag))
        Dim copied As TreeNode = a.Nodes(0)
        s.Tree.SelectedNode = b
        ' Key state 8 is the Ctrl flag. With the Copy effect, a new activity is created at LastKey
        ' with the same name, the same ranges and b as its folder, while the original stays in a.
        Run(s, "Tree_DragDrop", s.Tree, New DragEventArgs(New DataObject(copied), 8, 0, 0, DragDropEffects.All, DragDropEffects.Copy))
        Dim c As Activity = vActivities.Item(vActivities.LastKey)
        Assert.Equal("From 2", c.Name)
        Assert.Equal(CInt(b.Tag), c.Folder)
        Assert.Equal(c.ID, CInt(b.Nodes(1).Tag))
        Assert.Equal(1L, Query("SELECT count(*) FROM ActivitiesRanges WHERE Activity=" & c.ID))
        Assert.Same(a, copied.Parent)
        ' Dragging on over empty space is refused, not a null reference, and keeps a node
        ' selected, as Mono's tree needs during a drag.
        Dim p As Point = s.Tree.PointToScreen(New Point(2, s.Tree.ClientSize.Height - 2))
        Dim over As New DragEventArgs(New DataObject(copied), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move)
        Run(s, "Tree_DragOver", s.Tree, over)
        Run(s, "Tree_DragOver", s.Tree, over)
        Assert.Equal(DragDropEffects.None, over.Effect)
        Assert.NotNull(s.Tree.SelectedNode)
        DropFolder(s, CInt(a.Tag))
        DropFolder(s, CInt(b.Tag))
    End Sub

    Private Shared Function Swatch(ByVal cs As CycleSelector, ByVal aItem As ListViewItem) As Integer
        ' Reads the colour of pixel (1, 12) in the item's small image as its swatch. ARGB integers
        ' are compared so the colours match exactly.
        Return CType(cs.list.SmallImageList.Images(aItem.ImageIndex), Bitmap).GetPixel(1, 12).ToArgb
    End Function

    Private Shared Function ItemOf(ByVal cs As CycleSelector, ByVal aKey As Integer) As ListViewItem
        ' List items carry the cycle's collection key in Tag; First throws if no item has it.
        Return cs.list.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = aKey)
    End Function

    <Fact>
    Public Sub CycleListShowsEveryCycleWithItsColour()
        Dim cs As CycleSelector = Cycles()
        ' There is one item per cycle, and each item's text and swatch match its cycle.
        Assert.Equal(vCycles.Count, cs.list.Items.Count)
        For Each i As ListViewItem In cs.list.Items
            Assert.Equal(vCycles(CInt(i.Tag)).Name, i.Text)
            Assert.Equal(vCycles(CInt(i.Tag)).Color.ToArgb, Swatch(cs, i))
        Next
        Assert.Equal("Primary Rhythms", ItemOf(cs, vCycles.ItemKey(1)).Group.Header)
        Assert.Equal("23.00:00", ItemOf(cs, vCycles.ItemKey(1)).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub PaletteAndMoreColorsSetTheColourThenAskToBuy()
        Dim cs As CycleSelector = Cycles()
        Dim k As Integer = vCycles.ItemKey(2)
        Dim old As Color = vCycles(k).Color
        Dim i As ListViewItem = ItemOf(cs, k)
        i.Selected = True
        ' The palette button is found by its position: the third sub-item of ItemContainer3, then
        ' the seventh item inside it.
        Dim b As DevComponents.DotNetBar.ButtonItem = CType(CType(cs.ItemContainer3.SubItems(2), DevComponents.DotNetBar.ItemContainer).SubItems(6), DevComponents.DotNetBar.ButtonItem)
        ' The blue is stored in the row with ID 2 and drawn in the swatch before the buy prompt is
        ' answered No, and the button shows as checked.
        Dim seen As List(Of String) = Answering(Sub() Run(cs, "ColorButtonClickHandler", b, EventArgs.Empty), Nothing, DialogResult.No)
        Assert.Contains("Consider buying this product!", seen(0))
        Assert.Equal(Color.Blue.ToArgb, CInt(Query("SELECT Color FROM Cycles WHERE ID=2")))
        Assert.Equal(Color.Blue.ToArgb, Swatch(cs, i))
        Assert.True(b.Checked)
        ' The first modal window is the colour dialog, whose colour is set before OK. The second
        ' is the buy prompt, which is the message host.
        seen = Answering(Sub() Run(cs, "bMoreColors_Click", Nothing, EventArgs.Empty), Sub(f) If Not TypeOf f Is MBContainerWindow Then cs.CD.Color = Color.FromArgb(12, 34, 56), DialogResult.OK, DialogResult.No)
        Assert.Equal(2, seen.Count)
        Assert.Equal(Color.FromArgb(12, 34, 56).ToArgb, vCycles(k).Color.ToArgb)
        Assert.Equal(Color.FromArgb(12, 34, 56).ToArgb, CInt(Query("SELECT Color FROM Cycles WHERE ID=2")))
        ' A colour that is not on the palette leaves the palette button unchecked.
        Assert.False(b.Checked)
        ' The old colour is put back, and the prompt that follows is answered.
        Answering(Sub() Run(cs, "SetColor", old), Nothing, DialogResult.No)
    End Sub

    <Fact>
    Public Sub CustomCycleIsRenamedInPlaceAndBuiltInOnesAreNot()
        Dim cs As CycleSelector = Cycles()
        vCycles.AddDB(New Cycle(TimeSpan.FromDays(30), "Lunar", CycleType.Custom, 0))
        Dim k As Integer = vCycles.LastKey
        Dim id As Integer = vCycles(k).ID
        ' Init rebuilds the list so that the new custom cycle has an item.
        cs.Init()
        Dim idx As Integer = ItemOf(cs, k).Index
        Dim seen As List(Of String) = Answering(Sub() Run(cs, "list_AfterLabelEdit", cs.list, New LabelEditEventArgs(idx, "Tidal")), Nothing, DialogResult.No)
        Assert.Contains("Consider buying this product!", seen(0))
        Assert.Equal("Tidal", Query("SELECT Name FROM Cycles WHERE ID=" & id))
        ' A cancelled edit keeps the name.
        Answering(Sub() Run(cs, "list_AfterLabelEdit", cs.list, New LabelEditEventArgs(idx)), Nothing, DialogResult.No)
        Assert.Equal("Tidal", vCycles(k).Name)
        Assert.Equal("Tidal", Query("SELECT Name FROM Cycles WHERE ID=" & id))
        Dim e As New LabelEditEventArgs(ItemOf(cs, 0).Index)
        ' Key 0 is a built-in cycle, so BeforeLabelEdit must cancel the edit.
        Run(cs, "list_BeforeLabelEdit", cs.list, e)
        Assert.True(e.CancelEdit)
        vCycles.RemoveDB(k)
        cs.Init()
        ' After removing the cycle, the list is rebuilt and its selection is reset from the
        ' document.
        cs.SelectedCycles = Doc.SharedInfo.Series.CyclesKeys
    End Sub

    <Fact>
    Public Sub DeletingACustomCycleKeepsTheOtherSwatches()
        Dim cs As CycleSelector = Cycles()
        vCycles.AddDB(New Cycle(TimeSpan.FromDays(30), "Lunar", CycleType.Custom, 0))
        Dim k As Integer = vCycles.LastKey
        vCycles.AddDB(New Cycle(TimeSpan.FromDays(40), "Solar", CycleType.Custom, 0))
        Dim k2 As Integer = vCycles.LastKey
        vCycles(k2).Color = Color.Green
        cs.Init()
        ItemOf(cs, k).Selected = True
        ' Yes confirms deleting Lunar. Solar's item is then at a new position.
        Answering(Sub() Run(cs, "bDelete_Click", Nothing, EventArgs.Empty), Nothing, DialogResult.Yes)
        Assert.False(vCycles.ContainsKey(k))
        Dim i As ListViewItem = ItemOf(cs, k2)
        ' Toggling alerts lays the swatches out by position again.
        cs.ToggleAlerterImages()
        ' Solar must keep its green swatch after the deletion and the new layout.
        Assert.Equal(Color.Green.ToArgb, Swatch(cs, i))
        ' The colour goes to the item's own swatch and to its starred copy.
        i.Selected = True
        Answering(Sub() Run(cs, "SetColor", Color.Red), Nothing, DialogResult.No)
        Assert.Equal(Color.Red.ToArgb, Swatch(cs, i))
        ' The image list holds a plain swatch at the item's index and a starred copy at its index
        ' plus the item count.
        Assert.Equal(Color.Red.ToArgb, CType(cs.list.SmallImageList.Images(i.Index + cs.list.Items.Count), Bitmap).GetPixel(1, 12).ToArgb)
        vCycles.RemoveDB(k2)
        cs.Init()
        cs.SelectedCycles = Doc.SharedInfo.Series.CyclesKeys
    End Sub

    <Fact>
    Public Sub AlertToggleIsStoredAndStarsTheCycle()
        Dim cs As CycleSelector = Cycles()
        ' Alerts are turned on globally for this test, and turned off again at the end.
        vo_AlerterEnabled = True
        Dim i As ListViewItem = ItemOf(cs, vCycles.ItemKey(3))
        i.Selected = True
        Run(cs, "bAlerterToggle_Click", Nothing, EventArgs.Empty)
        Assert.True(CBool(Query("SELECT AlerterVisible FROM Cycles WHERE ID=3")))
        ' An alerted cycle stores AlerterVisible in its row and shows the starred image; toggling
        ' it again brings back the plain image.
        Assert.Equal(i.Index + cs.list.Items.Count, i.ImageIndex)
        Run(cs, "bAlerterToggle_Click", Nothing, EventArgs.Empty)
        Assert.False(CBool(Query("SELECT AlerterVisible FROM Cycles WHERE ID=3")))
        Assert.Equal(i.Index, i.ImageIndex)
        vo_AlerterEnabled = False
        ' The images are laid out again with alerts off, so later tests see plain swatches.
        cs.ToggleAlerterImages()
    End Sub

    <Fact>
    Public Sub GroupButtonsAndCheckBoxesAskToBuyAndLeaveTheDocument()
        Dim cs As CycleSelector = Cycles()
        Dim keys() As Integer = Doc.SharedInfo.Series.CyclesKeys
        ' Two results are offered, but the group button opens only one prompt.
        Dim seen As List(Of String) = Answering(Sub() Run(cs, "bSecondary_Click", Nothing, EventArgs.Empty), Nothing, DialogResult.No, DialogResult.No)
        Assert.Single(seen)
        Assert.Contains("Consider buying this product!", seen(0))
        ' The check is changed between MouseEnter and MouseLeave, as a change made with the
        ' pointer over the list.
        Run(cs, "list_MouseEnter", cs.list, EventArgs.Empty)
        Dim i As ListViewItem = ItemOf(cs, vCycles.ItemKey(10))
        seen = Answering(Sub() i.Checked = Not i.Checked, Nothing, DialogResult.No)
        Run(cs, "list_MouseLeave", cs.list, EventArgs.Empty)
        Assert.Contains("Consider buying this product!", seen(0))
        ' After the prompt, the document's cycle keys are unchanged, and the list is then reset to
        ' them.
        Assert.Equal(keys, Doc.SharedInfo.Series.CyclesKeys)
        cs.SelectedCycles = keys
    End Sub
End Class
