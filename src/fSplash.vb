' Shows a splash screen that looks translucent: it copies the desktop pixels under its centered
' position, draws its own background image over them, and fades in by raising Opacity on each
' Timer tick. A second timer, TP, cycles the preloader animation frames. UpdateStatus,
' FinalizeLoad and SetVisible can be called from another thread. Each stores its arguments in
' fields, then re-enters through Invoke so that controls change only on the form's thread.
' FinalizeLoad is the call that starts both timers, and fading only runs when the UIRich setting,
' read at Load, is on.
Partial Friend Class fSplash

#Region " Fields "

    Private _vRichUI As Boolean = False
    Private gDesktop As Graphics
    Private FormWidth As Integer
    Private FormHeight As Integer
    Private BufferBitmap As Bitmap
    ''' <summary>
    ''' Running opacity kept as a Double, stepped by UpdateImage and copied to the form's Opacity.
    ''' </summary>
    Private _Opacity As Double = 0
    ''' <summary>
    ''' Index bound 17 gives 18 frames, numbered 0 through 17.
    ''' </summary>
    Private _pimages(17) As Image
    ''' <summary>
    ''' Starts at -1 so the first preloader tick shows frame 0.
    ''' </summary>
    Private _pcurrent As Integer = -1
    Private _value As Integer
    Private _text As String
    Private _Visible As Boolean = True

#End Region

#Region " Methods "

    ' ---- capture desktop behind the form and start fading in
    Private Sub SetupForm()
        FormWidth = Me.Width
        FormHeight = Me.Height

        Dim bmp As Bitmap
        Dim x, y As Integer
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea

        ' Centers the form in the primary working area. For example, a width of 1920 and a form
        ' width of 400 give x = 760.
        x = CInt((area.Width - Me.Width) / 2)
        y = CInt((area.Height - Me.Height) / 2)

        bmp = New Bitmap(FormWidth, FormHeight)
        gDesktop = Graphics.FromImage(bmp)
        BufferBitmap = New Bitmap(FormWidth, FormHeight)

        ' The screen capture is taken before the form moves to (x, y). The background image is
        ' then drawn over the captured pixels, and the result becomes the new BackgroundImage.
        gDesktop.CopyFromScreen(x, y, 0, 0, New Size(FormWidth, FormHeight))

        Me.Size = New Size(FormWidth, FormHeight)
        Me.Location = New Point(x, y)

        gDesktop.DrawImage(Me.BackgroundImage, 0, 0, FormWidth, FormHeight)
        gDesktop.Dispose()
        Me.BackgroundImage = bmp

        ' Opacity starts at 0 so the fade can begin. Ticks come every 30 ms.
        Opacity = 0
        Timer.Interval = 30
        Timer.Enabled = True

        Application.DoEvents()
    End Sub

    ' ---- fade in step
    Private Sub UpdateImage()
        ' When rich UI is off, or once vShouldHideSplash is set, the next tick stops the timer and
        ' hides the form.
        If Not Main.vShouldHideSplash AndAlso _vRichUI Then
            If _Opacity < 1 Then
                ' At 0.03 per tick, the 34th tick reaches 1.02, which is clamped to 1. That is
                ' roughly one second at 30 ms per tick.
                _Opacity += 0.03
                If _Opacity > 1 Then
                    _Opacity = 1
                End If
                Opacity = _Opacity
                Application.DoEvents()
            End If
        Else
            Timer.Enabled = False
            Me.Hide()
        End If
    End Sub

    ' ---- next preloader frame
    Private Sub UpdatePreloader()
        _pcurrent += 1
        If _pcurrent > 17 Then
            _pcurrent = 0
        End If
        preloader.Image = _pimages(_pcurrent)
    End Sub

    Private Sub LoadPreloader()
        TP.Enabled = True
    End Sub

    Private Sub DoFinalizeLoad()
        SetupForm()
        LoadPreloader()
        Status.Text = "Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
    End Sub

    Private Sub fSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _vRichUI = My.Settings.UIRich
    End Sub

    Friend Sub UpdateStatus(ByVal aValue As Integer, Optional ByVal aText As String = "Loading")
        _value = aValue
        ' For example, UpdateStatus(40) shows "Loading...".
        _text = aText & "..."
        CrossThreadUpdateStatus()
    End Sub

    Private Sub CrossThreadUpdateStatus()
        ' When called from a worker thread, this re-enters itself on the UI thread and reads the
        ' fields set just before the call.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CrossThreadUpdateStatus))
        Else
            ProgressBarXX1.Value = _value
            Status2.Text = _text
        End If
    End Sub

    Friend Sub FinalizeLoad()
        CrossThreadFinalizeLoad()
    End Sub

    Private Sub CrossThreadFinalizeLoad()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CrossThreadFinalizeLoad))
        Else
            DoFinalizeLoad()
        End If
    End Sub

    Friend Sub SetVisible(ByVal aValue As Boolean)
        _Visible = aValue
        CrossThreadSetVisible()
    End Sub

    Private Sub CrossThreadSetVisible()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CrossThreadSetVisible))
        Else
            Me.Visible = _Visible
        End If
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
        UpdateImage()
    End Sub

    Private Sub TP_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TP.Tick
        UpdatePreloader()
    End Sub

#End Region

End Class ' fSplash
