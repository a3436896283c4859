''' <summary>
''' A dialog that edits the active document's auto-navigation settings, with one tab for each mode:
''' real-time, time-interval and duration. Setting AutoNavInfo loads all three stored values into
''' the controls, and setting NewAutoNavType selects the matching tab. The interval lives in _ti and
''' is shown split across day, hour, minute and second spinners. Each spinner's handler rebuilds
''' _ti, and SetTI writes the parts back while _silent is raised. OK saves only the selected tab's
''' type and value to the active document, then closes; Cancel only closes.
''' </summary>
Friend Class CustomAutoNav
    Inherits ContainerForm

    Private _autonavinfo As AutoNavInfo
    Private _newautonavtype As Bio.AutoNavType = Bio.AutoNavType.RealTimeBased
    ''' <summary>
    ''' The interval defaults to one day until AutoNavInfo is assigned.
    ''' </summary>
    Private _ti As TimeSpan = TimeSpan.FromDays(1)
    ''' <summary>
    ''' Raised by SetTI so its own spinner writes don't re-enter the ValueChanged handlers.
    ''' </summary>
    Private _silent As Boolean = False

#Region " Properties "

    Friend Property AutoNavInfo() As AutoNavInfo
        Get
            Return _autonavinfo
        End Get
        Set(ByVal value As AutoNavInfo)
            _autonavinfo = value
            nudRT.Value = _autonavinfo.Value1
            ' SetTI must run after _ti is assigned so the spinners show the loaded interval.
            _ti = _autonavinfo.Value2 : SetTI()
            _nudP.Value = _autonavinfo.Value3
        End Set
    End Property

    Friend Property NewAutoNavType() As Bio.AutoNavType
        Get
            Return _newautonavtype
        End Get
        Set(ByVal value As Bio.AutoNavType)
            _newautonavtype = value

            ' Tab positions 0, 1 and 2 must match the Case indexes in DoOk.
            Select Case _newautonavtype
                Case Bio.AutoNavType.RealTimeBased
                    Tabs.SelectedTab = Tabs.Tabs(0)
                Case Bio.AutoNavType.TimeIntervalBased
                    Tabs.SelectedTab = Tabs.Tabs(1)
                Case Bio.AutoNavType.DurationBased
                    Tabs.SelectedTab = Tabs.Tabs(2)
            End Select
        End Set
    End Property

#End Region

#Region " Methods "

    Private Sub DoClose()
        SharedGUI.CloseTranslucentForm(Me)
    End Sub

    Private Sub DoOk()
        With My.Forms.fMain.ActiveDocument.SharedInfo.AutoNavInfo
            ' Only the selected tab's value is written, so the other two stored values stay
            ' unchanged.
            Select Case Tabs.SelectedTabIndex
                Case 0
                    .Type = Bio.AutoNavType.RealTimeBased
                    .Value1 = CInt(nudRT.Value)
                Case 1
                    .Type = Bio.AutoNavType.TimeIntervalBased
                    .Value2 = _ti
                Case 2
                    .Type = Bio.AutoNavType.DurationBased
                    .Value3 = CInt(nudP.Value)
            End Select
        End With

        DoClose()
    End Sub

    Private Sub nSeconds_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nSeconds.ValueChanged
        If Not _silent Then
            ' The current seconds part is replaced. For example, 1.02:03:45 is 93825 seconds;
            ' subtracting 45 and adding a new value of 10 gives 93790 seconds, which is
            ' 1.02:03:10.
            _ti = TimeSpan.FromSeconds(_ti.TotalSeconds - _ti.Seconds).Add(TimeSpan.FromSeconds(CDbl(nSeconds.Value)))
            SetTI()
        End If
    End Sub

    Private Sub nMinutes_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nMinutes.ValueChanged
        If Not _silent Then
            ' TotalMinutes is fractional, so the seconds part survives the swap of the minutes
            ' part.
            _ti = TimeSpan.FromMinutes(_ti.TotalMinutes - _ti.Minutes).Add(TimeSpan.FromMinutes(CDbl(nMinutes.Value)))
            SetTI()
        End If
    End Sub

    Private Sub nHours_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nHours.ValueChanged
        If Not _silent Then
            _ti = TimeSpan.FromHours(_ti.TotalHours - _ti.Hours).Add(TimeSpan.FromHours(CDbl(nHours.Value)))
            SetTI()
        End If
    End Sub

    Private Sub nDays_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nDays.ValueChanged
        If Not _silent Then
            _ti = TimeSpan.FromDays(_ti.TotalDays - _ti.Days).Add(TimeSpan.FromDays(CDbl(nDays.Value)))
            SetTI()
        End If
    End Sub

    ''' <summary>
    ''' Each spinner receives only its component of _ti, never a total.
    ''' </summary>
    Private Sub SetTI()
        _silent = True
        nSeconds.Value = _ti.Seconds
        nMinutes.Value = _ti.Minutes
        nHours.Value = _ti.Hours
        nDays.Value = _ti.Days
        _silent = False
    End Sub

#End Region

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        DoOk()
    End Sub

    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        DoClose()
    End Sub

End Class
