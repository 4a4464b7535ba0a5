Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("900")> _
        Public Property FormHight() As Integer
            Get
                Return CType(Me("FormHight"), Integer)
            End Get
            Set(value As Integer)
                Me("FormHight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1200")> _
        Public Property FormWidth() As Integer
            Get
                Return CType(Me("FormWidth"), Integer)
            End Get
            Set(value As Integer)
                Me("FormWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormPosX() As Integer
            Get
                Return CType(Me("FormPosX"), Integer)
            End Get
            Set(value As Integer)
                Me("FormPosX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormPosY() As Integer
            Get
                Return CType(Me("FormPosY"), Integer)
            End Get
            Set(value As Integer)
                Me("FormPosY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property MaxScreen() As Boolean
            Get
                Return CType(Me("MaxScreen"), Boolean)
            End Get
            Set(value As Boolean)
                Me("MaxScreen") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ResultBoard.My.MySettings
            Get
                Return Global.ResultBoard.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
