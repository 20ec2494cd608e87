' Handles editing in the template form: saving the rich-text document, inserting an image from
' disk, clearing, clipboard commands, font and bold formatting, and keyboard status labels. Most
' commands act on DocumentBox and then call UpdateUndoRedoState, so the undo and redo buttons and
' menu items match what the box can currently do. SaveTemplate and ClearDocument share the box's
' Modified flag: a save resets it only on success, and the clear path reads it afterwards to learn
' whether the save went through. The status labels are refreshed on each KeyUp of the form.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class frmTemplateEditor
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    ''' <summary>
    ''' Writes the whole document as RTF to templateFile, replacing any earlier contents, since
    ''' StreamWriter opens without append. On any exception it shows a warning and returns before
    ''' Modified is reset, so the document still counts as unsaved; ClearDocument depends on that to
    ''' skip clearing after a failed save.
    ''' </summary>
    Public Sub SaveTemplate()

        Try

            Using SW As New StreamWriter(templateFile)
                SW.Write(DocumentBox.Rtf)
            End Using

        Catch ex As Exception
            XtraMessageBox.Show("An error was encountered while trying to save your template. The error was converted:", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        XtraMessageBox.Show("Template successfully saved", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DocumentBox.Modified = False

    End Sub

    Private Sub PasteImageFromFile()

        ' The filter string pairs one combined entry for bitmap, PNG and JPEG with one entry per
        ' type; the combined one is added first.
        Dim imageTypes As New FileAssociationList()
        Dim imageFilter As New FileFilterBuilder("All Supported Image Formats")
        imageFilter.AddFilter(FileAssociationList.ItemKind.Bitmap)
        imageFilter.AddFilter(FileAssociationList.ItemKind.Png)
        imageFilter.AddFilter(FileAssociationList.ItemKind.Jpeg)
        imageTypes.AddFromSource(imageFilter)
        imageTypes.AddItem(FileAssociationList.ItemKind.Bitmap)
        imageTypes.AddItem(FileAssociationList.ItemKind.Png)
        imageTypes.AddItem(FileAssociationList.ItemKind.Jpeg)

        Using dialog As New OpenFileDialog()

            With dialog
                .Title = "Insert Image"
                .DefaultExt = imageTypes.GetItemPattern(FileAssociationList.ItemKind.Bitmap, True)
                .Filter = imageTypes.ToString()
                ' OpenFileDialog counts filters from one, so this selects the first entry of the
                ' built filter string.
                .FilterIndex = 1
            End With

            If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            If dialog.FileName = String.Empty Then Exit Sub

            Try

                Dim ImageFN As String = dialog.FileName
                ' The image travels through the clipboard so the box's own paste logic embeds it,
                ' which replaces whatever the user had on the clipboard. The Using block disposes
                ' the image once the paste has copied it in.
                Using ImageVar As Image = Image.FromFile(ImageFN)
                    Clipboard.SetDataObject(ImageVar)
                    Dim Format As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)
                    ' If the box refuses bitmap data, nothing is inserted and no message is shown.
                    If DocumentBox.CanPaste(Format) Then
                        DocumentBox.Paste(Format)
                    End If
                End Using

            Catch ex As Exception
                XtraMessageBox.Show("There was an error pasting your image. The error code is as follows: ", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try

        End Using

        'Fire off our UpdateUndoRedoState sub, since it's been long enough for the form to react after losing and regaining focus on the file dialog
        UpdateUndoRedoState()

    End Sub

    '/// ADDITIONAL CODE FOR LABELS
    'This code allows for real-time status updates to the status labels
    Private Sub UpdateStatusIndicators() Handles Me.KeyUp
        ' Each of these calls repaints the form through Refresh, so one key release triggers three
        ' repaints.
        UpdateInsertIndicator()
        UpdateNumLockIndicator()
        UpdateCapsLockIndicator()
    End Sub

    'Get an updated status on our INS key, and display it
    Private Sub UpdateInsertIndicator()
        ' A zero key state shows the upper-case label and any nonzero state the lower-case one;
        ' the NumLock and CapsLock checks below instead show their label only on nonzero.
        If GetKeyState(45) = 0 Then
            GetStatusLabel04.Text = "INS"
        Else
            GetStatusLabel04.Text = "ins"
        End If
        Refresh()

    End Sub

    'Get an updated status on our NumLock key, and display it
    Private Sub UpdateNumLockIndicator()
        If GetKeyState(144) = 0 Then
            GetStatusLabel05.Text = String.Empty
        Else
            GetStatusLabel05.Text = "NUM"
        End If
        Refresh()

    End Sub

    'Get an updated status on our CapsLock key, and display it
    Private Sub UpdateCapsLockIndicator()
        If GetKeyState(20) = 0 Then
            GetStatusLabel06.Text = String.Empty
        Else
            GetStatusLabel06.Text = "CAPS"
        End If
        Refresh()
    End Sub

    ''' <summary>
    ''' Each pair, a toolbar button and a menu item, is enabled exactly when the box reports it can
    ''' undo or redo, so they are always set together.
    ''' </summary>
    Private Sub UpdateUndoRedoState()
        'Check to be sure we can undo without error
        If DocumentBox.CanUndo Then
            GetToolButton08.Enabled = True
            EditUndoMenuItem.Enabled = True
        Else
            GetToolButton08.Enabled = False
            EditUndoMenuItem.Enabled = False
        End If

        'Check to see if we can redo without error
        If DocumentBox.CanRedo Then
            GetToolButton09.Enabled = True
            GetMenuItem122.Enabled = True
        Else
            GetToolButton09.Enabled = False
            GetMenuItem122.Enabled = False
        End If
    End Sub

    Private Sub SendKeyStroke(ByVal vKey As Keys)
        ' The first call sends the key press with flag 1, the second adds the key-up flag to
        ' release it. vKey must fit in a byte; a Keys value carrying modifier bits, such as
        ' Keys.Shift, makes CByte throw OverflowException.
        keybd_event(CByte(vKey), &H45, 1, 0)
        keybd_event(CByte(vKey), &H45, 3, 0)
    End Sub

    Private Sub ClearDocument(sender As Object, e As EventArgs) Handles ToolButton01.Click, MenuItem06.Click
        ' Unsaved changes are cleared on No, or on Yes once the save succeeds. A failed save
        ' returns without touching the document or the title.
        If DocumentBox.Modified = True Then

            'Define the response the user gave
            Dim result As DialogResult = XtraMessageBox.Show("You are about to clear your template. Would you like to save it first?", "Universal Converter 3", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            ' SaveTemplate sets Modified to False only after writing without error, so the test
            ' below distinguishes a successful save from a failed one.
            If result = DialogResult.Yes Then SaveTemplate()

            'If the user chose to go ahead and clear
            If result = DialogResult.No OrElse Not DocumentBox.Modified Then

                'Clear the template
                With DocumentBox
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
            'Otherwise, just clear the damn thing already!
            With DocumentBox
                .Rtf = String.Empty
                .Text = String.Empty
                .SelectionBullet = False
                .SelectionStart = 0
                .SelectionLength = 0
                .Clear()
            End With

            UpdateUndoRedoState()
        End If

        ' Reached only after the document has been cleared, since the refused or failed branch
        ' exits above.
        Me.Text = "Template Editor"

    End Sub

    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles SaveMenuItem2.Click, ToolButton02.Click
        ' Both the menu item and the toolbar button go through the same save, including its
        ' success message and Modified reset.
        SaveTemplate()
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles MenuItem42.Click
        Me.Close()
    End Sub

    Private Sub OnSelectAllClick(sender As Object, e As EventArgs) Handles MenuItem02.Click
        Try
            DocumentBox.SelectAll()

        Catch ex As Exception
            XtraMessageBox.Show("An error occured while trying to Select All. The error is noted below:", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    Private Sub OnCopyClick(sender As Object, e As EventArgs) Handles MenuItem44.Click, ToolButton06.Click, MenuItem33.Click
        Try
            DocumentBox.Copy()

        Catch ex As Exception
            XtraMessageBox.Show("An error occured while trying to Copy. The error is noted below:", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    Private Sub OnCutClick(sender As Object, e As EventArgs) Handles MenuItem03.Click, ToolButton05.Click, MenuItem32.Click
        Try
            DocumentBox.Cut()

        Catch ex As Exception
            XtraMessageBox.Show("An error occured while trying to Cut. The error is noted below:", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    Private Sub OnPasteClick(sender As Object, e As EventArgs) Handles MenuItem05.Click, ToolButton07.Click, MenuItem34.Click
        Try
            ' Pastes in whatever format the clipboard offers; undo state is refreshed only after a
            ' paste that did not throw.
            DocumentBox.Paste()

        Catch ex As Exception
            XtraMessageBox.Show("An error occured while trying to Paste. The error is noted below:", "Universal Converter 3", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        UpdateUndoRedoState()
    End Sub

    Private Sub OnFontClick(sender As Object, e As EventArgs) Handles MenuItem10.Click
        Using Fonts As New FontDialog
            With Fonts

                ' SelectionFont is Nothing when the selection mixes fonts, so the dialog then
                ' opens without a preset font.
                If DocumentBox.SelectionFont IsNot Nothing Then
                    .Font = DocumentBox.SelectionFont
                Else
                    .Font = Nothing
                End If

                ' Cancelling leaves the Using block, disposing the dialog and skipping the undo
                ' refresh at the end.
                If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                DocumentBox.SelectionFont = Fonts.Font
                Try
                    ' If setting the picker to the font name throws, the picker is left with no
                    ' selection instead of stopping the handler.
                    GetFontPicker.SelectedItem = DocumentBox.SelectionFont.Name
                Catch ex As Exception
                    GetFontPicker.SelectedItem = Nothing
                End Try

                ' CInt rounds to the nearest whole size, half to even, so 10.5 shows as 10 and
                ' 11.5 as 12.
                FontSizeEdit.Text = CStr(CInt(DocumentBox.SelectionFont.Size))
                UpdateAll()
            End With
        End Using

        'Fire off our UpdateUndoRedoState sub, since it's been long enough for the form to react after losing and regaining focus on the font dialog
        UpdateUndoRedoState()

    End Sub

    Private Sub OnStyleToggleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton14.Click, MenuItem07.Click, MenuItem35.Click
        Dim NewState = False

        If TypeOf sender Is ToolStripButton Then
            ' The new bold state is the opposite of the clicked control's current check mark; a
            ' sender of any other type leaves it False, which removes bold. For example, a checked
            ' toolbar button gives False.
            NewState = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            NewState = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If

        If NewState Then
            ' Only bold follows the click; italic, underline and strikeout are copied from their
            ' toolbar buttons, so those buttons' check marks override whatever the selection had.
            ' The style is read, changed and assigned back so the box applies it.
            Dim Style As RichTextExtensions.AdvancedRichTextBox.CharStyle = DocumentBox.SelectionCharStyle
            Style.Bold = True
            Style.Italic = GetToolButton15.Checked
            Style.Underline = GetToolButton16.Checked
            Style.Strikeout = GetToolButton17.Checked
            DocumentBox.SelectionCharStyle = Style
            ' All three bold controls are set together so the toolbar and both menus show the same
            ' state whichever one was clicked.
            GetToolButton14.Checked = True
            GetMenuItem07.Checked = True
            GetMenuItem35.Checked = True

        Else
            Dim Style As RichTextExtensions.AdvancedRichTextBox.CharStyle = DocumentBox.SelectionCharStyle
            Style.Bold = False
            Style.Italic = GetToolButton15.Checked
            Style.Underline = GetToolButton16.Checked
            Style.Strikeout = GetToolButton17.Checked
            DocumentBox.SelectionCharStyle = Style
            GetToolButton14.Checked = False
            GetMenuItem07.Checked = False
            GetMenuItem35.Checked = False
        End If

        UpdateUndoRedoState()
    End Sub

End Class
