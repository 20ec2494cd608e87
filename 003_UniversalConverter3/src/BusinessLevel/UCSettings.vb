Imports System.IO
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports System.Runtime.Serialization
Imports DevExpress.XtraEditors

Namespace BusinessLevel
    ''' <summary>
    ''' Defines all user preference settings for Universal Converter 3.0.
    ''' </summary>
    <Serializable()> _
    Public NotInheritable Class UCSettings

#Region "Construction"
        ''' <summary>
        ''' New instances get a recent-file count of 8. Every other field keeps its type default: 0
        ''' precision, the zero value of each enum, False for update checks, and Nothing for the
        ''' font, version, theme name and all twelve favorite slots until something sets them.
        ''' </summary>
        Public Sub New()
            'Default settings
            Me.SetRecentFileCount(8)
        End Sub
#End Region

#Region "Fields"
        ''' <summary>
        ''' Copied into Globals and into the precision spin edit by ApplyToForm, so a loaded value
        ''' reaches both the global state and the UI.
        ''' </summary>
        Private _DefaultPrecision As Integer
        ''' <summary>
        ''' ApplyToForm reads this to choose the option label text; only DecimalPlaces and
        ''' SignificantFigures change that label.
        ''' </summary>
        Private _RoundingType As Globals.RoundingType
        Private _UnitDisplayStyle As Globals.UnitDisplayStyle
        ''' <summary>
        ''' _F1 to _F12 are twelve favorite slots. ApplyToForm gathers them in order into
        ''' Globals.Favorites, so _F1 is index 0 and _F12 is index 11, and InitializeConversions
        ''' writes that array back into them.
        ''' </summary>
        Private _F1 As IConversion
        Private _F2 As IConversion
        Private _F3 As IConversion
        Private _F4 As IConversion
        Private _F5 As IConversion
        Private _F6 As IConversion
        Private _F7 As IConversion
        Private _F8 As IConversion
        Private _F9 As IConversion
        Private _F10 As IConversion
        Private _F11 As IConversion
        Private _F12 As IConversion
        ''' <summary>
        ''' Saved and restored with the rest of the object by the binary store, and assigned to the
        ''' notes memo in ApplyToForm.
        ''' </summary>
        Private _ResultFont As Font
        Private _CheckForUpdatesOnStart As Boolean
        ''' <summary>
        ''' Set to 8 by the constructor; settings deserialized from a file carry whatever count was
        ''' saved in that file.
        ''' </summary>
        Private _NumOfRecentFiles As Integer
        ''' <summary>
        ''' Overwritten by SaveSettings before every write, so a saved file records the version that
        ''' wrote it.
        ''' </summary>
        Private _ProgramVersion As Version
        ''' <summary>
        ''' LoadSettings passes this name to UCTheme.LoadTheme after deserializing the user file.
        ''' </summary>
        Private _ThemeFileName As String
#End Region

