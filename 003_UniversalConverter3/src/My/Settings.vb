Namespace My

    ''' <summary>
    ''' The program's settings (My.Settings). DefaultSkinName is the skin the default theme is based on.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Synchronized wraps the one MySettings so reads and writes through it are locked against
        ''' each other across threads; Default and My.Settings both hand out this same object.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Application-scoped, so this property is read-only at run time; when the configuration
        ''' holds no value for it, the indexer returns the text given in DefaultSettingValue.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("DevExpress Style")>
        Public ReadOnly Property DefaultSkinName() As String
            Get
                Return CType(Me("DefaultSkinName"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        ''' <summary>
        ''' HideModuleName lets code write My.Settings for this, which returns the shared Default
        ''' instance.
        ''' </summary>
        Friend ReadOnly Property Settings() As Global.Universal_Converter_3.My.MySettings
            Get
                Return Global.Universal_Converter_3.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
