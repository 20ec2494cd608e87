<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmAboutUC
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutUC))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.picTitleMain = New System.Windows.Forms.PictureBox()
        Me.pnlMainConent = New DevExpress.XtraEditors.PanelControl()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.btnMoreInfo = New DevExpress.XtraEditors.CheckButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.lblTotalConversions = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.tabInformation = New DevExpress.XtraTab.XtraTabControl()
        Me.tabInfo = New DevExpress.XtraTab.XtraTabPage()
        Me.tbInformation = New DevExpress.XtraEditors.MemoEdit()
        Me.tabLoadedAssemblies = New DevExpress.XtraTab.XtraTabPage()
        Me.lstLoadedAssemblies = New AssemblyListView()
        Me.clhAssemblyName = New System.Windows.Forms.ColumnHeader()
        Me.clhVersion = New System.Windows.Forms.ColumnHeader()
        Me.tabTechnicalInfo = New DevExpress.XtraTab.XtraTabPage()
        Me.lstTechInfo = New AssemblyListView()
        Me.clhItemName = New System.Windows.Forms.ColumnHeader()
        Me.clhValue = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        DirectCast(Me.picTitleMain, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.pnlMainConent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMainConent.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        DirectCast(Me.tabInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInformation.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        DirectCast(Me.tbInformation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoadedAssemblies.SuspendLayout()
        Me.tabTechnicalInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitleMain
        '
        Me.picTitleMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTitleMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitleMain.Image = CType(resources.GetObject("picTitleMain.Image"), System.Drawing.Image)
        Me.picTitleMain.Location = New System.Drawing.Point(0, 0)
        Me.picTitleMain.Name = "picTitleMain"
        Me.picTitleMain.Size = New System.Drawing.Size(539, 64)
        Me.picTitleMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitleMain.TabIndex = 15
        Me.picTitleMain.TabStop = False
        Me.picTitleMain.WaitOnLoad = True
        '
        'pnlMainConent
        '
        Me.pnlMainConent.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlMainConent.Controls.Add(Me.lblLicense)
        Me.pnlMainConent.Controls.Add(Me.btnMoreInfo)
        Me.pnlMainConent.Controls.Add(Me.btnOK)
        Me.pnlMainConent.Controls.Add(Me.lblTotalConversions)
        Me.pnlMainConent.Controls.Add(Me.Panel3)
        Me.pnlMainConent.Controls.Add(Me.Panel2)
        Me.pnlMainConent.Controls.Add(Me.Panel1)
        Me.pnlMainConent.Controls.Add(Me.tabInformation)
        Me.pnlMainConent.Controls.Add(Me.Label1)
        Me.pnlMainConent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMainConent.Location = New System.Drawing.Point(0, 64)
        Me.pnlMainConent.Name = "pnlMainConent"
        Me.pnlMainConent.Size = New System.Drawing.Size(539, 358)
        Me.pnlMainConent.TabIndex = 21
        '
        'lblLicense
        '
        Me.lblLicense.BackColor = System.Drawing.Color.Transparent
        Me.lblLicense.Location = New System.Drawing.Point(13, 303)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(501, 18)
        Me.lblLicense.TabIndex = 40
        Me.lblLicense.Text = "Sollania LorroNex Engine"
        '
        'btnMoreInfo
        '
        Me.btnMoreInfo.Location = New System.Drawing.Point(15, 325)
        Me.btnMoreInfo.Name = "btnMoreInfo"
        Me.btnMoreInfo.Size = New System.Drawing.Size(75, 23)
        ToolTipItem1.Text = "More Information"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnMoreInfo.SuperTip = SuperToolTip1
        Me.btnMoreInfo.TabIndex = 42
        Me.btnMoreInfo.Text = "More Info"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(451, 325)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        ToolTipItem2.Text = "Close this Window"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnOK.SuperTip = SuperToolTip2
        Me.btnOK.TabIndex = 35
        Me.btnOK.Text = "OK"
        '
        'lblTotalConversions
        '
        Me.lblTotalConversions.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalConversions.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalConversions.Location = New System.Drawing.Point(14, 328)
        Me.lblTotalConversions.Name = "lblTotalConversions"
        Me.lblTotalConversions.Size = New System.Drawing.Size(512, 15)
        Me.lblTotalConversions.TabIndex = 39
        Me.lblTotalConversions.Text = "Total Conversions: Loading..."
        Me.lblTotalConversions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LabelCopyright)
        Me.Panel3.Location = New System.Drawing.Point(17, 69)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(489, 18)
        Me.Panel3.TabIndex = 38
        '
        'LabelCopyright
        '
        Me.LabelCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabelCopyright.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopyright.Location = New System.Drawing.Point(-12, 2)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(512, 15)
        Me.LabelCopyright.TabIndex = 40
        Me.LabelCopyright.Text = "Copyright Info"
        Me.LabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelVersion)
        Me.Panel2.Location = New System.Drawing.Point(17, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(489, 18)
        Me.Panel2.TabIndex = 37
        '
        'LabelVersion
        '
        Me.LabelVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelVersion.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(-12, 2)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(512, 15)
        Me.LabelVersion.TabIndex = 41
        Me.LabelVersion.Text = "Version"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelProductName)
        Me.Panel1.Location = New System.Drawing.Point(17, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(489, 18)
        Me.Panel1.TabIndex = 36
        '
        'LabelProductName
        '
        Me.LabelProductName.BackColor = System.Drawing.Color.Transparent
        Me.LabelProductName.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProductName.Location = New System.Drawing.Point(-12, 2)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(512, 15)
        Me.LabelProductName.TabIndex = 42
        Me.LabelProductName.Text = "Item Name"
        Me.LabelProductName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabInformation
        '
        Me.tabInformation.Location = New System.Drawing.Point(14, 100)
        Me.tabInformation.Name = "tabInformation"
        Me.tabInformation.SelectedTabPage = Me.tabInfo
        Me.tabInformation.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabInformation.Size = New System.Drawing.Size(512, 201)
        Me.tabInformation.TabIndex = 41
        Me.tabInformation.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabInfo, Me.tabLoadedAssemblies, Me.tabTechnicalInfo})
        '
        'tabInfo
        '
        Me.tabInfo.Controls.Add(Me.tbInformation)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.Size = New System.Drawing.Size(506, 173)
        Me.tabInfo.Text = "Info"
        '
        'tbInformation
        '
        Me.tbInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbInformation.EditValue = resources.GetString("tbInformation.EditValue")
        Me.tbInformation.Location = New System.Drawing.Point(0, 0)
        Me.tbInformation.Name = "tbInformation"
        Me.tbInformation.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.tbInformation.Properties.Appearance.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInformation.Properties.Appearance.Options.UseBackColor = True
        Me.tbInformation.Properties.Appearance.Options.UseFont = True
        Me.tbInformation.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tbInformation.Properties.ReadOnly = True
        Me.tbInformation.Size = New System.Drawing.Size(506, 173)
        Me.tbInformation.TabIndex = 21
        '
        'tabLoadedAssemblies
        '
        Me.tabLoadedAssemblies.Controls.Add(Me.lstLoadedAssemblies)
        Me.tabLoadedAssemblies.Name = "tabLoadedAssemblies"
        Me.tabLoadedAssemblies.Size = New System.Drawing.Size(506, 173)
        Me.tabLoadedAssemblies.Text = "Loaded Assemblies"
        '
        'lstLoadedAssemblies
        '
        Me.lstLoadedAssemblies.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstLoadedAssemblies.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhAssemblyName, Me.clhVersion})
        Me.lstLoadedAssemblies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLoadedAssemblies.DoubleBuffering = True
        Me.lstLoadedAssemblies.DoubleBufferingOveride = True
        Me.lstLoadedAssemblies.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLoadedAssemblies.ForceRedraw = False
        Me.lstLoadedAssemblies.FullRowSelect = True
        Me.lstLoadedAssemblies.Location = New System.Drawing.Point(0, 0)
        Me.lstLoadedAssemblies.MultiSelect = False
        Me.lstLoadedAssemblies.Name = "lstLoadedAssemblies"
        Me.lstLoadedAssemblies.OwnerDraw = True
        Me.lstLoadedAssemblies.PreventSelection = False
        Me.lstLoadedAssemblies.ResetItemColorOnMouseGone = True
        Me.lstLoadedAssemblies.Size = New System.Drawing.Size(506, 173)
        Me.lstLoadedAssemblies.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstLoadedAssemblies.TabIndex = 25
        Me.lstLoadedAssemblies.UseCompatibleStateImageBehavior = False
        Me.lstLoadedAssemblies.UseFadeAnimation = False
        Me.lstLoadedAssemblies.View = System.Windows.Forms.View.Details
        '
        'clhAssemblyName
        '
        Me.clhAssemblyName.Text = "Assembly Name"
        Me.clhAssemblyName.Width = 350
        '
        'clhVersion
        '
        Me.clhVersion.Text = "Version"
        Me.clhVersion.Width = 150
        '
        'tabTechnicalInfo
        '
        Me.tabTechnicalInfo.Controls.Add(Me.lstTechInfo)
        Me.tabTechnicalInfo.Name = "tabTechnicalInfo"
        Me.tabTechnicalInfo.Size = New System.Drawing.Size(506, 173)
        Me.tabTechnicalInfo.Text = "Technical Info"
        '
        'lstTechInfo
        '
        Me.lstTechInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstTechInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhItemName, Me.clhValue})
        Me.lstTechInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTechInfo.DoubleBuffering = True
        Me.lstTechInfo.DoubleBufferingOveride = True
        Me.lstTechInfo.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTechInfo.ForceRedraw = False
        Me.lstTechInfo.FullRowSelect = True
        Me.lstTechInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstTechInfo.MultiSelect = False
        Me.lstTechInfo.Name = "lstTechInfo"
        Me.lstTechInfo.OwnerDraw = True
        Me.lstTechInfo.PreventSelection = False
        Me.lstTechInfo.ResetItemColorOnMouseGone = True
        Me.lstTechInfo.Size = New System.Drawing.Size(506, 173)
        Me.lstTechInfo.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstTechInfo.TabIndex = 26
        Me.lstTechInfo.UseCompatibleStateImageBehavior = False
        Me.lstTechInfo.UseFadeAnimation = False
        Me.lstTechInfo.View = System.Windows.Forms.View.Details
        '
        'clhItemName
        '
        Me.clhItemName.Text = "Item Name"
        Me.clhItemName.Width = 230
        '
        'clhValue
        '
        Me.clhValue.Text = "Value"
        Me.clhValue.Width = 275
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 306)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 15)
        Me.Label1.TabIndex = 19
        '
        'frmAboutUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 422)
        Me.Controls.Add(Me.pnlMainConent)
        Me.Controls.Add(Me.picTitleMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutUC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        DirectCast(Me.picTitleMain, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.pnlMainConent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMainConent.ResumeLayout(False)
        Me.pnlMainConent.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        DirectCast(Me.tabInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInformation.ResumeLayout(False)
        Me.tabInfo.ResumeLayout(False)
        DirectCast(Me.tbInformation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoadedAssemblies.ResumeLayout(False)
        Me.tabTechnicalInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitleMain As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMainConent As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMoreInfo As DevExpress.XtraEditors.CheckButton
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblTotalConversions As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabInformation As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabInfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbInformation As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabLoadedAssemblies As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lstLoadedAssemblies As AssemblyListView
    Friend WithEvents clhAssemblyName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabTechnicalInfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lstTechInfo As AssemblyListView
    Friend WithEvents clhItemName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
End Class
