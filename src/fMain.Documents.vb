' Manages the document views hosted in the dock manager's tabs: it exposes the active document and
' its panel through _ActiveDocumentInfo, lists the open documents, and swaps the active tab's view
' for another document type while keeping its shared data. Switching a view detaches handlers from
' the old document, disposes it, builds the new control on the same SharedInfo, updates the
' ribbon, view buttons and window title, reattaches handlers and may record the change in
' navigation history. Dock events keep _ActiveDocumentInfo pointing at the focused tab and refresh
' the toolbars only when the focused document's name differs from _LastADID. Closing a tab is
' refused while _OpenDocsCount is 1.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports System.Security.Cryptography
Imports DevComponents.DotNetBar
Imports Valmelor.Bio
Imports Valmelor.SharedGUI
Imports Valmelor.IconImageList
Imports Valmelor.Documents

Partial Friend Class fMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Controls "

#End Region

#Region " Properties "

    Friend ReadOnly Property ActiveDocumentPanel() As PanelDockContainer
        Get
            ' The hosting control of the tab currently held in _ActiveDocumentInfo, cast to
            ' PanelDockContainer; ChangeActiveDocumentView clears and refills its Controls.
            Return CType(_ActiveDocumentInfo.DockContainerItem.Control, PanelDockContainer)
        End Get
    End Property

    Friend ReadOnly Property ActiveDocumentType() As DocType
        Get
            ' DocType is called late-bound through CObj, so the call resolves at run time on the
            ' concrete document class rather than on Document.
            Return CType(CObj(_ActiveDocumentInfo.ActiveDocument).DocType(), DocType)
        End Get
    End Property

    Friend ReadOnly Property Documents() As List(Of Document)
        Get
            ' Walks the items of the first dock bar only; each DockContainerItem's control is
            ' expected to hold the Document as its first child, and items of other kinds are
            ' skipped.
            Dim lResult As New List(Of Document)

            Dim bi As DevComponents.DotNetBar.BaseItem
            For Each bi In DockMan.Bars(0).Items
                Dim DCI As DockContainerItem
                If TypeOf bi Is DockContainerItem Then
                    DCI = CType(bi, DockContainerItem)
                    lResult.Add(CType(CType(DCI.Control, Panel).Controls(0), Document))
                End If
            Next bi

            Return lResult
        End Get
    End Property

    Friend ReadOnly Property ActiveDocument() As Document
        Get
            Return _ActiveDocumentInfo.ActiveDocument
        End Get
    End Property

    Friend ReadOnly Property ActiveDocumentInfo() As ActiveDocumentInfo
        Get
            Return _ActiveDocumentInfo
        End Get
    End Property

    Friend ReadOnly Property ADExists() As Boolean
        Get
            ' With no dock bars there is no document to read, so this returns False before
            ' _ActiveDocumentInfo is consulted.
            If DockMan.Bars.Count = 0 Then Return False
            Return _ActiveDocumentInfo.ActiveDocument IsNot Nothing
        End Get
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Mirror of AddDocumentHandlers; the two lists must stay in step, or a disposed or closed
    ''' document keeps calling into the form.
    ''' </summary>
    Private Sub RemoveDocumentHandlers(ByVal aDoc As Documents.Document)
        With aDoc
            Try
                RemoveHandler .DataChanged, AddressOf DocumentDataChanged
                RemoveHandler .SharedInfo.DateRangeChanged, AddressOf DateRangeChangedHandler
                RemoveHandler .SharedInfo.TimeIntervalChanged, AddressOf TimeIntervalChangedHandler
                RemoveHandler .SharedInfo.Navigation.PositionChanged, AddressOf NavigationPositionChangedH
                RemoveHandler .SharedInfo.Navigation.NavigationHistoryItemAdded, AddressOf NavigationHistoryItemAddedH
                RemoveHandler .ActiveItemChanged, AddressOf ActiveItemChangedHandler
                RemoveHandler .StartDateChanged, AddressOf StartDateChangedH
                RemoveHandler .Enter, AddressOf DocumentEnterH
            Catch L_Err As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Subscribes the form to the document's own events and to those of its SharedInfo and
    ''' Navigation; called after a new view control is placed in the panel.
    ''' </summary>
    Private Sub AddDocumentHandlers(ByVal aDoc As Documents.Document)
        With aDoc
            Try
                AddHandler .DataChanged, AddressOf DocumentDataChanged
                AddHandler .SharedInfo.DateRangeChanged, AddressOf DateRangeChangedHandler
                AddHandler .SharedInfo.TimeIntervalChanged, AddressOf TimeIntervalChangedHandler
                AddHandler .SharedInfo.Navigation.PositionChanged, AddressOf NavigationPositionChangedH
                AddHandler .SharedInfo.Navigation.NavigationHistoryItemAdded, AddressOf NavigationHistoryItemAddedH
                AddHandler .ActiveItemChanged, AddressOf ActiveItemChangedHandler
                AddHandler .StartDateChanged, AddressOf StartDateChangedH
                AddHandler .Enter, AddressOf DocumentEnterH
            Catch L_Err As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Builds a new view control on the active document's SharedInfo inside a fresh Panel and
    ''' returns it; the Panel is not attached to the dock manager here.
    ''' </summary>
    Private Function CreateDocumentControl(ByVal aDocType As DocType) As Documents.Document
        Dim lSI As Documents.SharedInfo = ActiveDocument.SharedInfo
        Dim lTitle As String = ActiveDocument.Name

        Dim p As New Panel
        Dim H As Integer = ActiveDocument.Size.Height

        ' Width is kept at a 109:77 ratio to the active document's height, e.g. a height of 770
        ' gives a width of 1090.
        p.Size = New Size(CInt((109 * H) / 77), H)

        Select Case aDocType
            Case DocType.Graph
                p.Controls.Add(New DocumentGraph(lSI))
            Case DocType.Chart
                p.Controls.Add(New DocumentChart(lSI))
            Case DocType.Grid
                p.Controls.Add(New DocumentGrid(lSI))
            Case DocType.Calendar
                p.Controls.Add(New DocumentCalendar(lSI))
            Case DocType.Timeline
                p.Controls.Add(New DocumentTimeline(lSI))
            Case DocType.Report
                p.Controls.Add(New DocumentReport(lSI))
                ' The report's Browser is made visible right after creation.
                With DirectCast(p.Controls(0), DocumentReport)
                    .Browser.Visible = True
                End With
            Case DocType.Text
                p.Controls.Add(New DocumentText(lSI))
            Case DocType.Journal
                p.Controls.Add(New DocumentJournal(lSI))
            Case DocType.ThreatsOpportunities
                p.Controls.Add(New DocumentTOs(lSI))
        End Select
        p.Controls(0).Dock = DockStyle.Fill

        ' If aDocType matches no case, Controls(0) does not exist and the indexing above throws
        ' before this line is reached.
        Return CType(p.Controls(0), Documents.Document)
    End Function

    ''' <summary>
    ''' Replaces the control in the active tab with a new view of aDocType that shares the old
    ''' SharedInfo, so date range, time interval, navigation and presentation settings carry over.
    ''' </summary>
    Private Sub ChangeActiveDocumentView(ByVal aDocType As DocType, Optional ByVal aIncludeInHistory As Boolean = True, Optional ByVal aSwitchToViewTasks As Boolean = True)
        Select Case aDocType
            ' The types in this list return early: the view button of the current type is checked
            ' again so the ribbon does not show the refused view as selected, and NotFree is
            ' called with a message and the type name. Graph, Grid and Text pass this gate.
            Case DocType.None, DocType.Chart, DocType.Calendar, DocType.Timeline, DocType.Report, _
                  DocType.Compatibility, DocType.AstroChart, DocType.Journal, DocType.ThreatsOpportunities

                Select Case ActiveDocumentType
                    Case DocType.Graph
                        bvGraph.Checked = True
                    Case DocType.Grid
                        bvTable.Checked = True
                    Case DocType.Text
                        bvText.Checked = True
                End Select

                NotFree(aDocType.ToString & " View is not available in Free Edition!", aDocType.ToString)
                Exit Sub
        End Select

        HideTip()

        ' A running presentation is stopped before its document is disposed.
        If ActiveDocument.SharedInfo.Presentation.IsPlaying Then PlayStop()

        Try 'get rid of the old doc
            ' Handlers come off before Dispose so the old document cannot raise events into the
            ' form while it is torn down.
            RemoveDocumentHandlers(ActiveDocument)
            RemoveDocumentRightClickHandlers()
            CObj(ActiveDocument).RemoveHandlers()
        Catch
        End Try

        ' SharedInfo and Name are read before the old control is disposed; Name is reapplied below
        ' so the _LastADID comparisons in DocumentEnterH and DocumentDockBarTabChangedH still
        ' match this tab.
        Dim lSI As Documents.SharedInfo = ActiveDocument.SharedInfo
        Dim lName As String = ActiveDocument.Name
        ActiveDocument.Dispose()
        ActiveDocumentPanel.Controls.Clear()

        ' L_View is the caption used in the ribbon group, ribbon title and window text;
        ' L_View_Special is the key passed to ShowTutorTip, which is skipped while it stays empty.
        Dim L_View, L_View_Special As String
        L_View = ""
        L_View_Special = ""

        Select Case aDocType
            Case DocType.Graph
                L_View = "Graph"
                L_View_Special = "graph"
                ActiveDocumentPanel.Controls.Add(New DocumentGraph(lSI))
                bvGraph.Checked = True
            Case DocType.Chart
                L_View = "Chart"
                L_View_Special = "chart"
                ActiveDocumentPanel.Controls.Add(New DocumentChart(lSI))
                bvChart.Checked = True
            Case DocType.Grid
                L_View = "Table"
                L_View_Special = "table"
                ActiveDocumentPanel.Controls.Add(New DocumentGrid(lSI))
                bvTable.Checked = True
            Case DocType.Calendar
                L_View = "Calendar"
                L_View_Special = "calendar"
                ActiveDocumentPanel.Controls.Add(New DocumentCalendar(lSI))
                bvCalendar.Checked = True
            Case DocType.Timeline
                L_View = "Timeline"
                L_View_Special = "timeline"
                ActiveDocumentPanel.Controls.Add(New DocumentTimeline(lSI))
                bvTimeline.Checked = True
            Case DocType.Report
                L_View = "Report"
                L_View_Special = "report"
                ActiveDocumentPanel.Controls.Add(New DocumentReport(lSI))
                bvReport.Checked = True
            Case DocType.Text
                L_View = "Text"
                L_View_Special = "text"
                ActiveDocumentPanel.Controls.Add(New DocumentText(lSI))
                bvText.Checked = True
            Case DocType.Journal
                L_View = "Journal"
                L_View_Special = "journal"
                ActiveDocumentPanel.Controls.Add(New DocumentJournal(lSI))
                bvJournal.Checked = True
            Case DocType.ThreatsOpportunities
                L_View = "Threats & Opportunities"
                L_View_Special = "tos"
                ActiveDocumentPanel.Controls.Add(New DocumentTOs(lSI))
                bvTOs.Checked = True
        End Select

        tigview.GroupTitle = L_View & " Tools"
        Ribbon.TitleText = L_View & " View <font color=""#1F497D""><b> - " & My.Application.Info.Title & "</b></font>"
        Me.Text = L_View & " View - " & My.Application.Info.Title
        ActiveDocument.Name = lName
        ' The small view image list is indexed one below the DocType value, so a type whose value
        ' is 1 takes image 0.
        ActiveDocumentInfo.DockContainerItem.Image = ILViewsSmall.Images(ActiveDocumentType - 1)
        ActiveDocumentPanel.Controls(0).Dock = DockStyle.Fill

        ' The View Tasks tab is selected only when the caller asks for it and the user setting
        ' allows it.
        If aSwitchToViewTasks AndAlso My.Settings.UISwitchToViewTasksOnViewChange Then
            With tbViewTasks
                .ColorTable = CType(2, eRibbonTabColor)
                .Checked = True
            End With
        End If
        Ribbon.Refresh()

        UpdateViewsToolbarUI()

        ' Checks the gallery button for the presentation's image index and scrolls the gallery to
        ' it, so the gallery matches the shared settings the new view inherited.
        Dim isButton As ButtonItem = GetImageSetUIItemByIndex(lSI.Presentation.ImageIndex)
        isButton.Checked = True
        ISGallery.EnsureVisible(isButton)

        AddDocumentHandlers(ActiveDocument)
        AddDocumentRightClickHandlers()

        ' Records date range, interval and the new view type as a ChangeView history entry, unless
        ' the caller opted out or the setting excludes views.
        If aIncludeInHistory AndAlso My.Settings.NavigationHistoryIncludeView Then
            ActiveDocument.SharedInfo.Navigation.AddToHistory(ActiveDocument.SharedInfo.DateRange, ActiveDocument.SharedInfo.TimeInterval, ActiveDocumentType, NavigationAction.ChangeView)
        End If

        If Not L_View_Special = "" Then
            ' The tip is anchored to the panel's bounds in screen coordinates and prefers a
            ' position below it.
            ShowTutorTip(L_View_Special, New Rectangle(ActiveDocumentPanel.PointToScreen(New Point(0, 0)), ActiveDocumentPanel.Size), TutorPos.FavorBottom)
        End If
    End Sub

    ''' <summary>
    ''' Removing before adding keeps each bar subscribed exactly once to DocumentDockBarTabChangedH
    ''' even though this runs on every dock event.
    ''' </summary>
    Private Sub DockMan_BarDock(ByVal sender As Object, ByVal e As System.EventArgs) Handles DockMan.BarDock
        For i As Integer = 0 To DockMan.Bars.Count - 1
            Try : RemoveHandler DockMan.Bars(i).DockTabChange, AddressOf DocumentDockBarTabChangedH : Catch : End Try
        Next

        For i As Integer = 0 To DockMan.Bars.Count - 1
            AddHandler DockMan.Bars(i).DockTabChange, AddressOf DocumentDockBarTabChangedH
        Next
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub DockMan_DockTabClosing(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.DockTabClosingEventArgs) Handles DockMan.DockTabClosing
        ' At least one document must stay open, so the last tab's close is cancelled.
        If _OpenDocsCount = 1 Then
            ShowMessage(Application.ProductName, "Cannot close the only document. At least one document must be open at all times!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
            e.Cancel = True
        Else
            ' The closing tab's document is detached from both the form's handlers and its own
            ' before the count drops.
            Dim doc As Document = CType(CType(e.DockContainerItem.Control, PanelDockContainer).Controls(0), Document)
            RemoveDocumentHandlers(doc)
            CObj(doc).RemoveHandlers()
            _OpenDocsCount -= 1
        End If
    End Sub

    Private Sub DocumentEnterH(ByVal sender As Object, ByVal e As EventArgs)
        ' With fewer than two bars there is nothing to switch between, so focus changes are
        ' ignored.
        If Not DockMan.Bars.Count > 1 Then Exit Sub
        Dim doc As Document = CType(sender, Document)
        ' Comparing names against _LastADID skips the toolbar and tab rebuild when focus returns
        ' to the document already active.
        If Not doc.Name = _LastADID Then
            _LastADID = doc.Name
            ' The document's parent PanelDockContainer gives the dock item, which becomes the
            ' active one.
            Dim item As DevComponents.DotNetBar.DockContainerItem = CType(doc.Parent, PanelDockContainer).DockContainerItem
            _ActiveDocumentInfo.DockContainerItem = item
            ViewTasksToolbarUpdate()
            SetupTabs()
        End If
    End Sub

    Private Sub DocumentDockBarTabChangedH(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.DockTabChangeEventArgs)
        ' The new tab is stored first, so ActiveDocument below already reads the document of that
        ' tab.
        _ActiveDocumentInfo.DockContainerItem = CType(e.NewTab, DockContainerItem)
        If Not _LastADID = _ActiveDocumentInfo.ActiveDocument.Name Then
            _LastADID = _ActiveDocumentInfo.ActiveDocument.Name
            ViewTasksToolbarUpdate()
            SetupTabs()
        End If
    End Sub

    Private Sub DocumentDataChanged()
    End Sub

    Private Sub DocumentTabClickedH(ByVal sender As Object, ByVal e As EventArgs)
        ' Only the active dock item is updated here; toolbars are not refreshed.
        _ActiveDocumentInfo.DockContainerItem = CType(sender, DockContainerItem)
    End Sub

#End Region

End Class
