' Implements the file, editing and formatting commands of the report viewer's rich text box, plus
' the keyboard status labels. Toolbar buttons, main menu items and context menu items are wired to
' shared handlers. New and Open offer to save first and then read the box's Modified flag to
' decide whether to go on, because SaveDocument clears that flag only after a successful write.
' SaveDocument and OpenDocument choose the format from the file extension and keep
' _currentFilePath and the window caption as the record of the current document. Most commands
' that change the text end with UpdateUndoRedoState, so the undo and redo controls follow the
' box's CanUndo and CanRedo.
#Region " Namespace Imports "

Imports System.IO

#End Region

Partial Public Class frmReportViewer
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region " Operations "

    ''' <summary>
    ''' Writes the box to disk. With saveas False and a known _currentFilePath it reuses that path
    ''' with no dialog. Every failure or cancel leaves through Exit Sub before the path, Modified
    ''' flag and caption are updated, so callers can treat a still-set Modified flag as "not saved".
    ''' </summary>
    Private Sub SaveDocument(ByVal saveas As Boolean)
        Dim filename As String = String.Empty
        ' The same filter list supplies both the dialog's Filter string and its default extension
        ' pattern.
        Dim Filters As New FileAssociationList

        Filters.AddItem(FileAssociationList.ItemKind.RTFfiles)
        Filters.AddItem(FileAssociationList.ItemKind.TXTfiles)
        Filters.AddItem(FileAssociationList.ItemKind.XMLfiles)

        ' The dialog is needed for Save As, and also for a plain Save when no file has been saved
        ' or opened yet.
        If saveas OrElse String.IsNullOrEmpty(_currentFilePath) Then
            Using dlg As New SaveFileDialog
                With dlg
                    .AddExtension = True
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    .OverwritePrompt = True
                    .Title = "Save File"
                    .DefaultExt = Filters.GetItemPattern(FileAssociationList.ItemKind.RTFfiles, True)
                    .Filter = Filters.ToString()
                    ' FilterIndex is 1-based in file dialogs, so this preselects the first filter
                    ' entry.
                    .FilterIndex = 1
                End With

                ' Show the Save dialog and get the selected filename
                If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' OK with an empty name is treated like a cancel, so nothing is written.
                    If dlg.FileName = String.Empty Then
                        Exit Sub
                    End If
                    filename = dlg.FileName
                Else
                    Exit Sub 'Cancel by user
                End If
            End Using
        Else
            filename = _currentFilePath
        End If

        ' The extension is normalised before the Select Case. For example, "report.Rtf" gives
        ' ".Rtf", then ".RTF", then "RTF". "data.bin" gives "BIN" and goes to the markup branch. A
        ' name with no extension gives an empty string and falls to Case Else, which writes plain
        ' text.
        Select Case IO.Path.GetExtension(filename).ToUpper.Trim("."c)
            Case "RTF"
                ' Save as RTF, this doesn't require any translation
                Try
                    GetReportTextBox.SaveFile(filename, System.Windows.Forms.RichTextBoxStreamType.RichText)
                Catch ex As IOException
                    ' Only IOException is caught here. Any other exception from SaveFile
                    ' propagates to the caller.
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Save RTF to file.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
            Case "XML", "BIN"
                ' Save the contents converted to markup
                Try
                    ' The markup string is built from the whole box by
                    ' AppUtilities.ConvertRichTextToMarkup and written with StreamWriter's default
                    ' encoding. This branch catches every exception type, not only IOException.
                    Using writer As New StreamWriter(filename)
                        writer.Write(AppUtilities.ConvertRichTextToMarkup(GetReportTextBox))
                        writer.Close()
                    End Using
                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Save " & ".BIN" & " to file.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
            ' Any extension other than RTF, XML or BIN, including none, is saved as plain text,
            ' which drops all formatting.
            Case Else
                Try
                    ' Save as Plaintext
                    GetReportTextBox.SaveFile(filename, System.Windows.Forms.RichTextBoxStreamType.PlainText)
                Catch ex As IOException
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Save RTF to file.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
        End Select

        ' This point is reached only when the chosen branch finished without an exception.
        DevExpress.XtraEditors.XtraMessageBox.Show("File successfully saved!", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

        ' Recording the path here lets later plain Saves skip the dialog. Clearing Modified is
        ' what OnNewClicked and OnOpenClicked check to learn that the save succeeded.
        _currentFilePath = filename
        GetReportTextBox.Modified = False
        Me.Text = "Rich Text Edior - " + _currentFilePath.ToString
    End Sub

    ''' <summary>
    ''' Shows an Open dialog and loads the chosen file into the box. RTF files are parsed as rich
    ''' text, and all other files are read as raw text in a fixed font. On success it records the
    ''' path, clears Modified and refreshes the undo state. A cancel leaves everything as it was.
    ''' </summary>
    Private Sub OpenDocument()
        Dim filename As String = String.Empty
        Dim Filters As New FileAssociationList
        ' Builds one combined "Document Files" entry that matches both RTF and TXT, ahead of the
        ' separate per-type entries.
        Dim AllSupported As New FileFilterBuilder("Document Files")

        AllSupported.AddFilter(FileAssociationList.ItemKind.RTFfiles)
        AllSupported.AddFilter(FileAssociationList.ItemKind.TXTfiles)
        Filters.AddFromSource(AllSupported)
        Filters.AddItem(FileAssociationList.ItemKind.RTFfiles)
        Filters.AddItem(FileAssociationList.ItemKind.TXTfiles)
        Filters.AddItem(FileAssociationList.ItemKind.AllFiles)

        Using dlg As New OpenFileDialog
            With dlg
                .AddExtension = True
                ' The dialog itself refuses names of missing files or folders, so the load below
                ' normally gets an existing path.
                .CheckFileExists = True
                .CheckPathExists = True
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Multiselect = False
                .Title = "Open File"
                .DefaultExt = Filters.GetItemPattern(FileAssociationList.ItemKind.RTFfiles, True)
                .Filter = Filters.ToString()
                .FilterIndex = 1
            End With

            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If dlg.FileName = String.Empty Then
                    Exit Sub
                End If
                filename = dlg.FileName
            Else
                Exit Sub
            End If
        End Using

        ' Uses the same extension normalisation as SaveDocument, so only a literal RTF extension,
        ' in any case, is parsed as rich text.
        Select Case IO.Path.GetExtension(filename).ToUpper.Trim("."c)
            Case "RTF"
                ' Load as RTF, this doesn't require any translation
                Try
                    ' RichTextBox.LoadFile with RichText throws ArgumentException when the content
                    ' is not valid RTF, which is why the second Catch exists.
                    GetReportTextBox.LoadFile(filename, System.Windows.Forms.RichTextBoxStreamType.RichText)
                Catch ex As IOException
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Open RTF from file.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                Catch ex As ArgumentException
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Open " & ".BIN" & " from file. The file was not a valid RTF file.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
            ' Every other extension, including TXT and none, is read as raw text. Assigning to
            ' Text rather than Rtf means any markup in the file appears literally instead of being
            ' interpreted.
            Case Else
                ' Force plaintext and avoid loading other cruff
                GetReportTextBox.Clear()
                GetReportTextBox.SelectAll()
                ' Clearing the box and setting the selection font before assigning Text gives the
                ' loaded text Consolas 13, the same font ClearFormatting applies.
                GetReportTextBox.SelectionFont = New System.Drawing.Font("Consolas", 13, System.Drawing.FontStyle.Regular)

                Try
                    ' StreamReader without an explicit encoding detects a byte order mark and
                    ' otherwise reads as UTF-8.
                    Using reader As New StreamReader(filename)
                        GetReportTextBox.Text = reader.ReadToEnd()
                        reader.Close()
                    End Using
                Catch ex As IOException
                    ' By this point the box has already been cleared, while the previous path and
                    ' caption are kept because Exit Sub skips the updates below.
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Open file.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
                ' Puts the caret at the start of the loaded text with nothing selected.
                GetReportTextBox.SelectionStart = 0
                GetReportTextBox.SelectionLength = 0
        End Select

        ' Reached only after a successful load. The new path becomes the target for a later plain
        ' Save.
        _currentFilePath = filename
        GetReportTextBox.Modified = False
        Me.Text = "Rich Text Edior - " + _currentFilePath.ToString
        UpdateUndoRedoState()
    End Sub

    ''' <summary>
    ''' Inserts an image file at the caret by way of the clipboard. The image is loaded, placed on
    ''' the clipboard, then pasted as a bitmap only if the box accepts that format. As a side effect
    ''' the clipboard's previous contents are replaced.
    ''' </summary>
    Private Sub PasteImage()
        Dim Filters As New FileAssociationList
        Dim AllSupported As New FileFilterBuilder("Image Files")

        AllSupported.AddFilter(FileAssociationList.ItemKind.TifImages)
        AllSupported.AddFilter(FileAssociationList.ItemKind.JpegImages)
        AllSupported.AddFilter(FileAssociationList.ItemKind.BMPImages)
        Filters.AddFromSource(AllSupported)
        Filters.AddItem(FileAssociationList.ItemKind.TifImages)
        Filters.AddItem(FileAssociationList.ItemKind.JpegImages)
        Filters.AddItem(FileAssociationList.ItemKind.BMPImages)

        Using dlg As New OpenFileDialog
            With dlg
                .Title = "Select Image to Insert"
                .DefaultExt = Filters.GetItemPattern(FileAssociationList.ItemKind.TifImages, True)
                .Filter = Filters.ToString()
                .FilterIndex = 1
            End With

            If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            If dlg.FileName = String.Empty Then Exit Sub

            Try
                Dim strFile As String = dlg.FileName
                ' Image.FromFile throws when the file is not a readable image. The general Catch
                ' below turns that into the invalid-image message. The Using block disposes the
                ' loaded image once the paste is done.
                Using imgNew As System.Drawing.Image = System.Drawing.Image.FromFile(strFile)

                    System.Windows.Forms.Clipboard.SetDataObject(imgNew)
                    Dim formatBitmap = DataFormats.GetFormat(DataFormats.Bitmap)
                    ' When CanPaste is False for bitmaps, nothing is inserted and no message is
                    ' shown.
                    If GetReportTextBox.CanPaste(formatBitmap) Then GetReportTextBox.Paste(formatBitmap)
                End Using
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to insert image. The file was not a valid image.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
        End Using

        ' Skipped on the error path, because Exit Sub leaves before this line.
        UpdateUndoRedoState()
    End Sub

#End Region

#Region " ToolBar "

#Region " KeyStateDisplay "

    ''' <summary>
    ''' Refreshes all three keyboard labels together. Each helper calls Me.Refresh itself, so the
    ''' form repaints once per label.
    ''' </summary>
    Private Sub UpdateStatusIndicators()
        UpdateInsertStatus()
        UpdateNumLockStatus()
        UpdateCapsLockStatus()
    End Sub

    Private Sub UpdateInsertStatus()
        Dim bInsertOn As Boolean

        ' Any nonzero value from GetKeyState for this key code is read as "on".
        bInsertOn = Not (0 = GetKeyState(&H2D))

        If (bInsertOn) Then

            ' When on the right status label shows "INS", and when off "OVR", so the label is
            ' never empty.
            GetStatusLabelRight.Text = "INS"

        Else
            GetStatusLabelRight.Text = "OVR"

        End If

        Me.Refresh()
    End Sub

    Private Sub UpdateNumLockStatus()
        Dim bInsertOn As Boolean

        ' The variable name is reused from UpdateInsertStatus. Here it holds the state of this key
        ' code, and a nonzero result shows "NUM" in cOverTypeLbl.
        bInsertOn = Not (0 = GetKeyState(&H90))

        If (bInsertOn) Then

            cOverTypeLbl.Text = "NUM"

        Else
            cOverTypeLbl.Text = String.Empty

        End If

        Me.Refresh()
    End Sub
    Private Sub UpdateCapsLockStatus()
        Dim bInsertOn As Boolean

        ' A nonzero result shows "CAPS" in kOverTypeLbl, and zero blanks the label.
        bInsertOn = Not (0 = GetKeyState(&H14))

        If (bInsertOn) Then

            kOverTypeLbl.Text = "CAPS"

        Else
            kOverTypeLbl.Text = String.Empty

        End If

        Me.Refresh()
    End Sub

#End Region
#Region " UpdateButtons "

    ''' <summary>
    ''' Keeps two pairs of controls in step with the box. GetToolButton09 and ReportMenuItem07, the
    ''' controls OnUndoClicked handles, follow CanUndo. GetToolButton10 and ReportMenuItem08, which
    ''' OnRedoClicked handles, follow CanRedo.
    ''' </summary>
    Private Sub UpdateUndoRedoState()
        ' Check the undo/redo state
        If GetReportTextBox.CanUndo = True Then
            GetToolButton09.Enabled = True
            ReportMenuItem07.Enabled = True
        Else
            GetToolButton09.Enabled = False
            ReportMenuItem07.Enabled = False
        End If

        If GetReportTextBox.CanRedo = True Then
            GetToolButton10.Enabled = True
            ReportMenuItem08.Enabled = True
        Else
            GetToolButton10.Enabled = False
            ReportMenuItem08.Enabled = False
        End If
    End Sub

