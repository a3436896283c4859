Friend Class ActivitySelector
    Inherits UserControl
    Friend Event SelectedActivitiesChanged(ByVal SelectedActivitiesIndexes() As Integer)
    Private ds As DataSet
    'indicates whether created node is a folder
    Dim _CreatingFolder As Boolean = False
    'mouse position used for tooltip
    Private _p As Point
    'silent setting checked items
    Private _silent As Boolean = False
    ''' <summary>
    ''' Search history, stored in settings joined with "|"; a zero-length array when nothing is
    ''' saved.
    ''' </summary>
    Private _ss() As String
    'checking items in recursion
    Dim _checkingsubitems As Boolean = False
    ''' <summary>
    ''' Set while AfterCheck checks the default activity again, so the nested AfterCheck calls do
    ''' nothing.
    ''' </summary>
    Dim _checkingatleastoneischecked As Boolean = False
    ''' <summary>
    ''' Last searched text; searching the same text again continues from the current selection.
    ''' </summary>
    Dim _prevsearchstr As String = ""

#Region " Properties "
    Friend ReadOnly Property SelectedActivitiesKeys() As Integer()
        Get
            Dim ret() As Integer
            Dim ret_ctr As Integer = -1
            For i As Integer = 0 To Tree.Nodes.Count - 1
                For s As Integer = 0 To Tree.Nodes(i).Nodes.Count - 1
                    If Tree.Nodes(i).Nodes(s).Checked Then
                        ret_ctr += 1
                        ReDim Preserve ret(ret_ctr)
                        ' Tags hold database IDs; they are mapped to vActivities keys before being
                        ' returned.
                        ret(ret_ctr) = Main.vActivities.GetKeyByDBID(CType(Tree.Nodes(i).Nodes(s).Tag, Long))
                    End If
                Next
            Next
            ' Nothing checked still yields a one-element array holding 0, so callers always get at
            ' least one element.
            If ret Is Nothing Then
                ReDim Preserve ret(0)
                ret(0) = 0
            End If
            Return ret
        End Get
    End Property
    ''' <summary>
    ''' 0 means no activity: nothing is selected or a folder is selected.
    ''' </summary>
    Friend ReadOnly Property ActiveActivityKey() As Integer
        Get
            If Tree.SelectedNode IsNot Nothing Then
                If Tree.SelectedNode.Parent IsNot Nothing Then
                    Return Main.vActivities.GetKeyByDBID(CType(Tree.SelectedNode.Tag, Long))
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Falls back to the default activity when nothing or a folder is selected.
    ''' </summary>
    Friend ReadOnly Property ActiveActivity() As Bio.Activity
        Get
            If Tree.SelectedNode IsNot Nothing Then
                If Tree.SelectedNode.Parent IsNot Nothing Then
                    Return Main.vActivities.GetByDBID(CType(Tree.SelectedNode.Tag, Long))
                Else
                    Return Main.vActivities.DefaultActivity
                End If
            Else
                Return Main.vActivities.DefaultActivity
            End If
        End Get
    End Property
#End Region

#Region " Procedure "
    Friend Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Init()
    End Sub
    Friend Sub Init()
        Tree.Nodes.Clear()
        Tree.ImageList = ilActivities
        Tree.Size = New Drawing.Size(200, 300)
        Tree.BorderStyle = BorderStyle.None

        ' The activity icon with a star drawn at (9, 1) is added as a new image at index 2.
        ' ToggleAlerterImages uses that index, so it must exist before BuildTree runs.
        Dim img As Drawing.Image = ilActivities.Images(1)
        Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(img)
        g.DrawImage(My.Resources.CommonIcons.star, 9, 1)
        g.Flush()
        g.Dispose()
        ilActivities.Images.Add(img)

        LoadSearchStrings()
        SearchList.Width = 95

        BuildTree()
    End Sub
    Private Sub LoadSearchStrings()
        Dim sl As String = AppSettings.ReadKey("UI", "ActivitySearch", AppSettings.RegistryScope.User, False, True)
        ' With no saved history, ReDim _ss(-1) makes a zero-length array, so UBound is -1 and the
        ' loops over it run no times.
        If sl <> "" Then
            _ss = Split(sl, "|")
        Else
            ReDim _ss(-1)
        End If
        PopulateSearchList()
    End Sub
    Private Sub PopulateSearchList()
        Dim il As Infragistics.Win.ValueListItemsCollection = SearchList.Items
        il.Clear()
        For i As Integer = 0 To UBound(_ss)
            il.Add(_ss(i), _ss(i))
        Next
        il = Nothing
        If _ss IsNot Nothing AndAlso _ss.Length > 0 Then
            ' Shows the most recently added search string in the box.
            SearchList.Text = _ss(UBound(_ss))
        End If
    End Sub
    Private Sub SaveSearchString(ByVal aStr As String)
        ' Only strings not yet in the history are appended and saved, e.g. "a|b" plus "c" becomes
        ' "a|b|c"; repeats change nothing.
        If Array.IndexOf(_ss, aStr) = -1 Then
            'this is new string
            Dim i As Integer = UBound(_ss) + 1
            ReDim Preserve _ss(i)
            _ss(i) = aStr
            Dim il As Infragistics.Win.ValueListItemsCollection = SearchList.Items
            il.Add(aStr, aStr)
            il = Nothing
            SaveSearchStrings()
        End If
    End Sub
    Private Sub SaveSearchStrings()
        AppSettings.WriteKey("UI", "ActivitySearch", Functions.Arrays.ArrayToString(_ss, "|"), AppSettings.RegistryScope.User, True)
    End Sub
    Private Sub InitializeDataSet()
        ds = Nothing
        ds = New DataSet

        Dim ndsFolders, ndsActivities As OleDb.OleDbDataAdapter
        Dim dbConnection As New OleDb.OleDbConnection(Main.v_dbCon)
        dbConnection.Open()

        'activities adapter
        ndsActivities = New OleDb.OleDbDataAdapter("SELECT * FROM Activities", dbConnection)
        ' The mapping names the table; without it both adapters would fill and merge into one
        ' table named "Table".
        ndsActivities.TableMappings.Add("Table", "Activities")
        ' Activities is filled first, so it becomes Tables(0) and ActivitiesFolders becomes
        ' Tables(1). BuildTree reads folders by that position.
        ndsActivities.Fill(ds)

        'folders adapter
        ndsFolders = New OleDb.OleDbDataAdapter("SELECT * FROM ActivitiesFolders", dbConnection)
        ndsFolders.TableMappings.Add("Table", "ActivitiesFolders")
        ndsFolders.Fill(ds)

        ' Links each activity's Folder to its folder's ID; PopulateSubTree reads activities
        ' through this relation by name.
        ds.Relations.Add("NodeRelation", ds.Tables("ActivitiesFolders").Columns("ID"), ds.Tables("Activities").Columns("Folder"))
    End Sub
    Friend Sub CheckActivities(ByVal pis() As Integer)
        ' While _silent is set, AfterCheck still runs but does not raise
        ' SelectedActivitiesChanged.
        _silent = True                                       'setting silent

        ' Clearing can bring the checked count to zero, in which case AfterCheck checks the
        ' default activity again.
        For i As Integer = 0 To Tree.Nodes.Count - 1           'clear all checks
            For s As Integer = 0 To Tree.Nodes(i).Nodes.Count - 1
                Tree.Nodes(i).Nodes(s).Checked = False
            Next
        Next

        ' pis holds vActivities keys; each is matched to node tags through the activity's database
        ' ID.
        For i As Integer = 0 To UBound(pis)                  'check specified
            For n As Integer = 0 To Tree.Nodes.Count - 1        'folders
                For s As Integer = 0 To Tree.Nodes(n).Nodes.Count - 1   'sub-items
                    If CType(Tree.Nodes(n).Nodes(s).Tag, Integer) = Main.vActivities(pis(i)).ID Then
                        Tree.Nodes(n).Nodes(s).Checked = True  'if this activity is the one 
                        Tree.Nodes(n).Expand()                  'check it and expand its folder
                    End If
                Next
            Next
        Next

        ' Must be reset, or later user checks would stop raising SelectedActivitiesChanged.
        _silent = False                                      'do not comment!
    End Sub
    Friend Sub ToggleAlerterImages()
        Dim act As Bio.Activity
        For folderIndex As Integer = 0 To Tree.Nodes.Count - 1
            For activityIndex As Integer = 0 To Tree.Nodes(folderIndex).Nodes.Count - 1
                act = Main.vActivities.GetByDBID(CType(Tree.Nodes(folderIndex).Nodes(activityIndex).Tag, Long))


                ' Image 2, the starred icon from Init, appears only when alerts are enabled both
                ' globally and for this activity.
                If Main.vo_AlerterEnabled Then
                    If act.AlerterVisible Then
                        With Tree.Nodes(folderIndex).Nodes(activityIndex)
                            .ImageIndex = 2
                            .SelectedImageIndex = 2
                        End With
                    Else
                        With Tree.Nodes(folderIndex).Nodes(activityIndex)
                            .ImageIndex = 1
                            .SelectedImageIndex = 1
                        End With
                    End If 'act.alertervisible
                Else
                    With Tree.Nodes(folderIndex).Nodes(activityIndex)
                        .ImageIndex = 1
                        .SelectedImageIndex = 1
                    End With
                End If 'alerter enabled

            Next ' activity
        Next 'folder
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the database on every call, so existing checks and selection
    ''' are not kept.
    ''' </summary>
    Friend Sub BuildTree()
        InitializeDataSet()
        Tree.Nodes.Clear()

        Dim thisRow As DataRow
        Dim thisNode As TreeNode
        Dim nodeLevel As Integer

        'Create a root node for each folder row in the DataSet.
        For Each thisRow In ds.Tables(1).Rows
            nodeLevel = 0
            ' nodeLevel is 0 here, so it doubles as the folder image index.
            thisNode = CreateNode(CType(thisRow("id"), Integer), thisRow.Item("Name").ToString(), nodeLevel, True)
            Tree.Nodes.Add(thisNode)

            'For each row in the root node, populate the sub tree
            PopulateSubTree(thisRow, thisNode)
        Next

        'Ensure that the first root node is visible.
        Tree.Nodes(0).EnsureVisible()

        ToggleAlerterImages()
        ButtonsState()
    End Sub
    Private Sub PopulateSubTree(ByVal dbRow As DataRow, ByVal node As TreeNode)
        'Since there is a relation between this table and the 
        'item table, call GetChildRows on this row.  This is like saying
        'Give me all items who have the Folder column set to the same id 
        'as this folder row.
        Dim nodeLevel As Integer = 0
        Dim itemRow As DataRow
        Dim itemNode As TreeNode
        For Each itemRow In dbRow.GetChildRows("NodeRelation")
            nodeLevel += 1
            ' Activity nodes start with image 1; ToggleAlerterImages later swaps in the starred
            ' image where needed.
            itemNode = CreateNode(CType(itemRow("ID"), Integer), itemRow("Name").ToString(), 1, True)
            node.Nodes.Add(itemNode)

            'Recursive call.
            ' For every itemNode created by the child row, run this method
            'again to and find any rows that have the child row as a parent.
            ' For each new row that is located, a new node is created and added
            'to the location specified by itemNode and the cycle begins again,
            'as needed.
            PopulateSubTree(itemRow, itemNode)
        Next

        'after populating the node's children add folder item count to the text
        'the best thing to do is to reply on the fact that tree is populated from 
        'db file order by id asc. Only folders will have parent null and only folders
        'have their count appended. Becasuse numbers are added in incremental order, 
        'appending " (" & nodeLevel will affect every folder just once, not appending
        'for any folders diplay twice and also not appending for any activities which
        'will always display only once. It works!
        If node.Parent Is Nothing Then
            ' Folder text takes the form "Name (count)", e.g. "Work (3)". BeforeLabelEdit, Delete
            ' and RemoveActivityNode cut the text at the first " (" to get the bare name back, so
            ' anything from a " (" inside the name itself is dropped as well.
            node.Text &= " (" & nodeLevel & ")"
        End If

    End Sub
    Private Function CreateNode(ByVal id As Integer, ByVal text As String, ByVal image As Integer, ByVal expanded As Boolean) As TreeNode
        Dim n As New TreeNode
        n.Text = text
        n.ImageIndex = image
        n.SelectedImageIndex = image
        ' Tag holds the database ID, which every lookup into vActivities goes through.
        n.Tag = id
        If expanded Then n.Expand()
        Return n
    End Function
    Private Function GetCheckedItemsCount() As Integer
        Dim cnt As Integer = 0
        For i As Integer = 0 To Tree.Nodes.Count - 1
            For s As Integer = 0 To Tree.Nodes(i).Nodes.Count - 1
                If Tree.Nodes(i).Nodes(s).Checked Then
                    cnt += 1
                End If
            Next
        Next
        Return cnt
    End Function
    Private Sub Tree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterCheck
        'raise event only is not checking in recursion
        If Not _checkingatleastoneischecked AndAlso Not _checkingsubitems Then
            ' Keeps at least one activity checked: when the last one is unchecked, the default
            ' activity is checked instead.
            If GetCheckedItemsCount() = 0 Then
                _checkingatleastoneischecked = True
                For i As Integer = 0 To Tree.Nodes.Count - 1
                    For s As Integer = 0 To Tree.Nodes(i).Nodes.Count - 1
                        If Tree.Nodes(i).Nodes(s).Tag = Main.vActivities.DefaultActivity.ID Then
                            Tree.Nodes(i).Nodes(s).Checked = True
                        End If
                    Next
                Next
                _checkingatleastoneischecked = False
            End If
            ' Raised once per user change; checks made inside BeforeCheck or by the re-check above
            ' do not raise it themselves.
            If Not _silent Then RaiseEvent SelectedActivitiesChanged(SelectedActivitiesKeys)
        End If
    End Sub
    Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect
        ButtonsState()
    End Sub
    Private Sub Tree_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles Tree.AfterLabelEdit
        If Not _CreatingFolder Then
            If e.Node.Parent Is Nothing Then
                ' An empty or cancelled label leaves the stored name unchanged, since Nothing
                ' equals "" in VB.
                If CType(e.Node.Tag, Integer) > 5 AndAlso e.Label <> "" Then
                    ' Single quotes are doubled for the SQL literal, e.g. O'Brien becomes
                    ' O''Brien.
                    Functions.DB.OleExecuteNoQuery(Main.v_dbCon, "UPDATE ActivitiesFolders SET [Name]='" & e.Label.Replace("'", "''") & "' WHERE [id]=" & e.Node.Tag)
                    e.Node.Text = e.Label
                End If
                ' The count suffix removed in BeforeLabelEdit is added back from the database;
                ' the edit is then cancelled so the bare label does not overwrite the text.
                e.Node.Text &= " (" & Functions.DB.OleReturnQuery(Main.v_dbCon, "SELECT count(ID) FROM Activities WHERE Folder=" & e.Node.Tag).Rows(0)(0) & ")"
                e.CancelEdit = True
            Else
                If e.Label <> "" Then
                    Main.vActivities.GetByDBID(CType(e.Node.Tag, Long)).Name = e.Label
                End If
            End If

        Else
            ' A new folder left unnamed is discarded instead of inserted.
            If e.Label = "" Then
                e.Node.Remove()
            Else
                Functions.DB.OleExecuteNoQuery(Main.v_dbCon, "INSERT INTO ActivitiesFolders (Name) Values('" & e.Label.Replace("'", "''") & "')")
                e.Node.Tag = CType(Functions.DB.OleReturnQuery(Main.v_dbCon, "SELECT TOP 1 [ID] FROM ActivitiesFolders ORDER BY [ID] DESC").Rows(0)(0), Integer)
                e.Node.Text = e.Label
            End If
            e.Node.Text &= " (0)"
            e.CancelEdit = True
            ' Clears the creation flag so later edits are treated as renames.
            _CreatingFolder = False
        End If
    End Sub
    Private Sub Tree_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles Tree.BeforeLabelEdit
        If Not _CreatingFolder Then
            If e.Node.Parent Is Nothing Then
                ' IDs below 6 are fixed folders and cannot be renamed. Other folders lose their "
                ' (count)" suffix so only the bare name is edited.
                If CType(e.Node.Tag, Integer) < 6 Then
                    e.CancelEdit = True
                Else
                    e.Node.Text = Microsoft.VisualBasic.Left(e.Node.Text, InStr(e.Node.Text, " (", CompareMethod.Text) - 1)
                End If
            End If
        End If
    End Sub
    Private Sub NewFolder()
        ' Makes the label edit handlers treat the next edit as creating a folder, not renaming
        ' one.
        _CreatingFolder = True
        Dim n As New TreeNode("", 0, 0)
        Tree.Nodes.Add(n)
        ' GetNodeCount(False) counts only root nodes, so this is the folder just added.
        Tree.Nodes(Tree.GetNodeCount(False) - 1).BeginEdit()
    End Sub
    Private Sub Delete()
        If Tree.SelectedNode Is Nothing Then Exit Sub
        ' Refuses when only one activity remains in total, whatever is selected.
        If Main.vActivities.Count = 1 Then
            SharedGUI.ShowMessage(Application.ProductName, "Cannot delete the only activity! At least one activity must be present.", Main.MessageBoxExButtons.Ok, Main.MessageBoxExIcon.Exclamation, False, My.Forms.fMain)
            Exit Sub
        End If

        If Tree.SelectedNode.Parent Is Nothing Then             'this is folder
            Dim res As DialogResultEx
            ' With confirmations off or this message suppressed, the delete goes ahead as if Yes
            ' had been answered.
            If My.Settings.UIShowConfirmations Then 'delete observing confirmations turned on
                If Messages.Default.DeleteActivityFolderShow Then   'message is not disabled, must get confirmation
                    Dim s As String = ""
                    ' Strips the " (count)" suffix for the message; a folder text without one is
                    ' used whole.
                    If InStr(Tree.SelectedNode.Text, " (", CompareMethod.Text) > 0 Then
                        s = Microsoft.VisualBasic.Left(Tree.SelectedNode.Text, InStr(Tree.SelectedNode.Text, " (", CompareMethod.Text) - 1)
                    Else
                        s = Tree.SelectedNode.Text
                    End If
                    res = SharedGUI.ShowMessage(Application.ProductName, "Are you sure you want to delete " & s & " group and all Activities associated with it? You will not be able to undo this operation!", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Exclamation, True, My.Forms.fMain)
                    ' Stores the don't-show-again choice and the answer.
                    Messages.Default.DeleteActivityFolderShow = Not res.DontShowAgain
                    Messages.Default.DeleteActivityFolderAnswer = res.Result
                Else
                    res.Result = DialogResult.Yes
                End If
            Else
                res.Result = DialogResult.Yes
            End If
            If res.Result = DialogResult.Yes Then 'confirmed delete
                'now really delete
                DeleteSelectedFolder()
            End If
        Else                                                    'this is activity
            Dim res As DialogResultEx
            If My.Settings.UIShowConfirmations Then
                If Messages.Default.DeleteActivityShow Then
                    res = SharedGUI.ShowMessage(Application.ProductName, "Are you sure you want to delete " & Tree.SelectedNode.Text & " group and all Activities associated with it? You will not be able to undo this operation!", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Exclamation, True, My.Forms.fMain)
                    Messages.Default.DeleteActivityShow = Not res.DontShowAgain
                    Messages.Default.DeleteActivityAnswer = res.Result
                Else
                    res.Result = DialogResult.Yes
                End If
            Else
                res.Result = DialogResult.Yes
            End If
            If res.Result = DialogResult.Yes Then 'confirmed delete then delete
                'now really delete
                DeleteSelectedActivity()
            End If

        End If 'selected node parent is nothing (folder)
    End Sub
    ''' <summary>
    ''' Order matters. Keys are read while the nodes and the vActivities entries still exist.
    ''' Documents are edited without committing and then recommitted all at once. Only after that
    ''' are the folder row and the in-memory activities removed.
    ''' </summary>
    Private Sub DeleteSelectedFolder()
        'create an array of keys to be removed from documents
        Dim ints(Tree.SelectedNode.Nodes.Count - 1) As Integer      'where to remove
        Dim folderid As Integer = CType(Tree.SelectedNode.Tag, Integer)
        Dim ctr As Integer = -1
        'collect activities, their nodes go with the folder node
        For Each itemnode As TreeNode In Tree.SelectedNode.Nodes
            ctr += 1
            ints(ctr) = Main.vActivities.GetKeyByDBID(CType(itemnode.Tag, Integer))
        Next
        'remove nodes
        Tree.Nodes.Remove(Tree.SelectedNode)
        'now delete them from all open docs
        For i As Integer = 0 To UBound(ints)
            ' Passes False so each document is committed once by RecommitAllOpenDocuments rather
            ' than once per activity.
            RemoveActivityFromDocuments(ints(i), False)
        Next
        'do this after documents are changes, before deleting activities
        SharedGUI.RecommitAllOpenDocuments()
        'now folder
        Functions.DB.OleExecuteNoQuery(Main.v_dbCon, "DELETE FROM ActivitiesFolders WHERE [id]=" & folderid)
        'remove from varray
        Main.vActivities.RemoveByFolderDB(folderid)
    End Sub
    Private Sub RemoveActivityNode(ByVal aKey As Integer)
        For Each fn As TreeNode In Tree.Nodes                                                   'folder nodes
            For Each an As TreeNode In fn.Nodes                                                 'activity nodes
                If Main.vActivities.GetKeyByDBID(CType(an.Tag, Integer)) = aKey Then            'this is it
                    ' Stops at the first match; one node per key is removed.
                    fn.Nodes.Remove(an)                                                           'remove it if its it
                    ' Rewrites the suffix with the new child count, e.g. "Work (3)" becomes "Work
                    ' (2)".
                    fn.Text = Microsoft.VisualBasic.Left(fn.Text, InStr(fn.Text, " (", CompareMethod.Text) - 1) & " (" & fn.Nodes.Count & ")"
                    Exit Sub
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' The node is removed before RemoveDB because RemoveActivityNode maps each node's database
    ''' ID back to a key through vActivities, so the activity must still be there.
    ''' </summary>
    Private Sub DeleteActivity(ByVal aKey As Integer)
        'remove the node
        RemoveActivityNode(aKey)
        'remove activities from open documents
        RemoveActivityFromDocuments(aKey, True)
        'remove activity from vArray
        Main.vActivities.RemoveDB(aKey)
    End Sub
    Private Sub RemoveActivityFromDocuments(ByVal aKey As Integer, Optional ByVal aAlsoCommit As Boolean = True)
        Dim fMain As fMain = My.Forms.fMain
        'delete activities from open documents
        For Each item As DevComponents.DotNetBar.BaseItem In fMain.DockMan.Bars(0).Items
            If TypeOf item Is DevComponents.DotNetBar.DockContainerItem Then
                ' Each dock container on the first bar is expected to hold a Panel whose first
                ' control is a Document.
                With CType(CType(CType(item, DevComponents.DotNetBar.DockContainerItem).Control, System.Windows.Forms.Panel).Controls.Item(0), Documents.Document)
                    Dim thiskey As Integer = -1
                    Dim ints(-1) As Integer
                    ' Rebuilds the document's key list without aKey. If aKey was its only key,
                    ' ActivitiesKeys ends up empty.
                    For s As Integer = 0 To UBound(.SharedInfo.ActivitiesKeys)
                        If .SharedInfo.ActivitiesKeys(s) <> aKey Then
                            thiskey += 1
                            ReDim Preserve ints(thiskey)
                            ints(thiskey) = .SharedInfo.ActivitiesKeys(s)
                        End If
                    Next
                    .SharedInfo.ActivitiesKeys = ints
                    ' Callers that delete several activities pass False and recommit all documents
                    ' once afterwards.
                    If aAlsoCommit Then .Commit()
                End With
            End If
        Next
    End Sub
    Private Sub DeleteSelectedActivity()
        DeleteActivity(Main.vActivities.GetKeyByDBID(CType(Tree.SelectedNode.Tag, Integer)))
    End Sub
    Private Sub NewActivity()
        SharedGUI.ShowActivityDialog(-1)
    End Sub

    Private Sub EditActivity()
        SharedGUI.ShowActivityDialog(Me.ActiveActivityKey)
    End Sub

