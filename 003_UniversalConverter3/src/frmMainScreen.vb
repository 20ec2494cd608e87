' Defines the main window of the program as a DevExpress XtraForm that also implements
' IConversionHost. It declares every control the window uses: a toolbar, a menu strip, a status
' strip, the input controls, the result controls and a tab control with several pages. The
' constructor creates a ConversionEngine and passes it to SetEngine before InitializeComponent
' builds the controls. After the controls exist, it subscribes the form to the process-wide and
' thread exception events. Dispose releases the designer component container and then hands off to
' the base form, so the form's resources are freed in that order.
#Region "Imports"
Imports System.ComponentModel
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors
#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainScreen
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IConversionHost

#Region "Component Designer"
    ''' <summary>
    ''' Container for designer components, such as timers or tooltips, that are not child controls.
    ''' It may be Nothing, and Dispose checks for that before using it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the container throws, so
        ' the form's window handle and child controls are still released.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing = True). On
            ' the finalizer path other managed objects may already be finalized, so only the base
            ' class cleanup runs.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base XtraForm disposal runs last, after the form's own container, and disposes
            ' the child controls in the Controls collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' WithEvents fields let methods attach to control events through Handles clauses. Assigning a
    ''' new object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The container holds the main toolbar declared next.
    ''' </summary>
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Several commands are declared twice, as a toolbar button and as a menu item with a "1"
    ''' suffix (tsbNew/tsbNew1, tsbOpen/tsbOpen1, tsbSave/tsbSave1). Keep each pair in step when
    ''' changing one of them.
    ''' </summary>
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbConvert As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteFromList As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbConversionInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslConvSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mstMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbNew1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOpen1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSave1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbConversionShortcuts As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Twelve shortcut menu items are declared individually as tsbShortcut1 through tsbShortcut12,
    ''' so adding a thirteenth needs a new field.
    ''' </summary>
    Friend WithEvents tsbShortcut1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbShortcut12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbChangeShortcuts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbConvert1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbConversionRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbFeatureRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbConversionInfo1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMyNotes1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbReportViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbTemplateEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbHelp1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRegisterProduct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbReportBug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSubmitFeedback As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbWhatsNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAboutUC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tssCopyright As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' The Previous, Next and DeleteFromList commands each exist as a toolbar button (tsbPrevious,
    ''' tsbNext, tsbDeleteFromList), an unsuffixed menu item (tsbARPrevious, tsbARNext,
    ''' tsbARDeleteFromList) and a suffixed menu item (tsbPrevious1, tsbNext1, tsbDeleteFromList1).
    ''' </summary>
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbARPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbARNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbARDeleteFromList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNext1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPrevious1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDeleteFromList1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslQuickSelect As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbARQuickSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlMain As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' The data entry box uses the HiddenValueCalcEdit type rather than a stock DevExpress editor.
    ''' </summary>
    Friend WithEvents tbData As HiddenValueCalcEdit
    Friend WithEvents lblStep4 As System.Windows.Forms.Label
    Friend WithEvents btnInvert As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblStep3 As System.Windows.Forms.Label
    Friend WithEvents btnConvert As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Source and target unit lists, both DevExpress ComboBoxEdit controls.
    ''' </summary>
    Friend WithEvents cmbConvertTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbConvertFrom As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblStep2To As System.Windows.Forms.Label
    Friend WithEvents lblStep2From As System.Windows.Forms.Label
    Friend WithEvents btnSelectConversion As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblStep1 As System.Windows.Forms.Label
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDetectLanguage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbQuickSelect As DevExpress.XtraEditors.ComboBoxEdit
    ''' <summary>
    ''' Four XtraTabPage fields follow this tab control: tabResult, tabExtraInfo, tabConvReport and
    ''' tabRecentConversions.
    ''' </summary>
    Friend WithEvents tabControlMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabResult As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pnlResultControls As System.Windows.Forms.Panel
    Friend WithEvents chkMixedFrac As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkScientificNotation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkThousandSeparators As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblRoundingType As System.Windows.Forms.Label
    ''' <summary>
    ''' A DevExpress SpinEdit, so its EditValue is a Decimal rather than an Integer.
    ''' </summary>
    Friend WithEvents nudPrecision As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnReset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tbResult As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabExtraInfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbExtraInfo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabConvReport As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmbTemplateToUse As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnEditTemplates As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbReportName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnGenerateReport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tabRecentConversions As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lstRecentConvs As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents picArrowStep1 As System.Windows.Forms.PictureBox
    Friend WithEvents picArrowStep4 As System.Windows.Forms.PictureBox
    Friend WithEvents picArrowStep3 As System.Windows.Forms.PictureBox
    Friend WithEvents picArrowStep2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkThreeDigitGrouping As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tsbMyNotes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUnitSearch1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbUnitSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerateConversionReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator

#End Region

    ''' <summary>
    ''' An Integer field, so it starts at 0 when the form is constructed.
    ''' </summary>
    Private _pendingCount As Integer
    ''' <summary>
    ''' Created along with the form, so it is never Nothing after construction. A Hashtable stores
    ''' keys and values as Object, so readers must cast what they take out, and a missing key
    ''' returns Nothing rather than throwing.
    ''' </summary>
    Private _settingsTable As New Hashtable

    ''' <summary>
    ''' Nothing until the constructor runs and passes a new engine to SetEngine.
    ''' </summary>
    Private _engine As ConversionEngine

    ''' <summary>
    ''' The order of the steps is fixed: the engine is supplied first, the controls are built second
    ''' and the exception handlers are registered last.
    ''' </summary>
    Public Sub New()
        ' This runs before InitializeComponent, so while SetEngine executes every WithEvents
        ' control field is still Nothing.
        Me.SetEngine(New ConversionEngine)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' AppDomain.UnhandledException reports exceptions that escape on any thread in the
        ' process. It is a notification only and does not stop the process from ending.
        Dim currentDomain As AppDomain = AppDomain.CurrentDomain
        AddHandler currentDomain.UnhandledException, AddressOf OnUnhandledException

        ' Application.ThreadException receives exceptions left unhandled on the Windows Forms UI
        ' thread, which keeps the application running instead of showing the default error dialog.
        ' Both events are static, so each new frmMainScreen adds another subscription and keeps
        ' itself reachable through these handlers.
        AddHandler Application.ThreadException, AddressOf OnThreadException
    End Sub

End Class
