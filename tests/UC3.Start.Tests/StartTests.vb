Imports System.IO
Imports Universal_Converter_3
Imports Universal_Converter_3.BusinessLevel

''' <summary>
''' The trial rule the start checks before the main screen is built.
''' </summary>
Public Class EvaluationTests

    ''' <summary>
    ''' A store kept in memory, so a test can begin from any recorded evaluation.
    ''' </summary>
    Private NotInheritable Class RecordedEvaluation
        Inherits EvaluationMonitor

        Public Shared Start, Expires As Date
        Public Shared Uses As Integer

        Public Sub New(ByVal checkSystemDate As Boolean)
            MyBase.New("recorded", checkSystemDate, False)
        End Sub

        Protected Overrides Sub ReadData(ByVal file As String, ByRef start As Date, ByRef exp As Date, ByRef life As Integer)
            start = RecordedEvaluation.Start
            exp = RecordedEvaluation.Expires
            life = RecordedEvaluation.Uses
        End Sub

        Protected Overrides Sub WriteData(ByVal file As String, ByVal start As Date, ByVal exp As Date, ByVal life As Integer)
            RecordedEvaluation.Start = start
            RecordedEvaluation.Expires = exp
            RecordedEvaluation.Uses = life
        End Sub

        Protected Overrides Sub DeleteData(ByVal file As String)
        End Sub

        Public Overrides Sub Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub AFreshEvaluationContinuesAndCountsEachStart()
        Dim file As String = "test-" & Guid.NewGuid().ToString("N") & ".dat"
        Using first As New EncryptedEvaluationStore(file, True, False)
            Assert.False(first.IsExpired())
            Assert.Equal(1, first.GetUses())
        End Using
        Using second As New EncryptedEvaluationStore(file, True, False)
            Assert.False(second.IsExpired())
            Assert.Equal(2, second.GetUses())
            ' The store keeps its files in the machine's isolated storage: leave none behind.
            GetType(EncryptedEvaluationStore).GetMethod("DeleteData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(second, New Object() {file})
        End Using
    End Sub

    <Fact>
    Public Sub AnExpiredEvaluationEnds()
        RecordedEvaluation.Start = Date.Now.AddDays(-EvaluationMonitor.EvaluationDays - 1)
        RecordedEvaluation.Expires = Date.Now.AddDays(-1)
        RecordedEvaluation.Uses = 12
        Using trial As New RecordedEvaluation(False)
            Assert.True(trial.IsExpired())
        End Using
    End Sub

    <Fact>
    Public Sub AClockSetBackEndsTheEvaluationWhenChecked()
        RecordedEvaluation.Start = Date.Now.AddDays(2)
        RecordedEvaluation.Expires = RecordedEvaluation.Start.AddDays(EvaluationMonitor.EvaluationDays)
        Using trial As New RecordedEvaluation(True)
            Assert.True(trial.IsExpired())
        End Using
        Using trial As New RecordedEvaluation(False)
            Assert.False(trial.IsExpired())
        End Using
    End Sub

End Class

''' <summary>
''' The user settings as the main screen loads and saves them, in a configuration folder of the
''' test's own.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub TheShippedDefaultsLoad()
        Dim store As New BinaryFileStore(Of UCSettings)
        Dim defaults As UCSettings = store.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DefaultSettings.cfg"), FileAccess.Read)
        Assert.Equal(8, defaults.GetRecentFileCount())
        Assert.Equal(4, defaults.GetDefaultPrecision())
        Assert.Equal(Globals.RoundingType.DecimalPlaces, defaults.GetRoundingType())
    End Sub

    ''' <summary>
    ''' A settings file from elsewhere that holds types the program never stores is refused before
    ''' any of them is built.
    ''' </summary>
    <Fact>
    Public Sub AFileHoldingOtherTypesIsRefused()
        Dim file As String = Path.GetTempFileName()
        Using fs As Stream = IO.File.Create(file)
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bf.Serialize(fs, New SortedSet(Of String) From {"F1"})
        End Using
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() New BinaryFileStore(Of UCSettings)().Load(file, FileAccess.Read))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub SavedSettingsAreLoadedBack()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Path.GetTempPath(), "uc3-start-tests-" & Guid.NewGuid().ToString("N")))
        ' The folder the first start makes when it copies the default settings there.
        Directory.CreateDirectory(Path.Combine(My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData), "Universal Converter 3"))

        Dim saved As New UCSettings
        saved.SetDefaultPrecision(7)
        saved.SetRoundingType(Globals.RoundingType.SignificantFigures)
        saved.SetRecentFileCount(3)
        Assert.True(saved.SaveSettings(Nothing, String.Empty))

        Globals.SetUserSettings(Nothing)
        UCSettings.LoadSettings(Nothing)
        Dim loaded As UCSettings = Globals.GetUserSettings()
        Assert.Equal(7, loaded.GetDefaultPrecision())
        Assert.Equal(Globals.RoundingType.SignificantFigures, loaded.GetRoundingType())
        Assert.Equal(3, loaded.GetRecentFileCount())
    End Sub

End Class