#End Region

#Region " Tree Drag-Drop "
    Private Sub Tree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragDrop
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub
        Dim treeview As TreeView = CType(sender, TreeView)

        'Receive the dragged node from the DragEnter event 
        Dim draggednode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        'Get the target node from the mouse position where the drop occured
        Dim targetnode As TreeNode = treeview.SelectedNode
        Dim dragged As Bio.Activity = Main.vActivities.GetByDBID(CType(draggednode.Tag, Long))

        ' KeyState 8 is the Ctrl flag. The test is for exactly that value, so Ctrl held together
        ' with any other key or mouse-button flag counts as a move. Mono's drag events carry no
        ' key state, so the keyboard is read as well.
        If e.KeyState = 8 OrElse Control.ModifierKeys = Keys.Control Then 'ctrl was pressed
            Main.vActivities.AddDB(New Bio.Activity(dragged.Name, dragged.Description, dragged.CycleRanges, True, 0, CType(targetnode.Tag, Long), False))
            dragged = Main.vActivities.Item(Main.vActivities.LastKey)
        Else                                                    'move
            'carry out the move in database (moving)
            dragged.Folder = CType(targetnode.Tag, Long)
            'remove the node from original position
            draggednode.Remove()
        End If

        'Reconstruct the notes under the new parent node
        Dim newnode As New TreeNode()
        ' The replacement node keeps the dragged node's text and images, and the ID of the moved
        ' activity or of the new copy. For a copy, the dragged node is also left where it was.
        newnode.Tag = dragged.ID
        newnode.Text = draggednode.Text 'get the new name
        newnode.ImageIndex = draggednode.ImageIndex
        newnode.SelectedImageIndex = draggednode.SelectedImageIndex

        'Add the node to the target
        If targetnode Is Nothing Then
            treeview.Nodes.Add(newnode)
        Else
            targetnode.Nodes.Add(newnode)
        End If

        'Ensure that the newly created node is visible to the user 
        'and select it to imply to the user that the move has 
        'completed successfully
        newnode.EnsureVisible()

        'Select the node in its new position
        treeview.SelectedNode = newnode
    End Sub
    Private Sub Tree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles Tree.ItemDrag
        ' Only activity nodes can be dragged; folders stay where they are.
        If TypeOf e.Item Is TreeNode AndAlso CType(e.Item, TreeNode).Parent IsNot Nothing Then
            DoDragDrop(e.Item, DragDropEffects.All)
        End If
    End Sub
    Private Sub Tree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            'If the CTRL key is pressed while dragging, the system clones the node
            If e.KeyState = 8 Then e.Effect = DragDropEffects.Copy Else e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub Tree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragOver
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Exit Sub
        Dim treeview As TreeView = CType(sender, TreeView)

        'Check that the folder, as opposed to the item, is selected for the drop node
        Dim targetpoint As Point = CType(sender, Windows.Forms.TreeView).PointToClient(New Point(e.X, e.Y))
        ' e.X and e.Y are screen coordinates, hence PointToClient before hit-testing.
        Dim targetnode As TreeNode = treeview.GetNodeAt(targetpoint)

        'Select the node currently under the cursor
        If targetnode IsNot Nothing AndAlso treeview.SelectedNode IsNot targetnode Then
            ' The drop handler reads its target from SelectedNode, so the node under the cursor is
            ' selected while dragging. Empty space selects nothing, because Mono's tree throws on
            ' the next mouse move of a drag when the selection is cleared.
            treeview.SelectedNode = targetnode
            Dim draggednode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' Walks up from the target; if the dragged node is among its ancestors, dropping there
            ' is refused.
            Do Until targetnode Is Nothing
                If targetnode Is draggednode Then
                    e.Effect = DragDropEffects.None
                    Exit Do
                End If
                targetnode = targetnode.Parent
            Loop
        ElseIf targetnode IsNot Nothing AndAlso targetnode.Parent Is Nothing Then 'do not allow dragover in activities folders
            ' Only folders accept drops; hovering over an activity or empty space gives no effect.
            If e.KeyState = 8 Then e.Effect = DragDropEffects.Copy Else e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region " Toolbar events "
    Private Sub ButtonsState()
        ' The alerter toggle is shown only when alerts are enabled globally.
        bAlerterToggle.Visible = Main.vo_AlerterEnabled
        bNewActivity.Enabled = True
        If Tree.SelectedNode IsNot Nothing Then
            bModify.Enabled = Not (Tree.SelectedNode.Parent Is Nothing) 'if this is not a folder
        Else
            bModify.Enabled = False
        End If
        bAlerterToggle.Enabled = bModify.Enabled
        ' bModify is enabled only when an activity node is selected, so SelectedNode is set here.
        If bAlerterToggle.Enabled Then bAlerterToggle.Checked = Main.vActivities.GetByDBID(CType(Tree.SelectedNode.Tag, Integer)).AlerterVisible
        bDelete.Enabled = Not Tree.SelectedNode Is Nothing
    End Sub
