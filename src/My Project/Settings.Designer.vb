Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' The language of the program's texts.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("EN")> _
        Public Property SLang() As Global.Teldalor.emSLang
            Get
                Return CType(Me("SLang"), Global.Teldalor.emSLang)
            End Get
            Set(ByVal value As Global.Teldalor.emSLang)
                Me("SLang") = value
            End Set
        End Property

        ''' <summary>
        ''' The unit that blood pressure is charted in.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("mmHg")> _
        Public Property SBPUnit() As Global.Teldalor.emBPUnit
            Get
                Return CType(Me("SBPUnit"), Global.Teldalor.emBPUnit)
            End Get
            Set(ByVal value As Global.Teldalor.emBPUnit)
                Me("SBPUnit") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Teldalor.My.MySettings
            Get
                Return Global.Teldalor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
