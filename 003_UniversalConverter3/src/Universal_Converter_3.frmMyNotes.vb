' Keeps plain-text notes as files named "Note - <name>.note" in a "My Saved Notes" folder under
' the user's Documents, lists them by name in lstNotes and edits the selected one in tbNotes. Note
' text is read from disk only in SelectedNoteChanged, which sets m_CurrentNoteName for a selected
' entry and clears it and the editor when nothing is selected. FillListNotes always ends with
' nothing selected, so every caller that wants a note shown reselects it by name afterwards. New,
' close and save share the same state: the current name and the editor's IsModified flag.
Imports System.IO
Imports DevExpress.XtraEditors

Public Class frmMyNotes

    ''' <summary>
    ''' Name of the note shown in the editor, without prefix or extension; empty means the text has
    ''' no file yet, so the next save asks for a name.
    ''' </summary>
    Private m_CurrentNoteName As String = String.Empty

    Private Sub AddNote(sender As Object, e As EventArgs) Handles tsbSave.Click
        'Adds/replaces a Saved Note
        Dim saved As Boolean = False
        ' With no current name the modal frmNoteName supplies one, trimmed; cancelling that dialog
        ' leaves saved False and the edits in place.
        If String.IsNullOrEmpty(m_CurrentNoteName) = True Then
            'New note to be saved
            Dim objModalForm As New frmNoteName
            Dim result As DialogResult = objModalForm.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
                'Add (Save) new note
                saved = AddNote_InternalFunction(objModalForm.tbNoteName.Text.Trim)
            End If
        Else
            'Save Existed note
            saved = AddNote_InternalFunction(m_CurrentNoteName)
        End If
        ' Nothing was written: the edits stay in the editor and still count as changed.
        If saved = False Then Exit Sub
        'Maintain Selected note if was selected
        Dim stOldName As String = m_CurrentNoteName
        ' m_CurrentNoteName now holds the name just written, for example "Shopping" for a new
        ' note. It is copied first because FillListNotes resets the selection, which runs
        ' SelectedNoteChanged and empties the field.
        FillListNotes()
        ' Reselecting by name runs SelectedNoteChanged again, which reloads the saved file,
        ' restores m_CurrentNoteName and enables Delete and Rename.
        lstNotes.SelectedItem = stOldName
        ' The reloaded text now matches the file, so New and closing will not ask to save it
        ' again.
        tbNotes.IsModified = False
    End Sub

    Private Function AddNote_InternalFunction(ByVal NoteName As String) As Boolean
        'Create folder if not exist
        If Directory.Exists(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes")) = False Then
            ' LoadNotes creates this folder too; it is checked again here in case it was removed
            ' while the form was open.
            My.Computer.FileSystem.CreateDirectory(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes"))
        End If

        Try 'Save text to file
            ' The False argument overwrites rather than appends, so saving under a name that
            ' already exists replaces that note's text.
            My.Computer.FileSystem.WriteAllText(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes",
                                                              "Note - " & NoteName & ".note"),
                                                                tbNotes.Text, False)
            XtraMessageBox.Show("Note was saved succesfully", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The name is taken only after the write succeeds, so a failed first save leaves the
            ' note unnamed and the next save asks again.
            m_CurrentNoteName = NoteName
            Return True
        Catch ex As Exception
            XtraMessageBox.Show("Unexpected error while saving note." & vbNewLine &
                                "Perhaps access was denied to the file.",
                                "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Private Sub NewNote()
        'Opens a new blank note
        'Ask to save previous opened if something changed
        If tbNotes.IsModified = True Then
            ' Yes runs the save handler through the toolbar button; Cancel leaves everything as it
            ' is; Yes and No both go on to clear the editor.
            Select Case XtraMessageBox.Show("Do you want to save the changes in your note?", "Universal Converter 3", MessageBoxButtons.YesNoCancel)
                Case Windows.Forms.DialogResult.Yes
                    'Save current note
                    tsbSave.PerformClick()
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If
        'No changes made or previous note has changed
        lstNotes.SelectedIndex = -1
        ' Clearing the selection runs SelectedNoteChanged, which empties the current name; the
        ' text is cleared here as well for the case where nothing was selected and the handler did
        ' not run.
        tbNotes.Text = String.Empty
    End Sub

    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        NewNote()
    End Sub

    Private Sub SelectedNoteChanged(sender As Object, e As EventArgs) Handles lstNotes.SelectedIndexChanged
        ' Reached from FillListNotes, NewNote, DeleteNote and closing as well as from user clicks,
        ' so an empty selection always wipes the name and the editor text.
        If lstNotes.SelectedIndex = -1 Then 'No note
            m_CurrentNoteName = String.Empty
            tbNotes.Text = String.Empty
            'Disable buttons
            tsbDelete.Enabled = False
            tsbRename.Enabled = False
        Else 'Valid note
            Dim FilePath As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes",
                                                      "Note - " & lstNotes.SelectedItem.ToString & ".note")
            Dim file As New System.IO.FileInfo(FilePath)
            ' The file may have been removed outside the program; FillListNotes rebuilds the list
            ' and its empty selection runs this handler again through the no-note branch.
            If file.Exists = False Then
                XtraMessageBox.Show("The selected note was deleted." & vbNewLine &
                                    "Its link will be removed from the notes list.", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                FillListNotes()
                Exit Sub
            End If
            m_CurrentNoteName = lstNotes.SelectedItem.ToString
            ' The path is rebuilt from the same prefix and extension that AddNote_InternalFunction
            ' uses, so the list name maps back to exactly one file.
            tbNotes.Text = My.Computer.FileSystem.ReadAllText(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes",
                                                      "Note - " & m_CurrentNoteName & ".note"))
            'Enable buttons
            tsbDelete.Enabled = True
            tsbRename.Enabled = True
        End If
        'Disable-Enable Cut-Copy
        tsbCut.Enabled = tbNotes.SelectionLength > 0
        tsbCopy.Enabled = tbNotes.SelectionLength > 0
        ' Paste also requires the editor to have focus here, while the other handlers check only
        ' the clipboard.
        tsbPaste.Enabled = If(tbNotes.Focused AndAlso Clipboard.ContainsText, True, False)
    End Sub

    Private Sub FillListNotes()
        'Fill the listbox with the saved notes files
        lstNotes.Items.Clear()
        ' Without the folder the list simply stays empty.
        If My.Computer.FileSystem.GetDirectoryInfo(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes")).Exists = False Then Exit Sub
        ' SearchAllSubDirectories also lists .note files in subfolders, shown by file name only.
        For Each strNoteFilePath As String In My.Computer.FileSystem.GetFiles(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments,
                                                                                            "My Saved Notes"),
                                                                                            Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories,
                                                                                            "*.note")
            ' Cuts the 7-character "Note - " prefix and the 5-character ".note" extension: "Note -
            ' Shopping.note" has length 20, so Substring(7, 8) gives "Shopping".
            lstNotes.Items.Add(My.Computer.FileSystem.GetFileInfo(strNoteFilePath).Name.Substring(7,
                                                                                                      My.Computer.FileSystem.GetFileInfo(strNoteFilePath).Name.Length - 12))
        Next
        ' Callers depend on this reset; it leaves no note loaded until something is selected
        ' again.
        lstNotes.SelectedIndex = -1
    End Sub

    Private Sub LoadNotes(sender As Object, e As EventArgs) Handles MyBase.Load
        'Create Notes folder if not exist
        If Directory.Exists(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes")) = False Then
            My.Computer.FileSystem.CreateDirectory(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes"))
        End If
        'Fill the listbox with the saved notes files
        FillListNotes()
        If lstNotes.Items.Count = 0 Then
            ' Placeholder text with an empty current name; the IsModified reset below keeps it
            ' from triggering a save prompt, and saving it would ask for a name.
            tbNotes.Text = "[No saved notes]"
        Else
            ' Selecting the first entry loads it through SelectedNoteChanged.
            lstNotes.SelectedIndex = 0
        End If
        tbNotes.DeselectAll()
        tbNotes.IsModified = False
        'Disable-Enable Cut-Copy
        tsbCut.Enabled = tbNotes.SelectionLength > 0
        tsbCopy.Enabled = tbNotes.SelectionLength > 0
        tsbPaste.Enabled = My.Computer.Clipboard.ContainsText
    End Sub

    Private Sub SaveChanges(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'On closing note, ask to save if needed
        If tbNotes.IsModified = True Then
            ' Only Yes or No is offered and e.Cancel is never set, so the form always closes; Yes
            ' saves first through the toolbar button.
            Select Case XtraMessageBox.Show("Do you want to save the changes in your note?", "Universal Converter 3", MessageBoxButtons.YesNo)
                Case Windows.Forms.DialogResult.Yes
                    'Save current note
                    tsbSave.PerformClick()
                    ' Clearing the selection after the save empties the current name through
                    ' SelectedNoteChanged.
                    lstNotes.SelectedIndex = -1
                    tbNotes.Text = String.Empty
            End Select
        End If
    End Sub

    Private Sub DeleteNote(sender As Object, e As EventArgs) Handles tsbDelete.Click
        'Deletes an existing note
        If lstNotes.SelectedIndex = -1 Then
            XtraMessageBox.Show("Please select a note first.", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If XtraMessageBox.Show("Are you sure you want to delete note: " & lstNotes.SelectedItem.ToString & " ?", "Universal Converter 3", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Try
                ' A missing file is reported the same way as in SelectedNoteChanged, then the list
                ' is rebuilt.
                My.Computer.FileSystem.DeleteFile(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes",
                                                          "Note - " & lstNotes.SelectedItem.ToString & ".note"))
            Catch ex As FileNotFoundException
                XtraMessageBox.Show("The selected note was deleted." & vbNewLine &
                                    "Its link will be removed from the notes list.", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                FillListNotes()
                Exit Sub
            End Try
            ' The rebuild drops the deleted entry and clears the selection, which empties the
            ' editor through SelectedNoteChanged.
            FillListNotes()
            lstNotes.SelectedIndex = -1
            m_CurrentNoteName = String.Empty
        End If
    End Sub

    Private Sub RenameNote(sender As Object, e As EventArgs) Handles tsbRename.Click
        'Renames an existing note
        If lstNotes.SelectedIndex = -1 Then
            XtraMessageBox.Show("Please select a note first.", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim objModalForm As New frmNoteName
        Dim strOldName As String = lstNotes.SelectedItem.ToString
        objModalForm.tbNoteName.Text = strOldName 'Current note name
        ' The file is checked before the name dialog opens, so a note removed outside the program
        ' is dropped from the list instead of being renamed.
        Dim FoundOldFile As Boolean = My.Computer.FileSystem.GetFileInfo(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes",
                                                                 "Note - " & lstNotes.SelectedItem.ToString & ".note")).Exists
        If FoundOldFile = False Then
            XtraMessageBox.Show("The selected note was deleted." & vbNewLine &
                                "Its link will be removed from the notes list.", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            FillListNotes() 'Refresh Note List
            Exit Sub
        End If
        Dim result As DialogResult = objModalForm.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            Try
                Dim strNewName As String = objModalForm.tbNoteName.Text.Trim
                ' An unchanged name needs no rename; Exit Sub inside Try simply leaves the method.
                If strNewName = lstNotes.SelectedItem.ToString Then Exit Sub
                ' RenameFile takes only the new file name, so the note stays in the same folder;
                ' any failure lands in the Catch below.
                My.Computer.FileSystem.RenameFile(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "My Saved Notes",
                                                          "Note - " & lstNotes.SelectedItem.ToString & ".note"),
                                                  "Note - " & strNewName & ".note")
                FillListNotes()
                ' Selecting the new name reloads the note's text from the renamed file and sets it
                ' as the current note.
                lstNotes.SelectedItem = objModalForm.tbNoteName.Text.Trim
            Catch ex As Exception
                XtraMessageBox.Show("Unexpected error while renaming note." & vbNewLine &
                                    "Perhaps access was denied to the file.",
                                    "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Any text change, typed or set by code, refreshes the Cut, Copy and Paste buttons.
    ''' </summary>
    Private Sub isModified(sender As Object, e As EventArgs) Handles tbNotes.TextChanged
        'Disable-Enable Cut-Copy
        tsbCut.Enabled = tbNotes.SelectionLength > 0
        tsbCopy.Enabled = tbNotes.SelectionLength > 0
        tsbPaste.Enabled = My.Computer.Clipboard.ContainsText
    End Sub

    Private Sub tsbCut_Click(sender As Object, e As EventArgs) Handles tsbCut.Click
        Try
            ' Cut and Copy act only on a non-empty selection; Paste below has no such check.
            If tbNotes.SelectionLength > 0 Then
                tbNotes.Cut()
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Unexpected error in Cut Function." & vbNewLine &
                                "Perhaps access was denied to the clipboard.",
                                "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        Try
            If tbNotes.SelectionLength > 0 Then
                tbNotes.Copy()
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Unexpected error in Copy Function." & vbNewLine &
                                "Perhaps access was denied to the clipboard.",
                                "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsbPaste_Click(sender As Object, e As EventArgs) Handles tsbPaste.Click
        Try
            ' Clipboard access can fail, so each clipboard action reports the error instead of
            ' letting it escape the click.
            tbNotes.Paste()
        Catch ex As Exception
            XtraMessageBox.Show("Unexpected error in Paste Function." & vbNewLine &
                                "Perhaps access was denied to the clipboard.",
                                "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting text with the mouse does not change the text, so the buttons are refreshed here as
    ''' well.
    ''' </summary>
    Private Sub tbNotes_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tbNotes.MouseUp
        'Disable-Enable Cut-Copy-Paste
        tsbCut.Enabled = tbNotes.SelectionLength > 0
        tsbCopy.Enabled = tbNotes.SelectionLength > 0
        tsbPaste.Enabled = Clipboard.ContainsText
    End Sub

    ''' <summary>
    ''' Rebuilding the list also clears the selection, so the editor and the current note name are
    ''' emptied through SelectedNoteChanged.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        'Refresh Note List
        FillListNotes()
    End Sub
End Class
