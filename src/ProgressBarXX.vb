''' <summary>
''' Shows Value as a percentage by sizing pValue, so 50 gives 78 of 156 pixels.
''' </summary>
Public Class ProgressBarXX
	Inherits UserControl
	Public Property Value As Int32
		Get
			Return _value
		End Get
		Set(value As Int32)
			_value = value
			pValue.Width = _value / 100 * 156
		End Set
	End Property

	Private _value As Int32
End Class
