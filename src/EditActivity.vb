''' <summary>
''' A dialog form that creates a new activity or edits an existing one, with six numbered slots that
''' each pair a checkbox, a cycle combo and a lower and upper bound. Prepare must run first: it
''' fills the folder and cycle lists from the database and sets _isNew and _AK, which DoOK later
''' reads to choose between adding and updating. For an edit, it copies the stored activity's name,
''' description, alerter flag, folder and cycle ranges into the controls. On OK, Check validates the
''' input, GetCycleRanges turns the ticked slots into CycleRange objects, and DoOK saves the
''' activity, refreshes the main activity selector, recommits open documents and closes the form.
''' </summary>
Friend Class EditActivity
    ''' <summary>
    ''' True unless Prepare received a key; DoOK uses it to choose between AddDB and updating the
    ''' activity at _AK.
    ''' </summary>
    Private _isNew As Boolean = True
    ''' <summary>
    ''' Key into vActivities of the activity being edited; it is only set, and only read, when
    ''' _isNew is False.
    ''' </summary>
    Private _AK As Integer = 0

#Region " Prepare the form "
    ''' <summary>
    ''' The default aKey of -1 means a new activity. The lists are built first so that the selection
    ''' helpers below have items to match against.
    ''' </summary>
    Friend Sub Prepare(Optional ByVal aKey As Integer = -1)
        Me.BuildFolders()
        Me.BuildCycles()

        ' The checkbox is hidden when the alerter is disabled, and DoOK then ignores its value.
        Me.cbAlerts.Visible = vo_AlerterEnabled

        If aKey = -1 Then
            _isNew = True
            cFolders.SelectedIndex = 0
            Me.Text = "New Activity"
        Else
            _isNew = False
            _AK = aKey

            Dim a As Bio.Activity = vActivities(aKey)

            Me.tName.Text = a.Name
            Me.tDescription.Text = a.Description
            Me.cbAlerts.Checked = a.AlerterVisible

            ' If no folder item carries this ID, the folder selection stays as BuildFolders left
            ' it.
            Me.SelectFolderByID(a.Folder)
            ' SelectCycles looks the activity up again through _AK, so _AK must be assigned above
            ' before this call.
            Me.SelectCycles()

            Me.Text = "Edit Activity #" & a.ID
        End If
    End Sub

    ''' <summary>
    ''' Scans the items in list order and compares each item's DataValue, which is the folder ID
    ''' added by BuildFolders, with aID. The first match is selected, and no match leaves the
    ''' selection unchanged.
    ''' </summary>
    Private Sub SelectFolderByID(ByVal aID As Integer)
        Dim i As Integer

        For i = 0 To cFolders.Items.Count - 1
            If CInt(cFolders.Items.Item(i).DataValue) = aID Then
                cFolders.SelectedItem = cFolders.Items.Item(i)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ticks the checkbox of slot aIndex and selects the cycle whose ID matches aID in that slot's
    ''' combo. Ticking raises cb_CheckedChanged, which enables the slot's controls. An aIndex
    ''' outside 1 to 6 matches no Case and does nothing.
    ''' </summary>
    Private Sub SelectCycleFolderByID(ByVal aIndex As Integer, ByVal aID As Integer)
        Dim i As Integer

        Select Case aIndex
            Case 1
                cb1.Checked = True
                For i = 0 To c1.Items.Count - 1
                    If CInt(c1.Items.Item(i).DataValue) = aID Then
                        c1.SelectedItem = c1.Items.Item(i)
                        Exit For
                    End If
                Next

            Case 2
                cb2.Checked = True
                For i = 0 To c2.Items.Count - 1
                    If CInt(c2.Items.Item(i).DataValue) = aID Then
                        c2.SelectedItem = c2.Items.Item(i)
                        Exit For
                    End If
                Next

            Case 3
                cb3.Checked = True
                For i = 0 To c3.Items.Count - 1
                    If CInt(c3.Items.Item(i).DataValue) = aID Then
                        c3.SelectedItem = c3.Items.Item(i)
                        Exit For
                    End If
                Next

            Case 4
                cb4.Checked = True
                For i = 0 To c4.Items.Count - 1
                    If CInt(c4.Items.Item(i).DataValue) = aID Then
                        c4.SelectedItem = c4.Items.Item(i)
                        Exit For
                    End If
                Next

            Case 5
                cb5.Checked = True
                For i = 0 To c5.Items.Count - 1
                    If CInt(c5.Items.Item(i).DataValue) = aID Then
                        c5.SelectedItem = c5.Items.Item(i)
                        Exit For
                    End If
                Next

            Case 6
                cb6.Checked = True
                For i = 0 To c6.Items.Count - 1
                    If CInt(c6.Items.Item(i).DataValue) = aID Then
                        c6.SelectedItem = c6.Items.Item(i)
                        Exit For
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Maps the activity's CycleRanges to slots in list order, so the range at index 0 goes to slot
    ''' 1. A seventh or later range matches no Case in the helpers and is not shown.
    ''' </summary>
    Private Sub SelectCycles()
        Dim a As Bio.Activity = vActivities(_AK), i As Integer

        For i = 0 To a.CycleRanges.Count - 1
            Me.SetCRDetails(i + 1, a.CycleRanges(i))
        Next
    End Sub

    ''' <summary>
    ''' The cycle is selected and the slot ticked before the bounds are written. For example, a
    ''' range of 10 to 20 on cycle ID 3 placed in slot 2 ticks cb2, selects ID 3 in c2, and sets l2
    ''' to 10 and u2 to 20.
    ''' </summary>
    Private Sub SetCRDetails(ByVal aIndex As Integer, ByVal aCR As Bio.CycleRange)
        Me.SelectCycleFolderByID(aIndex, aCR.Cycle.ID)

        Select Case aIndex
            Case 1
                l1.Value = aCR.Range.LowerBound
                u1.Value = aCR.Range.UpperBound

            Case 2
                l2.Value = aCR.Range.LowerBound
                u2.Value = aCR.Range.UpperBound

            Case 3
                l3.Value = aCR.Range.LowerBound
                u3.Value = aCR.Range.UpperBound

            Case 4
                l4.Value = aCR.Range.LowerBound
                u4.Value = aCR.Range.UpperBound

            Case 5
                l5.Value = aCR.Range.LowerBound
                u5.Value = aCR.Range.UpperBound

            Case 6
                l6.Value = aCR.Range.LowerBound
                u6.Value = aCR.Range.UpperBound
        End Select
    End Sub

    ''' <summary>
    ''' Each item's DataValue is the folder ID and its display text is the name, in ascending ID
    ''' order. SelectFolderByID and DoOK read the ID back from DataValue.
    ''' </summary>
    Private Sub BuildFolders()
        cFolders.Items.Clear()

        Dim dt As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT * FROM ActivitiesFolders ORDER BY ID ASC")
        Dim dr As DataRow

        For Each dr In dt.Rows
            cFolders.Items.Add(dr.Item("ID"), dr.Item("Name"))
        Next
    End Sub

    ''' <summary>
    ''' The same cycle rows are loaded into all six combos, so any slot can pick any cycle. Each
    ''' combo defaults to its first item.
    ''' </summary>
    Private Sub BuildCycles()
        Dim dt As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT [ID],[Name] FROM Cycles ORDER BY ID ASC")
        Dim dr As DataRow

        c1.Items.Clear()
        c2.Items.Clear()
        c3.Items.Clear()
        c4.Items.Clear()
        c5.Items.Clear()
        c6.Items.Clear()

        For Each dr In dt.Rows
            c1.Items.Add(dr.Item("ID"), dr.Item("Name"))
            c2.Items.Add(dr.Item("ID"), dr.Item("Name"))
            c3.Items.Add(dr.Item("ID"), dr.Item("Name"))
            c4.Items.Add(dr.Item("ID"), dr.Item("Name"))
            c5.Items.Add(dr.Item("ID"), dr.Item("Name"))
            c6.Items.Add(dr.Item("ID"), dr.Item("Name"))
        Next

        c1.SelectedIndex = 0
        c2.SelectedIndex = 0
        c3.SelectedIndex = 0
        c4.SelectedIndex = 0
        c5.SelectedIndex = 0
        c6.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' aItems holds slot numbers from 1 to 6, not cycle IDs. Each slot's selected cycle ID is
    ''' collected, and the method fails on the first repeat. For example, with slots 1 and 3 both on
    ''' cycle ID 4 the list is [1, 3]: slot 1 adds 4, then slot 3 finds 4 already present, shows the
    ''' message and returns False.
    ''' </summary>
    Private Function CheckUniqueCycles(ByVal aItems As List(Of Integer)) As Boolean
        Dim cycles As New List(Of Integer), i As Integer, ID As Integer

        For i = 0 To aItems.Count - 1
            Select Case aItems(i)
                Case 1
                    ID = c1.SelectedItem.DataValue()
                    If Not cycles.Contains(ID) Then
                        cycles.Add(ID)
                    Else
                        ShowMessage(Application.ProductName, "You have selected two identical cycles. Please ensure that all selected cycles are different!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                        Return False
                    End If

                Case 2
                    ID = c2.SelectedItem.DataValue()
                    If Not cycles.Contains(ID) Then
                        cycles.Add(ID)
                    Else
                        ShowMessage(Application.ProductName, "You have selected two identical cycles. Please ensure that all selected cycles are different!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                        Return False
                    End If

                Case 3
                    ID = c3.SelectedItem.DataValue()
                    If Not cycles.Contains(ID) Then
                        cycles.Add(ID)
                    Else
                        ShowMessage(Application.ProductName, "You have selected two identical cycles. Please ensure that all selected cycles are different!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                        Return False
                    End If

                Case 4
                    ID = c4.SelectedItem.DataValue()
                    If Not cycles.Contains(ID) Then
                        cycles.Add(ID)
                    Else
                        ShowMessage(Application.ProductName, "You have selected two identical cycles. Please ensure that all selected cycles are different!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                        Return False
                    End If

                Case 5
                    ID = c5.SelectedItem.DataValue()
                    If Not cycles.Contains(ID) Then
                        cycles.Add(ID)
                    Else
                        ShowMessage(Application.ProductName, "You have selected two identical cycles. Please ensure that all selected cycles are different!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                        Return False
                    End If

                Case 6
                    ID = c6.SelectedItem.DataValue()
                    If Not cycles.Contains(ID) Then
                        cycles.Add(ID)
                    Else
                        ShowMessage(Application.ProductName, "You have selected two identical cycles. Please ensure that all selected cycles are different!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                        Return False
                    End If
            End Select
        Next

        Return True
    End Function
#End Region

#Region " OK / Cancel "
    ''' <summary>
    ''' Checks run in a fixed order: name, at least one ticked slot, bounds of each ticked slot from
    ''' 1 to 6, then cycle uniqueness. The first failure shows a message and returns False.
    ''' </summary>
    Private Function Check() As Boolean
        Dim res As Boolean = True

        ' Only a completely empty name is rejected; a name of spaces passes.
        If tName.Text = "" Then
            ShowMessage(Application.ProductName, "Activity's name cannot be empty!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
            Return False
        End If

        If Not cb1.Checked AndAlso Not cb2.Checked AndAlso Not cb3.Checked AndAlso Not cb4.Checked AndAlso Not cb5.Checked AndAlso Not cb6.Checked Then
            ShowMessage(Application.ProductName, "No cycles on which activity will depend are selected! Please select at least one cycle!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
            Return False
        End If

        Dim selCycles As New List(Of Integer)

        If cb1.Checked Then
            ' Equal bounds are rejected too, so a lower of 5 with an upper of 5 fails; the lower
            ' value must be strictly below the upper. Unticked slots are not checked.
            If l1.Value >= u1.Value Then
                ShowMessage(Application.ProductName, "Wrong values for " & c1.SelectedItem.DisplayText & " cycle are set. Upper value has to be larger than the lower value! Please ensure this condition is met.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                Return False
            End If

            ' The slot number is recorded, not the cycle ID; CheckUniqueCycles resolves the IDs
            ' from the combos itself.
            selCycles.Add(1)
        End If

        If cb2.Checked Then
            If l2.Value >= u2.Value Then
                ShowMessage(Application.ProductName, "Wrong values for " & c2.SelectedItem.DisplayText & " cycle are set. Upper value has to be larger than the lower value! Please ensure this condition is met.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                Return False
            End If

            selCycles.Add(2)
        End If

        If cb3.Checked Then
            If l3.Value >= u3.Value Then
                ShowMessage(Application.ProductName, "Wrong values for " & c3.SelectedItem.DisplayText & " cycle are set. Upper value has to be larger than the lower value! Please ensure this condition is met.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                Return False
            End If

            selCycles.Add(3)
        End If

        If cb4.Checked Then
            If l4.Value >= u4.Value Then
                ShowMessage(Application.ProductName, "Wrong values for " & c4.SelectedItem.DisplayText & " cycle are set. Upper value has to be larger than the lower value! Please ensure this condition is met.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                Return False
            End If

            selCycles.Add(4)
        End If

        If cb5.Checked Then
            If l5.Value >= u5.Value Then
                ShowMessage(Application.ProductName, "Wrong values for " & c5.SelectedItem.DisplayText & " cycle are set. Upper value has to be larger than the lower value! Please ensure this condition is met.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                Return False
            End If

            selCycles.Add(5)
        End If

        If cb6.Checked Then
            If l6.Value >= u6.Value Then
                ShowMessage(Application.ProductName, "Wrong values for " & c6.SelectedItem.DisplayText & " cycle are set. Upper value has to be larger than the lower value! Please ensure this condition is met.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
                Return False
            End If

            selCycles.Add(6)
        End If

        Return Me.CheckUniqueCycles(selCycles)
    End Function

    ''' <summary>
    ''' Builds one CycleRange per ticked slot in slot order, so the stored order follows the slots
    ''' and not the order of selection. Values in unticked slots are ignored. The cycle object comes
    ''' from vCycles.DBItem using the selected ID.
    ''' </summary>
    Private Function GetCycleRanges() As List(Of Bio.CycleRange)
        Dim cycleRanges As New List(Of Bio.CycleRange)

        If cb1.Checked Then
            cycleRanges.Add(New Bio.CycleRange(New Bio.Range(l1.Value, u1.Value), vCycles.DBItem(c1.SelectedItem.DataValue), 0))
        End If
        If cb2.Checked Then
            cycleRanges.Add(New Bio.CycleRange(New Bio.Range(l2.Value, u2.Value), vCycles.DBItem(c2.SelectedItem.DataValue), 0))
        End If
        If cb3.Checked Then
            cycleRanges.Add(New Bio.CycleRange(New Bio.Range(l3.Value, u3.Value), vCycles.DBItem(c3.SelectedItem.DataValue), 0))
        End If
        If cb4.Checked Then
            cycleRanges.Add(New Bio.CycleRange(New Bio.Range(l4.Value, u4.Value), vCycles.DBItem(c4.SelectedItem.DataValue), 0))
        End If
        If cb5.Checked Then
            cycleRanges.Add(New Bio.CycleRange(New Bio.Range(l5.Value, u5.Value), vCycles.DBItem(c5.SelectedItem.DataValue), 0))
        End If
        If cb6.Checked Then
            cycleRanges.Add(New Bio.CycleRange(New Bio.Range(l6.Value, u6.Value), vCycles.DBItem(c6.SelectedItem.DataValue), 0))
        End If

        Return cycleRanges
    End Function

    ''' <summary>
    ''' Nothing is saved unless Check passes; on failure the form stays open with the message
    ''' already shown.
    ''' </summary>
    Private Sub DoOK()
        If Check() Then
            Dim fID As Integer

            ' When no list item is selected, the combo's text is passed to
            ' Bio.Activities.NewFolder and its return value is used as the folder ID. This happens
            ' before the activity is built.
            If cFolders.SelectedItem Is Nothing Then
                fID = Bio.Activities.NewFolder(cFolders.Text())
            Else
                fID = cFolders.SelectedItem.DataValue
            End If

            If _isNew Then
                Dim Visible As Boolean
                ' With the alerter disabled, a new activity always gets False, whatever the hidden
                ' checkbox holds.
                If vo_AlerterEnabled Then
                    Visible = Me.cbAlerts.Checked
                Else
                    Visible = False
                End If

                Dim a As New Bio.Activity(Me.tName.Text, Me.tDescription.Text, Me.GetCycleRanges, True, 0, fID, Visible)
                vActivities.AddDB(a)
            Else
                ' The activity held in vActivities is changed in place through its properties;
                ' this branch makes no AddDB call.
                Dim a As Bio.Activity = vActivities(_AK)

                With a
                    .Name = Me.tName.Text
                    .Description = Me.tDescription.Text
                    .CycleRanges = Me.GetCycleRanges()
                    ' In edit mode with the alerter disabled, the activity keeps its existing
                    ' AlerterVisible value.
                    If vo_AlerterEnabled Then
                        .AlerterVisible = Me.cbAlerts.Checked
                    End If
                    .Folder = fID
                End With
            End If

            ' The selector tree is rebuilt so that added, renamed or moved activities appear, and
            ' then the keys of the active document's activities are checked again.
            With fMain.cActivitySelector
                .BuildTree()
                .CheckActivities(fMain.ActiveDocument.SharedInfo.ActivitiesKeys)
            End With

            RecommitAllOpenDocuments()

            ' The form closes only after a successful save; Cancel closes it without saving.
            DoClose()
        End If
    End Sub

    Private Sub DoClose()
        CloseTranslucentForm(Me)
    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bOK.Click
        DoOK()
    End Sub

    Private Sub bCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bCancel.Click
        DoClose()
    End Sub
#End Region

    ''' <summary>
    ''' One handler serves all six checkboxes and picks the slot by the control's Name, so renaming
    ''' a checkbox breaks this mapping. The slot's combo and bounds are enabled exactly when its box
    ''' is ticked. The handler also runs when SelectCycleFolderByID ticks a box in code.
    ''' </summary>
    Private Sub cb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cb1.CheckedChanged, cb2.CheckedChanged, cb3.CheckedChanged, cb4.CheckedChanged, cb5.CheckedChanged, cb6.CheckedChanged
        ' DirectCast throws if this handler is ever wired to a control of another type.
        Dim cb As Infragistics.Win.UltraWinEditors.UltraCheckEditor = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraCheckEditor)

        Select Case cb.Name
            Case "cb1"
                c1.Enabled = cb.Checked
                l1.Enabled = cb.Checked
                u1.Enabled = cb.Checked

            Case "cb2"
                c2.Enabled = cb.Checked
                l2.Enabled = cb.Checked
                u2.Enabled = cb.Checked

            Case "cb3"
                c3.Enabled = cb.Checked
                l3.Enabled = cb.Checked
                u3.Enabled = cb.Checked

            Case "cb4"
                c4.Enabled = cb.Checked
                l4.Enabled = cb.Checked
                u4.Enabled = cb.Checked

            Case "cb5"
                c5.Enabled = cb.Checked
                l5.Enabled = cb.Checked
                u5.Enabled = cb.Checked

            Case "cb6"
                c6.Enabled = cb.Checked
                l6.Enabled = cb.Checked
                u6.Enabled = cb.Checked
        End Select
    End Sub
End Class
