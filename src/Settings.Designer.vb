<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
 Friend NotInheritable Class Settings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings), Settings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

    Public Shared ReadOnly Property [Default]() As Settings
        Get

#If _MyType = "WindowsForms" Then
            If Not addedHandler Then
                SyncLock addedHandlerLockObject
                    If Not addedHandler Then
                        AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                        addedHandler = True
                    End If
                End SyncLock
            End If
#End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Mono writes a setting still at its default, or never read nor set, as an empty value, which a
    ''' text setting reads back as empty: the value is read first, so that one never read takes its
    ''' default, and the default is written instead.
    ''' </summary>
    Private Sub Settings_SettingsSaving(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
        For Each v As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
            Dim value As Object = v.PropertyValue
            If v.UsingDefaultValue Then v.SerializedValue = v.Property.DefaultValue
        Next
    End Sub

    <Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\db.mdb"), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString), _
     Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property biocon() As String
        Get
            Return CType(Me("biocon"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Number of items to show in the popup for navstep buttons"), _
     Global.System.Configuration.DefaultSettingValueAttribute("6")> _
    Public Property NavigationStepItems() As Integer
        Get
            Return CType(Me("NavigationStepItems"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NavigationStepItems") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("<> buttons"), _
     Global.System.Configuration.DefaultSettingValueAttribute("86400")> _
    Public Property NavigationStep1() As Decimal
        Get
            Return CType(Me("NavigationStep1"), Decimal)
        End Get
        Set(ByVal value As Decimal)
            Me("NavigationStep1") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("<<>> buttons"), _
     Global.System.Configuration.DefaultSettingValueAttribute("604800")> _
    Public Property NavigationStep2() As Decimal
        Get
            Return CType(Me("NavigationStep2"), Decimal)
        End Get
        Set(ByVal value As Decimal)
            Me("NavigationStep2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("<<<>>> buttons"), _
     Global.System.Configuration.DefaultSettingValueAttribute("2592000")> _
    Public Property NavigationStep3() As Decimal
        Get
            Return CType(Me("NavigationStep3"), Decimal)
        End Get
        Set(ByVal value As Decimal)
            Me("NavigationStep3") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Monday")> _
    Public Property LocFirstDayOfWeek() As Global.System.DayOfWeek
        Get
            Return CType(Me("LocFirstDayOfWeek"), Global.System.DayOfWeek)
        End Get
        Set(ByVal value As Global.System.DayOfWeek)
            Me("LocFirstDayOfWeek") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Application wide culture that affects UI, string and date handling, etc."), _
     Global.System.Configuration.DefaultSettingValueAttribute("us")> _
    Public Property LocCulture() As String
        Get
            Return CType(Me("LocCulture"), String)
        End Get
        Set(ByVal value As String)
            Me("LocCulture") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Determines the lower bound (startdate-thismanydays) from which holidays are being" & _
        " checked. The next 3 settings are similar."), _
     Global.System.Configuration.DefaultSettingValueAttribute("182.5")> _
    Public Property NavigationHolidaysLB() As Double
        Get
            Return CType(Me("NavigationHolidaysLB"), Double)
        End Get
        Set(ByVal value As Double)
            Me("NavigationHolidaysLB") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("182.5")> _
    Public Property NavigationHolidaysUB() As Double
        Get
            Return CType(Me("NavigationHolidaysUB"), Double)
        End Get
        Set(ByVal value As Double)
            Me("NavigationHolidaysUB") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("182.5")> _
    Public Property NavigationCustomDatesLB() As Double
        Get
            Return CType(Me("NavigationCustomDatesLB"), Double)
        End Get
        Set(ByVal value As Double)
            Me("NavigationCustomDatesLB") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("182.5")> _
    Public Property NavigationCustomDatesUB() As Double
        Get
            Return CType(Me("NavigationCustomDatesUB"), Double)
        End Get
        Set(ByVal value As Double)
            Me("NavigationCustomDatesUB") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Turns on or off numerology tips and support throught the application"), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NumerologyEnabled() As Boolean
        Get
            Return CType(Me("NumerologyEnabled"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NumerologyEnabled") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property NumerologyNameMethod() As Integer
        Get
            Return CType(Me("NumerologyNameMethod"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NumerologyNameMethod") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property NumerologyMethod() As Integer
        Get
            Return CType(Me("NumerologyMethod"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NumerologyMethod") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("11,22,33,44")> _
    Public Property NumerologyMasterNumbers() As String
        Get
            Return CType(Me("NumerologyMasterNumbers"), String)
        End Get
        Set(ByVal value As String)
            Me("NumerologyMasterNumbers") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NumerologyUseMasterNumbers() As Boolean
        Get
            Return CType(Me("NumerologyUseMasterNumbers"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NumerologyUseMasterNumbers") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property AstrologyEnabled() As Boolean
        Get
            Return CType(Me("AstrologyEnabled"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("AstrologyEnabled") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property HelpTooltips() As Boolean
        Get
            Return CType(Me("HelpTooltips"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("HelpTooltips") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("6"), _
     Global.System.Configuration.SettingsDescriptionAttribute("Number of items to show in the popup for navigation history back and forward buttons")> _
    Public Property NavigationHistoryStepItems() As Integer
        Get
            Return CType(Me("NavigationHistoryStepItems"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NavigationHistoryStepItems") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Include TI changes in navigation."), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NavigationHistoryIncludeTI() As Boolean
        Get
            Return CType(Me("NavigationHistoryIncludeTI"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationHistoryIncludeTI") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NavigationHistoryIncludeStartDate() As Boolean
        Get
            Return CType(Me("NavigationHistoryIncludeStartDate"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationHistoryIncludeStartDate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NavigationHistoryIncludeDuration() As Boolean
        Get
            Return CType(Me("NavigationHistoryIncludeDuration"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationHistoryIncludeDuration") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NavigationHistoryIncludeZoom() As Boolean
        Get
            Return CType(Me("NavigationHistoryIncludeZoom"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationHistoryIncludeZoom") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NavigationHistoryIncludeView() As Boolean
        Get
            Return CType(Me("NavigationHistoryIncludeView"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationHistoryIncludeView") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Dtermines how many items can be saved in history; 0=no limit."), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property NavigationHistoryDepth() As Integer
        Get
            Return CType(Me("NavigationHistoryDepth"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NavigationHistoryDepth") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NavigationHistoryIncludeAutoNav() As Boolean
        Get
            Return CType(Me("NavigationHistoryIncludeAutoNav"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationHistoryIncludeAutoNav") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property UIAntialias() As Boolean
        Get
            Return CType(Me("UIAntialias"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UIAntialias") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property UISwitchToViewTasksOnViewChange() As Boolean
        Get
            Return CType(Me("UISwitchToViewTasksOnViewChange"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UISwitchToViewTasksOnViewChange") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True"), _
     Global.System.Configuration.SettingsDescriptionAttribute("If True, then for supertooltips for view buttons, document tabs, info tabs, and confi" & _
        "guration panels live previews will be generated; if False, default tooltips will " & _
        "be displayed.")> _
    Public Property UILivePreviewEnabled() As Boolean
        Get
            Return CType(Me("UILivePreviewEnabled"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UILivePreviewEnabled") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Size of the live preview image 16-256."), _
     Global.System.Configuration.DefaultSettingValueAttribute("128")> _
    Public Property UILivePreviewSize() As Integer
        Get
            Return CType(Me("UILivePreviewSize"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("UILivePreviewSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SettingsDescriptionAttribute("Zodiac signs image set to use."), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property AstrologyUIZodiacSet() As Integer
        Get
            Return CType(Me("AstrologyUIZodiacSet"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("AstrologyUIZodiacSet") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("HH:mm:ss")> _
    Public Property LocFormatTimeLong() As String
        Get
            Return CType(Me("LocFormatTimeLong"), String)
        End Get
        Set(ByVal value As String)
            Me("LocFormatTimeLong") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("HH:mm")> _
    Public Property LocFormatTimeShort() As String
        Get
            Return CType(Me("LocFormatTimeShort"), String)
        End Get
        Set(ByVal value As String)
            Me("LocFormatTimeShort") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("MMMM dd, yyyy")> _
    Public Property LocFormatDateLong() As String
        Get
            Return CType(Me("LocFormatDateLong"), String)
        End Get
        Set(ByVal value As String)
            Me("LocFormatDateLong") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("dd/MM/yyyy")> _
    Public Property LocFormatDateShort() As String
        Get
            Return CType(Me("LocFormatDateShort"), String)
        End Get
        Set(ByVal value As String)
            Me("LocFormatDateShort") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("MMMM dd, yyyy HH:mm")> _
    Public Property LocFormatDateTimeLong() As String
        Get
            Return CType(Me("LocFormatDateTimeLong"), String)
        End Get
        Set(ByVal value As String)
            Me("LocFormatDateTimeLong") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("dd/MM/yy HH:mm")> _
    Public Property LocFormatDateTimeShort() As String
        Get
            Return CType(Me("LocFormatDateTimeShort"), String)
        End Get
        Set(ByVal value As String)
            Me("LocFormatDateTimeShort") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property HelpTutorTips() As Boolean
        Get
            Return CType(Me("HelpTutorTips"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("HelpTutorTips") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property SoundEnabled() As Boolean
        Get
            Return CType(Me("SoundEnabled"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("SoundEnabled") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property StartupRememberMainWindowState() As Boolean
        Get
            Return CType(Me("StartupRememberMainWindowState"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("StartupRememberMainWindowState") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property StartupHideMainWindowWhenWelcomeWindowIsDisplayed() As Boolean
        Get
            Return CType(Me("StartupHideMainWindowWhenWelcomeWindowIsDisplayed"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("StartupHideMainWindowWhenWelcomeWindowIsDisplayed") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2")> _
    Public Property SetMainWindowState() As Integer
        Get
            Return CType(Me("SetMainWindowState"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("SetMainWindowState") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
    Public Property SetMainWindowLocation() As Global.System.Drawing.Point
        Get
            Return CType(Me("SetMainWindowLocation"), Global.System.Drawing.Point)
        End Get
        Set(ByVal value As Global.System.Drawing.Point)
            Me("SetMainWindowLocation") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("-1"), _
     Global.System.Configuration.SettingsDescriptionAttribute("-1 = do not use; 0 = Shift Start Date; 1 = Do nothing, keep original end date")> _
    Public Property NavigationEndDateSmallerThanStartDateAction() As Integer
        Get
            Return CType(Me("NavigationEndDateSmallerThanStartDateAction"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NavigationEndDateSmallerThanStartDateAction") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property NavigationMouseWheelZoomWithCtrl() As Boolean
        Get
            Return CType(Me("NavigationMouseWheelZoomWithCtrl"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationMouseWheelZoomWithCtrl") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("10")> _
    Public Property NavigationMouseWheelZoomPercentage() As Integer
        Get
            Return CType(Me("NavigationMouseWheelZoomPercentage"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NavigationMouseWheelZoomPercentage") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("10")> _
    Public Property NavigationMouseWheelMovePercentage() As Integer
        Get
            Return CType(Me("NavigationMouseWheelMovePercentage"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("NavigationMouseWheelMovePercentage") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("86400")> _
    Public Property NavigationZoomDefaultTI() As Long
        Get
            Return CType(Me("NavigationZoomDefaultTI"), Long)
        End Get
        Set(ByVal value As Long)
            Me("NavigationZoomDefaultTI") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2592000")> _
    Public Property NavigationZoomDefaultDuration() As Long
        Get
            Return CType(Me("NavigationZoomDefaultDuration"), Long)
        End Get
        Set(ByVal value As Long)
            Me("NavigationZoomDefaultDuration") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property NavigationMouseWheelInvert() As Boolean
        Get
            Return CType(Me("NavigationMouseWheelInvert"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("NavigationMouseWheelInvert") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property UIShowConfirmations() As Boolean
        Get
            Return CType(Me("UIShowConfirmations"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UIShowConfirmations") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ViewsGraphHighlightLines() As Boolean
        Get
            Return CType(Me("ViewsGraphHighlightLines"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ViewsGraphHighlightLines") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ViewsValueDecimalPlaces() As Integer
        Get
            Return CType(Me("ViewsValueDecimalPlaces"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ViewsValueDecimalPlaces") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1.5")> _
    Public Property ValueThreshold() As Double
        Get
            Return CType(Me("ValueThreshold"), Double)
        End Get
        Set(ByVal value As Double)
            Me("ValueThreshold") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property TipsDataTips() As Boolean
        Get
            Return CType(Me("TipsDataTips"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("TipsDataTips") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("10")> _
    Public Property TipsDataShowTime() As Integer
        Get
            Return CType(Me("TipsDataShowTime"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("TipsDataShowTime") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property TipsDataShowIndefinitely() As Boolean
        Get
            Return CType(Me("TipsDataShowIndefinitely"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("TipsDataShowIndefinitely") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ViewsPrintCollapsedRows() As Boolean
        Get
            Return CType(Me("ViewsPrintCollapsedRows"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ViewsPrintCollapsedRows") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ViewsTimelineMouseWheelBehavior() As Integer
        Get
            Return CType(Me("ViewsTimelineMouseWheelBehavior"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ViewsTimelineMouseWheelBehavior") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property OutlookItemReminder() As Boolean
        Get
            Return CType(Me("OutlookItemReminder"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("OutlookItemReminder") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("00:15:00")> _
    Public Property OutlookItemReminderValue() As Global.System.TimeSpan
        Get
            Return CType(Me("OutlookItemReminderValue"), Global.System.TimeSpan)
        End Get
        Set(ByVal value As Global.System.TimeSpan)
            Me("OutlookItemReminderValue") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property OutlookAllDayEvent() As Boolean
        Get
            Return CType(Me("OutlookAllDayEvent"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("OutlookAllDayEvent") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property OutlookItemImportance() As Integer
        Get
            Return CType(Me("OutlookItemImportance"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("OutlookItemImportance") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property StartupShow() As Boolean
        Get
            Return CType(Me("StartupShow"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("StartupShow") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property MinimizeToTray() As Boolean
        Get
            Return CType(Me("MinimizeToTray"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("MinimizeToTray") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("25")> _
    Public Property MainProfileID() As Integer
        Get
            Return CType(Me("MainProfileID"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MainProfileID") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property UIZodiacImageSet() As Integer
        Get
            Return CType(Me("UIZodiacImageSet"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("UIZodiacImageSet") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property UIDefaultImageSet() As Integer
        Get
            Return CType(Me("UIDefaultImageSet"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("UIDefaultImageSet") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("10")> _
    Public Property TipsTrayTimeout() As Integer
        Get
            Return CType(Me("TipsTrayTimeout"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("TipsTrayTimeout") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property UIDicreaseOpacityOnWindowLeave() As Boolean
        Get
            Return CType(Me("UIDicreaseOpacityOnWindowLeave"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UIDicreaseOpacityOnWindowLeave") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2")> _
    Public Property ViewsGraphLineThickness() As Integer
        Get
            Return CType(Me("ViewsGraphLineThickness"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ViewsGraphLineThickness") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ViewsChartSeriesSpace() As Boolean
        Get
            Return CType(Me("ViewsChartSeriesSpace"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ViewsChartSeriesSpace") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("00:00:01")> _
    Public Property NavigationAutoNavTick() As Global.System.TimeSpan
        Get
            Return CType(Me("NavigationAutoNavTick"), Global.System.TimeSpan)
        End Get
        Set(ByVal value As Global.System.TimeSpan)
            Me("NavigationAutoNavTick") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property TrayStatusNotifications() As Boolean
        Get
            Return CType(Me("TrayStatusNotifications"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("TrayStatusNotifications") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("30")> _
    Public Property TrayStatusNotificationsMins() As Integer
        Get
            Return CType(Me("TrayStatusNotificationsMins"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("TrayStatusNotificationsMins") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
     Global.System.Configuration.DefaultSettingValueAttribute("http://services.example/BugReport.asmx")> _
    Public ReadOnly Property Biorhythms_Plus__ValmelorServices_BugReport() As String
        Get
            Return CType(Me("Biorhythms_Plus__ValmelorServices_BugReport"), String)
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property UIRich() As Boolean
        Get
            Return CType(Me("UIRich"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("UIRich") = value
        End Set
    End Property
End Class
