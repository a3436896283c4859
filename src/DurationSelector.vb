''' <summary>
''' Lets the user pick a duration in days, hours and minutes through the numeric controls d, h and
''' m, and reports changes through ValueChanged. SetTimeSpan writes all three controls while _sv is
''' set, which keeps their change handlers from raising events. It then raises a single event unless
''' silent is true. The hour and day handlers adjust each other's MinValue so neither can step down
''' to zero while the other is zero.
''' </summary>
Friend Class DurationSelector
    Public Sub New()
        InitializeComponent()
    End Sub

    Private _sv As Boolean = False
    Private Sub UpdateValue(ByVal value As TimeSpan)
        ' Values shorter than the active document's TimeInterval are ignored.
        If fMain.ActiveDocument.SharedInfo.TimeInterval.TotalSeconds <= value.TotalSeconds Then
            SetTimeSpan(value)
        End If
    End Sub
    Private Function GetTimeSpan() As TimeSpan
        ' Seconds are always zero, so any seconds in a value set earlier are dropped.
        Dim ts As New TimeSpan(CInt(d.Value), CInt(h.Value), CInt(m.Value), 0)
        Return ts
    End Function

    Private Sub SetTimeSpan(ByVal ts As TimeSpan, Optional ByVal silent As Boolean = False)
        _sv = True
        m.Value = ts.Minutes
        ' The hours minimum is lowered before assigning hours, so 0 hours is accepted when days
        ' carry the duration.
        If ts.Days > 0 Then h.MinValue = 0
        h.Value = ts.Hours
        d.Value = ts.Days
        _sv = False
        If Not silent Then
            RaiseEvent ValueChanged(GetTimeSpan)
        End If
    End Sub

    Friend Property Value() As TimeSpan
        Get
            Return GetTimeSpan()
        End Get
        Set(ByVal value As TimeSpan)
            ' Setting Value from code raises no ValueChanged.
            SetTimeSpan(value, True)
        End Set
    End Property

    Friend Event ValueChanged(ByVal value As TimeSpan)

    Private Sub m_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m.ValueChanged
        If Not _sv Then RaiseEvent ValueChanged(GetTimeSpan)
    End Sub
    Private Sub h_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles h.ValueChanged
        ' For example, with d at 0 and h stepping down to 1, h.MinValue becomes 1, so hours stop
        ' at 1.
        If h.Value = 1 Then
            If d.Value = 0 Then
                h.MinValue = 1
            Else
                h.MinValue = 0
            End If
        End If
        If h.Value > 0 Then d.MinValue = 0
        If Not _sv Then RaiseEvent ValueChanged(GetTimeSpan)
    End Sub
    Private Sub d_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles d.ValueChanged
        If d.Value = 1 Then
            If h.Value = 0 Then
                d.MinValue = 1
            Else
                d.MinValue = 0
            End If
        End If
        If d.Value > 0 Then h.MinValue = 0
        If Not _sv Then RaiseEvent ValueChanged(GetTimeSpan)
    End Sub
End Class