#End Region

#Region " Tooltips "
    Private Sub Tree_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles Tree.NodeMouseHover
        MiscFunctions.HideTip()
        If e.Node.Parent IsNot Nothing Then
            Dim ai As Bio.Activity = Main.vActivities.GetByDBID(CType(e.Node.Tag, Long))

            If Main.vo_AlerterEnabled And ai.AlerterVisible Then
                ' _p is the last mouse position from MouseMove in tree coordinates, converted to
                ' screen coordinates for the tip.
                MiscFunctions.ShowTip(Main.vActivities.GetByDBID(CType(e.Node.Tag, Long)).Name, MiscFunctions.GetActivityTip(ai), "Alerts are enabled for this activity.", ilActivities.Images(e.Node.ImageIndex), My.Resources.CommonIcons.star, Tree.PointToScreen(_p))
            Else
                MiscFunctions.ShowTip(Main.vActivities.GetByDBID(CType(e.Node.Tag, Long)).Name, MiscFunctions.GetActivityTip(ai), "", ilActivities.Images(e.Node.ImageIndex), Nothing, Tree.PointToScreen(_p))
            End If
        End If
    End Sub
    Private Sub Tree_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree.MouseMove
        _p = e.Location
        ' Moving over empty space hides the tip.
        If Tree.GetNodeAt(_p) Is Nothing Then MiscFunctions.HideTip()
    End Sub
    Private Sub Tree_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree.MouseLeave
        MiscFunctions.HideTip()
    End Sub
