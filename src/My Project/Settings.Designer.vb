Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The user's program options from Settings.settings, kept between runs.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ForceUS() As Boolean
            Get
                Return CType(Me("ForceUS"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ForceUS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CourtesyDelay() As Boolean
            Get
                Return CType(Me("CourtesyDelay"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CourtesyDelay") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.BacklinksWarrior.My.MySettings
            Get
                Return Global.BacklinksWarrior.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
