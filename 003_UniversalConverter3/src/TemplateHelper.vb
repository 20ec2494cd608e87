' Manages rich-text templates kept as files in the folder from Globals.GetTemplatesFolder, and
' merges them with conversion data. RunTemplateAction sends control to the save, new-template and
' import flows. Saving writes the editor's RTF, refreshes the template combo and reloads the saved
' file through LoadTemplate; importing copies an outside file into the folder and then does the
' same. The module-level templateName is set by SetTemplateName just before it is read.
' ExpandTemplateTokens (for preview) and BuildConvertedText (for real output) first replace value
' tokens, then run the same chain of date, time, version, system and numeric helpers in a fixed
' order.
Imports System.Globalization
Imports System.IO
Imports DevExpress.XtraEditors

Public Module TemplateHelper

    ''' <summary>
    ''' Chooses the branch taken in RunTemplateAction; the explicit values 0 to 2 keep the mapping
    ''' stable if members are reordered.
    ''' </summary>
    Public Enum TemplateAction
        Save = 0
        AddTemplate = 1
        LoadTemplate = 2
    End Enum

#Region " Save / Load / Delete Templates Helpers "

    ''' <summary>
    ''' Module-level state shared by every save call. It starts as the looked-up suffix on its own,
    ''' and SetTemplateName replaces it with a name followed by that same suffix. BuildConvertedText
    ''' appends the same suffix itself, so callers pass template names there without it.
    ''' </summary>
    Private templateName As String = StringTable.LookupString(73452893)

#Region " Save Template "
    Private Function GetTemplateName() As String
        ' Returns whatever SetTemplateName stored most recently, so callers must set the name
        ' first within the same flow.
        Return templateName
    End Function

    Private Sub SetTemplateName(ByVal filePath As String)
        ' The parameter is a bare template name rather than a path; the folder is joined on later
        ' with Path.Combine.
        templateName = filePath & StringTable.LookupString(73452893)
    End Sub

    ' Handles the Save File
    Public Sub RunTemplateAction(ByVal frmTemplateEditor As frmTemplateEditor, ByVal frmAddTemplate As frmAddTemplate, ByVal soSave As TemplateAction)
        ' Only the LoadTemplate branch uses frmAddTemplate, so the other two actions work with any
        ' value passed for it.
        Select Case soSave
            Case TemplateAction.Save
                ' Save always targets the standard templates folder; SaveNewTemplate also accepts
                ' other folders when called directly.
                SaveNewTemplate(frmTemplateEditor, Globals.GetTemplatesFolder())
            Case TemplateAction.AddTemplate
                doNewTemplateFile(frmTemplateEditor)
            Case TemplateAction.LoadTemplate
                doTemplateLoadFromFile(frmTemplateEditor, frmAddTemplate)
        End Select
    End Sub

    ' Handles the "Save As" 
    Public Sub SaveNewTemplate(ByVal frmTemplateEditor As frmTemplateEditor, ByVal currFileSavePath As String)
        ' The RTF is captured before the name dialog opens, so later edits cannot change what is
        ' written.
        Dim textAsRtf As String = frmTemplateEditor.rteTemplateEditor.Rtf
        Dim frmTemplateName As New frmTemplateName

        ' Lets get the file name and path they want to save it as
        If frmTemplateName.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            ' Cancelling or closing the name dialog leaves the editor untouched and writes
            ' nothing.
            Return
        End If

        ' Lets set the file name for later use
        SetTemplateName(frmTemplateName.txtTemplateName.Text.Trim)

        ' Make sure the path exists
        If Not (New DirectoryInfo(currFileSavePath).Exists) Then
            ' A failure to create the folder is reported and stops the save, so doSaveTemplate is
            ' never reached with a path that cannot exist.
            Try
                Directory.CreateDirectory(currFileSavePath)
            Catch ex As Exception
                XtraMessageBox.Show(StringTable.LookupString(73413418), StringTable.LookupString(73413465), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End Try
        End If

        ' Save the templateEditor.rteTemplateEditor.Rtf file. The editor is marked unmodified
        ' only after a successful save.
        If doSaveTemplate(frmTemplateEditor, Path.Combine(currFileSavePath, GetTemplateName()), textAsRtf, frmTemplateEditor.rteTemplateEditor.Text) Then
            ' Runs only when doSaveTemplate returned True, so a failed write leaves Modified set
            ' and the user still sees unsaved changes.
            frmTemplateEditor.rteTemplateEditor.DeselectAll()
            frmTemplateEditor.rteTemplateEditor.Modified = False
        End If
    End Sub

    ' Saves the current template under the given name in the templates folder
    Public Sub SaveTemplate(ByVal frmTemplateEditor As frmTemplateEditor, ByVal newTemplateName As String)
        ' Same flow as SaveNewTemplate, but without the name dialog: the caller supplies the name
        ' and the folder is fixed.
        Dim textAsRtf As String = frmTemplateEditor.rteTemplateEditor.Rtf

        ' Lets set the file name for later use
        SetTemplateName(newTemplateName)

        ' Make sure the path exists
        If Not (New DirectoryInfo(Globals.GetTemplatesFolder()).Exists) Then
            ' Unlike SaveNewTemplate, no Try surrounds this call, so a failure to create the
            ' folder propagates to the caller.
            Directory.CreateDirectory(Globals.GetTemplatesFolder())
        End If

        ' Save the templateEditor.rteTemplateEditor.Rtf file
        If doSaveTemplate(frmTemplateEditor, Path.Combine(Globals.GetTemplatesFolder(), GetTemplateName()), textAsRtf, frmTemplateEditor.rteTemplateEditor.Text) Then
            ' Cleared only after a successful write, matching SaveNewTemplate.
            frmTemplateEditor.rteTemplateEditor.DeselectAll()
            frmTemplateEditor.rteTemplateEditor.Modified = False
        End If
    End Sub

    ' Handles the saving of the template files; True once the file is written.
    Private Function doSaveTemplate(ByVal frmTemplateEditor As frmTemplateEditor, ByVal fileName As String, ByVal rtfData As String, ByVal txtTemplateData As String) As Boolean
        Try
            ' StreamWriter on a path creates the file or overwrites an existing one, so saving
            ' under an existing name replaces that template without asking.
            Dim f1 As StreamWriter = New StreamWriter(fileName)
            f1.Write(rtfData)
            f1.Close()
            f1 = Nothing
        Catch fileEx As Exception
            XtraMessageBox.Show(StringTable.LookupString(73411678), StringTable.LookupString(73413465), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Returning False tells both save callers to keep the editor marked as modified.
            Return False
        End Try

        ' Re-enables the six controls that doNewTemplateFile disables, restoring the editor once a
        ' new template has a file behind it.
        With frmTemplateEditor
            .HideTemplatePopup()
            .NewButton.Enabled = True
            .NewMenuItem.Enabled = True
            .OpenButton.Enabled = True
            .OpenMenuItem.Enabled = True
            .SaveAsButton.Enabled = True
            .SaveAsMenuItem.Enabled = True
        End With
        XtraMessageBox.Show(StringTable.LookupString(73411980), StringTable.LookupString(73413465), MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Add the templates to list
        RefreshTemplateList(frmTemplateEditor.FontNameComboBox)

        ' Lets try to be nice and intelligent by selecting the new name in the list
        Try
            ' Lets get the file name 
            Dim fi As FileInfo = New FileInfo(fileName)
            ' Drops the last five characters of the file name, the same trim RefreshTemplateList
            ' applies, so the text matches an entry in the refreshed list. A name shorter than
            ' five characters throws here and is swallowed below.
            frmTemplateEditor.FontNameComboBox.SelectedItem = fi.Name.Substring(0, fi.Name.Length - 5)

            ' fileName is a full path; Path.Combine in LoadTemplate returns a rooted second
            ' argument unchanged, so the folder is not joined twice.
            LoadTemplate(frmTemplateEditor, fileName)
        Catch
            ' Error loading template, so lets do nothing.
        End Try

        ' Reached even if the reselect or reload failed, because the file itself was written.
        Return True
    End Function

#End Region

#Region " New Template "
    ' Creates a new template (basically resets the screen)
    Private Sub doNewTemplateFile(ByVal frmTemplateEditor As frmTemplateEditor)
        ' Disables New, Open and Save As until doSaveTemplate re-enables them, so the user must
        ' finish or cancel the new template first.
        With frmTemplateEditor
            .NewButton.Enabled = False
            .NewMenuItem.Enabled = False
            .OpenButton.Enabled = False
            .OpenMenuItem.Enabled = False
            .SaveAsButton.Enabled = False
            .SaveAsMenuItem.Enabled = False

            ' Index -1 clears the combo selection, so no saved template looks loaded while the
            ' editor is empty.
            .FontNameComboBox.SelectedIndex = -1
            .rteTemplateEditor.Clear()
            .rteTemplateEditor.SelectionBullet = False
            .rteTemplateEditor.SelectionIndent = 0
            ' Set after Clear, because clearing the text counts as a change and would otherwise
            ' leave the editor marked as modified.
            .rteTemplateEditor.Modified = False
            .rteTemplateEditor.DeselectAll()
            .HideTemplatePopup() ' Lets make sure that it is hidden
            ' The template popup is hidden first so only the add-template popup is visible.
            .ShowAddTemplatePopup()
        End With
    End Sub
#End Region

#Region " Loads a Template "
    ' Handles the load
    Private Sub doTemplateLoadFromFile(ByVal frmTemplateEditor As frmTemplateEditor, ByVal frmAddTemplate As frmAddTemplate)
        ' Reads the path typed or picked in the add-template form; it can point anywhere,
        ' including into the templates folder itself.
        Dim fileName As String = frmAddTemplate.GetFileNameEdit().Text

        ' check to make sure a file was selected
        If String.IsNullOrWhiteSpace(fileName) Then
            XtraMessageBox.Show(StringTable.LookupString(73411796), StringTable.LookupString(73415995), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' An empty or whitespace-only path stops the import before any file work.
            Return
        End If

        ' Get the file name
        Dim fi As FileInfo = New FileInfo(fileName)

        ' Check to see if the file exists
        If Not fi.Exists Then
            ' the file does not exist
            Return
        End If

        ' Get the saved templates folder
        Dim tplFolder As String = Globals.GetTemplatesFolder()
        ' The imported file keeps its own name, so its characters set the template name shown
        ' later.
        Dim destinationPath As String = Path.Combine(tplFolder, fi.Name)
        ' Compares full paths case-insensitively. When the chosen file already sits in the
        ' templates folder, source and destination are the same file, and the delete and copy
        ' below are skipped so the template is not destroyed.
        Dim sameFile As Boolean = String.Equals(fi.FullName, Path.GetFullPath(destinationPath), StringComparison.OrdinalIgnoreCase)

        ' Check to see if the file already exists.
        If File.Exists(destinationPath) Then
            ' Asks before replacing an existing template with the same file name.
            Dim res As DialogResult = XtraMessageBox.Show(StringTable.LookupString(73411819), StringTable.LookupString(73415995), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            ' Lets confirm that we should save it.
            If res = Windows.Forms.DialogResult.No Then
                Return
            Else
                ' File.Copy without the overwrite flag throws when the destination exists, so the
                ' old file is deleted first.
                If Not sameFile Then File.Delete(destinationPath)  ' Delete the file 
            End If
        End If

        ' Save the file
        Try
            ' Any copy failure is reported and ends the import before the list is touched.
            If Not sameFile Then File.Copy(fileName, Path.Combine(tplFolder, fi.Name))
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73411594), StringTable.LookupString(73415995), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End Try

        ' show the user a success msg
        XtraMessageBox.Show(StringTable.LookupString(73411632), StringTable.LookupString(73415995), MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Refresh the list
        RefreshTemplateList(frmTemplateEditor.FontNameComboBox)

        ' Attempt to select it.
        Try
            ' Select it on the list
            frmTemplateEditor.FontNameComboBox.SelectedItem = fi.Name.Substring(0, fi.Name.Length - 5)

            ' Load the contents of the template into the screen for editing
            LoadTemplate(frmTemplateEditor, fi.Name)
        Catch ex As Exception
            ' error selecting the template. Since we don't really care, just leave it.
        End Try

    End Sub

#End Region

#Region " Delete a Template "
    ''' <summary>
    ''' targetTemplateName is joined with the folder as given, so callers must include the file
    ''' suffix.
    ''' </summary>
    Public Sub DeleteTemplate(ByVal frmTemplateEditor As frmTemplateEditor, ByVal targetTemplateName As String)
        Dim fileName As String = Path.Combine(Globals.GetTemplatesFolder(), targetTemplateName)

        ' check to make sure the file exists
        If Not File.Exists(fileName) Then
            ' the file does not exist
            XtraMessageBox.Show(StringTable.LookupString(73413493), StringTable.LookupString(73453544), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' Refresh the list
            RefreshTemplateList(frmTemplateEditor.FontNameComboBox)

            ' Clears the selection so a name whose file no longer exists is not left selected.
            frmTemplateEditor.FontNameComboBox.SelectedIndex = -1
            Return
        End If

        ' Only after a successful delete is the editor cleared, the list rebuilt and the final
        ' message shown.
        Try  ' attempt to delete the file
            ' The selection reset sits after the delete inside the Try, so it only runs once the
            ' file is gone.
            File.Delete(fileName)

            ' Reset the selected index
            frmTemplateEditor.FontNameComboBox.SelectedIndex = -1
        Catch fileNotFoundEx As IOException
            ' IOException covers cases such as the file being open elsewhere; it is caught before
            ' the general handler so it gets its own message.
            XtraMessageBox.Show(StringTable.LookupString(73413059), StringTable.LookupString(73453544), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73412696), StringTable.LookupString(73453544), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Any other failure, for example missing permission, also ends the method with the
            ' editor and list unchanged.
            Return
        End Try

        ' Clear the template editor
        With frmTemplateEditor
            ' Rtf, Text and Clear are all reset, together with the bullet and indent of the
            ' selection, so no formatting from the deleted template carries over.
            .rteTemplateEditor.Rtf = String.Empty
            .rteTemplateEditor.Text = String.Empty
            .rteTemplateEditor.SelectionBullet = False
            .rteTemplateEditor.SelectionIndent = 0
            .FontNameComboBox.SelectedIndex = -1
            .rteTemplateEditor.Clear()
        End With

        ' Refresh the list
        RefreshTemplateList(frmTemplateEditor.FontNameComboBox)

        ' Show the success
        XtraMessageBox.Show(StringTable.LookupString(73412881), StringTable.LookupString(73453544), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
#End Region
#End Region

#Region "  Load a Template In  "
    ' Fills the list with the names of the saved templates
    Public Sub RefreshTemplateList(ByVal templateCombo As ComboBoxEdit)
        ' Reads the folder fresh on every call, so the list always reflects the files on disk at
        ' that moment.
        Dim templatesDir As DirectoryInfo = New DirectoryInfo(Globals.GetTemplatesFolder())

        ' Make sure the path exists
        If Not templatesDir.Exists Then
            Directory.CreateDirectory(Globals.GetTemplatesFolder())
            ' A folder created just now has no files, so the method returns early and leaves the
            ' combo's items untouched.
            Return
        End If

        ' TopDirectoryOnly ignores subfolders, and the search pattern comes from the string table.
        Dim templateFiles As FileInfo() = templatesDir.GetFiles(StringTable.LookupString(73623768), SearchOption.TopDirectoryOnly)
        Dim templateNames As New ArrayList

        For Each templateFile As FileInfo In templateFiles
            ' Each name is the file name without its last five characters. Names that become
            ' identical after the trim are added once; ArrayList.Contains compares with string
            ' equality, so it is case-sensitive.
            If Not templateNames.Contains(templateFile.Name.Substring(0, templateFile.Name.Length - 5)) Then
                templateNames.Add(templateFile.Name.Substring(0, templateFile.Name.Length - 5))
            End If
        Next

        With templateCombo
            ' Cleared before refilling, so removed files disappear from the list.
            .Properties.Items.Clear()
            .Properties.Items.AddRange(templateNames)
        End With
    End Sub

    ' Loads a template to the textbox
    Public Sub LoadTemplate(ByVal frmTemplateEditor As frmTemplateEditor, ByVal targetTemplateName As String)
        ' Lets refresh the list
        RefreshTemplateList(frmTemplateEditor.FontNameComboBox)

        ' Path.Combine returns targetTemplateName unchanged when it is already a rooted path, so
        ' callers may pass a bare file name or a full path.
        Dim fileName As String = Path.Combine(Globals.GetTemplatesFolder(), targetTemplateName)

        ' check to make sure the file exists
        If Not File.Exists(fileName) Then
            ' the file does not exist
            XtraMessageBox.Show(StringTable.LookupString(73413493), StringTable.LookupString(73412790), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Clears the selection so the list does not point at a missing template.
            frmTemplateEditor.FontNameComboBox.SelectedIndex = -1
            Return
        End If

        ' LoadFile replaces the editor contents only if it succeeds, so after a failure the
        ' previous text stays in place.
        Try
            ' Used the following to read rtf to rtb - reads richtext formatting too
            frmTemplateEditor.rteTemplateEditor.LoadFile(fileName, RichTextBoxStreamType.RichText)

        Catch fileNotFoundEx As IOException
            ' I/O problems such as a locked file are reported, and the file is kept.
            XtraMessageBox.Show(StringTable.LookupString(73412802), StringTable.LookupString(73412790), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Catch ex As Exception
            ' Any other load failure, for example content that is not valid RTF, is reported, and
            ' the file is then deleted below.
            XtraMessageBox.Show(StringTable.LookupString(73412630), StringTable.LookupString(73412790), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' Lets try to delete the file
            Try
                ' Only FileNotFoundException is caught here; any other failure from the delete
                ' leaves the method.
                File.Delete(fileName)
            Catch fileNotFoundEx As FileNotFoundException
                XtraMessageBox.Show(StringTable.LookupString(73412696), StringTable.LookupString(73412790), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            frmTemplateEditor.FontNameComboBox.SelectedIndex = -1
            Return
        End Try

        ' Save the template file
        Try
            ' Writes the RTF just loaded to the path held in the editor's templateFile, creating
            ' or overwriting that file; only IOException is handled.
            Dim sw As New StreamWriter(frmTemplateEditor.templateFile)
            sw.Write(frmTemplateEditor.rteTemplateEditor.Rtf)
            sw.Close()
            sw = Nothing
        Catch fileEx As IOException
            XtraMessageBox.Show(StringTable.LookupString(73412723), StringTable.LookupString(73412790), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        frmTemplateEditor.rteTemplateEditor.DeselectAll()
        ' Set after loading and writing, so the freshly loaded template does not count as changed.
        frmTemplateEditor.rteTemplateEditor.Modified = False

        Try
            ' Select it on the list
            Dim successFullyLoadedTemplateName As String = New FileInfo(targetTemplateName).Name
            ' FileInfo.Name strips any folder part, so a bare name and a full path give the same
            ' list text once the last five characters are dropped.
            frmTemplateEditor.FontNameComboBox.SelectedItem = successFullyLoadedTemplateName.Substring(0, successFullyLoadedTemplateName.Length - 5)
        Catch ex As Exception
            ' error selecting the template. Since we don't really care, just leave it.
        End Try
    End Sub
#End Region

#Region " Preview Template "

    ''' <summary>
    ''' Works on the editor's RTF, so tokens are matched in the raw RTF markup and a token split by
    ''' formatting codes will not match.
    ''' </summary>
    Public Function ExpandTemplateTokens(ByVal frmTemplateEditor As frmTemplateEditor) As String
        Dim newLetter As String = frmTemplateEditor.rteTemplateEditor.Rtf
        ' Initialised to empty so the ByRef outputs have values before getSampleValues fills them.
        Dim sampleCategory As String = String.Empty, sampleFrom As String = String.Empty, sampleTo As String = String.Empty, sampleData As String = String.Empty, sampleNotes As String = String.Empty

        ' Pick a set of sample values to show in the preview
        getSampleValues(sampleCategory, sampleFrom, sampleTo, sampleData, sampleNotes)

        ' The first token gets a fixed looked-up value, and the next five get the random sample
        ' values, mirroring the tokens BuildConvertedText fills with real data.
        newLetter = Replace(newLetter, StringTable.LookupString(73456702), StringTable.LookupString(73412905))
        newLetter = Replace(newLetter, StringTable.LookupString(73456754), sampleCategory)
        newLetter = Replace(newLetter, StringTable.LookupString(73457090), sampleFrom)
        newLetter = Replace(newLetter, StringTable.LookupString(73456914), sampleTo)
        newLetter = Replace(newLetter, StringTable.LookupString(73456998), sampleData)
        newLetter = Replace(newLetter, StringTable.LookupString(73456287), sampleNotes)

        ' Replaces the tags with Day, Month, Year, etc
        getAdditDateTimeTokens(newLetter)
        ' Value tokens are replaced before these helpers run, so a token inside a sample value
        ' would also be expanded.
        getAdditDateTokens(newLetter)
        getAdditNewTokens(newLetter)
        getAdditSystemTokens(newLetter)
        doCleanNumericTokens(newLetter)

        Return newLetter
    End Function

    ' Preview Template
    Public Sub PreviewTemplate(ByVal frmTemplateEditor As frmTemplateEditor)
        ' The viewer is created per call and shown modally below, so the preview blocks the editor
        ' until it is closed.
        Dim frmReportViewer As New frmReportViewer
        ' Token expansion happens before the viewer is configured, so a failure here surfaces
        ' before any window opens.
        Dim newLetter As String = ExpandTemplateTokens(frmTemplateEditor)

        With frmReportViewer
            .StartPosition = FormStartPosition.WindowsDefaultLocation

            ' Populates the report viewer screen with the letter
            .LoadRtf(newLetter)

            ' Toolbars, context menu and actions menu are disabled so the preview offers nothing
            ' but viewing.
            .GetSecondaryToolStrip.Enabled = False
            .GetMainToolStrip.Enabled = False
            .ReportContextMenu51.Enabled = False
            .GetActionsMenu.Enabled = False

            ' Also set it to ReadOnly so they can't edit it on the preview screen
            .GetReportTextBox.ReadOnly = True
            .GetReportTextBox.BackColor = Color.White
            ' ShowDialog returns only when the preview closes.
            .ShowDialog()
        End With

    End Sub

    ' Picks one of the sets of sample values at random
    Private Sub getSampleValues(ByRef category As String, ByRef convertFrom As String, ByRef convertTo As String, ByRef data As String, ByRef notes As String)
        ' Randomize seeds Visual Basic's Rnd; the Random instance below seeds itself
        ' independently.
        Randomize()
        Dim sampleIndex As Integer
        Dim randomizer As New Random()
        ' Next(1, 6) excludes the upper bound and returns 1 to 5, one value for each Case below,
        ' so every call fills all five outputs.
        sampleIndex = randomizer.Next(1, 6)

        Select Case sampleIndex
            Case 1
                category = StringTable.LookupString(73568739)
                convertFrom = StringTable.LookupString(73569034)
                convertTo = StringTable.LookupString(73569077)
                data = StringTable.LookupString(73634532)
                notes = StringTable.LookupString(73412022)
            Case 2
                category = StringTable.LookupString(73598451)
                convertFrom = StringTable.LookupString(73598586)
                convertTo = StringTable.LookupString(73599411)
                data = StringTable.LookupString(73412044)
                notes = StringTable.LookupString(73412055)
            Case 3
                category = StringTable.LookupString(73443167)
                convertFrom = StringTable.LookupString(73627483)
                convertTo = StringTable.LookupString(73412085)
                data = StringTable.LookupString(73411845)
                notes = StringTable.LookupString(73411849)
            Case 4
                category = StringTable.LookupString(73539410)
                convertFrom = StringTable.LookupString(73539583)
                convertTo = StringTable.LookupString(73539390)
                data = StringTable.LookupString(73411867)
                notes = StringTable.LookupString(73411880)
            Case 5
                category = StringTable.LookupString(73574253)
                convertFrom = StringTable.LookupString(73411904)
                convertTo = StringTable.LookupString(73574578)
                data = StringTable.LookupString(73411942)
                notes = StringTable.LookupString(73411956)
        End Select
    End Sub
#End Region

#Region " Converts and Replaces"

    Public Function GetCurrentWeekOfYear() As Integer
        ' CalendarWeekRule.FirstDay starts week 1 on the first day of the year, and later weeks
        ' begin on the culture's first day of the week. For example, if January 1 is a Thursday
        ' and weeks start on Sunday, January 1 to 3 form week 1 and Sunday, January 4, starts week
        ' 2.
        Return CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(DateTime.Now, CalendarWeekRule.FirstDay, DateTimeFormatInfo.CurrentInfo.FirstDayOfWeek)
    End Function

    ' Merges the current conversion into the selected template
    Public Function BuildConvertedText(ByVal frmMainScreen As frmMainScreen, ByVal sourceFile As String, ByVal templateName As String) As String
        ' The templateName parameter hides the module field of the same name, so this method never
        ' reads or changes the saved-template state.
        Dim template As String = String.Empty, templatePath As String = String.Empty, temp As String = String.Empty

        ' The values that will be replaced with
        Dim data As String = CStr(Globals.GetResponse().GetRequest().GetData())
        Dim convertFrom As String = CStr(Globals.GetResponse().GetRequest().GetConvertFrom())
        Dim convertTo As String = CStr(Globals.GetResponse().GetRequest().GetConvertTo())

        ' Lets get the template we are going to be using
        If String.IsNullOrWhiteSpace(templateName) OrElse templateName.Trim().ToLower() = StringTable.LookupString(73412923) Then
            ' The default-template path is built from the parent of the user's application-data
            ' folder rather than from the templates folder.
            templatePath = Path.Combine(Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).FullName, StringTable.LookupString(73623789))
        Else
            ' Adds the same suffix SetTemplateName uses, so a bare name like the ones in the
            ' template list resolves to its saved file.
            templatePath = Path.Combine(Globals.GetTemplatesFolder(), templateName.Trim() & StringTable.LookupString(73452893))
        End If

        ' Notes that are empty, or equal to one of the two looked-up values, produce no output;
        ' the template is never read in that case.
        Select Case frmMainScreen.GetNotesMemo.Text.Trim
            Case StringTable.LookupString(73625532), StringTable.LookupString(73412937), String.Empty
                Return String.Empty
        End Select

        ' Check to see if the template file exists
        Try
            ' Every failure branch returns template while it is still empty, so callers receive
            ' String.Empty after an error message.
            If File.Exists(templatePath) Then
                ' The file is opened for reading only, and other processes may keep it open.
                Using fs As New FileStream(templatePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    ' The stream allows read and write sharing, so the template can be read while
                    ' another program has it open.
                    Using sr As New StreamReader(fs)
                        template = sr.ReadToEnd
                    End Using
                End Using
            Else
                XtraMessageBox.Show(StringTable.LookupString(73452996), StringTable.LookupString(73437345), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return template
            End If
        Catch fileNotFoundEx As IOException
            XtraMessageBox.Show(StringTable.LookupString(73412959), StringTable.LookupString(73437345), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return template
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73412253), StringTable.LookupString(73437345), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return template
        End Try

        ' Lets begin the template merge
        Try
            ' Reads the notes from the default form instance My.Forms.frmMainScreen rather than
            ' the frmMainScreen parameter. It then applies two replacements, the same pair used on
            ' data and on the unit names below.
            temp = My.Forms.frmMainScreen.GetNotesMemo.Text.Trim.Replace(StringTable.LookupString(73575522), StringTable.LookupString(73412298)).Replace(StringTable.LookupString(73633095), StringTable.LookupString(73412307))

            ' Six more fixed replacements, each taken from the string table, are applied in order
            ' to the notes; a later one also sees the output of earlier ones.
            temp = temp.Replace(StringTable.LookupString(73412332), StringTable.LookupString(73412343))
            temp = temp.Replace(StringTable.LookupString(73412114), StringTable.LookupString(73412133))
            temp = temp.Replace(StringTable.LookupString(73412160), StringTable.LookupString(73412171))
            temp = temp.Replace(StringTable.LookupString(73412214), StringTable.LookupString(73412222))
            temp = temp.Replace(StringTable.LookupString(73412504), StringTable.LookupString(73412512))
            temp = temp.Replace(StringTable.LookupString(73412546), StringTable.LookupString(73412554))

            ' When the marker occurs in the notes, it is replaced and a looked-up string is
            ' inserted into the template. If the template lacks the anchor, IndexOf returns -1,
            ' Insert throws, and the catch below returns the unmerged template.
            If temp.Contains(StringTable.LookupString(73412596)) Then
                temp = temp.Replace(StringTable.LookupString(73412596), StringTable.LookupString(73412605))
                template = template.Insert(template.IndexOf(StringTable.LookupString(73412379)), StringTable.LookupString(73412407))
            End If

            ' Starts at the first occurrence of one looked-up string and collects characters until
            ' it meets the looked-up terminator. A missing start or terminator makes the index run
            ' out of range, which the catch below turns into an error message.
            If temp.Contains(StringTable.LookupString(73412452)) OrElse temp.Contains(StringTable.LookupString(73412461)) Then
                Dim tagText As String = String.Empty
                Dim charIndex As Integer = temp.IndexOf(StringTable.LookupString(73575736))
                While CStr(temp(charIndex)) <> StringTable.LookupString(73578506)
                    tagText &= CStr(temp(charIndex))
                    charIndex += 1
                End While
                ' Every occurrence of the collected text is wrapped with a prefix and suffix, and
                ' its first two characters are dropped; collected text shorter than two characters
                ' makes Substring throw.
                temp = temp.Replace(tagText, StringTable.LookupString(73412470) & tagText.Substring(2) & StringTable.LookupString(73411726))
            End If

            ' Data gets the same two replacements as the notes, so both are escaped alike before
            ' insertion.
            data = data.Replace(StringTable.LookupString(73575522), StringTable.LookupString(73412298)).Replace(StringTable.LookupString(73633095), StringTable.LookupString(73412307))

            ' lets set the converted value accordingly
            template = Replace(template, StringTable.LookupString(73456702), sourceFile)
            ' Only the first of the two replacements is applied to the conversion name and the
            ' unit names.
            template = Replace(template, StringTable.LookupString(73456754), Globals.GetCurrentConversion().Name.Replace(StringTable.LookupString(73575522), StringTable.LookupString(73412298)))
            template = Replace(template, StringTable.LookupString(73457090), convertFrom.Replace(StringTable.LookupString(73575522), StringTable.LookupString(73412298)))
            template = Replace(template, StringTable.LookupString(73456914), convertTo.Replace(StringTable.LookupString(73575522), StringTable.LookupString(73412298)))
            template = Replace(template, StringTable.LookupString(73456998), data)
            template = Replace(template, StringTable.LookupString(73456287), temp)

        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73411749), StringTable.LookupString(73437345), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Replacements done before the failure stay in the returned text, and the date and
            ' system tokens below are skipped.
            Return template
        End Try

        ' Same helper order as ExpandTemplateTokens, so a preview and a real merge expand the
        ' extra tokens identically.
        getAdditDateTimeTokens(template)
        getAdditDateTokens(template)
        getAdditNewTokens(template)
        getAdditSystemTokens(template)
        doCleanNumericTokens(template)

        Return template
    End Function
#End Region

#Region " Additional Date Tokens"

    ' Helper function to reduce code bloat
    Private Sub getAdditDateTimeTokens(ByRef newTemplate As String)
        ' Each token is checked with Contains before work is done, so Now is only read for tokens
        ' that occur.
        Dim dateFinal As DateTime, tempDate As String, tempFinalDate As String

        If newTemplate.Contains(StringTable.LookupString(73456349)) Then
            ' Builds a string from the hour and minute as returned by FormatTwoDigits, then parses
            ' and reformats it with two string-table formats.
            tempDate = AppUtilities.FormatTwoDigits(Now.Hour) & AppUtilities.FormatTwoDigits(Now.Minute)

            ' A Nothing provider makes ParseExact use the current culture.
            dateFinal = DateTime.ParseExact(tempDate, StringTable.LookupString(73411201), Nothing)
            tempFinalDate = dateFinal.ToString(StringTable.LookupString(73411220))
            ' Removes leading zero characters from the formatted time, for example a result
            ' starting "09" would start "9".
            tempFinalDate = tempFinalDate.TrimStart("0"c)
            newTemplate = Replace(newTemplate, StringTable.LookupString(73456349), tempFinalDate)
        End If

        If newTemplate.Contains(StringTable.LookupString(73456179)) Then
            ' The looked-up separator sits between the hour and minute parts.
            Dim hourMinutes As String = AppUtilities.FormatTwoDigits(Now.Hour) & StringTable.LookupString(73606059) & AppUtilities.FormatTwoDigits(Now.Minute)
            newTemplate = Replace(newTemplate, StringTable.LookupString(73456179), hourMinutes)
        End If

        If newTemplate.Contains(StringTable.LookupString(73456531)) Then
            Dim currHour As String = Now.Hour.ToString

            ' Now.Hour.ToString has one digit for hours 0 to 9, for example "7", so the parse
            ' format must accept both one and two digits.
            Dim hourDate As DateTime = DateTime.ParseExact(currHour, StringTable.LookupString(73411227), Nothing)
            Dim hourText As String = hourDate.ToString(StringTable.LookupString(73411244))
            ' Leading zeros are dropped, as for the first token.
            hourText = hourText.TrimStart("0"c)
            newTemplate = Replace(newTemplate, StringTable.LookupString(73456531), hourText)
        End If

        If newTemplate.Contains(StringTable.LookupString(73456630)) Then
            ' Formatted with FormatTwoDigits, unlike the hour used for the previous token.
            Dim currHour As String = AppUtilities.FormatTwoDigits(Now.Hour)

            newTemplate = Replace(newTemplate, StringTable.LookupString(73456630), currHour)
        End If

        If newTemplate.Contains(StringTable.LookupString(73456459)) Then
            ' Minutes and seconds are inserted unpadded, so five minutes past the hour gives "5".
            Dim currMinutes As String = Now.Minute.ToString
            newTemplate = Replace(newTemplate, StringTable.LookupString(73456459), currMinutes)
        End If

        If newTemplate.Contains(StringTable.LookupString(73455760)) Then
            Dim currSeconds As String = Now.Second.ToString
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455760), currSeconds)
        End If
    End Sub


    ' Helper function to reduce code bloat
    Private Sub getAdditDateTokens(ByRef newTemplate As String)
        ' Date
        If newTemplate.Contains(StringTable.LookupString(73455837)) Then
            Dim currDay As String = DateTime.Now.Day.ToString
            Dim currMonth As String = DateTime.Now.Month.ToString
            Dim currYear As String = DateTime.Now.Year.ToString

            If DateTime.Now.Day < 10 Then
                ' Days and months below 10 get the looked-up prefix, for example day 7 becomes
                ' that prefix followed by "7", while day 12 stays "12".
                currDay = StringTable.LookupString(73575728) & DateTime.Now.Day.ToString
            End If

            If DateTime.Now.Month < 10 Then
                currMonth = StringTable.LookupString(73575728) & DateTime.Now.Month.ToString
            End If

            ' The day comes first, then the month, then the four-digit year, with the same
            ' looked-up separator between each part.
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455837), currDay & StringTable.LookupString(73577474) & currMonth & StringTable.LookupString(73577474) & currYear)
        End If

        If newTemplate.Contains(StringTable.LookupString(73455667)) Then
            Dim currDay As String = DateTime.Now.Day.ToString
            ' MonthName gives the full month name for the current culture, for example 3 gives the
            ' third month's name.
            Dim currMonth As String = MonthName(DateTime.Now.Month)
            Dim currYear As String = DateTime.Now.Year.ToString

            ' The separator here is the same looked-up string used in BuildConvertedText's tag
            ' scan and in the numeric token.
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455667), currDay & StringTable.LookupString(73578506) & currMonth & StringTable.LookupString(73578506) & currYear)
        End If

        If newTemplate.Contains(StringTable.LookupString(73456016)) Then
            Dim currDay As String = DateTime.Now.Day.ToString
            ' The day alone, without the padding applied above.
            newTemplate = Replace(newTemplate, StringTable.LookupString(73456016), currDay)
        End If

        If newTemplate.Contains(StringTable.LookupString(73456087)) Then
            Dim currMonth As String = DateTime.Now.Month.ToString
            newTemplate = Replace(newTemplate, StringTable.LookupString(73456087), currMonth)
        End If

        If newTemplate.Contains(StringTable.LookupString(73455906)) Then
            Dim currMonth As String = MonthName(DateTime.Now.Month)
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455906), currMonth)
        End If

        If newTemplate.Contains(StringTable.LookupString(73455993)) Then
            Dim currYear As String = DateTime.Now.Year.ToString
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455993), currYear)
        End If

        If newTemplate.Contains(StringTable.LookupString(73455300)) Then
            ' DayOfYear counts from 1 on January 1, so December 31 gives 365, or 366 in a leap
            ' year.
            Dim currDayOftheYear As String = Today.DayOfYear.ToString
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455300), currDayOftheYear)
        End If

        If newTemplate.Contains(StringTable.LookupString(73455133)) Then
            ' Uses the week rule of GetCurrentWeekOfYear.
            Dim currWeekOfYear As String = GetCurrentWeekOfYear().ToString
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455133), currWeekOfYear)
        End If
    End Sub

    Private Sub getAdditNewTokens(ByRef newTemplate As String)

        If newTemplate.Contains(StringTable.LookupString(73455223)) Then
            ' The first token is replaced with the version text alone; the second gets a looked-up
            ' prefix in front of the same text.
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455223), AppUtilities.GetAppVersionText())
        End If

        If newTemplate.Contains(StringTable.LookupString(73455582)) Then
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455582), StringTable.LookupString(73411248) & AppUtilities.GetAppVersionText())
        End If

    End Sub

    Private Sub getAdditSystemTokens(ByRef newTemplate As String)

        ' Replaces the tags with The Computer Name
        If newTemplate.Contains(StringTable.LookupString(73455422)) Then
            ' My.Computer.Name is the machine's NetBIOS name; the next token uses the name of the
            ' user running the process.
            newTemplate = Replace(newTemplate, StringTable.LookupString(73455422), My.Computer.Name)
        End If

        If newTemplate.Contains(StringTable.LookupString(73454751)) Then
            newTemplate = Replace(newTemplate, StringTable.LookupString(73454751), System.Environment.UserName)
        End If

    End Sub

    ' Replaces the numeric tag with the current value and rounding text
    Private Sub doCleanNumericTokens(ByRef newTemplate As String)

        If newTemplate.Contains(StringTable.LookupString(73454827)) Then
            ' Inserts the main screen's txtNum value, then a separator, then one of two looked-up
            ' texts chosen by whether the user's rounding type is DecimalPlaces.
            newTemplate = Replace(newTemplate, StringTable.LookupString(73454827), My.Forms.frmMainScreen.txtNum.Value.ToString() & StringTable.LookupString(73578506) & If(Globals.GetUserSettings().GetRoundingType() = Globals.RoundingType.DecimalPlaces, StringTable.LookupString(73411289), StringTable.LookupString(73411285)))
        End If

    End Sub
#End Region

End Module