#End Region
#Region " Key_Press "

    ''' <summary>
    ''' Sends KeyValue through keybd_event twice with the same second argument. The second call adds
    ''' the &amp;H2 bit to the flags.
    ''' </summary>
    Private Sub PressKey(ByVal KeyValue As Keys)
        'Simulate the keyboard by sending the Key
        keybd_event(KeyValue, &H45, &H1, 0)
        keybd_event(KeyValue, &H45, &H1 Or &H2, 0)
    End Sub
#End Region

#Region " File "
#Region " New "

    ''' <summary>
    ''' When the text is modified, Yes saves it and clears it once saved, and No leaves everything
    ''' unchanged. The path and caption are reset only when the text was cleared.
    ''' </summary>
    Private Sub OnNewClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportMenuItem.Click, ToolButton01.Click
        ' Prompt if the file has been modified
        If (GetReportTextBox.Modified) Then
            ' Yes saves, and No cancels the New command without touching the text.
            Dim dResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("You have altered the loaded view-settings of this form. Any changes did not affect any other part of the Universal Converter. Would you like to save your changes?", "Universal Converter - Warning!", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If dResult = Windows.Forms.DialogResult.Yes Then
                ' Passing False means a document that already has a path is saved there with no
                ' dialog.
                SaveDocument(False)
                ' A cancelled or failed save leaves the text modified, and then it is kept.
                If GetReportTextBox.Modified Then Exit Sub
                With GetReportTextBox
                    ' Clearing Rtf, Text and the caret's bullet format before Clear means the
                    ' empty box does not keep a list format from the old content.
                    .Rtf = String.Empty
                    .Text = String.Empty
                    .SelectionBullet = False
                    .SelectionStart = 0
                    .SelectionLength = 0
                    .Clear()
                End With
                UpdateUndoRedoState()
            Else
                Exit Sub
            End If
        Else
            With GetReportTextBox
                .Rtf = String.Empty
                .Text = String.Empty
                .SelectionBullet = False
                .SelectionStart = 0
                .SelectionLength = 0
                .Clear()
            End With
            UpdateUndoRedoState()
        End If
        ' Reached after either branch clears the text. From here on the next Save opens the Save
        ' As dialog, because the path is empty.
        _currentFilePath = String.Empty
        Me.Text = "Rich Text Edior"
    End Sub

#End Region
#Region " Open "

    ''' <summary>
    ''' Opening goes ahead only without changes or after Yes and a successful save. No keeps the
    ''' current text.
    ''' </summary>
    Private Sub OnOpenClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintMenuItem.Click, ToolButton02.Click
        ' Prompt if the file has been modified
        If (GetReportTextBox.Modified) Then
            Dim dResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("You have altered the loaded view-settings of this form. Any changes did not affect any other part of the Universal Converter. Would you like to save your changes?", "Universal Converter - Warning!", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dResult = Windows.Forms.DialogResult.Yes Then
                SaveDocument(False)
                ' SaveDocument leaves Modified set on cancel or failure, so in that case the open
                ' is abandoned and the current text stays.
                If Not GetReportTextBox.Modified Then OpenDocument()
            End If
        Else
            OpenDocument()
        End If
    End Sub

#End Region
#Region " Save "

    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click, ToolButton03.Click
        ' A plain Save reuses _currentFilePath when one exists. Otherwise SaveDocument asks for a
        ' name.
        SaveDocument(False)
    End Sub

#End Region
#Region " SaveAS "

    Private Sub OnSaveAsClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingsMenuItem.Click
        ' Passing True always shows the dialog, even when a current path exists.
        SaveDocument(True)
    End Sub

#End Region
#Region " Exit "

    Private Sub OnExitClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem06.Click
        Me.Close()
    End Sub

#End Region
#End Region

#Region " Edit/Type "
#Region " Select All "

    ''' <summary>
    ''' The Edit commands below report any exception from the box in a message box instead of
    ''' letting it propagate.
    ''' </summary>
    Private Sub OnSelectAllClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem10.Click
        Try
            GetReportTextBox.SelectAll()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Select All.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region
#Region " Copy "

    Private Sub OnCopyClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem13.Click, ToolButton07.Click, ReportMenuItem55.Click
        Try
            GetReportTextBox.Copy()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Copy.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region
#Region " Cut "

    Private Sub OnCutClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem12.Click, ToolButton06.Click, ReportMenuItem54.Click
        Try
            ' Cut changes the text but, unlike Paste, does not call UpdateUndoRedoState here.
            GetReportTextBox.Cut()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Cut.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region
#Region " Pastes "

    Private Sub OnPasteClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem14.Click, ToolButton08.Click, ReportMenuItem56.Click
        Try
            GetReportTextBox.Paste()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error: Unable to Paste.", "Universal Converter - Warning!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            ' Exit Sub skips the undo refresh when the paste failed.
            Exit Sub
        End Try
        UpdateUndoRedoState()

    End Sub

#End Region
#Region " FontStyle "

    ''' <summary>
    ''' Lets the user pick a font for the selection, then syncs the font-name picker and the size
    ''' combo with the result before calling UpdateAll.
    ''' </summary>
    Private Sub OnFontDialogClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem20.Click
        Using fontDialog As New System.Windows.Forms.FontDialog

            With fontDialog
                ' Set the dialog's font to the current selection (if any)
                If (GetReportTextBox.SelectionFont Is Nothing = False) Then
                    ' RichTextBox.SelectionFont is Nothing when the selection mixes fonts, and
                    ' then the dialog opens with no preset font.
                    .Font = GetReportTextBox.SelectionFont
                Else
                    .Font = Nothing
                End If

                ' Cancel leaves the selection, the pickers and the undo controls unchanged.
                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                GetReportTextBox.SelectionFont = .Font

                'update the Style combo AFTER the font is changed 
                Try
                    'in some cases rtb.SelectionFont.Name is an unrecognized fontname NOT in 
                    'styleCombo and raises an error when setting styleCombo.SelectedItem = text 
                    GetFontPicker.SelectedItem = GetReportTextBox.SelectionFont.Name
                Catch rtbex As Exception
                    ' Any failure to select the name leaves the picker with no selected item
                    ' rather than raising an error.
                    GetFontPicker.SelectedItem = Nothing
                End Try

                'update the Size Combo by setting its text to the fonts size even if it doesn't exist--making it unique 
                GetComboSelector.Text = CStr(CInt(GetReportTextBox.SelectionFont.Size))
                UpdateAll()
            End With
        End Using
        UpdateUndoRedoState()

    End Sub

#End Region
#Region " Bold "

    ''' <summary>
    ''' Bold is turned on or off based on the opposite of the clicked control's current Checked
    ''' state. A sender that is neither a ToolStripButton nor a ToolStripMenuItem leaves style
    ''' False, which removes bold.
    ''' </summary>
    Private Sub ToggleBold(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton15.Click, ReportMenuItem17.Click, ReportMenuItem58.Click
        Dim style As Boolean = False

        'Determine whether the button or a menu item was clicked
        'and set the boldness appropriately
        If TypeOf sender Is ToolStripButton Then
            style = Not CType(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            style = Not CType(sender, ToolStripMenuItem).Checked
        End If

        If style = True Then
            ' Set the selection's style bold
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = True
            cs.Italic = GetToolButton16.Checked
            cs.Underline = GetToolButton17.Checked
            cs.Strikeout = GetToolButton18.Checked

            GetReportTextBox.SelectionCharStyle = cs
            ' Update the bold state for the button
            GetToolButton15.Checked = True
            ReportMenuItem17.Checked = True
            ReportMenuItem58.Checked = True
        Else
            ' Set the selection's style not bold
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = False
            cs.Italic = GetToolButton16.Checked
            cs.Underline = GetToolButton17.Checked
            cs.Strikeout = GetToolButton18.Checked

            GetReportTextBox.SelectionCharStyle = cs
            ' Update the bold state for the button
            GetToolButton15.Checked = False
            ReportMenuItem17.Checked = False
            ReportMenuItem58.Checked = False
        End If

        UpdateUndoRedoState()
    End Sub

#End Region
#Region " Italic "

    ''' <summary>
    ''' Follows the same pattern as ToggleBold. The new italic value is the opposite of the sender's
    ''' Checked state, and the other three flags come from GetToolButton15, 17 and 18.
    ''' </summary>
    Private Sub ToggleItalic(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton16.Click, ReportMenuItem18.Click, ReportMenuItem59.Click
        Dim style As Boolean = False

        'Determine whether the button or a menu item was clicked
        'and set the italicness appropriately
        If TypeOf sender Is ToolStripButton Then
            style = Not CType(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            style = Not CType(sender, ToolStripMenuItem).Checked
        End If

        If style = True Then
            ' Set the selection's style italic
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = GetToolButton15.Checked
            cs.Italic = True
            cs.Underline = GetToolButton17.Checked
            cs.Strikeout = GetToolButton18.Checked

            GetReportTextBox.SelectionCharStyle = cs
            ' The controls updated here are GetToolButton16, tsbItalic2 and ReportMenuItem59.
            GetToolButton16.Checked = True
            tsbItalic2.Checked = True
            ReportMenuItem59.Checked = True
        Else
            ' Set the selection's style not italic
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = GetToolButton15.Checked
            cs.Italic = False
            cs.Underline = GetToolButton17.Checked
            cs.Strikeout = GetToolButton18.Checked

            GetReportTextBox.SelectionCharStyle = cs
            GetToolButton16.Checked = False
            tsbItalic2.Checked = False
            ReportMenuItem59.Checked = False
        End If

        UpdateUndoRedoState()
    End Sub

#End Region
#Region " Underline "

    ''' <summary>
    ''' Follows the same pattern as ToggleBold, with the new underline value computed from the
    ''' sender and the other flags read from GetToolButton15, 16 and 18.
    ''' </summary>
    Private Sub ToggleUnderline(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnderlineMenuItem.Click, ToolButton17.Click, ReportMenuItem19.Click
        Dim style As Boolean = False

        'Determine whether the button or a menu item was clicked
        'and set the underlineness appropriately
        If TypeOf sender Is ToolStripButton Then
            style = Not CType(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            style = Not CType(sender, ToolStripMenuItem).Checked
        End If

        If style = True Then
            ' Set the selection's style underline
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = GetToolButton15.Checked
            cs.Italic = GetToolButton16.Checked
            cs.Underline = True
            cs.Strikeout = GetToolButton18.Checked

            GetReportTextBox.SelectionCharStyle = cs
            ' The controls updated here are GetToolButton17, tsbUnderline2 and ReportMenuItem60.
            GetToolButton17.Checked = True
            tsbUnderline2.Checked = True
            ReportMenuItem60.Checked = True
        Else
            ' Set the selection's style not underline
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = GetToolButton15.Checked
            cs.Italic = GetToolButton16.Checked
            cs.Underline = False
            cs.Strikeout = GetToolButton18.Checked

            GetReportTextBox.SelectionCharStyle = cs
            GetToolButton17.Checked = False
            tsbUnderline2.Checked = False
            ReportMenuItem60.Checked = False
        End If

        UpdateUndoRedoState()
    End Sub

#End Region
#Region " StrikeOut "

    ''' <summary>
    ''' Follows the same pattern as ToggleBold, with strikeout computed from the sender and the
    ''' other three flags read from GetToolButton15, 16 and 17.
    ''' </summary>
    Private Sub ToggleStrikeout(ByVal sender As Object, ByVal e As System.EventArgs) Handles StrikeoutMenuItem.Click, ToolButton18.Click, ReportMenuItem21.Click
        Dim style As Boolean = False

        'Determine whether the button or a menu item was clicked
        'and set the strikeout appropriately
        If TypeOf sender Is ToolStripButton Then
            style = Not CType(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            style = Not CType(sender, ToolStripMenuItem).Checked
        End If

        If style = True Then
            ' Set the selection's style Strikeout
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = GetToolButton15.Checked
            cs.Italic = GetToolButton16.Checked
            cs.Underline = GetToolButton17.Checked
            cs.Strikeout = True

            GetReportTextBox.SelectionCharStyle = cs
            ' The controls updated here are GetToolButton18, ReportMenuItem21 and
            ' contextStrikeOutMenuItem.
            GetToolButton18.Checked = True
            ReportMenuItem21.Checked = True
            contextStrikeOutMenuItem.Checked = True
        Else
            ' Set the selection's style not Strikeout
            Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = GetReportTextBox.SelectionCharStyle
            cs.Bold = GetToolButton15.Checked
            cs.Italic = GetToolButton16.Checked
            cs.Underline = GetToolButton17.Checked
            cs.Strikeout = False

            GetReportTextBox.SelectionCharStyle = cs
            GetToolButton18.Checked = False
            ReportMenuItem21.Checked = False
            contextStrikeOutMenuItem.Checked = False
        End If

        UpdateUndoRedoState()
    End Sub

#End Region
#Region " Default Style "

    ''' <summary>
    ''' Resets the selection to Consolas 13, black on white, the same font OpenDocument uses for
    ''' non-RTF files. The toolbar style check states are not changed.
    ''' </summary>
    Private Sub ClearFormatting(ByVal sender As Object, ByVal e As System.EventArgs) Handles DefaultFormatMenuItem.Click
        Dim font As System.Drawing.Font = New System.Drawing.Font("Consolas", 13, System.Drawing.FontStyle.Regular)

        GetReportTextBox.SelectionFont = font
        GetReportTextBox.SelectionColor2 = System.Drawing.Color.Black
        GetReportTextBox.SelectionBackColor = System.Drawing.Color.White

        UpdateUndoRedoState()
    End Sub

#End Region
#Region " UnDo/ReDo "

    Private Sub OnUndoClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem07.Click, ToolButton09.Click
        ' Undo and Redo change what is available in the other direction, so the controls are
        ' refreshed after each call.
        GetReportTextBox.Undo()
        UpdateUndoRedoState()

    End Sub
    Private Sub OnRedoClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportMenuItem08.Click, ToolButton10.Click
        GetReportTextBox.Redo()
        UpdateUndoRedoState()
    End Sub

#End Region
#Region " Bullets "

    ''' <summary>
    ''' Turns bullets on or off for the selected paragraphs, based on the opposite of the sender's
    ''' Checked state. A sender of another type leaves Style False, which turns the list off.
    ''' </summary>
    Private Sub ToggleBulletList(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportButton45.Click, ReportMenuItem49.Click
        ' Should we turn list on or off?
        Dim Style As Boolean

        'Determine whether the button or a menu item was clicked
        If TypeOf sender Is ToolStripButton Then
            Style = Not CType(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            Style = Not CType(sender, ToolStripMenuItem).Checked
        End If

        Try
            If Style = True Then 'turn list "on"
                ReportButton45.Checked = True
                ' ReportButton44 is unchecked in both branches, so it is never left checked
                ' alongside ReportButton45.
                ReportButton44.Checked = False
                ' Set list type on selection to bullets
                Dim PL As New RichTextExtensions.AdvancedRichTextBox.ParaListStyle
                PL.Type = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListType.LT_BULLET
                PL.Style = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListStyle.LS_NOLIST
                ' Bullets are applied through SelectionListType with Type LT_BULLET and Style
                ' LS_NOLIST.
                GetReportTextBox.SelectionListType = PL
            Else 'turn Bullets List "off"
                ReportButton45.Checked = False
                ReportButton44.Checked = False
                ' Set list type on selection to NONE NO LISTS
                Dim PL As New RichTextExtensions.AdvancedRichTextBox.ParaListStyle
                PL.Type = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListType.LT_NONE
                ' Only Type is set for the off case.
                GetReportTextBox.SelectionListType = PL
            End If
        Catch ex As Exception
        End Try
        ' Exceptions from SelectionListType are swallowed without a message, but the check states
        ' set above stay changed and the undo state is still refreshed.
        UpdateUndoRedoState()
    End Sub

#End Region
#End Region

#End Region
End Class
