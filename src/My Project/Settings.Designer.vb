Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property url() As String
            Get
                Return CType(Me("url"), String)
            End Get
            Set
                Me("url") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property download() As Boolean
            Get
                Return CType(Me("download"), Boolean)
            End Get
            Set
                Me("download") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property downlaodsize() As Integer
            Get
                Return CType(Me("downlaodsize"), Integer)
            End Get
            Set
                Me("downlaodsize") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property convertsize() As Integer
            Get
                Return CType(Me("convertsize"), Integer)
            End Get
            Set
                Me("convertsize") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property finsize() As Integer
            Get
                Return CType(Me("finsize"), Integer)
            End Get
            Set
                Me("finsize") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.ProLoad.My.MySettings
            Get
                Return Global.ProLoad.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
