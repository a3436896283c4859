' Shows every profile as a button in grouped, sorted rows and tracks which profiles are selected,
' raising SelectedProfilesChanged whenever a click changes the selection. The selection is held in
' two lists kept in step: keys into vProfiles and profile database IDs, the IDs being what each
' button carries in its Tag. A right-click records the active profile's ID and button, and every
' context-menu command (edit, delete, picture, move to folder, alerts, default) acts on that pair.
' Profile pictures are PNG files named by profile ID, cached in a dictionary and drawn with badges
' by CreateProfileImage. Init loads the picture cache before OrganizeProfiles builds the buttons,
' because each button image reads that cache.
Imports System.IO
Imports System.Collections.ObjectModel
Imports DevComponents.DotNetBar
Imports Vista
Imports System.Data.OleDb
Imports System.Drawing.Imaging

Imports Valmelor.Bio

''' <summary>
''' The right-click handler sets _activeprofileid and _activeprofilebutton, and the context-menu
''' handlers read them, so those handlers assume a right-click has already happened.
''' </summary>
Friend Class ProfileSelector
#Region "Color Methods"
    ''' <summary>
    ''' Copies imSrc onto imDest at (x, y) with a GDI block transfer (SRCCOPY) between device
    ''' contexts taken from a Graphics object on each image. It returns a clone of imDest, then
    ''' releases both contexts and disposes both Graphics objects.
    ''' </summary>
    Private Function apiDrawImage(ByVal imDest As Image, ByVal imSrc As Image, ByVal x As Int32, ByVal y As Int32) As Image
        Dim hDC As IntPtr
        Dim sDC As IntPtr
        Dim g As Graphics = Graphics.FromImage(imDest)
        Dim gs As Graphics = Graphics.FromImage(imSrc)

        hDC = g.GetHdc
        sDC = gs.GetHdc

        BitBlt(hDC, x, y, imSrc.Width, imSrc.Height, sDC, 0, 0, SRCCOPY)
        Dim im As Image = imDest.Clone

        g.ReleaseHdc(hDC)
        gs.ReleaseHdc(sDC)

        DeleteDC(hDC)
        DeleteDC(sDC)

        g.Dispose()
        gs.Dispose()

        Return im
    End Function
#End Region

#Region "Cache Images"
    ''' <summary>
    ''' Rebuilds the cache from each top-level PNG under Graphics\Profiles, keyed by the file name
    ''' read as an integer. For example, "12.png" becomes key 12, the same name SetProfileImage
    ''' writes. A file name that is not a number makes CInt throw, and two names with the same value
    ''' (such as "12" and "012") make Add throw.
    ''' </summary>
    Friend Sub CacheProfileImages()
        With cached_profileimages
            .Clear()
            Dim myFiles As ReadOnlyCollection(Of String)
            myFiles = My.Computer.FileSystem.GetFiles(Application.StartupPath + "\Graphics\Profiles", FileIO.SearchOption.SearchTopLevelOnly, "*.png")
            Dim fs As System.IO.FileStream

            For i As Integer = 0 To myFiles.Count - 1
                fs = New System.IO.FileStream(myFiles(i), IO.FileMode.Open, IO.FileAccess.Read)
                ' A copy is kept, because an image read from a stream needs that stream open.
                .Add(CInt(System.IO.Path.GetFileNameWithoutExtension(myFiles(i))), New Bitmap(Drawing.Image.FromStream(fs)))
                ' The stream is closed only after the Bitmap copy exists, so the cached image no
                ' longer depends on it.
                fs.Close()
            Next i
        End With
    End Sub
#End Region

#Region "Other Variables"
    ''' <summary>
    ''' The right-clicked profile's database ID, or -1 until a right-click; the context-menu
    ''' commands look the profile up by it.
    ''' </summary>
    Private ds As DataSet
    Private _CreatingFolder As Boolean = False
    Private _p As Point
    Private _silent As Boolean = False
    ''' <summary>
    ''' Past search strings in saved order; an empty array (upper bound -1) when none are stored.
    ''' </summary>
    Private _ss() As String
    Private _checkingsubitems As Boolean = False
    Private _checkingatleastoneischecked As Boolean = False
    Private _prevsearchstr As String = ""
    Private _activeprofileid As Integer = -1
    ''' <summary>
    ''' Picture-chooser dialog, configured in ApplyOptions and passed to the custom-picture helper.
    ''' </summary>
    Private _cofd As New Vista.OpenFileDialog()
    ''' <summary>
    ''' Selected profile keys into vProfiles, kept index for index with _selectedprofilesids.
    ''' </summary>
    Private _selectedprofileskeys As New List(Of Integer)
    Private _selectedprofilesids As New List(Of Integer)
    ''' <summary>
    ''' True only while Init runs, so SearchList_ValueChanged does not search while the form is
    ''' being filled.
    ''' </summary>
    Private _init As Boolean = False
    ''' <summary>
    ''' Button of the right-clicked profile, redrawn by the picture and alert commands.
    ''' </summary>
    Private _activeprofilebutton As ButtonItem
#End Region

#Region "Events For Use Outside"
    ''' <summary>
    ''' Receives the SelectedProfilesKeys getter's result, so the array always has at least one
    ''' element.
    ''' </summary>
    Friend Event SelectedProfilesChanged(ByVal SelectedProfilesKeys() As Integer)
#End Region

#Region "Properties"
    ''' <summary>
    ''' The getter returns a copy of the keys, or the one-element array {0} when nothing is
    ''' selected. The setter replaces both lists, looking up each ID through vProfiles.Item, so
    ''' every value must be a valid key. An empty array gives an upper bound of -1, so the loop does
    ''' not run.
    ''' </summary>
    Friend Property SelectedProfilesKeys() As Integer()
        Get
            If _selectedprofileskeys.Count > 0 Then
                Return _selectedprofileskeys.ToArray()
            Else
                Dim d(0) As Integer
                d(0) = 0
                Return d
            End If
        End Get
        Set(ByVal Value As Integer())
            _selectedprofileskeys.Clear()
            _selectedprofilesids.Clear()
            For i As Integer = 0 To UBound(Value)
                _selectedprofileskeys.Add(Value(i))
                _selectedprofilesids.Add(vProfiles.Item(Value(i)).ID)
            Next i
        End Set
    End Property
    Friend ReadOnly Property ActiveProfileIndex() As Integer
        Get
            Return 0
        End Get
    End Property
    Friend ReadOnly Property ActiveProfile() As Profile
        Get
            Return vProfiles.Item(0)
        End Get
    End Property
#End Region

#Region "Sub New()"
    Friend Sub New()
        Me.InitializeComponent()
        Init()
    End Sub
#End Region

#Region "Init"
    ''' <summary>
    ''' LoadSearchStrings runs last, while _init is still True, so filling the search box does not
    ''' trigger the ValueChanged search.
    ''' </summary>
    Private Sub Init()
        _init = True
        LoadResources()
        CacheProfileImages()
        LoadSettings()
        ApplyOptions()
        OrganizeProfiles()
        LoadSelectedProfiles()
        LoadSearchStrings()
        _init = False
    End Sub
#End Region

#Region "-CommonPictureClick"
    ''' <summary>
    ''' Tag holds the full .ico path set in LoadResources. The icon is loaded at 48x48, turned into
    ''' a bitmap and saved as the active profile's picture.
    ''' </summary>
    Private Sub CommonPictureClickH(ByVal sender As Object, ByVal e As EventArgs)
        SetProfileImage(_activeprofilebutton, vProfiles.GetByDBID(_activeprofileid), New System.Drawing.Icon(CType(CType(sender, ButtonItem).Tag, String), New Size(48, 48)).ToBitmap)
    End Sub
#End Region

#Region "Profile Image Procedures"
    ''' <summary>
    ''' Writes the picture as "&lt;ID&gt;.png", the name CacheProfileImages reads back, and replaces
    ''' or adds the cache entry. It then redraws the button. The tooltip is set after the image
    ''' because SetProfileTip copies the button's current image.
    ''' </summary>
    Private Sub SetProfileImage(ByVal aButton As DevComponents.DotNetBar.ButtonItem, ByVal aProfile As Bio.Profile, ByVal aImage As Image)
        aImage.Save((Application.StartupPath + "\Graphics\Profiles\" + aProfile.ID.ToString + ".png").Replace("\", "/"), Imaging.ImageFormat.Png)
        If cached_profileimages.ContainsKey(aProfile.ID) Then
            cached_profileimages(aProfile.ID) = aImage
        Else
            cached_profileimages.Add(aProfile.ID, aImage)
        End If
        aButton.Image = CreateProfileImage(aProfile)
        SetProfileTip(aButton, aProfile)
    End Sub
    ''' <summary>
    ''' Removing both the file and the cache entry makes CreateProfileImage fall back to the
    ''' no-photo image, now and after the next restart.
    ''' </summary>
    Private Sub DeleteProfileImage(ByVal aButton As DevComponents.DotNetBar.ButtonItem, ByVal aProfile As Bio.Profile)
        If My.Computer.FileSystem.FileExists(Application.StartupPath + "\Graphics\Profiles\" + aProfile.ID.ToString + ".png") Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Graphics\Profiles\" + aProfile.ID.ToString + ".png")
        End If
        If cached_profileimages.ContainsKey(aProfile.ID) Then
            cached_profileimages.Remove(aProfile.ID)
        End If
        aButton.Image = CreateProfileImage(aProfile)
        SetProfileTip(aButton, aProfile)
    End Sub
    Private Sub DeleteActiveProfileImage()
        DeleteProfileImage(_activeprofilebutton, vProfiles.GetByDBID(_activeprofileid))
    End Sub
#End Region

#Region "-ProfileDoubleClickH"
    ''' <summary>
    ''' Tag holds the profile's database ID, which is turned into a vProfiles key for the dialog.
    ''' </summary>
    Private Sub ProfileDoubleClickH(ByVal sender As Object, ByVal e As EventArgs)
        Dim b As ButtonItem = CType(sender, ButtonItem)
        SharedGUI.ShowProfileDialog(vProfiles.GetKeyByDBID(CInt(b.Tag)))
    End Sub
#End Region

#Region "-ProfileClick"
    ''' <summary>
    ''' Without Ctrl, every button is unchecked and only b is selected. With Ctrl in a Report, Text
    ''' or Journal document, a message is shown and nothing changes or is raised. Otherwise Ctrl
    ''' toggles b, adding or removing its key and ID together.
    ''' </summary>
    Private Sub DoSelect(ByVal b As ButtonItem)
        If My.Computer.Keyboard.CtrlKeyDown Then
            Select Case fMain.ActiveDocumentType
                Case DocType.Report, DocType.Text, DocType.Journal
                    SharedGUI.ShowMessage(Application.ProductName, "This view does not support selecting several profiles!", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, fMain)
                    Exit Sub
                Case Else
                    ' A checked button is unchecked only while more than one profile is selected,
                    ' so the last one stays selected. For example, Ctrl-clicking the only selected
                    ' profile changes nothing, but the event is still raised.
                    If _selectedprofileskeys.Count > 1 OrElse b.Checked = False Then
                        b.Checked = Not b.Checked
                        If b.Checked = True Then
                            _selectedprofileskeys.Add(vProfiles.GetKeyByDBID(CInt(b.Tag)))
                            _selectedprofilesids.Add(CInt(b.Tag))
                        Else
                            _selectedprofileskeys.Remove(vProfiles.GetKeyByDBID(CInt(b.Tag)))
                            _selectedprofilesids.Remove(CInt(b.Tag))
                        End If
                    End If
            End Select
        Else
            ClearProfilesCheckedStateUI()
            _selectedprofileskeys.Clear()
            _selectedprofilesids.Clear()
            b.Checked = True
            _selectedprofileskeys.Add(vProfiles.GetKeyByDBID(CInt(b.Tag)))
            _selectedprofilesids.Add(CInt(b.Tag))
        End If
        RaiseEvent SelectedProfilesChanged(SelectedProfilesKeys)
    End Sub
    Private Sub ProfileClickH(ByVal sender As Object, ByVal e As EventArgs)
        DoSelect(CType(sender, ButtonItem))
    End Sub
#End Region

#Region "-ClearProfilesChecked"
    ''' <summary>
    ''' Touches only the buttons' Checked state; the callers clear the key and ID lists themselves.
    ''' Label items between groups are not containers and are skipped.
    ''' </summary>
    Private Sub ClearProfilesCheckedStateUI()
        For Each i As BaseItem In IP.Items
            If TypeOf i Is ItemContainer Then
                For ii As Integer = 0 To i.SubItems.Count - 1
                    Dim j As BaseItem = i.SubItems(ii)
                    If TypeOf j Is ButtonItem Then
                        With CType(j, ButtonItem)
                            .Checked = False
                        End With
                    End If
                Next ii
            End If
        Next i
    End Sub
#End Region

#Region "-ProfileMouseDownH"
    ''' <summary>
    ''' The active ID and button must be set before Popup, because mProfile_PopupOpen reads the
    ''' profile's alert setting by that ID. The menu opens at the button's bottom-left corner,
    ''' converted to screen coordinates.
    ''' </summary>
    Private Sub ProfileMouseDownH(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim b As ButtonItem = CType(sender, ButtonItem)
            _activeprofileid = CType(b.Tag, Integer)
            _activeprofilebutton = b
            b.Focus()
            mProfile.Popup(IP.PointToScreen(New Point(b.DisplayRectangle.X, b.DisplayRectangle.Y + b.DisplayRectangle.Height)))
        End If
    End Sub
#End Region

#Region "-ProfileMouseUpH"
    Private Sub ProfileMouseUpH(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub
#End Region

#Region "LoadResources"
    ''' <summary>
    ''' Existing rows are unhooked and cleared first, so calling this again does not duplicate
    ''' pictures or handlers. Each .ico file in Common Pictures becomes a 24x24 button in rows of
    ''' four.
    ''' </summary>
    Friend Sub LoadResources()
        If icPictures.SubItems.Count > 0 Then
            For Each cont As BaseItem In icPictures.SubItems
                If TypeOf cont Is ItemContainer Then
                    For Each pic As BaseItem In cont.SubItems
                        If TypeOf pic Is ButtonItem Then
                            RemoveHandler pic.Click, AddressOf CommonPictureClickH
                        End If
                    Next
                    cont.SubItems.Clear()
                End If
            Next
            icPictures.SubItems.Clear()
        End If

        Dim myFiles As ReadOnlyCollection(Of String)
        myFiles = My.Computer.FileSystem.GetFiles(Application.StartupPath + "\Graphics\Profiles\Common Pictures\", FileIO.SearchOption.SearchTopLevelOnly, "*.ico")

        Dim count As Integer = 0
        Dim totalcount As Integer = -1
        Dim items As Integer = 4
        Dim mi As ButtonItem
        Dim ct As ItemContainer
        For i As Integer = 0 To myFiles.Count - 1
            count = count + 1
            totalcount = totalcount + 1
            ' count cycles 1 to 4, and each 1 starts a new horizontal row. For example, six icons
            ' fill one row of four and a second row of two, and each button goes into the newest
            ' row.
            If count > items Then count = 1
            If count = 1 Then
                ct = New ItemContainer
                ct.LayoutOrientation = eOrientation.Horizontal
                icPictures.SubItems.Add(ct)
            End If
            mi = New ButtonItem
            With mi
                .Image = New System.Drawing.Icon(myFiles(i), New Size(24, 24)).ToBitmap
                .Tag = myFiles(i)
            End With
            ' The tooltip shows the capitalized file name and a 48x48 preview of the same icon.
            STip.SetSuperTooltip(mi, New SuperTooltipInfo("Select " + Functionality.Text.Capitalize(System.IO.Path.GetFileNameWithoutExtension(myFiles(i))) + " picture.", "", "", New System.Drawing.Icon(myFiles(i), New Size(48, 48)).ToBitmap, Nothing, eTooltipColor.Blue))
            AddHandler mi.Click, AddressOf CommonPictureClickH
            With CType(icPictures.SubItems(icPictures.SubItems.Count - 1), ItemContainer)
                .SubItems.Add(mi)
            End With
        Next i
    End Sub
#End Region

#Region "LoadSettings"
    Friend Sub LoadSettings()
    End Sub
#End Region

#Region "SaveSettings"
    Friend Sub SaveSettings()
    End Sub
#End Region

#Region "LoadSelectedProfiles"
    Friend Sub LoadSelectedProfiles()
        ' Sets only the SelectedProfiles backing array, to the single value 1. The key and ID
        ' lists are left as they are.
        _selectedprofiles = New Int32() {1}
    End Sub
#End Region

#Region "ApplyOptions"
    ''' <summary>
    ''' The zodiac grouping button is shown only when astrology is enabled in settings.
    ''' </summary>
    Friend Sub ApplyOptions()
        bGroupZodiac.Visible = My.Settings.AstrologyEnabled
        _cofd.Filter = "All supported image files (*.jpg,*.jpeg,*.bmp,*.png,*.gif,*.ico)|*.jpg;*.jpeg;*.bmp;*.png;*.gif;*.ico|All Files (*.*)|*.*"
        _cofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        _cofd.Multiselect = False
        _cofd.FilterIndex = 0
    End Sub
#End Region

#Region "SelectedProfiles"
    Private _selectedprofiles() As Integer
    Friend Property SelectedProfiles() As Integer()
        Get
            Return _selectedprofiles
        End Get
        Set(ByVal Value As Integer())
            _selectedprofiles = Value
        End Set
    End Property
#End Region

#Region "OrganizeProfiles"
    ''' <summary>
    ''' Re-checks the buttons from the profile keys of the active document's series, after the
    ''' buttons have been rebuilt.
    ''' </summary>
    Friend Sub SetSelectedProfiles()
        CheckProfiles(fMain.ActiveDocument.SharedInfo.Series.ProfilesKeys)
    End Sub

    ''' <summary>
    ''' 1-based count of the button that matched the last search. SearchProfile looks only past it,
    ''' and it is reset to 0 by a rebuild, by text changes and when no match is found.
    ''' </summary>
    Private _lastsearchedbuttonindex As Int32 = 0
    ''' <summary>
    ''' Unhooks and clears the old buttons, then groups profiles by each checked grouping button.
    ''' Each profile's new GroupInfo is compared with those already in the list: when an equal one
    ''' exists, the profile joins that group; otherwise the new group is added. With no grouping
    ''' button checked, the list stays empty and no buttons are shown.
    ''' </summary>
    Friend Sub OrganizeProfiles()
        Dim showprofiletips As Boolean = My.Settings.TipsDataTips
        _lastsearchedbuttonindex = 0
        For Each i As BaseItem In IP.Items
            If TypeOf i Is ItemContainer Then
                For ii As Integer = 0 To i.SubItems.Count - 1
                    Dim j As BaseItem = i.SubItems(ii)
                    If TypeOf j Is ButtonItem Then
                        With CType(j, ButtonItem)
                            RemoveHandler .Click, AddressOf ProfileClickH
                            RemoveHandler j.DoubleClick, AddressOf ProfileDoubleClickH
                            RemoveHandler .MouseDown, AddressOf ProfileMouseDownH
                        End With
                    End If
                Next ii
            End If
        Next i
        IP.Items.Clear()

        ' CreateProfileImage reads this cached setting for every button, so it is refreshed before
        ' any button is drawn.
        Cache.cached_set_AstrologyEnabled = My.Settings.AstrologyEnabled

        Dim l As List(Of GroupInfo(Of Profile)) = New List(Of GroupInfo(Of Profile))
        If bGroupFolder.Checked Then
            Dim c As Int32 = -1
            For Each kvp As KeyValuePair(Of Integer, Profile) In vProfiles
                c = c + 1
                Dim p As Profile = kvp.Value
                Dim item As GroupInfo(Of Profile) = New GroupInfo(Of Profile)("", p.Folder, Nothing, Nothing)
                If l.Contains(item) = False Then
                    With item
                        .Items = New List(Of Profile)
                        .Items.Add(p)
                        .Id = CInt(p.Folder)
                        ' Folder 1 gets the favorites icon; every other folder gets the plain
                        ' folder icon.
                        Select Case p.Folder
                            Case 1
                                .Image = My.Resources.CommonIcons.folderfavorites_16
                            Case Else
                                .Image = My.Resources.CommonIcons.folder_16
                        End Select
                        Try
                            ' The group title is the folder's Name from ProfilesFolders, looked up
                            ' by the profile's Folder ID.
                            .Title = Functions.DB.OleReturnQuery(v_dbCon, "SELECT [Name] FROM ProfilesFolders WHERE [ID]=" & p.Folder).Rows(0).Item(0)
                        Catch
                            .Title = Functions.DB.OleReturnQuery(v_dbCon, "SELECT [Name] FROM ProfilesFolders WHERE [ID]=" & p.Folder).Rows(0).Item(0)
                        End Try
                    End With
                    l.Add(item)
                Else
                    l(l.IndexOf(item)).Items.Add(p)
                End If
            Next kvp
            ' Folder groups are ordered by title; zodiac groups below are ordered by sign ID
            ' instead.
            l.Sort(New GroupInfoTitleComparer)
        End If
        If bGroupZodiac.Checked Then
            Dim c As Int32 = -1
            For Each kvp As KeyValuePair(Of Integer, Profile) In vProfiles
                c = c + 1
                Dim p As Profile = kvp.Value
                Dim item As GroupInfo(Of Profile) = New GroupInfo(Of Profile)("", p.SunZodiacSign.ID, Nothing, Nothing)
                If l.Contains(item) = False Then
                    With item
                        .Items = New List(Of Profile)
                        .Items.Add(p)
                        .Id = p.SunZodiacSign.ID
                        .Image = MiscFunctions.GetSunZodiacSignImage(p.SunZodiacSign, 16)
                        .Title = p.SunZodiacSign.Name
                    End With
                    l.Add(item)
                Else
                    l(l.IndexOf(item)).Items.Add(p)
                End If
            Next kvp
            l.Sort(New GroupInfoIDComparer)
        End If
        If bGroupGender.Checked Then
            Dim c As Int32 = -1
            For Each kvp As KeyValuePair(Of Integer, Profile) In vProfiles
                c = c + 1
                Dim p As Profile = kvp.Value
                Dim item As GroupInfo(Of Profile) = New GroupInfo(Of Profile)("", p.Gender, Nothing, Nothing)
                If l.Contains(item) = False Then
                    With item
                        .Items = New List(Of Profile)
                        .Items.Add(p)
                        .Id = p.Gender
                        ' A gender other than Male or Female leaves the group without an image.
                        Select Case p.Gender
                            Case Gender.Male
                                .Image = My.Resources.CommonIcons.male16
                            Case Gender.Female
                                .Image = My.Resources.CommonIcons.female16
                        End Select
                        .Title = Functionality.Text.Capitalize(p.Gender.ToString)
                    End With
                    l.Add(item)
                Else
                    l(l.IndexOf(item)).Items.Add(p)
                End If
            Next kvp
            l.Sort(New GroupInfoTitleComparer)
        End If

        ' Z-A reverses the group order here and each group's items after sorting. With no sort
        ' button checked, items keep the order in which vProfiles enumerates them.
        If bSortZA.Checked Then l.Reverse()
        If bSortFirst.Checked Then
            For i As Integer = 0 To l.Count - 1
                l(i).Items.Sort(New ProfileFirstNameComparer)
                If bSortZA.Checked Then l(i).Items.Reverse()
            Next i
        End If
        If bSortLast.Checked Then
            For i As Integer = 0 To l.Count - 1
                l(i).Items.Sort(New ProfileLastNameComparer)
                If bSortZA.Checked Then l(i).Items.Reverse()
            Next i
        End If
        If bSortAge.Checked Then
            For i As Integer = 0 To l.Count - 1
                l(i).Items.Sort(New ProfileAgeComparer)
                If bSortZA.Checked Then l(i).Items.Reverse()
            Next i
        End If
        ' Each group becomes a label header followed by a horizontal multi-line container, so the
        ' buttons wrap to the panel width.
        For i As Integer = 0 To l.Count - 1
            Dim item As GroupInfo(Of Profile) = l(i)
            Dim cc As New ItemContainer
            With cc
                .LayoutOrientation = eOrientation.Horizontal
                .ResizeItemsToFit = True
                .MultiLine = True
            End With
            Dim mi As New LabelItem
            With mi
                .PaddingBottom = 3
                .PaddingLeft = 0
                .PaddingRight = 0
                .PaddingTop = 3
                .Image = item.Image
                .SingleLineColor = System.Drawing.Color.FromArgb(225, 225, 225)
                .ForeColor = System.Drawing.Color.FromArgb(0, 15, 99)
                .BackColor = System.Drawing.Color.FromArgb(236, 236, 236)
                .BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
                .Text = item.Title
                .Stretch = True
            End With
            IP.Items.Add(mi)
            For ii As Integer = 0 To item.Items.Count - 1
                Dim b As New ButtonItem
                Dim p As Profile = item.Items(ii)
                With b
                    .Name = "Profile_" + p.ID.ToString
                    ' The profile's database ID in Tag is what every click, menu, search and check
                    ' routine reads back.
                    .Tag = p.ID
                    .Image = CreateProfileImage(p)
                    .Text = p.FirstName + vbCrLf + p.LastName
                    .ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
                    .ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
                    .Size = New Size(85, 90)
                    .AutoExpandOnClick = False
                End With
                ' Tooltips are attached only when the TipsDataTips setting is on.
                If showprofiletips = True Then SetProfileTip(b, p)
                AddHandler b.Click, AddressOf ProfileClickH
                AddHandler b.DoubleClick, AddressOf ProfileDoubleClickH
                AddHandler b.MouseDown, AddressOf ProfileMouseDownH
                cc.SubItems.Add(b)
            Next ii
            IP.Items.Add(cc)
        Next i
    End Sub
#End Region

#Region "SetProfileTip"
    ''' <summary>
    ''' The tooltip reuses the button's current image, so callers set the image first.
    ''' </summary>
    Private Sub SetProfileTip(ByVal aButton As DevComponents.DotNetBar.ButtonItem, ByVal aProfile As Bio.Profile)
        STip.SetSuperTooltip(aButton, New SuperTooltipInfo(aProfile.FullName, "", MiscFunctions.GetProfileTip(aProfile), aButton.Image, Nothing, eTooltipColor.Yellow))
    End Sub
#End Region

#Region "InitProfiles"
    Friend Sub InitProfiles()
    End Sub
#End Region

#Region "Cached Profile Images"
    ''' <summary>
    ''' Keyed by profile database ID. It is filled from disk by CacheProfileImages, changed by
    ''' SetProfileImage and DeleteProfileImage, and read by CreateProfileImage.
    ''' </summary>
    Private cached_profileimages As New Dictionary(Of Integer, Drawing.Image)
#End Region

#Region "CreateProfileImage"
    ''' <summary>
    ''' Draws an 82x64 ARGB tile: the frame at (1, 1), the photo centered in a 54x54 area starting
    ''' at (6, 6), and badges in a column at x=66. The gender badge goes at y=2, the zodiac sign at
    ''' y=19 and the alert badge at y=47.
    ''' </summary>
    Friend Function CreateProfileImage(ByVal p As Bio.Profile) As System.Drawing.Image
        Dim bmp As New Bitmap(82, 64, Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.DrawImageUnscaled(Cache.cached_rsc_pwindow4, 1, 1)
        Dim im As Drawing.Image
        If cached_profileimages.ContainsKey(p.ID) = True Then
            im = cached_profileimages(p.ID)
        Else
            im = Cache.cached_rsc_nophoto3
        End If
        ' For example, a 48x48 photo gets offset 6 + 3 = 9 on both axes. A width of 47 gives
        ' (54-47)/2 = 3.5, which CInt rounds to 4. A photo wider than 54 gets a smaller offset and
        ' is clipped by the tile.
        g.DrawImageUnscaled(im, 6 + CInt((54 - im.Width) / 2), 6 + CInt((54 - im.Height) / 2))
        Select Case p.Gender
            Case Bio.Gender.Male
                g.DrawImageUnscaled(Cache.cached_rsc_male16, 66, 2)
            Case Bio.Gender.Female
                g.DrawImageUnscaled(Cache.cached_rsc_female16, 66, 2)
        End Select
        ' The image set is indexed with the sign ID minus one, so sign ID 1 uses the first image.
        If Cache.cached_set_AstrologyEnabled = True Then g.DrawImageUnscaled(Cache.cached_rsc_SunZodiacSignsImageSetImages16(p.SunZodiacSign.ID - 1).ToBitmap, 66, 19)
        If vo_AlerterEnabled = True Then
            If p.AlerterVisible = True Then g.DrawImageUnscaled(Cache.cached_rsc_i_alerter, 66, 47)
        End If
        g.Flush()
        Return bmp
    End Function
#End Region

#Region "PopulateSearchStrings"
    ''' <summary>
    ''' The saved value is the search strings joined with "|". An empty value gives a zero-length
    ''' array, so later loops over _ss do not run.
    ''' </summary>
    Private Sub LoadSearchStrings()
        Dim SP As String = AppSettings.ReadKey("UI", "ProfileSearch", AppSettings.RegistryScope.User, False, True)
        If SP <> "" Then
            _ss = Split(SP, "|")
        Else
            ReDim _ss(-1)
        End If
        PopulateSearchList()
    End Sub
#End Region

#Region "PopulateSearchList"
    Private Sub PopulateSearchList()
        Me.SearchList.Items.Clear()
        For i As Integer = 0 To UBound(_ss)
            Me.SearchList.Items.Add(_ss(i))
        Next i
        ' The box shows the most recently saved search string.
        If _ss IsNot Nothing AndAlso _ss.Length > 0 Then Me.SearchList.Text = _ss(UBound(_ss))
    End Sub
#End Region

#Region "SaveSearchString"
    ''' <summary>
    ''' Adds a string only when it is not already present, using Array.IndexOf's exact comparison.
    ''' For example, {"ann"} plus "bob" grows to two elements, and the whole array is saved again.
    ''' </summary>
    Private Sub SaveSearchString(ByVal aStr As String)
        If Array.IndexOf(_ss, aStr) = -1 Then
            Dim iUnd As Int32 = UBound(_ss) + 1
            ReDim Preserve _ss(iUnd)
            _ss(iUnd) = aStr
            Me.SearchList.Items.Add(aStr)
            SaveSearchStrings()
        End If
    End Sub
#End Region

#Region "SaveSearchStrings"
    Private Sub SaveSearchStrings()
        ' A saved string that contains "|" comes back as several strings on the next load, because
        ' LoadSearchStrings splits on that character.
        AppSettings.WriteKey("UI", "ProfileSearch", Functions.Arrays.ArrayToString(_ss, "|"), AppSettings.RegistryScope.User, True)
    End Sub
#End Region

#Region "InitializeDataSet"
    Private Sub InitializeDataSet()
        ds = Nothing
        ds = New DataSet
        Dim dbcn As New OleDb.OleDbConnection(v_dbCon)
        dbcn.Open()
        ' Each table mapping renames the adapter's default "Table" result, so the two fills land
        ' in separately named tables that the relation can join.
        Dim da As New OleDb.OleDbDataAdapter("SELECT * FROM Profiles", dbcn)
        da.TableMappings.Add("Table", "Profiles")
        da.Fill(ds)
        Dim daf As New OleDb.OleDbDataAdapter("SELECT * FROM ProfilesFolders", dbcn)
        daf.TableMappings.Add("Table", "ProfilesFolders")
        daf.Fill(ds)
        ds.Relations.Add("NodeRelation", ds.Tables("ProfilesFolders").Columns("ID"), ds.Tables("Profiles").Columns("Folder"))
    End Sub
#End Region

#Region "CheckProfiles"
    ''' <summary>
    ''' The setter updates both lists first. Each button is then checked exactly when its Tag ID is
    ''' in the ID list. No selection event is raised.
    ''' </summary>
    Friend Sub CheckProfiles(ByVal pis() As Integer)
        SelectedProfilesKeys = pis
        For Each i As BaseItem In IP.Items
            If TypeOf i Is ItemContainer Then
                For ii As Integer = 0 To i.SubItems.Count - 1
                    Dim j As BaseItem = i.SubItems(ii)
                    If TypeOf j Is ButtonItem Then
                        With CType(j, ButtonItem)
                            Dim profid As Integer = CInt(j.Tag)
                            If _selectedprofilesids.Contains(profid) = True Then
                                .Checked = True
                            Else
                                .Checked = False
                            End If
                        End With
                    End If
                Next ii
            End If
        Next i
    End Sub
#End Region

#Region "GetCheckedItemsCount"
    Private Function GetCheckedItemsCount() As Integer
        Return 1
    End Function
#End Region

#Region "NewProfiles"
    Private Sub NewProfile()
        SharedGUI.ShowProfileDialog(-1)
    End Sub
#End Region

#Region "ButtonsState"
    Private Sub ButtonsState()
    End Sub
#End Region

#Region "SearchProfile"
    ''' <summary>
    ''' Counts buttons in display order from 1 and considers only those after the last match. The
    ''' first one whose text contains aStr, ignoring case, gets focus and is scrolled into view.
    ''' Button text puts first and last names on separate lines.
    ''' </summary>
    Private Sub SearchProfile(ByVal aStr As String)
        Dim lastcheckid As Integer = -1
        Dim bc As Integer = 0
        For Each i As BaseItem In IP.Items
            If TypeOf i Is ItemContainer Then
                For j As Integer = 0 To i.SubItems.Count - 1
                    Dim ii As BaseItem = i.SubItems(j)
                    If TypeOf ii Is ButtonItem Then
                        bc = bc + 1
                        If bc > _lastsearchedbuttonindex Then
                            With CType(ii, ButtonItem)
                                If InStr(.Text, aStr, CompareMethod.Text) > 0 Then
                                    ' For example, with matches at buttons 2 and 5, repeated
                                    ' searches go to 2, then 5. The next search finds nothing and
                                    ' resets to 0, so the one after starts again at 2.
                                    _lastsearchedbuttonindex = bc
                                    .Focus()
                                    IP.EnsureVisible(ii)
                                    Exit Sub
                                End If
                            End With
                        End If
                    End If
                Next j
            End If
        Next i
        'No matching profile found.
        _lastsearchedbuttonindex = 0
    End Sub
#End Region

#Region "DeleteActiveProfile"
    ''' <summary>
    ''' Refuses to delete the last profile. The confirmation is shown only when both the global
    ''' confirmations setting and this message's own flag are on; otherwise the answer counts as
    ''' Yes. Ticking don't-show-again clears the flag for later deletions.
    ''' </summary>
    Private Sub DeleteActiveProfile()
        If vProfiles.Count = 1 Then
            SharedGUI.ShowMessage(Application.ProductName, "Cannot delete the only available profile! The list must contain more than one profile, in order for you to delete one.", MessageBoxExButtons.Ok, MessageBoxExIcon.Exclamation, False, fMain)
            Exit Sub
        End If
        Dim ans As DialogResultEx
        Dim p As Bio.Profile = vProfiles.GetByDBID(_activeprofileid)
        If My.Settings.UIShowConfirmations = True Then
            If Messages.Default.DeleteProfileShow = True Then
                ans = SharedGUI.ShowMessage(Application.ProductName, "Are you sure you want to delete profile for " & p.FullName & "? You will not be able to undo this operation!", MessageBoxExButtons.YesNo, MessageBoxExIcon.Exclamation, True, fMain)
                Messages.Default.DeleteProfileShow = Not ans.DontShowAgain
                Messages.Default.DeleteProfileAnswer = ans.Result
            Else
                ans.Result = DialogResult.Yes
            End If
        Else
            ans.Result = DialogResult.Yes
        End If

        If ans.Result = DialogResult.Yes Then
            Dim pk As Integer = vProfiles.GetKeyByDBID(_activeprofileid)
            ' When the default profile is deleted, a replacement is chosen from the other keys
            ' before anything is removed. Only an explicit No to the second prompt cancels the
            ' deletion.
            If My.Settings.MainProfileID = p.ID Then
                'Profile being deleted is set as default profile. Delete it, and set a new profile as the default...
                Dim p2 As Profile = vProfiles.Item(vProfiles.GetDefaultKeyOtherThan(pk))
                If Messages.Default.DeleteDefaultProfileShow = True Then
                    ans = SharedGUI.ShowMessage(Application.ProductName, "Please note that " & p.FullName & " is set as your default profile! Are you sure you still want to delete it?" + vbCrLf + vbCrLf + "If you choose Yes, the default profile will be automatically set to: " + p2.FullName + "! You will be able to change it later.", MessageBoxExButtons.YesNo, MessageBoxExIcon.Exclamation, True, fMain)
                    Messages.Default.DeleteDefaultProfileShow = Not ans.DontShowAgain
                    Messages.Default.DeleteDefaultProfileAnswer = ans.Result
                Else
                    ans.Result = DialogResult.Yes
                End If
                If ans.Result = DialogResult.No Then Exit Sub
                My.Settings.MainProfileID = p2.ID
            End If
            Dim fnd As Boolean = False
            ' Removes the profile's button from its container. The loops stop at the first button
            ' whose Tag matches the ID.
            For Each i As BaseItem In IP.Items
                If TypeOf i Is ItemContainer Then
                    For j As Integer = 0 To i.SubItems.Count - 1
                        Dim ii As BaseItem = i.SubItems(j)
                        If TypeOf ii Is ButtonItem Then
                            With CType(ii, ButtonItem)
                                If CType(.Tag, Integer) = _activeprofileid Then
                                    i.SubItems.Remove(ii)
                                    fnd = True
                                    Exit For
                                End If
                            End With
                        End If
                    Next j
                End If
                If fnd = True Then Exit For
            Next i
            ' Documents are rewritten before RemoveByDBID, because RemoveProfileFromDocuments
            ' still reads the profile through vProfiles.Item(pk).
            RemoveProfileFromDocuments(pk)
            vProfiles.RemoveByDBID(_activeprofileid)
            CheckProfiles(fMain.ActiveDocument.SharedInfo.Series.ProfilesKeys)
        End If
    End Sub
#End Region

#Region "RemoveProfileFromDocuments"
    ''' <summary>
    ''' Each dock container in the first bar holds a panel whose first control is a document. Every
    ''' document whose series include aKey gets its series rebuilt without that profile, then is
    ''' committed, retitled from its new profile names, and re-tabbed if it is the active one.
    ''' </summary>
    Private Sub RemoveProfileFromDocuments(ByVal aKey As Int32)
        With fMain
            Dim tid As Integer = vProfiles.Item(aKey).ID
            For Each i As BaseItem In .DockMan.Bars(0).Items
                If TypeOf i Is DockContainerItem Then
                    Dim dc As DockContainerItem = CType(i, DockContainerItem)
                    Dim d As Documents.Document = CType(CType(dc.Control, System.Windows.Forms.Panel).Controls(0), Documents.Document)
                    If Array.IndexOf(d.SharedInfo.Series.ProfilesKeys, aKey) > -1 Then 'This document contains the profile being deleted...
                        Dim ncy As List(Of Bio.Cycle) = New List(Of Bio.Cycle)
                        Dim ndr As List(Of Bio.DateRange) = New List(Of Bio.DateRange)
                        Dim ns As List(Of Integer) = New List(Of Integer)
                        'First remove this profile from the serie...
                        For j As Integer = 0 To UBound(d.SharedInfo.Series.ProfilesKeys)
                            If d.SharedInfo.Series.ProfilesKeys(j) <> aKey Then
                                ns.Add(d.SharedInfo.Series.ProfilesKeys(j))
                            End If
                        Next j
                        ' When the deleted profile was the document's only one, another profile
                        ' from GetDefaultKeyOtherThan takes its place, so the document keeps at
                        ' least one profile.
                        If ns.Count = 0 Then 'This was the only profile in the serie...
                            ns.Add(vProfiles.GetDefaultKeyOtherThan(aKey))
                        End If
                        ' Takes the cycle and date range of each of the first CyclesCount series,
                        ' then pairs every remaining key with each of them. For example, keys {3,
                        ' 7} with cycles A and B, minus key 7, become (3, A) and (3, B).
                        For j As Integer = 0 To d.SharedInfo.Series.CyclesCount - 1
                            ncy.Add(d.SharedInfo.Series(j).Cycle)
                            ndr.Add(d.SharedInfo.Series(j).DateRange)
                        Next j
                        d.SharedInfo.Series.Clear()
                        For j As Integer = 0 To ns.Count - 1
                            For k As Integer = 0 To ncy.Count - 1
                                d.SharedInfo.Series.Add(New Serie(vProfiles.Item(ns(j)), ncy(k), ndr(k)))
                            Next k
                        Next j
                        d.Commit()
                        d.SharedInfo.Title = MiscFunctions.ProfilesNamesToString(d.SharedInfo.Series.ProfilesKeys)
                        dc.Text = d.SharedInfo.Title
                        If dc.Id = .ActiveDocumentInfo.DockContainerItem.Id Then
                            .SetupTabs()
                        End If
                    End If
                End If
            Next i
        End With
    End Sub
#End Region

#Region "SearchList Handlers"
    ''' <summary>
    ''' Sets the selection length to the length of the whole text.
    ''' </summary>
    Private Sub SearchList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchList.Click
        SearchList.SelectionLength = Len(SearchList.Text)
    End Sub

    ''' <summary>
    ''' Enter saves the text to the search history and moves on to the next match. The "search..."
    ''' text is ignored.
    ''' </summary>
    Private Sub SearchList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchList.KeyUp
        If e.KeyCode = Keys.Enter Then
            If SearchList.Text <> "search..." Then
                SaveSearchString(SearchList.Text)
                SearchProfile(SearchList.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any edit resets the search position, so each new text searches from the first button.
    ''' </summary>
    Private Sub SearchList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchList.TextChanged
        _lastsearchedbuttonindex = 0
        If SearchList.Text <> "search..." Then SearchProfile(SearchList.Text)
    End Sub
#End Region

#Region "bNewProfile Click"
    Private Sub bNewProfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNewProfile.Click
        NewProfile()
        ButtonsState()
    End Sub
#End Region

#Region "bNewDialog_Click"
    Private Sub bNewDialog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNewDialog.Click
        NewProfile()
    End Sub
#End Region

#Region "bNewWizard_Click"
    Private Sub bNewWizard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNewWizard.Click
        SharedGUI.ShowNewProfileWizard()
    End Sub
#End Region

#Region "bNewImport_Click"
    Private Sub bNewImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNewImport.Click
        SharedGUI.ImportProfiles()
    End Sub
#End Region

#Region "SortBy_Changed"
    ''' <summary>
    ''' Every grouping and sorting button rebuilds the view, then re-checks the buttons from the
    ''' active document's profiles, because the rebuild creates unchecked buttons.
    ''' </summary>
    Private Sub bGroupFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bGroupFolder.Click, bGroupZodiac.Click, bSortFirst.Click, bSortLast.Click, bSortAZ.Click, bSortZA.Click, bGroupGender.Click, bSortAge.Click
        OrganizeProfiles()
        SetSelectedProfiles()
    End Sub
#End Region

#Region "bPEdit Click"
    Private Sub bPEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPEdit.Click
        SharedGUI.ShowProfileDialog(vProfiles.GetKeyByDBID(_activeprofileid))
    End Sub
#End Region

#Region "IP_MouseEnter"
    Private Sub IP_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles IP.MouseEnter
        IP.Focus()
    End Sub
#End Region

#Region "bPSelect Click"
    Private Sub bPSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPSelect.Click
        If _activeprofilebutton IsNot Nothing Then
            DoSelect(_activeprofilebutton)
        End If
    End Sub
#End Region

#Region "SearchList_ValueChanged"
    ''' <summary>
    ''' Skipped while Init fills the search box; otherwise it searches from the first button, like
    ''' TextChanged.
    ''' </summary>
    Private Sub SearchList_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchList.ValueChanged
        If _init = False Then
            _lastsearchedbuttonindex = 0
            If SearchList.Text <> "search..." Then SearchProfile(SearchList.Text)
        End If
    End Sub
#End Region

#Region "bPDelete_Click"
    Private Sub bPDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPDelete.Click
        DeleteActiveProfile()
    End Sub
#End Region

#Region "UpdateAlerterStatusForActiveProfile"
    ''' <summary>
    ''' Flips the menu check first, then copies it to the profile and redraws the button so the
    ''' alert badge at y=47 appears or disappears.
    ''' </summary>
    Private Sub UpdateAlerterStatusForActiveProfile()
        bPAlerts.Checked = Not bPAlerts.Checked
        Dim p As Profile = vProfiles.GetByDBID(_activeprofileid)
        p.AlerterVisible = bPAlerts.Checked
        _activeprofilebutton.Image = CreateProfileImage(p)
        SetProfileTip(_activeprofilebutton, p)
    End Sub
#End Region

#Region "bPAlerts_Click"
    Private Sub bPAlerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPAlerts.Click
        UpdateAlerterStatusForActiveProfile()
    End Sub
#End Region

#Region "bPMove_PopupOpen"
    Private Sub bPMove_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles bPMove.PopupOpen
        ' Removes all but the last sub-item, unhooking each removed folder button; the loop runs
        ' Count - 1 times at index 0. Then it adds one button per folder.
        If bPMove.SubItems.Count > 1 Then
            For i As Integer = 1 To bPMove.SubItems.Count - 1
                RemoveHandler DirectCast(bPMove.SubItems(0), ButtonItem).Click, AddressOf MoveToFolderH
                bPMove.SubItems.RemoveAt(0)
            Next
        End If
        Dim tbl As DataTable = Functions.DB.OleReturnQuery(v_dbCon, "SELECT * FROM ProfilesFolders ORDER BY [Name] ASC")
        Dim b As ButtonItem
        For Each dr As DataRow In tbl.Rows
            b = New ButtonItem
            With b
                .Tag = dr.Item("ID")
                .Name = "fld_" & .Tag
                .Text = dr.Item("Name")
                Select Case CInt(.Tag)
                    Case Is = 1
                        .Image = My.Resources.CommonIcons.folderfavorites_16
                    Case Else
                        .Image = My.Resources.CommonIcons.folder_16
                End Select
                .ButtonStyle = eButtonStyle.ImageAndText
                .AutoExpandOnClick = False
            End With
            AddHandler b.Click, AddressOf MoveToFolderH
            ' Rows come in ascending name order but each one is inserted at index 0, so the menu
            ' lists folders in descending order. For example, A, B, C become C, B, A above the
            ' last item.
            bPMove.SubItems.Insert(0, b)
        Next dr
    End Sub
#End Region

#Region "MoveActiveProfileToNewFolder"
    ''' <summary>
    ''' An empty name (Cancel also returns "") does nothing. Any exception while creating the folder
    ''' or moving the profile ends the method without a message.
    ''' </summary>
    Private Sub MoveActiveProfileToNewFolder()
        Dim s As String = InputBox("Please enter the name of a new folder:", Application.ProductName, "")
        If s <> "" Then
            Try
                Dim id As Int32 = Profiles.NewFolder(s)
                MoveActiveProfileToFolder(id)
            Catch
            End Try
        End If
    End Sub
#End Region

#Region "MoveActiveProfileToFolder"
    ''' <summary>
    ''' Changes the profile's folder and rebuilds the view only when it is grouped by folder; in
    ''' other groupings the button does not move.
    ''' </summary>
    Private Sub MoveActiveProfileToFolder(ByVal aID As Int32)
        Dim p As Bio.Profile = vProfiles.GetByDBID(_activeprofileid)
        p.Folder = aID
        If bGroupFolder.Checked = True Then
            OrganizeProfiles()
            SetSelectedProfiles()
            IP.EnsureVisible(_activeprofilebutton)
            IP.Refresh()
        End If
    End Sub
#End Region

#Region "MoveToFolderH"
    Private Sub MoveToFolderH(ByVal sender As Object, ByVal e As EventArgs)
        MoveActiveProfileToFolder(CInt(CType(sender, ButtonItem).Tag))
    End Sub
#End Region

#Region "bPMoveNewFolder_Click"
    Private Sub bPMoveNewFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPMoveNewFolder.Click
        MoveActiveProfileToNewFolder()
    End Sub
#End Region

#Region "bPPRemove_Click"
    Private Sub bPPRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPPRemove.Click
        DeleteActiveProfileImage()
    End Sub
#End Region

#Region "SetActiveProfileCustomImage"
    Private Sub SetActiveProfileCustomImage()
        ' The helper result is used only when it is not Nothing; otherwise the picture stays
        ' unchanged.
        Dim i As Drawing.Image = MiscFunctions.SetCustomProfilePictureUI(fMain, _cofd)
        If i IsNot Nothing Then
            SetProfileImage(_activeprofilebutton, vProfiles.GetByDBID(_activeprofileid), i)
        End If
    End Sub
#End Region

#Region "bPPCustom_Click"
    Private Sub bPPCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPPCustom.Click
        SetActiveProfileCustomImage()
    End Sub
#End Region

#Region "mProfile_PopupOpen"
    Private Sub mProfile_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles mProfile.PopupOpen
        ' The alerts item is shown only while the alerter is enabled, matching the badge rule in
        ' CreateProfileImage, and its check shows the right-clicked profile's setting.
        bPAlerts.Visible = vo_AlerterEnabled
        bPAlerts.Checked = vProfiles.GetByDBID(_activeprofileid).AlerterVisible
    End Sub
#End Region

#Region "SetAsDefault"
    Private Sub bSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSetDefault.Click
        ' Stores the right-clicked profile's database ID, which DeleteActiveProfile compares with
        ' p.ID to detect deleting the default profile.
        My.Settings.MainProfileID = _activeprofileid
    End Sub
#End Region

End Class
