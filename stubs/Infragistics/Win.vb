' Stand-in for the Infragistics Windows Forms libraries: a small working replacement on System.Windows.Forms.
' This file: appearances, the shared enumerations, value list items and the time zone wrapper.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum ButtonDisplayStyle
        Always
        Never
        OnMouseEnter
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDown
        DropDownList
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default]
        OfficeXP
        VisualStudio2005
        Office2007
    End Enum

    Public Enum GradientStyle
        None
        Vertical
        VerticalBump
    End Enum

    Public Enum ToolTipImage
        [Default]
        None
        Info
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        Solid
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
        Flat
        Button
        Borderless
        FlatBorderless
    End Enum

    ''' <summary>
    ''' This stub's event args carry no data. In Infragistics, UIElementEventArgs gives the element
    ''' the event is about through its Element property.
    ''' </summary>
    Public Class UIElementEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub UIElementEventHandler(sender As Object, e As UIElementEventArgs)

    ''' <summary>Font overrides of an appearance; unset parts keep the control's font.</summary>
    Public Class FontData
        ''' <summary>
        ''' This stub keeps only a font name, a size and bold, and Apply uses them to build a new
        ''' Font from the control's one. Infragistics FontData also has Italic, Underline and
        ''' Strikeout, which have no counterpart here.
        ''' </summary>
        Public Property Name As String
        Public Property SizeInPoints As Single
        Public Property Bold As DefaultableBoolean

        Friend Function Apply(f As Font) As Font
            If Name Is Nothing AndAlso SizeInPoints <= 0 AndAlso Bold = DefaultableBoolean.Default Then Return f
            Dim st As FontStyle = f.Style
            If Bold = DefaultableBoolean.True Then st = st Or FontStyle.Bold
            If Bold = DefaultableBoolean.False Then st = st And Not FontStyle.Bold
            Return New Font(If(Name, f.FontFamily.Name), If(SizeInPoints > 0, SizeInPoints, f.SizeInPoints), st)
        End Function
    End Class

    ''' <summary>Colours, image, font and text alignment; empty colours mean "not set".</summary>
    Public MustInherit Class AppearanceBase
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        ''' <summary>An Image, or an index or key into the owner's image list.</summary>
        Public Property Image As Object
        Public Property TextHAlignAsString As String = ""
        Public Property TextVAlignAsString As String = ""
        Public ReadOnly Property FontData As New FontData

        Friend Function GetImage(list As ImageList) As Image
            If TypeOf Image Is Image Then Return DirectCast(Image, Image)
            If list Is Nothing OrElse Image Is Nothing Then Return Nothing
            If TypeOf Image Is String Then Return list.Images(CStr(Image))
            Dim i As Integer = CInt(Image)
            Return If(i >= 0 AndAlso i < list.Images.Count, list.Images(i), Nothing)
        End Function

        Friend Function TextFlags() As TextFormatFlags
            Dim f As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            Select Case TextHAlignAsString
                Case "Center" : f = f Or TextFormatFlags.HorizontalCenter
                Case "Right" : f = f Or TextFormatFlags.Right
            End Select
            Select Case TextVAlignAsString
                Case "Top" : Return f
                Case "Bottom" : Return f Or TextFormatFlags.Bottom
            End Select
            Return f Or TextFormatFlags.VerticalCenter
        End Function

        ''' <summary>Fills the back colour (with its gradient) and draws the border, where set.</summary>
        Friend Sub PaintBack(g As Graphics, r As Rectangle)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            If Not BackColor.IsEmpty Then
                If BackGradientStyle <> GradientStyle.None AndAlso Not BackColor2.IsEmpty Then
                    Using b As New LinearGradientBrush(r, BackColor, BackColor2, LinearGradientMode.Vertical)
                        If BackGradientStyle = GradientStyle.VerticalBump Then b.SetBlendTriangularShape(0.5F)
                        g.FillRectangle(b, r)
                    End Using
                Else
                    Using b As New SolidBrush(BackColor)
                        g.FillRectangle(b, r)
                    End Using
                End If
            End If
            If Not BorderColor.IsEmpty Then
                Using p As New Pen(BorderColor)
                    g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                End Using
            End If
        End Sub
    End Class

    Public Class Appearance
        Inherits AppearanceBase
    End Class

    Public Class ValueListItem
        Private _text As String
        Private _app As AppearanceBase

        Public Sub New()
        End Sub

        Public Sub New(dataValue As Object, Optional displayText As String = Nothing)
            Me.DataValue = dataValue
            _text = displayText
        End Sub

        Public Property DataValue As Object

        Public Property DisplayText As String
            Get
                Return If(_text, If(DataValue Is Nothing, "", DataValue.ToString()))
            End Get
            Set(value As String)
                _text = value
            End Set
        End Property

        Public Property Appearance As AppearanceBase
            Get
                If _app Is Nothing Then _app = New Appearance
                Return _app
            End Get
            Set(value As AppearanceBase)
                _app = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return DisplayText
        End Function
    End Class

    ''' <summary>The items of a combo editor; tells the editor about every change.</summary>
    Public Class ValueListItemsCollection
        Inherits Collection(Of ValueListItem)

        Private ReadOnly _changed As Action

        Friend Sub New(changed As Action)
            _changed = changed
        End Sub

        Public Overloads Function Add(dataValue As Object) As ValueListItem
            Dim it As ValueListItem = TryCast(dataValue, ValueListItem)
            If it Is Nothing Then it = New ValueListItem(dataValue)
            MyBase.Add(it)
            Return it
        End Function

        Public Overloads Function Add(dataValue As Object, displayText As String) As ValueListItem
            Dim it As New ValueListItem(dataValue, displayText)
            MyBase.Add(it)
            Return it
        End Function

        Public Sub AddRange(items As ValueListItem())
            For Each it As ValueListItem In items
                MyBase.Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ValueListItem)
            MyBase.InsertItem(index, item)
            _changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As ValueListItem)
            MyBase.SetItem(index, item)
            _changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _changed()
        End Sub
    End Class

    ''' <summary>A time zone as picked in the time zone editor.</summary>
    Public Class TimeZoneInfo
        Friend ReadOnly Zone As Global.System.TimeZoneInfo

        Friend Sub New(zone As Global.System.TimeZoneInfo)
            Me.Zone = zone
        End Sub

        ''' <summary>Reads d as wall time in this zone and returns the same instant in universal time.</summary>
        Public Function ToUniversalTime(d As Date) As Date
            Return Global.System.TimeZoneInfo.ConvertTimeToUtc(Date.SpecifyKind(d, DateTimeKind.Unspecified), Zone)
        End Function

        Public Overrides Function ToString() As String
            Return Zone.DisplayName
        End Function
    End Class

End Namespace
