Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' Starts the program once for all tests, as My.Application does: a fresh database made from the seed,
''' the first-run check passed, the welcome window and tutorial tips off, then the main window shown so
''' that its Load reads every table and opens the first Graph document.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Sub New()
        Dim db As String = IO.Path.Combine(Application.StartupPath, "Data", "db.mdb")
        If IO.File.Exists(db) Then IO.File.Delete(db)
        Valmelor.AppSettings.WriteKey("Startup", "Started", "yes", Valmelor.AppSettings.RegistryScope.User)
        Valmelor.Settings.Default.StartupShow = False
        Valmelor.Settings.Default.HelpTutorTips = False
        Valmelor.My.MyProject.Forms.fMain.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>The tray icon and the window go while the display is still there.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Valmelor.My.MyProject.Forms.fMain.NI.Visible = False
        Valmelor.My.MyProject.Forms.fMain.Dispose()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
