Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArticleDialog
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArticleDialog))
        Me.pnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.lnkMainArticle = New System.Windows.Forms.LinkLabel()
        Me.tbMainDesc = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.tbMainDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.lblMain)
        Me.pnlMain.Controls.Add(Me.lnkMainArticle)
        Me.pnlMain.Controls.Add(Me.tbMainDesc)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(474, 297)
        Me.pnlMain.TabIndex = 0
        '
        'lblMain
        '
        Me.lblMain.BackColor = System.Drawing.Color.Transparent
        Me.lblMain.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lblMain.Location = New System.Drawing.Point(3, 12)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(468, 69)
        Me.lblMain.TabIndex = 5
        Me.lblMain.Text = "目前所指定的 Microsoft Office 版本中, 尚未安裝巨集所需要的物件庫. 請立即更改您所指定的 Microsof" & _
    "t Office 版本."
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkMainArticle
        '
        Me.lnkMainArticle.AutoSize = True
        Me.lnkMainArticle.BackColor = System.Drawing.Color.Transparent
        Me.lnkMainArticle.Location = New System.Drawing.Point(12, 271)
        Me.lnkMainArticle.Name = "lnkMainArticle"
        Me.lnkMainArticle.Size = New System.Drawing.Size(179, 13)
        Me.lnkMainArticle.TabIndex = 4
        Me.lnkMainArticle.TabStop = True
        Me.lnkMainArticle.Text = "如何設定 Microsoft Office 的版本屬性"
        '
        'tbMainDesc
        '
        Me.tbMainDesc.EditValue = String.Empty
        Me.tbMainDesc.Location = New System.Drawing.Point(11, 95)
        Me.tbMainDesc.Name = "tbMainDesc"
        Me.tbMainDesc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.tbMainDesc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.tbMainDesc.Properties.Appearance.Options.UseBackColor = True
        Me.tbMainDesc.Properties.Appearance.Options.UseFont = True
        Me.tbMainDesc.Properties.ReadOnly = True
        Me.tbMainDesc.Size = New System.Drawing.Size(453, 163)
        Me.tbMainDesc.TabIndex = 3
        '
        'ArticleDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 297)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ArticleDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "目前所指定的 Microsoft Office 版本中, 尚未安裝巨集所需要的物件庫. 請立即更改您所指定的 Microsof" & _
    "t Office 版本."
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.tbMainDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents lnkMainArticle As System.Windows.Forms.LinkLabel
    Friend WithEvents tbMainDesc As DevExpress.XtraEditors.MemoEdit
End Class
