''' <summary>
''' The controls that InitializeComponent creates and the accessors the screen's code reaches them by.
''' </summary>
Partial Public Class frmReportViewer
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents MainPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ContainerStrip As ToolStripContainer
    Friend WithEvents StatusBar As StatusStrip
    ''' <summary>
    ''' StatusLabelRight shows INS or OVR, StatusLabelExtra shows NUM through cOverTypeLbl, and
    ''' StatusLabelPosition shows CAPS through kOverTypeLbl; the key-state updaters write each of
    ''' them.
    ''' </summary>
    Friend WithEvents StatusLabelLeft As ToolStripStatusLabel
    Friend WithEvents StatusLabelCenter As ToolStripStatusLabel
    Friend WithEvents StatusLabelRight As ToolStripStatusLabel
    Friend WithEvents StatusLabelExtra As ToolStripStatusLabel
    Friend WithEvents StatusLabelPosition As ToolStripStatusLabel
    Friend WithEvents StatusLabelInfo As ToolStripStatusLabel
    Friend WithEvents BottomPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ComboSelector As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ColorPicker As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents FontPicker As DevExpress.XtraEditors.FontEdit
    Friend WithEvents ReportTextBox As RichTextExtensions.AdvancedRichTextBox
    ''' <summary>
    ''' Through Handles clauses, the Click events of these two items run ToggleUnderline and
    ''' ToggleStrikeout, and DefaultFormatMenuItem's Click runs ClearFormatting.
    ''' </summary>
    Friend WithEvents UnderlineMenuItem As ToolStripMenuItem
    Friend WithEvents StrikeoutMenuItem As ToolStripMenuItem
    Friend WithEvents SeparatorMenuItem As ToolStripSeparator
    Friend WithEvents DefaultFormatMenuItem As ToolStripMenuItem
    Friend WithEvents MainMenu As MenuStrip
    Friend WithEvents FileMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Handlers are bound to these items by field, not by caption: ExportMenuItem runs the New
    ''' handler, PrintMenuItem runs Open, AboutMenuItem runs Save and SettingsMenuItem runs Save As.
    ''' </summary>
    Friend WithEvents ExportMenuItem As ToolStripMenuItem
    Friend WithEvents FileSeparator As ToolStripSeparator
    Friend WithEvents PrintMenuItem As ToolStripMenuItem
    Friend WithEvents AboutMenuItem As ToolStripMenuItem
    Friend WithEvents SettingsMenuItem As ToolStripMenuItem
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents ViewMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsMenuItem As ToolStripMenuItem
    Friend WithEvents HelpMenuItem As ToolStripMenuItem
    Friend WithEvents SecondaryToolStrip As ToolStrip
    ''' <summary>
    ''' Tool buttons 01 to 03 run New, Open and Save; 06 to 08 run Cut, Copy and Paste; 09 and 10
    ''' run Undo and Redo; 15 to 18 run the bold, italic, underline and strikeout toggles.
    ''' </summary>
    Friend WithEvents ToolButton01 As ToolStripButton
    Friend WithEvents ToolButton02 As ToolStripButton
    Friend WithEvents ToolButton03 As ToolStripButton
    Friend WithEvents Separator01 As ToolStripSeparator
    Friend WithEvents ToolButton04 As ToolStripButton
    Friend WithEvents ToolButton05 As ToolStripButton
    Friend WithEvents Separator02 As ToolStripSeparator
    Friend WithEvents ToolButton06 As ToolStripButton
    Friend WithEvents ToolButton07 As ToolStripButton
    Friend WithEvents ToolButton08 As ToolStripButton
    Friend WithEvents Separator03 As ToolStripSeparator
    Friend WithEvents ToolButton09 As ToolStripButton
    Friend WithEvents ToolButton10 As ToolStripButton
    Friend WithEvents Separator04 As ToolStripSeparator
    Friend WithEvents ToolButton11 As ToolStripButton
    Friend WithEvents ToolButton12 As ToolStripButton
    Friend WithEvents ToolButton13 As ToolStripButton
    Friend WithEvents ToolButton14 As ToolStripButton
    Friend WithEvents Separator05 As ToolStripSeparator
    Friend WithEvents ToolButton15 As ToolStripButton
    Friend WithEvents ToolButton16 As ToolStripButton
    Friend WithEvents ToolButton17 As ToolStripButton
    Friend WithEvents ToolButton18 As ToolStripButton
    Friend WithEvents Separator06 As ToolStripSeparator
    ''' <summary>
    ''' ToolButton20 is the superscript button and ToolButton21 the subscript button, as both the
    ''' accessors and UpdateAll use them.
    ''' </summary>
    Friend WithEvents ToolButton20 As ToolStripButton
    Friend WithEvents ToolButton21 As ToolStripButton
    Friend WithEvents ToolButton19 As ToolStripButton
    Friend WithEvents ToolButton22 As ToolStripButton
    Friend WithEvents ToolButton23 As ToolStripButton
    Friend WithEvents MainToolStrip As ToolStrip
    Friend WithEvents ToolButton24 As ToolStripButton
    Friend WithEvents StatusLabel As ToolStripStatusLabel

    ''' <summary>
    ''' The file and toolbar handlers reach the editor through this accessor, so their loads, saves,
    ''' edits and style changes all go to this box.
    ''' </summary>
    Friend Function GetReportTextBox() As RichTextExtensions.AdvancedRichTextBox
        Return ReportTextBox
    End Function

    Friend Function GetMainToolStrip() As ToolStrip
        Return MainToolStrip
    End Function

    Friend Function GetSecondaryToolStrip() As ToolStrip
        Return SecondaryToolStrip
    End Function

    Friend Function GetActionsMenu() As MenuStrip
        Return MainMenu
    End Function

    Friend Function GetComboSelector() As DevExpress.XtraEditors.ComboBoxEdit
        Return ComboSelector
    End Function

    Friend Function GetColorPicker() As DevExpress.XtraEditors.ColorEdit
        Return ColorPicker
    End Function

    Friend Function GetFontPicker() As DevExpress.XtraEditors.FontEdit
        Return FontPicker
    End Function

    Friend Function GetStatusLabelLeft() As ToolStripStatusLabel
        Return StatusLabelLeft
    End Function

    Friend Function GetStatusLabelCenter() As ToolStripStatusLabel
        Return StatusLabelCenter
    End Function

    Friend Function GetStatusLabelRight() As ToolStripStatusLabel
        Return StatusLabelRight
    End Function

    ''' <summary>
    ''' ReportMenuItem33 is the menu item that UpdateAll checks together with ToolButton12 when the
    ''' alignment at the caret is centred.
    ''' </summary>
    Friend Function GetAlignCenterMenuItem() As ToolStripMenuItem
        Return ReportMenuItem33
    End Function

    ''' <summary>
    ''' GetToolButton14 returns this same button, so both accessors change one control.
    ''' </summary>
    Friend Function GetAlignJustifyButton() As ToolStripButton
        Return ToolButton14
    End Function

    ''' <summary>
    ''' UpdateAll checks this button only when the selection's SelectionBackColor2 equals
    ''' Color.Yellow.
    ''' </summary>
    Friend Function GetHighlightButton() As ToolStripButton
        Return ToolButton23
    End Function

    Friend Function GetSuperscriptButton() As ToolStripButton
        Return ToolButton20
    End Function

    Friend Function GetSubscriptButton() As ToolStripButton
        Return ToolButton21
    End Function

    ''' <summary>
    ''' UpdateUndoRedoState enables and disables buttons 09 and 10 together with ReportMenuItem07
    ''' and ReportMenuItem08.
    ''' </summary>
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

    ''' <summary>
    ''' The style toggles read buttons 15 to 18 as the current bold, italic, underline and strikeout
    ''' state, so their Checked values must match the caret, which UpdateAll keeps up.
    ''' </summary>
    Friend Function GetToolButton15() As ToolStripButton
        Return ToolButton15
    End Function

    Friend Function GetToolButton16() As ToolStripButton
        Return ToolButton16
    End Function

    Friend Function GetToolButton17() As ToolStripButton
        Return ToolButton17
    End Function

    Friend Function GetToolButton18() As ToolStripButton
        Return ToolButton18
    End Function

    ''' <summary>
    ''' UpdateNumLockStatus writes NUM or an empty string to StatusLabelExtra through this name.
    ''' </summary>
    Private ReadOnly Property cOverTypeLbl As ToolStripStatusLabel
        Get
            Return StatusLabelExtra
        End Get
    End Property

    ''' <summary>
    ''' UpdateCapsLockStatus writes CAPS or an empty string to StatusLabelPosition through this
    ''' name.
    ''' </summary>
    Private ReadOnly Property kOverTypeLbl As ToolStripStatusLabel
        Get
            Return StatusLabelPosition
        End Get
    End Property

    ''' <summary>
    ''' ToggleItalic and UpdateAll set the check of ReportMenuItem18 through this name, keeping it
    ''' in step with ToolButton16.
    ''' </summary>
    Private ReadOnly Property tsbItalic2 As ToolStripMenuItem
        Get
            Return ReportMenuItem18
        End Get
    End Property

    ''' <summary>
    ''' ToggleUnderline and UpdateAll keep ReportMenuItem19 in step with ToolButton17 under this
    ''' name.
    ''' </summary>
    Private ReadOnly Property tsbUnderline2 As ToolStripMenuItem
        Get
            Return ReportMenuItem19
        End Get
    End Property

    ''' <summary>
    ''' ToggleStrikeout sets the check of StrikeoutMenuItem through this name, while UpdateAll sets
    ''' it directly.
    ''' </summary>
    Private ReadOnly Property contextStrikeOutMenuItem As ToolStripMenuItem
        Get
            Return StrikeoutMenuItem
        End Get
    End Property

    ''' <summary>
    ''' Points the older field names that the constructor and the toggles use at the controls
    ''' that InitializeComponent creates.
    ''' </summary>
    Private Sub PointFieldNames()
        ' Each field gets the reference held at the time of the call, so this must run after
        ' InitializeComponent has created the controls; called earlier, the fields would hold
        ' Nothing.
        _documentEditor = ReportTextBox
        _fontSizeBox = ComboSelector
        _fontEdit = FontPicker
        _colourEdit = ColorPicker
        _dayDateLabel = StatusLabelInfo
        ' After this, ReportMenuItem60 and UnderlineMenuItem name the same item, so
        ' ToggleUnderline's checks on ReportMenuItem60 and UpdateAll's checks on UnderlineMenuItem
        ' land on one control.
        ReportMenuItem60 = UnderlineMenuItem
    End Sub

    ''' <summary>
    ''' Sets the toolbar and menu states and the font pickers from the text at the caret.
    ''' </summary>
    Private Sub UpdateAll()
        ' The CharStyle is read once, and each of its four flags is copied to the tool button and
        ' both menu items that mirror it; the toggles later read these buttons back as the current
        ' style.
        Dim cs As RichTextExtensions.AdvancedRichTextBox.CharStyle = ReportTextBox.SelectionCharStyle
        ToolButton15.Checked = cs.Bold : ReportMenuItem17.Checked = cs.Bold : ReportMenuItem58.Checked = cs.Bold
        ToolButton16.Checked = cs.Italic : tsbItalic2.Checked = cs.Italic : ReportMenuItem59.Checked = cs.Italic
        ToolButton17.Checked = cs.Underline : tsbUnderline2.Checked = cs.Underline : UnderlineMenuItem.Checked = cs.Underline
        ToolButton18.Checked = cs.Strikeout : ReportMenuItem21.Checked = cs.Strikeout : StrikeoutMenuItem.Checked = cs.Strikeout
        Dim align As RichTextExtensions.AdvancedRichTextBox.RichTextAlign = ReportTextBox.SelectionAlignment
        ' The first = assigns and the second compares, so each button is checked only when the
        ' alignment equals its value; at most one of the four is checked, and each menu item
        ' copies its button.
        ToolButton11.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Left : ReportMenuItem32.Checked = ToolButton11.Checked
        ToolButton12.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Center : ReportMenuItem33.Checked = ToolButton12.Checked
        ToolButton13.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Right : ReportMenuItem34.Checked = ToolButton13.Checked
        ToolButton14.Checked = align = RichTextExtensions.AdvancedRichTextBox.RichTextAlign.Justify : ReportMenuItem35.Checked = ToolButton14.Checked
        ' Only the bullet button follows SelectionBullet here; ReportButton44 is left unchanged.
        ReportButton45.Checked = ReportTextBox.SelectionBullet
        ToolButton23.Checked = ReportTextBox.SelectionBackColor2 = Color.Yellow
        ToolButton20.Checked = ReportTextBox.SelectionSuperScript
        ToolButton21.Checked = ReportTextBox.SelectionSubScript
        ' When SelectionFont is Nothing, as a RichTextBox gives for a selection with mixed fonts,
        ' the font and size pickers keep their previous text.
        If ReportTextBox.SelectionFont IsNot Nothing Then
            ' Both flags are True only while the two picker texts are written and are reset to
            ' False afterwards, so any code that runs from those writes sees them set.
            _ignoreChanges = True
            _isInitialized = True
            FontPicker.Text = ReportTextBox.SelectionFont.Name
            ' CInt rounds the size to a whole number, so 8.25 shows "8" and 14.6 shows "15".
            ComboSelector.Text = CStr(CInt(ReportTextBox.SelectionFont.Size))
            _ignoreChanges = False
            _isInitialized = False
        End If
    End Sub

End Class
