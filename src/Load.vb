' Loads shared reference data into global collections, mostly from the OLE DB database named by
' v_dbCon through OleReturnQuery, and loads image sets from folders under the startup path. Order
' matters: LoadCycles resolves combinations through vCombinations, and LoadActivities and
' BuildCycleRanges resolve cycles through vCycles. So combinations must be loaded before cycles,
' and cycles before activities. Tips, help strings, tooltips and image sets clear their target
' first; the other loaders only append, so running them twice duplicates entries.
Imports System.Collections.ObjectModel
Imports Valmelor.Functions

Module Load

#Region " DataBase "

    ''' <summary>
    ''' vCon is opened here, but the loaders below do not use it, since each OleReturnQuery builds
    ''' its own connection from v_dbCon.
    ''' </summary>
    Friend Sub OpenDB()
        vCon.Open()
    End Sub

#End Region

#Region " Help "
    ''' <summary>
    ''' Rows arrive sorted by key and then page, so the pages of one tip are consecutive. A Tip is
    ''' stored when the key changes, and the last one is stored after the loop. Example: rows (A,1),
    ''' (A,2), (B,1) store tip A with two pages when B is reached, then store tip B at the end.
    ''' </summary>
    Friend Sub LoadTips()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM Tips ORDER BY key, page")

        vTips.Clear()

        Dim curKey As String = ""
        Dim prevKey As String = ""
        Dim thisTip As Tip = Nothing
        Dim thisRow As DataRow
        Dim thisPage As TipPage

        For Each thisRow In dt.Rows

            curKey = CStr(thisRow.Item("key"))

            If curKey <> prevKey Then

                If Not thisTip Is Nothing Then vTips.Add(thisTip.Key, thisTip)

                thisTip = New Tip(curKey)

            End If

            thisPage = New TipPage

            With thisPage
                .Id = CInt(thisRow.Item("ID"))
                .TipKey = curKey
                .Page = CInt(thisRow.Item("page"))
                .Title = CStr(thisRow.Item("title"))
            End With

            thisTip.TipPages.Add(thisPage)

            prevKey = curKey

        Next

        ' Stores the final group; with no rows thisTip stays Nothing and nothing is added.
        If Not thisTip Is Nothing Then vTips.Add(thisTip.Key, thisTip)

    End Sub

    Friend Sub LoadHelpStrings()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM HelpStrings")
        Dim dr As DataRow

        vHelpStrings.Clear()

        For Each dr In dt.Rows
            vHelpStrings.Add(CStr(dr.Item("Key")), CStr(dr.Item("Text")))
        Next

    End Sub

#End Region

#Region " Tooltips "
    Friend Sub LoadTooltips()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM Tooltips")
        Dim dr As DataRow

        vTooltips.Clear()

        For Each dr In dt.Rows
            ' Tooltips are keyed by Folder_Key, and each holds a name and description pair.
            vTooltips.Add(CStr(dr.Item("Folder_Key")), _
                            New NameDescriptionPair(CStr(dr.Item("Name")), CStr(dr.Item("Description"))))
        Next

    End Sub
#End Region

#Region " Profiles "
    Friend Sub LoadProfiles()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM Profiles")
        Dim dr As DataRow

        For Each dr In dt.Rows
            ' Gender is stored as an integer and cast to Bio.Gender.
            vProfiles.Add(
                New Bio.Profile(CDate(dr.Item("BirthDate")), CType(CInt(dr.Item("Gender")), Bio.Gender), CStr(dr.Item("Name")), _
                    CStr(dr.Item("Description")), CLng(dr.Item("ID")), CLng(dr.Item("Folder")), _
                    CBool(dr.Item("AlerterVisible"))))
        Next

    End Sub
#End Region

#Region " Moon Phases "
    Friend Sub LoadMoonPhases()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM MoonPhases")
        Dim dr As DataRow

        For Each dr In dt.Rows
            vMoonPhases.Add(
                New Bio.MoonPhase(CStr(dr.Item("Name")), CStr(dr.Item("Description")), CStr(dr.Item("DescriptionEx")), _
                    CInt(dr.Item("ID"))))
        Next

    End Sub
#End Region

#Region " Sun Zodiac Signs "
    Friend Sub LoadSunZodiacSigns()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM SunZodiacSigns")
        Dim dr As DataRow

        For Each dr In dt.Rows
            vSunZodiacSigns.Add(
                New Astrology.SunZodiacSign(CStr(dr.Item("Name")), CStr(dr.Item("Description")), CStr(dr.Item("DescriptionMale")), _
                    CStr(dr.Item("DescriptionFemale")), CInt(dr.Item("StartMonth")), CInt(dr.Item("StartDay")), _
                    CInt(dr.Item("EndMonth")), CInt(dr.Item("EndDay")), CLng(dr.Item("Color")), CStr(dr.Item("Planet")), _
                    CStr(dr.Item("Likes")), CStr(dr.Item("Dislikes")), CStr(dr.Item("Characteristics")), _
                    CInt(dr.Item("Triplicity")), CInt(dr.Item("ID"))))
        Next

    End Sub
#End Region

#Region " Days "
    Friend Sub LoadDays()
        Bio.Days.Days.ReadHolidays()
        Bio.Days.Days.ReadCustomDays()
    End Sub
#End Region

#Region " Combinations "
    Friend Sub LoadCombinations()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM Combinations")
        Dim dtCyc As DataTable
        Dim dr As DataRow
        Dim drCyc As DataRow
        Dim id As Long
        Dim a As List(Of Integer)

        For Each dr In dt.Rows

            a = New List(Of Integer)

            id = CLng(dr.Item("ID"))
            ' One extra query per combination gathers its cycle numbers, in the order the rows
            ' come back.
            dtCyc = OleReturnQuery(v_dbCon, "SELECT * FROM CombinationsCycles WHERE Combination=" & CStr(id))

            For Each drCyc In dtCyc.Rows
                a.Add(CInt(drCyc.Item("Cycle")))
            Next

            vCombinations.Add(New Bio.Combination(CType(CInt(dr.Item("Type")), Bio.CombinationType), a, id))

        Next

    End Sub
#End Region

#Region " Cycles "
    Friend Sub LoadCycles()
        ' Periods are in seconds: the listed values are 23 to 53 days in five-day steps, plus 0.
        ' Both TOP 15 and the counter below cap the loop at 15 rows.
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT TOP 15 * FROM Cycles WHERE Period IN (1987200,2419200," & _
                                                      "2851200,3283200,0,3715200,4147200,4579200) AND ID IN (1,2,3,4,5," & _
                                                      "6,7,8,9,10,15,16,17,18,19)")
        Dim dr As DataRow
        Dim n As Integer = 0

        For Each dr In dt.Rows

            n += 1
            If n > 15 Then Exit For

            ' A nonzero Combination is looked up among the combinations already loaded; 0 gets a
            ' new empty Combination instead.
            If CInt(dr.Item("Combination")) <> 0 Then
                vCycles.Add(New Bio.Cycle(New TimeSpan(0, 0, CInt(dr.Item("Period"))), CStr(dr.Item("Name")), _
                        CType(CInt(dr.Item("type")), Bio.CycleType), CInt(dr.Item("ID")), vCombinations.GetByDBID(CLng(dr.Item("Combination"))), CStr(dr.Item("Description")), _
                        Color.FromArgb(CInt(dr.Item("Color"))), CBool(dr.Item("AlerterVisible")), CStr(dr.Item("Areas")), CStr(dr.Item("Activities"))))
            Else
                vCycles.Add(New Bio.Cycle(New TimeSpan(0, 0, CInt(dr.Item("Period"))), CStr(dr.Item("Name")), _
                        CType(CInt(dr.Item("type")), Bio.CycleType), CInt(dr.Item("ID")), New Bio.Combination(), CStr(dr.Item("Description")), _
                        Color.FromArgb(CInt(dr.Item("Color"))), CBool(dr.Item("AlerterVisible")), CStr(dr.Item("Areas")), CStr(dr.Item("Activities"))))
            End If
        Next

        ' The first two loaded cycles, chosen by position rather than by ID, get fixed periods
        ' whatever the database holds; with fewer than two rows this indexing fails.
        vCycles(0).Period = TimeSpan.FromSeconds(1987200) 'start at 23 days
        vCycles(1).Period = TimeSpan.FromSeconds(2419200) 'start at 28 days

    End Sub
#End Region

#Region " Activities "
    Friend Sub LoadActivities()
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT TOP 2 * FROM Activities WHERE ID IN (1,5)")
        Dim dr As DataRow

        For Each dr In dt.Rows
            vActivities.Add(New Bio.Activity(CStr(dr.Item("Name")), CStr(dr.Item("Description")), _
                            BuildCycleRanges(CInt(dr.Item("ID"))), CBool(dr.Item("Visible")), _
                            CInt(dr.Item("ID")), CInt(dr.Item("Folder")), CBool(dr.Item("AlerterVisible"))))
        Next

        ' The ranges built from ActivitiesRanges are cleared and replaced by fixed ones. The first
        ' activity gets 5 to 100 on the cycles with database IDs 1 and 2, and the second gets -50
        ' to 50 on IDs 2 and 3, each with range ID 0.
        vActivities.Item(0).CycleRanges.Clear()
        vActivities.Item(1).CycleRanges.Clear()

        vActivities.Item(0).CycleRanges.Add(New Bio.CycleRange(New Bio.Range(5, 100), vCycles.DBItem(1), 0))
        vActivities.Item(0).CycleRanges.Add(New Bio.CycleRange(New Bio.Range(5, 100), vCycles.DBItem(2), 0))
        vActivities.Item(1).CycleRanges.Add(New Bio.CycleRange(New Bio.Range(-50, 50), vCycles.DBItem(2), 0))
        vActivities.Item(1).CycleRanges.Add(New Bio.CycleRange(New Bio.Range(-50, 50), vCycles.DBItem(3), 0))

    End Sub
#End Region

#Region " ImageSets "
    Friend Sub LoadImageSets()
        ' Two-level scan: each top-level folder under Graphics\Image Sets is a group, and each of
        ' its subfolders becomes one ImageSet built from its path, its own name and the group
        ' folder's name. A missing base folder makes GetDirectories throw.
        Dim dirsDeep As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories(Application.StartupPath & "\Graphics\Image Sets\", FileIO.SearchOption.SearchTopLevelOnly, "*")
        Dim dirsImg As ReadOnlyCollection(Of String)
        Dim a, b As Integer

        vImageSets.Clear()

        For a = 0 To dirsDeep.Count - 1

            dirsImg = My.Computer.FileSystem.GetDirectories(dirsDeep.Item(a), FileIO.SearchOption.SearchTopLevelOnly, "*")

            For b = 0 To dirsImg.Count - 1
                vImageSets.Add(New ImageSet(dirsImg.Item(b), My.Computer.FileSystem.GetDirectoryInfo(dirsImg.Item(b)).Name, _
                               My.Computer.FileSystem.GetDirectoryInfo(dirsDeep.Item(a)).Name))
            Next
        Next

    End Sub
#End Region

#Region " Private "
    ''' <summary>
    ''' Reads the activity's rows from ActivitiesRanges, turning Min and Max into a Range and the
    ''' Cycle column into a loaded cycle through vCycles.DBItem, so cycles must be loaded first.
    ''' </summary>
    Private Function BuildCycleRanges(ByVal activityid As Integer) As List(Of Bio.CycleRange)
        Dim newList As New List(Of Bio.CycleRange)
        Dim dt As DataTable = OleReturnQuery(v_dbCon, "SELECT * FROM ActivitiesRanges WHERE Activity=" & CStr(activityid))
        Dim dr As DataRow

        For Each dr In dt.Rows

            newList.Add(New Bio.CycleRange(New Bio.Range(CInt(dr.Item("Min")), CInt(dr.Item("Max"))), vCycles.DBItem(CInt(dr.Item("Cycle"))), CInt(dr.Item("ID"))))

        Next

        Return newList

    End Function
#End Region

End Module
