' Declares six ToolStripStatusLabel fields that the template editor form uses in its status strip.
Imports DevExpress.XtraEditors
Imports ThirstyCrow.WinForms.Controls

Partial Public Class frmTemplateEditor
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm
    ''' <summary>
    ''' WithEvents lets any part of this partial class handle these labels' events with Handles
    ''' clauses, and assigning a new label to a field moves those handlers to it.
    ''' </summary>
    Private WithEvents LineLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents ColumnLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents InsertModeLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents NumLockLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents CapsLockLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents DayDateLabel As System.Windows.Forms.ToolStripStatusLabel
End Class
