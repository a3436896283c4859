' Lists a document's navigation history with the newest entry at the top, and moves to the entry
' the user clicks or confirms with OK. Prepare stores the document, subscribes UpdateList to
' position and history changes, and builds the list. DoClose or disposal removes those
' subscriptions. Each row keeps its tooltip provider in Tag. A timer shows that tooltip once the
' mouse has rested on one row for about 800 ms, and the tooltip is hidden when the pointer reaches
' another row or leaves the list.
Partial Friend Class NavigationHistory
    Private _LastMouseOverItem As System.Windows.Forms.ListViewItem
    Private _tooltiptimercounter As Integer = 0

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Process()
        DoClose()
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        DoClose()
    End Sub

    Private Sub Process()
        If List.SelectedItems.Count > 0 Then
            ' Rows are in reverse history order, so row i maps to history index Count - i - 1.
            ' With 5 entries, the top row 0 is history entry 4.
            _doc.SharedInfo.Navigation.NavigateToPosition(_doc.SharedInfo.Navigation.History.Count - List.SelectedItems(0).Index - 1)
        End If
    End Sub

    Friend Sub New()
        InitializeComponent()
        List.SmallImageList = fMain.ILViewsSmall
    End Sub

    Private Sub UpdateList()
        Dim nv As Valmelor.Documents.Navigation = _doc.SharedInfo.Navigation
        ' Old providers are detached from the tooltip component before the rows are cleared, so no
        ' stale tooltips remain registered.
        For Each old As System.Windows.Forms.ListViewItem In List.Items
            Me.STip.SetSuperTooltip(CType(old.Tag, ListViewItemSuperTooltipProvider), Nothing)
        Next old
        List.Items.Clear()
        Dim n As Valmelor.Documents.NavigationItem
        Dim i As System.Windows.Forms.ListViewItem
        ' Walking the history backwards puts the newest entry first.
        For j As Integer = nv.History.Count - 1 To 0 Step -1
            n = nv.History(j)
            i = New System.Windows.Forms.ListViewItem(n.Title)
            ' The image index is DocumentType minus 1, so document type 1 uses the first image.
            If My.Settings.NavigationHistoryIncludeView Then i.ImageIndex = n.DocumentType - 1
            i.SubItems.Add(Format(n.TimeCreated, "HH:mm:ss"))
            Dim tmp As New ListViewItemSuperTooltipProvider(i)
            Me.STip.SetSuperTooltip(tmp, New DevComponents.DotNetBar.SuperTooltipInfo(n.Title, "", MiscFunctions.GetNavigationItemTip(n), Nothing, Nothing, CType(16, DevComponents.DotNetBar.eTooltipColor)))
            i.Tag = tmp
            List.Items.Add(i)
        Next j
        ' The same reversal is used to highlight the current position. With 5 entries, position 0
        ' selects the last row.
        List.Items(nv.History.Count - nv.Position - 1).Selected = True
    End Sub

    Private _doc As Valmelor.Documents.Document

    Friend Sub Prepare(ByVal aDoc As Valmelor.Documents.Document)
        _doc = aDoc
        ' DoClose, or disposing the form, removes both handlers, so navigation changes stop
        ' rebuilding this list.
        AddHandler _doc.SharedInfo.Navigation.PositionChanged, AddressOf UpdateList
        AddHandler _doc.SharedInfo.Navigation.NavigationHistoryItemAdded, AddressOf UpdateList
        UpdateList()
    End Sub

    Private Sub DoClose()
        RemoveHandler _doc.SharedInfo.Navigation.PositionChanged, AddressOf UpdateList
        RemoveHandler _doc.SharedInfo.Navigation.NavigationHistoryItemAdded, AddressOf UpdateList
        SharedGUI.CloseTranslucentForm(Me)
    End Sub

    Private Sub NavigationHistory_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' A form disposed without DoClose, such as the launcher's tooltip preview, is unhooked here.
        If _doc Is Nothing Then Exit Sub
        RemoveHandler _doc.SharedInfo.Navigation.PositionChanged, AddressOf UpdateList
        RemoveHandler _doc.SharedInfo.Navigation.NavigationHistoryItemAdded, AddressOf UpdateList
    End Sub

    Private Sub List_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List.Click
        Process()
    End Sub

    Private Sub List_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles List.MouseLeave
        HideListTooltip()
        tTooltipDisplayDelay.Stop()
    End Sub

    Private Sub List_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List.MouseMove
        Dim tmp As System.Windows.Forms.ListViewHitTestInfo = List.HitTest(e.X, e.Y)
        If Not tmp.Item Is Nothing Then
            ' Only a change to a different row restarts the delay. Moving within the same row
            ' leaves the running count alone.
            If tmp.Item IsNot _LastMouseOverItem Then
                HideListTooltip()
                _LastMouseOverItem = tmp.Item
                _tooltiptimercounter = 0
                tTooltipDisplayDelay.Start()
            End If
        End If
    End Sub

    Private Sub tTooltipDisplayDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTooltipDisplayDelay.Tick
        _tooltiptimercounter += 1
        ' Ticks are counted until they reach 800 divided by the timer interval. With a 100 ms
        ' interval, the tooltip shows on the eighth tick.
        If _tooltiptimercounter = CInt(800 / tTooltipDisplayDelay.Interval) Then
            _tooltiptimercounter = 0
            tTooltipDisplayDelay.Stop()
            If Not _LastMouseOverItem Is Nothing Then ShowListTooltip(_LastMouseOverItem)
        End If
    End Sub

    Private Sub HideListTooltip()
        If Not _LastMouseOverItem Is Nothing Then
            ' Tag holds the provider that UpdateList attached to this row.
            Dim tmp As ListViewItemSuperTooltipProvider = _LastMouseOverItem.Tag
            tmp.Hide()
            _LastMouseOverItem = Nothing
        End If
    End Sub

    Private Sub ShowListTooltip(ByVal li As System.Windows.Forms.ListViewItem)
        If li Is Nothing Then Exit Sub
        Dim tmp As ListViewItemSuperTooltipProvider = li.Tag
        tmp.Show()
        ' The shown row is remembered so that HideListTooltip can hide it later.
        _LastMouseOverItem = li
    End Sub
End Class
