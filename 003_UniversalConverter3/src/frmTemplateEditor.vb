' Builds a rich-text template editor window: the constructor wires up the designer controls, adds
' the font, size, colour and template pickers to the main toolbar, and resets alignment, status
' and print settings so the form opens clean. The editor box is shared by the scroll helper, the
' print dialog and the toolbar state. Template data lives in a per-user binary file, and a few
' Win32 keyboard functions are declared for direct key-state access. The constructor depends on
' InitializeComponent running first, because every later step touches controls that call creates.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.XtraEditors.ScrollHelpers
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTemplateEditor
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Required by the Windows Form Designer
    Private Components As System.ComponentModel.IContainer

    Friend WithEvents MainPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ToolStripContainer As System.Windows.Forms.ToolStripContainer
    Friend WithEvents FontToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParagraphMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents EditorPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents ReadyLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NewButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveTemplateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PreviewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RedoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlignLeftButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignCentreButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignRightButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignJustifyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BoldButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItalicButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents UnderlineButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StrikeOutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertImageButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SuperscriptButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SubscriptButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertLinkButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HighlightButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontSizeComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ColourEdit As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents FontEdit As DevExpress.XtraEditors.FontEdit
    Friend WithEvents Separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TagsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetActiveTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplatesComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SetActiveTemplateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddTemplateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditTemplateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteTemplateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TagsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TestButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentBox As RichTextExtensions.AdvancedRichTextBox
    Friend WithEvents TemplatePanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents AddTemplatePanel As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CancelDesignButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SaveDesignButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EditTemplatePanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CancelChangesButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SaveChangesButton As DevExpress.XtraEditors.SimpleButton

#Region "Variables"

    'controls scrolling thing
    Dim ScrollHelper As New ScrollBarAPIHelper

    ''' <summary>
    ''' Starts as the system's standard control text colour, so the editor's text colour matches the
    ''' theme until the user picks another.
    ''' </summary>
    Dim TextColour As Color = SystemColors.ControlText

    ''' <summary>
    ''' This flag and the next are separate from DocumentBox.Modified, so whether a template is
    ''' loaded and whether there are unsaved edits can be tracked on their own.
    ''' </summary>
    Private IsTemplateLoaded As Boolean = False
    Private IsDocumentDirty As Boolean = False

    ''' <summary>
    ''' Kept as a field so the same dialog and its settings from the constructor are reused for
    ''' every print request.
    ''' </summary>
    Dim PrintDialog As New System.Windows.Forms.PrintDialog

    ''' <summary>
    ''' Win32 keyboard-input function that synthesizes a key press or release, given a virtual-key
    ''' code, a scan code and flags.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="keybd_event")> _
    Private Shared Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As UInteger, ByVal dwExtraInfo As Integer)
    End Sub

    ''' <summary>
    ''' Win32 function whose result has the high bit set when the given virtual key is down and the
    ''' low bit set when a toggle key such as Caps Lock is on.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetKeyState")> _
    Friend Shared Function GetKeyState(ByVal p0 As Integer) As Int16
    End Function

    ''' <summary>
    ''' Taking the parent of the per-user application data folder drops its final, version-specific
    ''' level, so the template file sits one folder up and outlives changes to that last folder.
    ''' </summary>
    Public templateFile As String = Path.Combine(Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).FullName, "Template.bin")

    Private ActiveTemplateName As String

#End Region


