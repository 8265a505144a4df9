Namespace My

    'The user-scoped settings of the program, stored in the user's local settings folder.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AnotherPath() As Boolean
            Get
                Return CType(Me("AnotherPath"), Boolean)
            End Get
            Set
                Me("AnotherPath") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property AnotherPathText() As String
            Get
                Return CType(Me("AnotherPathText"), String)
            End Get
            Set
                Me("AnotherPathText") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AnotherWhitelist() As Boolean
            Get
                Return CType(Me("AnotherWhitelist"), Boolean)
            End Get
            Set
                Me("AnotherWhitelist") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property AnotherWhitelistText() As String
            Get
                Return CType(Me("AnotherWhitelistText"), String)
            End Get
            Set
                Me("AnotherWhitelistText") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property HideListHeader() As Boolean
            Get
                Return CType(Me("HideListHeader"), Boolean)
            End Get
            Set
                Me("HideListHeader") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property FirstStart() As Boolean
            Get
                Return CType(Me("FirstStart"), Boolean)
            End Get
            Set
                Me("FirstStart") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.GTA_V_Mod_Remove_Tool.My.MySettings
            Get
                Return Global.GTA_V_Mod_Remove_Tool.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
