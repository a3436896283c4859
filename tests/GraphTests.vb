Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Reflection
Imports Xunit
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Shared.Events
Imports Valmelor
Imports Valmelor.Bio
Imports Valmelor.Documents

''' <summary>The Graph view and the View Options tab, through DocumentGraph and the main window's own handlers.</summary>
<Collection("Program")>
Public Class GraphTests
    ''' <summary>
    ''' The program's default fMain instance, the one main window that every test here drives.
    ''' </summary>
    Private ReadOnly Property Main As Valmelor.fMain
        Get
            Return Valmelor.My.MyProject.Forms.fMain
        End Get
    End Property

    ''' <summary>
    ''' Walks up from the runtime type because GetField doesn't return private fields declared on a
    ''' base class; a name that no class in the chain declares ends with a NullReferenceException.
    ''' </summary>
    Private Shared Function Field(o As Object, name As String) As Object
        Dim t As Type = o.GetType()
        While t.GetField(name, Flags) Is Nothing
            t = t.BaseType
        End While
        Return t.GetField(name, Flags).GetValue(o)
    End Function

    ''' <summary>Clicks a main-window button through its own handler.</summary>
    Private Sub Click(handler As String, Optional sender As Object = Nothing)
        Run(Main, handler, sender, EventArgs.Empty)
    End Sub

    ''' <summary>The main window's Graph document, switched to when another view is active.</summary>
    Private Function Graph() As DocumentGraph
        ' Switching only when another view is active keeps the same DocumentGraph, and its
        ' settings, from one test to the next.
        If Main.ActiveDocumentType <> DocType.Graph Then Run(Main, "ChangeActiveDocumentView", DocType.Graph, False, True)
        Return CType(Main.ActiveDocument, DocumentGraph)
    End Function

    ''' <summary>Runs a modal step while a timer hands each new window to close; disposes them after.</summary>
    Private Shared Sub WithDialogs(close As Action(Of Form), run As Action)
        ' Forms that were open before the step are never touched; a form that stays visible after
        ' close is handed over again on the next tick.
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form)), handed As New List(Of Form)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the modal
        ' dialog's message loop.
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   ' ToList copies the matches first, since closing a form changes
                                   ' Application.OpenForms while it is being enumerated.
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso Not before.Contains(x)).ToList()
                                       handed.Add(f)
                                       close(f)
                                   Next
                               End Sub
            t.Start()
            run()
        End Using
        ' A modal form that is closed is only hidden, so every form handed over is disposed once
        ' run returns.
        handed.ForEach(Sub(f) f.Dispose())
    End Sub

    ''' <summary>Paints the chart and moves the mouse over the drawn point of date row aRow, series aSerie of layer aLayer.</summary>
    Private Shared Sub Hover(d As DocumentGraph, aLayer As Integer, aSerie As Integer, aRow As Integer)
        ' The hit arguments keep the layer ID as text, so the number is converted.
        Hover(d, CStr(aLayer), aSerie, aRow)
    End Sub

    ''' <summary>As above; the 3D view draws no layers, so its points have layer "".</summary>
    Private Shared Sub Hover(d As DocumentGraph, aLayer As String, aSerie As Integer, aRow As Integer)
        ' A chart narrower than 300 px is given 800 × 400 before painting.
        If d.Chart.Width < 300 Then d.Chart.Size = New Size(800, 400)
        Using b As New Bitmap(d.Chart.Width, d.Chart.Height), g = Graphics.FromImage(b)
            ' Painting into an off-screen bitmap fills the chart's _hits list with each drawn
            ' point's event arguments and bounds, which the loop below searches.
            Run(d.Chart, "OnPaint", New PaintEventArgs(g, d.Chart.ClientRectangle))
        End Using
        For Each h In CType(Field(d.Chart, "_hits"), IEnumerable)
            Dim a = CType(Field(h, "Args"), ChartDataEventArgs), r = CType(Field(h, "Bounds"), RectangleF)
            ' DataRow holds the series and DataColumn holds the date row; the mouse goes to the
            ' centre of the point's bounds.
            If a.LayerID = aLayer AndAlso a.DataRow = aSerie AndAlso a.DataColumn = aRow Then
                Run(d.Chart, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, CInt(r.X + r.Width / 2), CInt(r.Y + r.Height / 2), 0))
                Return
            End If
        Next
        Throw New Exception("point not drawn")
    End Sub

    ''' <summary>
    ''' MiscFunctions._tip is a shared field holding the open data-tip window, so it is read with a
    ''' null target.
    ''' </summary>
    Private Shared ReadOnly Tips As FieldInfo = GetType(Profile).Assembly.GetType("Valmelor.MiscFunctions").GetField("_tip", Flags)

    ''' <summary>Moves the mouse off the chart; returns whether a data tip was up and went.</summary>
    Private Shared Function Unhover(d As DocumentGraph) As Boolean
        Dim tip = CType(Tips.GetValue(Nothing), Form), shown = tip IsNot Nothing AndAlso tip.Visible
        Run(d.Chart, "OnMouseLeave", EventArgs.Empty)
        ' True only when a tip was visible beforehand and leaving the chart both disposed it and
        ' cleared the field.
        Return shown AndAlso tip.IsDisposed AndAlso Tips.GetValue(Nothing) Is Nothing
    End Function

    <Fact>
    Public Sub SeveralProfilesDrawOneLinePerProfileAndCycleInTheirColours()
        Dim d = Graph(), si = d.SharedInfo, keys = si.Series.ProfilesKeys, legend = si.Presentation.Legend
        ' Added to memory only, not to the database, under DB ID 990001 so that the Finally can
        ' find and remove it.
        vProfiles.Add(New Profile(New Date(1990, 3, 4), Gender.Female, "Graph Test", 990001, 1))
        Try
            Main.cProfileSelector.CheckProfiles({keys(0), vProfiles.LastKey})
            Run(Main, "SelectedProfilesChangedHandler", Main.cProfileSelector.SelectedProfilesKeys)
            si.Presentation.Legend = True
            ' The CyclesData columns are the date and then n cycle columns per profile, one
            ' profile after another.
            Dim cd = si.Data.CyclesData, n = si.Series.CyclesCount, ds = CType(Field(d, "_ds"), DataTable), cc = d.Chart.CompositeChart
            Assert.Equal(ChartType.CompositeChart, d.Chart.ChartType)
            ' The chart's own table shows the date formatted with vo_DateFormatGraph plus two
            ' trailing spaces.
            Assert.Equal(Format(cd.Rows(3)(0), vo_DateFormatGraph) & "  ", ds.Rows(3)(0))
            ' Column 2n is the last cycle of the second profile, copied unchanged.
            Assert.Equal(cd.Rows(3)(2 * n), ds.Rows(3)(2 * n))
            Assert.Equal(2, cc.ChartLayers.Count)
            For i = 0 To 1
                ' Layer i takes columns i·n+1 to i·n+n, so with n = 3 the second layer holds
                ' columns 4, 5 and 6; both layers share the first area's axes.
                Assert.Equal(Enumerable.Range(i * n + 1, n).Select(Function(c) cd.Columns(c).ColumnName), cc.ChartLayers(i).Series.Select(Function(x) x.Label))
                Assert.Same(cc.ChartAreas(0).Axes(0), cc.ChartLayers(i).AxisX)
                Assert.Same(cc.ChartAreas(0).Axes(1), cc.ChartLayers(i).AxisY)
            Next
            Assert.Equal(cc.ChartLayers, cc.Legends(0).ChartLayers)
            ' Each cycle's colour is drawn.
            Using m As New IO.MemoryStream
                d.Chart.SaveTo(m, ImageFormat.Png)
                Dim b As New Bitmap(m), seen As New HashSet(Of Integer)
                ' Reading only every second column halves the GetPixel calls; each cycle line runs
                ' across many columns, so the scan still meets it.
                For x = 0 To b.Width - 1 Step 2
                    For y = 0 To b.Height - 1
                        seen.Add(b.GetPixel(x, y).ToArgb())
                    Next
                Next
                For j = 0 To n - 1
                    Assert.Contains(si.Series.Item(j).Cycle.Color.ToArgb(), seen)
                Next
            End Using
        Finally
            ' The Finally restores the legend, the selection and the profile list, so later tests
            ' see the starting graph.
            si.Presentation.Legend = legend
            Main.cProfileSelector.CheckProfiles(keys)
            Run(Main, "SelectedProfilesChangedHandler", keys)
            vProfiles.Remove(vProfiles.GetKeyByDBID(990001))
        End Try
    End Sub

    <Fact>
    Public Sub ViewOptionsTogglesReachThePresentationAndTheChart()
        Dim d = Graph(), p = d.SharedInfo.Presentation
        Dim g = p.Grid, l = p.Legend, w = p.WeekNumbers, c = p.ChronologicalOrder
        ' Each toggle is clicked once here and once more below, which brings all four back to
        ' their starting values.
        Click("bGrid_Click") : Click("bLegend_Click") : Click("bWeekNumbers_Click") : Click("bChrono_Click")
        Assert.Equal({Not g, Not l, Not w, Not c}, {p.Grid, p.Legend, p.WeekNumbers, p.ChronologicalOrder})
        ' The grid shows as the Y axis's major grid lines, and the legend as one legend in the
        ' composite chart.
        Assert.Equal(p.Grid, d.Chart.CompositeChart.ChartAreas(0).Axes(1).MajorGridLines.Visible)
        Assert.Equal(If(p.Legend, 1, 0), d.Chart.CompositeChart.Legends.Count)
        Click("bGrid_Click") : Click("bLegend_Click") : Click("bWeekNumbers_Click") : Click("bChrono_Click")
        Assert.Equal({g, l, w, c}, {p.Grid, p.Legend, p.WeekNumbers, p.ChronologicalOrder})
    End Sub

    <Fact>
    Public Sub ThreeDViewRotatesWhenDraggedAndResets()
        Dim d = Graph(), t = d.Chart.Transform3D
        Click("Chart3D_Click")
        Try
            Assert.Equal(ChartType.LineChart3D, d.Chart.ChartType)
            Dim z = t.ZRotation, y = t.YRotation
            ' A left drag from (100, 100) to (130, 110) moves 30 px across and 10 px down, which
            ' must turn Z by 30 and Y by 10, one unit per pixel.
            Run(d, "Chart_MouseDown", d.Chart, New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
            Run(d, "Chart_MouseMove", d.Chart, New MouseEventArgs(MouseButtons.Left, 0, 130, 110, 0))
            Run(d, "Chart_MouseUp", d.Chart, New MouseEventArgs(MouseButtons.Left, 1, 130, 110, 0))
            Assert.Equal({z + 30, y + 10}, {t.ZRotation, t.YRotation})
            Click("bReset3D_Click")
            Assert.Equal({vo_ViewGraphChartDefault3DZTransform, vo_ViewGraphChartDefault3DYTransform}, {t.ZRotation, t.YRotation})
        Finally
            Click("Chart2D_Click")
        End Try
        Assert.Equal(ChartType.CompositeChart, d.Chart.ChartType)
    End Sub

    <Fact>
    Public Sub ThreeDViewStillShowsTipsAfterARightClick()
        ' A new graph, on which no left drag has yet saved the tip state.
        Run(Main, "ChangeActiveDocumentView", DocType.Grid, False, True)
        Dim d = Graph()
        Click("Chart3D_Click")
        Try
            ' Only the right button is pressed and released; afterwards, hovering must still bring
            ' up a tip.
            Run(d, "Chart_MouseDown", d.Chart, New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
            Run(d, "Chart_MouseUp", d.Chart, New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
            ' In the 3D view a point is date row, table column.
            Hover(d, "", 5, 1)
            Assert.True(Unhover(d))
        Finally
            Click("Chart2D_Click")
        End Try
    End Sub

    <Fact>
    Public Sub MarkerValuePresentationImageSetAndSizeReachThePresentation()
        Dim d = Graph(), p = d.SharedInfo.Presentation
        Dim mk = p.GraphMarker, vp = p.ValuePresentation, sz = p.ImageSize, ix = p.ImageIndex
        Try
            ' The handler reads the style from the sender, here the diamond menu item, and the
            ' chart then draws a diamond at the line end.
            Click("bMarker_Click", Main.bMarkerDiamond)
            Assert.Equal(GraphMarkerStyle.Diamond, p.GraphMarker)
            Assert.Equal(LineCapStyle.DiamondAnchor, d.Chart.CompositeChart.ChartLayers(0).ChartTypeAppearance.EndStyle)
            Click("bValueOnly_Click") : Assert.Equal(ValuePresentationType.TextOnly, p.ValuePresentation)
            Click("bImageOnly_Click") : Assert.Equal(ValuePresentationType.ImageOnly, p.ValuePresentation)
            Click("bBoth_Click") : Assert.Equal(ValuePresentationType.TextAndImage, p.ValuePresentation)
            ' The sender bSize48 sets the value images to 48 × 48.
            Click("bSize_Click", Main.bSize48)
            Assert.Equal(New Size(48, 48), p.ImageSize)
            ' This is the last image in the gallery; its Tag holds the image index that the
            ' presentation takes.
            Dim last = Main.ISGallery.SubItems(Main.ISGallery.SubItems.Count - 1)
            Run(Main, "ValueImageClickHandler", last, EventArgs.Empty)
            Assert.Equal(CInt(last.Tag), p.ImageIndex)
        Finally
            p.GraphMarker = mk : p.ValuePresentation = vp : p.ImageSize = sz : p.ImageIndex = ix
        End Try
    End Sub

    <Fact>
    Public Sub HoverShowsTheTipOfThePointAndMakesItTheActiveItem()
        Dim d = Graph(), cd = d.SharedInfo.Data.CyclesData, n = d.SharedInfo.Series.CyclesCount
        ' Layer 0 is the first profile, series n−1 is its last cycle, and 5 is the date row, so
        ' the point's value is CyclesData column n of row 5.
        Hover(d, 0, n - 1, 5)
        Assert.Equal(CDate(cd.Rows(5)(0)), d.ActiveDate)
        Assert.Equal(CInt(d.SharedInfo.Series.Item(0).Profile.ID), d.ActiveProfileID)
        Dim it = CType(Run(d, "GetItem"), Item)
        Assert.Equal({CDbl(cd.Rows(5)(n)), n - 1}, {CDbl(it.Value), CDbl(it.SerieIndex)})
        Assert.True(Unhover(d))
    End Sub

    <Fact>
    Public Sub RightClickMenuCopiesValueAndTextAndAsksToBuyForRating()
        Dim d = Graph(), cd = d.SharedInfo.Data.CyclesData
        ' Row 2 of series 0 of the first profile, whose value is CyclesData column 1.
        Hover(d, 0, 0, 2)
        ' Pressing the right button opens the context menu while the hovered point stays the main
        ' window's active item.
        Run(d, "Chart_MouseDown", d.Chart, New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
        Dim it = CType(Field(Main, "_ActiveDocumentItem"), Item)
        Assert.Equal(CDbl(cd.Rows(2)(1)), CDbl(it.Value))
        ' The copied value is the value's default string form; the copied text is the item's
        ' Description.
        Click("bCopyValue_Click") : Assert.Equal(CStr(it.Value), Clipboard.GetText())
        Click("bCopyText_Click") : Assert.Equal(it.Description, Clipboard.GetText())
        Main.mDI.ClosePopup()
        Unhover(d)
        Dim asked As String = Nothing
        ' Only the box with a Cancel button is answered: its title is recorded and the box is
        ' cancelled.
        WithDialogs(Sub(f)
                        If f.CancelButton IsNot Nothing Then asked = f.Text : f.CancelButton.PerformClick()
                    End Sub, Sub() Click("br3_Click"))
        Assert.Equal("Consider buying this product!", asked)
    End Sub

    <Fact>
    Public Sub MouseWheelPansOrZoomsAsTheSettingsDecide()
        Dim d = Graph(), si = d.SharedInfo, r0 = si.DateRange, ti = si.TimeInterval, ctrl = Settings.Default.NavigationMouseWheelZoomWithCtrl
        ' A delta of -120 is one notch of the wheel turned towards the user.
        Dim wheel As New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120)
        Try
            For Each zoomWithCtrl In {True, False}
                Settings.Default.NavigationMouseWheelZoomWithCtrl = zoomWithCtrl
                si.DateRange = r0 : si.TimeInterval = ti
                ' Passing the opposite of the setting pans, so the range keeps its length and only
                ' its start moves; passing the same value, below, zooms and changes the length.
                Run(d, "ChartMouseZoomNavigate", wheel, Not zoomWithCtrl)
                Assert.Equal(r0.Length, si.DateRange.Length)
                Assert.NotEqual(r0.StartDate, si.DateRange.StartDate)
                Run(d, "ChartMouseZoomNavigate", wheel, zoomWithCtrl)
                Assert.NotEqual(r0.Length, si.DateRange.Length)
            Next
        Finally
            Settings.Default.NavigationMouseWheelZoomWithCtrl = ctrl
            si.DateRange = r0 : si.TimeInterval = ti
            ' Commit applies the restored range and interval to the graph.
            d.Commit()
        End Try
    End Sub

    <Fact>
    Public Sub WheelPanMovesTheEndDatePickerToo()
        Dim d = Graph(), si = d.SharedInfo, r0 = si.DateRange
        Try
            ' -600 is five notches, and passing the opposite of the zoom setting makes this a pan.
            Run(d, "ChartMouseZoomNavigate", New MouseEventArgs(MouseButtons.None, 0, 10, 10, -600), Not Settings.Default.NavigationMouseWheelZoomWithCtrl)
            Assert.NotEqual(r0.EndDate, si.DateRange.EndDate)
            Assert.Equal(si.DateRange.EndDate, Main.UDEEndDate.DateTime)
        Finally
            si.DateRange = r0 : d.Commit()
            ' UpdateNavigationUI brings the date pickers back in line with the restored range.
            Run(Main, "UpdateNavigationUI", d)
        End Try
    End Sub

    <Fact>
    Public Sub ASmallWheelTurnKeepsTheShownRange()
        Dim d = Graph(), si = d.SharedInfo, r0 = si.DateRange, ctrl = Settings.Default.NavigationMouseWheelZoomWithCtrl
        Try
            ' A touchpad sends deltas under half a notch: neither the zoom nor the pan moves the range.
            For Each zoom In {True, False}
                Run(d, "ChartMouseZoomNavigate", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 30), If(zoom, ctrl, Not ctrl))
                Assert.Equal({r0.StartDate, r0.EndDate}, {si.DateRange.StartDate, si.DateRange.EndDate})
            Next
        Finally
            si.DateRange = r0 : d.Commit()
            Run(Main, "UpdateNavigationUI", d)
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheGraphAsEachImageFormat()
        Dim d = Graph(), dir = IO.Path.Combine(IO.Path.GetTempPath(), "graphtests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Try
            For Each ext In {"jpg", "png", "gif", "bmp"}
                Dim file = IO.Path.Combine(dir, "graph." & ext)
                ' The file name is preset on the dialog held in the private _sfd field, and the
                ' timer then accepts the dialog.
                CType(Field(d, "_sfd"), Vista.SaveFileDialog).FileName = file
                WithDialogs(Sub(f) CType(f.AcceptButton, Button).PerformClick(), Sub() Click("bSave_Click"))
                ' Loading proves the file is a readable image of the chart's size; Using releases
                ' the file before the folder is deleted.
                Using img = Image.FromFile(file)
                    Assert.Equal(d.Chart.Size, img.Size)
                End Using
            Next
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub CopyPutsTheGraphOnTheClipboard()
        Graph()
        ' Text is put on the clipboard first, so an image left by an earlier test can't pass the
        ' check.
        Clipboard.SetText("none")
        Click("bCopy_Click")
        ' Mono hands an image back from its clipboard only to other programs, so only its presence is read.
        Assert.True(Clipboard.ContainsImage())
    End Sub

    <Fact>
    Public Sub PrintAndPreviewReachTheGraphsPrintDocument()
        Dim d = Graph(), shown As New List(Of String)
        ' Records each new window's title and closes the window.
        Dim close As Action(Of Form) = Sub(f)
                                           shown.Add(f.Text)
                                           f.Close()
                                       End Sub
        WithDialogs(close, Sub() Run(Main, "DoPrintPrview"))
        Assert.Same(d.Chart.PrintDocument, Main.PrintPreview.Document)
        Assert.Contains("Biorhythms Graph for " & d.SharedInfo.Series.Item(0).Profile.FullName, shown)
        WithDialogs(close, Sub() Run(Main, "DoPrint"))
        Assert.Contains("Print", shown)
        ' The page is drawn onto a bitmap, as a printer would get it.
        Using b As New Bitmap(1100, 850), g = Graphics.FromImage(b)
            g.Clear(Color.White)
            ' OnPrintPage is protected on PrintDocument, so it is run by name.
            Run(d.PrintDocument, "OnPrintPage", New PrintPageEventArgs(g, New Rectangle(50, 50, 1000, 750), New Rectangle(0, 0, 1100, 850), New PageSettings))
            Dim cols As New HashSet(Of Integer)
            For x = 50 To 1049 Step 4
                For y = 50 To 799
                    cols.Add(b.GetPixel(x, y).ToArgb())
                Next
            Next
            Assert.Contains(d.SharedInfo.Series.Item(0).Cycle.Color.ToArgb(), cols)
        End Using
    End Sub

    <Fact>
    Public Sub PrintAfterPreviewReachesAPrintingControllerAndPreviewAfterPrintAPreviewOne()
        Dim pd As PrintDocument = Graph().PrintDocument, own As PrintController = pd.PrintController, previews As New List(Of Boolean)
        ' Records whether the controller in use is a preview one, then cancels so that nothing is
        ' printed.
        Dim begin As PrintEventHandler = Sub(s, e)
                                             previews.Add(pd.PrintController.IsPreview)
                                             e.Cancel = True
                                         End Sub
        ' The print dialog is accepted, the preview and any box closed.
        Dim close As Action(Of Form) = Sub(f)
                                           If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                                       End Sub
        AddHandler pd.BeginPrint, begin
        WithDialogs(close, Sub() Run(Main, "DoPrintPrview"))
        WithDialogs(close, Sub() Run(Main, "DoPrint"))
        WithDialogs(close, Sub() Run(Main, "DoPrintPrview"))
        RemoveHandler pd.BeginPrint, begin
        pd.PrintController = own
        ' Preview, print, preview: each call must set its own kind of controller rather than keep
        ' the one the previous call left.
        Assert.Equal({True, False, True}, previews)
    End Sub
End Class
