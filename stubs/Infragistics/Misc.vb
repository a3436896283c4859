' Stand-in for the Infragistics Windows Forms libraries: a small working replacement on System.Windows.Forms.
' This file: the label, the print preview dialog, the tool tip manager and the toolbar style.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Infragistics.Win

Namespace Infragistics.Win.Misc

    ''' <summary>Draws its image and text from Appearance; while the mouse is over it, HotTrackAppearance is laid on top.</summary>
    Public Class UltraLabel
        Inherits Control

        Private _app As AppearanceBase
        Private _hover As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Property HotTrackAppearance As AppearanceBase
        Public Property UseHotTracking As DefaultableBoolean

        Public Property Appearance As AppearanceBase
            Get
                If _app Is Nothing Then _app = New Appearance
                Return _app
            End Get
            Set(value As AppearanceBase)
                _app = value
                Invalidate()
            End Set
        End Property

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim a As AppearanceBase = Appearance
            Dim hot As AppearanceBase = If(_hover AndAlso UseHotTracking = DefaultableBoolean.True, HotTrackAppearance, Nothing)
            a.PaintBack(e.Graphics, ClientRectangle)
            If hot IsNot Nothing Then hot.PaintBack(e.Graphics, ClientRectangle)
            Dim img As Image = If(hot IsNot Nothing AndAlso hot.GetImage(Nothing) IsNot Nothing, hot.GetImage(Nothing), a.GetImage(Nothing))
            Dim x As Integer = 2
            If img IsNot Nothing Then
                e.Graphics.DrawImage(img, x, (Height - img.Height) \ 2, img.Width, img.Height)
                x += img.Width + 3
            End If
            Dim fore As Color = If(hot IsNot Nothing AndAlso Not hot.ForeColor.IsEmpty, hot.ForeColor, If(a.ForeColor.IsEmpty, ForeColor, a.ForeColor))
            Dim f As Font = a.FontData.Apply(Font)
            TextRenderer.DrawText(e.Graphics, Text, f, New Rectangle(x, 0, Width - x, Height), fore, a.TextFlags())
            If f IsNot Font Then f.Dispose()
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum ToolbarStyle
        [Default]
        Office2007
    End Enum

End Namespace

Namespace Infragistics.Win.Printing

    ''' <summary>Previews its Document in the standard print preview dialog.</summary>
    Public Class UltraPrintPreviewDialog
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Document As PrintDocument
        Public Property Name As String
        Public Property Style As UltraWinToolbars.ToolbarStyle

        Public Function ShowDialog(Optional owner As IWin32Window = Nothing) As DialogResult
            Using d As New PrintPreviewDialog With {.Document = Document, .Width = 800, .Height = 600}
                If Document IsNot Nothing Then d.Text = Document.DocumentName
                ' Mono's preview keeps a print controller that a print dialog left on the document, and leaves its own
                ' there after: it gets a fresh one, and the document's is put back.
                Dim own As PrintController = Document.PrintController
                Document.PrintController = New PreviewPrintController
                ShowDialog = d.ShowDialog(owner)
                Document.PrintController = own
            End Using
        End Function
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinToolTip

    ''' <summary>Holds the tool tip settings of a form; the program gives it no tips of its own to show.</summary>
    Public Class UltraToolTipManager
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ContainingControl As ContainerControl
        Public Property Enabled As Boolean = True
        Public Property ToolTipImage As ToolTipImage
    End Class

End Namespace
