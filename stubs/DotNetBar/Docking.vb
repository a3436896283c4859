' Stand-in for the DevComponents DotNetBar library: a small working replacement on System.Windows.Forms.
' This file: the dock manager, its bar list, the dock sites and the document containers.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    ''' <summary>Keeps the bars of the form's dock sites; new bars go to the site of their DockSide.</summary>
    Public Class DotNetBarManager
        Inherits Component

        Public Event BarDock As EventHandler
        Public Event DockTabClosing(ByVal sender As Object, ByVal e As DockTabClosingEventArgs)

        Public Sub New()
            _bars = New Bars(Me)
        End Sub
        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Private ReadOnly _bars As Bars
        Public ReadOnly Property AutoDispatchShortcuts As New List(Of eShortcut)
        Public ReadOnly Property ColorScheme As New ColorScheme
        Public Property DefinitionName As String = ""
        Public Property EnableFullSizeDock As Boolean
        Public Property LicenseKey As String = ""
        Public Property ParentForm As Form
        ''' <summary>
        ''' Style, ColorScheme and UseGlobalColorScheme are only stored on this stub's manager, and
        ''' nothing here restyles the bars. DotNetBar's manager applies them to the bars it manages.
        ''' </summary>
        Public Property Style As eDotNetBarStyle
        Public Property UseGlobalColorScheme As Boolean
        Public Property TopDockSite As DockSite
        Public Property BottomDockSite As DockSite
        Public Property LeftDockSite As DockSite
        Public Property RightDockSite As DockSite
        Public Property FillDockSite As DockSite
        Public Property ToolbarTopDockSite As DockSite
        Public Property ToolbarBottomDockSite As DockSite
        Public Property ToolbarLeftDockSite As DockSite
        Public Property ToolbarRightDockSite As DockSite

        Public ReadOnly Property Bars As Bars
            Get
                _bars.Sync()
                Return _bars
            End Get
        End Property

        Friend Function Sites() As DockSite()
            Return {FillDockSite, TopDockSite, BottomDockSite, LeftDockSite, RightDockSite}
        End Function

        Friend Sub OnDockTabClosing(ByVal e As DockTabClosingEventArgs)
            RaiseEvent DockTabClosing(Me, e)
        End Sub
        Friend Sub OnBarDock()
            RaiseEvent BarDock(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class Bars
        Inherits Collection(Of Bar)
        Private ReadOnly _m As DotNetBarManager

        Friend Sub New(ByVal m As DotNetBarManager)
            _m = m
        End Sub

        ''' <summary>Takes in the bars the designer placed on the dock sites.</summary>
        Friend Sub Sync()
            For Each s As DockSite In _m.Sites()
                If s Is Nothing Then Continue For
                For Each b As Bar In s.Controls.OfType(Of Bar)()
                    If Not Contains(b) Then Items.Add(b) : b.Manager = _m
                Next
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal b As Bar)
            MyBase.InsertItem(index, b)
            b.Manager = _m
            If b.Parent Is Nothing Then
                Dim s As DockSite = Nothing
                Select Case b.DockSide
                    Case eDockSide.Left : s = _m.LeftDockSite
                    Case eDockSide.Right : s = _m.RightDockSite
                    Case eDockSide.Top : s = _m.TopDockSite
                    Case eDockSide.Bottom : s = _m.BottomDockSite
                End Select
                s = If(s, _m.FillDockSite)
                If s IsNot Nothing Then s.Controls.Add(b)
            End If
            _m.OnBarDock()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim b As Bar = Me(index)
            MyBase.RemoveItem(index)
            Detach(b)
        End Sub

        Protected Overrides Sub ClearItems()
            Dim old As New List(Of Bar)(Me)
            MyBase.ClearItems()
            For Each b As Bar In old : Detach(b) : Next
        End Sub

        Private Sub Detach(ByVal b As Bar)
            b.Manager = Nothing
            If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
        End Sub
    End Class

    ''' <summary>An area of the form that holds bars; several bars share it side by side.</summary>
    Public Class DockSite
        Inherits Control
        Public Property DocumentDockContainer As DocumentDockContainer

        ''' <summary>
        ''' This stub lays out the bars without reading DocumentDockContainer or its sizes. It gives
        ''' each shown bar an equal share of the site's width and the full height. DotNetBar instead
        ''' sizes docked bars from that container tree and lets the user drag splitters between
        ''' them.
        ''' </summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim bars As List(Of Bar) = Controls.OfType(Of Bar)().Where(Function(b) b.Shown).ToList()
            Dim w As Integer = ClientSize.Width \ Math.Max(1, bars.Count)
            For k As Integer = 0 To bars.Count - 1
                bars(k).SetBounds(k * w, 0, If(k = bars.Count - 1, ClientSize.Width - k * w, w), ClientSize.Height)
            Next
        End Sub
    End Class

    Public Class DocumentBaseContainer
    End Class

    Public Class DocumentBarContainer
        Inherits DocumentBaseContainer
        Public ReadOnly Property Bar As Bar
        Public ReadOnly Property LayoutBounds As Size
        Public Sub New(ByVal bar As Bar, ByVal width As Integer, ByVal height As Integer)
            Me.Bar = bar : LayoutBounds = New Size(width, height)
        End Sub
    End Class

    Public Class DocumentDockContainer
        Inherits DocumentBaseContainer
        Public ReadOnly Property Documents As New List(Of DocumentBaseContainer)
        Public Property Orientation As eOrientation
        Public Sub New()
        End Sub
        Public Sub New(ByVal documents As DocumentBaseContainer(), ByVal orientation As eOrientation)
            Me.Documents.AddRange(documents) : Me.Orientation = orientation
        End Sub
    End Class

    ''' <summary>The content panel of a document tab.</summary>
    Public Class PanelDockContainer
        Inherits Panel
        Public Property DockContainerItem As DockContainerItem
        Public ReadOnly Property Style As New ItemStyle
    End Class

End Namespace
