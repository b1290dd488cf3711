Option Strict On
Option Explicit On

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module Resources2

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '<summary>
    '  Returns the cached ResourceManager instance used by this class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TaskOL2007.Resources2", GetType(Resources2).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '<summary>
    '  Overrides the current thread's CurrentUICulture property for all
    '  resource lookups using this strongly typed resource class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    Friend ReadOnly Property ag() As String
        Get
            Return ResourceManager.GetString("ag", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property គ() As String
        Get
            Return ResourceManager.GetString("គ", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ង() As String
        Get
            Return ResourceManager.GetString("ង", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ឆ() As String
        Get
            Return ResourceManager.GetString("ឆ", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ឈ() As String
        Get
            Return ResourceManager.GetString("ឈ", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ដ() As String
        Get
            Return ResourceManager.GetString("ដ", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ម() As String
        Get
            Return ResourceManager.GetString("ម", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ណ() As String
        Get
            Return ResourceManager.GetString("ណ", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ah() As String
        Get
            Return ResourceManager.GetString("ah", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ធ() As String
        Get
            Return ResourceManager.GetString("ធ", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property ប() As String
        Get
            Return ResourceManager.GetString("ប", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property OptionsMenuText() As String
        Get
            Return ResourceManager.GetString("OptionsMenuText", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property NoCredentialsMessage() As String
        Get
            Return ResourceManager.GetString("NoCredentialsMessage", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property SyncDoneMessage() As String
        Get
            Return ResourceManager.GetString("SyncDoneMessage", resourceCulture)
        End Get
    End Property

    Friend ReadOnly Property SyncFailedMessage() As String
        Get
            Return ResourceManager.GetString("SyncFailedMessage", resourceCulture)
        End Get
    End Property
End Module
