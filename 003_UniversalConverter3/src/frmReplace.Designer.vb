<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReplace
    Inherits DevExpress.XtraEditors.XtraForm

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btnReplaceALl = New DevExpress.XtraEditors.SimpleButton
        Me.btnReplace = New DevExpress.XtraEditors.SimpleButton
        Me.chkMatchCase = New DevExpress.XtraEditors.CheckEdit
        Me.tbReplacementText = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnFindNext = New DevExpress.XtraEditors.SimpleButton
        Me.btnFind = New DevExpress.XtraEditors.SimpleButton
        Me.tbSearchTerm = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkMatchCase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbReplacementText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSearchTerm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnReplaceALl)
        Me.PanelControl1.Controls.Add(Me.btnReplace)
        Me.PanelControl1.Controls.Add(Me.chkMatchCase)
        Me.PanelControl1.Controls.Add(Me.tbReplacementText)
        Me.PanelControl1.Controls.Add(Me.Label2)
        Me.PanelControl1.Controls.Add(Me.btnFindNext)
        Me.PanelControl1.Controls.Add(Me.btnFind)
        Me.PanelControl1.Controls.Add(Me.tbSearchTerm)
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(376, 208)
        Me.PanelControl1.TabIndex = 0
        '
        'btnReplaceALl
        '
        Me.btnReplaceALl.Location = New System.Drawing.Point(281, 168)
        Me.btnReplaceALl.Name = "btnReplaceALl"
        Me.btnReplaceALl.Size = New System.Drawing.Size(75, 23)
        ToolTipItem1.Text = "Replace all occurences of the text specified"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnReplaceALl.SuperTip = SuperToolTip1
        Me.btnReplaceALl.TabIndex = 15
        Me.btnReplaceALl.Text = "Replace &All"
        '
        'btnReplace
        '
        Me.btnReplace.Location = New System.Drawing.Point(195, 168)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(75, 23)
        ToolTipItem2.Text = "Search for and replace the text specified"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnReplace.SuperTip = SuperToolTip2
        Me.btnReplace.TabIndex = 13
        Me.btnReplace.Text = "&Replace"
        '
        'chkMatchCase
        '
        Me.chkMatchCase.Location = New System.Drawing.Point(22, 137)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMatchCase.Properties.Appearance.Options.UseForeColor = True
        Me.chkMatchCase.Properties.Caption = " &Match Case"
        Me.chkMatchCase.Size = New System.Drawing.Size(87, 19)
        Me.chkMatchCase.TabIndex = 10
        '
        'tbReplacementText
        '
        Me.tbReplacementText.Location = New System.Drawing.Point(24, 100)
        Me.tbReplacementText.Name = "tbReplacementText"
        Me.tbReplacementText.Size = New System.Drawing.Size(332, 20)
        Me.tbReplacementText.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Replacement Text:"
        '
        'btnFindNext
        '
        Me.btnFindNext.Enabled = False
        Me.btnFindNext.Location = New System.Drawing.Point(110, 168)
        Me.btnFindNext.Name = "btnFindNext"
        Me.btnFindNext.Size = New System.Drawing.Size(75, 23)
        ToolTipItem3.Text = "Find the next occurence of the search term specified"
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.btnFindNext.SuperTip = SuperToolTip3
        Me.btnFindNext.TabIndex = 12
        Me.btnFindNext.Text = "Find &Next"
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(24, 168)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 23)
        ToolTipItem4.Text = "Find occurences of the search term specified"
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.btnFind.SuperTip = SuperToolTip4
        Me.btnFind.TabIndex = 11
        Me.btnFind.Text = "&Find"
        '
        'tbSearchTerm
        '
        Me.tbSearchTerm.Location = New System.Drawing.Point(24, 38)
        Me.tbSearchTerm.Name = "tbSearchTerm"
        Me.tbSearchTerm.Size = New System.Drawing.Size(332, 20)
        Me.tbSearchTerm.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Search Term:"
        '
        'frmReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 208)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmReplace"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find and Replace"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkMatchCase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbReplacementText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSearchTerm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnReplaceALl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnReplace As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkMatchCase As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbReplacementText As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFindNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tbSearchTerm As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
