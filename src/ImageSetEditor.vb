' Edits image sets stored on disk under the startup folder's Graphics\Image Sets directory, where
' each top-level folder is a group and each subfolder is a set holding six icons named 0.ico to
' 5.ico. Every edit (new set or group, rename, image swap, delete, drag move or copy) touches disk
' at once. A sibling Image Sets Backup folder, taken on load and retaken on Apply, is the restore
' point that Cancel copies back when _saved is False. Per-set change flags in _imagesetsstate
' drive the "*" markers on tree nodes and buttons. Tree selection sets _curset, and the image
' buttons, tooltips and the name box all act on that path.
Imports DevComponents.DotNetBar
Imports vbAccelerator.Components.Win32

Friend Class ImageSetEditor
    Inherits ContainerForm

    ''' <summary>
    ''' False once any change has reached disk since the last backup. It sets bApply.Enabled, makes
    ''' Cancel restore the backup and picks which branch the marker refreshes take.
    ''' </summary>
    Private _saved As Boolean = True
    ''' <summary>
    ''' Full folder path of the selected set; AfterSelect sets it to "" when a group is selected.
    ''' ChangeImage, SetImageSetTip and the name box build file paths from it, so renames and drags
    ''' must keep it matched to the folder.
    ''' </summary>
    Private _curset As String
    Private _curgroup As String
    ''' <summary>
    ''' Keyed by a set's folder path. The value holds seven "|"-separated flags: index 0 pairs with
    ''' lISName, and indexes 1 to 6 pair with buttons b5 down to b0. Flags read "0" when clean, "-1"
    ''' after an image change and "1" for a set that was just created, copied or moved.
    ''' </summary>
    Private _imagesetsstate As Dictionary(Of String, String)
    ''' <summary>
    ''' Node of the selected set, or Nothing when a group is selected; UpdateModStatusUI adds its
    ''' "*" here.
    ''' </summary>
    Private _curnode As TreeNode
    ''' <summary>
    ''' Raised by BeforeLabelEdit when a group's text already ended in "*" and cleared once the
    ''' rename has finished.
    ''' </summary>
    Private _ceditnodemod As Boolean = False
    ''' <summary>
    ''' True from NewImageSet or NewGroup until AfterLabelEdit handles the new node. It sends that
    ''' edit down the create path and stops BeforeLabelEdit from stripping "*".
    ''' </summary>
    Private _creatingnode As Boolean = False
    ''' <summary>
    ''' True only while tName has focus, so code that sets tName.Text does not rename folders.
    ''' </summary>
    Private _userinput As Boolean = False
    ''' <summary>
    ''' Last mouse position in tree client coordinates; the hover tooltip is placed there.
    ''' </summary>
    Private _p As Point
    ''' <summary>
    ''' True while a node is being dragged, so AfterSelect ignores the selection changes that
    ''' DragOver makes to track the drop target.
    ''' </summary>
    Private _dragdrop As Boolean = False

