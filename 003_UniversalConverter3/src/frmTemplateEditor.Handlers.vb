' Handles the template editor form's toolbar buttons, menu items and editor events. Each handler
' applies a character, paragraph, list, indent, color or font change to the current selection of
' the rich text editor returned by GetRichTextEditor, or opens a print, find/replace, help or
' insert dialog. A toolbar button and its matching menu items share one handler through the
' Handles clauses, and the toggles set the Checked state of every linked control so the buttons
' and menus agree. Most editing handlers finish with UpdateUndoRedoState so the undo and redo
' controls follow the edit. The IsTemplateLoaded flag is raised while a text color is applied, and
' the font-size handlers do nothing while it is set.
Imports System.ComponentModel
Imports RichTextExtensions
Imports DevExpress.XtraEditors
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class frmTemplateEditor
    Inherits KryptonForm

    ''' <summary>
    ''' The new italic state is the opposite of the clicked control's Checked value. If the sender
    ''' is neither a ToolStripButton nor a ToolStripMenuItem, makeItalic stays False and italic is
    ''' removed. Bold, underline and strikeout are taken from the toolbar buttons' Checked state
    ''' rather than from the selection, so the whole selection gets the toolbar's combined style.
    ''' For example, with ToolButton14 checked and the others clear, clicking an unchecked
    ''' ToolButton15 makes the selection bold italic.
    ''' </summary>
    Private Sub ToggleItalic(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton15.Click, MenuItem08.Click, MenuItem36.Click
        Dim makeItalic As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeItalic = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeItalic = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If
        If makeItalic Then

            ' The style is read, its four flags are overwritten, and it is applied by assigning it
            ' back to SelectionCharStyle.
            Dim style As AdvancedRichTextBox.CharStyle = Me.GetRichTextEditor().SelectionCharStyle
            style.Bold = GetToolButton14().Checked
            style.Italic = True
            style.Underline = GetToolButton16().Checked
            style.Strikeout = GetToolButton17().Checked
            Me.GetRichTextEditor().SelectionCharStyle = style

            ' All three italic controls are updated, whichever one was clicked, so the toolbar and
            ' both menus show the same state.
            GetToolButton15().Checked = True
            GetMenuItem08().Checked = True
            GetMenuItem36().Checked = True
        Else

            Dim style As AdvancedRichTextBox.CharStyle = Me.GetRichTextEditor().SelectionCharStyle
            style.Bold = GetToolButton14().Checked
            style.Italic = False
            style.Underline = GetToolButton16().Checked
            style.Strikeout = GetToolButton17().Checked
            Me.GetRichTextEditor().SelectionCharStyle = style

            GetToolButton15().Checked = False
            GetMenuItem08().Checked = False
            GetMenuItem36().Checked = False
        End If

        ' This runs after the style assignment so the undo and redo controls reflect the
        ' formatting edit just made.
        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Underline uses the same pattern as ToggleItalic. The clicked control's Checked value is
    ''' inverted, and bold, italic and strikeout are taken from ToolButton14, ToolButton15 and
    ''' ToolButton17 so the other flags are not lost when the style is written back.
    ''' </summary>
    Private Sub ToggleUnderline(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton16.Click, MenuItem09.Click, MenuItem37.Click
        Dim makeUnderline As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeUnderline = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeUnderline = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If
        If makeUnderline Then
            Dim style As AdvancedRichTextBox.CharStyle = Me.GetRichTextEditor().SelectionCharStyle
            style.Bold = GetToolButton14().Checked
            style.Italic = GetToolButton15().Checked
            style.Underline = True
            style.Strikeout = GetToolButton17().Checked
            Me.GetRichTextEditor().SelectionCharStyle = style

            ' The toolbar button and both underline menu items are kept in step.
            GetToolButton16().Checked = True
            GetMenuItem09().Checked = True
            GetMenuItem37().Checked = True
        Else
            Dim style As AdvancedRichTextBox.CharStyle = Me.GetRichTextEditor().SelectionCharStyle
            style.Bold = GetToolButton14().Checked
            style.Italic = GetToolButton15().Checked
            style.Underline = False
            style.Strikeout = GetToolButton17().Checked
            Me.GetRichTextEditor().SelectionCharStyle = style

            GetToolButton16().Checked = False
            GetMenuItem09().Checked = False
            GetMenuItem37().Checked = False
        End If

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Strikeout uses the same pattern. Bold, italic and underline come from the toolbar buttons,
    ''' and only the strikeout flag is driven by the click.
    ''' </summary>
    Private Sub ToggleStrikeout(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton17.Click, MenuItem11.Click, MenuItem38.Click
        Dim makeStrike As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeStrike = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeStrike = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If
        If makeStrike Then
            Dim style As AdvancedRichTextBox.CharStyle = Me.GetRichTextEditor().SelectionCharStyle
            style.Bold = GetToolButton14().Checked
            style.Italic = GetToolButton15().Checked
            style.Underline = GetToolButton16().Checked
            style.Strikeout = True
            Me.GetRichTextEditor().SelectionCharStyle = style

            GetToolButton17().Checked = True
            GetMenuItem11().Checked = True
            GetStrikeoutMenuItem().Checked = True
        Else
            Dim style As AdvancedRichTextBox.CharStyle = Me.GetRichTextEditor().SelectionCharStyle
            style.Bold = GetToolButton14().Checked
            style.Italic = GetToolButton15().Checked
            style.Underline = GetToolButton16().Checked
            style.Strikeout = False
            Me.GetRichTextEditor().SelectionCharStyle = style

            GetToolButton17().Checked = False
            GetMenuItem11().Checked = False
            GetStrikeoutMenuItem().Checked = False
        End If

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' The selection is reset to a fixed 13-point regular font, black text and a white background.
    ''' The font face is looked up from the same string table entry that OnEditorLoad uses as the
    ''' empty-document default, so a reset matches a fresh document.
    ''' </summary>
    Private Sub ResetTextFormat(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem39.Click
        Dim rtf As New Font(StringTable.LookupString(73459929), 13, FontStyle.Regular)

        Me.GetRichTextEditor().SelectionFont = rtf
        Me.GetRichTextEditor().SelectionColor2 = Color.Black
        Me.GetRichTextEditor().SelectionBackColor = Color.White

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Undo and redo both refresh the undo/redo controls afterwards, so their enabled state follows
    ''' the editor's history.
    ''' </summary>
    Private Sub UndoEdit(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton08.Click, MenuItem112.Click
        Me.GetRichTextEditor().Undo()
        UpdateUndoRedoState()
    End Sub
    Private Sub RedoEdit(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton09.Click, MenuItem122.Click
        Me.GetRichTextEditor().Redo()
        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Bullets and numbering are exclusive: turning bullets on or off always clears the
    ''' numbered-list button. The Checked states are set before SelectionListType is assigned, and
    ''' any exception from the assignment is discarded, so the buttons keep their new state either
    ''' way.
    ''' </summary>
    Private Sub ToggleBulletList(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton022.Click, MenuItem29.Click
        Dim makeBullets As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeBullets = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeBullets = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If

        Try
            If makeBullets Then
                GetToolButton022().Checked = True
                GetNumberListButton().Checked = False
                ' A bullet list is requested with ListType.Bullet and the ARABIC style value
                ' together.
                Me.GetRichTextEditor().SelectionListType = New AdvancedRichTextBox.ParaListStyle With {.Type = AdvancedRichTextBox.ParaListStyle.ListType.Bullet, .Style = AdvancedRichTextBox.ParaListStyle.ListStyle.ARABIC}
            Else
                GetToolButton022().Checked = False
                GetNumberListButton().Checked = False
                ' Removing the list sets ListType.None and leaves Style at its default.
                Me.GetRichTextEditor().SelectionListType = New AdvancedRichTextBox.ParaListStyle With {.Type = AdvancedRichTextBox.ParaListStyle.ListType.None}
            End If
        Catch ex As Exception
        End Try

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' This mirrors ToggleBulletList. Turning numbering on unchecks the bullet button, and the list
    ''' is created as ListType.Number with upper-case Roman style.
    ''' </summary>
    Private Sub ToggleNumberedList(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton24.Click, MenuItem30.Click
        Dim makeNumbers As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeNumbers = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeNumbers = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If

        Try
            If makeNumbers Then
                GetToolButton022().Checked = False
                GetNumberListButton().Checked = True
                Me.GetRichTextEditor().SelectionListType = New AdvancedRichTextBox.ParaListStyle With {.Type = AdvancedRichTextBox.ParaListStyle.ListType.Number, .Style = AdvancedRichTextBox.ParaListStyle.ListStyle.ROMAN_UCASE}
            Else
                GetToolButton022().Checked = False
                GetNumberListButton().Checked = False
                Me.GetRichTextEditor().SelectionListType = New AdvancedRichTextBox.ParaListStyle With {.Type = AdvancedRichTextBox.ParaListStyle.ListType.None}
            End If
        Catch ex As Exception
        End Try

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Each fixed indent handler writes an absolute SelectionIndent value (0, 5, 10, 15 or 20), not
    ''' an increment, so choosing the same item twice does not indent further.
    ''' </summary>
    Private Sub ClearIndent(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem23.Click
        Me.GetRichTextEditor().SelectionIndent = 0

        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByFive(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem24.Click
        Me.GetRichTextEditor().SelectionIndent = 5

        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByTen(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem25.Click
        Me.GetRichTextEditor().SelectionIndent = 10

        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByFifteen(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem26.Click
        Me.GetRichTextEditor().SelectionIndent = 15

        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByTwenty(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem27.Click
        Me.GetRichTextEditor().SelectionIndent = 20

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' The value comes from the frmCustomIndent text box, and only after the dialog returns OK.
    ''' Blank or whitespace text leaves the indent unchanged but still refreshes the undo state.
    ''' Text such as "12" gives an indent of 12, "12.6" rounds to 13 through CInt, and non-numeric
    ''' text makes CInt throw, which shows the warning instead.
    ''' </summary>
    Private Sub SetCustomIndent(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem28.Click
        Dim FormIndentCustom As New frmCustomIndent

        If FormIndentCustom.ShowDialog() = DialogResult.OK Then
            Try
                If Not String.IsNullOrWhiteSpace(FormIndentCustom.GetTbIndentValue().Text) Then
                    Me.GetRichTextEditor().SelectionIndent = CInt(FormIndentCustom.GetTbIndentValue().Text)
                End If
                UpdateUndoRedoState()
            Catch ex As Exception
                XtraMessageBox.Show(StringTable.LookupString(73452591), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End If
    End Sub
    Private Sub OpenParagraphDialog(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem062.Click, MenuItem31.Click, ToolButton23.Click
        PasteImageFromFile()
    End Sub
    ''' <summary>
    ''' Left alignment is not a toggle. It always applies LEFT, checks the left button and menu
    ''' item, and clears the other three alignment pairs, so exactly one pair is checked.
    ''' </summary>
    Private Sub AlignLeft(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton10.Click, MenuItem19.Click
        Me.GetRichTextEditor().SelectionAlignment = AdvancedRichTextBox.RichTextAlign.LEFT
        GetToolButton10().Checked = True
        GetMenuItem19().Checked = True
        GetToolButton11().Checked = False
        GetMenuItem20().Checked = False
        GetToolButton12().Checked = False
        GetMenuItem21().Checked = False
        GetToolButton13().Checked = False
        GetMenuItem22().Checked = False

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Clicking center while it is already checked falls back to LEFT, not to whatever alignment
    ''' was used before. The right and justify pairs are cleared in both branches.
    ''' </summary>
    Private Sub ToggleCenterAlign(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton11.Click, MenuItem20.Click
        Dim makeAlignCenter As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeAlignCenter = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeAlignCenter = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If
        If makeAlignCenter Then
            Me.GetRichTextEditor().SelectionAlignment = AdvancedRichTextBox.RichTextAlign.CENTER
            GetToolButton10().Checked = False
            GetMenuItem19().Checked = False
            GetToolButton11().Checked = True
            GetMenuItem20().Checked = True
        Else
            Me.GetRichTextEditor().SelectionAlignment = AdvancedRichTextBox.RichTextAlign.LEFT
            GetToolButton10().Checked = True
            GetMenuItem19().Checked = True
            GetToolButton11().Checked = False
            GetMenuItem20().Checked = False
        End If
        ' The pairs this toggle does not own are cleared unconditionally to keep the
        ' one-alignment-checked rule.
        GetToolButton12().Checked = False
        GetMenuItem21().Checked = False
        GetToolButton13().Checked = False
        GetMenuItem22().Checked = False

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Right alignment follows the center toggle's pattern. Turning it off reverts to LEFT, and the
    ''' center and justify pairs are always cleared.
    ''' </summary>
    Private Sub ToggleRightAlign(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton12.Click, MenuItem21.Click
        Dim makeAlignRight As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeAlignRight = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeAlignRight = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If
        If makeAlignRight Then
            Me.GetRichTextEditor().SelectionAlignment = AdvancedRichTextBox.RichTextAlign.RIGHT
            GetToolButton10().Checked = False
            GetMenuItem19().Checked = False
            GetToolButton12().Checked = True
            GetMenuItem21().Checked = True
        Else
            Me.GetRichTextEditor().SelectionAlignment = AdvancedRichTextBox.RichTextAlign.LEFT
            GetToolButton10().Checked = True
            GetMenuItem19().Checked = True
            GetToolButton12().Checked = False
            GetMenuItem21().Checked = False
        End If
        GetToolButton11().Checked = False
        GetMenuItem20().Checked = False
        GetToolButton13().Checked = False
        GetMenuItem22().Checked = False

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Justify follows the same pattern. Turning it off reverts to LEFT, and the center and right
    ''' pairs are always cleared.
    ''' </summary>
    Private Sub ToggleJustify(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton13.Click, MenuItem22.Click
        Dim makeAlignJustify As Boolean = False
        If TypeOf sender Is ToolStripButton Then
            makeAlignJustify = Not DirectCast(sender, ToolStripButton).Checked
        ElseIf TypeOf sender Is ToolStripMenuItem Then
            makeAlignJustify = Not DirectCast(sender, ToolStripMenuItem).Checked
        End If
        If makeAlignJustify Then
            Me.GetRichTextEditor().SelectionAlignment = AdvancedRichTextBox.RichTextAlign.JUSTIFY
            GetToolButton10().Checked = False
            GetMenuItem19().Checked = False
            GetToolButton13().Checked = True
            GetMenuItem22().Checked = True
        Else
            Me.GetRichTextEditor().SelectionAlignment = AdvancedRichTextBox.RichTextAlign.LEFT
            GetToolButton10().Checked = True
            GetMenuItem19().Checked = True
            GetToolButton13().Checked = False
            GetMenuItem22().Checked = False
        End If
        GetToolButton11().Checked = False
        GetMenuItem20().Checked = False
        GetToolButton12().Checked = False
        GetMenuItem21().Checked = False

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' The size is applied only when the picker text is non-empty and IsTemplateLoaded is False.
    ''' The text is trimmed and converted with CSng, so " 14 " gives 14.0, and the selection keeps
    ''' its current font family from SelectionFont2.Name.
    ''' </summary>
    Private Sub ApplyFontSize(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox01.SelectedIndexChanged
        If Not String.IsNullOrEmpty(GetFontSizePicker().Text) Then

            If Me.IsTemplateLoaded Then Exit Sub

            Try
                ' Non-numeric text makes CSng throw, and a size of zero or less makes the Font
                ' constructor throw. Either way the Catch shows a warning, clears the picker,
                ' refocuses it and returns before the undo state is updated.
                Me.GetRichTextEditor().SelectionFont2 = New Font(Me.GetRichTextEditor().SelectionFont2.Name, CSng(GetFontSizePicker().Text.Trim))
            Catch ex As Exception
                XtraMessageBox.Show(StringTable.LookupString(73459369), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GetFontSizePicker().Text = String.Empty
                GetFontSizePicker().Focus()
                Exit Sub
            End Try

            UpdateUndoRedoState()
        End If
    End Sub
    ''' <summary>
    ''' The Return key applies the typed size with the same checks and error handling as the
    ''' selection handler. KeyData must equal Keys.Return exactly, so Return pressed with a modifier
    ''' such as Shift does not apply the size.
    ''' </summary>
    Private Sub ApplyFontSizeOnKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox01.KeyDown
        If e.KeyData = Keys.Return Then
            If Not String.IsNullOrEmpty(GetFontSizePicker().Text) Then

                If Me.IsTemplateLoaded Then Exit Sub

                Try
                    Me.GetRichTextEditor().SelectionFont2 = New Font(Me.GetRichTextEditor().SelectionFont2.Name, CSng(GetFontSizePicker().Text.Trim))
                Catch ex As Exception
                    XtraMessageBox.Show(StringTable.LookupString(73459369), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GetFontSizePicker().Text = String.Empty
                    GetFontSizePicker().Focus()
                    Exit Sub
                End Try

                UpdateUndoRedoState()
            End If
        End If
    End Sub
    ''' <summary>
    ''' IsTemplateLoaded is set True around the color assignment, so the font-size handlers exit if
    ''' they fire while the color is being applied. It is set False again after a successful
    ''' assignment.
    ''' </summary>
    Private Sub ApplyTextColor(ByVal sender As Object, ByVal e As EventArgs) Handles ColorPicker.EditValueChanged
        Try
            Me.IsTemplateLoaded = True
            Me.GetRichTextEditor().SelectionColor2 = GetColorPicker().Color
            Me.IsTemplateLoaded = False
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73459436), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Nothing happens while IsDocumentDirty is True.
    ''' </summary>
    Private Sub ApplyFontFamily(ByVal sender As Object, ByVal e As EventArgs) Handles FontPicker.SelectedIndexChanged
        If Me.IsDocumentDirty Then Exit Sub

        Try
            ' Window redrawing of the editor is locked while the family is changed, and passing
            ' IntPtr.Zero releases the lock. Exceptions are ignored, and the undo state is
            ' refreshed regardless.
            Globals.LockWindowUpdate(Me.GetRichTextEditor().Handle)
            AppUtilities.SetSelectionFontFamily(Me.GetRichTextEditor(), GetFontPicker().Text)
            Globals.LockWindowUpdate(IntPtr.Zero)
        Catch ex As Exception

        End Try

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' The toggle is decided by the selection's current back color, not by the button state. Any
    ''' color other than yellow becomes yellow and checks the button. Yellow is replaced by the
    ''' editor's own BackColor and clears the button. For example, a white selection becomes yellow.
    ''' </summary>
    Private Sub ToggleHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton22.Click, MenuItem16.Click
        If Not Me.GetRichTextEditor().SelectionBackColor2 = Color.Yellow Then
            Me.GetRichTextEditor().SelectionBackColor2 = Color.Yellow
            GetToolButton22().Checked = True
        Else
            GetToolButton22().Checked = False
            Me.GetRichTextEditor().SelectionBackColor2 = Me.GetRichTextEditor().BackColor
        End If

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' The preview shares the form's PrintDialog and the editor's PrintDocument, and the editor's
    ''' printer settings are copied onto that document. A zoom of 1 shows the page at full size. The
    ''' preview form is disposed once its modal dialog closes.
    ''' </summary>
    Private Sub PrintPreview(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton04.Click, MenuItem092.Click
        Dim previewOptions As New frmPrintPreview
        previewOptions.PrintDialog = Me.PrintDialog
        previewOptions.Document = Me.GetRichTextEditor().PrintDocument
        previewOptions.Document.PrinterSettings = Me.GetRichTextEditor().PrinterSettings
        previewOptions.PreviewControl.Zoom = 1
        previewOptions.ShowDialog()
        previewOptions.Dispose()
    End Sub
    ''' <summary>
    ''' The chosen printer settings are applied to the editor's PrintDocument only when the print
    ''' dialog returns OK.
    ''' </summary>
    Private Sub PrintDocument(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton032.Click, MenuItem082.Click
        If Me.PrintDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.GetRichTextEditor().PrintDocument.PrinterSettings = Me.PrintDialog.PrinterSettings
            Me.GetRichTextEditor().PrintDocument.DocumentName = StringTable.LookupString(73452637)
            Try
                Me.GetRichTextEditor().PrintDocument.Print()
            Catch win32Ex As Win32Exception
                ' A Win32Exception message is lower-cased and tested against a string table prefix
                ' to choose between two warning messages. Any other exception gets the general
                ' print warning.
                If win32Ex.Message.ToLower.StartsWith(StringTable.LookupString(73459237)) Then
                    XtraMessageBox.Show(StringTable.LookupString(73452668), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    XtraMessageBox.Show(StringTable.LookupString(73459593), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                XtraMessageBox.Show(StringTable.LookupString(73459593), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The dialog receives the editor instance, so it can work on the same document the form shows.
    ''' </summary>
    Private Sub OpenInsertDialog(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton21.Click, MenuItem15.Click
        Dim insertDialog As New EditorDialog(Me.GetRichTextEditor())
        insertDialog.ShowDialog()
    End Sub
    Private Sub ShowTags(ByVal sender As Object, ByVal e As EventArgs) Handles UndoButton.Click, UndoMenuItem.Click
        Dim insertTag As New frmTags
        insertTag.ShowDialog()
    End Sub
    ''' <summary>
    ''' The help target is a file name from the string table, resolved against the application's
    ''' startup folder and opened by Process.Start. A missing file or any other failure shows a
    ''' warning instead.
    ''' </summary>
    Private Sub OpenHelp(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton18.Click, MenuItem14.Click
        Try
            Process.Start(IO.Path.Combine(Windows.Forms.Application.StartupPath, StringTable.LookupString(73438029)))
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73438054), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Every text change refreshes the form through UpdateAll and updates the undo and redo
    ''' controls.
    ''' </summary>
    Private Sub RefreshAll(ByVal sender As Object, ByVal e As EventArgs) Handles EditorTextBox.TextChanged
        UpdateAll()
        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' KeyPress is raised before the typed character is inserted, so these labels show the caret
    ''' position from just before the key takes effect.
    ''' </summary>
    Private Sub UpdateStatusOnKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles EditorTextBox.KeyPress
        GetStatusLabel02().Text = StringTable.LookupString(73459665) + Me.GetRichTextEditor().GetLinePosition.ToString
        GetColumnStatusLabel().Text = StringTable.LookupString(73459686) + Me.GetRichTextEditor().GetColumnPosition.ToString
    End Sub
    ''' <summary>
    ''' A click updates the line and column labels the same way, then calls UpdateAll, as the
    ''' selection-change handler does.
    ''' </summary>
    Private Sub UpdateStatusOnClick(ByVal sender As Object, ByVal e As EventArgs) Handles EditorTextBox.Click
        GetStatusLabel02().Text = StringTable.LookupString(73459665) + Me.GetRichTextEditor().GetLinePosition.ToString
        GetColumnStatusLabel().Text = StringTable.LookupString(73459686) + Me.GetRichTextEditor().GetColumnPosition.ToString

        Me.UpdateAll()
    End Sub
    Private Sub UpdateStatusOnChange(ByVal sender As Object, ByVal e As EventArgs) Handles EditorTextBox.SelectionChanged
        GetStatusLabel02().Text = StringTable.LookupString(73459665) + Me.GetRichTextEditor().GetLinePosition.ToString
        GetColumnStatusLabel().Text = StringTable.LookupString(73459686) + Me.GetRichTextEditor().GetColumnPosition.ToString

        Me.UpdateAll()
    End Sub
    ''' <summary>
    ''' ScrollHelper may not exist yet when a resize happens, so the scroll bars are updated only
    ''' once it has been assigned.
    ''' </summary>
    Private Sub UpdateScrollBarsOnResize(ByVal sender As Object, ByVal e As EventArgs) Handles EditorTextBox.Resize
        If Me.ScrollHelper IsNot Nothing Then Me.ScrollHelper.UpdateScrollBars()
    End Sub
    ''' <summary>
    ''' The selection start and length are saved before SelectionSuperScript is set and written back
    ''' afterwards, so the user's selected range is the same after the toggle.
    ''' </summary>
    Private Sub ToggleSuperScript(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton25.Click
        Dim newState As Boolean = Not GetSuperScriptButton().Checked
        Dim s As Integer = Me.GetRichTextEditor().SelectionStart
        Dim i As Integer = Me.GetRichTextEditor().SelectionLength

        GetSuperScriptButton().Checked = newState
        GetToolButton20().Checked = Not newState

        Me.GetRichTextEditor().SelectionSuperScript = newState

        Me.GetRichTextEditor().SelectionStart = s
        Me.GetRichTextEditor().SelectionLength = i
    End Sub
    ''' <summary>
    ''' Subscript uses the same pattern: it inverts its own button, sets the superscript button to
    ''' the opposite state, and restores the saved selection range after SelectionSubScript is set.
    ''' </summary>
    Private Sub ToggleSubScript(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton20.Click
        Dim newState As Boolean = Not GetToolButton20().Checked
        Dim s As Integer = Me.GetRichTextEditor().SelectionStart
        Dim i As Integer = Me.GetRichTextEditor().SelectionLength

        GetToolButton20().Checked = newState
        GetSuperScriptButton().Checked = Not newState

        Me.GetRichTextEditor().SelectionSubScript = newState

        Me.GetRichTextEditor().SelectionStart = s
        Me.GetRichTextEditor().SelectionLength = i
    End Sub
    ''' <summary>
    ''' Find and Replace both open a frmReplace bound to the editor. Show(Me) opens it modelessly
    ''' and owned by this form, so it stays above the editor while the document can still be edited.
    ''' </summary>
    Private Sub ShowFindForm(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem12.Click
        Dim finder As New frmReplace(Me.GetRichTextEditor())
        finder.Show(Me)
    End Sub
    Private Sub ShowReplaceForm(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem13.Click
        Dim replacer As New frmReplace(Me.GetRichTextEditor())
        replacer.Show(Me)
    End Sub
    ''' <summary>
    ''' When the trimmed link text starts with the string table prefix, its first seven characters
    ''' are dropped. Otherwise the untrimmed text is used. In both cases one string table sequence
    ''' is replaced with another, and the result is opened by Process.Start. Any failure shows a
    ''' warning.
    ''' </summary>
    Private Sub OpenLink(ByVal sender As Object, ByVal e As LinkClickedEventArgs) Handles EditorTextBox.LinkClicked
        Try
            If e.LinkText.Trim.StartsWith(StringTable.LookupString(73445547)) Then
                Process.Start(e.LinkText.Trim.Substring(7).Replace(StringTable.LookupString(73445442), StringTable.LookupString(73578506)))
            Else
                Process.Start(e.LinkText.Replace(StringTable.LookupString(73445442), StringTable.LookupString(73578506)))
            End If
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73459701), StringTable.LookupString(73452700), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' UpdateStatusIndicators runs each time the form is activated.
    ''' </summary>
    Private Sub InsertLink(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        UpdateStatusIndicators()
    End Sub
    ''' <summary>
    ''' HideSelection is set False so the selection stays visible while focus is in the toolbar or
    ''' an owned form such as find/replace. Modified is cleared so the loaded content does not count
    ''' as an edit.
    ''' </summary>
    Private Sub OnEditorLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.GetRichTextEditor().HideSelection = False
        Me.GetRichTextEditor().Modified = False
        UpdateUndoRedoState()
        ' Only an empty editor gets the default 13-point font, and the size, color and font
        ' pickers are set to match it. ApplyEditorDefaults runs last, after the editor has focus.
        If Me.GetRichTextEditor().Text = String.Empty Then
            Me.GetRichTextEditor().Font = New Font(StringTable.LookupString(73459929), 13, FontStyle.Regular)
            GetFontSizePicker().SelectedItem = StringTable.LookupString(73653841)
            GetColorPicker().Color = Color.Black
            GetFontPicker().SelectedItem = StringTable.LookupString(73459929)
        End If
        Me.GetRichTextEditor().Focus()
        ApplyEditorDefaults()
    End Sub
End Class
