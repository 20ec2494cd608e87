Imports System.IO
Imports Universal_Converter_3
Imports Universal_Converter_3.BusinessLevel

''' <summary>
''' Exporting the settings to a file of the user's choice and importing that file again, as the
''' options screen's export and import buttons do.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub AnExportOverwritesAReadOnlyExportAndImportsBack()
        Dim file As String = Path.Combine(Path.GetTempPath(), "uc3-export-" & Guid.NewGuid().ToString("N") & ".ucs")
        Dim first As New UCSettings
        first.SetDefaultPrecision(2)
        Dim saved As Boolean
        Answering(Sub() saved = first.SaveSettings(Nothing, file))
        Assert.True(saved)
        IO.File.SetAttributes(file, FileAttributes.ReadOnly)

        Dim second As New UCSettings
        second.SetDefaultPrecision(9)
        second.SetRoundingType(Globals.RoundingType.SignificantFigures)
        second.SetThemeFileName("Classic")
        Answering(Sub() saved = second.SaveSettings(Nothing, file))
        Assert.True(saved)
        Assert.Same(second, Globals.GetUserSettings())

        Dim imported As UCSettings = New BinaryFileStore(Of UCSettings)().Load(file, FileAccess.ReadWrite)
        Assert.Equal(9, imported.GetDefaultPrecision())
        Assert.Equal(Globals.RoundingType.SignificantFigures, imported.GetRoundingType())
        Assert.Equal("Classic", imported.GetThemeFileName())
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' With no user settings yet, the start copies the shipped defaults to UserSettings.cfg and
    ''' reads from them the favourites' names (the F1 to F12 labels), the result font and the theme.
    ''' </summary>
    <Fact>
    Public Sub AFirstStartReadsTheShippedDefaults()
        Dim home As String = Path.Combine(Path.GetTempPath(), "uc3-home-" & Guid.NewGuid().ToString("N"))
        Dim old As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home)
        Try
            ' The start copies the file from beside the program; the test host runs from elsewhere.
            Directory.CreateDirectory(Globals.GetAppDataPath())
            IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DefaultSettings.cfg"), Path.Combine(Globals.GetAppDataPath(), "UserSettings.cfg"))
            Assert.StartsWith(home, Globals.GetAppDataPath())
            UCSettings.LoadSettings(Nothing)
            Dim s As UCSettings = Globals.GetUserSettings()
            Dim favourites As Universal_Converter_3.Conversions.IConversion() = {s.GetConversion1(), s.GetConversion2(), s.GetConversion3(), s.GetConversion4(), s.GetConversion5(), s.GetConversion6(), s.GetConversion7(), s.GetConversion8(), s.GetConversion9(), s.GetConversion10(), s.GetConversion11(), s.GetConversion12()}
            Assert.All(favourites, Sub(c) Assert.False(String.IsNullOrEmpty(c.Name)))
            Assert.NotNull(s.GetResultFont())
            Assert.Equal("Classic", s.GetThemeFileName())
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", old)
            If Directory.Exists(home) Then Directory.Delete(home, True)
        End Try
    End Sub

End Class
