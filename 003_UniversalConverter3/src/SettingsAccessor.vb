''' <summary>
''' Gives access to the user settings kept in Globals.
''' </summary>
<DebuggerNonUserCode()>
<HideModuleName()>
Module SettingsAccessor


    Friend Function GetSettings() As BusinessLevel.UCSettings
        Return Globals.GetUserSettings()
    End Function


End Module
