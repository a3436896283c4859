' Converts navigation-button clicks into time steps and holds state shared across the program.
' NavStepInfo takes a button and a count, reads the step size in seconds for that button's level
' from My.Settings, and uses GetAdvance and GetLevelInfo to derive a signed advance, a unit name
' with a scaling coefficient, a direction and a tooltip text. GetLevelInfo and the start-of-period
' branch of GetAdvance both depend on the parallel NavStepNums and NavStepNames arrays declared in
' Main. Main holds module-level fields for the database connection, data collections, display
' formats, alerter defaults, enums and Win32 declarations.
#Region "NavStepInfo"
''' <summary>
''' Setting Button recomputes the advance, unit, direction and tip, while setting Item refreshes
''' only the tip.
''' </summary>
Friend Class NavStepInfo
	Private _Button As DevComponents.DotNetBar.ButtonItem
	Private _Item As Integer
	Private _Advance As Decimal
	Private _CompNum As Decimal

	Private _Type As String
	Private _Direction As String
	Private _Tip As String

	''' <summary>
	''' Unit coefficient returned by GetLevelInfo, which Calculate stores here. SetTip multiplies
	''' _Item by it to get the count shown in the tip. The locals named j inside GetLevelInfo shadow
	''' this field.
	''' </summary>
	Dim j As Double = 1

	''' <summary>
	''' Calculate runs at once and reads _Button.Name, so aButton must not be Nothing.
	''' </summary>
	Friend Sub New(ByVal aButton As DevComponents.DotNetBar.ButtonItem, ByVal aItem As Integer)
		Me._Button = aButton
		Me._Item = aItem

		Calculate()
	End Sub

	''' <summary>
	''' Returns the unit name for the button level's step size, plus how many of that unit one step
	''' holds. An exact match in NavStepNums gives coefficient 1. Otherwise the range search below
	''' supplies a fractional or multiple coefficient.
	''' </summary>
	Friend Shared Function GetLevelInfo(ByVal aButtonName As String) As NavStepLevelInfo
		Dim Name As String
		Dim StepSize As Decimal = 1
		Dim StepCoef As Double = 1, i, j As Integer
		Dim CurrLevNavNum, NextLevNavNum As Decimal

		' A name matching none of these cases leaves StepSize at 1, which matches the Second entry
		' exactly.
		Select Case aButtonName
			Case "bStartL1", "bNextL1", "bPrevL1"
				StepSize = My.Settings.NavigationStep1
			Case "bStartL2", "bNextL2", "bPrevL2"
				StepSize = My.Settings.NavigationStep2
			Case "bStartL3", "bNextL3", "bPrevL3"
				StepSize = My.Settings.NavigationStep3
		End Select

		For i = 0 To UBound(NavStepNums)
			' Name starts as Nothing, which VB treats as equal to "" in the check below, so the
			' fallback search runs only when no exact match was found.
			If StepSize = NavStepNums(i) Then
				Name = NavStepNames(i)

				Exit For
			End If
		Next

		'If stepsize is bound to NavStepNums, the name is already retrieved.
		'If not - we shall retrieve the name and coefficient
		If Name = "" Then

			For j = 0 To UBound(NavStepNums)
				CurrLevNavNum = NavStepNums(j)

				If j < UBound(NavStepNums) Then
					NextLevNavNum = NavStepNums(j + 1)
				Else
					NextLevNavNum = NavStepNums(j)
				End If

				' The search relies on NavStepNums being ascending. Example: StepSize 7200 fails
				' at 1 and at 60, then falls between 3600 and 86400, so the coefficient is 7200 /
				' 3600 = 2 and the name is Hour.
				If StepSize > CurrLevNavNum - 1 And StepSize < NextLevNavNum Then
					StepCoef = StepSize / CurrLevNavNum
					Name = NavStepNames(j)

					Exit For
				ElseIf j = UBound(NavStepNums) AndAlso Name = "" Then
					StepCoef = StepSize / NavStepNums(j)
					Name = NavStepNames(j)

					Exit For
				End If
			Next
		End If

		Return New NavStepLevelInfo(Name, StepCoef)
	End Function

	''' <summary>
	''' Any name outside these six cases, including the bStart buttons, reaches End Function and
	''' returns the Decimal default of 0.
	''' </summary>
	Friend Shared Function GetAdvance(ByVal aButtonName As String) As Decimal
		Select Case aButtonName
			Case "bNextL1"
				Return My.Settings.NavigationStep1
			Case "bNextL2"
				Return My.Settings.NavigationStep2
			Case "bNextL3"
				Return My.Settings.NavigationStep3
			Case "bPrevL1"
				Return -My.Settings.NavigationStep1
			Case "bPrevL2"
				Return -My.Settings.NavigationStep2
			Case "bPrevL3"
				Return -My.Settings.NavigationStep3
		End Select
	End Function

	''' <summary>
	''' For a start button, returns the negative number of seconds from the start of the current
	''' unit period to aStartDate. Adding it moves the date back to that period's start. Step sizes
	''' that equal no unit give 0.
	''' </summary>
	Friend Shared Function GetAdvance(ByVal aStartDate As DateTime, ByVal aButtonName As String) As Decimal
		Select Case aButtonName
			Case "bStartL1"
				Dim NavCoef As Decimal = My.Settings.NavigationStep1

				If NavCoef = 60 Then
					' Example: with a 3600-second step and aStartDate at 10:25:40, the return is
					' -(40 + 25*60) = -1540, which lands on 10:00:00.
					Return -1 * aStartDate.Second
				ElseIf NavCoef = 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60).TotalSeconds
				ElseIf NavCoef = 24 * 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600).TotalSeconds
				ElseIf NavCoef = 7 * 24 * 3600 Then
					' Whole days are removed according to MiscFunctions.GetUserDayOfWeek, so the
					' week start depends on what that function returns.
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (MiscFunctions.GetUserDayOfWeek(aStartDate) - 1) * 24 * 3600).TotalSeconds
				ElseIf NavCoef = 30 * 24 * 3600 Then
					' Removes Day - 1 whole days plus the time of day, landing on the first of the
					' month at midnight.
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (aStartDate.Day - 1) * 24 * 3600).TotalSeconds
				ElseIf NavCoef = 365 * 24 * 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (aStartDate.DayOfYear - 1) * 24 * 3600).TotalSeconds
				ElseIf NavCoef = 10 * 365 * 24 * 3600 Then
					' The decade start is reached by also removing the whole days elapsed since
					' January 1 of the decade's first year.
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (aStartDate.Date - New DateTime(Math.Max(1, aStartDate.Year - aStartDate.Year Mod 10), 1, 1)).TotalDays * 24 * 3600).TotalSeconds
				Else
					Return 0
				End If
			Case "bStartL2"
				Dim NavCoef As Decimal = My.Settings.NavigationStep2

				If NavCoef = 60 Then
					Return -1 * aStartDate.Second
				ElseIf NavCoef = 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60).TotalSeconds
				ElseIf NavCoef = 24 * 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600).TotalSeconds
				ElseIf NavCoef = 7 * 24 * 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (MiscFunctions.GetUserDayOfWeek(aStartDate) - 1) * 24 * 3600).TotalSeconds
				ElseIf NavCoef = 30 * 24 * 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (aStartDate.Day - 1) * 24 * 3600).TotalSeconds
				ElseIf NavCoef = 365 * 24 * 3600 Then
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (aStartDate.DayOfYear - 1) * 24 * 3600).TotalSeconds
				ElseIf NavCoef = 10 * 365 * 24 * 3600 Then
					' This level counts each elapsed year of the decade as 365 days and adds
					' DayOfYear - 1 days, rather than subtracting a real date as the L1 branch
					' does.
					Return -1 * TimeSpan.FromSeconds(aStartDate.Second + aStartDate.Minute * 60 + aStartDate.Hour * 3600 + (aStartDate.DayOfYear - 1) * 24 * 3600 + (aStartDate.Year Mod 10) * 365 * 24 * 3600).TotalSeconds
				Else
					Return 0
				End If
			Case Else
				Return 0
		End Select
	End Function

	''' <summary>
	''' Calculate must run again whenever _Button changes, because every derived field comes from
	''' the button name.
	''' </summary>
	Private Sub Calculate()
		_Advance = GetAdvance(_Button.Name)
		' Stores the step length without its sign, so two steps can be compared regardless of
		' direction.
		_CompNum = Math.Abs(_Advance)

		Dim x As NavStepLevelInfo = GetLevelInfo(_Button.Name)
		_Type = x.Name
		j = x.Num

		' A zero advance, which every bStart button gets, is labelled Past.
		If _Advance > 0 Then
			_Direction = "Future"
		Else
			_Direction = "Past"
		End If

		SetTip()
	End Sub

	Private Sub SetTip()
		Dim Suffix As String
		Dim PreciseMark As String

		' CInt rounds half to even. For example, Item 3 with coefficient 2 gives "6 Hours into
		' Future", while Item 1 with coefficient 1.5 gives 2 and the text "~2 Hours".
		If CInt(_Item * j) > 1 Then
			Suffix = "s"
		Else
			Suffix = ""
		End If

		' The tilde marks that the shown count was rounded from a non-integer product.
		If CInt(_Item * j) <> _Item * j Then
			PreciseMark = "~"
		Else
			PreciseMark = ""
		End If

		_Tip = PreciseMark & CInt(_Item * j) & " " & _Type & Suffix & " into " & _Direction
	End Sub

	Friend ReadOnly Property Type() As String
		Get
			Return _Type
		End Get
	End Property

	Friend ReadOnly Property Direction() As String
		Get
			Return _Direction
		End Get
	End Property

	Friend ReadOnly Property Tip() As String
		Get
			Return _Tip
		End Get
	End Property

	Friend ReadOnly Property CompNum() As Decimal
		Get
			Return _CompNum
		End Get
	End Property

	''' <summary>
	''' The setter converts the Object value to Integer on assignment and rebuilds only the tip. The
	''' advance does not depend on Item.
	''' </summary>
	Friend Property Item() As Object
		Get
			Return _Item
		End Get
		Set(ByVal Value)
			_Item = Value
			SetTip()
		End Set
	End Property

	''' <summary>
	''' Replacing the button recomputes all derived values through Calculate.
	''' </summary>
	Friend Property Button() As DevComponents.DotNetBar.ButtonItem
		Get
			Return _Button
		End Get
		Set(ByVal Value As DevComponents.DotNetBar.ButtonItem)
			_Button = Value
			Calculate()
		End Set
	End Property

	Friend ReadOnly Property Advance() As Decimal
		Get
			Return _Advance
		End Get
	End Property
End Class


''' <summary>
''' Pairs a unit name with the coefficient that scales a count into that unit.
''' </summary>
Friend Structure NavStepLevelInfo
	Friend Name As String
	Friend Num As Double

	Friend Sub New(ByVal aName As String, ByVal aNum As Double)
		Name = aName
		Num = aNum
	End Sub
