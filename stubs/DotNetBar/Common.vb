' Stand-in for the DevComponents DotNetBar library: a small working replacement on System.Windows.Forms.
' This file: enumerations, style holders, event arguments and the shared drawing helpers.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Enum eBackgroundImagePosition
        Stretch
        Tile
    End Enum

    <Flags()> Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
        All = 15
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eButtonColor
        Office2007WithBackground
        OrangeWithBackground
    End Enum

    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum

    Public Enum eColorSchemePart
        None
        BarBackground
        BarDockedBackground
        BarDockedBackground2
        BarDockedBorder
        BarDockedText
        DockSiteBackColor
        DockSiteBackColor2
        ItemBorder
        ItemSeparator
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eDockSide
        None
        Left
        Right
        Top
        Bottom
        Document
    End Enum

    Public Enum eDotNetBarStyle
        Office2003
        Office2007
    End Enum

    Public Enum eGrabHandleStyle
        None
        ResizeHandle
    End Enum

    Public Enum eHotTrackingStyle
        [Default]
        Image
    End Enum

    Public Enum eImagePosition
        Left
        Right
        Top
    End Enum

    Public Enum eLayoutType
        Toolbar
        TaskList
        DockContainer
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways
        VisibleIfRecentlyUsed
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eRibbonTabColor
        [Default]
    End Enum

    Public Enum eRibbonTabGroupColor
        [Default]
        Magenta
    End Enum

    ' The values are the matching System.Windows.Forms.Keys combinations.
    Public Enum eShortcut
        None = 0
        F1 = Keys.F1
        F2 = Keys.F2
        F3 = Keys.F3
        F4 = Keys.F4
        F5 = Keys.F5
        F12 = Keys.F12
        ShiftF1 = Keys.Shift Or Keys.F1
        ShiftF2 = Keys.Shift Or Keys.F2
        ShiftF3 = Keys.Shift Or Keys.F3
        ShiftF4 = Keys.Shift Or Keys.F4
        ShiftF5 = Keys.Shift Or Keys.F5
        ShiftF6 = Keys.Shift Or Keys.F6
        ShiftF7 = Keys.Shift Or Keys.F7
        ShiftF8 = Keys.Shift Or Keys.F8
        ShiftF9 = Keys.Shift Or Keys.F9
        CtrlA = Keys.Control Or Keys.A
        CtrlC = Keys.Control Or Keys.C
        CtrlP = Keys.Control Or Keys.P
        CtrlV = Keys.Control Or Keys.V
        CtrlX = Keys.Control Or Keys.X
        CtrlY = Keys.Control Or Keys.Y
        CtrlZ = Keys.Control Or Keys.Z
        Del = Keys.Delete
        Ins = Keys.Insert
        AltF4 = Keys.Alt Or Keys.F4
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum eTabLayoutType
        FitContainer
        FixedWithNavigationBox
    End Enum

    Public Enum eTabStripAlignment
        Top
        Bottom
    End Enum

    Public Enum eTabStripStyle
        Office2007Document
        Office2007Dock
    End Enum

    Public Enum eTooltipColor
        [Default]
        Blue
        Yellow
        Gray
        Silver
        Lemon
        Lime
        Fuchsia
        Office
        Office2003
        System
    End Enum

    ''' <summary>A colour that can also name a part of the colour scheme; used by the panel styles.</summary>
    Public Class ColorEx
        Public Property Color As Color = Color.Empty
        Public Property Alpha As Byte = 255
        Public Property ColorSchemePart As eColorSchemePart
        ''' <summary>
        ''' ColorSchemePart is never read here: an empty Color gives the fallback even when a scheme
        ''' part is set, while DotNetBar takes such a colour from its colour scheme.
        ''' </summary>
        Friend Function GetColor(ByVal fallback As Color) As Color
            If Color.IsEmpty Then Return fallback
            If Alpha < 255 Then Return Color.FromArgb(CInt(Alpha) * Color.A \ 255, Color)
            Return Color
        End Function
    End Class

    ''' <summary>Style of PanelEx, ExpandablePanel and TabControlPanel.</summary>
    Public Class ItemStyle
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide = eBorderSide.All
        Public Property GradientAngle As Integer
        Public Property Font As Font
        Public Property BackgroundImage As Image
        Public Property BackgroundImagePosition As eBackgroundImagePosition
        ''' <summary>
        ''' CornerType and CornerDiameter are stored only; Paint always draws square corners,
        ''' whereas DotNetBar rounds them for eCornerType.Rounded.
        ''' </summary>
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        ''' <summary>
        ''' MarginLeft and MarginRight are not read; Paint always insets the text by a fixed 2
        ''' pixels on each side instead of by these margins.
        ''' </summary>
        Public Property MarginLeft As Integer
        Public Property MarginRight As Integer

        ''' <summary>Paints the background, border and text the style describes.</summary>
        Friend Sub Paint(ByVal g As Graphics, ByVal r As Rectangle, ByVal text As String, ByVal font As Font, ByVal fore As Color)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim c1 As Color = BackColor1.GetColor(Color.Empty), c2 As Color = BackColor2.GetColor(c1)
            If Not c1.IsEmpty Then Draw.Fill(g, r, c1, c2, GradientAngle)
            If BackgroundImage IsNot Nothing Then
                If BackgroundImagePosition = eBackgroundImagePosition.Tile Then
                    Using b As New TextureBrush(BackgroundImage) : g.FillRectangle(b, r) : End Using
                Else
                    g.DrawImage(BackgroundImage, r)
                End If
            End If
            If Border = eBorderType.SingleLine Then Draw.Sides(g, r, BorderColor.GetColor(SystemColors.ControlDark), BorderSide)
            If Not String.IsNullOrEmpty(text) Then
                Dim f As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak Or Draw.HAlign(Alignment)
                ' Markup is stripped to plain text rather than rendered, so bold, font and link
                ' tags lose their formatting here, unlike DotNetBar's text-markup rendering.
                TextRenderer.DrawText(g, Draw.Plain(text), If(Me.Font, font), Rectangle.Inflate(r, -2, 0), ForeColor.GetColor(fore), f)
            End If
        End Sub
    End Class

    ''' <summary>Style of the ribbon bars, group panels, item panels and tab groups.</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackgroundImage As Image
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        ''' <summary>
        ''' The four border widths are stored only: Paint draws every solid border as a one-pixel
        ''' line, while DotNetBar draws it at the set width.
        ''' </summary>
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderColorSchemePart As eColorSchemePart
        ''' <summary>
        ''' CornerType, CornerDiameter, TextLineAlignment, the text shadow settings and all the
        ''' scheme-part properties are not read by Paint, so those parts of DotNetBar's look are not
        ''' reproduced.
        ''' </summary>
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property TextColor As Color = Color.Empty
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextShadowColor As Color = Color.Empty
        Public Property TextShadowOffset As Point
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer

        ''' <summary>Paints the colours and borders that were set; returns the area inside the padding.</summary>
        Friend Function Paint(ByVal g As Graphics, ByVal r As Rectangle) As Rectangle
            If Not BackColor.IsEmpty Then Draw.Fill(g, r, BackColor, If(BackColor2.IsEmpty, BackColor, BackColor2), BackColorGradientAngle)
            If BackgroundImage IsNot Nothing Then g.DrawImage(BackgroundImage, r)
            Dim sides As eBorderSide = If(BorderLeft = eStyleBorderType.Solid, eBorderSide.Left, 0) Or If(BorderRight = eStyleBorderType.Solid, eBorderSide.Right, 0) _
                Or If(BorderTop = eStyleBorderType.Solid, eBorderSide.Top, 0) Or If(BorderBottom = eStyleBorderType.Solid, eBorderSide.Bottom, 0)
            If sides <> eBorderSide.None Then Draw.Sides(g, r, If(BorderColor.IsEmpty, SystemColors.ControlDark, BorderColor), sides)
            Return New Rectangle(r.X + PaddingLeft, r.Y + PaddingTop, r.Width - PaddingLeft - PaddingRight, r.Height - PaddingTop - PaddingBottom)
        End Function
    End Class

    ''' <summary>Colour set kept by bars, buttons, panels and the tab control.</summary>
    Public Class ColorScheme
        Public Property BarBackground As Color = Color.Empty
        Public Property BarBackground2 As Color = Color.Empty
        Public Property ItemDesignTimeBorder As Color = Color.Empty
        Public Property DockSiteBackColorGradientAngle As Integer
        Public Property TabBackground As Color = Color.Empty
        Public Property TabBackground2 As Color = Color.Empty
        Public Property TabPanelBackground2 As Color = Color.Empty
        ''' <summary>
        ''' These blend lists are only kept; the TabControl in this stub paints its tabs with fixed
        ''' colours and never reads them.
        ''' </summary>
        Public ReadOnly Property TabItemBackgroundColorBlend As New List(Of BackgroundColorBlend)
        Public ReadOnly Property TabItemHotBackgroundColorBlend As New List(Of BackgroundColorBlend)
        Public ReadOnly Property TabItemSelectedBackgroundColorBlend As New List(Of BackgroundColorBlend)
    End Class

    Public Class BackgroundColorBlend
        Public Property Color As Color
        Public Property Position As Single
        Public Sub New()
        End Sub
        Public Sub New(ByVal color As Color, ByVal position As Single)
            Me.Color = color : Me.Position = position
        End Sub
    End Class

    Public Class PopupOpenEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    Public Class DockTabChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldTab As BaseItem
        Public ReadOnly Property NewTab As BaseItem
        Public Sub New(ByVal oldTab As BaseItem, ByVal newTab As BaseItem)
            Me.OldTab = oldTab : Me.NewTab = newTab
        End Sub
    End Class

    Public Class DockTabClosingEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
        Public ReadOnly Property DockContainerItem As DockContainerItem
        Public Sub New(ByVal item As DockContainerItem)
            DockContainerItem = item
        End Sub
    End Class

    Public Class MarkupLinkClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Name As String
        Public ReadOnly Property HRef As String
        Public Sub New(ByVal name As String, ByVal href As String)
            Me.Name = name : Me.HRef = href
        End Sub
    End Class

    ''' <summary>Drawing helpers shared by every painted part.</summary>
    Friend NotInheritable Class Draw
        Friend Shared ReadOnly Face As Color = Color.FromArgb(221, 234, 251), Face2 As Color = Color.FromArgb(199, 218, 243)
        Friend Shared ReadOnly Edge As Color = Color.FromArgb(141, 178, 227), TextColor As Color = Color.FromArgb(21, 66, 139)
        Friend Shared ReadOnly Hot As Color = Color.FromArgb(255, 236, 170), Hot2 As Color = Color.FromArgb(255, 214, 110)
        Friend Shared ReadOnly Down As Color = Color.FromArgb(251, 190, 100), HotEdge As Color = Color.FromArgb(219, 164, 75)

        ''' <summary>Drops the markup tags (b, i, font, a, p, br) and keeps the text.</summary>
        Friend Shared Function Plain(ByVal s As String) As String
            If s Is Nothing OrElse s.IndexOf("<"c) < 0 Then Return s
            s = Regex.Replace(s, "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
            Return Regex.Replace(s, "<[^>]*>", "").Replace("&nbsp;", " ").Replace("&lt;", "<").Replace("&gt;", ">").Replace("&amp;", "&")
        End Function

        Friend Shared Sub Fill(ByVal g As Graphics, ByVal r As Rectangle, ByVal c1 As Color, ByVal c2 As Color, ByVal angle As Integer)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            If c1 = c2 Then
                Using b As New SolidBrush(c1) : g.FillRectangle(b, r) : End Using
            Else
                Using b As New LinearGradientBrush(r, c1, c2, CSng(angle)) : g.FillRectangle(b, r) : End Using
            End If
        End Sub

        Friend Shared Sub Sides(ByVal g As Graphics, ByVal r As Rectangle, ByVal c As Color, ByVal s As eBorderSide)
            Using p As New Pen(c)
                If (s And eBorderSide.Left) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom - 1)
                If (s And eBorderSide.Right) <> 0 Then g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                If (s And eBorderSide.Top) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top)
                If (s And eBorderSide.Bottom) <> 0 Then g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            End Using
        End Sub

        ''' <summary>Button face: hot, pressed or checked state as a filled, framed rectangle.</summary>
        Friend Shared Sub ButtonFace(ByVal g As Graphics, ByVal r As Rectangle, ByVal isHot As Boolean, ByVal isDown As Boolean, ByVal isChecked As Boolean)
            If Not (isHot OrElse isDown OrElse isChecked) Then Return
            Fill(g, r, If(isDown, Down, Hot), If(isDown OrElse isChecked, Hot2, Hot), 90)
            Using p As New Pen(HotEdge) : g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1) : End Using
        End Sub

        Friend Shared Sub Arrow(ByVal g As Graphics, ByVal cx As Integer, ByVal cy As Integer, ByVal c As Color)
            Using b As New SolidBrush(c)
                g.FillPolygon(b, New Point() {New Point(cx - 3, cy - 1), New Point(cx + 4, cy - 1), New Point(cx, cy + 3)})
            End Using
        End Sub

        Friend Shared Function HAlign(ByVal a As StringAlignment) As TextFormatFlags
            Return If(a = StringAlignment.Center, TextFormatFlags.HorizontalCenter, If(a = StringAlignment.Far, TextFormatFlags.Right, TextFormatFlags.Left))
        End Function

        Friend Shared Sub Img(ByVal g As Graphics, ByVal im As Image, ByVal x As Integer, ByVal y As Integer, ByVal enabled As Boolean)
            If im Is Nothing Then Return
            If enabled Then g.DrawImage(im, x, y, im.Width, im.Height) Else ControlPaint.DrawImageDisabled(g, im, x, y, Color.Transparent)
        End Sub
    End Class

End Namespace
