Option Strict On
Option Explicit On

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property StoreToDoItems() As Boolean
        Get
            Return CType(Me("StoreToDoItems"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("StoreToDoItems") = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property SyncFreqMins() As Integer
        Get
            Return CType(Me("SyncFreqMins"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("SyncFreqMins") = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TW1() As String
        Get
            Return CType(Me("TW1"), String)
        End Get
        Set(ByVal value As String)
            Me("TW1") = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TW2() As String
        Get
            Return CType(Me("TW2"), String)
        End Get
        Set(ByVal value As String)
            Me("TW2") = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TW3() As String
        Get
            Return CType(Me("TW3"), String)
        End Get
        Set(ByVal value As String)
            Me("TW3") = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
     Global.System.Configuration.DefaultSettingValueAttribute("https://service.example/taskworks/twoutlook.asmx")> _
    Public ReadOnly Property TaskOL2007_TWIntegration_TWOutlook() As String
        Get
            Return CType(Me("TaskOL2007_TWIntegration_TWOutlook"), String)
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property Alerts() As Boolean
        Get
            Return CType(Me("Alerts"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("Alerts") = value
        End Set
    End Property
End Class

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.TaskOL2007.MySettings
            Get
                Return Global.TaskOL2007.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
