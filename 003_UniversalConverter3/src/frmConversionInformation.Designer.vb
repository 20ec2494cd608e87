<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversionInformation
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
        Dim superToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim superToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConversionInformation))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUseConversion = New DevExpress.XtraEditors.SimpleButton()
        Me.lblSIUnit = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.cmbConversions = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbInformation = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.cmbConversions.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbInformation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnCancel)
        Me.PanelControl1.Controls.Add(Me.btnUseConversion)
        Me.PanelControl1.Controls.Add(Me.lblSIUnit)
        Me.PanelControl1.Controls.Add(Me.Label7)
        Me.PanelControl1.Controls.Add(Me.lblMain)
        Me.PanelControl1.Controls.Add(Me.cmbConversions)
        Me.PanelControl1.Controls.Add(Me.Label3)
        Me.PanelControl1.Controls.Add(Me.tbInformation)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(527, 281)
        Me.PanelControl1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(439, 246)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 23)
        toolTipItem1.Text = "Used to close this window without using a conversion type"
        superToolTip1.Items.Add(toolTipItem1)
        Me.btnCancel.SuperTip = superToolTip1
        Me.btnCancel.TabIndex = 49
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'btnUseConversion
        '
        Me.btnUseConversion.Location = New System.Drawing.Point(12, 246)
        Me.btnUseConversion.Name = "btnUseConversion"
        Me.btnUseConversion.Size = New System.Drawing.Size(126, 23)
        toolTipTitleItem1.Text = "Load Conversion"
        toolTipItem2.LeftIndent = 6
        toolTipItem2.Text = "This will close this window and select this conversion in the main form."
        superToolTip2.Items.Add(toolTipTitleItem1)
        superToolTip2.Items.Add(toolTipItem2)
        Me.btnUseConversion.SuperTip = superToolTip2
        Me.btnUseConversion.TabIndex = 1
        Me.btnUseConversion.Text = "Use Selected Conversion"
        Me.btnUseConversion.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'lblSIUnit
        '
        Me.lblSIUnit.AutoSize = True
        Me.lblSIUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblSIUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSIUnit.Location = New System.Drawing.Point(71, 93)
        Me.lblSIUnit.Name = "lblSIUnit"
        Me.lblSIUnit.Size = New System.Drawing.Size(17, 16)
        Me.lblSIUnit.TabIndex = 48
        Me.lblSIUnit.Text = "Np"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 15)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "SI Unit: "
        '
        'lblMain
        '
        Me.lblMain.BackColor = System.Drawing.Color.Transparent
        Me.lblMain.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMain.Location = New System.Drawing.Point(47, 13)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(433, 30)
        Me.lblMain.TabIndex = 46
        Me.lblMain.Text = "Conversion Information"
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbConversions
        '
        Me.cmbConversions.Location = New System.Drawing.Point(265, 58)
        Me.cmbConversions.Name = "cmbConversions"
        Me.cmbConversions.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbConversions.Properties.Sorted = True
        Me.cmbConversions.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbConversions.Size = New System.Drawing.Size(179, 20)
        Me.cmbConversions.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(83, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 19)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Available Conversions:"
        '
        'tbInformation
        '
        Me.tbInformation.EditValue = ""
        Me.tbInformation.Location = New System.Drawing.Point(12, 118)
        Me.tbInformation.Name = "tbInformation"
        Me.tbInformation.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.tbInformation.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tbInformation.Properties.Appearance.Options.UseBackColor = True
        Me.tbInformation.Properties.Appearance.Options.UseFont = True
        Me.tbInformation.Properties.ReadOnly = True
        Me.tbInformation.Size = New System.Drawing.Size(503, 119)
        Me.tbInformation.TabIndex = 42
        '
        'frmConversionInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 281)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConversionInformation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conversion Information"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.cmbConversions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbInformation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmbConversions As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbInformation As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Public WithEvents lblSIUnit As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUseConversion As DevExpress.XtraEditors.SimpleButton
End Class
