' Stand-in for the Infragistics Windows Forms libraries: a small working replacement on System.Windows.Forms.
' This file: the editors. Each editor is a control that hosts a standard control (TextBox,
' NumericUpDown, DateTimePicker, ...) and lines up its editor buttons on the right.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>
    ''' Editor controls built on Windows Forms. Each EditorHost docks one standard control to fill
    ''' it and passes that control's key, mouse and focus events on as its own. It keeps its
    ''' ButtonsRight buttons docked at the right. A button click goes to the button's own Click and
    ''' then, unless it is a drop-down button, to the host's EditorButtonClick. Drop-down buttons
    ''' and the combo editor show their list in a ToolStripDropDown under the editor. The editors
    ''' that raise ValueChanged stay silent between BeginInit and EndInit.
    ''' </summary>
    Public Delegate Sub EditorButtonEventHandler(sender As Object, e As EditorButtonEventArgs)

    Public Class EditorButtonEventArgs
        Inherits EventArgs

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub

        Public ReadOnly Property Button As EditorButton
    End Class

    ''' <summary>A button at the right of an editor; raises Click and the editor's EditorButtonClick.</summary>
    Public Class EditorButton
        Friend ReadOnly Face As New Button With {.Width = 19, .Dock = DockStyle.Right, .TabStop = False, .FlatStyle = FlatStyle.Flat}
        Friend Host As EditorHost
        Private _app As AppearanceBase

        Public Event Click As EditorButtonEventHandler

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(key As String)
            Me.Key = key
            Face.FlatAppearance.BorderSize = 0
            AddHandler Face.Click, Sub(s, e) OnClick()
        End Sub

        Public Property Key As String

        Public Property Text As String
            Get
                Return Face.Text
            End Get
            Set(value As String)
                Face.Text = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Face.Width
            End Get
            Set(value As Integer)
                Face.Width = value
            End Set
        End Property

        Public Property Appearance As AppearanceBase
            Get
                If _app Is Nothing Then _app = New Appearance
                Return _app
            End Get
            Set(value As AppearanceBase)
                ' Only the font and image of the appearance are put on the button here, and its
                ' colours are not applied, unlike Infragistics, where a button's own appearance
                ' also sets its colours.
                _app = value
                If value Is Nothing Then Return
                Face.Font = value.FontData.Apply(Face.Font)
                Face.Image = value.GetImage(Nothing)
            End Set
        End Property

        ''' <summary>Frees what the button keeps outside the editor's controls.</summary>
        Friend Overridable Sub Release()
        End Sub

        Protected Overridable Sub OnClick()
            RaiseEvent Click(Host, New EditorButtonEventArgs(Me))
            If Host IsNot Nothing Then Host.OnEditorButtonClick(New EditorButtonEventArgs(Me))
        End Sub
    End Class

    ''' <summary>A button that drops its Control down under the editor.</summary>
    Public Class DropDownEditorButton
        Inherits EditorButton

        Private _control As Control
        Private _drop As ToolStripDropDown

        Public Sub New()
            Face.Text = ChrW(&H25BC)
            Face.Font = New Font(Face.Font.FontFamily, 6)
        End Sub

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                If _drop IsNot Nothing Then _drop.Dispose()
                _drop = Nothing
            End Set
        End Property

        Protected Overrides Sub OnClick()
            If _control Is Nothing OrElse Host Is Nothing Then Return
            _drop = If(_drop, NewDropDown(_control))
            _drop.Show(Host, New Point(0, Host.Height))
        End Sub

        Public Sub CloseUp()
            If _drop IsNot Nothing Then _drop.Close()
        End Sub

        Friend Overrides Sub Release()
            If _drop IsNot Nothing Then _drop.Dispose()
            _drop = Nothing
        End Sub

        Friend Shared Function NewDropDown(c As Control) As ToolStripDropDown
            Dim d As New ToolStripDropDown With {.Padding = Padding.Empty}
            Dim f As Font = c.Font
            d.Items.Add(New ToolStripControlHost(c) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = c.Size, .Font = f})
            Return d
        End Function
    End Class

    Public Class EditorButtonsCollection
        Inherits Collection(Of EditorButton)

        Private ReadOnly _host As EditorHost

        Friend Sub New(host As EditorHost)
            _host = host
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Host = _host
            _host.Controls.Add(item.Face)
        End Sub
    End Class

    ''' <summary>The editor behind a control, as reached through its Editor property.</summary>
    Public Class EmbeddableEditor
        Private ReadOnly _host As EditorHost

        Friend Sub New(host As EditorHost)
            _host = host
        End Sub

        ''' <summary>Takes over what was typed (when applyChanges) and ends the edit.</summary>
        Public Function ExitEditMode(forceExit As Boolean, applyChanges As Boolean) As Boolean
            ' forceExit is ignored and the result is always True in this stub; the Infragistics
            ' method reports whether edit mode was actually left.
            If applyChanges Then _host.CommitEdit()
            Return True
        End Function
    End Class

    ''' <summary>Common part of the editors: hosts the inner control, forwards its events, holds the buttons.</summary>
    Public Class EditorHost
        Inherits Control
        Implements ISupportInitialize

        Private _inner As Control
        Private _app As AppearanceBase
        Private _btnApp As AppearanceBase

        Public Event EditorButtonClick As EditorButtonEventHandler

        Public Sub New()
            ButtonsRight = New EditorButtonsCollection(Me)
            Editor = New EmbeddableEditor(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property ButtonsRight As EditorButtonsCollection
        Public ReadOnly Property Editor As EmbeddableEditor
        ''' <summary>
        ''' These display settings are only stored; nothing in this stub reads them, so unlike
        ''' Infragistics they leave borders, buttons and theming as the plain Windows Forms controls
        ''' draw them.
        ''' </summary>
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property BorderStyle As UIElementBorderStyle
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle
        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Public Property Appearance As AppearanceBase
            Get
                If _app Is Nothing Then _app = New Appearance
                Return _app
            End Get
            Set(value As AppearanceBase)
                _app = value
                ApplyAppearance()
            End Set
        End Property

        Public Property ButtonAppearance As AppearanceBase
            Get
                If _btnApp Is Nothing Then _btnApp = New Appearance
                Return _btnApp
            End Get
            Set(value As AppearanceBase)
                _btnApp = value
                ApplyAppearance()
            End Set
        End Property

        ''' <summary>The hosted control; it fills what the buttons leave free.</summary>
        Protected Property Inner As Control
            Get
                Return _inner
            End Get
            Set(value As Control)
                _inner = value
                value.Dock = DockStyle.Fill
                Controls.Add(value)
                Controls.SetChildIndex(value, 0)
                AddHandler value.KeyDown, Sub(s, e) OnKeyDown(e)
                AddHandler value.KeyUp, Sub(s, e) OnKeyUp(e)
                AddHandler value.KeyPress, Sub(s, e) OnKeyPress(e)
                AddHandler value.Click, Sub(s, e) OnClick(e)
                AddHandler value.MouseDown, Sub(s, e) OnMouseDown(e)
                AddHandler value.MouseEnter, Sub(s, e) Hover(True)
                AddHandler value.MouseLeave, Sub(s, e) Hover(False)
                AddHandler value.GotFocus, Sub(s, e) InnerFocus(True)
                AddHandler value.LostFocus, Sub(s, e) InnerFocus(False)
            End Set
        End Property

        Private Sub Hover(enter As Boolean)
            If enter Then OnMouseEnter(EventArgs.Empty) Else OnMouseLeave(EventArgs.Empty)
            ApplyAppearance()
        End Sub

        Private Sub InnerFocus(got As Boolean)
            If got Then MyBase.OnGotFocus(EventArgs.Empty) Else MyBase.OnLostFocus(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If _inner IsNot Nothing AndAlso _inner.CanFocus Then _inner.Focus() Else MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If _inner Is Nothing Then MyBase.OnLostFocus(e)
        End Sub

        ''' <summary>Takes over the text typed into the inner control.</summary>
        Friend Overridable Sub CommitEdit()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each b As EditorButton In ButtonsRight
                    b.Release()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub

        Friend Sub OnEditorButtonClick(e As EditorButtonEventArgs)
            If Not TypeOf e.Button Is DropDownEditorButton Then RaiseEvent EditorButtonClick(Me, e)
        End Sub

        ''' <summary>Puts the set colours of Appearance and ButtonAppearance on the inner control and the buttons.</summary>
        Private Sub ApplyAppearance()
            If _inner IsNot Nothing AndAlso _app IsNot Nothing Then
                If _app.BackColor.A = 255 Then _inner.BackColor = _app.BackColor
                If _app.ForeColor.A = 255 Then _inner.ForeColor = _app.ForeColor
            End If
            If _btnApp Is Nothing Then Return
            For Each c As Control In Controls
                If c IsNot _inner AndAlso TypeOf c Is Button Then
                    If _btnApp.BackColor.A = 255 Then c.BackColor = _btnApp.BackColor
                    If _btnApp.ForeColor.A = 255 Then c.ForeColor = _btnApp.ForeColor
                End If
            Next
        End Sub

        ''' <summary>True between BeginInit and EndInit: the designer's values raise no ValueChanged.</summary>
        Protected Initializing As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
        End Sub
    End Class

    ''' <summary>NumericUpDown that shows the literal tail of the input mask (e.g. "%" or " min.").</summary>
    Friend Class MaskedSpin
        Inherits NumericUpDown

        Friend Suffix As String = "", Prefix As String = ""

        Protected Overrides Sub UpdateEditText()
            ChangingText = True
            Text = Prefix & Value.ToString(If(ThousandsSeparator, "N", "F") & DecimalPlaces, CultureInfo.CurrentCulture) & Suffix
            ChangingText = False
        End Sub

        Protected Overrides Sub ValidateEditText()
            If Prefix <> "" AndAlso Text.StartsWith(Prefix) Then Text = Text.Substring(Prefix.Length)
            If Suffix <> "" AndAlso Text.EndsWith(Suffix) Then Text = Text.Substring(0, Text.Length - Suffix.Length)
            MyBase.ValidateEditText()
        End Sub

        ''' <summary>Takes over typed text as soon as it is a number in range, as the real editor does; the caret keeps its place from the end.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim d As Decimal
            ' Suffix is Nothing while the base constructor sets the first text.
            If Suffix Is Nothing OrElse Not UserEdit OrElse Not Decimal.TryParse(Text.Trim((Prefix & Suffix).ToCharArray), NumberStyles.Number, CultureInfo.CurrentCulture, d) OrElse d < Minimum OrElse d > Maximum Then Return
            Dim box As TextBox = Controls.OfType(Of TextBox).First
            Dim tail As Integer = Text.Length - box.SelectionStart + If(Text.EndsWith(Suffix), 0, Suffix.Length)
            ValidateEditText()
            box.SelectionStart = Math.Max(0, Text.Length - tail)
        End Sub

        ''' <summary>Takes over typed text only; a value set by the spin buttons or in code stands.</summary>
        Friend Sub Commit()
            If UserEdit Then ValidateEditText()
        End Sub
    End Class

    Public Class UltraNumericEditor
        Inherits EditorHost

        Private ReadOnly _spin As New MaskedSpin With {.Minimum = Integer.MinValue, .Maximum = Integer.MaxValue}
        Private _mask As String = ""

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Inner = _spin
            AddHandler _spin.ValueChanged, Sub(s, e)
                                               If Not Initializing Then RaiseEvent ValueChanged(Me, e)
                                           End Sub
        End Sub

        ''' <summary>
        ''' These three are only stored in this stub and change nothing; in Infragistics PromptChar
        ''' is shown in unfilled mask positions and AlwaysInEditMode keeps the editor in edit mode.
        ''' </summary>
        Public Property AlwaysInEditMode As Boolean
        Public Property FlatMode As Boolean
        Public Property PromptChar As Char = "_"c

        ''' <summary>Integer when the mask has no decimals, Double otherwise.</summary>
        Private Function Num(d As Decimal) As Object
            If _spin.DecimalPlaces = 0 Then Return CInt(d)
            Return CDbl(d)
        End Function

        Private Shared Function Dec(v As Object) As Decimal
            If v Is Nothing OrElse IsDBNull(v) Then Return 0D
            Return Convert.ToDecimal(v)
        End Function

        Public Property Value As Object
            Get
                Return Num(_spin.Value)
            End Get
            Set(v As Object)
                ' Nothing or DBNull is stored as 0 and other values are clamped into range, so
                ' Value never reads back as Nothing here, while the Infragistics editor can hold
                ' null when it is nullable.
                _spin.Value = Math.Max(_spin.Minimum, Math.Min(_spin.Maximum, Dec(v)))
            End Set
        End Property

        Public Property MaxValue As Object
            Get
                Return Num(_spin.Maximum)
            End Get
            Set(v As Object)
                _spin.Maximum = Dec(v)
            End Set
        End Property

        Public Property MinValue As Object
            Get
                Return Num(_spin.Minimum)
            End Get
            Set(v As Object)
                _spin.Minimum = Dec(v)
            End Set
        End Property

        ''' <summary>Digits "n", "," for thousands, "." for decimals; the escaped text before and after them is shown around the number.</summary>
        Public Property MaskInput As String
            Get
                Return _mask
            End Get
            Set(value As String)
                _mask = If(value, "")
                Dim m As String = _mask.Replace("{LOC}", "")
                Dim p As Integer = 0
                While p < m.Length AndAlso "n,.-".IndexOf(m(p)) < 0
                    p += 1
                End While
                Dim i As Integer = p
                While i < m.Length AndAlso "n,.-".IndexOf(m(i)) >= 0
                    i += 1
                End While
                Dim num As String = m.Substring(p, i - p)
                _spin.Prefix = m.Substring(0, p).Replace("\", "")
                Dim dot As Integer = num.IndexOf("."c)
                _spin.DecimalPlaces = If(dot < 0, 0, num.Length - dot - 1)
                _spin.ThousandsSeparator = num.Contains(",")
                _spin.Suffix = m.Substring(i).Replace("\", "")
                _spin.Refresh()
            End Set
        End Property

        Public Sub ResetValue()
            Value = 0
        End Sub

        Public Sub EndUpdate()
            _spin.Refresh()
        End Sub

        Friend Overrides Sub CommitEdit()
            _spin.Commit()
        End Sub
    End Class

    Public Class UltraTextEditor
        Inherits EditorHost

        Private ReadOnly _box As New TextBox

        Public Sub New()
            Inner = _box
            AddHandler _box.TextChanged, Sub(s, e) OnTextChanged(e)
        End Sub

        Public Overrides Property Text As String
            Get
                Return If(_box Is Nothing, "", _box.Text)
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property

        Public Property Multiline As Boolean
            Get
                Return _box.Multiline
            End Get
            Set(value As Boolean)
                _box.Multiline = value
            End Set
        End Property

        Public Property Scrollbars As ScrollBars
            Get
                Return _box.ScrollBars
            End Get
            Set(value As ScrollBars)
                _box.ScrollBars = value
            End Set
        End Property
    End Class

    ''' <summary>A text box with a drop-down list of ValueListItems.</summary>
    Public Class UltraComboEditor
        Inherits EditorHost

        Private ReadOnly _box As New TextBox With {.BackColor = SystemColors.Window}
        Private ReadOnly _arrow As New Button With {.Text = ChrW(&H25BC), .Width = 17, .Dock = DockStyle.Right, .TabStop = False, .FlatStyle = FlatStyle.Flat}
        Private ReadOnly _list As New ListBox With {.DrawMode = DrawMode.OwnerDrawFixed, .ItemHeight = 18, .IntegralHeight = False, .BorderStyle = Windows.Forms.BorderStyle.None}
        Private _drop As ToolStripDropDown
        Private _index As Integer = -1
        Private _busy As Boolean
        Private _style As DropDownStyle
        Private _readOnly As Boolean

        Public Event ValueChanged As EventHandler
        Public Event AfterCloseUp As EventHandler
        Public Event AfterEnterEditMode As EventHandler
        Public Event BeforeDropDown As CancelEventHandler
        Public Event MouseEnterElement As UIElementEventHandler

        Public Sub New()
            Items = New ValueListItemsCollection(AddressOf ItemsChanged)
            Inner = _box
            _arrow.FlatAppearance.BorderSize = 0
            _arrow.Font = New Font(_arrow.Font.FontFamily, 6)
            Controls.Add(_arrow)
            AddHandler _arrow.Click, Sub(s, e) DropDown()
            AddHandler _arrow.MouseEnter, Sub(s, e) RaiseEvent MouseEnterElement(Me, New UIElementEventArgs)
            AddHandler _box.TextChanged, AddressOf BoxTextChanged
            AddHandler _box.GotFocus, Sub(s, e) RaiseEvent AfterEnterEditMode(Me, EventArgs.Empty)
            AddHandler _box.MouseDown, Sub(s, e) If _style = DropDownStyle.DropDownList Then DropDown()
            AddHandler _box.KeyDown, AddressOf BoxKeyDown
            AddHandler _list.DrawItem, AddressOf DrawListItem
            AddHandler _list.MouseClick, Sub(s, e) Pick()
            AddHandler _list.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Pick() Else If e.KeyCode = Keys.Escape Then _drop.Close()
        End Sub

        Public ReadOnly Property Items As ValueListItemsCollection
        Public Property ImageList As ImageList
        Public Property NullText As String = ""

        Public Property DropDownStyle As DropDownStyle
            Get
                Return _style
            End Get
            Set(value As DropDownStyle)
                _style = value
                _box.ReadOnly = _readOnly OrElse value = DropDownStyle.DropDownList
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                DropDownStyle = _style
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(_box Is Nothing, "", _box.Text)
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return _box.SelectionLength
            End Get
            Set(value As Integer)
                _box.SelectionLength = value
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                SetIndex(If(value >= 0 AndAlso value < Items.Count, value, -1))
            End Set
        End Property

        Public Property SelectedItem As ValueListItem
            Get
                Return If(_index >= 0, Items(_index), Nothing)
            End Get
            Set(value As ValueListItem)
                SetIndex(Items.IndexOf(value))
            End Set
        End Property

        ''' <summary>The DataValue of the selected item, or the typed text when no item matches.</summary>
        Public Property Value As Object
            Get
                If _index >= 0 Then Return Items(_index).DataValue
                Return If(_box.Text = "", Nothing, _box.Text)
            End Get
            Set(v As Object)
                For i As Integer = 0 To Items.Count - 1
                    If Object.Equals(Items(i).DataValue, v) Then SetIndex(i) : Return
                Next
                Text = If(v Is Nothing, "", v.ToString())
            End Set
        End Property

        Private Sub SetIndex(i As Integer)
            If i = _index Then Return
            _index = i
            _busy = True
            _box.Text = If(i >= 0, Items(i).DisplayText, "")
            _busy = False
            If Not Initializing Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub BoxTextChanged(sender As Object, e As EventArgs)
            If Not _busy Then
                _index = -1
                For i As Integer = 0 To Items.Count - 1
                    If String.Equals(Items(i).DisplayText, _box.Text, StringComparison.CurrentCultureIgnoreCase) Then _index = i : Exit For
                Next
                If Not Initializing Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
            OnTextChanged(e)
        End Sub

        Private Sub ItemsChanged()
            If _index >= Items.Count Then _index = -1
        End Sub

        Private Sub BoxKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                DropDown()
            ElseIf e.KeyCode = Keys.Down AndAlso _index < Items.Count - 1 Then
                SetIndex(_index + 1)
            ElseIf e.KeyCode = Keys.Up AndAlso _index > 0 Then
                SetIndex(_index - 1)
            Else
                Return
            End If
            e.Handled = True
        End Sub

        ''' <summary>Raises BeforeDropDown and, unless cancelled, shows the items under the editor.</summary>
        Private Sub DropDown()
            Dim ce As New CancelEventArgs
            RaiseEvent BeforeDropDown(Me, ce)
            If ce.Cancel OrElse Items.Count = 0 OrElse _readOnly Then Return
            _list.Items.Clear()
            For Each it As ValueListItem In Items
                _list.Items.Add(it)
            Next
            _list.Font = Font
            _list.Size = New Size(Width, Math.Min(Items.Count, 12) * _list.ItemHeight + 2)
            If _drop Is Nothing Then
                _drop = DropDownEditorButton.NewDropDown(_list)
                AddHandler _drop.Closed, Sub(s, e) RaiseEvent AfterCloseUp(Me, EventArgs.Empty)
            End If
            _drop.Items(0).Size = _list.Size
            _list.SelectedIndex = _index
            _drop.Show(Me, New Point(0, Height))
            _list.Focus()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _drop IsNot Nothing Then _drop.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub Pick()
            If _list.SelectedIndex >= 0 Then SetIndex(_list.SelectedIndex)
            _drop.Close()
        End Sub

        Private Sub DrawListItem(sender As Object, e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index < 0 Then Return
            Dim it As ValueListItem = DirectCast(_list.Items(e.Index), ValueListItem)
            Dim r As Rectangle = e.Bounds
            Dim img As Image = it.Appearance.GetImage(ImageList)
            If img IsNot Nothing Then
                e.Graphics.DrawImage(img, r.X + 1, r.Y + (r.Height - 16) \ 2, 16, 16)
                r.X += 19 : r.Width -= 19
            End If
            TextRenderer.DrawText(e.Graphics, it.DisplayText, e.Font, r, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        End Sub
    End Class

    ''' <summary>A DateTimePicker whose format follows MaskInput and FormatProvider.</summary>
    Public Class UltraDateTimeEditor
        Inherits EditorHost

        Private ReadOnly _dtp As New DateTimePicker With {.Format = DateTimePickerFormat.Custom}
        Private _mask As String = ""
        Private _fp As IFormatProvider

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Inner = _dtp
            AddHandler _dtp.ValueChanged, Sub(s, e)
                                               If Not Initializing Then RaiseEvent ValueChanged(Me, e)
                                           End Sub
            ApplyFormat()
        End Sub

        Public Property DateTime As Date
            Get
                Return _dtp.Value
            End Get
            Set(value As Date)
                _dtp.Value = If(value < _dtp.MinDate, _dtp.MinDate, If(value > _dtp.MaxDate, _dtp.MaxDate, value))
            End Set
        End Property

        Public Property Value As Object
            Get
                Return _dtp.Value
            End Get
            Set(v As Object)
                ' Anything other than a Date, including Nothing or DBNull, is ignored in this
                ' stub, so the date cannot be cleared; the Infragistics editor accepts null as an
                ' empty value.
                If TypeOf v Is Date Then DateTime = CDate(v)
            End Set
        End Property

        Public Property MinDate As Date
            Get
                Return _dtp.MinDate
            End Get
            Set(value As Date)
                _dtp.MinDate = value
            End Set
        End Property

        Public Property MaxDate As Date
            Get
                Return _dtp.MaxDate
            End Get
            Set(value As Date)
                _dtp.MaxDate = value
            End Set
        End Property

        Public Property MaskInput As String
            Get
                Return _mask
            End Get
            Set(value As String)
                _mask = If(value, "")
                ApplyFormat()
            End Set
        End Property

        Public Property FormatProvider As IFormatProvider
            Get
                Return _fp
            End Get
            Set(value As IFormatProvider)
                _fp = value
                ApplyFormat()
            End Set
        End Property

        ''' <summary>"{longtime}" edits the time with spin buttons; a mask with "hh" shows date and time; else the date.</summary>
        Private Sub ApplyFormat()
            Dim f As DateTimeFormatInfo = DateTimeFormatInfo.GetInstance(_fp)
            Dim m As String = _mask.ToLowerInvariant()
            _dtp.ShowUpDown = m.Contains("{longtime}")
            If _dtp.ShowUpDown Then
                _dtp.CustomFormat = f.LongTimePattern
            Else
                _dtp.CustomFormat = f.ShortDatePattern & If(m.Contains("hh"), " " & f.LongTimePattern, "")
            End If
        End Sub

    End Class

    ''' <summary>A list of the system's time zones; Value is the picked zone.</summary>
    Public Class UltraTimeZoneEditor
        Inherits EditorHost

        Private ReadOnly _list As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}

        Public Sub New()
            Inner = _list
            Dim local As Global.System.TimeZoneInfo = Global.System.TimeZoneInfo.Local
            Try
                For Each z As Global.System.TimeZoneInfo In Global.System.TimeZoneInfo.GetSystemTimeZones()
                    _list.Items.Add(New Win.TimeZoneInfo(z))
                    If z.Id = local.Id Then _list.SelectedIndex = _list.Items.Count - 1
                Next
            Catch ex As Exception
            End Try
            If _list.SelectedIndex < 0 Then _list.Items.Insert(0, New Win.TimeZoneInfo(local)) : _list.SelectedIndex = 0
        End Sub

        Public Property Value As Object
            Get
                Return _list.SelectedItem
            End Get
            Set(v As Object)
                Dim z As Win.TimeZoneInfo = TryCast(v, Win.TimeZoneInfo)
                If z IsNot Nothing Then Find(Function(t) t.Zone.Id = z.Zone.Id)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(_list Is Nothing, "", _list.Text)
            End Get
            Set(value As String)
                Find(Function(t) t.Zone.DisplayName = value OrElse t.Zone.StandardName = value)
            End Set
        End Property

        Private Sub Find(match As Func(Of Win.TimeZoneInfo, Boolean))
            For i As Integer = 0 To _list.Items.Count - 1
                If match(DirectCast(_list.Items(i), Win.TimeZoneInfo)) Then _list.SelectedIndex = i : Return
            Next
        End Sub
    End Class

    ''' <summary>Shows a colour swatch with its name; the button or a click opens the colour dialog.</summary>
    Public Class UltraColorPicker
        Inherits EditorHost

        Private ReadOnly _face As New Label With {.TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(20, 0, 0, 0), .BackColor = SystemColors.Window}
        Private ReadOnly _pick As New Button With {.Text = "...", .Width = 19, .Dock = DockStyle.Right, .TabStop = False}
        Private _color As Color

        Public Sub New()
            Inner = _face
            Controls.Add(_pick)
            AddHandler _face.Paint, AddressOf PaintSwatch
            AddHandler _face.Click, Sub(s, e) Pick()
            AddHandler _pick.Click, Sub(s, e) Pick()
        End Sub

        Public Property DefaultColor As Color

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                _face.Text = If(value.IsNamedColor, value.Name, value.R & ", " & value.G & ", " & value.B)
                _face.Invalidate()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(_face Is Nothing, "", _face.Text)
            End Get
            Set(value As String)
                Dim c As Color = Drawing.Color.FromName(value)
                If c.IsKnownColor Then Color = c
            End Set
        End Property

        Private Sub PaintSwatch(sender As Object, e As PaintEventArgs)
            Dim r As New Rectangle(3, 3, 14, _face.Height - 7)
            Using b As New SolidBrush(_color)
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(Pens.Gray, r)
        End Sub

        Private Sub Pick()
            Using d As New ColorDialog With {.Color = If(_color.IsEmpty, DefaultColor, _color)}
                If d.ShowDialog(FindForm()) = DialogResult.OK Then Color = d.Color
            End Using
        End Sub
    End Class

    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
