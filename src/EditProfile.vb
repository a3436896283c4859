' Edits an existing profile or creates a new one, and manages its picture file. Prepare must run
' before the form is used: it fills the folder list and sets the _isNew and _PI fields that DoOK
' later reads to choose between adding and updating. Picture choices made in the dialog are only
' recorded in _img and _delpic until OK is pressed, where SavePicture writes or deletes the file.
' After saving, DoOK refreshes the main window's profile selector, open documents and tabs, then
' closes the form. Cancel closes without writing anything.
Imports Valmelor.Bio.Profiles, Valmelor.Bio, Valmelor.Functions.DB

Friend Class EditProfile
    Inherits ContainerForm

    Private _isNew As Boolean = True
    ''' <summary>
    ''' Only meaningful when _isNew is False; DoOK updates vProfiles at this key.
    ''' </summary>
    Private _PI As Integer = 0 'Profile Index
    Friend Sub Prepare(Optional ByVal ProfileKey As Integer = -1)
        ' Folders are loaded first so that the SelectedIndex assignment and SelectFolderByID below
        ' have items to pick from.
        BuildFolders()

        cbAlerts.Visible = vo_AlerterEnabled

        If ProfileKey = -1 Then
            _isNew = True
            cGender.SelectedIndex = 0
            cFolders.SelectedIndex = 0
            BD.DateTime = Now
            Text = "New Profile"
        Else
            _isNew = False
            _PI = ProfileKey

            With vProfiles(ProfileKey)
                tFirstName.Text = .FirstName
                tLastName.Text = .LastName
                tDescription.Text = .Description
                cbAlerts.Checked = .AlerterVisible
                ' Gender is stored 1-based and the combo is 0-based, so a stored Gender of 2
                ' selects index 1; DoOK adds the 1 back.
                cGender.SelectedIndex = .Gender - 1
                BD.DateTime = .BirthDate
                SelectFolderByID(.Folder)

                LoadPicture(.ID)

                Text = "Edit Profile #" & .ID
            End With

        End If
    End Sub

    ''' <summary>
    ''' Linear scan over the loaded folders; if no item carries this ID, the current selection is
    ''' left unchanged.
    ''' </summary>
    Private Sub SelectFolderByID(ByVal ID As Integer)
        For i = 0 To cFolders.Items.Count - 1
            If CInt(cFolders.Items(i).DataValue) = ID Then
                cFolders.SelectedItem = cFolders.Items(i)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub BuildFolders()
        cFolders.Items.Clear()

        ' Each item keeps the folder ID as its data value and the name as its text, so
        ' SelectFolderByID and DoOK work with IDs only.
        For Each dr As DataRow In OleReturnQuery(v_dbCon, "SELECT * FROM ProfilesFolders ORDER BY ID ASC").Rows
            cFolders.Items.Add(dr("ID"), CStr(dr("Name")))
        Next
    End Sub

    Private Sub DoClose()
        CloseTranslucentForm(Me)
    End Sub

    Private Sub DoOK()
        If tFirstName.Text = "" OrElse tLastName.Text = "" OrElse cGender.SelectedItem Is Nothing Then
            ShowMessage(Application.ProductName, "Please enter all required details (First Name, Last Name, Birth Date, Gender, and Folder)!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, Me)
            Exit Sub
        End If

        Dim folder As Integer
        ' With no item selected, the text typed into the combo is passed to NewFolder, and its
        ' return value is used as the folder ID.
        If cFolders.SelectedItem Is Nothing Then
            folder = NewFolder(cFolders.Text)
        Else
            folder = cFolders.SelectedItem.DataValue
        End If

        If _isNew Then
            ' The stored name joins first and last name with one space. Alerts are enabled only
            ' when the alerter feature is on and the box is checked.
            Dim p As New Profile(BD.DateTime, cGender.SelectedIndex + 1, tFirstName.Text & " " & tLastName.Text, tDescription.Text, 0, folder, If(vo_AlerterEnabled = True AndAlso cbAlerts.Checked = True, True, False))
            vProfiles.AddDB(p)

            ' Must follow AddDB, which gives the new profile the database ID that names its
            ' picture file.
            SavePicture(p.ID)
        Else
            With vProfiles(_PI)
                .FirstName = tFirstName.Text
                .LastName = tLastName.Text
                .Description = tDescription.Text
                .Gender = cGender.SelectedIndex + 1
                .BirthDate = BD.DateTime
                ' While the alerter is disabled, the profile keeps its existing AlerterVisible
                ' value.
                If vo_AlerterEnabled = True Then .AlerterVisible = cbAlerts.Checked
                .Folder = folder
            End With

            SavePicture(vProfiles(_PI).ID)
        End If

        ' This runs after the save so the selector picks up the new picture and folder, and
        ' rechecks the active document's series profile keys.
        With fMain.cProfileSelector
            .CacheProfileImages()
            .OrganizeProfiles()
            .CheckProfiles(fMain.ActiveDocument.SharedInfo.Series.ProfilesKeys)
        End With
        RecommitAllOpenDocuments()

        Call fMain.SetupTabs()

        DoClose()
    End Sub


#Region "Events"
    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        DoOK()
    End Sub

    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        DoClose()
    End Sub
#End Region

#Region "Profile Picture"
    Private _cofd As New Vista.OpenFileDialog
    Private _img As Image
    Private Sub LoadPicture(ByVal aKey As Integer)
        ' The picture file is named by the profile's database ID, the same path SavePicture and
        ' the Profiles panel use. An unreadable file keeps the default image.
        Dim ff As String = Application.StartupPath & "\Graphics\Profiles\" & aKey & ".png"

        If My.Computer.FileSystem.FileExists(ff) Then
            Try
                Dim i As Image
                Dim fs As New IO.FileStream(ff, IO.FileMode.Open, IO.FileAccess.Read)
                ' Copying into a new Bitmap lets the stream be closed without leaving the shown
                ' image tied to it.
                i = New Bitmap(Image.FromStream(fs))
                fs.Close()

                bPicture.Image = i
            Catch
            End Try
        End If
    End Sub

    Private Sub SavePicture(ByVal aKey As Integer)
        Dim ff As String = Application.StartupPath & "\Graphics\Profiles\" & aKey & ".png"
        ' Only a picture chosen in this dialog is written; a picture removed in it is deleted.
        If _img Is Nothing = False Then
            Try
                ' Write errors are swallowed so that a failed picture save does not stop the rest
                ' of DoOK.
                _img.Save(ff.Replace("\", "/"), Imaging.ImageFormat.Png)
            Catch
            End Try
        ElseIf _delpic AndAlso My.Computer.FileSystem.FileExists(ff) Then
            My.Computer.FileSystem.DeleteFile(ff)
        End If
    End Sub

    Private Sub SetPicture()
        Dim i As Image = MiscFunctions.SetCustomProfilePictureUI(Me, _cofd)

        ' A Nothing result leaves both the shown picture and any pending _img unchanged.
        If Not i Is Nothing Then
            _img = i
            bPicture.Image = i
        End If
    End Sub

    Private _delpic As Boolean
    ''' <summary>
    ''' Only marks the deletion; the file is removed in SavePicture. Because SavePicture checks _img
    ''' first, choosing a new picture after this makes the new picture win.
    ''' </summary>
    Private Sub DeletePicture()
        _delpic = True
        _img = Nothing
        bPicture.Image = My.Resources.CommonIcons.nophoto3
    End Sub

    Private Sub bPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPicture.Click, bSetPicture.Click
        SetPicture()
    End Sub

    Private Sub bDeletePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDeletePicture.Click
        DeletePicture()
    End Sub
#End Region

End Class
