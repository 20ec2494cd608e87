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

End Class
