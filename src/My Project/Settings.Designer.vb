'------------------------------------------------------------------------------
' Strongly typed access to My Project\Settings.settings (My.Settings).
'------------------------------------------------------------------------------

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' The program's own settings in one string (PPPSettings.LoadSettings / SaveSettings).
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PPPMainSettings() As String
            Get
                Return CType(Me("PPPMainSettings"), String)
            End Get
            Set(ByVal value As String)
                Me("PPPMainSettings") = value
            End Set
        End Property

        ''' <summary>
        ''' Root address of the program's web server (MdlMain.WatchDogInitPPPRootURL); by default
        ''' this machine.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/")>
        Public Property PPPServerRootURL() As String
            Get
                Return CType(Me("PPPServerRootURL"), String)
            End Get
            Set(ByVal value As String)
                Me("PPPServerRootURL") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.Photo_Pos_Pro_3.My.MySettings
            Get
                Return Global.Photo_Pos_Pro_3.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
