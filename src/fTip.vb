' Shows a tutorial tip one page at a time, with _page holding the current page index. Every page
' change goes through UpdatePage, which sets the navigation buttons, image and title, writes the
' page as an HTML file for wb to load, and starts or stops narration depending on whether that
' page's sound file exists. _playing mirrors the narration state so the play button can toggle it.
' Moving past the last page calls DoClose, which first stores the "do not show" choice for this
' tip.
Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic

Friend Class fTip
    Private _tip As Tip
    ''' <summary>
    ''' Zero-based index into _tip.TipPages; every member reads the current page through it.
    ''' </summary>
    Private _page As Integer = 0
    Private _playing As Boolean = False

    Friend Sub New(ByVal aTip As Tip)
        InitializeComponent()

        _tip = aTip

        Me.Text = "Tutorial"

        UpdatePage()
    End Sub

    ''' <summary>
    ''' Wraps the page content in an HTML shell that links the shared stylesheet, overwrites the
    ''' same tip.html under vStartPath on each call, and returns that path; the content is inserted
    ''' unchanged, so it is read as markup.
    ''' </summary>
    Private Function CreateContentFile() As String
        Dim head As String = "<html><head><title>" & _tip.TipPages(_page).Title & "</title" & _
                "><link rel=""stylesheet"" type=""text/css"" href=""file://" & _
                vStartPath + "\Tutor\Style\style.css""></head><body>"
        Dim body As String = _tip.TipPages(_page).Content
        Dim foot As String = "</body></html>"
        Dim file = vStartPath + "\Tutor\tip.html"

        My.Computer.FileSystem.WriteAllText(file, head + body + foot, False)

        Return file
    End Function

    Private Sub UpdatePage()
        ' Case 0 is tested before the last-page case, so a one-page tip lands in Case 0 and needs
        ' its own Close label there; with three pages, index 1 shows Continue and index 2 shows
        ' Close Tip.
        Select Case _page
            Case 0
                bBack.Visible = False
                If _tip.TipPages.Count = 1 Then
                    bNext.Text = "&Close Tip"
                Else
                    bNext.Text = "&Continue"
                End If
            Case _tip.TipPages.Count - 1
                bBack.Visible = True
                bNext.Text = "&Close Tip"
            Case Else
                bBack.Visible = True
                bNext.Text = "&Continue"
        End Select
        pImage.Image = _tip.TipPages(_page).Image
        lTitle.Text = _tip.TipPages(_page).Title

        wb.Navigate(CreateContentFile())
        wb.Refresh()

        ' When a page has no existing sound file, narration left over from the previous page is
        ' stopped and the play button is disabled.
        Dim playable As Boolean = My.Computer.FileSystem.FileExists(_tip.TipPages(_page).SoundFilePath)
        If playable Then
            Play()
        Else
            StopPlay()
        End If

        bPlay.Enabled = playable
    End Sub

    Private Sub Play()
        _playing = True

        bPlay.Image = My.Resources.ButtonIcons.stop_16
        STip.SetSuperTooltip(bPlay, New SuperTooltipInfo("Stop", "", "Stop narration.", Nothing, Nothing, eTooltipColor.Gray))

        ' Background mode returns at once, so the form stays responsive while the sound plays.
        My.Computer.Audio.Play(_tip.TipPages(_page).SoundFilePath, AudioPlayMode.Background)
    End Sub

    Private Sub StopPlay()
        _playing = False
        bPlay.Image = My.Resources.ButtonIcons.play_16
        STip.SetSuperTooltip(bPlay, New SuperTooltipInfo("Play", "", "Play narration.", Nothing, Nothing, eTooltipColor.Gray))

        My.Computer.Audio.Stop()
    End Sub

    Private Sub DoClose()
        ' Any exception ends the sequence silently, and the steps after the failing one are
        ' skipped.
        Try
            SaveTipStatus()

            My.Computer.Audio.Stop()

            f1.Hide()
            f2.Hide()
            f3.Hide()
            f4.Hide()

            f1 = Nothing
            f2 = Nothing
            f3 = Nothing
            f4 = Nothing

            SharedGUI.CloseTranslucentForm(Me)
        Catch
            'ignore
        End Try
    End Sub

    Private Sub bNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNext.Click
        ' On the last page the same button closes the tip instead of advancing.
        If _page < _tip.TipPages.Count - 1 Then
            _page += 1
            UpdatePage()
        Else
            DoClose()
        End If
    End Sub

    Private Sub Print()
        wb.ShowPrintDialog()
    End Sub

    Private Sub Copy()
        ' Strips tags and bracketed spans before copying, so "<b>Hi</b> [1]" becomes "Hi ". The
        ' bracket pattern is greedy within a line, so "[a] x [b]" is removed entirely.
        My.Computer.Clipboard.SetText(Regex.Replace(_tip.TipPages(_page).Content, "(<(.|\n)+?>)|(\[.*\])", ""))
    End Sub

    Private Sub SaveTipStatus()
        ' Stores the checkbox state as its string form under the Tutor section, keyed by the tip's
        ' key, in user scope.
        AppSettings.WriteKey("Tutor", _tip.Key, CType(cbNotShow.Checked, String), AppSettings.RegistryScope.User, True)
    End Sub

    Private Sub bBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBack.Click
        _page -= 1
        UpdatePage()
    End Sub

    Private Sub lMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lMore.Click
        Print()
    End Sub

    Private Sub bPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrint.Click
        Print()
    End Sub

    Private Sub bCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCopy.Click
        Copy()
    End Sub

    Private Sub bPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPlay.Click
        If Not _playing Then
            Play()
        Else
            StopPlay()
        End If
    End Sub

End Class
