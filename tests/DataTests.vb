Imports Xunit
Imports Valmelor
Imports Valmelor.Bio
Imports Valmelor.Functions.DB

''' <summary>The database made from the seed, read as src/Load.vb reads it and written through the program's classes.</summary>
<Collection("Program")>
Public Class DataTests
    Private Function Scalar(ByVal aSql As String) As Object
        ' Returns the first column of the first row; a query that returns no rows throws instead
        ' of giving Nothing, which is why the deletion check counts rows.
        Return OleReturnQuery(v_dbCon, aSql).Rows(0)(0)
    End Function

    <Fact>
    Public Sub LoadReadsEveryKindOfData()
        Assert.Equal("Physical", vCycles.DBItem(1).Name)
        Assert.Equal(TimeSpan.FromDays(23), vCycles.DBItem(1).Period)
        Assert.Equal(CombinationType.Average, vCycles.DBItem(5).Combination.Type)
        Assert.Equal(12, vSunZodiacSigns.Count)
        Assert.Equal(8, vMoonPhases.Count)
        Assert.NotNull(vActivities.GetByDBID(5))
        Assert.NotNull(vProfiles.GetByDBID(Settings.Default.MainProfileID))
        Assert.True(vHolidays.Count > 0)
        Assert.True(vTips.ContainsKey("graph"))
        Assert.True(vImageSets.Count >= 2)
    End Sub

    <Fact>
    Public Sub ProfileIsAddedRenamedAndDeleted()
        Dim folder As Integer = Profiles.NewFolder("Test Folder")
        Assert.Equal("Test Folder", Scalar("SELECT Name FROM ProfilesFolders WHERE ID=" & folder))
        ' The apostrophe in the name must survive the SQL write, and the time of birth must be
        ' kept as well as the day.
        vProfiles.AddDB(New Profile(New Date(1985, 3, 4, 14, 30, 0), Gender.Female, "Eva O'Neil", "", 0, folder, False))
        ' LastKey is the key of the profile AddDB has just added.
        Dim p As Profile = vProfiles(vProfiles.LastKey)
        Assert.Equal("Eva O'Neil", Scalar("SELECT Name FROM Profiles WHERE ID=" & p.ID))
        Assert.Equal(New Date(1985, 3, 4, 14, 30, 0), CDate(Scalar("SELECT BirthDate FROM Profiles WHERE ID=" & p.ID)))
        ' Assigning FullName writes straight to the database, since the next line reads it back
        ' with no save step.
        p.FullName = "Eva Berg"
        Assert.Equal("Eva Berg", Scalar("SELECT Name FROM Profiles WHERE ID=" & p.ID))
        vProfiles.RemoveDB(vProfiles.LastKey)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM Profiles WHERE ID=" & p.ID)))
        ' RemoveDB deletes both the row and the in-memory entry.
        Assert.Null(vProfiles.GetByDBID(p.ID))
    End Sub

    <Fact>
    Public Sub CycleColourIsWritten()
        Dim c As Cycle = vCycles.DBItem(2)
        Dim old As Color = c.Color
        c.Color = Color.FromArgb(255, 10, 20, 30)
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, CInt(Scalar("SELECT Color FROM Cycles WHERE ID=2")))
        ' The seeded colour is put back so that other tests in the collection still see it.
        c.Color = old
    End Sub

    <Fact>
    Public Sub JournalEntryIsStoredOnItsDayAndReadBackInAnyLocale()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim day As New Date(2025, 2, 3), k As Integer = vCycles.ItemKey(1), p As Integer = Settings.Default.MainProfileID
        ' Under de-DE, 12.5 prints as 12,5 and dates are written day-first, so writing under it
        ' shows that the stored date and number don't follow the current culture; the Finally
        ' restores the culture for later tests.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            MiscFunctions.InsertJournalEntry(day, p, k, aPrediction:=12.5, aText:="Felt fine")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim id As Integer = MiscFunctions.GetJournalEntryID(day, p, k)
        Assert.Equal(day, CDate(Scalar("SELECT [Date] FROM Journal WHERE ID=" & id)))
        ' No real value was given, so ValueReal is null; the rest is still read.
        Dim je As JournalEntry = MiscFunctions.GetJournalEntry(id)
        ' The prediction round-trips exactly, and the missing real value reads as 0.
        Assert.Equal({12.5, 0}, {je.Prediction, je.Value})
        Assert.Equal("Felt fine", je.Text)
        ' The entry is deleted so that reruns start without it.
        OleExecuteNoQuery(v_dbCon, "DELETE FROM Journal WHERE ID=" & id)
    End Sub
End Class
