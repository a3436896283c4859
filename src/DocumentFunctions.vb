''' <summary>
''' All offsets are applied in whole seconds.
''' </summary>
Module DocumentFunctions

    ''' <summary>
    ''' Zooms In or Zooms Out in time depending on the sign of parameter aCtrlDown and setting NavigationMouseWheelInvert.
    ''' </summary>
    ''' <param name="aCtrlDown">Is Control Key Pressed on Middle Mouse Button Rotation. Default value is false.</param>
    Friend Function MouseZoomNavigate(ByVal curND As Bio.NavigationData, ByVal e As System.Windows.Forms.MouseEventArgs, Optional ByVal aCtrlDown As Boolean = False) As Bio.NavigationData
        Dim aDelta As Integer
        Dim cfd As Double

        ' Inverting the sign flips zoom and pan direction together.
        If My.Settings.NavigationMouseWheelInvert = True Then aDelta = -1 * e.Delta Else aDelta = e.Delta

        ' The Ctrl state decides the wheel's role. When it matches
        ' NavigationMouseWheelZoomWithCtrl the wheel zooms, otherwise it pans.
        If (My.Settings.NavigationMouseWheelZoomWithCtrl = True And aCtrlDown = True) Or (My.Settings.NavigationMouseWheelZoomWithCtrl = False And aCtrlDown = False) Then 'Zoom In/Out

            ' One notch is 120 delta units, rounded to whole notches. One notch at 10 percent
            ' gives cfd = 0.1.
            cfd = CInt(aDelta / 120.0) * (My.Settings.NavigationMouseWheelZoomPercentage / 100.0)

            Return ContinuousZoom(curND, cfd)

        ElseIf (My.Settings.NavigationMouseWheelZoomWithCtrl = True And aCtrlDown = False) Or (My.Settings.NavigationMouseWheelZoomWithCtrl = False And aCtrlDown = True) Then 'Move Left/Right

            cfd = CInt(aDelta / 120.0) * (My.Settings.NavigationMouseWheelMovePercentage / 100.0)

            Return Navigate(curND, cfd)
        End If

    End Function

    Friend Function NonContinuousZoom(ByVal curND As Bio.NavigationData, ByVal cf As Double) As Bio.NavigationData

        'this function must be called only with Control key pressed - do not perform ctrl + key checking here!
        Dim preZoomDateRange As Bio.DateRange = curND.DateRange
        Dim preZoomTimeInterval As TimeSpan = curND.TimeInterval

        'post pre zoom define variables
        Dim postZoomDateRange As New Bio.DateRange
        Dim postZoomTimeInterval As New TimeSpan

        'post zoom target range and time interval 
        Dim targetDateRange As Bio.DateRange = NormalizeDateRangeForDefaultZoom(preZoomDateRange)
        Dim targetTimeInterval As TimeSpan

        Dim zoomTI As Single
        Dim duration As Integer

        zoomTI = cf

        ' Here cf itself is the ratio. With a default duration of 1000 s and cf 2, 250 s is
        ' trimmed from each end, leaving 500 s.
        duration = Math.Abs(My.Settings.NavigationZoomDefaultDuration - (My.Settings.NavigationZoomDefaultDuration / zoomTI)) / 2

        If cf < 1 Then  'Zoom In

            postZoomDateRange.StartDate = targetDateRange.StartDate.Subtract(New TimeSpan(0, 0, 0, duration))
            postZoomDateRange.EndDate = DateAdd(DateInterval.Second, duration, targetDateRange.EndDate)
            targetTimeInterval = New TimeSpan(0, 0, 0, My.Settings.NavigationZoomDefaultTI / zoomTI)


        ElseIf cf > 1 Then  'Zoom Out

            postZoomDateRange.StartDate = DateAdd(DateInterval.Second, duration, targetDateRange.StartDate)
            postZoomDateRange.EndDate = targetDateRange.EndDate.Subtract(New TimeSpan(0, 0, 0, duration))
            targetTimeInterval = New TimeSpan(0, 0, 0, My.Settings.NavigationZoomDefaultTI / zoomTI)

        ElseIf cf = 1 Then

            postZoomDateRange.StartDate = targetDateRange.StartDate
            postZoomDateRange.EndDate = targetDateRange.EndDate
            targetTimeInterval = New TimeSpan(0, 0, 0, My.Settings.NavigationZoomDefaultTI)


        End If

        Return New Bio.NavigationData(postZoomDateRange, targetTimeInterval)

    End Function

    ''' <summary>
    ''' Keeps the midpoint of aDR but forces the length to NavigationZoomDefaultDuration. For
    ''' example, 0..1000 s with a default of 400 s gives 300..700 s.
    ''' </summary>
    Private Function NormalizeDateRangeForDefaultZoom(ByVal aDR As Bio.DateRange) As Bio.DateRange
        'returns start date which is in the middle of start of original start date and end date and end date for dr by changing duration to default
        Dim normalEndDate, normalStartDate As DateTime

        '    tn = startDate + ((Ts + Te) / 2) - setting duration / 2
        normalStartDate = aDR.StartDate + New TimeSpan(0, 0, 0, (aDR.Length.TotalSeconds / 2)) - New TimeSpan(0, 0, 0, (My.Settings.NavigationZoomDefaultDuration / 2))
        '    tn = endDate - ((Ts + Te) / 2) + default zoom duration 
        normalEndDate = aDR.EndDate - New TimeSpan(0, 0, 0, (aDR.Length.TotalSeconds / 2)) + New TimeSpan(0, 0, 0, (My.Settings.NavigationZoomDefaultDuration / 2))


        Return New Bio.DateRange(normalStartDate, normalEndDate)
    End Function

    ''' <summary>
    ''' Returns calculated navigation data considering positive cf as Zoom Out and vice versa
    ''' </summary>
    Friend Function ContinuousZoom(ByVal curND As Bio.NavigationData, ByVal cf As Double) As Bio.NavigationData


        Dim preZoomDateRange As Bio.DateRange = curND.DateRange
        Dim preZoomTimeInterval As TimeSpan = curND.TimeInterval
        Dim Ts As DateTime
        Dim Te As DateTime

        'post pre zoom define variables
        Dim postZoomDateRange As New Bio.DateRange
        Dim postZoomTimeInterval As TimeSpan

        'pre zoom range and time interval
        Ts = preZoomDateRange.StartDate
        Te = preZoomDateRange.EndDate

        'post zoom target range and time interval 

        Dim zoomTI As Single
        Dim duration As Integer

        zoomTI = 1 + cf
        ' The new length is the old length divided by zoomTI, with the change split evenly between
        ' both ends. For example, 1100 s with cf 0.1 loses 50 s on each side, leaving 1000 s. cf
        ' must stay above -1.
        duration = Math.Abs(preZoomDateRange.Length.TotalSeconds - (preZoomDateRange.Length.TotalSeconds / zoomTI)) / 2

        If cf < 0 Then  'Zoom In

            postZoomDateRange.StartDate = Ts.Subtract(New TimeSpan(0, 0, 0, (duration)))
            postZoomDateRange.EndDate = DateAdd(DateInterval.Second, duration, preZoomDateRange.EndDate)

        ElseIf cf > 0 Then  'Zoom Out

            postZoomDateRange.StartDate = DateAdd(DateInterval.Second, duration, preZoomDateRange.StartDate)
            postZoomDateRange.EndDate = Te.Subtract(New TimeSpan(0, 0, 0, (duration)))

        Else

            postZoomDateRange.StartDate = Ts
            postZoomDateRange.EndDate = Te

        End If

        ' The interval is divided by the same factor as the range, so the ratio of length to
        ' interval stays about the same.
        postZoomTimeInterval = New TimeSpan(0, 0, 0, (preZoomTimeInterval.TotalSeconds / zoomTI))

        Return New Bio.NavigationData(postZoomDateRange, postZoomTimeInterval)

    End Function

    Friend Function Navigate(ByVal curND As Bio.NavigationData, ByVal cf As Double) As Bio.NavigationData

        Dim preNavDateRange As Bio.DateRange = curND.DateRange
        Dim preNavTimeInterval As TimeSpan = curND.TimeInterval

        'post pre navigate define variables
        Dim postNavDateRange As New Bio.DateRange
        Dim postNavTimeInterval As TimeSpan

        'pre navigate range and time interval
        Dim Ts, Te As DateTime

        Dim NavCoef As Integer


        Ts = preNavDateRange.StartDate
        Te = preNavDateRange.EndDate

        ' The shift per unit of cf is a fixed fraction of the current length, so a pan moves the
        ' same share of the visible range at any zoom level.
        NavCoef = preNavDateRange.Length.TotalSeconds / vo_NavCoef

        'post navigate target range and time interval 
        If cf < 0 Then  'Move Left

            ' Both ends move by the same number of seconds, so length and interval are unchanged.
            postNavDateRange.StartDate = DateAdd(DateInterval.Second, (Math.Abs(cf) * NavCoef), preNavDateRange.StartDate)
            postNavDateRange.EndDate = DateAdd(DateInterval.Second, (Math.Abs(cf) * NavCoef), preNavDateRange.EndDate)

        ElseIf cf > 0 Then  'Move Right
            postNavDateRange.StartDate = Ts.Subtract(New TimeSpan(0, 0, (Math.Abs(Math.Abs(cf) * NavCoef))))
            postNavDateRange.EndDate = Te.Subtract(New TimeSpan(0, 0, (Math.Abs(Math.Abs(cf) * NavCoef))))

        Else
            postNavDateRange.StartDate = Ts
            postNavDateRange.EndDate = Te

        End If

        postNavTimeInterval = preNavTimeInterval

        ' Needs an active document. Zooming never records history; only panning does.
        fMain.ActiveDocument.SharedInfo.Navigation.AddToHistory(postNavDateRange, postNavTimeInterval, fMain.ActiveDocumentType, Bio.NavigationAction.ChangeStartDate)
        Return New Bio.NavigationData(postNavDateRange, postNavTimeInterval)
    End Function

End Module
