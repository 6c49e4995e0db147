'------------------------------------------------------------------------------
' My.Settings（ユーザー設定。Settings.settings と対）
'------------------------------------------------------------------------------
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CodeTable_Path() As String
            Get
                Return CType(Me("CodeTable_Path"), String)
            End Get
            Set(ByVal value As String)
                Me("CodeTable_Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property DataDb_Path() As String
            Get
                Return CType(Me("DataDb_Path"), String)
            End Get
            Set(ByVal value As String)
                Me("DataDb_Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FormTime_JVlink() As String
            Get
                Return CType(Me("FormTime_JVlink"), String)
            End Get
            Set(ByVal value As String)
                Me("FormTime_JVlink") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property IPATGO_PATH() As String
            Get
                Return CType(Me("IPATGO_PATH"), String)
            End Get
            Set(ByVal value As String)
                Me("IPATGO_PATH") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property IPAT_INET() As String
            Get
                Return CType(Me("IPAT_INET"), String)
            End Get
            Set(ByVal value As String)
                Me("IPAT_INET") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property IPAT_KBANGO() As String
            Get
                Return CType(Me("IPAT_KBANGO"), String)
            End Get
            Set(ByVal value As String)
                Me("IPAT_KBANGO") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property IPAT_PARS() As String
            Get
                Return CType(Me("IPAT_PARS"), String)
            End Get
            Set(ByVal value As String)
                Me("IPAT_PARS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property IPAT_PassNo() As String
            Get
                Return CType(Me("IPAT_PassNo"), String)
            End Get
            Set(ByVal value As String)
                Me("IPAT_PassNo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property JraBet_Path() As String
            Get
                Return CType(Me("JraBet_Path"), String)
            End Get
            Set(ByVal value As String)
                Me("JraBet_Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property JraGetLog_Path() As String
            Get
                Return CType(Me("JraGetLog_Path"), String)
            End Get
            Set(ByVal value As String)
                Me("JraGetLog_Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property JraGetErrLog_Path() As String
            Get
                Return CType(Me("JraGetErrLog_Path"), String)
            End Get
            Set(ByVal value As String)
                Me("JraGetErrLog_Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property JraGet_activationlock() As Boolean
            Get
                Return CType(Me("JraGet_activationlock"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("JraGet_activationlock") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Now_Date() As String
            Get
                Return CType(Me("Now_Date"), String)
            End Get
            Set(ByVal value As String)
                Me("Now_Date") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.JRAKJGET.My.MySettings
            Get
                Return Global.JRAKJGET.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
