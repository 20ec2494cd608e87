Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class frmReportViewer
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm


#Region "Font Formatting"

    ''' <summary>
    ''' Toggles a custom-bullet list on the selected paragraphs. blnState is True only when the
    ''' clicked button or menu item is currently unchecked; any other sender type leaves it False
    ''' and takes the branch that removes the list.
    ''' </summary>
    Private Sub ToggleBulletList2(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportButton44.Click, ReportMenuItem50.Click
        Dim blnState As Boolean = False
        If TypeOf e Is ToolStripButton Then
            blnState = CType(e, ToolStripButton).Checked = False
        ElseIf TypeOf e Is ToolStripMenuItem Then
            blnState = CType(e, ToolStripMenuItem).Checked = False
        End If
        ' Any exception from building or applying the list style is swallowed, and the undo/redo
        ' state is still refreshed afterwards.
        Try
            Dim style As RichTextExtensions.AdvancedRichTextBox.ParaListStyle
            If blnState Then
                ' ReportButton45 is unchecked in both branches, so only ReportButton44 can end up
                ' checked, and only while the custom bullet is applied.
                ReportButton45().Checked = False
                ReportButton44().Checked = True
                With GetReportTextBox()
                    style = New RichTextExtensions.AdvancedRichTextBox.ParaListStyle
                    style.Type = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListType.CustomBullet
                    style.Style = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListStyle.CustomBull
                    .SelectionListType = style
                End With
            Else
                ReportButton45().Checked = False
                ReportButton44().Checked = False
                With GetReportTextBox()
                    style = New RichTextExtensions.AdvancedRichTextBox.ParaListStyle
                    ' A ParaListStyle of type NoList clears list formatting from the selected
                    ' paragraphs; Style is not set in this branch.
                    style.Type = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListType.NoList
                    .SelectionListType = style
                End With
            End If
        Catch ex As System.Exception
            'probably ok
        End Try
        UpdateUndoRedoState()
    End Sub

    ''' <summary>
    ''' Each fixed-indent handler assigns the standard RichTextBox.SelectionIndent, measured in
    ''' pixels, to the paragraphs in the selection. It replaces the current indent rather than
    ''' adding to it, so choosing 10 after 5 gives 10, not 15.
    ''' </summary>
    Private Sub ResetIndent(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem36.Click
        CType(GetReportTextBox(), RichTextBox).SelectionIndent = 0
        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByFive(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem38.Click
        CType(GetReportTextBox(), RichTextBox).SelectionIndent = 5
        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByTen(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem39.Click
        CType(GetReportTextBox(), RichTextBox).SelectionIndent = 10
        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByFifteen(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem40.Click
        CType(GetReportTextBox(), RichTextBox).SelectionIndent = 15
        UpdateUndoRedoState()
    End Sub
    Private Sub IndentByTwenty(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem41.Click
        CType(GetReportTextBox(), RichTextBox).SelectionIndent = 20
        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Opens the custom-indent dialog modally and acts only on OK. A blank or whitespace entry
    ''' leaves the indent unchanged, but the undo state is still refreshed.
    ''' </summary>
    Private Sub SetCustomIndent(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem43.Click
        Dim frmIndent As New frmCustomIndent
        If frmIndent.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                If Not String.IsNullOrWhiteSpace(frmIndent.GetTbIndentValue().Text) Then
                    ' CInt converts the typed text, so "7" gives 7 pixels and "12.6" rounds to 13.
                    ' Text that cannot be converted, such as "abc", throws and shows the warning,
                    ' and the undo refresh is skipped.
                    CType(GetReportTextBox(), RichTextBox).SelectionIndent = CInt(frmIndent.GetTbIndentValue().Text)
                End If
                UpdateUndoRedoState()
            Catch ex As Exception
                XtraMessageBox.Show(StringTable.LookupString(73460091), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Three UI entries share this handler, which only delegates to PasteImage.
    ''' </summary>
    Private Sub ApplyDefaultStyle(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem15.Click, ReportMenuItem52.Click, ToolButton24.Click
        PasteImage()
    End Sub

    ''' <summary>
    ''' Sets left alignment unconditionally and syncs the four alignment pairs: the left button and
    ''' menu item are checked, and the center, right and justify pairs are cleared. Exactly one pair
    ''' shows as checked.
    ''' </summary>
    Private Sub AlignLeft(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton11.Click, ReportMenuItem32.Click
        GetReportTextBox().SelectionAlignment = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Left
        GetToolButton11().Checked = True
        ReportMenuItem32().Checked = True
        GetToolButton12().Checked = False
        GetAlignCenterMenuItem().Checked = False
        GetToolButton13().Checked = False
        ReportMenuItem34().Checked = False
        GetAlignJustifyButton().Checked = False
        ReportMenuItem35().Checked = False

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Clicking an unchecked center control centers the selection. Clicking it while checked falls
    ''' back to left alignment rather than leaving no alignment, so one pair stays checked either
    ''' way.
    ''' </summary>
    Private Sub ToggleAlignCenter(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton12.Click, ReportMenuItem33.Click
        Dim blnState As Boolean = False
        If TypeOf e Is ToolStripButton Then
            blnState = CType(e, ToolStripButton).Checked = False
        ElseIf TypeOf e Is ToolStripMenuItem Then
            blnState = CType(e, ToolStripMenuItem).Checked = False
        End If
        If blnState = True Then
            GetReportTextBox().SelectionAlignment = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Center
            GetToolButton11().Checked = False
            ReportMenuItem32().Checked = False
            GetToolButton12().Checked = True
            GetAlignCenterMenuItem().Checked = True
        Else
            GetReportTextBox().SelectionAlignment = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Left
            GetToolButton11().Checked = True
            ReportMenuItem32().Checked = True
            GetToolButton12().Checked = False
            GetAlignCenterMenuItem().Checked = False
        End If
        ' The right and justify pairs are cleared in both branches because center and left both
        ' exclude them.
        GetToolButton13().Checked = False
        ReportMenuItem34().Checked = False
        GetAlignJustifyButton().Checked = False
        ReportMenuItem35().Checked = False

        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Follows the same pattern as ToggleAlignCenter: an unchecked sender applies right alignment,
    ''' a checked one reverts to left, and the pairs that cannot apply are cleared after the branch.
    ''' </summary>
    Private Sub ToggleAlignRight(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton13.Click, ReportMenuItem34.Click
        Dim blnState As Boolean = False
        If TypeOf e Is ToolStripButton Then
            blnState = CType(e, ToolStripButton).Checked = False
        ElseIf TypeOf e Is ToolStripMenuItem Then
            blnState = CType(e, ToolStripMenuItem).Checked = False
        End If
        If blnState = True Then
            GetReportTextBox().SelectionAlignment = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Right
            GetToolButton11().Checked = False
            ReportMenuItem32().Checked = False
            GetToolButton13().Checked = True
            ReportMenuItem34().Checked = True
        Else
            GetReportTextBox().SelectionAlignment = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Left
            GetToolButton11().Checked = True
            ReportMenuItem32().Checked = True
            GetToolButton13().Checked = False
            ReportMenuItem34().Checked = False
        End If
        GetToolButton12().Checked = False
        GetAlignCenterMenuItem().Checked = False
        GetAlignJustifyButton().Checked = False
        ReportMenuItem35().Checked = False
        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the other alignment toggles, for justify: an unchecked sender
    ''' applies Justify, a checked sender reverts to Left.
    ''' </summary>
    Private Sub ToggleAlignJustify(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton14.Click, ReportMenuItem35.Click
        Dim blnState As Boolean = False
        If TypeOf e Is ToolStripButton Then
            blnState = CType(e, ToolStripButton).Checked = False
        ElseIf TypeOf e Is ToolStripMenuItem Then
            blnState = CType(e, ToolStripMenuItem).Checked = False
        End If
        If blnState = True Then
            GetReportTextBox().SelectionAlignment = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Justify
            GetToolButton11().Checked = False
            ReportMenuItem32().Checked = False
            GetAlignJustifyButton().Checked = True
            ReportMenuItem35().Checked = True
        Else
            GetReportTextBox().SelectionAlignment = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Left
            GetToolButton11().Checked = True
            ReportMenuItem32().Checked = True
            GetAlignJustifyButton().Checked = False
            ReportMenuItem35().Checked = False
        End If

        GetToolButton12().Checked = False
        GetAlignCenterMenuItem().Checked = False
        GetToolButton13().Checked = False
        ReportMenuItem34().Checked = False

        UpdateUndoRedoState()
    End Sub

    ''' <summary>
    ''' Applies the size typed or picked in ComboSelector to the selection. Empty text is ignored.
    ''' While _isInitialized is True, for example during ApplyTextColor, the handler returns at
    ''' once, so combo events raised during that work change nothing.
    ''' </summary>
    Private Sub ApplyFontSizeFromText(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ComboSelector.SelectedIndexChanged
        If String.IsNullOrEmpty(GetComboSelector().Text) Then Exit Sub
        If _isInitialized Then
            Return
        End If
        Try
            ' The new Font is built only from the current family name and the parsed size, so "12
            ' " trims to 12.0. Text that cannot be parsed, or a size of zero or below, throws and
            ' lands in the Catch.
            GetReportTextBox().SelectionFont2 = New Font(GetReportTextBox().SelectionFont2.Name, CSng(GetComboSelector().Text.Trim))
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73459369), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' After a bad size the combo is cleared and refocused so the user can retype, and Exit
            ' Sub skips the undo refresh because nothing changed.
            GetComboSelector().Text = String.Empty
            GetComboSelector().Focus()
            Exit Sub
        End Try
        UpdateUndoRedoState()
    End Sub
    ''' <summary>
    ''' Does the same work as ApplyFontSizeFromText but fires on Enter in the combo. KeyData must
    ''' equal Return exactly, so Shift+Enter or Ctrl+Enter is ignored.
    ''' </summary>
    Private Sub ApplyFontSizeOnEnter(ByVal e As Object, ByVal as1 As System.Windows.Forms.KeyEventArgs) Handles ComboSelector.KeyDown
        If (as1.KeyData <> Keys.Return) Then Exit Sub
        If String.IsNullOrEmpty(GetComboSelector().Text) Then Exit Sub
        If _isInitialized Then
            Return
        End If
        Try
            GetReportTextBox().SelectionFont2 = New Font(GetReportTextBox().SelectionFont2.Name, CSng(GetComboSelector().Text.Trim))
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73459369), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GetComboSelector().Text = String.Empty
            GetComboSelector().Focus()
            Exit Sub
        End Try
        UpdateUndoRedoState()
    End Sub

    ''' <summary>
    ''' Applies the picked color to the selection. _isInitialized is raised around the assignment so
    ''' the font-size handlers ignore any combo events raised meanwhile, and it is lowered again on
    ''' both the success and the failure path.
    ''' </summary>
    Private Sub ApplyTextColor(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ColorPicker.EditValueChanged
        Try
            _isInitialized = True
            GetReportTextBox().SelectionColor2 = GetColorPicker().Color
            _isInitialized = False
        Catch ex As Exception
            _isInitialized = False
            XtraMessageBox.Show(StringTable.LookupString(73459436), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        UpdateUndoRedoState()
    End Sub

    ''' <summary>
    ''' Changes the font family of the selection. Nothing happens while _ignoreChanges is set.
    ''' LockWindowUpdate freezes painting of the text box during the change and is released with
    ''' IntPtr.Zero on both paths. Errors are swallowed, and the undo state is refreshed in every
    ''' case.
    ''' </summary>
    Private Sub ApplyFontFamily(ByVal e As Object, ByVal as1 As System.EventArgs) Handles FontPicker.SelectedIndexChanged
        If _ignoreChanges Then Exit Sub
        Try
            Globals.LockWindowUpdate(GetReportTextBox().Handle)
            AppUtilities.SetSelectionFontFamily(GetReportTextBox(), GetFontPicker().Text)
            Globals.LockWindowUpdate(IntPtr.Zero)
        Catch
            Globals.LockWindowUpdate(IntPtr.Zero)
        End Try
        UpdateUndoRedoState()
    End Sub

    ''' <summary>
    ''' Toggles a yellow highlight. Any selection background other than Yellow becomes Yellow. A
    ''' Yellow one is reset to the box's own BackColor, and the highlight button's check follows.
    ''' </summary>
    Private Sub ToggleHighlight(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton23.Click, ReportMenuItem28.Click
        If GetReportTextBox().SelectionBackColor2 <> Color.Yellow Then
            GetReportTextBox().SelectionBackColor2 = Color.Yellow
            GetHighlightButton().Checked = True
        Else
            GetHighlightButton().Checked = False
            GetReportTextBox().SelectionBackColor2 = GetReportTextBox().BackColor
        End If
        UpdateUndoRedoState()
    End Sub

#End Region


#Region "Toolbar Handlers"
    ''' <summary>
    ''' Shows a modal preview of the text box's PrintDocument. It shares the form's _printDialog and
    ''' uses the text box's PrinterSettings, starts at Zoom 1.0 (100%), and disposes the preview
    ''' once it closes.
    ''' </summary>
    Private Sub ShowPrintPreview(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton05.Click, ReportMenuItem04.Click
        Dim prvw As frmPrintPreview = New frmPrintPreview()
        prvw.PrintDialog = _printDialog
        prvw.Document = GetReportTextBox().PrintDocument
        prvw.Document.PrinterSettings = GetReportTextBox().PrinterSettings
        prvw.PreviewControl.Zoom = 1.0
        prvw.ShowDialog()
        prvw.Dispose()
    End Sub

    ''' <summary>
    ''' Prints only after the print dialog returns OK, copying the chosen PrinterSettings onto the
    ''' document first. The document name is a string-table prefix plus _currentFilePath, or a
    ''' fallback name when no file path is set.
    ''' </summary>
    Private Sub PrintWithDialog(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton04.Click, ReportMenuItem03.Click
        If _printDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            GetReportTextBox().PrintDocument.PrinterSettings = _printDialog.PrinterSettings

            If _currentFilePath <> "" Then
                GetReportTextBox().PrintDocument.DocumentName = StringTable.LookupString(73460588) + _currentFilePath
            Else
                GetReportTextBox().PrintDocument.DocumentName = StringTable.LookupString(73459200)
            End If

            Try
                GetReportTextBox().PrintDocument.Print()
            Catch ex As System.ComponentModel.Win32Exception
                ' For a Win32Exception, the lower-cased message is tested against a string-table
                ' prefix to pick between two warnings. Every other exception gets the general
                ' print-failure warning.
                If ex.Message.ToLower.StartsWith(StringTable.LookupString(73459237)) Then
                    XtraMessageBox.Show(StringTable.LookupString(73459257), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    XtraMessageBox.Show(StringTable.LookupString(73459593), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                XtraMessageBox.Show(StringTable.LookupString(73459593), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every text change refreshes the dependent UI through UpdateAll and then recomputes the
    ''' undo/redo state.
    ''' </summary>
    Private Sub RefreshAll(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportTextBox.TextChanged
        UpdateAll()
        UpdateUndoRedoState()
    End Sub

    ''' <summary>
    ''' Writes the caret line and column into the status bar. KeyPress fires before the typed
    ''' character is inserted, so SelectionChanged refreshes these labels again after the edit.
    ''' </summary>
    Private Sub UpdateCaretStatus(ByVal e As Object, ByVal as1 As System.Windows.Forms.KeyPressEventArgs) Handles ReportTextBox.KeyPress
        GetStatusLabelLeft().Text = StringTable.LookupString(73459665) & GetReportTextBox().GetLinePosition().ToString
        GetStatusLabelCenter().Text = StringTable.LookupString(73459686) & GetReportTextBox().GetColumnPosition.ToString
    End Sub

    ''' <summary>
    ''' A mouse click can move the caret without changing the text, so the status labels and
    ''' UpdateAll are refreshed here too.
    ''' </summary>
    Private Sub UpdateCaretStatusAndRefresh(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportTextBox.Click
        GetStatusLabelLeft().Text = StringTable.LookupString(73459665) & GetReportTextBox().GetLinePosition().ToString
        GetStatusLabelCenter().Text = StringTable.LookupString(73459686) & GetReportTextBox().GetColumnPosition.ToString
        UpdateAll()
    End Sub

    ''' <summary>
    ''' Refreshes the same labels as the click handler but runs on every caret or selection move,
    ''' including moves made from code.
    ''' </summary>
    Private Sub UpdateCaretStatusAndRefreshAll(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportTextBox.SelectionChanged
        GetStatusLabelLeft().Text = StringTable.LookupString(73459665) & GetReportTextBox().GetLinePosition().ToString
        GetStatusLabelCenter().Text = StringTable.LookupString(73459686) & GetReportTextBox().GetColumnPosition.ToString
        UpdateAll()
    End Sub

    ''' <summary>
    ''' Resizing the text box re-syncs the scroll bars through _scrollBarHelper. The call is skipped
    ''' while that field is Nothing.
    ''' </summary>
    Private Sub UpdateScrollBarsHandler(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportTextBox.Resize
        If _scrollBarHelper IsNot Nothing Then
            _scrollBarHelper.UpdateScrollBars()
        End If
    End Sub

    ''' <summary>
    ''' Flips superscript for the selection. The superscript and subscript buttons are always set to
    ''' opposite check states.
    ''' </summary>
    Private Sub ToggleSuperscript(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton20.Click
        Dim iStart As Integer, iLength As Integer
        Dim bValue As Boolean = Not GetSuperscriptButton().Checked
        iStart = GetReportTextBox().SelectionStart
        iLength = GetReportTextBox().SelectionLength
        GetSuperscriptButton().Checked = bValue
        GetSubscriptButton().Checked = Not bValue
        GetReportTextBox().SelectionSuperScript = bValue
        ' The selection start and length captured before the change are assigned back afterwards,
        ' so the same range stays selected.
        GetReportTextBox().SelectionStart = iStart
        GetReportTextBox().SelectionLength = iLength
    End Sub
    ''' <summary>
    ''' Mirrors ToggleSuperscript for subscript, including the opposite button states and the saved
    ''' and restored selection.
    ''' </summary>
    Private Sub ToggleSubscript(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton21.Click
        Dim iStart As Integer, iLength As Integer
        Dim bValue As Boolean = Not GetSubscriptButton().Checked
        iStart = GetReportTextBox().SelectionStart
        iLength = GetReportTextBox().SelectionLength
        GetSubscriptButton().Checked = bValue
        GetSuperscriptButton().Checked = Not bValue
        GetReportTextBox().SelectionSubScript = bValue
        GetReportTextBox().SelectionStart = iStart
        GetReportTextBox().SelectionLength = iLength
    End Sub

#End Region

#Region "Context Menu"
    ''' <summary>
    ''' Opens a modeless frmReplace bound to the text box and owned by this form. Each click creates
    ''' a new instance.
    ''' </summary>
    Private Sub ShowFindWindow(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem24.Click
        Dim form As frmReplace = New frmReplace(GetReportTextBox())
        form.Show(Me)
    End Sub

    ''' <summary>
    ''' Does exactly the same as ShowFindWindow for a second menu entry.
    ''' </summary>
    Private Sub ShowSecondaryWindow(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ReportMenuItem25.Click
        Dim form As frmReplace = New frmReplace(GetReportTextBox())
        form.Show(Me)
    End Sub

    ''' <summary>
    ''' Shows EditorDialog modally for the text box. The toolbar button and the menu item share this
    ''' handler.
    ''' </summary>
    Private Sub ShowTextOptionsDialog(ByVal e As Object, ByVal as1 As System.EventArgs) Handles ToolButton22.Click, ReportMenuItem27.Click
        Dim form As EditorDialog = New EditorDialog(GetReportTextBox())
        form.ShowDialog()
    End Sub

    ''' <summary>
    ''' Launches a clicked link through Process.Start. When the trimmed text starts with the
    ''' string-table prefix, the first seven characters are dropped before one string-table
    ''' substring is replaced with another. Any launch failure shows a warning instead of throwing.
    ''' </summary>
    Private Sub OpenLink(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles ReportTextBox.LinkClicked
        Try
            If e.LinkText.Trim.StartsWith(StringTable.LookupString(73445547)) Then
                System.Diagnostics.Process.Start(e.LinkText.Trim.Substring(7).Replace(StringTable.LookupString(73445442), StringTable.LookupString(73578506)))
            Else
                System.Diagnostics.Process.Start(e.LinkText.Replace(StringTable.LookupString(73445442), StringTable.LookupString(73578506)))
            End If
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73459701), StringTable.LookupString(73460656), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Asks about unsaved changes only when the text box's Modified flag is set. Yes saves with
    ''' SaveDocument(False) and lets the close go ahead, No closes without saving, and Cancel sets
    ''' as1.Cancel to keep the form open.
    ''' </summary>
    Private Sub ConfirmCloseUnsaved(ByVal e As Object, ByVal as1 As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If GetReportTextBox().Modified Then
            Dim result As Windows.Forms.DialogResult = XtraMessageBox.Show(StringTable.LookupString(73459469), StringTable.LookupString(73460656), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case result
                Case Windows.Forms.DialogResult.Yes
                    SaveDocument(False)
                Case Windows.Forms.DialogResult.Cancel
                    as1.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Each time the form becomes active again, the status indicators are refreshed through
    ''' UpdateStatusIndicators.
    ''' </summary>
    Private Sub ClosePreviewOnExit(ByVal e As Object, ByVal as1 As System.EventArgs) Handles Me.Activated
        UpdateStatusIndicators()
    End Sub

    ''' <summary>
    ''' HideSelection False keeps the selection visible while focus is on toolbars or dialogs.
    ''' Modified is cleared so content present at load does not count as an unsaved change.
    ''' </summary>
    Private Sub ResetEditorDefaults(ByVal e As Object, ByVal as1 As System.EventArgs) Handles MyBase.Load
        GetReportTextBox().HideSelection = False
        GetReportTextBox().Modified = False
        UpdateUndoRedoState()
        ' Only an empty document gets default formatting: a 13-point regular font, plus matching
        ' values in the size combo, the color picker and the font picker.
        If GetReportTextBox().Text = "" Then
            GetReportTextBox().Font = New Font(StringTable.LookupString(73459929), 13.0F, FontStyle.Regular)
            GetComboSelector().SelectedItem = StringTable.LookupString(73653841)
            GetColorPicker().Color = Color.Black
            GetFontPicker().SelectedItem = StringTable.LookupString(73459929)
        End If
        GetReportTextBox().Focus()
    End Sub

    ''' <summary>
    ''' Clicking a status-bar label sends the matching key through PressKey, then re-reads that
    ''' key's state into its indicator. The NumLock and Caps Lock handlers below do the same.
    ''' </summary>
    Private Sub ToggleInsertMode(ByVal e As Object, ByVal as1 As System.EventArgs) Handles StatusLabelRight.Click
        PressKey(Keys.Insert)
        UpdateInsertStatus()
    End Sub

    Private Sub ToggleNumLockMode(ByVal e As Object, ByVal as1 As System.EventArgs) Handles StatusLabelExtra.Click
        PressKey(Keys.NumLock)
        UpdateNumLockStatus()
    End Sub

    Private Sub ToggleCapsLockMode(ByVal e As Object, ByVal as1 As System.EventArgs) Handles StatusLabelPosition.Click
        PressKey(Keys.Capital)
        UpdateCapsLockStatus()
    End Sub

    ''' <summary>
    ''' Handles key-up so indicators update after keyboard toggles. Insert is compared by KeyData,
    ''' so it must be pressed without modifiers, while NumLock and Caps Lock are compared by KeyCode
    ''' and match with any modifiers.
    ''' </summary>
    Private Sub OnKeyDownToggle(ByVal e As Object, ByVal as1 As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If as1.KeyData = Keys.Insert Then
            UpdateInsertStatus()
        ElseIf as1.KeyCode = Keys.NumLock Then
            UpdateNumLockStatus()
        ElseIf as1.KeyCode = Keys.Capital Then
            UpdateCapsLockStatus()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Replaces the whole document with the given RTF. Clear runs first, so the box is already
    ''' empty if assigning Rtf throws, and the resulting TextChanged triggers RefreshAll.
    ''' </summary>
    Public Sub LoadRtf(ByVal rtf As String)
        GetReportTextBox().Clear()
        GetReportTextBox().Rtf = rtf
    End Sub

End Class