#End Region

#Region " Search "
    Private Sub SearchActivity(ByVal aStr As String)
        'if nothing is selected or search string has changed then do new search 
        'else get next search result
        Dim cntr As Integer = -1
        ' A new search starts when nothing is selected or the text has changed. Matching is a
        ' case-insensitive substring test on activity names, and the first hit wins.
        If Tree.SelectedNode Is Nothing Or Not _prevsearchstr = aStr Then     'new search
            _prevsearchstr = aStr
            For i As Integer = 0 To Tree.Nodes.Count - 1
                For s As Integer = 0 To Tree.Nodes(i).Nodes.Count - 1
                    If InStr(Tree.Nodes(i).Nodes(s).Text, aStr, CompareMethod.Text) > 0 Then
                        Tree.SelectedNode = Tree.Nodes(i).Nodes(s)
                        ' Only a string that found something is added to the history.
                        SaveSearchString(aStr)
                        Exit Sub
                    End If
                Next
            Next
        Else 'get next search result, the previous search string is the same
            _prevsearchstr = aStr
            Dim startnode, endnode As Integer
            ' From a folder, the search resumes at that folder's first activity.
            If Tree.SelectedNode.Parent Is Nothing Then 'selected node is folder
                startnode = Tree.SelectedNode.Index
                endnode = 0
            Else 'selected node is activity
                ' Example: with folders A{x, y} and B{z}, a repeat search from y continues at z.
                ' From z it stops.
                If Tree.SelectedNode.Index < Tree.SelectedNode.Parent.Nodes.Count - 1 Then 'has next item in this folder
                    startnode = Tree.SelectedNode.Parent.Index
                    endnode = Tree.SelectedNode.Index + 1
                ElseIf Tree.SelectedNode.Parent.Index < Tree.GetNodeCount(False) - 1 Then 'there is another folder after this one
                    startnode = Tree.SelectedNode.Parent.Index + 1
                    endnode = 0
                Else 'nothing follows the selected activity
                    ' There is no wrap-around: repeating a search past the last activity does
                    ' nothing.
                    Exit Sub
                End If
            End If

            For i As Integer = startnode To Tree.Nodes.Count - 1
                ' Only the starting folder is scanned from part-way; later folders start at their
                ' first activity.
                For s As Integer = If(i = startnode, endnode, 0) To Tree.Nodes(i).Nodes.Count - 1
                    If InStr(Tree.Nodes(i).Nodes(s).Text, aStr, CompareMethod.Text) > 0 Then
                        Tree.SelectedNode = Tree.Nodes(i).Nodes(s)
                        SaveSearchString(aStr)
                        Exit Sub
                    End If
                Next
            Next
        End If
    End Sub
