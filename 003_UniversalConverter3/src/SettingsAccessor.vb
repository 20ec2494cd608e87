<DebuggerNonUserCode()>
<HideModuleName()>
Module SettingsAccessor


    ''' <summary>
    ''' Returns the shared default settings instance, so every caller sees the same values.
    ''' </summary>
    Friend Function GetSettings() As My.MySettings
        Return My.MySettings.Default
    End Function


End Module
