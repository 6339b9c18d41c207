Namespace My

    'The program's settings: the user's language and theme, kept by Save, and the read-only
    'addresses of its pages, which point at a local web server on this machine.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        'Mono's settings provider saves a user setting that still holds its default as an empty
        'value, so each is set to itself first.
        Public Overrides Sub Save()
            lang = lang
            theme = theme
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("en")>
        Public Property lang() As String
            Get
                Return CType(Me("lang"), String)
            End Get
            Set
                Me("lang") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Blue")>
        Public Property theme() As String
            Get
                Return CType(Me("theme"), String)
            End Get
            Set
                Me("theme") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_ver")>
        Public ReadOnly Property u_ver() As String
            Get
                Return CType(Me("u_ver"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_installer")>
        Public ReadOnly Property u_installer() As String
            Get
                Return CType(Me("u_installer"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_translate")>
        Public ReadOnly Property u_translate() As String
            Get
                Return CType(Me("u_translate"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_facebook")>
        Public ReadOnly Property u_facebook() As String
            Get
                Return CType(Me("u_facebook"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_twitter")>
        Public ReadOnly Property u_twitter() As String
            Get
                Return CType(Me("u_twitter"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_home")>
        Public ReadOnly Property u_home() As String
            Get
                Return CType(Me("u_home"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_home_sc")>
        Public ReadOnly Property u_home_sc() As String
            Get
                Return CType(Me("u_home_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_home_tc")>
        Public ReadOnly Property u_home_tc() As String
            Get
                Return CType(Me("u_home_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_updates")>
        Public ReadOnly Property u_updates() As String
            Get
                Return CType(Me("u_updates"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_updates_sc")>
        Public ReadOnly Property u_updates_sc() As String
            Get
                Return CType(Me("u_updates_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_updates_tc")>
        Public ReadOnly Property u_updates_tc() As String
            Get
                Return CType(Me("u_updates_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_usage")>
        Public ReadOnly Property u_usage() As String
            Get
                Return CType(Me("u_usage"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_usage_sc")>
        Public ReadOnly Property u_usage_sc() As String
            Get
                Return CType(Me("u_usage_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_usage_tc")>
        Public ReadOnly Property u_usage_tc() As String
            Get
                Return CType(Me("u_usage_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_recommend")>
        Public ReadOnly Property u_recommend() As String
            Get
                Return CType(Me("u_recommend"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_recommend_sc")>
        Public ReadOnly Property u_recommend_sc() As String
            Get
                Return CType(Me("u_recommend_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_recommend_tc")>
        Public ReadOnly Property u_recommend_tc() As String
            Get
                Return CType(Me("u_recommend_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_pp")>
        Public ReadOnly Property u_pp() As String
            Get
                Return CType(Me("u_pp"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_pp_sc")>
        Public ReadOnly Property u_pp_sc() As String
            Get
                Return CType(Me("u_pp_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_we")>
        Public ReadOnly Property u_we() As String
            Get
                Return CType(Me("u_we"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_we_de")>
        Public ReadOnly Property u_we_de() As String
            Get
                Return CType(Me("u_we_de"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_we_fr")>
        Public ReadOnly Property u_we_fr() As String
            Get
                Return CType(Me("u_we_fr"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_we_sc")>
        Public ReadOnly Property u_we_sc() As String
            Get
                Return CType(Me("u_we_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_we_tc")>
        Public ReadOnly Property u_we_tc() As String
            Get
                Return CType(Me("u_we_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_company")>
        Public ReadOnly Property u_company() As String
            Get
                Return CType(Me("u_company"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_company_de")>
        Public ReadOnly Property u_company_de() As String
            Get
                Return CType(Me("u_company_de"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_company_fr")>
        Public ReadOnly Property u_company_fr() As String
            Get
                Return CType(Me("u_company_fr"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_company_sc")>
        Public ReadOnly Property u_company_sc() As String
            Get
                Return CType(Me("u_company_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_company_tc")>
        Public ReadOnly Property u_company_tc() As String
            Get
                Return CType(Me("u_company_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_support")>
        Public ReadOnly Property u_support() As String
            Get
                Return CType(Me("u_support"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_support_de")>
        Public ReadOnly Property u_support_de() As String
            Get
                Return CType(Me("u_support_de"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_support_fr")>
        Public ReadOnly Property u_support_fr() As String
            Get
                Return CType(Me("u_support_fr"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_support_sc")>
        Public ReadOnly Property u_support_sc() As String
            Get
                Return CType(Me("u_support_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_support_tc")>
        Public ReadOnly Property u_support_tc() As String
            Get
                Return CType(Me("u_support_tc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_free")>
        Public ReadOnly Property u_free() As String
            Get
                Return CType(Me("u_free"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_free_de")>
        Public ReadOnly Property u_free_de() As String
            Get
                Return CType(Me("u_free_de"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_free_fr")>
        Public ReadOnly Property u_free_fr() As String
            Get
                Return CType(Me("u_free_fr"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_free_sc")>
        Public ReadOnly Property u_free_sc() As String
            Get
                Return CType(Me("u_free_sc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/u_free_tc")>
        Public ReadOnly Property u_free_tc() As String
            Get
                Return CType(Me("u_free_tc"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