End Structure
#End Region

Friend Module Main

#Region "General Variables"
	''' <summary>
	''' The database file is expected in a Data folder next to the executable, because Parent of the
	''' executable's path is its containing directory.
	''' </summary>
	Friend v_dbCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & New IO.DirectoryInfo(Application.ExecutablePath).Parent.FullName & "\Data\db.mdb"
	''' <summary>
	''' The connection is only constructed here and is not opened.
	''' </summary>
	Friend vCon As New System.Data.OleDb.OleDbConnection(v_dbCon)
	Friend vActivities As New Bio.Activities
	Friend vProfiles As New Bio.Profiles
	Friend vCycles As New Bio.Cycles
	Friend vCombinations As New Bio.Combinations
	Friend vImageSets As New List(Of ImageSet)
	Friend vSunZodiacSigns As New Astrology.SunZodiacSigns
	Friend vMoonPhases As New Bio.MoonPhases

	Friend vHelpStrings As New Dictionary(Of String, String)
	Friend vTipsOfTheDay() As String
	Friend vTipsBiorhythms() As String
	Friend vTooltips As New Dictionary(Of String, NameDescriptionPair)
	Friend vDisplayedAlerts As New List(Of DisplayedAlertInfo)

	Friend vHolidays As New List(Of Bio.Days.Holiday)
	Friend vCustomDays As New List(Of Bio.Days.Day)

	Friend vCreatedDocuments As Integer = 0
#End Region

#Region "Help and Tips"
	''' <summary>
	''' These two arrays are parallel and must keep the same length and order. GetLevelInfo's range
	''' search needs the sizes in ascending order. GetAdvance's start branches compare against these
	''' exact products: a month is 30 days, a year 365 days and a decade 3650 days.
	''' </summary>
	Friend NavStepNums() As Decimal = {1, 60, 3600, 24 * 3600, 7 * 24 * 3600, 30 * 24 * 3600, 365 * 24 * 3600, 10 * 365 * 24 * 3600}
	Friend NavStepNames() As String = {"Second", "Minute", "Hour", "Day", "Week", "Month", "Year", "Decade"}
    Friend vStartPath As String = Application.StartupPath
    Friend vTips As New Dictionary(Of String, Tip)
