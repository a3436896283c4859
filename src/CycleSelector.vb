' Runs a cycle picker panel: a grouped, checkable ListView of the cycles in Main.vCycles, a colour
' palette, and buttons that check whole groups, recolour, rename, edit, delete or mark a cycle for
' alerts. Each list item keeps its cycle key in Tag. Item i shows either plain swatch i or its
' star-marked copy at i plus the item count, both held in one shared ImageList, so every add,
' remove or recolour must keep both halves of that list aligned. Check changes are reported
' through SelectedCyclesChanged with the keys of the checked items. The flags _init, _me and
' _supressevent decide when an item check raises that event, and ButtonsState recomputes the
' toolbar after each change.
Imports Valmelor.Bio

Friend Class CycleSelector

    ''' <summary>
    ''' While True, item checks do not raise SelectedCyclesChanged. Init and the SelectedCycles
    ''' setter set it around their own programmatic checking.
    ''' </summary>
    Private _init As Boolean = True
    ''' <summary>
    ''' Holds 2N images for N cycles. Indexes 0 to N-1 are plain swatches in vCycles order, and N to
    ''' 2N-1 are the same swatches with a star drawn on them.
    ''' </summary>
    Private LIL As ImageList
    ''' <summary>
    ''' Last mouse position inside the list, in list coordinates. The hover tooltip is placed from
    ''' it.
    ''' </summary>
    Private _p As Point
    ''' <summary>
    ''' True while ButtonsState is writing button states. A group button clicked in that window
    ''' toggles only itself and leaves the list items alone.
    ''' </summary>
    Private _isbs As Boolean = False
    ''' <summary>
    ''' True while the mouse is over the list, or while a group button handler is checking items.
    ''' list_ItemChecked ignores checks made at any other time.
    ''' </summary>
    Private _me As Boolean = False

    ''' <summary>
    ''' Palette of 5 rows by 8 columns, indexed (row, column). Rows run from the lightest tints to
    ''' the darkest shades, and column 0 holds the greys. InitColorSelector maps the palette buttons
    ''' onto it.
    ''' </summary>
    Private _colors(4, 7) As Color

    Friend Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _colors(0, 0) = Color.FromArgb(224, 224, 224)
        _colors(0, 1) = Color.FromArgb(255, 192, 192)
        _colors(0, 2) = Color.FromArgb(255, 224, 192)
        _colors(0, 3) = Color.FromArgb(255, 255, 192)
        _colors(0, 4) = Color.FromArgb(192, 255, 192)
        _colors(0, 5) = Color.FromArgb(192, 255, 255)
        _colors(0, 6) = Color.FromArgb(192, 192, 255)
        _colors(0, 7) = Color.FromArgb(255, 192, 255)

        _colors(1, 0) = Color.FromArgb(192, 192, 192)
        _colors(1, 1) = Color.FromArgb(255, 128, 128)
        _colors(1, 2) = Color.FromArgb(255, 192, 128)
        _colors(1, 3) = Color.FromArgb(255, 255, 128)
        _colors(1, 4) = Color.FromArgb(128, 255, 128)
        _colors(1, 5) = Color.FromArgb(128, 255, 255)
        _colors(1, 6) = Color.FromArgb(128, 128, 255)
        _colors(1, 7) = Color.FromArgb(255, 128, 255)

        _colors(2, 0) = Color.FromArgb(128, 128, 128)
        _colors(2, 1) = Color.FromArgb(255, 0, 0)
        _colors(2, 2) = Color.FromArgb(255, 128, 0)
        _colors(2, 3) = Color.Yellow
        _colors(2, 4) = Color.Lime
        _colors(2, 5) = Color.Cyan
        _colors(2, 6) = Color.Blue
        _colors(2, 7) = Color.Fuchsia

        _colors(3, 0) = Color.FromArgb(64, 64, 64)
        _colors(3, 1) = Color.FromArgb(192, 0, 0)
        _colors(3, 2) = Color.FromArgb(192, 64, 0)
        _colors(3, 3) = Color.FromArgb(192, 192, 0)
        _colors(3, 4) = Color.FromArgb(0, 192, 0)
        _colors(3, 5) = Color.FromArgb(0, 192, 192)
        _colors(3, 6) = Color.FromArgb(0, 0, 192)
        _colors(3, 7) = Color.FromArgb(192, 0, 192)

        _colors(4, 0) = Color.FromArgb(0, 0, 0)
        _colors(4, 1) = Color.FromArgb(128, 0, 0)
        _colors(4, 2) = Color.FromArgb(128, 64, 0)
        _colors(4, 3) = Color.Olive
        _colors(4, 4) = Color.Green
        _colors(4, 5) = Color.Teal
        _colors(4, 6) = Color.Navy
        _colors(4, 7) = Color.Purple

        ' Init runs last because it needs the palette filled for InitColorSelector and the
        ' designer controls already created.
        Init()

    End Sub

    ''' <summary>
    ''' Returns a square bitmap of aSize pixels filled with one colour. It serves both as a list
    ''' swatch and as a palette button image.
    ''' </summary>
    Private Function CreateColorSample(ByVal vColor As Color, Optional ByVal aSize As Integer = 14) As Image
        Dim bmp As New Bitmap(aSize, aSize)
        With Graphics.FromImage(bmp)
            .Clear(vColor)
            .Flush()
        End With
        Return bmp
    End Function

    ''' <summary>
    ''' Picks, for each item cx, plain image cx or starred image cx plus Count. The starred one is
    ''' used only when the global alerter option is on and that cycle has AlerterVisible set. This
    ''' relies on the image order matching the item order.
    ''' </summary>
    Friend Sub ToggleAlerterImages()
        Dim c As Cycle
        For cx As Integer = 0 To (list.Items.Count - 1)
            c = Main.vCycles.Item(list.Items.Item(cx).Tag)
            If Main.vo_AlerterEnabled Then
                If c.AlerterVisible Then
                    list.Items(cx).ImageIndex = cx + list.Items.Count
                Else
                    list.Items(cx).ImageIndex = cx
                End If
            Else
                list.Items(cx).ImageIndex = cx
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the image list, the columns, the groups and the items from Main.vCycles. _init
    ''' stays True throughout, so the initial checks do not fire SelectedCyclesChanged.
    ''' </summary>
    Friend Sub Init()
        _init = True
        ' Keeps the same width offsets as the Resize handler.
        LabelItem3.Width = Me.Width - 125
        Bar.Width = Me.Width - 2

        LIL = New ImageList
        With LIL
            .ImageSize = New System.Drawing.Size(14, 14)
            .ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            ' The plain swatches are added in vCycles enumeration order. The items below are added
            ' in that same order, so item i and image i refer to the same cycle.
            For Each vKVP As KeyValuePair(Of Integer, Bio.Cycle) In Main.vCycles
                .Images.Add(CreateColorSample(vKVP.Value.Color, 14))
            Next
            Dim img As Image
            ' The upper bound is evaluated once, when Count is still N, so this loop appends
            ' exactly N starred copies and never revisits them. With 20 cycles, images 20 to 39
            ' become the starred versions of 0 to 19.
            For ix As Integer = 0 To LIL.Images.Count - 1

                img = LIL.Images(ix)
                Dim g As Graphics = Graphics.FromImage(img)

                ' The star is drawn at offset (7,1), in the right half of the 14-pixel swatch, and
                ' the result is appended as a new image. The plain image at ix stays in place.
                g.DrawImage(My.Resources.CommonIcons.star, 7, 1)
                LIL.Images.Add(img)

            Next
        End With

        With list

            .SmallImageList = LIL
            .Items.Clear()
            .Groups.Clear()
            .Columns.Clear()
            .Columns.Add("Cycle", "Cycle", 130)
            .Columns.Add("Period", "Period", 85)
            .Groups.Add("g1", "Primary Rhythms")
            .Groups.Add("g2", "Secondary Rhythms")
            .Groups.Add("g3", "I-Ching")
            ' Groups are displayed in the order they are added, so Intuitive Patterns (g6) appears
            ' before the two custom groups even though its key is higher.
            .Groups.Add("g6", "Intuitive Patterns")
            .Groups.Add("g4", "Custom Period-Based")
            .Groups.Add("g5", "Custom Cycles-Based")
            ' Each group's Tag repeats its key. The group buttons compare an item's Group.Tag
            ' against these strings.
            For gi As Integer = 1 To 6
                .Groups.Item("g" & gi).Tag = "g" & gi
            Next

            Dim i As Integer = -1

            For Each vKVP As KeyValuePair(Of Integer, Bio.Cycle) In Main.vCycles

                i += 1
                ' A zero-length period is shown as "-". Any other period is shown as
                ' days.hours:minutes; for example 23 days 6 hours 5 minutes becomes "23.06:05".
                If vKVP.Value.Period.TotalDays <> 0 Then
                    ' The group is chosen as "g" plus the cycle's Type value, so that value must
                    ' map onto one of the six keys added above.
                    .Items.Add(New ListViewItem(New String() {vKVP.Value.Name, vKVP.Value.Period.Days & "." & Format(vKVP.Value.Period.Hours, "00.") & ":" & Format(vKVP.Value.Period.Minutes, "00.")}, .Groups.Item("g" & vKVP.Value.Type)))
                Else
                    .Items.Add(New ListViewItem(New String() {vKVP.Value.Name, "-"}, .Groups.Item("g" & vKVP.Value.Type)))
                End If
                ' The position i matches the item's place in Items because items are only appended
                ' in this loop. Tag holds the vCycles key, and every other member looks the cycle
                ' up through it.
                .Items.Item(i).Tag = vKVP.Key
                .Items.Item(i).ImageIndex = i
                ' Only the Primary cycles start out checked.
                If vKVP.Value.Type = CycleType.Primary Then
                    .Items.Item(i).Checked = True
                End If
            Next
        End With

        InitColorSelector()

        ToggleAlerterImages()
        _init = False

        ButtonsState()
    End Sub

    ''' <summary>
    ''' Walks the palette containers in order. The x-th child container becomes palette row x-1 and
    ''' its y-th button becomes column y-1, so the layout must have at most 5 containers with at
    ''' most 8 buttons each. Each button gets its Color in Tag, a swatch image, and the click and
    ''' hover handlers.
    ''' </summary>
    Private Sub InitColorSelector()

        Dim xi As Integer = 0
        Dim yi As Integer = 0
        For Each bi As DevComponents.DotNetBar.BaseItem In ItemContainer3.SubItems
            If TypeOf bi Is DevComponents.DotNetBar.ItemContainer Then
                xi += 1
                yi = 0
                For Each ci As DevComponents.DotNetBar.ButtonItem In CType(bi, DevComponents.DotNetBar.ItemContainer).SubItems
                    yi += 1
                    ci.Checked = False
                    ci.Tag = _colors(xi - 1, yi - 1)
                    ci.Image = CreateColorSample(_colors(xi - 1, yi - 1), 14)
                    AddHandler ci.Click, AddressOf ColorButtonClickHandler
                    AddHandler ci.MouseEnter, AddressOf ColorButtonMouseEnterHandler
                Next
            End If
        Next

    End Sub

    Private Sub ColorButtonClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Tag was set to the button's palette colour in InitColorSelector.
        SetColor(CType(sender, DevComponents.DotNetBar.ButtonItem).Tag)
    End Sub

    Private Sub ColorButtonMouseEnterHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim vc As Color = CType(sender, DevComponents.DotNetBar.ButtonItem).Tag
        ' The tooltip is built on the first hover and then reused. It shows the colour name and
        ' its RGB components.
        If STip.GetSuperTooltip(CType(sender, DevComponents.DotNetBar.ButtonItem)) Is Nothing Then
            STip.SetSuperTooltip(CType(sender, DevComponents.DotNetBar.ButtonItem), New DevComponents.DotNetBar.SuperTooltipInfo(vc.Name, "", "R: " & vc.R & ", G: " & vc.G & ", B: " & vc.B, Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray))
        End If
    End Sub

    ''' <summary>
    ''' Carries the vCycles keys of the checked items, in CheckedItems order, not list positions.
    ''' </summary>
    Friend Event SelectedCyclesChanged(ByVal SelectedCyclesIndexes() As Integer)

    ''' <summary>
    ''' Set by the group buttons so that the many item checks they cause raise no event of their
    ''' own. Each handler raises a single event when it finishes.
    ''' </summary>
    Private _supressevent As Boolean = False

    Friend Property SelectedCycles() As Integer()
        Get
            ' With no items checked, the upper bound is -1 and an empty array is returned.
            Dim vI(list.CheckedItems.Count - 1) As Integer
            For i As Integer = 0 To list.CheckedItems.Count - 1
                vI(i) = list.CheckedItems.Item(i).Tag
            Next
            Return vI
        End Get
        Set(ByVal value As Integer())
            ' Checks exactly the items whose keys appear in value and unchecks the rest. _init
            ' keeps each of these checks from raising SelectedCyclesChanged.
            _init = True
            For iIdx As Integer = 0 To list.Items.Count - 1
                If Array.IndexOf(value, CInt(list.Items(iIdx).Tag)) > -1 Then
                    list.Items(iIdx).Checked = True
                Else
                    list.Items(iIdx).Checked = False
                End If
            Next
            _init = False
        End Set
    End Property

    Private Sub list_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles list.AfterLabelEdit
        ' A cancelled or emptied edit keeps the stored name.
        If e.Label <> "" Then Main.vCycles(list.Items(e.Item).Tag).Name = e.Label
        ' Raised even when the edit was cancelled, so listeners can refresh names.
        RaiseEvent SelectedCyclesChanged(SelectedCycles)
    End Sub

    Private Sub list_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles list.BeforeLabelEdit
        ' Cycles with keys below 10 cannot be renamed.
        If CInt(list.Items(e.Item).Tag) < 10 Then e.CancelEdit = True
    End Sub

    ''' <summary>
    ''' Deletion order matters. Documents are moved off the cycle while it still exists, then the
    ''' list item and images are removed, then any linked combination, then the cycle itself.
    ''' Finally the checks are resynced to the active document's cycles, with _init suppressing
    ''' events.
    ''' </summary>
    Private Sub DeleteSelectedCycle()
        Dim ciKey As Integer = GetSelectedCycleKey()
        Dim ci As Bio.Cycle
        Try
            ' With no selection the key is -1. The lookup then fails, and the method quietly
            ' returns.
            ci = Main.vCycles(ciKey)
        Catch
            Exit Sub
        End Try

        Dim vr As DialogResultEx
        ' The dialog appears only when confirmations are enabled globally and for this message.
        ' Otherwise the answer is Yes without asking. The dialog also records the don't-show-again
        ' flag and the answer given.
        If My.Settings.UIShowConfirmations Then
            If Messages.Default.DeleteCycleShow Then
                vr = SharedGUI.ShowMessage(Application.ProductName, "Are you sure you want to delete " & ci.Name & " cycle? You will not be able to undo this operation!", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Exclamation, True, fMain)
                Messages.Default.DeleteCycleShow = Not vr.DontShowAgain
                Messages.Default.DeleteCycleAnswer = vr.Result
            Else
                vr.Result = Windows.Forms.DialogResult.Yes
            End If
        Else
            vr.Result = Windows.Forms.DialogResult.Yes
        End If

        If vr.Result = Windows.Forms.DialogResult.Yes Then
            Dim iBlock As Boolean = False

            ' Either dependency check returning True cancels the deletion before anything has been
            ' removed.
            iBlock = MiscFunctions.CheckCycleDepsForDelete(ciKey)
            If iBlock Then Exit Sub

            iBlock = MiscFunctions.CheckActivityCycleDepsForDelete(ciKey)
            If iBlock Then Exit Sub

            ' remove from everywhere.
            RemoveCycleFromDocuments(ciKey)
            ' The argument is the cycle key, not a list index. The method looks up the item by its
            ' Tag.
            RemoveCycleItemByIndex(ciKey)

            ' remove from Combinations.
            If ci.Combination IsNot Nothing AndAlso ci.Combination.Type <> Bio.CombinationType.None Then
                ' Only a cycle linked to a combination of a type other than None removes that
                ' combination record.
                Main.vCombinations.RemoveDB(Main.vCombinations.ItemKey(CInt(ci.Combination.ID)))
            End If

            Main.vCycles.RemoveDB(ciKey)

            ' Realigns the check marks with the active document, whose cycles
            ' RemoveCycleFromDocuments has just rewritten.
            SelectedCycles = fMain.ActiveDocument.SharedInfo.Series.CyclesKeys
        End If


    End Sub

    ''' <summary>
    ''' Every docked document in the first dock bar that uses the deleted key has its series
    ''' rebuilt. The result is the cross product of its remaining cycles with its existing profile
    ''' and date-range pairs. For example, keys {3,25} with 2 profiles, after deleting 25, become 2
    ''' series on cycle 3.
    ''' </summary>
    Private Sub RemoveCycleFromDocuments(ByVal aKey As Integer)
        With fMain
            For Each bi As DevComponents.DotNetBar.BaseItem In .DockMan.Bars.Item(0).Items
                If TypeOf bi Is DevComponents.DotNetBar.DockContainerItem Then
                    Dim ci As DevComponents.DotNetBar.DockContainerItem = CType(bi, DevComponents.DotNetBar.DockContainerItem)
                    ' Each dock tab is expected to host a Panel whose first child control is the
                    ' Document.
                    Dim vd As Documents.Document = CType(CType(ci.Control, System.Windows.Forms.Panel).Controls(0), Documents.Document)
                    If Array.IndexOf(Of Integer)(vd.SharedInfo.Series.CyclesKeys, aKey) > -1 Then
                        Dim ips As New List(Of Profile)
                        Dim idr As New List(Of DateRange)
                        Dim ki As New List(Of Integer)

                        For ik As Integer = 0 To UBound(vd.SharedInfo.Series.CyclesKeys)
                            If vd.SharedInfo.Series.CyclesKeys(ik) <> aKey Then ki.Add(vd.SharedInfo.Series.CyclesKeys(ik))
                        Next
                        ' A document always keeps at least one cycle. If the deleted one was its
                        ' only cycle, a default cycle other than it is substituted.
                        If ki.Count = 0 Then
                            Dim kd As Integer = Main.vCycles.GetDefaultKeyOtherThan(aKey)
                            ki.Add(Main.vCycles.Item(kd).ID)
                        End If

                        ' The profile and date-range pairs are captured before Clear, because
                        ' Clear discards the series that hold them.
                        For ix As Integer = 0 To vd.SharedInfo.Series.ProfilesCount - 1
                            ips.Add(vd.SharedInfo.Series.Item(ix).Profile)
                            idr.Add(vd.SharedInfo.Series.Item(ix).DateRange)
                        Next

                        vd.SharedInfo.Series.Clear()
                        For iy As Integer = 0 To ki.Count - 1
                            For ix As Integer = 0 To ips.Count - 1
                                vd.SharedInfo.Series.Add(New Bio.Serie(ips.Item(ix), Main.vCycles(ki(iy)), idr(ix)))
                            Next
                        Next

                        ' Commit persists the rebuilt series. Only the active document also gets
                        ' its tabs rebuilt through SetupTabs.
                        vd.Commit()

                        If ci.Id = .ActiveDocumentInfo.DockContainerItem.Id Then
                            .SetupTabs()
                        End If
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Removes the list item with the given key together with its two images, then reassigns every
    ''' item's image index.
    ''' </summary>
    Private Sub RemoveCycleItemByIndex(ByVal aKey As Integer)
        Dim idx As Integer
        For cIdx As Integer = 0 To (list.Items.Count - 1)
            If CInt(list.Items.Item(cIdx).Tag) = aKey Then
                idx = cIdx
                Exit For
            End If
        Next
        ' The item's plain and starred swatches go with it, and the items after it take their
        ' images from their new positions.
        LIL.Images.RemoveAt(idx + list.Items.Count)
        LIL.Images.RemoveAt(idx)
        list.Items.RemoveAt(idx)
        ' Items after the removed one still point at their old image indexes until
        ' ToggleAlerterImages recomputes them from the new count.
        ToggleAlerterImages()
    End Sub

    ''' <summary>
    ''' Recomputes which buttons are enabled and checked from the current selection and check marks.
    ''' _isbs makes any group click that arrives meanwhile leave the items untouched.
    ''' </summary>
    Private Sub ButtonsState()
        _isbs = True
        bAlerterToggle.Visible = Main.vo_AlerterEnabled

        Dim vc As Cycle
        vc = Nothing
        Try
            vc = Main.vCycles(GetSelectedCycleKey())
        Catch
        End Try

        If vc IsNot Nothing Then

            ' Editing is allowed only for cycle IDs above 17, and deleting only for IDs above 19.
            bModify.Enabled = vc.ID > 17
            bDelete.Enabled = vc.ID > 19
            bColor.Enabled = list.SelectedItems.Count > 0
            bAlerterToggle.Enabled = bColor.Enabled


            bAlerterToggle.Checked = vc.AlerterVisible
        Else
            bModify.Enabled = False
            bDelete.Enabled = False
            bColor.Enabled = False
            bAlerterToggle.Enabled = False
        End If

        ' Each group button shows as checked only when every item in its group is checked.
        bAllCycles.Checked = (list.CheckedItems.Count = list.Items.Count)
        ' Primary, secondary and I-Ching use fixed group sizes of 4, 3 and 3.
        bPrimary.Checked = (GetSelectedItemsCountByGroupKey("g1") = 4)
        bSecondary.Checked = (GetSelectedItemsCountByGroupKey("g2") = 3)
        bIChing.Checked = (GetSelectedItemsCountByGroupKey("g3") = 3)
        ' The custom and intuitive groups can be empty. The extra count test keeps their buttons
        ' unchecked when there is nothing in them.
        bCustom.Checked = (GetSelectedItemsCountByGroupKey("g4") = list.Groups("g4").Items.Count And GetSelectedItemsCountByGroupKey("g4") > 0)
        bCombinatory.Checked = (GetSelectedItemsCountByGroupKey("g6") = list.Groups("g6").Items.Count And GetSelectedItemsCountByGroupKey("g6") > 0)
        _isbs = False
    End Sub

    Private Function GetSelectedItemsCountByGroupKey(ByVal gKey As String) As Integer
        Dim i As Integer = 0
        For sIdx As Integer = 0 To list.Groups(gKey).Items.Count - 1
            If list.Groups(gKey).Items(sIdx).Checked Then i += 1
        Next
        Return i
    End Function

    ''' <summary>
    ''' Returns the key of the first selected item, or -1 when nothing is selected.
    ''' </summary>
    Private Function GetSelectedCycleKey() As Integer
        If list.SelectedItems.Count > 0 Then
            Return list.SelectedItems.Item(0).Tag
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Reacts only to checks made while _me is set. It raises the event only outside Init, only if
    ''' at least one item remains checked, and only when no group button is batching the checks.
    ''' ButtonsState runs in every case that passes the _me test.
    ''' </summary>
    Private Sub list_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles list.ItemChecked
        If _me Then
            If Not _init AndAlso list.CheckedItems.Count > 0 Then
                If Not _supressevent Then RaiseEvent SelectedCyclesChanged(SelectedCycles)
            End If
            ButtonsState()
        End If

    End Sub

    ''' <summary>
    ''' Cycles with keys below 18 are labelled built-in and the rest custom. The star icon and the
    ''' alert line are added only when alerts are enabled both globally and for that cycle.
    ''' </summary>
    Private Sub list_ItemMouseHover(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles list.ItemMouseHover
        Dim vc As Cycle = Main.vCycles.Item(e.Item.Tag)

        If CInt(e.Item.Tag) < 18 Then
            If Main.vo_AlerterEnabled And vc.AlerterVisible Then
                MiscFunctions.ShowTip(e.Item.Text & " Cycle (Built-in)", MiscFunctions.GetCycleTip(vc), "Alerts are enabled for this cycle.", Nothing, My.Resources.CommonIcons.star, list.PointToScreen(_p))
            Else
                MiscFunctions.ShowTip(e.Item.Text & " Cycle (Built-in)", MiscFunctions.GetCycleTip(vc), "", Nothing, Nothing, list.PointToScreen(_p))
            End If
        Else
            If Main.vo_AlerterEnabled And vc.AlerterVisible Then
                MiscFunctions.ShowTip(e.Item.Text & "(Custom)", MiscFunctions.GetCycleTip(vc), "Alerts are enabled for this cycle.", Nothing, My.Resources.CommonIcons.star, list.PointToScreen(_p))
            Else
                MiscFunctions.ShowTip(e.Item.Text & "(Custom)", MiscFunctions.GetCycleTip(vc), "", Nothing, Nothing, list.PointToScreen(_p))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every palette check, then checks the first button whose Tag equals aColor. .NET Color
    ''' equality also compares whether a colour is a named one, so a colour with the same ARGB
    ''' values but a different origin can leave no button checked.
    ''' </summary>
    Private Sub UpdateSelectedColor(ByVal aColor As Color)
        For Each bi As DevComponents.DotNetBar.BaseItem In ItemContainer3.SubItems
            If TypeOf bi Is DevComponents.DotNetBar.ItemContainer Then
                For Each ci As DevComponents.DotNetBar.ButtonItem In CType(bi, DevComponents.DotNetBar.ItemContainer).SubItems
                    ci.Checked = False
                Next
            End If
        Next

        For Each bi As DevComponents.DotNetBar.BaseItem In ItemContainer3.SubItems
            If TypeOf bi Is DevComponents.DotNetBar.ItemContainer Then
                For Each ci As DevComponents.DotNetBar.ButtonItem In CType(bi, DevComponents.DotNetBar.ItemContainer).SubItems
                    If CType(ci.Tag, Color) = aColor Then
                        ci.Checked = True
                        Exit Sub
                    End If
                Next
            End If
        Next

    End Sub

    Private Sub list_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles list.ItemSelectionChanged
        ' The palette marks the selected cycle's colour before the button states are refreshed.
        If GetSelectedCycleKey() > -1 Then UpdateSelectedColor(Main.vCycles(GetSelectedCycleKey()).Color)
        ButtonsState()
    End Sub

    Private Sub ShowColorDialog()
        If GetSelectedCycleKey() > -1 Then
            CD.Color = Main.vCycles(GetSelectedCycleKey()).Color
            CD.ShowDialog()
            ' Runs even when the dialog is cancelled. CD.Color then still holds the cycle's
            ' current colour, so that colour is simply applied again.
            SetColor(CD.Color)
        End If
    End Sub

    ''' <summary>
    ''' Stores the colour on the selected cycle, replaces its plain and starred images, redraws that
    ''' one item, syncs the palette and raises SelectedCyclesChanged. With no selection, the lookup
    ''' of key -1 or SelectedIndices(0) fails, and the Catch swallows the failure.
    ''' </summary>
    Private Sub SetColor(ByVal aColor As Color)
        Try
            Main.vCycles(GetSelectedCycleKey()).Color = aColor
            ' Item i uses image i, and its starred copy sits one list-length further on.
            LIL.Images.Item(list.SelectedIndices(0)) = CreateColorSample(aColor, 14)
            Dim img As Image = CreateColorSample(aColor, 14)
            Graphics.FromImage(img).DrawImage(My.Resources.CommonIcons.star, 7, 1)
            LIL.Images.Item(list.SelectedIndices(0) + list.Items.Count) = img

            ' Only the changed item is redrawn, so it picks up its new images.
            list.RedrawItems(list.SelectedIndices(0), list.SelectedIndices(0), False)

            UpdateSelectedColor(aColor)

            RaiseEvent SelectedCyclesChanged(SelectedCycles)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' _me set here lets the user's own checkbox clicks through list_ItemChecked.
    ''' </summary>
    Private Sub list_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles list.MouseEnter
        _me = True
    End Sub

    Private Sub list_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles list.MouseLeave
        _me = False
        ' Leaving the list also hides any hover tooltip.
        MiscFunctions.HideTip()
    End Sub

    Private Sub list_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list.MouseMove
        _p = e.Location
    End Sub

    ''' <summary>
    ''' All six group handlers share one pattern. _supressevent silences the event for each item,
    ''' and _me lets list_ItemChecked still refresh the buttons. CheckCount stops the selection from
    ''' going empty, and one SelectedCyclesChanged with the final keys is raised at the end.
    ''' </summary>
    Private Sub bPrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrimary.Click
        _supressevent = True

        ' The button's Checked state is flipped manually, and every item in the group is set to
        ' the new value.
        Dim ic As Boolean = Not bPrimary.Checked
        bPrimary.Checked = ic

        If Not _isbs Then
            _me = True
            For iIdx As Integer = 0 To list.Items.Count - 1
                If list.Items(iIdx).Group.Tag = "g1" Then
                    list.Items(iIdx).Checked = ic
                End If
            Next
            _me = False

            ' CheckCount runs after _me is cleared, so the fallback check it may make is ignored
            ' by list_ItemChecked.
            CheckCount()
        End If

        ' Raised even when _isbs skipped the item loop.
        RaiseEvent SelectedCyclesChanged(SelectedCycles)

        _supressevent = False

    End Sub

    ''' <summary>
    ''' Same pattern as bPrimary_Click, for group g2.
    ''' </summary>
    Private Sub bSecondary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSecondary.Click
        _supressevent = True

        Dim ic As Boolean = Not bSecondary.Checked
        bSecondary.Checked = ic

        If Not _isbs Then
            _me = True
            For iIdx As Integer = 0 To list.Items.Count - 1
                If list.Items(iIdx).Group.Tag = "g2" Then
                    list.Items(iIdx).Checked = ic
                End If
            Next
            _me = False

            CheckCount()
        End If

        RaiseEvent SelectedCyclesChanged(SelectedCycles)

        _supressevent = False
    End Sub

    Private Sub bIChing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bIChing.Click
        _supressevent = True

        Dim ic As Boolean = Not bIChing.Checked
        bIChing.Checked = ic

        If Not _isbs Then
            _me = True
            For iIdx As Integer = 0 To list.Items.Count - 1
                If list.Items(iIdx).Group.Tag = "g3" Then
                    list.Items(iIdx).Checked = ic
                End If
            Next
            _me = False
            CheckCount()
        End If

        RaiseEvent SelectedCyclesChanged(SelectedCycles)

        _supressevent = False
    End Sub

    Private Sub bCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCustom.Click
        _supressevent = True

        Dim ic As Boolean = Not bCustom.Checked
        bCustom.Checked = ic

        If Not _isbs Then
            _me = True
            For iIdx As Integer = 0 To list.Items.Count - 1
                If list.Items(iIdx).Group.Tag = "g4" Then
                    list.Items(iIdx).Checked = ic
                End If
            Next
            _me = False
            CheckCount()
        End If

        RaiseEvent SelectedCyclesChanged(SelectedCycles)

        _supressevent = False
    End Sub


    Private Sub bCombinatory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCombinatory.Click
        _supressevent = True
        Dim ic As Boolean = Not bCombinatory.Checked
        bCombinatory.Checked = ic
        If Not _isbs Then
            _me = True
            For iIdx As Integer = 0 To list.Items.Count - 1
                If list.Items(iIdx).Group.Tag = "g6" Then
                    list.Items(iIdx).Checked = ic
                End If
            Next
            _me = False
            CheckCount()
        End If
        RaiseEvent SelectedCyclesChanged(SelectedCycles)
        _supressevent = False
    End Sub


    ''' <summary>
    ''' Same pattern, but applied to every item regardless of group. ButtonsState is then called
    ''' directly, because several group buttons can change state at once.
    ''' </summary>
    Private Sub bAllCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAllCycles.Click
        _supressevent = True
        Dim ic As Boolean = Not bAllCycles.Checked
        bAllCycles.Checked = ic
        If Not _isbs Then
            _me = True
            For iIdx As Integer = 0 To list.Items.Count - 1
                list.Items(iIdx).Checked = ic
            Next
            _me = False
            CheckCount()
            ButtonsState()
        End If

        RaiseEvent SelectedCyclesChanged(SelectedCycles)

        _supressevent = False
    End Sub

    ''' <summary>
    ''' Keeps at least one cycle checked. If nothing is checked, the first list item is checked;
    ''' unchecking All Cycles therefore leaves item 0 checked.
    ''' </summary>
    Private Sub CheckCount()
        Dim selectedCount As Integer = 0
        For cx As Integer = 0 To (list.Items.Count - 1)
            If list.Items(cx).Checked Then selectedCount += 1
        Next

        If selectedCount = 0 Then
            list.Items(0).Checked = True
            Exit Sub ' checked item = 0, so state changes and there will be another call.
        End If
    End Sub

    Private Sub bNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNew.Click
        ' A key of -1 asks the dialog to create a new cycle rather than edit one.
        SharedGUI.ShowCycleDialog(-1)
    End Sub

    Private Sub bModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bModify.Click
        SharedGUI.ShowCycleDialog(GetSelectedCycleKey)
    End Sub

    Private Sub bDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDelete.Click
        DeleteSelectedCycle()
    End Sub

    Private Sub bMoreColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMoreColors.Click
        ShowColorDialog()
    End Sub

    Private Sub CycleSelector_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the same offsets Init uses, so the label and bar follow the control's width.
        LabelItem3.Width = Me.Width - 125
        Bar.Width = Me.Width - 2
    End Sub

    ''' <summary>
    ''' This handler relies on ButtonsState disabling the button when no item is selected, since it
    ''' looks the cycle up by the selected key.
    ''' </summary>
    Private Sub bAlerterToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAlerterToggle.Click
        bAlerterToggle.Checked = Not bAlerterToggle.Checked
        ' The flag is stored on the cycle itself. ToggleAlerterImages then switches that item
        ' between its plain and starred swatch.
        Main.vCycles.Item(GetSelectedCycleKey).AlerterVisible = bAlerterToggle.Checked
        ToggleAlerterImages()
    End Sub

End Class
