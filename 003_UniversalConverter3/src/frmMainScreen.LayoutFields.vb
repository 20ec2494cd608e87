' Declares the control fields of the partial form frmMainScreen, which inherits XtraForm and
' implements IConversionHost. The fields are tool-strip menu items, separators and buttons, a
' status strip, and DevExpress panels, combo boxes, buttons, check edits, a spin edit, memo edits
' and a tab control with pages. Every field is Friend and WithEvents, so any method in the class
' with a Handles clause naming one is wired to whatever control the field holds. Each field is
' Nothing until assigned, and touching its members before then throws NullReferenceException.
Partial Public Class frmMainScreen
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IConversionHost

    ''' <summary>
    ''' Assigning a new control to a WithEvents field detaches its Handles-bound handlers from the
    ''' old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents _checkForUpdatesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _updatesSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _reportBugMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _submitFeedbackMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _feedbackSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _whatsNewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _whatsNewSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _aboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _statusBar As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' A ToolStripStatusLabel appears only after it is added to a StatusStrip's Items, such as
    ''' those of _statusBar.
    ''' </summary>
    Friend WithEvents _copyrightLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Previous and next exist here as toolbar buttons and again below as two sets of menu items,
    ''' each a separate object. Changing navigation state, such as Enabled, means updating every
    ''' matching field.
    ''' </summary>
    Friend WithEvents _previousButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _nextButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _navigationSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _previousMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _nextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteFromListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _deleteSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _menuSeparator13 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' These three fields are distinct from _nextMenuItem, _previousMenuItem and
    ''' _deleteFromListMenuItem.
    ''' </summary>
    Friend WithEvents _nextNavMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _previousNavMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteNavMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _navMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _quickSelectLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents _quickSelectSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _quickSelectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mainPanel As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' _dataGrid is typed HiddenValueCalcEdit, so only members of that type are reachable through
    ''' it.
    ''' </summary>
    Friend WithEvents _dataGrid As HiddenValueCalcEdit
    Friend WithEvents _step4Label As System.Windows.Forms.Label
    Friend WithEvents _invertButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _step3Label As System.Windows.Forms.Label
    Friend WithEvents _runConvertButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _convertToComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents _convertFromComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents _step2ToLabel As System.Windows.Forms.Label
    Friend WithEvents _step2FromLabel As System.Windows.Forms.Label
    Friend WithEvents _selectConversionButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _step1Label As System.Windows.Forms.Label
    Friend WithEvents _closeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _detectLanguageButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _quickSelectComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents _mainTabControl As DevExpress.XtraTab.XtraTabControl
    ''' <summary>
    ''' The three XtraTabPage fields show only after they are added to _mainTabControl.TabPages.
    ''' </summary>
    Friend WithEvents _resultTab As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents _resultControlsPanel As System.Windows.Forms.Panel
    Friend WithEvents _mixedFractionCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents _scientificNotationCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents _thousandSeparatorsCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents _roundingTypeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' SpinEdit.Value is a Decimal, so code that reads the precision as an integer must convert it.
    ''' </summary>
    Friend WithEvents _precisionSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents _resetButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _resultMemo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents _extraInfoTab As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents _extraInfoMemo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents _convReportTab As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents _templateComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents _templateLabel9 As System.Windows.Forms.Label
    Friend WithEvents _editTemplatesButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _reportNameLabel As System.Windows.Forms.Label
    Friend WithEvents _reportNameEdit As DevExpress.XtraEditors.TextEdit
End Class