#End Region

#Region " Events: New Item Window "

    Private Sub Tree_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Tree.BeforeCheck
        ' Checking a folder checks all its activities and unchecking it unchecks them. Checking
        ' above 5 needs the user to confirm, with No as the default, and No cancels the folder
        ' check.
        If e.Node.Parent Is Nothing Then
            If e.Node.Nodes.Count > 5 AndAlso Not e.Node.Checked Then
                Dim Confirm As DialogResult
                Confirm = MessageBox.Show("This folder contains " & e.Node.Nodes.Count & " Activities. Checking this number of Activities will require a lot of system resources! Are you shure you want to check them all?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If Confirm = DialogResult.Yes Then
                    ' _checkingsubitems stops AfterCheck from raising an event for each child.
                    _checkingsubitems = True
                    For i As Integer = 0 To e.Node.Nodes.Count - 1
                        e.Node.Nodes(i).Checked = True
                    Next
                    _checkingsubitems = False
                Else
                    e.Cancel = True
                End If
            Else
                _checkingsubitems = True
                For i As Integer = 0 To e.Node.Nodes.Count - 1
                    e.Node.Nodes(i).Checked = Not e.Node.Checked
                Next
                _checkingsubitems = False
            End If
        End If
    End Sub

    Private Sub SearchList_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchList.AfterCloseUp
        SearchActivity(SearchList.Text)
    End Sub

    Private Sub bDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDelete.Click
        Me.Delete()
        ButtonsState()
    End Sub

    Private Sub bModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bModify.Click
        Me.EditActivity()
        ButtonsState()
    End Sub

    Private Sub bNewActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNewActivity.Click
        Me.NewActivity()
        ButtonsState()
    End Sub

    Private Sub bNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNewFolder.Click
        Me.NewFolder()
        ButtonsState()
    End Sub

#End Region

#Region " Events: Search Box "


    Private Sub SearchList_AfterEnterEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchList.AfterEnterEditMode
        ' Selects all text on entering edit mode, so typing replaces the previous search.
        SearchList.SelectionLength = Len(SearchList.Text)
    End Sub

    Private Sub SearchList_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchList.KeyUp
        ' Pressing Enter again with the same text moves to the next match.
        If e.KeyCode = Keys.Enter Then
            Me.SearchActivity(SearchList.Text)
        End If
    End Sub

    Private Sub SearchList_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchList.MouseEnter
        ' Late-bound through sender, so the colors apply to whichever editor raised the event.
        With sender
            .Appearance.BorderColor = Color.FromArgb(148, 168, 198)
            .ButtonAppearance.BorderColor = Color.FromArgb(148, 168, 198)
            .ButtonAppearance.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
            .Appearance.BackColor = Color.White
            .ButtonAppearance.BackColor = Color.FromArgb(255, 252, 226)
            .ButtonAppearance.BackColor2 = Color.FromArgb(255, 217, 120)
        End With
    End Sub

    Private Sub SearchList_MouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles SearchList.MouseEnterElement
        With sender
            .ButtonAppearance.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
            .ButtonAppearance.BackColor = Color.FromArgb(255, 252, 226)
            .ButtonAppearance.BackColor2 = Color.FromArgb(255, 217, 120)
            .ButtonAppearance.BorderColor = Color.FromArgb(184, 159, 115)
        End With
    End Sub

    Private Sub SearchList_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchList.MouseLeave
        With sender
            .Appearance.BorderColor = Color.FromArgb(148, 177, 217)
            .ButtonAppearance.BorderColor = Color.FromArgb(177, 187, 198)
            .ButtonAppearance.BackGradientStyle = CType(0, Infragistics.Win.GradientStyle)
            .Appearance.BackColor = Color.FromArgb(234, 242, 251)
            .ButtonAppearance.BackColor = Color.FromArgb(234, 242, 251)
            .ButtonAppearance.BackColor2 = Color.FromArgb(234, 242, 251)
            .ButtonAppearance.BorderColor = Color.FromArgb(231, 234, 241)
        End With
    End Sub

#End Region

    Private Sub bAlerterToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAlerterToggle.Click

    End Sub
End Class
