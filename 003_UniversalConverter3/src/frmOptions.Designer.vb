<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
        SettingsTree().SelectedNode = SettingsTree().Nodes(0)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlCalculation As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents timShowTick As System.Windows.Forms.Timer
    Friend WithEvents pnlVisual As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlDescriptions As System.Windows.Forms.Panel
    Friend WithEvents pnlAll As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlFontsAndColours As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlProgram As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlOther As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents fontMainResult As System.Windows.Forms.FontDialog
    Friend WithEvents btnResultFont As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlFunctionKeys As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents nudPrecision As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnCalcRestore As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFuncRestore As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbF1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF4 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF5 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF6 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF7 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF8 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF9 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF10 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF11 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbF12 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnFontsRestore As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOtherRestore As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlItems As System.Windows.Forms.Panel
    Friend WithEvents btnResetAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents treeItems As System.Windows.Forms.TreeView
    Friend WithEvents picTick As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkCheckForUpdates As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnExportSettings As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnImportSettings As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTheme As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudNumOfRecentFiles As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MemoEdit3 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents MemoEdit2 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cmbRoundingType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbUnitDisplayStyle As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label33 As System.Windows.Forms.Label
End Class