#Region "Form Load"

    ''' <summary>
    ''' Order matters here: controls must exist before they are configured, the toolbar is rebuilt
    ''' inside one layout pass, and Modified is cleared last so nothing done during setup counts as
    ''' a user edit.
    ''' </summary>
    Public Sub New()

        ' Initialize first
        InitializeComponent()
        PointFieldNames()

        'set the scroll pattern of the control
        DocumentBox.ScrollBars = RichTextBoxScrollBars.ForcedVertical
        ' Recreated and bound to the editor and its container after InitializeComponent, when both
        ' controls exist.
        ScrollHelper = New ScrollBarAPIHelper()
        ScrollHelper.Init(DocumentBox, DocumentBox.Parent)

        'populate font sizes
        For i As Integer = 1 To 72
            ' Sizes go in as strings 1 to 72, so item text equals the point size (index 0 holds
            ' "1").
            FontSizeComboBox.Properties.Items.Add(CStr(i))
        Next

        ' Hosting wraps these editor controls so a ToolStrip, which accepts only ToolStripItems,
        ' can show them.
        Dim fontHost As New ToolStripControlHost(FontEdit)
        Dim sizeHost As New ToolStripControlHost(FontSizeComboBox)
        Dim colourHost As New ToolStripControlHost(ColourEdit)
        Dim templatesHost As New ToolStripControlHost(TemplatesComboBox)

        ' Suspending layout lets all the inserts below be measured and positioned once, at
        ' ResumeLayout, instead of after each insert.
        MainToolStrip.SuspendLayout()
        ' Inserts run at rising indices 1 to 6, so each new item goes right after the previous one
        ' and whatever sits at index 0 stays first; reordering these lines would shuffle the
        ' toolbar.
        MainToolStrip.Items.Insert(1, fontHost)
        ' An empty label whose right padding of 4 pixels serves as a spacer between neighbouring
        ' hosted editors.
        MainToolStrip.Items.Insert(2, New ToolStripLabel() With {.Padding = New Padding(0, 0, 4, 0)})
        MainToolStrip.Items.Insert(3, sizeHost)
        MainToolStrip.Items.Insert(4, New ToolStripLabel() With {.Padding = New Padding(0, 0, 4, 0)})
        MainToolStrip.Items.Insert(5, colourHost)
        MainToolStrip.Items.Insert(6, New ToolStripLabel() With {.Padding = New Padding(0, 0, 4, 0)})

        ' Placed by IndexOf rather than a fixed index, so the template picker always follows the
        ' set-active button wherever earlier inserts have moved it.
        MainToolStrip.Items.Insert(MainToolStrip.Items.IndexOf(SetActiveTemplateButton) + 1, templatesHost)
        ' Located from the picker's own index, giving a 3-pixel spacer directly after it.
        MainToolStrip.Items.Insert(MainToolStrip.Items.IndexOf(templatesHost) + 1, New ToolStripLabel() With {.Padding = New Padding(0, 0, 3, 0)})


        ' One layout pass covers all eight inserted items.
        MainToolStrip.ResumeLayout()


        'default paragraph alignment is left.align all toolbar items to left
        AlignLeftButton.Checked = True
        ' Buttons and menu items are set in pairs so both views of the alignment agree, with only
        ' left checked to match the editor's starting alignment.
        AlignLeftMenuItem.Checked = True
        AlignCentreButton.Checked = False
        AlignCentreMenuItem.Checked = False
        AlignJustifyButton.Checked = False
        AlignJustifyMenuItem.Checked = False
        AlignRightButton.Checked = False
        AlignRightMenuItem.Checked = False

        'create date day date
        DayDateLabel.Text = DateTime.Today.DayOfWeek.ToString & _
            ", " & DateTime.Today.Day.ToString & "/" & DateTime.Today.Month.ToString & "/" & DateTime.Today.Year.ToString

        ' Run once at startup so the status bar is correct before any key or text event updates
        ' it.
        UpdateStatusIndicators()

        'set RTB
        DocumentBox.AutoWordSelection = True
        ' Setting True first makes the False assignment a genuine change of value, so the editor
        ' ends with automatic whole-word selection off.
        DocumentBox.AutoWordSelection = False

        ' Page-range, selection and current-page options are turned off, so only the whole
        ' document can be printed, and the dialog prints the editor's own PrintDocument.
        With PrintDialog
            .AllowCurrentPage = False
            .AllowSelection = False
            .AllowSomePages = False
            .Document = DocumentBox.PrintDocument
        End With

        ' Clearing Modified after setup means startup changes do not mark the document as having
        ' unsaved edits.
        DocumentBox.Modified = False
        DocumentBox.Refresh()

    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the component
        ' container throws; Components stays Nothing when the designer created no components, so
        ' that case is skipped.
        Try
            If disposing AndAlso Components IsNot Nothing Then
                Components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
