' First-run form that creates the main profile from a folder name, first and last name, gender,
' birth date and an optional picture, once the license box is ticked. OK runs DoOK: Check
' validates the text fields, then NewProfile creates the folder and profile, adds it to vProfiles,
' saves the picture under the new key and records its ID as the main profile. Settings and a
' startup flag are then written and the form closes. _img carries the picture from SetPicture or
' DeletePicture to the save.
Imports DevComponents.DotNetBar


''' <summary>
''' Implementation of "GetStarted.vb" as a class.
''' </summary>
Friend Class GetStarted

#Region "Declarations"

  ''' <summary>
  ''' Stays Nothing when no picture was picked or after DeletePicture; SavePicture then writes no
  ''' file.
  ''' </summary>
  Private _img As Image
  Private _cofd As New Vista.OpenFileDialog

#End Region 'Declarations

#Region "Routine form related"

  Private Sub SavePicture(ByVal aKey As Integer)
    If Not _img Is Nothing Then
      Try
        ' Key 7 gives "<startup>/Graphics/Profiles/7.png". Save errors are swallowed so profile
        ' creation still finishes.
        _img.Save((Application.StartupPath & "\Graphics\Profiles\" & aKey & ".png").Replace("\", "/"), System.Drawing.Imaging.ImageFormat.Png)
      Catch ex As Exception
        ' Nothing
      End Try
    End If
  End Sub

  Private Sub SetPicture()
    ' If the helper returns Nothing, the previous picture and button image are kept.
    Dim newimg As Image = MiscFunctions.SetCustomProfilePictureUI(Me, _cofd)
    If Not newimg Is Nothing Then
      _img = newimg
      bPicture.Image = newimg
    End If
  End Sub

  Private Sub DeletePicture()
    _img = Nothing
    bPicture.Image = My.Resources.CommonIcons.nophoto3
  End Sub

#End Region 'Routine form related

#Region "UI handles"

  Private Sub bPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPicture.Click
    SetPicture()
  End Sub

  Private Sub bDeletePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    DeletePicture()
  End Sub

  Private Sub PanelEx1_MarkupLinkClick(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.MarkupLinkClickEventArgs) Handles PanelEx1.MarkupLinkClick
    SharedGUI.ShowEULA()
  End Sub

  Private Sub DoClose()
    SharedGUI.CloseTranslucentForm(Me)
  End Sub

  Private Function Check() As Boolean
    ' Gender and birth date are not checked here.
    If tFolder.Text = "" OrElse tFirstName.Text = "" OrElse tLastName.Text = "" Then
      SharedGUI.ShowMessage(Application.ProductName, "Please ensure that all required fields are filled out!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
      Return False
    End If
    Return True
  End Function

  Private Sub NewProfile()
    Dim newF As Integer = Bio.Profiles.NewFolder(tFolder.Text)
    ' Gender is stored as SelectedIndex + 1, so the first entry (index 0) becomes 1.
    Dim p As New Bio.Profile(BD.DateTime, cGender.SelectedIndex + 1, tFirstName.Text & " " & tLastName.Text, "", 0, newF, True)
    vProfiles.AddDB(p)
    ' Runs after AddDB so LastKey names the profile just added.
    SavePicture(vProfiles.LastKey)
    My.Settings.MainProfileID = CInt(vProfiles.Item(vProfiles.LastKey).ID)
  End Sub

  Private Sub DoOK()
    If Check() Then
      If cbEULA.Checked Then
        NewProfile()
        ' Saved after NewProfile so MainProfileID persists.
        My.Settings.Save()
        AppSettings.WriteKey("Startup", "Started", "yes", AppSettings.RegistryScope.User, True)
        DoClose()
      Else
        SharedGUI.ShowMessage(Application.ProductName, "Please put a check mark next to ""I have read and accepted End User License Agreement""!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
        Exit Sub
      End If
    End If
  End Sub

  Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
    DoOK()
  End Sub

  Private Sub bOK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOK.MouseEnter
    bOK.Image = My.Resources.ButtonIcons.i_on48
  End Sub

  Private Sub bOK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOK.MouseLeave
    bOK.Image = My.Resources.ButtonIcons.i_off48
  End Sub

  Private Sub GetStarted_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Preselects the first gender so NewProfile never receives index -1.
    cGender.SelectedIndex = 0
  End Sub

#End Region ' UI handles

End Class
