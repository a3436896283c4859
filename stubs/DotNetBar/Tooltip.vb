' Stand-in for the DevComponents DotNetBar library: a small working replacement on System.Windows.Forms.
' This file: the rich tooltips (header, body with image, footer with image).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Interface ISuperTooltipInfoProvider
        ReadOnly Property ComponentRectangle As Rectangle
        Event DisplayTooltip(ByVal sender As Object, ByVal e As EventArgs)
        Event HideTooltip(ByVal sender As Object, ByVal e As EventArgs)
    End Interface

    Public Class SuperTooltipEventArgs
        Inherits EventArgs
    End Class

    Public Class SuperTooltipInfo
        Public Property HeaderText As String = ""
        Public Property BodyText As String = ""
        Public Property FooterText As String = ""
        Public Property BodyImage As Image
        Public Property FooterImage As Image
        Public Property Color As eTooltipColor
        Public Property HeaderVisible As Boolean = True
        Public Property FooterVisible As Boolean = True
        Public Property CustomSize As Size

        Public Sub New()
        End Sub
        Public Sub New(ByVal headerText As String, ByVal footerText As String, ByVal bodyText As String, ByVal bodyImage As Image, ByVal footerImage As Image, ByVal color As eTooltipColor)
            Me.HeaderText = headerText : Me.FooterText = footerText : Me.BodyText = bodyText
            Me.BodyImage = bodyImage : Me.FooterImage = footerImage : Me.Color = color
        End Sub
        Public Sub New(ByVal headerText As String, ByVal footerText As String, ByVal bodyText As String, ByVal bodyImage As Image, ByVal footerImage As Image, ByVal color As eTooltipColor, _
                       ByVal headerVisible As Boolean, ByVal footerVisible As Boolean, ByVal customSize As Size)
            Me.New(headerText, footerText, bodyText, bodyImage, footerImage, color)
            Me.HeaderVisible = headerVisible : Me.FooterVisible = footerVisible : Me.CustomSize = customSize
        End Sub
    End Class

    ''' <summary>Shows the tooltip set on a control, an item or a provider when the mouse rests on it.</summary>
    Public Class SuperTooltip
        Inherits Component
        Private ReadOnly _infos As New Dictionary(Of Object, SuperTooltipInfo)
        Private ReadOnly _hooked As New HashSet(Of Object)
        Private WithEvents _delay As New Timer With {.Interval = 600}
        Private WithEvents _life As New Timer
        Private _pending As Object, _pendingRect As Rectangle, _shownFor As Object, _win As SuperTooltipControl

        Public Event BeforeTooltipDisplay(ByVal sender As Object, ByVal e As SuperTooltipEventArgs)

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Nothing in this stub reads AntiAlias, so setting it changes nothing and text is drawn
        ''' with TextRenderer either way. In the library, this property turns anti-aliased painting
        ''' of the tooltip on or off.
        ''' </summary>
        Public Property AntiAlias As Boolean
        Public Property DefaultFont As Font
        Public Property DefaultTooltipSettings As SuperTooltipInfo
        Public Property LicenseKey As String = ""
        Public Property MinimumTooltipSize As Size
        Public Property PositionBelowControl As Boolean = True
        ''' <summary>Seconds a shown tooltip stays; 0 keeps it until the mouse leaves.</summary>
        Public Property TooltipDuration As Integer = 20

        Public Function GetSuperTooltip(ByVal component As IComponent) As SuperTooltipInfo
            Dim i As SuperTooltipInfo = Nothing
            If component IsNot Nothing Then _infos.TryGetValue(component, i)
            Return i
        End Function

        Public Sub SetSuperTooltip(ByVal component As IComponent, ByVal info As SuperTooltipInfo)
            If component Is Nothing Then Return
            If info Is Nothing Then _infos.Remove(component) : Return
            _infos(component) = info
            If TypeOf component Is BaseItem Then DirectCast(component, BaseItem).Tip = Me
            If Not _hooked.Add(component) Then Return
            If TypeOf component Is ISuperTooltipInfoProvider Then
                Dim p As ISuperTooltipInfoProvider = DirectCast(component, ISuperTooltipInfoProvider)
                AddHandler p.DisplayTooltip, Sub() ShowFor(p, p.ComponentRectangle)
                AddHandler p.HideTooltip, Sub() HideNow()
            ElseIf TypeOf component Is Control Then
                Hook(DirectCast(component, Control), DirectCast(component, Control))
            End If
        End Sub

        ''' <summary>The mouse resting on the control or on any control inside it shows the control's tooltip.</summary>
        Private Sub Hook(ByVal target As Control, ByVal c As Control)
            AddHandler c.MouseHover, Sub() ShowFor(target, target.RectangleToScreen(target.ClientRectangle))
            AddHandler c.MouseLeave, Sub() Leave(target)
            AddHandler c.MouseDown, Sub() HideNow()
            For Each ch As Control In c.Controls : Hook(target, ch) : Next
        End Sub

        ''' <summary>Called by item hosts: the mouse entered the item; the tooltip follows after a short rest.</summary>
        Friend Sub Hover(ByVal target As Object, ByVal screenRect As Rectangle)
            _pending = target : _pendingRect = screenRect
            _delay.Stop() : _delay.Start()
        End Sub

        Friend Sub Leave(ByVal target As Object)
            If _pending Is target Then _delay.Stop() : _pending = Nothing
            If _shownFor Is target Then HideNow()
        End Sub

        Private Sub DelayTick(ByVal sender As Object, ByVal e As EventArgs) Handles _delay.Tick
            _delay.Stop()
            If _pending IsNot Nothing Then ShowFor(_pending, _pendingRect)
        End Sub

        Private Sub LifeTick(ByVal sender As Object, ByVal e As EventArgs) Handles _life.Tick
            HideNow()
        End Sub

        Private Sub ShowFor(ByVal target As Object, ByVal r As Rectangle)
            Dim info As SuperTooltipInfo = Nothing
            If Not _infos.TryGetValue(target, info) Then Return
            RaiseEvent BeforeTooltipDisplay(Me, New SuperTooltipEventArgs)
            If _win Is Nothing OrElse _win.IsDisposed Then _win = New SuperTooltipControl
            If DefaultFont IsNot Nothing Then _win.Font = DefaultFont
            _win.MinimumSize = MinimumTooltipSize
            Dim p As Point = If(PositionBelowControl, New Point(r.Left, r.Bottom + 2), Cursor.Position + New Size(8, 20))
            _shownFor = target
            _win.ShowTooltip(info, p.X, p.Y, True)
            _life.Stop()
            If TooltipDuration > 0 Then _life.Interval = TooltipDuration * 1000 : _life.Start()
        End Sub

        Private Sub HideNow()
            _life.Stop() : _shownFor = Nothing
            If _win IsNot Nothing AndAlso Not _win.IsDisposed Then _win.Hide()
        End Sub
    End Class

    ''' <summary>The tooltip window: a borderless top-most form that does not take the focus.</summary>
    Public Class SuperTooltipControl
        Inherits Form
        Private _info As New SuperTooltipInfo

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False : TopMost = True : StartPosition = FormStartPosition.Manual
            ' Disabled, so that showing it cannot move the keyboard focus here.
            Enabled = False
            Font = New Font("Tahoma", 8.0!)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim cp As CreateParams = MyBase.CreateParams
                cp.ExStyle = cp.ExStyle Or &H8000080 ' no activate, tool window
                Return cp
            End Get
        End Property

        ''' <summary>Shows the info with its top-left corner at x, y, kept on the screen.</summary>
        Public Sub ShowTooltip(ByVal info As SuperTooltipInfo, ByVal x As Integer, ByVal y As Integer, ByVal keepOnScreen As Boolean)
            _info = If(info, New SuperTooltipInfo)
            Dim s As Size = Render(Nothing)
            s = New Size(Math.Max(s.Width, MinimumSize.Width), Math.Max(s.Height, MinimumSize.Height))
            Dim wa As Rectangle = Screen.FromPoint(New Point(x, y)).WorkingArea
            ' Never under the pointer: the tip would take the mouse from the control it describes.
            If New Rectangle(x, y, s.Width, s.Height).Contains(Cursor.Position) Then y = Cursor.Position.Y + 20
            If keepOnScreen Then
                x = Math.Max(wa.Left, Math.Min(x, wa.Right - s.Width))
                If y + s.Height > wa.Bottom Then y = Math.Max(wa.Top, y - s.Height - 24)
            End If
            Bounds = New Rectangle(x, y, s.Width, s.Height)
            If Not Visible Then Show()
            Invalidate()
        End Sub

        Private Function Colors() As Color()
            Select Case _info.Color
                Case eTooltipColor.Blue : Return {Color.FromArgb(236, 244, 255), Color.FromArgb(196, 218, 250)}
                Case eTooltipColor.Yellow : Return {Color.FromArgb(255, 255, 225), Color.FromArgb(255, 238, 160)}
                Case eTooltipColor.Gray : Return {Color.FromArgb(250, 250, 250), Color.FromArgb(212, 212, 212)}
                Case eTooltipColor.Silver : Return {Color.White, Color.FromArgb(222, 226, 232)}
                Case eTooltipColor.Lemon : Return {Color.FromArgb(255, 255, 210), Color.FromArgb(248, 240, 130)}
                Case eTooltipColor.Lime : Return {Color.FromArgb(242, 255, 228), Color.FromArgb(192, 240, 152)}
                Case eTooltipColor.Fuchsia : Return {Color.FromArgb(255, 235, 250), Color.FromArgb(240, 176, 230)}
                Case eTooltipColor.Office2003 : Return {Color.White, Color.FromArgb(200, 216, 246)}
                Case Else : Return {Color.White, Color.FromArgb(228, 229, 240)}
            End Select
        End Function

        ''' <summary>Lays out (and paints when g is given) header, body and footer; returns the size.</summary>
        Private Function Render(ByVal g As Graphics) As Size
            Dim maxW As Integer = If(_info.CustomSize.Width > 0, _info.CustomSize.Width - 24, 260)
            Dim bold As New Font(Font, FontStyle.Bold), y As Integer = 6, w As Integer = 0
            Dim wrap As TextFormatFlags = TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix, fore As Color = Color.FromArgb(76, 76, 76)
            Dim header As String = Draw.Plain(_info.HeaderText), body As String = Draw.Plain(_info.BodyText), footer As String = Draw.Plain(_info.FooterText)
            If _info.HeaderVisible AndAlso header <> "" Then
                Dim s As Size = TextRenderer.MeasureText(header, bold, New Size(maxW, 0), wrap)
                If g IsNot Nothing Then TextRenderer.DrawText(g, header, bold, New Rectangle(8, y, s.Width, s.Height), fore, wrap)
                y += s.Height + 6 : w = Math.Max(w, s.Width + 16)
            End If
            Dim im As Image = _info.BodyImage, x As Integer = If(im Is Nothing, 12, 12 + im.Width + 8)
            If body <> "" OrElse im IsNot Nothing Then
                Dim s As Size = If(body = "", Size.Empty, TextRenderer.MeasureText(body, Font, New Size(maxW, 0), wrap))
                If g IsNot Nothing Then
                    If im IsNot Nothing Then g.DrawImage(im, 12, y, im.Width, im.Height)
                    TextRenderer.DrawText(g, body, Font, New Rectangle(x, y, s.Width, s.Height), fore, wrap)
                End If
                y += Math.Max(s.Height, If(im Is Nothing, 0, im.Height)) + 6 : w = Math.Max(w, x + s.Width + 10)
            End If
            If _info.FooterVisible AndAlso (footer <> "" OrElse _info.FooterImage IsNot Nothing) Then
                Dim fi As Image = _info.FooterImage, s As Size = TextRenderer.MeasureText(footer, bold, New Size(maxW, 0), wrap)
                Dim fx As Integer = If(fi Is Nothing, 8, 8 + fi.Width + 4)
                If g IsNot Nothing Then
                    Using p As New Pen(Color.FromArgb(158, 187, 221)) : g.DrawLine(p, 6, y, Width - 7, y) : End Using
                    If fi IsNot Nothing Then g.DrawImage(fi, 8, y + 4, fi.Width, fi.Height)
                    TextRenderer.DrawText(g, footer, bold, New Rectangle(fx, y + 4, s.Width, s.Height), fore, wrap)
                End If
                y += 4 + Math.Max(s.Height, If(fi Is Nothing, 0, fi.Height)) + 6 : w = Math.Max(w, fx + s.Width + 10)
            End If
            bold.Dispose()
            Return New Size(Math.Max(w, _info.CustomSize.Width), Math.Max(y, _info.CustomSize.Height))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim c As Color() = Colors()
            Draw.Fill(e.Graphics, ClientRectangle, c(0), c(1), 90)
            Using p As New Pen(Color.FromArgb(118, 118, 118)) : e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1) : End Using
            Render(e.Graphics)
        End Sub
    End Class

End Namespace