#End Region

    ''' <summary>
    ''' In VB.NET, all four variables in this declaration are typed as Form.
    ''' </summary>
    Friend f1, f2, f3, f4 As Form

    Friend vHelpPath As String = vStartPath & "\help.chm"
	Friend vShouldHideSplash As Boolean = False

	'editions: 1-trial; 2-standard; 3-premium.
	Friend vEdition As Integer = 3, vRichUI As Boolean = True

    Friend A_Ed As Integer = 1, A_SN As String = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXX", A_PID As Integer = 25

#Region "Various Objects"
    Friend IsAnyNavUIDroppedDown As Boolean = False
#End Region


#Region "Constants"
    ''' <summary>
    ''' The standard GDI raster-operation code for a straight source copy, to pass as BitBlt's
    ''' dwRop.
    ''' </summary>
    Friend Const SRCCOPY As Int32 = &HCC0020
    Friend Const c_sfXMLLocalization As String = "XML Document (*.xml)|*.xml"

    ''' <summary>
    ''' Builds a 15-character string by filling b with consecutive codes from 55 and offsetting each
    ''' one into l. Each resulting code is then converted with Chr and appended in index order.
    ''' </summary>
    Private Function GDBPW() As String
        Dim b(14) As Int32
        Dim l(14) As Int32
        Dim i As Int32

        For i = 0 To UBound(b)
            b(i) = 55 + i
        Next

        Dim eas As Integer = 20
        l(0) = b(0) + eas + 42
        l(1) = b(1) + eas + 31
        l(2) = b(2) + eas + 1
        l(3) = b(3) + 9
        l(4) = b(4) + 49
        l(5) = b(5) - 19
        l(6) = b(6) - 21
        l(7) = b(7) + 2
        Dim unt As Integer = 3
        l(8) = b(8) + unt + 17
        l(9) = b(9) + unt - 50
        l(10) = b(10) - 33
        l(11) = b(11) - 47
        l(12) = b(12) - 31
        Dim dec As Integer = -12
        l(13) = b(13) + dec - 82
        l(14) = b(14) - 80

        Dim pw As String = ""
        For i = 0 To UBound(l)
            pw = pw & Chr(l(i))
        Next

        Return pw
    End Function

    Friend vo_Culture As String = "ru-RU"
    Friend vo_DateFormat As String = "dd/MM/yyyy HH:mm:ss"
    Friend vo_DateFormat2 As String = "dd/MM/yyyy HH:mm:ss"
    Friend vo_DateFormatGraph As String = "dd/MM H:mm"
	Friend vo_DateFormatLong As String = "MMMM dd, yyyy"
	Friend vo_DateTimeFormatShort As String = "dd/MM/yy HH:mm"
	Friend vo_DateTimeFormatLong As String = "MMMM dd, yyyy HH:mm:ss"
	Friend vo_ValueFormat As String = "p"
	Friend vo_ValuePercent As String = "" 'set during loading
	Friend vo_NavCoef As Integer = 10
	Friend vo_ZoomCoef As Integer = 10
    ''' <summary>
    ''' Each row holds an index followed by a low and a high bound. The non-zero rows cover -100 to
    ''' 100 in contiguous bands of about 40.
    ''' </summary>
    Friend vo_IconValues(,) As Integer = {{0, 0, 0}, {1, -100, -60}, {2, -59, -20}, {3, -19, 20}, {4, 21, 60}, {5, 61, 100}}
    Friend vo_TooltipsSmartBehavior(,) As Integer = {{2, 0}, {2, 2}, {2, 5}, {1, 8}, {0, 10}}
    Friend vo_CriticalZeroDayThreshold As Integer = 5
    Friend vo_OutlookValueFormat As String = "0."
    Friend vo_OutlookReminderSound As Boolean = True
    Friend vo_OutlookReminderSoundFile As String = Application.StartupPath & "\UI\sound\alert.wav"
    Friend vo_OutlookSensitivity As Integer = 1
    ''' <summary>
    ''' The mean length of the lunar synodic month, in days.
    ''' </summary>
    Friend c_SynodicMonthDays As Double = 29.530588853
    Friend c_GeneratedBy As String = "Generated by Valmelor Biorhythms Plus! 2008"

    Friend vo_AlerterShowCycles As Boolean = True
    Friend vo_AlerterShowCyclesReminders As Boolean = True
    Friend vo_AlerterShowCriticalDays As Boolean = True
    Friend vo_AlerterShowZeroDays As Boolean = True
    Friend vo_AlerterShowCyclesState As Boolean = True
    ''' <summary>
    ''' The interval is kept as a TimeSpan, so callers compare it directly against elapsed time.
    ''' </summary>
    Friend vo_AlerterShowCyclesStateInterval As TimeSpan = TimeSpan.FromHours(18)
    Friend vo_AlerterShowActivities As Boolean = True
    Friend vo_AlerterShowActivitiesReminders As Boolean = True
    Friend vo_AlerterShowMoonData As Boolean = True
    Friend vo_AlerterShowMoonDataReminders As Boolean = True
    Friend vo_AlerterShowMoonDataState As Boolean = True
    Friend vo_AlerterShowMoonDataStateInterval As TimeSpan = TimeSpan.FromHours(18)
    Friend vo_AlerterComingMoonDataReminder As TimeSpan = TimeSpan.FromHours(2)
    Friend vo_AlerterShowSameAlertExtraNum As Integer = 0
    Friend vo_AlerterComingActivityReminder As TimeSpan = TimeSpan.FromHours(1)
    Friend vo_AlerterComingDayReminder As TimeSpan = TimeSpan.FromHours(12)

    Friend vo_AlerterPlaySound As Boolean = True 'default
    Friend vo_AlerterSoundFilePath As String = Application.StartupPath & "\Sound\alert.wav" 'default
    Friend vo_AlerterEnabled As Boolean = False 'default

    'bio :
    Friend vo_Cycles_UpPhaseStart As Double = 12.5
    ''' <summary>
    ''' The up phase runs from 12.5 to 37.5 and the down phase from 62.5 to 87.5. Both are 25 wide,
    ''' and the down phase starts 50 after the up phase.
    ''' </summary>
    Friend vo_Cycles_UpPhaseEnd As Double = 37.5
    Friend vo_Cycles_DownPhaseStart As Double = 62.5 '50+12.5
    Friend vo_Cycles_DownPhaseEnd As Double = 87.5
    Friend vo_DefaultCyclesIDs() As Integer = {1, 2, 3, 4}

#End Region

#Region "System State Variables"
    Friend vo_AlerterOpacity As Integer = 255
    Friend vo_AlerterShowTime As Integer = 5000
    Friend vo_UIInteliTipColor As DevComponents.DotNetBar.eTooltipColor = CType(18, DevComponents.DotNetBar.eTooltipColor)

    'ui- no saving
    Friend vo_ViewGraphChartDefault3DYTransform As Single = 12
    Friend vo_ViewGraphChartDefault3DZTransform As Single = 0
    Friend vs_InfoPaneSplitterWidth As Integer = -1

#End Region

    Friend Enum GraphMouseBehavior
		WheelNavigates = 1
		WheelZooms = 2
	End Enum

	Friend Enum GraphMarkerStyle
		Circle = 5
		Square = 7
		Diamond = 2
		Triangle = 8
		Arrow = 1
		None = 0
	End Enum

	Friend Enum CycleValueType
		CriticalDay = 1
		ZeroDay = 2
		Custom = 3
		NA = 4
	End Enum

    Friend Enum Tooltips
        Disabled = 1
        Enabled = 2
        Smart = 3
    End Enum

#Region "MessageBoxEx"
    ''' <summary>
    ''' OkCancel evaluates to 1, so the values are 0, 1, 3, 4 and 10. Code that stores or compares
    ''' the numbers must use these values.
    ''' </summary>
    Friend Enum MessageBoxExButtons
		Ok = 0
		OkCancel = Ok + 1
		YesNoCancel = 3
		YesNo = 4
		Beta = 10
	End Enum

	Friend Enum MessageBoxExIcon
		None = 0
		Information = 1
		Exclamation = 2
		Exception = 3
		Question = 4
	End Enum
#End Region

#Region "Wizard Dialog"
	Friend Enum TutorPos
		FavorBottom = 0
		FavorTop = 1
	End Enum

#End Region

#Region "Calendars"
	Friend Enum CalendarViewType
		DayView = 1
		WeekView = 2
		MonthView = 3
	End Enum
#End Region

	Friend Enum ZoomType
		Continuous = 0
		NonContinuous = 1
	End Enum

#Region "Outlook Integration"
	Friend Enum ValuePresentationType
		[TextOnly] = 1
		[ImageOnly] = 2
		[TextAndImage] = 3
	End Enum

	Friend Structure NameDescriptionPair
		Public _name As String
		Public _description As String

		Friend Sub New(ByVal aName As String, ByVal aDescription As String)
			_name = aName
			_description = aDescription
		End Sub

		Friend Property Name() As String
			Get
				Return _name
			End Get
			Set(ByVal Value As String)
				_name = Value
			End Set
		End Property

		Friend Property Description() As String
			Get
				Return _description
			End Get
			Set(ByVal Value As String)
				_description = Value
			End Set
		End Property
	End Structure

	Friend Enum ZodiacImageSet
		Symbolic = 1
		Graphical = 2
	End Enum
#End Region


#Region "DLLs"
    ''' <summary>
    ''' Copies a rectangle of pixels from the source device context to the destination, using the
    ''' raster operation given in dwRop.
    ''' </summary>
    Declare Auto Function BitBlt Lib "GDI32.DLL" Alias "BitBlt" (ByVal hdcDest As IntPtr, ByVal nXDest As Int32, ByVal nYDest As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal hdcSrc As IntPtr, ByVal nXSrc As Int32, ByVal nYSrc As Int32, ByVal dwRop As Int32) As Boolean
    Friend Declare Function DeleteDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As Boolean
    ''' <summary>
    ''' Under Win32, each device context obtained with GetDC is returned with ReleaseDC rather than
    ''' DeleteDC, which is for contexts the program creates itself.
    ''' </summary>
    Friend Declare Function ReleaseDC Lib "user32" (ByVal hwnd As IntPtr, ByVal hdc As Integer) As Integer
    Friend Declare Function GetDC Lib "user32" (ByVal hwnd As IntPtr) As Integer
#End Region
End Module
