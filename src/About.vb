''' <summary>
''' An about box that fills its version labels when it loads, closes when its own surface is
''' clicked, and passes each link label's click to a matching SharedGUI helper, so the form itself
''' holds no state.
''' </summary>
Friend Class About

    ''' <summary>
    ''' Clicks on child labels do not raise the form's Click event, so only the bare form area
    ''' closes it.
    ''' </summary>
    Private Sub About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Call DoClose()
    End Sub

    Private Sub DoClose()
        SharedGUI.CloseTranslucentForm(Me)
    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The product version comes from the assembly's metadata, while the next line shows the
        ' runtime's version.
        lvBIO.Text = "Product Version: " & My.Application.Info.Version.ToString
        lvNET.Text = "Environment Version: " & Environment.Version.ToString
        ' The serial number text is fixed and is never read from any source.
        lSN.Text = "Serial Number: XXXXXX-XXXXXX-XXXXXX-XXXXXX-XXXXXX"
    End Sub

    Private Sub lHP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lHP.Click
        SharedGUI.VisitHomepage()
    End Sub


    Private Sub lSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSupport.Click
        SharedGUI.LaunchSupport()
    End Sub

    Private Sub lUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lUpdate.Click
        SharedGUI.CheckForUpdates()
    End Sub

    Private Sub lChangeEd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lChangeEd.Click
        SharedGUI.UpgradeEdition()
    End Sub

    Private Sub lEULA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lEULA.Click
        SharedGUI.ShowEULA()
    End Sub

End Class
