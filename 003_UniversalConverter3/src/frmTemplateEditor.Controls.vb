''' <summary>
''' The controls that InitializeComponent creates and the accessors the screen's code reaches them by.
''' </summary>
Partial Public Class frmTemplateEditor
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    ''' <summary>
    ''' Each control is a WithEvents field, so the Handles clauses in this class bind to whatever
    ''' control the field holds; renaming a field means renaming it in every Handles clause too.
    ''' </summary>
    Friend WithEvents ToolStripHost As ToolStripContainer
    Friend WithEvents StatusLabel02 As ToolStripStatusLabel
    Friend WithEvents StatusLabel03 As ToolStripStatusLabel
    Friend WithEvents StatusLabel04 As ToolStripStatusLabel
    Friend WithEvents StatusLabel05 As ToolStripStatusLabel
    Friend WithEvents StatusLabel06 As ToolStripStatusLabel
    Friend WithEvents StatusLabel07 As ToolStripStatusLabel
    Friend WithEvents BottomPanel As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' Holds the font size as whole-number text, written by UpdateAll. It is reached through
    ''' GetFontSizePicker, FontSizeEdit and, once PointFieldNames has run, FontSizeComboBox; all
    ''' three are this same control.
    ''' </summary>
    Friend WithEvents ComboBox01 As DevExpress.XtraEditors.ComboBoxEdit
    ''' <summary>
    ''' Despite its name, its text is the template name that SelectedTemplateFile and
    ''' OnSaveTemplateChangesClick read, and PointFieldNames exposes it as TemplatesComboBox.
    ''' </summary>
    Friend WithEvents FontNameComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FontPicker As DevExpress.XtraEditors.FontEdit
    Friend WithEvents ColorPicker As DevExpress.XtraEditors.ColorEdit
    ''' <summary>
    ''' The document being edited, reached as GetRichTextEditor, rteTemplateEditor and DocumentBox;
    ''' all are the same instance, so a change through any one is seen through the others.
    ''' </summary>
    Friend WithEvents EditorTextBox As RichTextExtensions.AdvancedRichTextBox
    Friend WithEvents EditorContextMenu As ContextMenuStrip
    Friend WithEvents MenuItem31 As ToolStripMenuItem
    Friend WithEvents MenuItem32 As ToolStripMenuItem
    Friend WithEvents MenuItem33 As ToolStripMenuItem
    Friend WithEvents MenuItem34 As ToolStripMenuItem
    Friend WithEvents MenuItem35 As ToolStripMenuItem
    Friend WithEvents MenuItem36 As ToolStripMenuItem
    Friend WithEvents MenuItem37 As ToolStripMenuItem
    Friend WithEvents MenuItem38 As ToolStripMenuItem
    Friend WithEvents Separator14 As ToolStripSeparator
    Friend WithEvents MenuItem39 As ToolStripMenuItem
    ''' <summary>
    ''' Its Visible flag is the popup's visibility; which bar shows inside it depends on whether
    ''' StatusPanel or ButtonPanel was last brought to the front.
    ''' </summary>
    Friend WithEvents ToolbarPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents StatusPanel As Panel
    ''' <summary>
    ''' CopyButton cancels adding a template and CutButton saves the new template, per
    ''' OnCancelNewTemplateClick and OnSaveNewTemplateClick.
    ''' </summary>
    Friend WithEvents CopyButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CutButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents InfoLabel As Label
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents FontSizeLabel As Label
    ''' <summary>
    ''' PasteButton cancels template edits and FontButton saves them, per
    ''' OnCancelTemplateChangesClick and OnSaveTemplateChangesClick.
    ''' </summary>
    Friend WithEvents PasteButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FontButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MenuBar As MenuStrip
    Friend WithEvents MenuItem01 As ToolStripMenuItem
    Friend WithEvents MenuItem06 As ToolStripMenuItem
    Friend WithEvents Separator082 As ToolStripSeparator
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Friend WithEvents Separator09 As ToolStripSeparator
    Friend WithEvents MenuItem082 As ToolStripMenuItem
    Friend WithEvents MenuItem092 As ToolStripMenuItem
    Friend WithEvents Separator102 As ToolStripSeparator
    Friend WithEvents MenuItem42 As ToolStripMenuItem
    Friend WithEvents MenuItem43 As ToolStripMenuItem
    Friend WithEvents MenuItem112 As ToolStripMenuItem
    Friend WithEvents MenuItem122 As ToolStripMenuItem
    Friend WithEvents Separator16 As ToolStripSeparator
    Friend WithEvents MenuItem02 As ToolStripMenuItem
    Friend WithEvents Separator17 As ToolStripSeparator
    Friend WithEvents MenuItem03 As ToolStripMenuItem
    Friend WithEvents MenuItem44 As ToolStripMenuItem
    Friend WithEvents MenuItem05 As ToolStripMenuItem
    Friend WithEvents Separator052 As ToolStripSeparator
    Friend WithEvents MenuItem12 As ToolStripMenuItem
    Friend WithEvents MenuItem13 As ToolStripMenuItem
    Friend WithEvents MenuItem032 As ToolStripMenuItem
    Friend WithEvents MenuItem062 As ToolStripMenuItem
    Friend WithEvents Separator03 As ToolStripSeparator
    Friend WithEvents MenuItem07 As ToolStripMenuItem
    Friend WithEvents MenuItem08 As ToolStripMenuItem
    Friend WithEvents MenuItem09 As ToolStripMenuItem
    Friend WithEvents MenuItem11 As ToolStripMenuItem
    Friend WithEvents Separator042 As ToolStripSeparator
    Friend WithEvents MenuItem16 As ToolStripMenuItem
    Friend WithEvents Separator062 As ToolStripSeparator
    Friend WithEvents MenuItem10 As ToolStripMenuItem
    Friend WithEvents MenuItem04 As ToolStripMenuItem
    Friend WithEvents MenuItem14 As ToolStripMenuItem
    Friend WithEvents MenuItem15 As ToolStripMenuItem
    Friend WithEvents MenuItem45 As ToolStripMenuItem
    Friend WithEvents MenuItem46 As ToolStripMenuItem
    Friend WithEvents MenuItem19 As ToolStripMenuItem
    Friend WithEvents MenuItem20 As ToolStripMenuItem
    Friend WithEvents MenuItem21 As ToolStripMenuItem
    Friend WithEvents MenuItem22 As ToolStripMenuItem
    Friend WithEvents MenuItem17 As ToolStripMenuItem
    Friend WithEvents MenuItem23 As ToolStripMenuItem
    Friend WithEvents Separator072 As ToolStripSeparator
    Friend WithEvents MenuItem24 As ToolStripMenuItem
    Friend WithEvents MenuItem25 As ToolStripMenuItem
    Friend WithEvents MenuItem26 As ToolStripMenuItem
    Friend WithEvents MenuItem27 As ToolStripMenuItem
    Friend WithEvents Separator08 As ToolStripSeparator
    Friend WithEvents MenuItem28 As ToolStripMenuItem
    Friend WithEvents Separator11 As ToolStripSeparator
    Friend WithEvents MenuItem29 As ToolStripMenuItem
    Friend WithEvents MenuItem30 As ToolStripMenuItem
    Friend WithEvents MenuItem40 As ToolStripMenuItem
    Friend WithEvents MenuItem41 As ToolStripMenuItem
    ''' <summary>
    ''' Together with BoldButton, this item's click runs OnSetActiveTemplateClick, not a bold
    ''' toggle.
    ''' </summary>
    Friend WithEvents BoldMenuItem As ToolStripMenuItem
    Friend WithEvents SeparatorFile As ToolStripSeparator
    Friend WithEvents MenuItem47 As ToolStripMenuItem
    ''' <summary>
    ''' With OpenButton, this opens the picked template for editing in OnEditTemplateClick.
    ''' </summary>
    Friend WithEvents OpenMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' With SaveButton, this item's click deletes the picked template in OnDeleteTemplateClick.
    ''' </summary>
    Friend WithEvents SaveAsMenuItem As ToolStripMenuItem
    Friend WithEvents SeparatorEdit As ToolStripSeparator
    Friend WithEvents UndoMenuItem As ToolStripMenuItem
    Friend WithEvents SeparatorFormat As ToolStripSeparator
    ''' <summary>
    ''' With ItalicButton, this item's click previews the template in OnTestTemplateClick.
    ''' </summary>
    Friend WithEvents ItalicMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip01 As ToolStrip
    Friend WithEvents ToolButton01 As ToolStripButton
    Friend WithEvents ToolButton02 As ToolStripButton
    Friend WithEvents Separator01 As ToolStripSeparator
    Friend WithEvents ToolButton032 As ToolStripButton
    Friend WithEvents ToolButton04 As ToolStripButton
    Friend WithEvents Separator02 As ToolStripSeparator
    Friend WithEvents ToolButton05 As ToolStripButton
    Friend WithEvents ToolButton06 As ToolStripButton
    Friend WithEvents ToolButton07 As ToolStripButton
    Friend WithEvents Separator032 As ToolStripSeparator
    Friend WithEvents ToolButton08 As ToolStripButton
    Friend WithEvents ToolButton09 As ToolStripButton
    Friend WithEvents Separator04 As ToolStripSeparator
    Friend WithEvents ToolButton10 As ToolStripButton
    Friend WithEvents ToolButton11 As ToolStripButton
    Friend WithEvents ToolButton12 As ToolStripButton
    Friend WithEvents ToolButton13 As ToolStripButton
    Friend WithEvents Separator05 As ToolStripSeparator
    Friend WithEvents ToolButton14 As ToolStripButton
    Friend WithEvents ToolButton15 As ToolStripButton
    Friend WithEvents ToolButton16 As ToolStripButton
    Friend WithEvents ToolButton17 As ToolStripButton
    Friend WithEvents Separator06 As ToolStripSeparator
    Friend WithEvents ToolButton24 As ToolStripButton
    Friend WithEvents ToolButton022 As ToolStripButton
    Friend WithEvents Separator092 As ToolStripSeparator
    Friend WithEvents ToolButton25 As ToolStripButton
    Friend WithEvents ToolButton20 As ToolStripButton
    Friend WithEvents ToolButton18 As ToolStripButton
    Friend WithEvents ToolButton21 As ToolStripButton
    Friend WithEvents ToolButton22 As ToolStripButton
    Friend WithEvents ToolButton03 As ToolStripButton
    Friend WithEvents Separator15 As ToolStripSeparator
    Friend WithEvents ToolButton23 As ToolStripButton
    Friend WithEvents Separator07 As ToolStripSeparator
    Friend WithEvents BoldButton As ToolStripButton
    Friend WithEvents NewButton As ToolStripButton
    Friend WithEvents OpenButton As ToolStripButton
    Friend WithEvents SaveButton As ToolStripButton
    Friend WithEvents SeparatorToolbar As ToolStripSeparator
    Friend WithEvents UndoButton As ToolStripButton
    Friend WithEvents ItalicButton As ToolStripButton
    Friend WithEvents StatusLabel01 As ToolStripStatusLabel

    ''' <summary>
    ''' Each accessor hands out the field itself, so the caller works on the live control on the
    ''' form and not on a copy.
    ''' </summary>
    Friend Function GetRichTextEditor() As RichTextExtensions.AdvancedRichTextBox
        Return EditorTextBox
    End Function

    Friend Function GetColorPicker() As DevExpress.XtraEditors.ColorEdit
        Return ColorPicker
    End Function

    Friend Function GetFontPicker() As DevExpress.XtraEditors.FontEdit
        Return FontPicker
    End Function

    Friend Function GetFontSizePicker() As DevExpress.XtraEditors.ComboBoxEdit
        Return ComboBox01
    End Function

    ''' <summary>
    ''' The column label is StatusLabel03; nothing in the shown code of this class writes to it.
    ''' </summary>
    Friend Function GetColumnStatusLabel() As ToolStripStatusLabel
        Return StatusLabel03
    End Function

    Friend Function GetStatusLabel02() As ToolStripStatusLabel
        Return StatusLabel02
    End Function

    Friend Function GetStatusLabel04() As ToolStripStatusLabel
        Return StatusLabel04
    End Function

    Friend Function GetStatusLabel05() As ToolStripStatusLabel
        Return StatusLabel05
    End Function

    Friend Function GetStatusLabel06() As ToolStripStatusLabel
        Return StatusLabel06
    End Function

    Friend Function GetMenuItem07() As ToolStripMenuItem
        Return MenuItem07
    End Function

    Friend Function GetMenuItem08() As ToolStripMenuItem
        Return MenuItem08
    End Function

    Friend Function GetMenuItem09() As ToolStripMenuItem
        Return MenuItem09
    End Function

    Friend Function GetMenuItem11() As ToolStripMenuItem
        Return MenuItem11
    End Function

    Friend Function GetMenuItem122() As ToolStripMenuItem
        Return MenuItem122
    End Function

    Friend Function GetMenuItem19() As ToolStripMenuItem
        Return MenuItem19
    End Function

    Friend Function GetMenuItem20() As ToolStripMenuItem
        Return MenuItem20
    End Function

    Friend Function GetMenuItem21() As ToolStripMenuItem
        Return MenuItem21
    End Function

    Friend Function GetMenuItem22() As ToolStripMenuItem
        Return MenuItem22
    End Function

    Friend Function GetMenuItem35() As ToolStripMenuItem
        Return MenuItem35
    End Function

    Friend Function GetMenuItem36() As ToolStripMenuItem
        Return MenuItem36
    End Function

    Friend Function GetMenuItem37() As ToolStripMenuItem
        Return MenuItem37
    End Function

    ''' <summary>
    ''' MenuItem38 is one of three strikeout controls, with ToolButton17 and MenuItem11, that
    ''' UpdateAll checks together.
    ''' </summary>
    Friend Function GetStrikeoutMenuItem() As ToolStripMenuItem
        Return MenuItem38
    End Function

    ''' <summary>
    ''' ToolButton24 is not touched by UpdateAll; the bullet state at the caret is shown on
    ''' ToolButton022 instead.
    ''' </summary>
    Friend Function GetNumberListButton() As ToolStripButton
        Return ToolButton24
    End Function

    ''' <summary>
    ''' UpdateAll checks ToolButton25 from SelectionSuperScript, and ToolButton20 from
    ''' SelectionSubScript.
    ''' </summary>
    Friend Function GetSuperScriptButton() As ToolStripButton
        Return ToolButton25
    End Function

    Friend Function GetToolButton022() As ToolStripButton
        Return ToolButton022
    End Function

    Friend Function GetToolButton08() As ToolStripButton
        Return ToolButton08
    End Function

    Friend Function GetToolButton09() As ToolStripButton
        Return ToolButton09
    End Function

    Friend Function GetToolButton10() As ToolStripButton
        Return ToolButton10
    End Function

    Friend Function GetToolButton11() As ToolStripButton
        Return ToolButton11
    End Function

    Friend Function GetToolButton12() As ToolStripButton
        Return ToolButton12
    End Function

    Friend Function GetToolButton13() As ToolStripButton
        Return ToolButton13
    End Function

    Friend Function GetToolButton14() As ToolStripButton
        Return ToolButton14
    End Function

    Friend Function GetToolButton15() As ToolStripButton
        Return ToolButton15
    End Function

    Friend Function GetToolButton16() As ToolStripButton
        Return ToolButton16
    End Function

    Friend Function GetToolButton17() As ToolStripButton
        Return ToolButton17
    End Function

    Friend Function GetToolButton20() As ToolStripButton
        Return ToolButton20
    End Function

    Friend Function GetToolButton22() As ToolStripButton
        Return ToolButton22
    End Function

    Friend ReadOnly Property rteTemplateEditor As RichTextExtensions.AdvancedRichTextBox
        Get
            Return EditorTextBox
        End Get
    End Property

    ''' <summary>
    ''' The button returned here is SaveButton, whose click deletes the selected template, so a
    ''' caller using this name gets the delete button.
    ''' </summary>
    Friend ReadOnly Property SaveAsButton As ToolStripButton
        Get
            Return SaveButton
        End Get
    End Property

    ''' <summary>
    ''' MenuItem112 pairs with ToolButton08 for undo, and MenuItem122 with ToolButton09 for redo;
    ''' UpdateUndoRedoState enables each pair together.
    ''' </summary>
    Private ReadOnly Property EditUndoMenuItem As ToolStripMenuItem
        Get
            Return MenuItem112
        End Get
    End Property

    Private ReadOnly Property FontSizeEdit As DevExpress.XtraEditors.ComboBoxEdit
        Get
            Return ComboBox01
        End Get
    End Property

    ''' <summary>
    ''' Points the older field names that the constructor and the handlers use at the controls
    ''' that InitializeComponent creates.
    ''' </summary>
    Private Sub PointFieldNames()
        ' The right-hand fields are Nothing until InitializeComponent has run, so this must be
        ' called after it and before any code reads these names.
        DocumentBox = EditorTextBox
        FontSizeComboBox = ComboBox01
        FontEdit = FontPicker
        ColourEdit = ColorPicker
        TemplatesComboBox = FontNameComboBox
        ' From here on the set-active-template code and BoldButton are the same control.
        SetActiveTemplateButton = BoldButton
        ' The four alignment buttons and the four alignment menu items are paired in order (Left,
        ' Centre, Right, Justify), matching the pairs UpdateAll sets.
        AlignLeftButton = ToolButton10
        AlignCentreButton = ToolButton11
        AlignRightButton = ToolButton12
        AlignJustifyButton = ToolButton13
        AlignLeftMenuItem = MenuItem19
        AlignCentreMenuItem = MenuItem20
        AlignRightMenuItem = MenuItem21
        AlignJustifyMenuItem = MenuItem22
        DayDateLabel = StatusLabel07
        NewMenuItem = MenuItem47
        ' Because SaveMenuItem2 is the field that OnSaveClick handles, this assignment is what
        ' wires the Save menu item to SaveTemplate; without it that click does nothing.
        SaveMenuItem2 = SaveMenuItem
    End Sub

    ''' <summary>
    ''' Sets the toolbar and menu states and the font pickers from the text at the caret.
    ''' </summary>
    Private Sub UpdateAll()
        ' The style is read once and then copied to the toolbar button, the main menu item and the
        ' context menu item of each style, so the three never disagree after a caret move.
        Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = EditorTextBox.SelectionCharStyle
        ToolButton14.Checked = cs.Bold : MenuItem07.Checked = cs.Bold : MenuItem35.Checked = cs.Bold
        ToolButton15.Checked = cs.Italic : MenuItem08.Checked = cs.Italic : MenuItem36.Checked = cs.Italic
        ToolButton16.Checked = cs.Underline : MenuItem09.Checked = cs.Underline : MenuItem37.Checked = cs.Underline
        ToolButton17.Checked = cs.Strikeout : MenuItem11.Checked = cs.Strikeout : MenuItem38.Checked = cs.Strikeout
        Dim align As RichTextExtensions.AdvancedRichTextBox.RichTextAlign = EditorTextBox.SelectionAlignment
        ' The first = assigns and the second compares, so each button is checked only when the
        ' alignment equals its value. For Center, only ToolButton11 and MenuItem20 end up checked.
        ' The menu item copies the button, so the button must be set first.
        ToolButton10.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Left : MenuItem19.Checked = ToolButton10.Checked
        ToolButton11.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Center : MenuItem20.Checked = ToolButton11.Checked
        ToolButton12.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Right : MenuItem21.Checked = ToolButton12.Checked
        ToolButton13.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Justify : MenuItem22.Checked = ToolButton13.Checked
        ' ToolButton022 shows the bullet state at the caret.
        ToolButton022.Checked = EditorTextBox.SelectionBullet
        ' Only a back color equal to Color.Yellow checks ToolButton22; any other highlight color
        ' leaves it unchecked.
        ToolButton22.Checked = EditorTextBox.SelectionBackColor2 = Color.Yellow
        ToolButton25.Checked = EditorTextBox.SelectionSuperScript
        ToolButton20.Checked = EditorTextBox.SelectionSubScript
        ' When the selection has no single font, both pickers keep whatever text they showed
        ' before.
        If EditorTextBox.SelectionFont IsNot Nothing Then
            FontPicker.Text = EditorTextBox.SelectionFont.Name
            ' The size is shown as a whole number, so 9.75 pt shows as 10.
            ComboBox01.Text = CStr(CInt(EditorTextBox.SelectionFont.Size))
        End If
    End Sub

    ''' <summary>
    ''' Opens the template saved last (templateFile) for editing, when there is one.
    ''' </summary>
    Private Sub ApplyEditorDefaults()
        ' When templateFile does not exist, the editor keeps its current contents and the controls
        ' are not refreshed.
        If Not IO.File.Exists(templateFile) Then Return
        ' Loading replaces the whole document, including any unsaved edits, without asking.
        EditorTextBox.LoadFile(templateFile, RichTextBoxStreamType.RichText)
        ' Clearing the flag after loading means ClearDocument does not ask to save a template that
        ' was only opened and not changed.
        EditorTextBox.Modified = False
        ' The controls are refreshed only after the new text is in place, so they reflect the
        ' caret in the loaded file.
        UpdateAll()
    End Sub

    Friend Sub HideTemplatePopup()
        ' This hides the whole popup whichever bar is in front, so it serves both the cancel-new
        ' and the cancel-changes paths.
        ToolbarPanel.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the bar that saves or cancels the new template.
    ''' </summary>
    Friend Sub ShowAddTemplatePopup()
        ' The new-template bar is raised before the panel is shown, so it is on top and not the
        ' edit bar that OnEditTemplateClick raises.
        StatusPanel.BringToFront()
        ToolbarPanel.Visible = True
    End Sub

    ''' <summary>
    ''' The file in the templates folder of the template picked in the list; empty when none is.
    ''' </summary>
    Private Function SelectedTemplateFile() As String
        ' A blank or whitespace-only name, or a missing templates folder, gives an empty result
        ' rather than an exception.
        If FontNameComboBox.Text.Trim = String.Empty OrElse Not IO.Directory.Exists(GetTemplatesFolder()) Then Return String.Empty
        ' The ".*" pattern accepts any extension, so "Invoice" matches "Invoice.rtf". Only the
        ' file name is returned, not the folder, and FirstOrDefault gives Nothing when nothing
        ' matches. Callers use IsNullOrEmpty to cover both that and the empty result.
        Return IO.Directory.GetFiles(GetTemplatesFolder(), FontNameComboBox.Text.Trim & ".*").Select(Function(p) IO.Path.GetFileName(p)).FirstOrDefault()
    End Function

    Private Sub OnAddTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles NewButton.Click, MenuItem47.Click
        ' The same action is reached from NewButton and MenuItem47, with Nothing passed as the
        ' second argument.
        TemplateHelper.RunTemplateAction(Me, Nothing, TemplateHelper.TemplateAction.AddTemplate)
    End Sub

    Private Sub OnSaveNewTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles CutButton.Click
        TemplateHelper.RunTemplateAction(Me, Nothing, TemplateHelper.TemplateAction.Save)
    End Sub

    Private Sub OnCancelNewTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles CopyButton.Click
        HideTemplatePopup()
        ' All six template commands are turned back on when the new-template bar is cancelled,
        ' whatever their states were before.
        For Each item As ToolStripItem In New ToolStripItem() {NewButton, MenuItem47, OpenButton, OpenMenuItem, SaveButton, SaveAsMenuItem}
            item.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Loading a template also makes it the one in use (templateFile).
    ''' </summary>
    Private Sub OnSetActiveTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles BoldButton.Click, BoldMenuItem.Click
        ' Nothing happens when no matching file exists. The helper receives only the file name,
        ' not a full path.
        If Not String.IsNullOrEmpty(SelectedTemplateFile()) Then TemplateHelper.LoadTemplate(Me, SelectedTemplateFile())
    End Sub

    Private Sub OnEditTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles OpenButton.Click, OpenMenuItem.Click
        ' When no file matches, the popup stays hidden and the document is left as it is.
        If String.IsNullOrEmpty(SelectedTemplateFile()) Then Return
        TemplateHelper.LoadTemplate(Me, SelectedTemplateFile())
        ' The edit bar is raised before the panel is shown, so its save and cancel buttons are the
        ' ones on top.
        ButtonPanel.BringToFront()
        ToolbarPanel.Visible = True
    End Sub

    Private Sub OnSaveTemplateChangesClick(ByVal sender As Object, ByVal e As EventArgs) Handles FontButton.Click
        ' This passes the trimmed list text, not the file name with its extension that the load
        ' and delete paths pass.
        TemplateHelper.SaveTemplate(Me, FontNameComboBox.Text.Trim)
    End Sub

    Private Sub OnCancelTemplateChangesClick(ByVal sender As Object, ByVal e As EventArgs) Handles PasteButton.Click
        HideTemplatePopup()
    End Sub

    Private Sub OnDeleteTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click, SaveAsMenuItem.Click
        ' When no file matches, the delete helper is not called and nothing changes.
        If Not String.IsNullOrEmpty(SelectedTemplateFile()) Then TemplateHelper.DeleteTemplate(Me, SelectedTemplateFile())
    End Sub

    Private Sub OnTestTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles ItalicButton.Click, ItalicMenuItem.Click
        ' The same preview is reached from ItalicButton and ItalicMenuItem.
        TemplateHelper.PreviewTemplate(Me)
    End Sub

End Class
