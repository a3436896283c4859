Imports Microsoft.Win32
Imports Xunit
Imports Valmelor
Imports Valmelor.Bio

''' <summary>The start as My.Application joins it: the load, the first-run dialog and the welcome window.</summary>
<Collection("Program")>
Public Class StartTests
    <Fact>
    Public Sub LoadOpensTheGraphOfTheMainProfileOverThirtyDays()
        ' Captured by the fixture before any test changed the selection or the view.
        Dim d As Documents.Document = ProgramFixture.FirstDocument
        Assert.IsType(Of Documents.DocumentGraph)(d)
        Assert.Equal({vProfiles.GetKeyByDBID(Settings.Default.MainProfileID)}, ProgramFixture.FirstProfiles)
        Assert.Equal({"Physical", "Emotional"}, Array.ConvertAll(ProgramFixture.FirstCycles, Function(k) vCycles(k).Name))
        ' The range's length is rounded to whole days before it is compared with 30.
        Assert.Equal(30, Math.Round(d.SharedInfo.DateRange.Length.TotalDays))
        Assert.True(d.SharedInfo.Data.CyclesData.Rows.Count > 0)
    End Sub

    <Fact>
    Public Sub FirstRunWritesTheProfileTheMainProfileAndTheRegistryValue()
        Dim mainID As Integer = Settings.Default.MainProfileID
        ' Setting the registry value to "no" marks a first run, so that DoOK can be seen writing
        ' "yes".
        AppSettings.WriteKey("Startup", "Started", "no", AppSettings.RegistryScope.User)
        Dim f As New GetStarted
        f.tFirstName.Text = "Ida"
        f.tLastName.Text = "Lund"
        f.tFolder.Text = "Family"
        f.cbEULA.Checked = True
        Run(f, "DoOK")
        ' The newest profile has the last key.
        Dim p As Profile = vProfiles(vProfiles.LastKey)
        Assert.Equal("Ida Lund", p.FullName)
        Assert.Equal(CInt(p.ID), Settings.Default.MainProfileID)
        Assert.Equal("Family", Functions.DB.OleReturnQuery(v_dbCon, "SELECT Name FROM ProfilesFolders WHERE ID=" & p.Folder).Rows(0)(0))
        Assert.Equal("yes", AppSettings.ReadKey("Startup", "Started", AppSettings.RegistryScope.User))
        ' The previous default profile is restored and saved.
        Settings.Default.MainProfileID = mainID
        Settings.Default.Save()
    End Sub

    <Fact>
    Public Sub WelcomeWindowSummarisesTheMainProfileAndStepsThroughTips()
        ' A profile born today is added before the window loads, so the welcome text names it; it
        ' is removed once the load has read it.
        vProfiles.AddDB(New Profile(Now.Date, Gender.Male, "Born Today", "", 0, 1, False))
        Dim f As New fStartUp
        f.Show()
        Application.DoEvents()
        vProfiles.RemoveDB(vProfiles.LastKey)
        Assert.Equal(vProfiles.GetByDBID(Settings.Default.MainProfileID).FullName, f.lName.Text)
        Assert.Contains("Born Today", f.lDateInfo.Text)
        Dim first As String = f.lTip.Text
        Run(f, "bNextTip_Click", Nothing, EventArgs.Empty)
        Assert.NotEqual(first, f.lTip.Text)
        f.Dispose()
    End Sub
End Class
