Option Strict On
Option Explicit On


Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Valmelor.Settings
            Get
                Return Global.Valmelor.Settings.Default
            End Get
        End Property
    End Module
End Namespace


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")>  _
Friend NotInheritable Class Messages
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As Messages = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Messages), Messages)
    
    Public Shared ReadOnly Property [Default]() As Messages
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeleteProfileShow() As Boolean
        Get
            Return CType(Me("DeleteProfileShow"),Boolean)
        End Get
        Set
            Me("DeleteProfileShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeleteProfileAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeleteProfileAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeleteProfileAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeleteDefaultProfileShow() As Boolean
        Get
            Return CType(Me("DeleteDefaultProfileShow"),Boolean)
        End Get
        Set
            Me("DeleteDefaultProfileShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeleteDefaultProfileAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeleteDefaultProfileAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeleteDefaultProfileAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeleteCycleShow() As Boolean
        Get
            Return CType(Me("DeleteCycleShow"),Boolean)
        End Get
        Set
            Me("DeleteCycleShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeleteCycleAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeleteCycleAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeleteCycleAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeleteActivityShow() As Boolean
        Get
            Return CType(Me("DeleteActivityShow"),Boolean)
        End Get
        Set
            Me("DeleteActivityShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeleteActivityAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeleteActivityAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeleteActivityAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeleteActivityFolderShow() As Boolean
        Get
            Return CType(Me("DeleteActivityFolderShow"),Boolean)
        End Get
        Set
            Me("DeleteActivityFolderShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeleteActivityFolderAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeleteActivityFolderAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeleteActivityFolderAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeletePreinstalledISShow() As Boolean
        Get
            Return CType(Me("DeletePreinstalledISShow"),Boolean)
        End Get
        Set
            Me("DeletePreinstalledISShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeletePreinstalledISAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeletePreinstalledISAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeletePreinstalledISAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property ExitNewProfileWizardShow() As Boolean
        Get
            Return CType(Me("ExitNewProfileWizardShow"),Boolean)
        End Get
        Set
            Me("ExitNewProfileWizardShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property ExitNewProfileWizardAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("ExitNewProfileWizardAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("ExitNewProfileWizardAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeleteISGroupShow() As Boolean
        Get
            Return CType(Me("DeleteISGroupShow"),Boolean)
        End Get
        Set
            Me("DeleteISGroupShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeleteISGroupAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeleteISGroupAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeleteISGroupAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property DeleteISShow() As Boolean
        Get
            Return CType(Me("DeleteISShow"),Boolean)
        End Get
        Set
            Me("DeleteISShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
    Public Property DeleteISAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("DeleteISAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("DeleteISAnswer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property UpdatesShow() As Boolean
        Get
            Return CType(Me("UpdatesShow"),Boolean)
        End Get
        Set
            Me("UpdatesShow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Yes")>  _
    Public Property UpdatesShowAnswer() As Global.System.Windows.Forms.DialogResult
        Get
            Return CType(Me("UpdatesShowAnswer"),Global.System.Windows.Forms.DialogResult)
        End Get
        Set
            Me("UpdatesShowAnswer") = value
        End Set
    End Property
End Class
