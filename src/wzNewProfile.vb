' Runs a multi-step wizard that creates up to five profiles in one folder. The form tracks its
' step in _position: 0 is the welcome image, 1 and 2 show tabs 0 and 1 of Pages (names with birth
' dates and genders, then the folder choice), and 3 is the finish page. bNext_Click checks the
' current step's input before advancing, and only on reaching step 3 does CreateProfiles write the
' folder and profiles. bBack_Click steps back. Closing goes through BeforeClose, which may ask for
' confirmation, or through DoClose directly after the finish page.
Imports DevComponents.DotNetBar
Imports System.Globalization
Imports Valmelor.Main
Imports Infragistics.Win.UltraWinEditors
Imports Valmelor.Functions
Imports Valmelor.Bio

Friend Class wzNewProfile
    ''' <summary>
    ''' Current step, from 0 to 3; it reaches 4 only on the click that closes the form after the
    ''' finish page.
    ''' </summary>
    Dim _position As Integer = 0
    ''' <summary>
    ''' Step at which the Next button turns into Finish; a Next click that pushes _position past it
    ''' closes the wizard.
    ''' </summary>
    Dim _last As Integer = 3

    ''' <summary>
    ''' Resets the form to the welcome step: the tab pages are hidden behind the welcome background,
    ''' and Back is hidden because there is no earlier step.
    ''' </summary>
    Private Sub wzNewProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Pages.Visible = False
        ' The path is built with backslashes and then converted to forward slashes before loading.
        Panel.BackgroundImage = Image.FromFile((Application.StartupPath & "\Graphics\UI\wzNewProfile_w.bmp").Replace("\", "/"))
        Tabs.SelectedTab = Tabs.Tabs(0)
        bBack.Visible = False

        ' Each birth date editor formats its dates using the culture named by Main.vo_Culture.
        bd1.FormatProvider = New CultureInfo(Main.vo_Culture)
        bd2.FormatProvider = New CultureInfo(Main.vo_Culture)
        bd3.FormatProvider = New CultureInfo(Main.vo_Culture)
        bd4.FormatProvider = New CultureInfo(Main.vo_Culture)
        bd5.FormatProvider = New CultureInfo(Main.vo_Culture)

        ' Index 0 becomes gender value 1 when profiles are created, because CreateProfiles adds
        ' one to the index.
        g1.SelectedIndex = 0
        g2.SelectedIndex = 0
        g3.SelectedIndex = 0
        g4.SelectedIndex = 0
        g5.SelectedIndex = 0

        ' The folder list must be filled before an item can be selected in it.
        BuildFolders()
        fExisting.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Refills the existing-folder list from the ProfilesFolders table. Each item's data value is
    ''' the row ID, which CreateProfiles later reads back as the folder ID, and its display text is
    ''' the Name column.
    ''' </summary>
    Private Sub BuildFolders()
        fExisting.Items.Clear()

        Dim x As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM ProfilesFolders")
        Dim dr As DataRow

        For Each dr In x.Rows
            fExisting.Items.Add(dr("ID"), dr("Name"))
        Next
    End Sub

#Region "Previous/Next"

    ''' <summary>
    ''' Advances the wizard one step after checking the input of the step being left. Every failed
    ''' check shows a message and returns without changing _position.
    ''' </summary>
    Private Sub bNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNext.Click
        If _position = 0 Then
            'display Names and Dates page            
            _position = 1
            Pages.Visible = True
            Dim oldImage As Image = Panel.BackgroundImage
            Panel.BackgroundImage = Nothing
            ' The welcome image was loaded from a file, so it is released once it is no longer
            ' shown.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            bBack.Visible = True
        Else
            'page 2
            If _position = 1 Then
                ' The first name row is required; rows 2 to 5 are optional, and empty rows are
                ' skipped.
                If tName1.Text = "" Then
                    MessageBox.Show("Please enter at least one name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If Not tName1.Text = "" Then
                    ' Names are checked against stored profiles and earlier rows. Nothing is saved until
                    ' position 3, so leaving here loses nothing.
                    If ProfileExists(GetFinalName(tName1.Text)) Then
                        MessageBox.Show("Profile with the name """ & tName1.Text & """ already exists. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

                ' Each later row is compared with the final form of every earlier row, so two rows
                ' that would produce the same profile name are rejected before anything is saved.
                If Not tName2.Text = "" Then
                    If ProfileExists(GetFinalName(tName2.Text)) Then
                        MessageBox.Show("Profile with the name """ & tName2.Text & """ already exists. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If NameRepeated(tName2.Text, tName1.Text) Then
                        MessageBox.Show("The name """ & tName2.Text & """ is entered more than once. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

                If Not tName3.Text = "" Then
                    If ProfileExists(GetFinalName(tName3.Text)) Then
                        MessageBox.Show("Profile with the name """ & tName3.Text & """ already exists. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If NameRepeated(tName3.Text, tName1.Text, tName2.Text) Then
                        MessageBox.Show("The name """ & tName3.Text & """ is entered more than once. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

                If Not tName4.Text = "" Then
                    If ProfileExists(GetFinalName(tName4.Text)) Then
                        MessageBox.Show("Profile with the name """ & tName4.Text & """ already exists. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If NameRepeated(tName4.Text, tName1.Text, tName2.Text, tName3.Text) Then
                        MessageBox.Show("The name """ & tName4.Text & """ is entered more than once. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

                If Not tName5.Text = "" Then
                    If ProfileExists(GetFinalName(tName5.Text)) Then
                        MessageBox.Show("Profile with the name """ & tName5.Text & """ already exists. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If NameRepeated(tName5.Text, tName1.Text, tName2.Text, tName3.Text, tName4.Text) Then
                        MessageBox.Show("The name """ & tName5.Text & """ is entered more than once. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End If

            ' On the folder step only the new-folder option is checked: a name must be given and
            ' must not match an existing folder.
            If _position = 2 Then
                If (rbNew.Checked = True) And (fNew.Text = "") Then
                    MessageBox.Show("Please enter the name for the new folder!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If (rbNew.Checked = True) And (Not fNew.Text = "") Then
                    If FolderExists(fNew.Text) Then
                        MessageBox.Show("Folder with the name """ & fNew.Text & """ already exists. Please choose a different name!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End If

            ' Worked steps: from 1 the value becomes 2 and tab 1 is selected; from 2 it becomes 3,
            ' the tooltip changes to Finish and the profiles are created; from 3 it becomes 4,
            ' which is past _last, so the form closes.
            _position += 1

            If _position >= _last Then
                STip.SetSuperTooltip(bNext, New SuperTooltipInfo("Finish", "", "Complete this wizard!", Nothing, Nothing, eTooltipColor.Yellow, True, False, New Size(0, 0)))
            Else
                Tabs.SelectedTab = Tabs.Tabs(_position - 1)
            End If

            ' This runs on the only transition into step 3, and Back is hidden on the finish page,
            ' so the profiles are created once.
            If _position = 3 Then
                'create profiles
                CreateProfiles()
                DisplayFinishPage()
            End If

            If _position > _last Then
                DoClose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A name without any space gets a fixed surname appended; InStr returns 0 when no space is
    ''' found. A single word becomes that word plus the surname, while text containing a space is
    ''' used unchanged.
    ''' </summary>
    Private Function GetFinalName(ByVal aName As String) As String
        ' calculate final name to create profile later on
        If InStr(aName, " ") < 1 Then
            Return aName & " Johnson"
        Else
            Return aName
        End If
    End Function

    ''' <summary>
    ''' Compares final names rather than raw text. A row holding a single word and another row
    ''' holding that word with the appended surname therefore count as the same name. Empty earlier
    ''' rows are ignored.
    ''' </summary>
    Private Function NameRepeated(ByVal aName As String, ByVal ParamArray earlier() As String) As Boolean
        For Each s As String In earlier
            If Not s = "" AndAlso GetFinalName(s) = GetFinalName(aName) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces the tab pages with the finish background and hides Back, so Next, now labelled
    ''' Finish, is the way forward.
    ''' </summary>
    Private Sub DisplayFinishPage()
        ' display completion page
        Pages.Visible = False

        Panel.BackgroundImage = Image.FromFile((Application.StartupPath & "\Graphics\UI\wzNewProfile_f.bmp").Replace("\", "/"))
        Label1.Text = "Congratulations! You have successfully completed New Profile Wizard! The profiles you have just created are now ready to be used in the program!"
        bBack.Visible = False
    End Sub

    ''' <summary>
    ''' Creates or picks the folder first, then adds one profile for each non-empty name row, all
    ''' with the same folder ID.
    ''' </summary>
    Private Sub CreateProfiles()
        Dim lFolderID As Integer

        If rbNew.Checked Then
            ' The new folder is created in storage first so its ID can be given to every profile.
            lFolderID = Profiles.NewFolder(fNew.Text)
        Else
            lFolderID = CInt(fExisting.SelectedItem.DataValue)
        End If

        If Not tName1.Text = "" Then
            ' Each profile takes its row's birth date, the gender index plus one, and the final
            ' name.
            Dim pv1 As New Profile(bd1.DateTime, CType(g1.SelectedIndex + 1, Valmelor.Bio.Gender), GetFinalName(tName1.Text), 0, lFolderID)
            vProfiles.AddDB(pv1)
            ' The progress bar shows the number of the last row saved, so skipped rows leave gaps
            ' in its progress.
            pb.Value = 1
        End If

        If Not tName2.Text = "" Then
            Dim pv2 As New Profile(bd2.DateTime, CType(g2.SelectedIndex + 1, Valmelor.Bio.Gender), GetFinalName(tName2.Text), 0, lFolderID)
            vProfiles.AddDB(pv2)
            pb.Value = 2
        End If

        If Not tName3.Text = "" Then
            Dim pv3 As New Profile(bd3.DateTime, CType(g3.SelectedIndex + 1, Valmelor.Bio.Gender), GetFinalName(tName3.Text), 0, lFolderID)
            vProfiles.AddDB(pv3)
            pb.Value = 3
        End If

        If Not tName4.Text = "" Then
            Dim pv4 As New Profile(bd4.DateTime, CType(g4.SelectedIndex + 1, Valmelor.Bio.Gender), GetFinalName(tName4.Text), 0, lFolderID)
            vProfiles.AddDB(pv4)
            pb.Value = 4
        End If

        If Not tName5.Text = "" Then
            Dim pv5 As New Profile(bd5.DateTime, CType(g5.SelectedIndex + 1, Valmelor.Bio.Gender), GetFinalName(tName5.Text), 0, lFolderID)
            vProfiles.AddDB(pv5)
            pb.Value = 5
        End If

        ' Sets the bar to full even when the later rows were empty.
        pb.Value = 5
        ' Called once, after all rows are saved, rather than after each profile.
        RefreshProfiles()
    End Sub

    ''' <summary>
    ''' Steps back one page. It can only run from steps 1 and 2, because Back is hidden on the
    ''' welcome and finish pages.
    ''' </summary>
    Private Sub bBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBack.Click
        If _position = 1 Then
            'display welcome page (first page)
            _position = 0

            Pages.Visible = False

            ' The welcome image was disposed on leaving step 0, so it is loaded again from the
            ' file.
            Panel.BackgroundImage = Image.FromFile((Application.StartupPath & "\Graphics\UI\wzNewProfile_w.bmp").Replace("\", "/"))

            bBack.Visible = False

            ' Puts back the Next tooltip on the button.
            STip.SetSuperTooltip(bNext, New SuperTooltipInfo("Next", "", "Go to the next page.", Nothing, Nothing, eTooltipColor.Yellow, True, False, New Size(0, 0)))
        Else
            'remove page 
            _position -= 1
            ' From step 2 this moves to step 1 and selects tab 0.
            Tabs.SelectedTab = Tabs.Tabs(_position - 1)
        End If
    End Sub

#End Region

#Region "Toolbar"

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        BeforeClose()
    End Sub

    ''' <summary>
    ''' Asks before closing only when confirmations are on and this message has not been suppressed;
    ''' otherwise it uses the stored answer. Any answer except No closes the form.
    ''' </summary>
    Private Sub BeforeClose()
        ' Exit this wizard.
        Dim _result As DialogResult

        If My.Settings.UIShowConfirmations = True AndAlso Messages.Default.ExitNewProfileWizardShow = True Then
            Dim x As DialogResultEx = ShowMessage("", "Are you sure you want to quit this wizard?" & ChrW(13) & ChrW(10) & "If you exit, the changes you made in this wizard will be lost!", Main.MessageBoxExButtons.YesNo, Main.MessageBoxExIcon.Question, True, Me)
            ' Choosing not to show the message again stores Yes as the remembered answer, so later
            ' closes happen without asking.
            If x.DontShowAgain = True Then
                Messages.Default.ExitNewProfileWizardShow = False
                Messages.Default.ExitNewProfileWizardAnswer = DialogResult.Yes
            End If
            _result = x.Result
        Else
            _result = Messages.Default.ExitNewProfileWizardAnswer
        End If

        If _result = DialogResult.No Then
            ' Answering No keeps the wizard open at its current step.
            Me.Refresh()
        Else
            DoClose()
        End If
    End Sub

    Private Sub DoClose()
        ' Nothing is saved here, so profiles exist only if step 3 was reached before closing.
        CloseTranslucentForm(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Only the group box for the selected folder option is enabled, so the other option's controls
    ''' cannot be edited.
    ''' </summary>
    Private Sub rbExisting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbExisting.CheckedChanged
        GroupBox1.Enabled = rbExisting.Checked
    End Sub

    Private Sub rbNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNew.CheckedChanged
        GroupBox2.Enabled = rbNew.Checked
    End Sub
End Class
