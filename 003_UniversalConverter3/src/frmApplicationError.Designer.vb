<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApplicationError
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplicationError))
        Me.pnlWindow = New DevExpress.XtraEditors.PanelControl
        Me.btnSendReport = New DevExpress.XtraEditors.SimpleButton
        Me.btnViewReport = New DevExpress.XtraEditors.SimpleButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.picError = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.pnlWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWindow.SuspendLayout()
        CType(Me.picError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlWindow
        '
        Me.pnlWindow.Controls.Add(Me.btnSendReport)
        Me.pnlWindow.Controls.Add(Me.btnViewReport)
        Me.pnlWindow.Controls.Add(Me.Label2)
        Me.pnlWindow.Controls.Add(Me.picError)
        Me.pnlWindow.Controls.Add(Me.Label1)
        Me.pnlWindow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWindow.Location = New System.Drawing.Point(0, 0)
        Me.pnlWindow.Name = "pnlWindow"
        Me.pnlWindow.Size = New System.Drawing.Size(412, 281)
        Me.pnlWindow.TabIndex = 0
        '
        'btnSendReport
        '
        Me.btnSendReport.Location = New System.Drawing.Point(80, 241)
        Me.btnSendReport.Name = "btnSendReport"
        Me.btnSendReport.Size = New System.Drawing.Size(112, 23)
        ToolTipTitleItem2.Text = "Send Error Report"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Sends an error report with information about what went wrong"
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        SuperToolTip1.Items.Add(ToolTipItem2)
        Me.btnSendReport.SuperTip = SuperToolTip1
        Me.btnSendReport.TabIndex = 6
        Me.btnSendReport.Text = "&Send Error Report"
        '
        'btnViewReport
        '
        Me.btnViewReport.Location = New System.Drawing.Point(215, 241)
        Me.btnViewReport.Name = "btnViewReport"
        Me.btnViewReport.Size = New System.Drawing.Size(112, 23)
        ToolTipTitleItem1.Text = "View Report"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Displays the technical data that is sent in the error report"
        SuperToolTip2.Items.Add(ToolTipTitleItem1)
        SuperToolTip2.Items.Add(ToolTipItem1)
        Me.btnViewReport.SuperTip = SuperToolTip2
        Me.btnViewReport.TabIndex = 7
        Me.btnViewReport.Text = "&View Report"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(382, 136)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'picError
        '
        Me.picError.BackColor = System.Drawing.Color.Transparent
        Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
        Me.picError.Location = New System.Drawing.Point(107, 17)
        Me.picError.Name = "picError"
        Me.picError.Size = New System.Drawing.Size(48, 48)
        Me.picError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picError.TabIndex = 8
        Me.picError.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(170, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Application Error"
        '
        'frmApplicationError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 281)
        Me.Controls.Add(Me.pnlWindow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmApplicationError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Universal Converter - Application Error"
        CType(Me.pnlWindow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWindow.ResumeLayout(False)
        Me.pnlWindow.PerformLayout()
        CType(Me.picError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlWindow As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnSendReport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnViewReport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picError As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