#Region " Private Methods "

    ''' <summary>
    ''' Restores the working folder by deleting it whole and copying the backup over it. Nothing
    ''' happens when _saved is True, because disk then still matches the backup.
    ''' </summary>
    Private Sub RevertIfNeeded()

        If Not _saved Then
            My.Computer.FileSystem.DeleteDirectory(System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets", FileIO.DeleteDirectoryOption.DeleteAllContents)
            My.Computer.FileSystem.CopyDirectory(System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets Backup", System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets")
        End If

    End Sub

    ''' <summary>
    ''' The copy is made only when no backup exists, so repeated calls keep the first restore point.
    ''' Apply deletes the backup first to force a new one.
    ''' </summary>
    Private Sub BackUp()

        If Not My.Computer.FileSystem.DirectoryExists(System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets Backup") Then
            Cursor.Current = Cursors.WaitCursor
            My.Computer.FileSystem.CopyDirectory(System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets", System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets Backup")
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub DoClose()

        SharedGUI.CloseTranslucentForm(Me)

    End Sub

#End Region

#Region " Buttons "

    ''' <summary>
    ''' Undoes every disk change since the last backup before the form closes.
    ''' </summary>
    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click

        RevertIfNeeded()

        DoClose()

    End Sub

    ''' <summary>
    ''' Deleting the backup here means no restore point is left once the form closes.
    ''' RebuildImageSets then runs on the sets as they now stand on disk.
    ''' </summary>
    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click

        If Not _saved Then My.Computer.FileSystem.DeleteDirectory(System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets Backup", FileIO.DeleteDirectoryOption.DeleteAllContents)

        MiscFunctions.RebuildImageSets()

        DoClose()

    End Sub

    ''' <summary>
    ''' Commits the current state as the new restore point and clears every change flag and marker.
    ''' </summary>
    Private Sub bApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bApply.Click

        ' The old backup must be gone first, because BackUp copies nothing while the backup folder
        ' exists.
        My.Computer.FileSystem.DeleteDirectory(System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets Backup", FileIO.DeleteDirectoryOption.DeleteAllContents)

        BackUp()

        ' Rebuilds the flag table from the set nodes now in the tree, so each set starts again at
        ' all zeros.
        ResetModStatus()

        ' Saved first, so the refresh below takes the stars off instead of reading the current set.
        _saved = True

        UpdateModStatusUI()

        MiscFunctions.RebuildImageSets()

        bApply.Enabled = Not _saved

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Runs on load. It takes the backup, then fills Tree with one node per group folder and one
    ''' child per set folder. Each set node's Tag is its folder path, and that path is the key used
    ''' in _imagesetsstate.
    ''' </summary>
    Friend Sub Init()

        BackUp()

        _imagesetsstate = New Dictionary(Of String, String)

        ' The loop runs Count - 3 times and always removes index 3, so only images 0 to 2 stay.
        ' Node code uses these as the group closed and open icons (0 and 1) and the new-set icon
        ' (2). For example, with 10 images, z runs 4 to 10 and seven are removed.
        If ILTree.Images.Count > 2 Then
            For z As Integer = 4 To ILTree.Images.Count
                ILTree.Images.RemoveAt(3)
            Next
        End If

        Dim si As Integer = -1

        ' Top-level folders only; each becomes a group node, and its own subfolders become its
        ' sets.
        Dim subfolders = My.Computer.FileSystem.GetDirectories(System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets\", FileIO.SearchOption.SearchTopLevelOnly, "*")

        For i As Integer = 0 To subfolders.Count - 1
            Tree.Nodes.Add(subfolders(i), My.Computer.FileSystem.GetDirectoryInfo(subfolders(i)).Name)
            Tree.Nodes.Item(i).Tag = subfolders(i)
            Tree.Nodes.Item(i).ImageIndex = 0
            Tree.Nodes.Item(i).SelectedImageIndex = 1

            Dim gsubfolders = My.Computer.FileSystem.GetDirectories(subfolders(i), FileIO.SearchOption.SearchTopLevelOnly, "*")

            For y As Integer = 0 To gsubfolders.Count - 1
                ' si counts sets across all groups and keeps counting from one group to the next,
                ' so each set's own icon gets a distinct list slot.
                si = si + 1
                Tree.Nodes.Item(i).Nodes.Add(gsubfolders(y), My.Computer.FileSystem.GetDirectoryInfo(gsubfolders(y)).Name)
                Tree.Nodes.Item(i).Nodes.Item(y).Tag = gsubfolders(y)
                ' The set's 5.ico at 16x16 is added after the three fixed images, so the first set
                ' gets index 3, the second 4, and so on. A set folder without 5.ico makes this
                ' constructor throw.
                ILTree.Images.Add(New System.Drawing.Icon(gsubfolders(y) & "\5.ico", New System.Drawing.Size(16, 16)))
                Tree.Nodes.Item(i).Nodes.Item(y).ImageIndex = si + 3
                Tree.Nodes.Item(i).Nodes.Item(y).SelectedImageIndex = si + 3
                ' Every loaded set starts with all seven flags clean.
                _imagesetsstate.Add(gsubfolders(y), "0|0|0|0|0|0|0")
            Next

            Tree.Nodes.Item(i).Expand()
        Next

        ' Selecting the first set raises AfterSelect, which loads its images. If no group holds a
        ' set, GetFirstSubNode gives Nothing and nothing is selected.
        Tree.SelectedNode = GetFirstSubNode()

        bApply.Enabled = Not _saved

    End Sub

    ''' <summary>
    ''' Scans groups in tree order and returns the first child of the first group that has one. It
    ''' falls through to Nothing when every group is empty.
    ''' </summary>
    Private Function GetFirstSubNode() As TreeNode

        For i As Integer = 0 To Tree.Nodes.Count - 1
            If Tree.Nodes.Item(i).Nodes.Count > 0 Then
                Return Tree.Nodes(i).Nodes(0)
            End If
        Next

    End Function

#End Region

#Region " Form Events "

    Private Sub ImageSetEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Init()

    End Sub

#End Region

#Region " Image buttons "

    Private Sub b5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b5.Click

        ChangeImage(5)

    End Sub

    Private Sub b4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b4.Click

        ChangeImage(4)


    End Sub

    Private Sub b3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b3.Click

        ChangeImage(3)

    End Sub

    Private Sub b2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b2.Click

        ChangeImage(2)

    End Sub

    Private Sub b1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b1.Click

        ChangeImage(1)


    End Sub

    Private Sub b0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b0.Click

        ChangeImage(0)

    End Sub

    ''' <summary>
    ''' Replaces one of the six images of the selected set with a file chosen in OFD. It rewrites
    ''' aNum.ico as an eight-image icon, updates the matching button and flag, and drops the set's
    ''' preinstalled marker.
    ''' </summary>
    Private Sub ChangeImage(ByVal aNum As Integer)

        ' A preinstalled.set file inside the set folder marks the set as preinstalled. Changing it
        ' asks for confirmation unless confirmations are off or the prompt was turned off.
        If _
            My.Computer.FileSystem.FileExists(_curset & "\preinstalled.set") Then
            If _
                My.Settings.UIShowConfirmations AndAlso Messages.Default.DeletePreinstalledISShow Then
                Dim resp As DialogResultEx = SharedGUI.ShowMessage("", "You are attempting to make changes to a preinstalled image set!" & vbNewLine & "If you continue, the image set will no longer be authentic, and the only way to get original version would be to reinstall image sets." & vbNewLine & "Are you sure you want to proceed?", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Exclamation, True, Me)

                ' Turning off the prompt stores Yes as the remembered answer. Only a No answer
                ' returns early; any other result goes on to the file dialog.
                If resp.DontShowAgain Then
                    Messages.Default.DeletePreinstalledISShow = False
                    Messages.Default.DeletePreinstalledISAnswer = System.Windows.Forms.DialogResult.Yes
                End If
                If resp.Result = System.Windows.Forms.DialogResult.No Then
                    Me.Refresh()
                    Exit Sub
                End If
            End If
        End If

        ' Cancelling the dialog changes nothing but the final Refresh.
        Dim resp2 As System.Windows.Forms.DialogResult = OFD.ShowDialog

        If resp2 = Windows.Forms.DialogResult.OK Then

            Dim ofile As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(OFD.FileName)
            Dim bm As Drawing.Icon
            Dim f As vbAccelerator.Components.Win32.IconDeviceImage
            Dim f2 As vbAccelerator.Components.Win32.IconDeviceImage
            Dim f3 As vbAccelerator.Components.Win32.IconDeviceImage
            Dim f4 As vbAccelerator.Components.Win32.IconDeviceImage
            Dim f5 As vbAccelerator.Components.Win32.IconDeviceImage
            Dim f6 As vbAccelerator.Components.Win32.IconDeviceImage
            Dim f7 As vbAccelerator.Components.Win32.IconDeviceImage
            Dim f8 As vbAccelerator.Components.Win32.IconDeviceImage
            Dim g As vbAccelerator.Components.Win32.IconEx
            Dim p As Drawing.Image
            Dim file As System.IO.FileStream
            Dim writer As System.IO.BinaryWriter
            Dim bm2 As System.Drawing.Bitmap

            ' An .ico file is read at its 48x48 image, or the nearest size the file holds. Any
            ' other file is loaded as a bitmap, fitted to 48x48 by NormalizeBitmapSize and turned
            ' into an icon through GetHicon. In both cases p is the bitmap shown and scaled below.
            If ofile.Extension = ".ico" Then
                bm = New Drawing.Icon(OFD.FileName, New Drawing.Size(48, 48))
                p = bm.ToBitmap
            Else
                bm2 = NormalizeBitmapSize(New Drawing.Bitmap(OFD.FileName))
                bm = Drawing.Icon.FromHandle(bm2.GetHicon)
                p = bm2
            End If

            ' The flag index is 6 - aNum, so b5 takes index 1 and b0 takes index 6. Passing True
            ' stores "-1", which the marker code looks for.
            Select Case aNum
                Case 5
                    b5.Image = p
                    UpdateImageSetModStatus(_curset, 1, True)
                Case 4
                    b4.Image = p
                    UpdateImageSetModStatus(_curset, 2, True)
                Case 3
                    b3.Image = p
                    UpdateImageSetModStatus(_curset, 3, True)
                Case 2
                    b2.Image = p
                    UpdateImageSetModStatus(_curset, 4, True)
                Case 1
                    b1.Image = p
                    UpdateImageSetModStatus(_curset, 5, True)
                Case 0
                    b0.Image = p
                    UpdateImageSetModStatus(_curset, 6, True)
            End Select

            ' Icon.Save first writes a plain icon file, so IconEx below has a file to open.
            ' Closing the writer also closes the stream, and it must close before IconEx reads the
            ' same path.
            file = New IO.FileStream(_curset & "\" & aNum & ".ico", IO.FileMode.Create)
            writer = New System.IO.BinaryWriter(file)
            bm.Save(file)
            writer.Close()

            g = New vbAccelerator.Components.Win32.IconEx(_curset & "\" & aNum & ".ico")

            ' The image written by Icon.Save is removed, so the saved file holds only the eight
            ' images added next.
            g.Items.RemoveAt(0)

            ' Eight images are added: 48, 36, 24 and 16 pixels, each at 32-bit and at 8-bit colour
            ' depth, all scaled from the same p.
            f = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(48, 48), Windows.Forms.ColorDepth.Depth32Bit)
            f.IconImage = New Drawing.Bitmap(p, 48, 48)
            g.Items.Add(f)

            f2 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(36, 36), Windows.Forms.ColorDepth.Depth32Bit)
            f2.IconImage = New Drawing.Bitmap(p, 36, 36)
            g.Items.Add(f2)

            f3 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(24, 24), Windows.Forms.ColorDepth.Depth32Bit)
            f3.IconImage = New Drawing.Bitmap(p, 24, 24)
            g.Items.Add(f3)

            f4 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(16, 16), Windows.Forms.ColorDepth.Depth32Bit)
            f4.IconImage = New Drawing.Bitmap(p, 16, 16)
            g.Items.Add(f4)

            f5 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(48, 48), Windows.Forms.ColorDepth.Depth8Bit)
            f5.IconImage = New Drawing.Bitmap(p, 48, 48)
            g.Items.Add(f5)

            f6 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(36, 36), Windows.Forms.ColorDepth.Depth8Bit)
            f6.IconImage = New Drawing.Bitmap(p, 36, 36)
            g.Items.Add(f6)

            f7 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(24, 24), Windows.Forms.ColorDepth.Depth8Bit)
            f7.IconImage = New Drawing.Bitmap(p, 24, 24)
            g.Items.Add(f7)

            f8 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(16, 16), Windows.Forms.ColorDepth.Depth8Bit)
            f8.IconImage = New Drawing.Bitmap(p, 16, 16)
            g.Items.Add(f8)

            ' Overwrites the file written above with the multi-image version.
            g.Save(_curset & "\" & aNum & ".ico")

            ' Once any image is changed the set loses its preinstalled marker, so a later change
            ' skips the prompt.
            If My.Computer.FileSystem.FileExists(_curset & "\preinstalled.set") Then
                My.Computer.FileSystem.DeleteFile(_curset & "\preinstalled.set")
            End If

            ' Rebuilds only this button's tooltip preview, because only its file changed.
            SetImageSetTip(aNum)

            _saved = False
            UpdateModStatusUI()

            bApply.Enabled = Not _saved

        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Adds "*" markers for the selected set while changes are unsaved. Once saved, it strips the
    ''' markers from every tree node, every image button and lISName.
    ''' </summary>
    Private Sub UpdateModStatusUI()

        If Not _saved Then

            ' InStr finds "1" inside both "-1" and "1", so a set that was created or had any image
            ' changed gets its node marked. For example, "0|-1|0|0|0|0|0" matches and
            ' "0|0|0|0|0|0|0" does not. This branch reads _curnode, which is set only while a set
            ' is selected.
            If Not _curnode.Text.EndsWith("*") And InStr(_imagesetsstate(_curset), "1") > 0 Then
                _curnode.Text += "*"
            End If

            ' Only "-1" marks a button; a freshly created set's "1" at index 0 marks the node but
            ' not lISName.
            Dim images() As String = Split(_imagesetsstate(_curset), "|")

            If images(0) = "-1" And Not lISName.Text.EndsWith("*") Then
                lISName.Text += "*"
            End If
            If images(1) = "-1" And Not b5.Text.EndsWith("*") Then
                b5.Text += "*"
            End If
            If images(2) = "-1" And Not b4.Text.EndsWith("*") Then
                b4.Text += "*"
            End If
            If images(3) = "-1" And Not b3.Text.EndsWith("*") Then
                b3.Text += "*"
            End If
            If images(4) = "-1" And Not b2.Text.EndsWith("*") Then
                b2.Text += "*"
            End If
            If images(5) = "-1" And Not b1.Text.EndsWith("*") Then
                b1.Text += "*"
            End If
            If images(6) = "-1" And Not b0.Text.EndsWith("*") Then
                b0.Text += "*"
            End If

        Else
            ' Groups and sets are both cleared, two levels deep, which is all the depth the tree
            ' holds.
            For i As Integer = 0 To Tree.Nodes.Count - 1
                If Tree.Nodes.Item(i).Text.EndsWith("*") Then Tree.Nodes.Item(i).Text = Tree.Nodes.Item(i).Text.Substring(0, Len(Tree.Nodes.Item(i).Text) - 1)
                For y As Integer = 0 To Tree.Nodes.Item(i).Nodes.Count - 1
                    If Tree.Nodes.Item(i).Nodes.Item(y).Text.EndsWith("*") Then Tree.Nodes.Item(i).Nodes.Item(y).Text = Tree.Nodes.Item(i).Nodes.Item(y).Text.Substring(0, Len(Tree.Nodes.Item(i).Nodes.Item(y).Text) - 1)
                Next
            Next
            If b0.Text.EndsWith("*") Then b0.Text = b0.Text.Substring(0, Len(b0.Text) - 1)
            If b1.Text.EndsWith("*") Then b1.Text = b1.Text.Substring(0, Len(b1.Text) - 1)
            If b2.Text.EndsWith("*") Then b2.Text = b2.Text.Substring(0, Len(b2.Text) - 1)
            If b3.Text.EndsWith("*") Then b3.Text = b3.Text.Substring(0, Len(b3.Text) - 1)
            If b4.Text.EndsWith("*") Then b4.Text = b4.Text.Substring(0, Len(b4.Text) - 1)
            If b5.Text.EndsWith("*") Then b5.Text = b5.Text.Substring(0, Len(b5.Text) - 1)
            If lISName.Text.EndsWith("*") Then lISName.Text = lISName.Text.Substring(0, Len(lISName.Text) - 1)
        End If

    End Sub

    ''' <summary>
    ''' Runs when another set is selected. The buttons and lISName are shared by all sets, so it
    ''' adds markers the new set needs and also removes ones that came from the previous set. The
    ''' tree node is not touched.
    ''' </summary>
    Private Sub UpdateSelectedImageSetModStatusUI()

        If Not _saved Then
            Dim images() As String = Split(_imagesetsstate(_curset), "|")

            If images(0) = "-1" And Not lISName.Text.EndsWith("*") Then
                lISName.Text += "*"
            End If
            If images(1) = "-1" And Not b5.Text.EndsWith("*") Then
                b5.Text += "*"
            End If
            If images(2) = "-1" And Not b4.Text.EndsWith("*") Then
                b4.Text += "*"
            End If
            If images(3) = "-1" And Not b3.Text.EndsWith("*") Then
                b3.Text += "*"
            End If
            If images(4) = "-1" And Not b2.Text.EndsWith("*") Then
                b2.Text += "*"
            End If
            If images(5) = "-1" And Not b1.Text.EndsWith("*") Then
                b1.Text += "*"
            End If
            If images(6) = "-1" And Not b0.Text.EndsWith("*") Then
                b0.Text += "*"
            End If

            ' A flag of "0" removes a leftover "*". A "1" flag neither adds nor removes one.
            If images(0) = "0" And lISName.Text.EndsWith("*") Then
                lISName.Text = lISName.Text.Substring(0, Len(lISName.Text) - 1)
            End If
            If images(1) = "0" And b5.Text.EndsWith("*") Then
                b5.Text = b5.Text.Substring(0, Len(b5.Text) - 1)
            End If
            If images(2) = "0" And b4.Text.EndsWith("*") Then
                b4.Text = b4.Text.Substring(0, Len(b4.Text) - 1)
            End If
            If images(3) = "0" And b3.Text.EndsWith("*") Then
                b3.Text = b3.Text.Substring(0, Len(b3.Text) - 1)
            End If
            If images(4) = "0" And b2.Text.EndsWith("*") Then
                b2.Text = b2.Text.Substring(0, Len(b2.Text) - 1)
            End If
            If images(5) = "0" And b1.Text.EndsWith("*") Then
                b1.Text = b1.Text.Substring(0, Len(b1.Text) - 1)
            End If
            If images(6) = "0" And b0.Text.EndsWith("*") Then
                b0.Text = b0.Text.Substring(0, Len(b0.Text) - 1)
            End If
        Else
            If b0.Text.EndsWith("*") Then b0.Text = b0.Text.Substring(0, Len(b0.Text) - 1)
            If b1.Text.EndsWith("*") Then b1.Text = b1.Text.Substring(0, Len(b1.Text) - 1)
            If b2.Text.EndsWith("*") Then b2.Text = b2.Text.Substring(0, Len(b2.Text) - 1)
            If b3.Text.EndsWith("*") Then b3.Text = b3.Text.Substring(0, Len(b3.Text) - 1)
            If b4.Text.EndsWith("*") Then b4.Text = b4.Text.Substring(0, Len(b4.Text) - 1)
            If b5.Text.EndsWith("*") Then b5.Text = b5.Text.Substring(0, Len(b5.Text) - 1)
            If lISName.Text.EndsWith("*") Then lISName.Text = lISName.Text.Substring(0, Len(lISName.Text) - 1)
        End If

    End Sub

    ''' <summary>
    ''' Collects the Tag of every set node in tree order. The first pass counts them so the array
    ''' can be sized exactly.
    ''' </summary>
    Private Function GetImageSetsKeys() As String()

        Dim count As Integer = 0
        Dim idx As Integer = -1

        For i As Integer = 0 To Tree.Nodes.Count - 1
            For y As Integer = 0 To Tree.Nodes.Item(i).Nodes.Count - 1
                count += 1
            Next
        Next

        ' With no sets, count is 0 and out(-1) gives an empty array. ResetModStatus's UBound is
        ' then -1, so its loop does not run.
        Dim out(count - 1) As String

        For i As Integer = 0 To Tree.Nodes.Count - 1
            For y As Integer = 0 To Tree.Nodes.Item(i).Nodes.Count - 1
                idx = idx + 1
                out(idx) = CStr(Tree.Nodes.Item(i).Nodes.Item(y).Tag)
            Next
        Next

        Return out

    End Function

    ''' <summary>
    ''' Every set present in the tree gets a clean "0|0|0|0|0|0|0" entry. Keys for sets no longer in
    ''' the tree disappear with the Clear.
    ''' </summary>
    Private Sub ResetModStatus()

        _imagesetsstate.Clear()

        Dim imagesets() As String = GetImageSetsKeys()
        Dim b As Integer = UBound(imagesets)
        For i As Integer = 0 To b
            _imagesetsstate.Add(imagesets(i), "0|0|0|0|0|0|0")
        Next

    End Sub

    ''' <summary>
    ''' CInt(True) is -1 and CInt(False) is 0 in Visual Basic. A True status therefore writes "-1",
    ''' which is the value the marker code tests. aNum must be between 0 and 6.
    ''' </summary>
    Private Sub UpdateImageSetModStatus(ByVal aImageSet As String, ByVal aNum As Integer, ByVal aStatus As Boolean)
        Dim images() As String = Split(_imagesetsstate(aImageSet), "|")
        images(aNum) = CStr(CInt(aStatus))
        _imagesetsstate(aImageSet) = CreateKey(images)
    End Sub

    ''' <summary>
    ''' Joins the parts with "|" and cuts the trailing separator. For example, {"0","-1","0"} builds
    ''' "0|-1|0|" and returns "0|-1|0".
    ''' </summary>
    Private Function CreateKey(ByVal aAr() As String) As String
        Dim aStatus As String

        For i As Integer = 0 To UBound(aAr)
            aStatus += aAr(i) & "|"
        Next

        Return Strings.Left(aStatus, Len(aStatus) - 1)
    End Function

    ''' <summary>
    ''' Scales the bitmap so its longer side is 48 while keeping its aspect ratio, then draws it
    ''' onto a transparent 48x48 canvas with the shorter side centred.
    ''' </summary>
    Private Function NormalizeBitmapSize(ByVal aBitmap As Bitmap) As Bitmap

        Dim bm2res As Bitmap

        Dim bmpres As Bitmap
        Dim h As Integer, w As Integer
        ' For example, a 100x60 image (width x height) takes the last branch: h = 60 * 48 / 100 =
        ' 28.8, stored as 29 in the Integer, and w = 48. A 30x90 image gives h = 48 and w = 16.
        If aBitmap.Height > aBitmap.Width Then
            h = 48
            w = (aBitmap.Width * 48) / aBitmap.Height
        ElseIf aBitmap.Height = aBitmap.Width Then
            h = 48
            w = 48
        ElseIf aBitmap.Height < aBitmap.Width Then
            h = (aBitmap.Height * 48) / aBitmap.Width
            w = 48
        End If
        bmpres = New Bitmap(aBitmap, w, h)


        bm2res = New Bitmap(48, 48)
        Dim g2 As Graphics = Graphics.FromImage(bm2res)
        g2.Clear(Color.Transparent)
        Dim x As Integer, y As Integer
        ' With w = 48 the image is drawn at x = 1. Otherwise it is centred, so w = 16 gives x =
        ' 16.
        If w >= 48 Then
            x = 1
        Else
            x = ((48 - w) / 2)
        End If
        If y >= 48 Then
            y = 1
        Else
            y = ((48 - h) / 2)
        End If
        ' Continuing the 100x60 example, the scaled image is drawn at x = 1 and y = (48 - 29) / 2
        ' = 9.5, which becomes 10 as an Integer.
        g2.DrawImage(bmpres, x, y)

        Return bm2res

    End Function

#End Region

#Region " Tree "

    ''' <summary>
    ''' Finishes either a rename of an existing node or the naming of a node that NewImageSet or
    ''' NewGroup just added. In both cases the folder on disk and the flag keys are changed to match
    ''' the new label.
    ''' </summary>
    Private Sub Tree_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles Tree.AfterLabelEdit

        If Not e.CancelEdit Then
            If Not _creatingnode Then
                ' An unchanged edit, with a Nothing label or the same text, leaves without renaming.
                If e.Label Is Nothing OrElse e.Label = e.Node.Text Then Exit Sub
                If e.Label <> e.Node.Text Then
                    e.Node.Text += "*"
                ElseIf _ceditnodemod Then
                    ' Label is unchanged, but the group was already marked as modified before the edit
                    e.Node.Text += "*"
                End If

                ' Update image set folders

                Dim curpath As String = CStr(e.Node.Tag)
                ' The new path is the parent folder plus the label. For example, renaming "Blue"
                ' in "...\Image Sets\Office" gives "...\Image Sets\Office\Blue2".
                Dim newpath As String = My.Computer.FileSystem.GetDirectoryInfo(curpath).Parent.FullName & "\" & e.Label

                e.Node.Tag = newpath

                ' RenameDirectory takes only the new name, not a full path. The node's Tag was
                ' already moved to the new path above.
                My.Computer.FileSystem.RenameDirectory(curpath, e.Label)

                ' A root node is a group, and the flag table has no group entries, only entries
                ' for its sets.
                If e.Node.Parent Is Nothing Then
                    ' A group's sets now lie in the renamed folder, so their paths and flags follow.
                    For Each n As TreeNode In e.Node.Nodes
                        ' Only the group part of the path changes. For example, with curpath
                        ' "...\Old" and child tag "...\Old\Blue", Mid from Len(curpath) + 1 gives
                        ' "\Blue", so the new key is "...\New\Blue". The entry is added under the
                        ' new key before the old key is removed, so its flags carry over.
                        Dim setpath As String = newpath & Mid(CStr(n.Tag), Len(curpath) + 1)
                        _imagesetsstate.Add(setpath, _imagesetsstate(CStr(n.Tag)))
                        _imagesetsstate.Remove(CStr(n.Tag))
                        n.Tag = setpath
                    Next
                Else
                    ' A set rename moves its single flag entry to the new key unchanged.
                    Dim z As String = _imagesetsstate.Item(curpath)
                    _imagesetsstate.Remove(curpath)
                    _imagesetsstate.Add(newpath, z)
                End If
                ' The selected set keeps pointing at its folder.
                If _curset <> "" AndAlso (_curset & "\").StartsWith(curpath & "\") Then _curset = newpath & Mid(_curset, Len(curpath) + 1)

                ' Appending "\" to both paths before comparing stops a rename of "...\Old" from
                ' also matching a selected set under "...\Older".
                _saved = False
                _ceditnodemod = False

            Else

                ' Create new node
                If e.Label = "" Then
                    ' Visual Basic compares Nothing as equal to "", so a placeholder left unnamed
                    ' is removed as well as one cleared on purpose. No folder was created for it.
                    e.Node.Remove()
                Else
                    ' A new root node becomes a group folder; a child node becomes a set inside
                    ' its parent group.
                    If e.Node.Parent Is Nothing Then
                        DoNewGroup(e.Node, e.Label)
                    Else
                        DoNewImageSet(e.Node, e.Label)
                    End If

                    e.Node.Text += "*"
                    _saved = False
                    bApply.Enabled = Not _saved
                End If
                ' Cleared only on the create path, after the label has been handled.
                _creatingnode = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Creates the set folder inside the parent group and fills it with six icons, 0.ico to 5.ico,
    ''' all made from the same built-in image-set icon. Each file gets the same eight-image layout
    ''' that ChangeImage writes.
    ''' </summary>
    Private Sub DoNewImageSet(ByVal aNode As TreeNode, ByVal aLabel As String)

        ' The parent group's Tag gives the folder, so the new set must sit under a group node.
        Dim fullpath As String = CStr(aNode.Parent.Tag) & "\" & aLabel

        My.Computer.FileSystem.CreateDirectory(fullpath)

        Dim bm As Drawing.Icon
        Dim f As vbAccelerator.Components.Win32.IconDeviceImage
        Dim f2 As vbAccelerator.Components.Win32.IconDeviceImage
        Dim f3 As vbAccelerator.Components.Win32.IconDeviceImage
        Dim f4 As vbAccelerator.Components.Win32.IconDeviceImage
        Dim f5 As vbAccelerator.Components.Win32.IconDeviceImage
        Dim f6 As vbAccelerator.Components.Win32.IconDeviceImage
        Dim f7 As vbAccelerator.Components.Win32.IconDeviceImage
        Dim f8 As vbAccelerator.Components.Win32.IconDeviceImage
        Dim g As vbAccelerator.Components.Win32.IconEx
        Dim p As Drawing.Image

        Dim file As System.IO.FileStream
        Dim writer As System.IO.BinaryWriter

        Dim j As Integer = 0

        ' j runs from 0 to 5, one pass for each of the six icon files that RefreshSelectedImageSet
        ' and SetImageSetTip later open.
        Do Until j > 5
            Dim i As Integer = j

            ' A fresh bitmap is made from the resource on each pass, so every file starts from the
            ' same source image.
            Dim bm2 As System.Drawing.Bitmap = New Bitmap(My.Resources.CommonIcons.imageset)

            p = bm2
            bm = Drawing.Icon.FromHandle(bm2.GetHicon)

            file = New IO.FileStream(fullpath & "\" & i & ".ico", IO.FileMode.Create)
            writer = New System.IO.BinaryWriter(file)
            bm.Save(file)
            writer.Close()

            g = New vbAccelerator.Components.Win32.IconEx(fullpath & "\" & i & ".ico")

            ' As in ChangeImage, the image written by Icon.Save is dropped and replaced by the
            ' eight sized images.
            g.Items.RemoveAt(0)

            f = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(48, 48), Windows.Forms.ColorDepth.Depth32Bit)
            f.IconImage = New Drawing.Bitmap(p, 48, 48)
            g.Items.Add(f)

            f2 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(36, 36), Windows.Forms.ColorDepth.Depth32Bit)
            f2.IconImage = New Drawing.Bitmap(p, 36, 36)
            g.Items.Add(f2)

            f3 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(24, 24), Windows.Forms.ColorDepth.Depth32Bit)
            f3.IconImage = New Drawing.Bitmap(p, 24, 24)
            g.Items.Add(f3)

            f4 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(16, 16), Windows.Forms.ColorDepth.Depth32Bit)
            f4.IconImage = New Drawing.Bitmap(p, 16, 16)
            g.Items.Add(f4)

            f5 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(48, 48), Windows.Forms.ColorDepth.Depth8Bit)
            f5.IconImage = New Drawing.Bitmap(p, 48, 48)
            g.Items.Add(f5)

            f6 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(36, 36), Windows.Forms.ColorDepth.Depth8Bit)
            f6.IconImage = New Drawing.Bitmap(p, 36, 36)
            g.Items.Add(f6)

            f7 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(24, 24), Windows.Forms.ColorDepth.Depth8Bit)
            f7.IconImage = New Drawing.Bitmap(p, 24, 24)
            g.Items.Add(f7)

            f8 = New vbAccelerator.Components.Win32.IconDeviceImage(New Drawing.Size(16, 16), Windows.Forms.ColorDepth.Depth8Bit)
            f8.IconImage = New Drawing.Bitmap(p, 16, 16)
            g.Items.Add(f8)

            g.Save(fullpath & "\" & i & ".ico")

            j += 1
        Loop

        aNode.Tag = fullpath

        ' Index 2 is the fixed new-set image, because no image list entry is added for this set.
        aNode.ImageIndex = 2
        aNode.SelectedImageIndex = 2
        aNode.Text += "*"

        ' The "1" at index 0 marks the set as new, which the node-marker check in
        ' UpdateModStatusUI picks up. Dictionary.Add throws if a set at the same path is already
        ' tracked, for example a same-named set in this group.
        _imagesetsstate.Add(fullpath, "1|0|0|0|0|0|0")

        Tree.SelectedNode = aNode

    End Sub

    ''' <summary>
    ''' Makes an empty group folder directly under Image Sets. No flag entry is added, because flags
    ''' are kept only for sets.
    ''' </summary>
    Private Sub DoNewGroup(ByVal aNode As TreeNode, ByVal aLabel As String)

        Dim fullpath As String = System.Windows.Forms.Application.StartupPath & "\Graphics\Image Sets\" & aLabel

        My.Computer.FileSystem.CreateDirectory(fullpath)

        aNode.Tag = fullpath

        aNode.ImageIndex = 0
        aNode.SelectedImageIndex = 1
        aNode.Text += "*"

        Tree.SelectedNode = aNode

    End Sub

    ''' <summary>
    ''' Keeps _curset, _curgroup and _curnode in step with the selected node, then reloads or clears
    ''' the image buttons.
    ''' </summary>
    Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect

        ' During a drag, DragOver moves the selection across hovered nodes, and this check keeps
        ' those moves from loading each one.
        If Not _dragdrop Then
            ' Selecting a group clears the set state and disables the image buttons and name box.
            If e.Node.Parent Is Nothing Then
                _curset = ""
                _curgroup = CStr(e.Node.Tag)
                _curnode = Nothing

                RefreshSelectedImageSet(False)
            Else
                _curset = CStr(e.Node.Tag)
                _curgroup = CStr(e.Node.Parent.Tag)
                _curnode = e.Node

                ' Markers are refreshed for this set before its images load.
                UpdateSelectedImageSetModStatusUI()

                RefreshSelectedImageSet(True)
                SetImageSetTips()
            End If
        End If

    End Sub

    Private Sub Tree_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles Tree.BeforeLabelEdit

        If Not _creatingnode Then
            If e.Node.Parent Is Nothing Then
                If e.Node.Text.EndsWith("*") Then
                    ' We are renaming a new group that has "*" appended to the node since it's needed to distinguish between unsaved and saved nodes. We'll want to give the next edit a chance to append "*"
                    _ceditnodemod = True
                End If
            End If

            If e.Node.Text.EndsWith("*") Then e.Node.Text = e.Node.Text.Substring(0, Len(e.Node.Text) - 1)
        End If

    End Sub

    ''' <summary>
    ''' False blanks and disables the six image buttons and the name box and strips their markers.
    ''' True loads the selected set's six icons at 48x48 and its folder name.
    ''' </summary>
    Private Sub RefreshSelectedImageSet(ByVal aValue As Boolean)

        If Not aValue Then

            b0.Image = Nothing
            b1.Image = Nothing
            b2.Image = Nothing
            b3.Image = Nothing
            b4.Image = Nothing
            b5.Image = Nothing

            b0.Enabled = False
            b1.Enabled = False
            b2.Enabled = False
            b3.Enabled = False
            b4.Enabled = False
            b5.Enabled = False

            If b0.Text.EndsWith("*") Then b0.Text = b0.Text.Substring(0, Len(b0.Text) - 1)
            If b1.Text.EndsWith("*") Then b1.Text = b1.Text.Substring(0, Len(b1.Text) - 1)
            If b2.Text.EndsWith("*") Then b2.Text = b2.Text.Substring(0, Len(b2.Text) - 1)
            If b3.Text.EndsWith("*") Then b3.Text = b3.Text.Substring(0, Len(b3.Text) - 1)
            If b4.Text.EndsWith("*") Then b4.Text = b4.Text.Substring(0, Len(b4.Text) - 1)
            If b5.Text.EndsWith("*") Then b5.Text = b5.Text.Substring(0, Len(b5.Text) - 1)

            tName.Text = ""
            tName.Enabled = False

            If lISName.Text.EndsWith("*") Then lISName.Text = lISName.Text.Substring(0, Len(lISName.Text) - 1)

        Else

            ' A missing icon file in the set folder makes this constructor throw.
            b0.Image = New System.Drawing.Icon(_curset & "\0.ico", 48, 48).ToBitmap
            b1.Image = New System.Drawing.Icon(_curset & "\1.ico", 48, 48).ToBitmap
            b2.Image = New System.Drawing.Icon(_curset & "\2.ico", 48, 48).ToBitmap
            b3.Image = New System.Drawing.Icon(_curset & "\3.ico", 48, 48).ToBitmap
            b4.Image = New System.Drawing.Icon(_curset & "\4.ico", 48, 48).ToBitmap
            b5.Image = New System.Drawing.Icon(_curset & "\5.ico", 48, 48).ToBitmap

            b0.Enabled = True
            b1.Enabled = True
            b2.Enabled = True
            b3.Enabled = True
            b4.Enabled = True
            b5.Enabled = True

            ' _userinput is False here unless tName has focus, so setting the text does not rename
            ' the folder.
            tName.Text = My.Computer.FileSystem.GetDirectoryInfo(_curset).Name
            tName.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Only typing while the box has focus counts as a rename request.
    ''' </summary>
    Private Sub tName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tName.GotFocus

        _userinput = True

    End Sub

    Private Sub tName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tName.LostFocus

        _userinput = False

    End Sub

    ''' <summary>
    ''' Each change to the text renames the selected set's folder, so typing "Abc" renames the
    ''' folder three times, once per character.
    ''' </summary>
    Private Sub tName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tName.TextChanged

        If _userinput Then
            Tree.SelectedNode.Text = tName.Text & "*"
            ' The new path is the folder's parent plus the typed text. RenameDirectory is given
            ' only the new name.
            Dim newpath As String = My.Computer.FileSystem.GetDirectoryInfo(_curset).Parent.FullName & "\" & tName.Text
            My.Computer.FileSystem.RenameDirectory(_curset, tName.Text)
            ' The set's node, flags and current path follow the folder, so the next keystroke
            ' renames it again.
            Tree.SelectedNode.Tag = newpath
            _imagesetsstate.Add(newpath, _imagesetsstate(_curset))
            _imagesetsstate.Remove(_curset)
            _curset = newpath
            _saved = False
            bApply.Enabled = Not _saved
        End If

    End Sub

#End Region

#Region " Buttons "

    Private Sub bNewImageSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNewImageSet.Click

        NewImageSet()

    End Sub

    Private Sub NewImageSet()

        ' With nothing selected there is no group for the new set.
        If Tree.SelectedNode Is Nothing Then Exit Sub

        ' Set before BeginEdit, so BeforeLabelEdit leaves the empty text alone and AfterLabelEdit
        ' takes the create path.
        _creatingnode = True

        Dim newNode As New TreeNode("", 0, 0)
        With newNode
            .ImageIndex = 2
            .SelectedImageIndex = 2
        End With

        Dim t As TreeNode

        ' The new set goes into the selected group, or into the parent group of the selected set.
        If Tree.SelectedNode.Parent Is Nothing Then
            t = Tree.SelectedNode
        Else
            t = Tree.SelectedNode.Parent
        End If

        t.Nodes.Add(newNode)

        ' The new node is the group's last child, so this index finds it for scrolling and
        ' editing.
        Dim index As Integer = t.GetNodeCount(False) - 1
        t.Nodes(index).EnsureVisible()
        t.Nodes(index).BeginEdit()

    End Sub

    Private Sub bNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNewGroup.Click

        NewGroup()

    End Sub

    ''' <summary>
    ''' Adds an empty root node and starts editing it. AfterLabelEdit then creates the folder, or
    ''' removes the node when the name is left empty.
    ''' </summary>
    Private Sub NewGroup()

        _creatingnode = True

        Dim newNode As New TreeNode("", 0, 0)

        Tree.Nodes.Add(newNode)

        ' The last root node is the one just added, so GetNodeCount(False) - 1 finds it.
        Tree.Nodes(Tree.GetNodeCount(False) - 1).BeginEdit()

    End Sub

    Private Sub bDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDelete.Click

        Delete()

    End Sub

#End Region

    ''' <summary>
    ''' Builds the preview tooltip for button aButton from its icon file at 16, 24, 32 and 48
    ''' pixels. The file path comes from _curset, so a set must be selected.
    ''' </summary>
    Private Sub SetImageSetTip(ByVal aButton As Integer)

        Dim i16 As System.Drawing.Icon = New System.Drawing.Icon(_curset & "\" & aButton & ".ico", New System.Drawing.Size(16, 16))
        Dim i24 As System.Drawing.Icon = New System.Drawing.Icon(_curset & "\" & aButton & ".ico", New System.Drawing.Size(24, 24))
        Dim i32 As System.Drawing.Icon = New System.Drawing.Icon(_curset & "\" & aButton & ".ico", New System.Drawing.Size(32, 32))
        Dim i48 As System.Drawing.Icon = New System.Drawing.Icon(_curset & "\" & aButton & ".ico", New System.Drawing.Size(48, 48))

        ' Each icon's top is placed so every centre sits at y = 24: 16 + 8, 12 + 12, 8 + 16 and 0
        ' + 24. Size labels go below at y = 50 on the 68-pixel-high canvas.
        Dim bm2 As System.Drawing.Bitmap = New Bitmap(192, 68)
        Dim g2 As Graphics = Graphics.FromImage(bm2)

        g2.DrawIcon(i16, 16, 16)
        g2.DrawIcon(i24, 60, 12)
        g2.DrawIcon(i32, 104, 8)
        g2.DrawIcon(i48, 144, 0)


        g2.DrawString("16x16", New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point), Brushes.Black, 6, 50)
        g2.DrawString("24x24", New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point), Brushes.Black, 54, 50)
        g2.DrawString("32x32", New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point), Brushes.Black, 102, 50)
        g2.DrawString("48x48", New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point), Brushes.Black, 150, 50)

        ' The button number matches the file number, so aButton 0 reads 0.ico and sets b0's
        ' tooltip.
        Select Case aButton
            Case 0
                STip.SetSuperTooltip(b0, New DevComponents.DotNetBar.SuperTooltipInfo("Preview", "To change this image, click the button", "", bm2, My.Resources.CommonIcons.tip, DevComponents.DotNetBar.eTooltipColor.Yellow))
            Case 1
                STip.SetSuperTooltip(b1, New DevComponents.DotNetBar.SuperTooltipInfo("Preview", "To change this image, click the button", "", bm2, My.Resources.CommonIcons.tip, DevComponents.DotNetBar.eTooltipColor.Yellow))
            Case 2
                STip.SetSuperTooltip(b2, New DevComponents.DotNetBar.SuperTooltipInfo("Preview", "To change this image, click the button", "", bm2, My.Resources.CommonIcons.tip, DevComponents.DotNetBar.eTooltipColor.Yellow))
            Case 3
                STip.SetSuperTooltip(b3, New DevComponents.DotNetBar.SuperTooltipInfo("Preview", "To change this image, click the button", "", bm2, My.Resources.CommonIcons.tip, DevComponents.DotNetBar.eTooltipColor.Yellow))
            Case 4
                STip.SetSuperTooltip(b4, New DevComponents.DotNetBar.SuperTooltipInfo("Preview", "To change this image, click the button", "", bm2, My.Resources.CommonIcons.tip, DevComponents.DotNetBar.eTooltipColor.Yellow))
            Case 5
                STip.SetSuperTooltip(b5, New DevComponents.DotNetBar.SuperTooltipInfo("Preview", "To change this image, click the button", "", bm2, My.Resources.CommonIcons.tip, DevComponents.DotNetBar.eTooltipColor.Yellow))
        End Select
    End Sub

    ''' <summary>
    ''' Used after a set is selected, because all six images have changed.
    ''' </summary>
    Private Sub SetImageSetTips()
        For i As Integer = 0 To 5
            SetImageSetTip(i)
        Next
    End Sub

    ''' <summary>
    ''' Deletes the selected group with all its sets, or a single set, both from the tree and from
    ''' disk. Nothing happens when no node is selected.
    ''' </summary>
    Private Sub Delete()

        If Not Tree.SelectedNode Is Nothing Then
            If Tree.SelectedNode.Parent Is Nothing Then
                Dim r As System.Windows.Forms.DialogResult
                ' When the prompt is skipped, r is Yes, so the delete goes ahead.
                If _
                    My.Settings.UIShowConfirmations AndAlso Messages.Default.DeleteISGroupShow Then
                    Dim resp As DialogResultEx = SharedGUI.ShowMessage("", "You are attempting to delete an image set group." & vbNewLine & "Doing so will delete the image set group, and all image sets that are contained in this group!" & vbNewLine & "Are you sure you want to proceed?", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Exclamation, True, Me)

                    ' Turning off the prompt stores the answer that was given.
                    If resp.DontShowAgain Then
                        Messages.Default.DeleteISGroupShow = False
                        Messages.Default.DeleteISGroupAnswer = resp.Result
                    End If

                    r = resp.Result
                Else
                    r = Windows.Forms.DialogResult.Yes
                End If

                If r = Windows.Forms.DialogResult.No Then
                    Me.Refresh()
                Else
                    Dim imageset As String = CStr(Tree.SelectedNode.Tag)

                    ' Each child set's flag entry is removed before the node goes, while its Tag
                    ' can still be read.
                    For i As Integer = 0 To Tree.SelectedNode.Nodes.Count - 1
                        _imagesetsstate.Remove(CStr(Tree.SelectedNode.Nodes(i).Tag))
                    Next

                    Tree.SelectedNode.Remove()

                    ' The folder is deleted after the node is removed. Cancel can still bring it
                    ' back from the backup.
                    My.Computer.FileSystem.DeleteDirectory(imageset, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    _saved = False

                    bApply.Enabled = Not _saved
                End If
            Else
                Dim r2 As System.Windows.Forms.DialogResult
                ' Same confirmation rules as a group delete, but with the set-specific prompt
                ' setting.
                If My.Settings.UIShowConfirmations AndAlso Messages.Default.DeleteISShow Then
                    Dim resp As DialogResultEx = SharedGUI.ShowMessage("", "You are attempting to delete an image set." & vbNewLine & "After you delete it, it will no longer appear in the image sets list." & vbNewLine & "Are you sure you want to proceed?", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Exclamation, True, Me)

                    If resp.DontShowAgain Then
                        Messages.Default.DeleteISShow = False
                        Messages.Default.DeleteISAnswer = resp.Result
                    End If

                    r2 = resp.Result
                Else
                    r2 = Windows.Forms.DialogResult.Yes
                End If

                If r2 = Windows.Forms.DialogResult.No Then
                    Me.Refresh()
                Else
                    Dim imageset As String = CStr(Tree.SelectedNode.Tag)

                    ' Only the set's own flag entry is removed; its group is unchanged.
                    _imagesetsstate.Remove(imageset)

                    Tree.SelectedNode.Remove()

                    My.Computer.FileSystem.DeleteDirectory(imageset, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    _saved = False

                    bApply.Enabled = Not _saved
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Completes a drag of a set onto a group. The target is read from SelectedNode, which DragOver
    ''' kept on the hovered node. The folder is moved or copied on disk, and a new node replaces the
    ''' dragged one.
    ''' </summary>
    Private Sub Tree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragDrop
        ' Cleared before the selection change at the end, so AfterSelect loads the dropped set.
        ' ItemDrag also sees the flag already cleared.
        _dragdrop = False

        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If

        Dim treeView1 As System.Windows.Forms.TreeView = _
            CType(sender, System.Windows.Forms.TreeView)

        Dim selectedNode As System.Windows.Forms.TreeNode = _
            CType(e.Data.GetData("System.Windows.Forms.TreeNode"),  _
            System.Windows.Forms.TreeNode)

        Dim newNode As System.Windows.Forms.TreeNode = _
            treeView1.SelectedNode

        ' New path of the image set: Graphics\Image Sets\<group>\<image set>

        Dim newpath As String = CStr(newNode.Tag) + "\" + My.Computer.FileSystem.GetDirectoryInfo(CStr(selectedNode.Tag)).Name

        ' A KeyState of exactly 8, the Ctrl bit with no other key or mouse bit, picks a copy;
        ' anything else moves.
        If e.KeyState = 8 Then
            ' Copy
            _imagesetsstate.Add(newpath, "1|0|0|0|0|0|0")
            My.Computer.FileSystem.CopyDirectory(CStr(selectedNode.Tag), newpath)

        Else
            ' Move
            _imagesetsstate.Remove(CStr(selectedNode.Tag))
            ' The set at its new path is flagged "1" as new, so it gets a node marker like a
            ' freshly created set.
            _imagesetsstate.Add(newpath, "1|0|0|0|0|0|0")
            My.Computer.FileSystem.MoveDirectory(CStr(selectedNode.Tag), newpath)

            ' The dragged node leaves the tree but can still be read below for its text and
            ' images.
            selectedNode.Remove()

        End If
        _saved = False
        bApply.Enabled = Not _saved


        ' A new node is built, not the old one reattached, so it carries the new path as its Tag.
        Dim dropnode As New TreeNode
        dropnode.Tag = newpath

        If Strings.Right(selectedNode.Text, 1) = "*" Then
            ' We're moving/copying a node that hasn't been reviewed that has "*" appended to its text. We need to make sure the destination is the same too!
            dropnode.Text = Strings.Left(selectedNode.Text, Len(selectedNode.Text) - 1)
        Else
            dropnode.Text = selectedNode.Text
        End If


        ' Keeps the set's own image list icon, so the node looks the same in its new group.
        dropnode.ImageIndex = selectedNode.ImageIndex
        dropnode.SelectedImageIndex = selectedNode.SelectedImageIndex

        ' With no selected node, the drop adds a root node.
        If newNode Is Nothing Then
            treeView1.Nodes.Add(dropnode)
        Else
            newNode.Nodes.Add(dropnode)
        End If

        dropnode.EnsureVisible()

        ' With _dragdrop already False, this raises AfterSelect, which points _curset at newpath
        ' and loads the images from there.
        treeView1.SelectedNode = dropnode


    End Sub

#Region " Drag&Drop "

    ''' <summary>
    ''' Only dragged TreeNode data is accepted; Ctrl alone chooses Copy, and anything else chooses
    ''' Move.
    ''' </summary>
    Private Sub Tree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragEnter

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            If e.KeyState = 8 Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Tracks the node under the cursor as the drop target and sets the drag effect.
    ''' </summary>
    Private Sub Tree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragOver
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If

        Dim TV As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)

        ' Find the drop point according to current location of the cursor

        Dim TVP As TreeView = CType(sender, TreeView)
        Dim clientPt As Point = TVP.PointToClient(New Point(e.X, e.Y))
        ' GetNodeAt needs client coordinates, and DragEventArgs gives screen coordinates, hence
        ' the PointToClient above.
        Dim dropNode As TreeNode = TV.GetNodeAt(clientPt)

        ' DragOver selects the node under the cursor, because DragDrop reads its target from
        ' SelectedNode. Empty space selects nothing, because Mono's tree throws on the next mouse
        ' move of a drag when the selection is cleared.
        If dropNode IsNot Nothing AndAlso TV.SelectedNode IsNot dropNode Then

            ' Found a new drop point, set that node as selected.
            TV.SelectedNode = dropNode

            ' Get the currently dragged node.
            Dim selectedNode As System.Windows.Forms.TreeNode = _
                CType(e.Data.GetData("System.Windows.Forms.TreeNode"),  _
                System.Windows.Forms.TreeNode)

            ' Make sure a node can't be dropped onto itself or one of its own child nodes.
            While dropNode IsNot Nothing
                If dropNode Is selectedNode Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If
                ' Walking up the parents stops a drop onto the dragged node itself or anything
                ' below it.
                dropNode = dropNode.Parent
            End While
        ElseIf dropNode IsNot Nothing AndAlso dropNode.Parent Is Nothing Then
            ' Dragging over ISGroup
            If e.KeyState = 8 Then
                ' This branch runs only once the hovered node is already selected, and only a
                ' group accepts the drop here. A selected set or empty space falls to the Else and
                ' gets None.
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If

        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Starts a drag for set nodes only; DoDragDrop returns after the drop or the cancel.
    ''' </summary>
    Private Sub Tree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles Tree.ItemDrag
        ' Set before DoDragDrop so AfterSelect ignores the selection changes DragOver makes while
        ' the drag runs.
        _dragdrop = True

        If TypeOf e.Item Is TreeNode AndAlso CType(e.Item, TreeNode).Parent IsNot Nothing Then
            DoDragDrop(e.Item, DragDropEffects.All)
        End If

        ' A group that is not dragged, or a drag that ends with no drop, still clears the flag, and
        ' the dragged node is selected again in place of the last node hovered.
        If _dragdrop Then
            _dragdrop = False
            Tree.SelectedNode = CType(e.Item, TreeNode)
        End If

    End Sub

#End Region

#Region " Tree tooltip "

    ''' <summary>
    ''' Hides the custom node tooltip when the pointer leaves the tree.
    ''' </summary>
    Private Sub Tree_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree.MouseLeave
        MiscFunctions.HideTip()
    End Sub

    ''' <summary>
    ''' Stored here because NodeMouseHover does not give a position, and the tip is placed at the
    ''' last known point.
    ''' </summary>
    Private Sub Tree_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree.MouseMove
        _p = e.Location
    End Sub

    ''' <summary>
    ''' Shows a preview tooltip with a 48-pixel preview of the hovered set, built from its folder
    ''' path. A group node only hides any tip already shown.
    ''' </summary>
    Private Sub Tree_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles Tree.NodeMouseHover

        MiscFunctions.HideTip()
        If e.Node.Parent IsNot Nothing Then
            MiscFunctions.ShowTip(e.Node.Text, "", "You can move this image set into a different group" & vbNewLine & "by dragging it and dropping it on the destination group", MiscFunctions.CreatePreviewImageForImageSet(CStr(e.Node.Tag), 48), My.Resources.CommonIcons.tip, Tree.PointToScreen(_p))
        End If
    End Sub

    ''' <summary>
    ''' Hides the tree tooltip before a button tooltip appears, so the two do not show together.
    ''' </summary>
    Private Sub STip_BeforeTooltipDisplay(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTooltipEventArgs) Handles STip.BeforeTooltipDisplay
        MiscFunctions.HideTip()
    End Sub

#End Region

    ''' <summary>
    ''' Starts a label edit on the selected node. BeforeLabelEdit strips its "*", and AfterLabelEdit
    ''' renames the folder.
    ''' </summary>
    Private Sub bRename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bRename.Click

        Tree.SelectedNode.BeginEdit()

    End Sub

    Private Sub bHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bHelp.Click

        SharedGUI.OpenHelpSection("ImageSetManager")

    End Sub

    ''' <summary>
    ''' Only a selected set, not a group, can become the default; its folder path is turned into the
    ''' index stored in settings.
    ''' </summary>
    Private Sub bDefaultIS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bDefaultIS.Click

        If Not Tree.SelectedNode Is Nothing AndAlso Not Tree.SelectedNode.Parent Is Nothing Then
            My.Settings.UIDefaultImageSet = MiscFunctions.GetImageSetIndexFromPath(CStr(Tree.SelectedNode.Tag))
        End If

    End Sub
End Class
