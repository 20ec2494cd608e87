' Sets up a rich-text report editor window built on a Krypton form, with menus, a context menu,
' toolbar buttons and a status label. The constructor first lets the designer build the controls.
' It then adjusts the editor and hosts the font, size and colour pickers inside the main tool
' strip. Next it sets the initial checked states and the date label, and binds a reusable print
' dialog to the editor's print document. Finally it clears the modified flag, so editing starts
' from an unchanged state. Dispose releases the designer's component container before handing off
' to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportViewer
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose (disposing True) and only if the
            ' designer created a container; the finalizer path skips them.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is always disposed, even if releasing a component
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these menu items, buttons and separators through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents _fileSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _previewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fileSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _closeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _undoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _redoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _editSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _selectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _editSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fontSubMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fontSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _boldMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _italicMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _defaultFontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fontSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _findMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _findReplaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _insertImageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _insertLinkMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _highlightMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _paragraphSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _indentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _alignMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _alignLeftMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _alignCentreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _alignRightMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _alignJustifyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _noIndentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indentSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _indent5MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indent10MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indent15MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indent20MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indentSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _customIndentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _numberBulletsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _bulletsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _bulletSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _bulletSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _bulletSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _bulletsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _numberBulletsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _contextFontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _contextCutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextCopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextPasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _contextBoldMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextItalicMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextUnderlineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextStrikeOutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextDefaultMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextSeparator3 As System.Windows.Forms.ToolStripSeparator

    '' Class members
    Private _scrollBarHelper As New DevExpress.XtraEditors.ScrollHelpers.ScrollBarAPIHelper

    Private _currentFilePath As String
    Private _controlTextColour As System.Drawing.Color = SystemColors.ControlText

    Private _isInitialized As Boolean = False
    Private _ignoreChanges As Boolean = False

    ''' <summary>
    ''' One dialog is created per form and reused for every print, so the settings made in the
    ''' constructor persist between uses.
    ''' </summary>
    Private _printDialog As New PrintDialog()

    '' API Declarations 
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Friend Shared Function GetKeyState(ByVal p0 As Integer) As Short

    End Function

    ''' <summary>
    ''' Win32 call that synthesizes a key press or release: virtual-key code, hardware scan code,
    ''' flags, and extra info.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Private Shared Sub keybd_event(ByVal p0 As Byte, ByVal p1 As Byte, ByVal p2 As UInteger, ByVal p3 As Integer)

    End Sub

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, once the designer-created controls exist.
        PointFieldNames()

        ' ForcedVertical keeps the vertical scroll bar visible even when the text fits, so the
        ' layout does not shift as content grows.
        _documentEditor.ScrollBars = RichTextBoxScrollBars.ForcedVertical

        ' Replaces the instance created by the field initializer, then binds the helper to the
        ' editor and its parent container.
        _scrollBarHelper = New DevExpress.XtraEditors.ScrollHelpers.ScrollBarAPIHelper()
        _scrollBarHelper.Init(_documentEditor, _documentEditor.Parent)

        ' Fills the size list with 72 entries, "1" through "72", as strings in ascending order.
        For i = 1 To 72
            _fontSizeBox.Properties.Items.Add(CStr(i))
        Next

        ' Wrapping the pickers in ToolStripControlHost lets ordinary controls sit as items in the
        ' tool strip.
        Dim fontHost As New ToolStripControlHost(_fontEdit)
        Dim fontSizeHost As New ToolStripControlHost(_fontSizeBox)
        Dim colourHost As New ToolStripControlHost(_colourEdit)

        ' Suspending layout batches the five inserts into a single layout pass at ResumeLayout.
        _mainToolStrip.SuspendLayout()

        ' Each insert shifts later items right, so the final order after item 0 is font, spacer,
        ' size, spacer, colour.
        _mainToolStrip.Items.Insert(1, fontHost)
        ' An empty label with 4 pixels of right padding acts only as a gap between the hosted
        ' pickers.
        _mainToolStrip.Items.Insert(2, New ToolStripLabel() With {.Padding = New Padding(0, 0, 4, 0)})
        _mainToolStrip.Items.Insert(3, fontSizeHost)
        _mainToolStrip.Items.Insert(4, New ToolStripLabel() With {.Padding = New Padding(0, 0, 4, 0)})
        _mainToolStrip.Items.Insert(5, colourHost)

        _mainToolStrip.ResumeLayout()

        ' Only the first button and menu-item pair starts checked; the next three pairs start
        ' unchecked, so one choice is selected at startup.
        GetToolButton11().Checked = True
        ReportMenuItem32().Checked = True
        GetToolButton12().Checked = False
        ReportMenuItem33().Checked = False
        GetToolButton13().Checked = False
        ReportMenuItem34().Checked = False
        GetToolButton14().Checked = False
        ReportMenuItem35().Checked = False

        ' Builds the text as weekday name, day, month and year joined by looked-up separators; the
        ' numbers are not zero-padded, so the fifth day shows as "5".
        _dayDateLabel.Text = [String].Concat(DateTime.Today.DayOfWeek.ToString(), StringTable.LookupString(73592470), DateTime.Today.Day.ToString(), StringTable.LookupString(73577474), DateTime.Today.Month.ToString(), StringTable.LookupString(73577474), DateTime.Today.Year.ToString())

        UpdateStatusIndicators()

        ' Setting True and then False makes the setter push the option to the underlying control,
        ' so word-at-a-time selection ends up off; assigning False alone can leave the native
        ' default active.
        _documentEditor.AutoWordSelection = True
        _documentEditor.AutoWordSelection = False

        With _printDialog
            ' Page ranges, current page and selection are all disabled, so the dialog can only
            ' print the whole document.
            .AllowCurrentPage = False
            .AllowSelection = False
            .AllowSomePages = False
            .Document = _documentEditor.PrintDocument
        End With

        ' Clears the flag after all setup steps, so none of the constructor's changes count as
        ' unsaved user edits.
        _documentEditor.Modified = False
        _documentEditor.Refresh()

    End Sub

End Class
