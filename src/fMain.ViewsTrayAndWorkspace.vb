Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Management

Imports System.Globalization
Imports Valmelor.Calendar
Imports Valmelor.Bio
Imports DevComponents.DotNetBar
Imports Valmelor.Documents

Partial Friend Class fMain
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Builds a live preview for the view buttons. When live preview is on, it creates a temporary
    ''' document of the hovered view type, draws it into a bitmap and puts a framed thumbnail into
    ''' the button's tooltip. When it is off, it puts back the tooltip image that was saved before
    ''' the first preview replaced it.
    ''' </summary>
    Private Sub bv_MouseEnter(ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles bvGraph.MouseEnter, _
                bvChart.MouseEnter, _
                bvTable.MouseEnter, _
                bvTimeline.MouseEnter, _
                bvCalendar.MouseEnter, _
                bvReport.MouseEnter, _
                bvText.MouseEnter, _
                bvTOs.MouseEnter, _
                bvJournal.MouseEnter
        If My.Settings.UILivePreviewEnabled Then
            Dim xItem As DevComponents.DotNetBar.ButtonItem = DirectCast(sender, DevComponents.DotNetBar.ButtonItem)
            Dim xType As DocType
            ' The button name picks the view type, so these strings must match the designer names
            ' exactly. bvTable maps to Grid and bvTOs maps to ThreatsOpportunities.
            Select Case xItem.Name
                Case "bvGraph"
                    xType = DocType.Graph
                Case "bvChart"
                    xType = DocType.Chart
                Case "bvTable"
                    xType = DocType.Grid
                Case "bvCalendar"
                    xType = DocType.Calendar
                Case "bvTimeline"
                    xType = DocType.Timeline
                Case "bvReport"
                    xType = DocType.Report
                Case "bvText"
                    xType = DocType.Text
                Case "bvJournal"
                    xType = DocType.Journal
                Case "bvTOs"
                    xType = DocType.ThreatsOpportunities
            End Select

            Dim docx As Valmelor.Documents.Document = Nothing
            Dim bmp As Bitmap = Nothing
            Try
                ' Report views build no document control. Further down they get the fixed report
                ' resource image instead of a rendered snapshot.
                If xType <> DocType.Report Then
                    docx = CreateDocumentControl(xType)
                End If


                If xType <> DocType.Report Then
                    ' The bitmap matches the control's own size, so DrawToBitmap captures it at
                    ' full scale before GetLivePreviewImage shrinks it.
                    bmp = New Bitmap(docx.Width, docx.Height)
                End If
                Select Case xType
                    Case Valmelor.Bio.DocType.Text
                        Dim brx As WebBrowser = DirectCast(docx, Valmelor.Documents.DocumentText).Browser
                        ' A text view hosts a WebBrowser that loads asynchronously. Pumping
                        ' messages with DoEvents until ReadyState is Complete lets the page finish
                        ' loading before it is drawn. Other queued events, including further
                        ' hovers, can run during this loop.
                        While brx.ReadyState <> WebBrowserReadyState.Complete
                            System.Windows.Forms.Application.DoEvents()
                        End While
                End Select

                Dim ttx As SuperTooltipInfo
                ' The existing tooltip object is edited in place, so its title and text stay as
                ' they were and only the body image changes.
                ttx = STip.GetSuperTooltip(xItem)

                If xType <> DocType.Report Then
                    docx.DrawToBitmap(bmp, docx.Bounds)
                    ' Once drawn, the control's handlers are removed and the control is disposed.
                    ' Setting docx to Nothing keeps the Finally block from disposing it a second
                    ' time.
                    CObj(docx).RemoveHandlers()
                    docx.Dispose()
                    docx = Nothing
                End If

                ' Only the first preview stores the original body image, keyed by button name. A
                ' later hover must not overwrite the saved original with a preview image.
                If _tooltipimages.ContainsKey(xItem.Name) = False Then _tooltipimages.Add(xItem.Name, ttx.BodyImage)

                If xType = DocType.Report Then
                    ttx.BodyImage = My.Resources.Images.report
                Else
                    ' GetLivePreviewImage returns a new image, so the tooltip does not hold bmp,
                    ' which is disposed in Finally.
                    ttx.BodyImage = GetLivePreviewImage(bmp)
                End If

                STip.SetSuperTooltip(xItem, ttx)

            Catch
            Finally
                ' Any exception is swallowed and the tooltip keeps whatever it had. Finally still
                ' frees the bitmap and, if an error came before the early disposal, the document
                ' control and its handlers.
                If bmp IsNot Nothing Then bmp.Dispose()
                If docx IsNot Nothing Then
                    CObj(docx).RemoveHandlers()
                    docx.Dispose()
                End If
            End Try

        Else
            Dim xItem As DevComponents.DotNetBar.ButtonItem = DirectCast(sender, DevComponents.DotNetBar.ButtonItem)
            ' The original is restored only if a preview had replaced it. Removing the entry lets
            ' the next enabled hover save it again.
            If _tooltipimages.ContainsKey(xItem.Name) Then
                Dim ttx As SuperTooltipInfo
                ttx = STip.GetSuperTooltip(xItem)
                ttx.BodyImage = _tooltipimages(xItem.Name)
                _tooltipimages.Remove(xItem.Name)
                STip.SetSuperTooltip(xItem, ttx)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Places a document snapshot inside a window-frame resource image and returns the framed
    ''' picture at the size set in UILivePreviewSize.
    ''' </summary>
    Private Function GetLivePreviewImage(ByVal i As Image) As Image
        Dim bkd As Bitmap
        Dim docsurface As Bitmap
        Dim docsurface2 As Bitmap
        ' _x by _y is the size of the document area inside the frame image, and doc_x, doc_y is
        ' its top-left corner. Both pairs are overwritten by the Select below.
        Dim _x As Integer = 222
        Dim _y As Integer = 157
        Dim doc_x As Integer = 18
        Dim doc_y As Integer = 60

        Select Case My.Settings.UILivePreviewSize
            Case 128
                bkd = My.Resources.CommonIcons.window128
                _x = 109
                _y = 77
                doc_x = 10
                doc_y = 28
            ' Every size other than 128 uses the 256 frame and its coordinates. That frame is
            ' rescaled at the end for sizes other than 256.
            Case Else
                bkd = My.Resources.CommonIcons.window256
                _x = 222
                _y = 157
                doc_x = 18
                doc_y = 60
        End Select
        Dim g2 As Graphics = Graphics.FromImage(bkd)

        ' Resize the image
        docsurface = New Bitmap(CInt(_x * i.Height / _y), i.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        ' The canvas above has the document area's aspect ratio at the source height, width _x *
        ' height / _y. The source is drawn at the top left at natural size, so a wider source is
        ' cropped on the right and a narrower one leaves a transparent strip. Example at 256: an
        ' 800x600 snapshot gives a canvas 222*600/157 ≈ 848 wide, leaving 48 transparent pixels.
        Dim g1 As Graphics = Graphics.FromImage(docsurface)
        g1.DrawImage(i, 0, 0, i.Width, i.Height)

        ' These ratios shrink the canvas to exactly _x by _y. Example: 157/600 and 222/848 turn
        ' 848x600 into 222x157.
        Dim ratio_new_height As Double = 1 / (docsurface.Height / _y)
        Dim ratio_new_width As Double = 1 / (docsurface.Width / _x)

        g1.Flush()
        g1.Dispose()

        docsurface2 = CType(docsurface.GetThumbnailImage(CInt(docsurface.Width * ratio_new_width), CInt(docsurface.Height * ratio_new_height), Nothing, Nothing), Bitmap)


        ' The thumbnail is painted onto the frame image at the document-area offset.
        g2.DrawImage(docsurface2, doc_x, doc_y, docsurface2.Width, docsurface2.Height)
        g2.Flush()
        g2.Dispose()
        docsurface2.Dispose()
        docsurface.Dispose()

        ' Frame sizes 128 and 256 are returned as they are. Any other size scales the 256 frame to
        ' a square of that many pixels with bicubic interpolation, for example 64 gives 64x64, and
        ' the frame bitmap is then disposed.
        Select Case My.Settings.UILivePreviewSize
            Case 128, 256
                Return bkd
            Case Else
                Dim newimage As Bitmap = New Bitmap(My.Settings.UILivePreviewSize, My.Settings.UILivePreviewSize, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                Dim g3 As Graphics = Graphics.FromImage(newimage)
                g3.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                g3.DrawImage(bkd, 0, 0, newimage.Width, newimage.Height)
                g3.Flush()
                g3.Dispose()
                bkd.Dispose()
                Return newimage
        End Select
    End Function

    ''' <summary>
    ''' The view type comes from whichever view button is checked after the click. If several are
    ''' checked, later lines override earlier ones. If none is checked, xType keeps the enum's
    ''' default value.
    ''' </summary>
    Private Sub bv_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles bvGraph.Click, _
                bvChart.Click, _
                bvTable.Click, _
                bvTimeline.Click, _
                bvCalendar.Click, _
                bvReport.Click, _
                bvText.Click, _
                bvTOs.Click, _
                bvJournal.Click
        Dim xType As DocType
        If bvCalendar.Checked Then xType = DocType.Calendar
        If bvChart.Checked Then xType = DocType.Chart
        If bvGraph.Checked Then xType = DocType.Graph
        If bvTable.Checked Then xType = DocType.Grid
        If bvText.Checked Then xType = DocType.Text
        If bvTimeline.Checked Then xType = DocType.Timeline
        If bvReport.Checked Then xType = DocType.Report
        If bvJournal.Checked Then xType = DocType.Journal
        If bvTOs.Checked Then xType = DocType.ThreatsOpportunities


        ChangeActiveDocumentView(xType, True, True)
    End Sub

    ''' <summary>
    ''' Tries to attach the right-click handlers for every document class. On Error Resume Next
    ''' skips each CType that fails because the active document is of another class, so only the
    ''' casts that match its actual class attach handlers. Grid documents also get HidePopupMenu.
    ''' </summary>
    Private Sub AddDocumentRightClickHandlers()
        On Error Resume Next
        AddHandler CType(ActiveDocument, DocumentGraph).ItemRightClick, _
                AddressOf DocumentItemRightClickHandler
        AddHandler CType(ActiveDocument, DocumentChart).ItemRightClick, _
                AddressOf DocumentItemRightClickHandler
        AddHandler CType(ActiveDocument, DocumentGrid).ItemRightClick, _
                AddressOf DocumentItemRightClickHandler
        AddHandler CType(ActiveDocument, DocumentGrid).HidePopupMenu, _
                AddressOf DocumentItemHidePopupMenuHandler
        AddHandler CType(ActiveDocument, DocumentTimeline).ItemRightClick, _
                AddressOf DocumentItemRightClickHandler
        AddHandler CType(ActiveDocument, DocumentCalendar).ItemRightClick, _
                AddressOf DocumentItemRightClickHandler
        AddHandler CType(ActiveDocument, DocumentTOs).ItemRightClick, _
                AddressOf DocumentItemRightClickHandler
    End Sub

    ''' <summary>
    ''' Disables every view-specific tool. RefreshViewToolbars calls this first, so each view type's
    ''' case only needs to enable what it uses.
    ''' </summary>
    Private Sub HideViewTools()
        bValueOnly.Enabled = False
        bImageOnly.Enabled = False
        bBoth.Enabled = False
        ISGallery.Enabled = False
        bSize.Enabled = False
        bDisplayMoon.Enabled = False
        bDisplayActivities.Enabled = False
        bcvDay.Enabled = False
        bcvWeek.Enabled = False
        bcvMonth.Enabled = False
        bGrid.Enabled = False
        bLegend.Enabled = False
        bWeekNumbers.Enabled = False
        bChrono.Enabled = False
        bMarker.Enabled = False
        Chart2D.Enabled = False
        Chart3D.Enabled = False
    End Sub


    Private Sub ShowToolBars(ByVal aValue As Boolean)
        Ribbon.Expanded = aValue
    End Sub

    ''' <summary>
    ''' Toggles a maximized document area. The first call hides the side panes and collapses the
    ''' ribbon, and the next call restores them.
    ''' </summary>
    Private Sub MaxMinDisplay()
        If _DisplayAreaMaximized = False Then
            _DisplayAreaMaximized = True
            ' Pane visibility is saved in fixed slots 0 to 3 before hiding. Restoring from the
            ' same slots brings back exactly what was visible, including panes the user had
            ' already hidden. The ribbon state is saved in _ToolbarsDisplayedOri the same way.
            _PanesState(0) = ViewBar.Visible
            _PanesState(1) = TaskBar.Visible
            _PanesState(2) = pTaskPane.Visible
            _PanesState(3) = pInfo.Visible
            ViewBar.Visible = False
            TaskBar.Visible = False
            pTaskPane.Visible = False
            pInfo.Visible = False
            _ToolbarsDisplayedOri = _ToolbarsDisplayed
            ShowToolBars(False)
        Else
            _DisplayAreaMaximized = False
            ViewBar.Visible = _PanesState(0)
            TaskBar.Visible = _PanesState(1)
            pTaskPane.Visible = _PanesState(2)
            pInfo.Visible = _PanesState(3)
            ShowToolBars(_ToolbarsDisplayedOri)
        End If
    End Sub

    Private Sub RefreshViewToolbars()
        HideViewTools()
        ' Tools shared by all views are enabled here, and the cases below switch off exceptions.
        ' For example, Text turns ISGallery and rbVP off again, while Journal and
        ' ThreatsOpportunities turn off zoom, duration interval and auto navigation.
        rbZoom.Enabled = True
        rbDuration.Enabled = True
        rbTI.Enabled = True
        rbAutoNav.Enabled = True
        bPlayStop.Enabled = True
        ISGallery.Enabled = True
        bCopy.Enabled = True
        rbVP.Enabled = True


        Select Case ActiveDocumentType
            Case DocType.Graph
                bValueOnly.Enabled = True
                bImageOnly.Enabled = True
                bBoth.Enabled = True
                ISGallery.Enabled = True
                Chart2D.Enabled = True
                Chart3D.Enabled = True
                bMarker.Enabled = True
                bSize.Enabled = True
                bGrid.Enabled = True
                bLegend.Enabled = True
            Case DocType.Chart
                bValueOnly.Enabled = True
                bImageOnly.Enabled = True
                bBoth.Enabled = True
                ISGallery.Enabled = True
                Chart2D.Enabled = True
                Chart3D.Enabled = True
                bSize.Enabled = True
                bGrid.Enabled = True
                bLegend.Enabled = True
            Case DocType.Grid
                bValueOnly.Enabled = True
                bImageOnly.Enabled = True
                bBoth.Enabled = True
                ISGallery.Enabled = True
                bSize.Enabled = True
            Case DocType.Timeline
                bValueOnly.Enabled = True
                bImageOnly.Enabled = True
                bBoth.Enabled = True
                ISGallery.Enabled = True
                bSize.Enabled = True
                bGrid.Enabled = True
                bDisplayActivities.Enabled = True
                bWeekNumbers.Enabled = True
                bCopy.Enabled = False
            Case DocType.Calendar
                bValueOnly.Enabled = True
                bImageOnly.Enabled = True
                bBoth.Enabled = True
                ISGallery.Enabled = True
                bcvDay.Enabled = True
                bcvWeek.Enabled = True
                bcvMonth.Enabled = True
                bDisplayActivities.Enabled = True
                bDisplayMoon.Enabled = True
                bWeekNumbers.Enabled = True
                bCopy.Enabled = False
            Case DocType.Report
                ISGallery.Enabled = True
                bDisplayActivities.Enabled = True
                bDisplayMoon.Enabled = True
                rbAutoNav.Enabled = False
                bCopy.Enabled = False
            Case DocType.Text
                ISGallery.Enabled = False
                bDisplayActivities.Enabled = True
                bDisplayMoon.Enabled = True
                rbAutoNav.Enabled = False
                rbVP.Enabled = False
            Case DocType.Journal
                bValueOnly.Enabled = True
                bImageOnly.Enabled = True
                bBoth.Enabled = True
                ISGallery.Enabled = True
                bSize.Enabled = True
                rbZoom.Enabled = False
                rbTI.Enabled = False
                rbAutoNav.Enabled = False
                bCopy.Enabled = False
            Case DocType.ThreatsOpportunities
                bDisplayActivities.Enabled = True
                bDisplayMoon.Enabled = True
                bChrono.Enabled = True
                rbZoom.Enabled = False
                rbTI.Enabled = False
                rbAutoNav.Enabled = False
                bCopy.Enabled = False
        End Select
    End Sub

    Private Sub SetupUI()
    End Sub

    Private Sub STip_BeforeTooltipDisplay(ByVal sender As Object, _
            ByVal e As DevComponents.DotNetBar.SuperTooltipEventArgs) _
            Handles STip.BeforeTooltipDisplay
        Call MiscFunctions.HideTip()
    End Sub


    ''' <summary>
    ''' Toggles between minimized-to-tray and shown. Restoring always maximizes the window, whatever
    ''' state it had before minimizing.
    ''' </summary>
    Friend Sub ToggleMMTray()
        If _IsMinimizedToTray = True Then
            _IsMinimizedToTray = False
            Me.WindowState = FormWindowState.Maximized
            Me.ShowInTaskbar = True
        Else
            _IsMinimizedToTray = True
            Me.WindowState = FormWindowState.Minimized
            Me.ShowInTaskbar = False
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the tray icon and balloon text from the main profile's average of the default
    ''' cycles at the current moment, then shows the balloon right away.
    ''' </summary>
    Private Sub SetupNI()
        Dim xPosition As Double

        With NI
            Dim xProfile As Bio.Profile = vProfiles.GetByDBID(My.Settings.MainProfileID)
            xPosition = Core.GetAverageCyclesValueAtDate(Now, xProfile, vo_DefaultCyclesIDs)
            ' The icon is picked from the default image set by the average value, rendered at
            ' 16x16 for the tray.
            .Icon = vImageSets(My.Settings.UIDefaultImageSet).Icon(xPosition, New Size(16, 16))

            Dim xString As String = ""
            xString = "The average of "
            For xCount As Integer = 0 To UBound(vo_DefaultCyclesIDs)
                xString = xString & vCycles.DBItem(vo_DefaultCyclesIDs(xCount)).Name & ", "
            Next
            ' Drops the trailing ", " left by the loop. Example: cycles A and B give "The average
            ' of A, B, ", which becomes "The average of A, B".
            xString = Strings.Left(xString, Len(xString) - 2)
            ' The average is divided by 100 before formatting with vo_ValueFormat. For example, 45
            ' is shown as 0.45 formatted.
            xString = xString & " cycles is: " & Format(xPosition / 100, vo_ValueFormat)
            xString = xString & ControlChars.NewLine & ControlChars.NewLine & Core.GetAverageText(Now, vo_DefaultCyclesIDs, xProfile)
            _NITip = xString
            _NITipTitle = xProfile.FullName & "'s Status"
            DisplayNITip()
        End With
    End Sub

    Private Sub tNI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tNI.Tick
        _NIStatusUpdateCount += 1
        ' The status is refreshed once every TrayStatusNotificationsMins ticks, and the counter is
        ' then reset to 0. Example: a setting of 5 refreshes on every fifth tick.
        If _NIStatusUpdateCount >= My.Settings.TrayStatusNotificationsMins Then
            _NIStatusUpdateCount = 0
            SetupNI()
        End If
    End Sub

    Private Sub DisplayNITip()
        With NI
            .BalloonTipTitle = _NITipTitle
            .BalloonTipText = _NITip
            ' The timeout setting is in seconds, while ShowBalloonTip expects milliseconds.
            .ShowBalloonTip(My.Settings.TipsTrayTimeout * 1000)
        End With
    End Sub

    Private Sub NI_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NI.MouseDown
        ' A left click shows the last computed balloon again without recomputing it. A right click
        ' opens the tray menu at a fixed point 70 pixels in from the bottom-right of the primary
        ' screen's working area.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                DisplayNITip()
            Case Windows.Forms.MouseButtons.Right
                mmTray.Popup(New Point(Screen.PrimaryScreen.WorkingArea.Width - 70, Screen.PrimaryScreen.WorkingArea.Height - 70))
        End Select
    End Sub

    Private Sub bTutorialEnable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bTutorialEnable.Click
        ' The checked state is toggled by hand and written straight to settings, so the choice
        ' persists.
        bTutorialEnable.Checked = Not bTutorialEnable.Checked
        My.Settings.HelpTutorTips = bTutorialEnable.Checked
    End Sub

    Private Sub bTutorialReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bTutorialReset.Click
        ResetTutorTips()
    End Sub

    Private Sub DoPrintPrview()
        ' The calls are late-bound through CObj, so DocType, PrintPreview and PrintDocument are
        ' resolved on the active document at run time.
        With CObj(ActiveDocument)
            Select Case CType(.DocType, DocType)
                ' Chart, report and text documents preview themselves. Every other type hands its
                ' PrintDocument to the form's shared preview dialog.
                Case DocType.Chart, DocType.Report, DocType.Text
                    .PrintPreview()
                Case Else
                    PrintPreview.Document = .PrintDocument
                    PrintPreview.ShowDialog()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Forwards to DoPrint, so bPrint and bPrint2 end up doing the same thing.
    ''' </summary>
    Private Sub Print()
        DoPrint()
    End Sub

    Private Sub DoPrint()
        With CObj(ActiveDocument)
            Select Case CType(.DocType, DocType)
                Case DocType.Chart, DocType.Report, DocType.Text
                    .Print()
                Case Else
                    Dim aPD As New System.Drawing.Printing.PrintDocument
                    Dim dig As New System.Windows.Forms.PrintDialog
                    Dim x As System.Windows.Forms.DialogResult

                    aPD = .PrintDocument
                    dig.Document = aPD

                    ' The print dialog edits the document's own PrintDocument, which prints only
                    ' when the user answers OK.
                    x = dig.ShowDialog(Me)

                    If x = System.Windows.Forms.DialogResult.OK Then dig.Document.Print()

            End Select
        End With
    End Sub


    Private Sub bPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrintPreview.Click, bPrintPreview2.Click
        DoPrintPrview()
    End Sub

    Private Sub bPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrint.Click
        DoPrint()
    End Sub

    Private Sub bPrint2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrint2.Click
        Print()
    End Sub

    Private Sub bNewWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNewWindow.Click
        ' The tutor tip is anchored over the document panel in screen coordinates, and the
        ' free-edition message follows it.
        ShowTutorTip("mviews", New Rectangle(pDocs.PointToScreen(New Point(0, 0)), pDocs.Size), TutorPos.FavorBottom)
        NotFree("Multiple Document Interface is not available in Free Edition!", "mviews")
    End Sub

    Private Sub bHorizontalSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bHorizontalSplit.Click

    End Sub

    Private Sub bVerticalSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bVerticalSplit.Click

    End Sub

    Private Sub bNoSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNoSplit.Click

    End Sub

    ''' <summary>
    ''' A workspace file may name only the program's own types and those of the DotNetBar library
    ''' that the dock manager is made of; any other type is refused before it is made.
    ''' </summary>
    Private Class WorkspaceBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim t As Type = Type.GetType(typeName & ", " & assemblyName)
            ' Type.GetType returns Nothing for a name it cannot resolve, and such names are
            ' refused too. The exception stops Deserialize and propagates to its caller.
            If t Is Nothing OrElse (t.Assembly IsNot GetType(fMain).Assembly AndAlso t.Assembly IsNot GetType(DotNetBarManager).Assembly) Then
                Throw New System.Runtime.Serialization.SerializationException("A workspace cannot hold " & typeName & ".")
            End If
            Return t
        End Function
    End Class

    Private Sub DoOpenWorkspace(ByVal aFile As String)
        ' The binder is set before deserializing, so each type name read from the stream goes
        ' through WorkspaceBinder.BindToType.
        Dim BF As New BinaryFormatter With {.Binder = New WorkspaceBinder}
        Dim Stream As Stream
        Stream = File.OpenRead(aFile)
        Try
            ' The result replaces the DockMan reference. Finally closes the file even when the
            ' binder throws, and the exception passes on through OpenWorkspace.
            DockMan = DirectCast(BF.Deserialize(Stream), DevComponents.DotNetBar.DotNetBarManager)
        Finally
            Stream.Close()
        End Try
    End Sub

    Private Sub DoSaveWorkSpace(ByVal aFile As String)
        Dim BF As New BinaryFormatter
        Dim Stream As Stream
        ' File.Create makes a new file or truncates an existing one, and Finally closes it even if
        ' serialization fails.
        Stream = File.Create(aFile)
        Try
            BF.Serialize(Stream, ActiveDocument)
        Finally
            Stream.Close()
        End Try
    End Sub

    Private Sub DoClearDocuments()
        DockMan.Bars.Clear()
    End Sub

    Private Sub DoClearAllButOneDocuments()
        ' The For bound is read once, so removing at index 1 repeatedly leaves only bar 0.
        ' Example: 4 bars give three removals.
        For vCount As Integer = 1 To DockMan.Bars.Count - 1
            DockMan.Bars.RemoveAt(1)
        Next

        ' Items and controls of the first bar are removed in step at index 1, keeping only the
        ' first of each. This expects both collections to have at least as many entries as the
        ' item count read at the start.
        For vCount As Integer = 1 To DockMan.Bars(0).Items.Count - 1
            DockMan.Bars(0).Items.RemoveAt(1)
            DockMan.Bars(0).Controls.RemoveAt(1)
        Next

    End Sub

    Private Sub OpenWorkspace()
        Dim vResult As System.Windows.Forms.DialogResult
        Dim vDir As New System.Windows.Forms.OpenFileDialog

        With vDir
            .AddExtension = True
            .DefaultExt = "bws"
            ' With CheckFileExists, the dialog returns OK only for an existing file. The And
            ' operator evaluates both conditions.
            .CheckFileExists = True
            .Multiselect = False
            .Filter = "Biorhythms Plus 2008 Workspaces (*.bws)|*.bws"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End With

        vResult = vDir.ShowDialog()
        If vResult = Windows.Forms.DialogResult.OK And vDir.FileName <> "" Then DoOpenWorkspace(vDir.FileName)
    End Sub

    Private Sub CloseWorkspace()
        DoClearAllButOneDocuments()
    End Sub

    Private Sub SaveWorkspace()
        Dim vResult As System.Windows.Forms.DialogResult
        Dim vDir As New System.Windows.Forms.SaveFileDialog

        With vDir
            .AddExtension = True
            .DefaultExt = "bws"
            .CheckFileExists = False
            ' The user confirms before an existing file is overwritten, and workspace.bws is
            ' offered as the default name.
            .OverwritePrompt = True
            .FileName = "workspace.bws"
            .Filter = "Biorhythms Plus 2008 Workspaces (*.bws)|*.bws"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End With

        vResult = vDir.ShowDialog()
        If vResult = Windows.Forms.DialogResult.OK And vDir.FileName <> "" Then DoSaveWorkSpace(vDir.FileName)
    End Sub

    Private Sub bWSOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWSOpen.Click, bWSOpen2.Click
        OpenWorkspace()
    End Sub

    Private Sub bWSSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWSSave.Click, bWSSave2.Click
        SaveWorkspace()
    End Sub


    Private Sub bSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSave.Click
        ' Saving and copying are handled by the active document itself.
        ActiveDocument.Save()
    End Sub

    Private Sub bCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCopy.Click
        ActiveDocument.Copy()
    End Sub

    Private Sub bBoth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBoth.Click
        ' The presentation setting lives on the document's SharedInfo. It is changed only when
        ' ADExists reports an active document.
        If ADExists = True Then ActiveDocument.SharedInfo.Presentation.ValuePresentation = ValuePresentationType.TextAndImage
    End Sub

    Private Sub bImageOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bImageOnly.Click
        If ADExists = True Then ActiveDocument.SharedInfo.Presentation.ValuePresentation = ValuePresentationType.ImageOnly
    End Sub

    Private Sub bValueOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bValueOnly.Click
        If ADExists = True Then ActiveDocument.SharedInfo.Presentation.ValuePresentation = ValuePresentationType.TextOnly
    End Sub


End Class
