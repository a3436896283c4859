''' <summary>
''' Edits a time span through three editors: d for days, h for hours and m for minutes. A
''' TimeIntervalTool dropped down from m's first right button is kept in step with them. Minutes at
''' 60 roll into an hour, hours at 24 roll into a day, and days at 31 fall back to 30. The _sv flag
''' mutes ValueChanged while the code itself changes the editors.
''' </summary>
Friend Class TimeIntervalSelector
	Sub New()

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		Dim tiT As New TimeIntervalTool()
		' The drop-down starts at one day.
		tiT.Value = New TimeSpan(1, 0, 0, 0)
		DirectCast(m.ButtonsRight(0), Infragistics.Win.UltraWinEditors.DropDownEditorButton).Control = tiT
		AddHandler DirectCast(DirectCast(m.ButtonsRight(0), Infragistics.Win.UltraWinEditors.DropDownEditorButton).Control, TimeIntervalTool).ValueChanged,
			New TimeIntervalTool.ValueChangedEventHandler(AddressOf UpdateValue)

	End Sub

	Private Sub UpdateValue(value As TimeSpan)
		' A pick from the drop-down is taken only when it fits within the active document's date
		' range, and longer ones are ignored.
		If fMain.ActiveDocument.SharedInfo.DateRange.Length.TotalSeconds >= value.TotalSeconds Then
			SetTimeSpan(value)
		End If
	End Sub

	Private Function GetTimeSpan() As TimeSpan
		Return New TimeSpan(d.Value, h.Value, m.Value, 0)
	End Function

	Private Sub SetTimeSpan(ts As TimeSpan, Optional silent As Boolean = False)
		' Marks the editor changes below as internal so their handlers raise nothing.
		_sv = True
		d.Value = ts.Days
		h.Value = ts.Hours
		m.Value = ts.Minutes

		Dim tiT = DirectCast(DirectCast(Me.m.ButtonsRight(0), Infragistics.Win.UltraWinEditors.DropDownEditorButton).Control, TimeIntervalTool)
		tiT.Value = ts
		tiT = Nothing

		_sv = False

		If Not silent Then
			RaiseEvent ValueChanged(GetTimeSpan())
		End If
	End Sub

	Friend Property Value As TimeSpan
		Get
			Return GetTimeSpan()
		End Get
		Set(ts As TimeSpan)
			' Assigning Value from outside never raises ValueChanged.
			SetTimeSpan(ts, True)
		End Set
	End Property

	Private _sv As Boolean = False

	Friend Event ValueChanged(value As TimeSpan)

	Private Sub m_ValueChanged(sender As Object, e As EventArgs) Handles m.ValueChanged
		' For example, 60 minutes becomes an added hour, with _sv set while h is bumped.
		If m.Value = 60 Then
			_sv = True
			m.ResetValue()
			m.Update()
			h.Value += 1
			_sv = False
		End If

		' Any minute change closes the drop-down.
		DirectCast(m.ButtonsRight(0), Infragistics.Win.UltraWinEditors.DropDownEditorButton).CloseUp()

		If Not _sv Then
			RaiseEvent ValueChanged(GetTimeSpan())
		End If
	End Sub

	Private Sub h_ValueChanged(sender As Object, e As EventArgs) Handles h.ValueChanged
		If h.Value = 24 Then
			_sv = True
			h.ResetValue()
			h.Update()
			Me.d.Value += 1
			_sv = False
		End If

		If Not _sv Then
			RaiseEvent ValueChanged(GetTimeSpan())
		End If
	End Sub

	Private Sub d_ValueChanged(sender As Object, e As EventArgs) Handles d.ValueChanged
		If Me.d.Value = 31 Then
			_sv = True
			Me.d.Value = 30
			d.Update()
			_sv = False
		End If

		If Not _sv Then
			RaiseEvent ValueChanged(GetTimeSpan())
		End If
	End Sub
End Class