#Region "Properties"
#Region "Formatting and Display"
        ''' <summary>
        ''' Decimal precision number (e.g. 200 is high precision, 1 is low precision).
        ''' </summary>
        Public Function GetDefaultPrecision() As Integer
            Return _DefaultPrecision
        End Function

        ''' <summary>
        ''' No range check is made; the value goes unchanged to Globals and to the precision spin
        ''' edit when ApplyToForm runs.
        ''' </summary>
        Public Sub SetDefaultPrecision(ByVal value As Integer)
            _DefaultPrecision = value
        End Sub

        ''' <summary>
        ''' Deftermines the type of rounding that is used for the default precision.
        ''' </summary>
        Public Function GetRoundingType() As Globals.RoundingType
            Return _RoundingType
        End Function

        ''' <summary>
        ''' Any enum value is stored. Values other than the two handled in ApplyToForm leave the
        ''' option label as it was.
        ''' </summary>
        Public Sub SetRoundingType(ByVal value As Globals.RoundingType)
            _RoundingType = value
        End Sub

        ''' <summary>
        ''' Determines the various types of unit display formats (Singular/Plural, abbreviated vs. full name, etc.).
        ''' </summary>
        Public Function GetUnitDisplayStyle() As Globals.UnitDisplayStyle
            Return _UnitDisplayStyle
        End Function

        Public Sub SetUnitDisplayStyle(ByVal value As Globals.UnitDisplayStyle)
            _UnitDisplayStyle = value
        End Sub
#End Region

#Region "Favorites"
        ''' <summary>
        ''' Slot 1 maps to Globals.Favorites(0) in both ApplyToForm and InitializeConversions.
        ''' </summary>
        Public Function GetConversion1() As IConversion
            Return _F1
        End Function

        ''' <summary>
        ''' Nothing is accepted. InitializeConversions later replaces an empty slot with a random
        ''' conversion once the slots have been copied into Globals.Favorites.
        ''' </summary>
        Public Sub SetConversion1(ByVal value As IConversion)
            _F1 = value
        End Sub

        Public Function GetConversion2() As IConversion
            Return _F2
        End Function

        Public Sub SetConversion2(ByVal value As IConversion)
            _F2 = value
        End Sub

        Public Function GetConversion3() As IConversion
            Return _F3
        End Function

        Public Sub SetConversion3(ByVal value As IConversion)
            _F3 = value
        End Sub

        Public Function GetConversion4() As IConversion
            Return _F4
        End Function

        Public Sub SetConversion4(ByVal value As IConversion)
            _F4 = value
        End Sub

        Public Function GetConversion5() As IConversion
            Return _F5
        End Function

        Public Sub SetConversion5(ByVal value As IConversion)
            _F5 = value
        End Sub

        Public Function GetConversion6() As IConversion
            Return _F6
        End Function

        Public Sub SetConversion6(ByVal value As IConversion)
            _F6 = value
        End Sub

        Public Function GetConversion7() As IConversion
            Return _F7
        End Function

        Public Sub SetConversion7(ByVal value As IConversion)
            _F7 = value
        End Sub

        Public Function GetConversion8() As IConversion
            Return _F8
        End Function

        Public Sub SetConversion8(ByVal value As IConversion)
            _F8 = value
        End Sub

        Public Function GetConversion9() As IConversion
            Return _F9
        End Function

        Public Sub SetConversion9(ByVal value As IConversion)
            _F9 = value
        End Sub

        Public Function GetConversion10() As IConversion
            Return _F10
        End Function

        Public Sub SetConversion10(ByVal value As IConversion)
            _F10 = value
        End Sub

        Public Function GetConversion11() As IConversion
            Return _F11
        End Function

        Public Sub SetConversion11(ByVal value As IConversion)
            _F11 = value
        End Sub

        Public Function GetConversion12() As IConversion
            Return _F12
        End Function

        ''' <summary>
        ''' Slot 12 maps to Globals.Favorites(11), the last index InitializeConversions writes back.
        ''' </summary>
        Public Sub SetConversion12(ByVal value As IConversion)
            _F12 = value
        End Sub
#End Region

#Region "Advanced"
#Region "Appearance"
        ''' <summary>
        ''' Stores the result font in its serialized state.
        ''' </summary>
        Public Function GetResultFont() As Font
            Return _ResultFont
        End Function

        ''' <summary>
        ''' A Nothing font is stored as is and is handed on to the notes memo by ApplyToForm.
        ''' </summary>
        Public Sub SetResultFont(ByVal value As Font)
            _ResultFont = value
        End Sub
#End Region

        ''' <summary>
        ''' Whether or not to autmatically check for updates on startup.
        ''' </summary>
        Public Function GetCheckForUpdatesOnStart() As Boolean
            Return _CheckForUpdatesOnStart
        End Function

        Public Sub SetCheckForUpdatesOnStart(ByVal value As Boolean)
            _CheckForUpdatesOnStart = value
        End Sub

        ''' <summary>
        ''' The number of most recently used files to save.
        ''' </summary>
        Public Function GetRecentFileCount() As Integer
            Return _NumOfRecentFiles
        End Function

        ''' <summary>
        ''' No validation is done; the constructor uses this setter to give new instances a count of
        ''' 8.
        ''' </summary>
        Public Sub SetRecentFileCount(ByVal value As Integer)
            _NumOfRecentFiles = value
        End Sub

        ''' <summary>
        ''' The program version when the user settings were saved.
        ''' </summary>
        Public Function GetProgramVersion() As Version
            Return _ProgramVersion
        End Function

        ''' <summary>
        ''' SaveSettings calls this with AppUtilities.GetAppVersion() right before serializing.
        ''' </summary>
        Public Sub SetProgramVersion(ByVal value As Version)
            _ProgramVersion = value
        End Sub

        Public Function GetThemeFileName() As String
            Return _ThemeFileName
        End Function

        Public Sub SetThemeFileName(ByVal value As String)
            ' The name is only used when LoadSettings reads the default user file; importing
            ' through other paths leaves theme loading to that later call.
            _ThemeFileName = value
        End Sub
#End Region
#End Region

#Region "Methods"

#Region "Instance methods - file, XML, serialization/deserialization related"
        ''' <summary>
        ''' Saves settings to disk
        ''' </summary>
        ''' <param name="form"></param>
        ''' <param name="filePath"></param>
        ''' <returns>True if settings were saved successfully, else False.</returns>
        ''' <remarks></remarks>
        Public Function SaveSettings(ByVal form As frmMainScreen, ByVal filePath As String) As Boolean
            ' The version is stamped before the Try, so it changes on this object even when the
            ' write that follows fails.
            Me.SetProgramVersion(AppUtilities.GetAppVersion())

            Try
                ' An empty path selects the per-user default file. In VB a Nothing string also
                ' compares equal to String.Empty here, so Nothing takes this branch too.
                ' ExportSettings passes a chosen path; LoadSettingsFile and ImportSettings pass
                ' String.Empty.
                If filePath = String.Empty Then
                    ' The parent of the per-user application data folder is used. LoadSettings and
                    ' every recovery branch build this same path, so all of these copies must stay
                    ' identical.
                    filePath = My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\Universal Converter 3\UserSettings.cfg"
                End If
                'If the file already exists, make it writable so the serializer can overwrite it
                If New System.IO.FileInfo(filePath).Exists Then
                    ' Clearing the attribute first keeps a read-only file from making the
                    ' overwrite fail. LoadSettings does the same before reading.
                    AppUtilities.ClearReadOnlyAttribute(filePath)
                End If

                ' The whole object, favorites and font included, is written in binary form to
                ' filePath.
                Dim us As New BinaryFileStore(Of UCSettings)
                us.Save(filePath, Me)

                ' Globals is updated only after a successful write. When saving fails, the
                ' previous global settings stay active.
                Globals.SetUserSettings(Me)       'Make current settings global
            Catch ioEx As IOException
                DevExpress.XtraEditors.XtraMessageBox.Show("Could not save settings because of an I/O error.", "I/O error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Catch serEx As SerializationException
                DevExpress.XtraEditors.XtraMessageBox.Show("Could not save settings because of a serialization error.", "I/O error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("Could not save settings.", "I/O error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try

            ' Reached only when both the write and the Globals update completed.
            Return True
        End Function

        ''' <summary>
        ''' Reads the user settings file and applies those settings to the application. <seealso cref="ApplyToForm"/>
        ''' </summary>
        ''' <remarks>If the file that stores the user settings does not exist, then the default file is used.</remarks>
        Public Shared Sub LoadSettings(ByVal form As frmMainScreen)
            ' This is the same fixed path as SaveSettings' default, so a file saved with an empty
            ' path is the one read here.
            Dim file As New FileInfo(My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\Universal Converter 3\UserSettings.cfg")

            Dim us As UCSettings = Nothing
            Try
                ' When the file exists it is deserialized straight into Globals, and the theme
                ' named inside it is loaded. When it does not exist, DefaultSettings.cfg is copied
                ' from the startup folder over the user path and the method calls itself with the
                ' same form. On that path ApplyToForm runs once inside the nested call and once
                ' more at the end of this call.
                If file.Exists Then
                    'Deserialize the file
                    AppUtilities.ClearReadOnlyAttribute(file.FullName)
                    Dim saver As New BinaryFileStore(Of UCSettings)
                    ' FileAccess.ReadWrite is requested, which is why the read-only attribute is
                    ' cleared just before.
                    Globals.SetUserSettings(saver.Load(file.FullName, FileAccess.ReadWrite))
                    'Apply the settings to the application
                    Globals.SetUTheme(UCTheme.LoadTheme(Globals.GetUserSettings().GetThemeFileName()))
                Else
                    'File does not exists, so take the default and rename it to UserSettings.cfg
                    My.Computer.FileSystem.CopyFile(Application.StartupPath & "\DefaultSettings.cfg", My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\Universal Converter 3\UserSettings.cfg", True)
                    'Then deserialize it
                    LoadSettings(form)
                End If
            Catch ioEx As IOException
                ' Every failure branch first resets the look and feel to the default theme, so the
                ' UI stays usable while the dialog is shown. Yes restores the default file and
                ' reloads; No ends the process at once through End.
                WriteDefaultThemeFile()
                If DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load user settings because I/O operation failed.", "I/O error", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    My.Computer.FileSystem.CopyFile(Application.StartupPath & "\DefaultSettings.cfg", My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\Universal Converter 3\UserSettings.cfg", True)
                    ' Nothing is passed so the nested call skips ApplyToForm. This call then
                    ' reaches its own form check and applies the recovered settings once.
                    LoadSettings(Nothing)
                Else
                    End
                End If
            Catch serEx As SerializationException
                WriteDefaultThemeFile()
                ' A message that begins with "Member " gets an OK/Cancel dialog; any other
                ' serialization failure gets Yes/No. Both dialogs restore the same default file
                ' and reload when accepted.
                If serEx.Message.StartsWith("Member ") Then
                    'Deserialization failure for just one property
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load user settings because of a serialization error. " & vbNewLine & vbNewLine & "It is possible the file on disk has been corrupted. Would you like to restore the default settings?", "I/O error", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                        My.Computer.FileSystem.CopyFile(Application.StartupPath & "\DefaultSettings.cfg", My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\Universal Converter 3\UserSettings.cfg", True)
                        ' If the restored default file also fails, the nested call shows its own
                        ' dialog again, and this repeats until a load succeeds or the user
                        ' declines.
                        LoadSettings(Nothing)
                    Else
                        End
                    End If
                Else
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load user settings because of a serialization error. " & vbNewLine & vbNewLine & "It is possible the file on disk has been corrupted. Would you like to restore the default settings?", "I/O error", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                        My.Computer.FileSystem.CopyFile(Application.StartupPath & "\DefaultSettings.cfg", My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\Universal Converter 3\UserSettings.cfg", True)
                        LoadSettings(Nothing)
                    Else
                        End
                    End If
                End If
            Catch ex As Exception
                ' This catches anything not caught above, such as a failure inside
                ' UCTheme.LoadTheme, and uses the same restore-or-exit choice.
                WriteDefaultThemeFile()
                If DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load user settings.  It is possible the settings file on disk is corrupted." & vbNewLine & vbNewLine & "Would you like to restore the default settings from disk?", "I/O error", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    My.Computer.FileSystem.CopyFile(Application.StartupPath & "\DefaultSettings.cfg", My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) & "\Universal Converter 3\UserSettings.cfg", True)
                    LoadSettings(Nothing)
                Else
                    End
                End If
            End Try

            ' Recursive recovery calls pass Nothing, so only the outermost call, holding the real
            ' form, applies the final Globals settings.
            If form IsNot Nothing Then
                ApplyToForm(form, Globals.GetUserSettings()) 'Apply prefereces
            End If
        End Sub

        ''' <summary>
        ''' Publishes the given settings to Globals first and then pushes them into the form. It
        ''' therefore also serves, after an import or file load, as the step that makes an in-memory
        ''' object the active settings.
        ''' </summary>
        Public Shared Sub ApplyToForm(ByVal form As frmMainScreen, ByVal settings As UCSettings)
            'Make currently active settings global
            Globals.SetUserSettings(settings)

            'Rounding and precision
            Globals.SetDefaultPrecision(settings.GetDefaultPrecision())
            ' The integer precision is assigned straight to the spin edit's Value, with no
            ' clamping here.
            form.GetPrecisionSpinEdit().Value = settings.GetDefaultPrecision()
            ' There is no Case Else, so any other rounding type leaves the label text unchanged.
            Select Case settings.GetRoundingType()
                Case Globals.RoundingType.DecimalPlaces : form.GetOptionLabel().Text = "Decimal places"
                Case Globals.RoundingType.SignificantFigures : form.GetOptionLabel().Text = "Significant figures"
            End Select

            form.GetNotesMemo().Font = settings.GetResultFont()

            'Favorites
            Dim fv As IConversion() = {settings.GetConversion1(), settings.GetConversion2(), settings.GetConversion3(), settings.GetConversion4(), settings.GetConversion5(), settings.GetConversion6(), settings.GetConversion7(), settings.GetConversion8(), settings.GetConversion9(), settings.GetConversion10(), settings.GetConversion11(), settings.GetConversion12()}
            ' A new 12-element array is built on every call, in slot order, so Globals.Favorites
            ' always has indices 0 to 11 after this line. InitializeConversions depends on that
            ' length.
            Globals.Favorites = fv

            ' Runs last, after precision, rounding, font and favorites are already in Globals and
            ' on the form.
            AppUtilities.ApplyUnitLabels(form)
        End Sub
        ''' <summary>
        ''' Fills empty favorites with random conversions and copies the array back into the
        ''' settings slots. Globals.Favorites must already hold 12 entries, as ApplyToForm sets up,
        ''' because the write-backs below read indices 0 to 11.
        ''' </summary>
        Public Shared Sub InitializeConversions(ByVal form As frmMainScreen, ByVal settings As UCSettings)
            Dim randInt As Integer
            ' A new time-seeded Random is created on each call. Because picks are independent, two
            ' slots can receive the same conversion.
            Dim rand As New Random()
            For i As Integer = 0 To Globals.Favorites.Length - 1
                If Globals.Favorites(i) Is Nothing Then
                    ' Next(0, Count) returns 0 to Count-1; for example, 40 conversions give an
                    ' index from 0 to 39. The index comes from one LoadConversions(True) call and
                    ' is used on the list from a second call, so both calls must return the same
                    ' size and order.
                    randInt = rand.Next(0, ConversionHelper.LoadConversions(True).Count)
                    Globals.Favorites(i) = ConversionHelper.LoadConversions(True).Item(randInt)
                End If
            Next
            ' Writing the filled array back keeps the settings object in step with Globals, so the
            ' next SaveSettings persists the chosen favorites.
            settings.SetConversion1(Globals.Favorites(0))
            settings.SetConversion2(Globals.Favorites(1))
            settings.SetConversion3(Globals.Favorites(2))
            settings.SetConversion4(Globals.Favorites(3))
            settings.SetConversion5(Globals.Favorites(4))
            settings.SetConversion6(Globals.Favorites(5))
            settings.SetConversion7(Globals.Favorites(6))
            settings.SetConversion8(Globals.Favorites(7))
            settings.SetConversion9(Globals.Favorites(8))
            settings.SetConversion10(Globals.Favorites(9))
            settings.SetConversion11(Globals.Favorites(10))
            settings.SetConversion12(Globals.Favorites(11))
        End Sub

        ''' <summary>
        ''' Loads the specified file.
        ''' </summary>
        ''' <param name="filePath"></param>
        Public Shared Sub LoadSettingsFile(ByVal filePath As String)
            ' Stays Nothing unless the load succeeds. Every failure exits before the object is
            ' used.
            Dim settings As UCSettings = Nothing
            Try
                Dim us As New BinaryFileStore(Of UCSettings)
                ' The result is held locally and reaches Globals only through the save and apply
                ' steps below.
                settings = us.Load(filePath, FileAccess.ReadWrite)
            Catch ioEx As IOException
                ' Each handler shows a message and leaves with nothing saved or applied, so the
                ' active settings are untouched.
                DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load global settings because I/O operation failed.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Catch serEx As SerializationException
                DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load global settings because of a serialization error. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load user settings.  It is possible the settings file is corrupted.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try

            ' The success message appears before the save, so a failing save can show its error
            ' after this one. frmMainScreen here is the form's default instance.
            DevExpress.XtraEditors.XtraMessageBox.Show("Global settings were successfully loaded from file.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Apply the settings and save them immediately as user settings (this leaves the original file unaltered unless they manually save)
            settings.SaveSettings(frmMainScreen, String.Empty)
            ' SaveSettings has already set Globals to this object; ApplyToForm sets it again and
            ' updates the form.
            ApplyToForm(frmMainScreen, settings)
        End Sub
        ''' <summary>
        ''' Lets the user pick a settings file and loads it.
        ''' </summary>
        ''' <returns>True if the file was successfully loaded; False otherwise</returns>
        ''' <remarks></remarks>
        Public Shared Function ImportSettings() As Boolean
            ' The filter list holds only the global-settings kind, which is why FilterIndex 1 is
            ' used below.
            Dim filter As New FileAssociationList
            filter.AddItem(FileAssociationList.ItemKind.GlobalSettings)

            ' The Using block disposes the dialog on every exit, including the Return statements
            ' inside it.
            Using fileDialog As New OpenFileDialog()
                With fileDialog
                    .AddExtension = True
                    .AutoUpgradeEnabled = True
                    .CheckFileExists = True
                    .CheckPathExists = True
                    .Multiselect = False
                    ' The same GetItemPattern call supplies the default extension here and in
                    ' ExportSettings, so imported and exported files match.
                    .DefaultExt = filter.GetItemPattern(FileAssociationList.ItemKind.GlobalSettings, True)
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    .Filter = filter.ToString
                    .FilterIndex = 1
                    .SupportMultiDottedExtensions = False
                    .Title = "Load global settings"
                End With
                ' A cancelled dialog skips everything and falls through to Return False.
                If fileDialog.ShowDialog = DialogResult.OK Then
                    Dim settings As UCSettings = Nothing
                    'Deserialize the object and save it as the current user settings
                    Try
                        Dim assembly As New BinaryFileStore(Of UCSettings)
                        ' Loaded with ReadWrite access, as in the other load paths. Any failure
                        ' returns False before anything is saved.
                        settings = assembly.Load(fileDialog.FileName, FileAccess.ReadWrite)
                    Catch ioEx As IOException
                        DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load global settings because I/O operation failed.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    Catch serEx As SerializationException
                        DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load global settings because of a serialization error. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    Catch ex As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show("Failed to load user settings.  It is possible the settings file is corrupted.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End Try


                    ' The imported object is written to the default user file and becomes global.
                    ' LoadSettings then reads that file back, loading its theme and applying it to
                    ' the form, and ApplyToForm finally makes the in-memory imported object the
                    ' global one again. If the save failed, LoadSettings reads the previous user
                    ' file, but this last step still applies the imported settings.
                    settings.SaveSettings(frmMainScreen, String.Empty)
                    LoadSettings(frmMainScreen)
                    ApplyToForm(frmMainScreen, settings)
                    DevExpress.XtraEditors.XtraMessageBox.Show("Global settings were successfully loaded from file.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' True means the file was read; it does not depend on whether SaveSettings
                    ' succeeded.
                    Return True
                End If
            End Using

            ' Reached only when the dialog was not confirmed.
            Return False
        End Function

        ''' <summary>
        ''' Saves the desired settings to file.
        ''' </summary>
        Public Sub ExportSettings()
            ' This is an instance method: it writes this object, not necessarily the one in
            ' Globals.
            Dim filter As New FileAssociationList
            filter.AddItem(FileAssociationList.ItemKind.GlobalSettings)

            Using fileDialog As New SaveFileDialog()
                With fileDialog
                    .AddExtension = True
                    .AutoUpgradeEnabled = True
                    .DefaultExt = filter.GetItemPattern(FileAssociationList.ItemKind.GlobalSettings, True)
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    .Filter = filter.ToString
                    .FilterIndex = 1
                    .SupportMultiDottedExtensions = False
                    ' Overwriting an existing file needs confirmation in the dialog. SaveSettings
                    ' then clears the read-only attribute on that file.
                    .OverwritePrompt = True
                    .AddExtension = True
                    ' The suggested file name appends the same pattern used for DefaultExt after
                    ' its final dot.
                    .FileName = "UC3.0 Global Settings." & filter.GetItemPattern(FileAssociationList.ItemKind.GlobalSettings, True)
                    .Title = "Save global settings"
                End With
                If fileDialog.ShowDialog = DialogResult.OK Then
                    ' SaveSettings also stamps the version and makes this object global. It
                    ' reports its own errors, so only success is announced here.
                    If SaveSettings(frmMainScreen, fileDialog.FileName) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Settings successfully saved.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End Using
        End Sub


        ''' <summary>
        ''' Restores the default look and feel and builds the default theme.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub WriteDefaultThemeFile()
            ' Resets the DevExpress look and feel to the configured default skin, then builds a
            ' default theme document in memory and installs it through Globals and
            ' AppUtilities.ApplyTheme. The method itself opens no file. LoadSettings calls it at
            ' the start of every failure branch.
            Dim Tmp As UCTheme
            Dim xDoc As XDocument
            Dim xTheme As XElement, xScreen As XElement, xCalculatorView As XElement, xConversionTable As XElement, xUnit As XElement
            Dim xResultFrame As XElement, xAdvancedResultFrame As XElement
            Dim a0 As XName
            ' The empty namespace gives every element and attribute below an unqualified name.
            Dim ns As XNamespace = XNamespace.Get(String.Empty)
            a0 = ns.GetName("theme")
            Dim a0_1 As XName = ns.GetName("name")
            Dim a0_2 As XName = ns.GetName("is_festive")
            Dim a1 As XName = ns.GetName("screen")
            Dim a1_1 As XName = ns.GetName("calculator_view")
            Dim a1_1_1 As XName = ns.GetName("convtable")
            Dim a1_1_1_1 As XName = ns.GetName("inputunittype")
            ' The cmd and top_level names are shared by every unit element and by resultframe.
            Dim a1_1_1_1_1 As XName = ns.GetName("cmd")
            Dim a1_1_1_1_2 As XName = ns.GetName("top_level")
            Dim a1_1_1_2 As XName = ns.GetName("outputunittype")
            Dim a1_1_1_3 As XName = ns.GetName("formatunitnames")
            Dim a1_1_1_4 As XName = ns.GetName("num")
            Dim a1_1_1_5 As XName = ns.GetName("fraction")
            Dim a1_1_1_6 As XName = ns.GetName("mixed_number")
            Dim a1_1_1_7 As XName = ns.GetName("cat")
            Dim a1_1_1_8 As XName = ns.GetName("pow")
            Dim a1_1_1_9 As XName = ns.GetName("dec")
            Dim a1_2 As XName = ns.GetName("resultframe")
            Dim a2 As XName = ns.GetName("advancedresultframe")


            'Instruct to use default theme
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(My.Settings.DefaultSkinName)
            ' This switches the default look and feel to skin style. The skin itself was set on
            ' the line above from My.Settings.DefaultSkinName.
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle(LookAndFeelStyle.Skin, False, True)
            DevExpress.Skins.SkinManager.EnableFormSkins()
            ' Forces the changed default look and feel to be announced even though it was set in
            ' several steps above.
            LookAndFeelHelper.ForceDefaultLookAndFeelChanged()

            ' The theme object records the same default skin name and marks it as not a custom
            ' theme, matching the look and feel just applied.
            Tmp = New UCTheme()
            Tmp.SetDevXStyleName(My.Settings.DefaultSkinName)
            Tmp.SetDevXCustomTheme(False)
            '--------------------

            'Create the XML
            xDoc = New XDocument(New XDeclaration("1.0", Nothing, Nothing))
            ' These three comments go first in the document, before the root element that is added
            ' at the end.
            xDoc.Add(New XComment("This file is very sensitive to modifications.  Altering the file without due care and attention will result in corruption conditions, using the interface is recommended instead. "))
            xDoc.Add(New XComment("Tip: Use the SettingsToDisk method to save the settings to file. Pass in nothing for filePath to use the application's default user settings path"))
            xDoc.Add(New XComment("Every XML element has an Open and a Close tag. Editing requires that care must be taken to insert the Close tag after inserting the Open tag."))

            'Begin composition
            xTheme = New XElement(a0)
            ' The root carries the skin name and is_festive set to "0".
            xTheme.Add(New XAttribute(a0_1, My.Settings.DefaultSkinName))
            xTheme.Add(New XAttribute(a0_2, "0"))

            'theme
            '   screen
            xScreen = New XElement(a1)
            '       calculator_view
            xCalculatorView = New XElement(a1_1)
            '           convtable
            xConversionTable = New XElement(a1_1_1)
            ' Each convtable child gets cmd="prior" and a top_level value. In the order added, the
            ' values are: inputunittype 0, outputunittype 2, formatunitnames 2, num 0, fraction 2,
            ' mixed_number 2, cat 0, pow 2, dec 0.
            xUnit = New XElement(a1_1_1_1)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "0"))
            xConversionTable.Add(xUnit)
            ' xUnit is reused, but each New creates a separate element, so elements already added
            ' to convtable are kept.
            xUnit = New XElement(a1_1_1_2)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "2"))
            xConversionTable.Add(xUnit)
            xUnit = New XElement(a1_1_1_3)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "2"))
            xConversionTable.Add(xUnit)
            xUnit = New XElement(a1_1_1_4)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "0"))
            xConversionTable.Add(xUnit)
            xUnit = New XElement(a1_1_1_5)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "2"))
            xConversionTable.Add(xUnit)
            xUnit = New XElement(a1_1_1_6)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "2"))
            xConversionTable.Add(xUnit)
            xUnit = New XElement(a1_1_1_7)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "0"))
            xConversionTable.Add(xUnit)
            xUnit = New XElement(a1_1_1_8)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "2"))
            xConversionTable.Add(xUnit)
            xUnit = New XElement(a1_1_1_9)
            xUnit.Add(New XAttribute(a1_1_1_1_1, "prior"))
            xUnit.Add(New XAttribute(a1_1_1_1_2, "0"))
            xConversionTable.Add(xUnit)
            '       so in total, the option "calculator_view" has just one subnode: convtable
            xCalculatorView.Add(xConversionTable)
            ' The screen element ends up holding calculator_view and then resultframe, in that
            ' order.
            xScreen.Add(xCalculatorView)
            '       resultframe
            xResultFrame = New XElement(a1_2)
            ' resultframe uses the same attribute names with the values "decimal" and "45".
            xResultFrame.Add(New XAttribute(a1_1_1_1_1, "decimal"))
            xResultFrame.Add(New XAttribute(a1_1_1_1_2, "45"))
            xScreen.Add(xResultFrame)
            xTheme.Add(xScreen)
            '   advancedresultframe
            xAdvancedResultFrame = New XElement(a2)
            ' advancedresultframe is added empty, directly under the root rather than under
            ' screen.
            xTheme.Add(xAdvancedResultFrame)
            ' The root is attached only after its subtree is complete, so the document is whole
            ' when it is turned into text.
            xDoc.Add(xTheme)
            ' The theme stores the XML as a string, not as an XDocument.
            Tmp.SetThemeXml(xDoc.ToString)

            ' Publishing the theme before applying it means ApplyTheme receives the same object
            ' that Globals now returns.
            Globals.SetUTheme(Tmp)
            AppUtilities.ApplyTheme(Globals.GetUTheme())
        End Sub


#End Region


#End Region

    End Class
End Namespace
