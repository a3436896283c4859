Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' Starts the program once for all tests, as My.Application does: a fresh database made from the seed,
''' the settings at their defaults, the first-run check passed, the welcome window and tutorial tips off, then the main window shown so
''' that its Load reads every table and opens the first Graph document.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    ''' <summary>What the load left open, before any test changed it: the first document.</summary>
    Friend Shared FirstDocument As Valmelor.Documents.Document
    Friend Shared FirstProfiles(), FirstCycles() As Integer

    Public Sub New()
        Dim db As String = IO.Path.Combine(Application.StartupPath, "Data", "db.mdb")
        If IO.File.Exists(db) Then IO.File.Delete(db)
        Valmelor.AppSettings.WriteKey("Startup", "Started", "yes", Valmelor.AppSettings.RegistryScope.User)
        For Each p As Configuration.SettingsProperty In Valmelor.Settings.Default.Properties
            If p.Attributes.ContainsKey(GetType(Configuration.UserScopedSettingAttribute)) Then
                Valmelor.Settings.Default(p.Name) = New Configuration.SettingsPropertyValue(p) With {.SerializedValue = p.DefaultValue}.PropertyValue
            End If
        Next
        Valmelor.Settings.Default.StartupShow = False
        Valmelor.Settings.Default.HelpTutorTips = False
        Valmelor.My.MyProject.Forms.fMain.Show()
        Application.DoEvents()
        FirstDocument = Valmelor.My.MyProject.Forms.fMain.ActiveDocument
        FirstProfiles = FirstDocument.SharedInfo.Series.ProfilesKeys
        FirstCycles = FirstDocument.SharedInfo.Series.CyclesKeys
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

''' <summary>
''' Calls a member of the program as its own events and menus reach it, whatever its access, looking
''' through the base classes.
''' </summary>
Friend Module Handlers
    Friend Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic

    Friend Function Run(ByVal aTarget As Object, ByVal aName As String, ParamArray aArgs() As Object) As Object
        Dim t As Type = aTarget.GetType
        While t.GetMethod(aName, Flags) Is Nothing
            t = t.BaseType
        End While
        Return t.GetMethod(aName, Flags).Invoke(aTarget, aArgs)
    End Function
End Module
