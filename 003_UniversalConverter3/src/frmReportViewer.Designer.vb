Partial Class frmReportViewer
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me._components = New System.ComponentModel.Container()
    Dim CharStyle1 As RichTextExtensions.AdvancedRichTextBox.CharStyle = New RichTextExtensions.AdvancedRichTextBox.CharStyle()
    Dim ParaLineSpacing1 As RichTextExtensions.AdvancedRichTextBox.ParaLineSpacing = New RichTextExtensions.AdvancedRichTextBox.ParaLineSpacing()
    Dim ParaListStyle1 As RichTextExtensions.AdvancedRichTextBox.ParaListStyle = New RichTextExtensions.AdvancedRichTextBox.ParaListStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportViewer))
    Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Me.MainPanel = New DevExpress.XtraEditors.PanelControl()
    Me.ContainerStrip = New System.Windows.Forms.ToolStripContainer()
    Me.StatusBar = New System.Windows.Forms.StatusStrip()
    Me.StatusLabelLeft = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelCenter = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelRight = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelExtra = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelPosition = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelInfo = New System.Windows.Forms.ToolStripStatusLabel()
    Me.BottomPanel = New DevExpress.XtraEditors.PanelControl()
    Me.ComboSelector = New DevExpress.XtraEditors.ComboBoxEdit()
    Me.ColorPicker = New DevExpress.XtraEditors.ColorEdit()
    Me.FontPicker = New DevExpress.XtraEditors.FontEdit()
    Me.ReportTextBox = New RichTextExtensions.AdvancedRichTextBox()
    Me.ReportContextMenu51 = New System.Windows.Forms.ContextMenuStrip(Me._components)
    Me.ReportMenuItem52 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator53 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem54 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem56 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator57 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem58 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem59 = New System.Windows.Forms.ToolStripMenuItem()
    Me.UnderlineMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.StrikeoutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SeparatorMenuItem = New System.Windows.Forms.ToolStripSeparator()
    Me.DefaultFormatMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.MainMenu = New System.Windows.Forms.MenuStrip()
    Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FileSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator02 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem04 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator05 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem06 = New System.Windows.Forms.ToolStripMenuItem()
    Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem07 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem08 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator09 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator11 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator23 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator16 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator22 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator29 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
    Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator37 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator42 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportSeparator48 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportMenuItem49 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ReportMenuItem50 = New System.Windows.Forms.ToolStripMenuItem()
    Me.SecondaryToolStrip = New System.Windows.Forms.ToolStrip()
    Me.ToolButton01 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton02 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton03 = New System.Windows.Forms.ToolStripButton()
    Me.Separator01 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButton04 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton05 = New System.Windows.Forms.ToolStripButton()
    Me.Separator02 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButton06 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton07 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton08 = New System.Windows.Forms.ToolStripButton()
    Me.Separator03 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButton09 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton10 = New System.Windows.Forms.ToolStripButton()
    Me.Separator04 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButton11 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton12 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton13 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton14 = New System.Windows.Forms.ToolStripButton()
    Me.Separator05 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButton15 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton16 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton17 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton18 = New System.Windows.Forms.ToolStripButton()
    Me.Separator06 = New System.Windows.Forms.ToolStripSeparator()
    Me.ReportButton44 = New System.Windows.Forms.ToolStripButton()
    Me.ReportButton45 = New System.Windows.Forms.ToolStripButton()
    Me.ReportSeparator46 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButton20 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton21 = New System.Windows.Forms.ToolStripButton()
    Me.ReportSeparator47 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButton19 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton22 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButton23 = New System.Windows.Forms.ToolStripButton()
    Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
    Me.ToolButton24 = New System.Windows.Forms.ToolStripButton()
    Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ContainerStrip.BottomToolStripPanel.SuspendLayout()
    Me.ContainerStrip.ContentPanel.SuspendLayout()
    Me.ContainerStrip.TopToolStripPanel.SuspendLayout()
    Me.ContainerStrip.SuspendLayout()
    Me.StatusBar.SuspendLayout()
    CType(Me.BottomPanel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.BottomPanel.SuspendLayout()
    CType(Me.ComboSelector.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ColorPicker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FontPicker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ReportContextMenu51.SuspendLayout()
    Me.MainMenu.SuspendLayout()
    Me.SecondaryToolStrip.SuspendLayout()
    Me.MainToolStrip.SuspendLayout()
    Me.SuspendLayout()
    '
    'MainPanel
    '
    Me.MainPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MainPanel.Location = New System.Drawing.Point(0, 0)
    Me.MainPanel.Name = "sc"
    Me.MainPanel.Size = New System.Drawing.Size(646, 557)
    Me.MainPanel.TabIndex = 0
    '
    'ContainerStrip
    '
    '
    'ContainerStrip.BottomToolStripPanel
    '
    Me.ContainerStrip.BottomToolStripPanel.Controls.Add(Me.StatusBar)
    '
    'ContainerStrip.ContentPanel
    '
    Me.ContainerStrip.ContentPanel.Controls.Add(Me.BottomPanel)
    Me.ContainerStrip.ContentPanel.Size = New System.Drawing.Size(646, 460)
    Me.ContainerStrip.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ContainerStrip.LeftToolStripPanelVisible = False
    Me.ContainerStrip.Location = New System.Drawing.Point(0, 0)
    Me.ContainerStrip.Name = "ToolStripContainer1"
    Me.ContainerStrip.RightToolStripPanelVisible = False
    Me.ContainerStrip.Size = New System.Drawing.Size(646, 557)
    Me.ContainerStrip.TabIndex = 0
    Me.ContainerStrip.Text = "ToolStripContainer1"
    '
    'ContainerStrip.TopToolStripPanel
    '
    Me.ContainerStrip.TopToolStripPanel.Controls.Add(Me.MainMenu)
    Me.ContainerStrip.TopToolStripPanel.Controls.Add(Me.SecondaryToolStrip)
    Me.ContainerStrip.TopToolStripPanel.Controls.Add(Me.MainToolStrip)
    '
    'StatusBar
    '
    Me.StatusBar.Dock = System.Windows.Forms.DockStyle.None
    Me.StatusBar.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelLeft, Me.StatusLabelCenter, Me.StatusLabelRight, Me.StatusLabelExtra, Me.StatusLabelPosition, Me.StatusLabelInfo})
    Me.StatusBar.Location = New System.Drawing.Point(0, 0)
    Me.StatusBar.Name = "StatusStrip1"
    Me.StatusBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
    Me.StatusBar.Size = New System.Drawing.Size(646, 23)
    Me.StatusBar.SizingGrip = False
    Me.StatusBar.TabIndex = 3
    Me.StatusBar.Text = "StatusStrip1"
    '
    'StatusLabelLeft
    '
    Me.StatusLabelLeft.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.StatusLabelLeft.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.StatusLabelLeft.Name = "ToolStripStatusLabel7"
    Me.StatusLabelLeft.Size = New System.Drawing.Size(40, 18)
    Me.StatusLabelLeft.Text = "Page:"
    Me.StatusLabelLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.StatusLabelLeft.ToolTipText = "Page x of y"
    '
    'StatusLabelCenter
    '
    Me.StatusLabelCenter.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
    Me.StatusLabelCenter.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.StatusLabelCenter.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.StatusLabelCenter.Name = "ToolStripStatusLabel10"
    Me.StatusLabelCenter.Size = New System.Drawing.Size(235, 18)
    Me.StatusLabelCenter.Spring = True
    Me.StatusLabelCenter.Text = "rt"
    Me.StatusLabelCenter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.StatusLabelCenter.ToolTipText = "Document Filename"
    '
    'StatusLabelRight
    '
    Me.StatusLabelRight.AutoSize = False
    Me.StatusLabelRight.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.StatusLabelRight.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.StatusLabelRight.DoubleClickEnabled = True
    Me.StatusLabelRight.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.StatusLabelRight.Name = "ToolStripStatusLabel1"
    Me.StatusLabelRight.Size = New System.Drawing.Size(40, 18)
    Me.StatusLabelRight.Text = "280"
    '
    'StatusLabelExtra
    '
    Me.StatusLabelExtra.AutoSize = False
    Me.StatusLabelExtra.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.StatusLabelExtra.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.StatusLabelExtra.DoubleClickEnabled = True
    Me.StatusLabelExtra.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.StatusLabelExtra.Name = "ToolStripStatusLabel2"
    Me.StatusLabelExtra.Size = New System.Drawing.Size(40, 18)
    Me.StatusLabelExtra.Text = "280"
    '
    'StatusLabelPosition
    '
    Me.StatusLabelPosition.AutoSize = False
    Me.StatusLabelPosition.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.StatusLabelPosition.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.StatusLabelPosition.DoubleClickEnabled = True
    Me.StatusLabelPosition.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.StatusLabelPosition.Name = "ToolStripStatusLabel4"
    Me.StatusLabelPosition.Size = New System.Drawing.Size(40, 18)
    Me.StatusLabelPosition.Text = "280"
    '
    'StatusLabelInfo
    '
    Me.StatusLabelInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
    Me.StatusLabelInfo.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.StatusLabelInfo.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.StatusLabelInfo.Name = "ToolStripStatusLabel5"
    Me.StatusLabelInfo.Size = New System.Drawing.Size(235, 18)
    Me.StatusLabelInfo.Spring = True
    Me.StatusLabelInfo.Text = "Ready"
    Me.StatusLabelInfo.ToolTipText = "Status"
    '
    'BottomPanel
    '
    Me.BottomPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.BottomPanel.Controls.Add(Me.ComboSelector)
    Me.BottomPanel.Controls.Add(Me.ColorPicker)
    Me.BottomPanel.Controls.Add(Me.FontPicker)
    Me.BottomPanel.Controls.Add(Me.ReportTextBox)
    Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.BottomPanel.Location = New System.Drawing.Point(0, 0)
    Me.BottomPanel.Name = "sc43"
    Me.BottomPanel.Size = New System.Drawing.Size(646, 460)
    Me.BottomPanel.TabIndex = 0
    '
    'ComboSelector
    '
    Me.ComboSelector.Location = New System.Drawing.Point(326, 4)
    Me.ComboSelector.Name = "sc323"
    Me.ComboSelector.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.ComboSelector.Size = New System.Drawing.Size(73, 20)
    ToolTipTitleItem13.Text = "Font Size"
    ToolTipItem13.LeftIndent = 6
    ToolTipItem13.Text = "Select the size of your font.  Your text will be resized upon selection."
    SuperToolTip13.Items.Add(ToolTipTitleItem13)
    SuperToolTip13.Items.Add(ToolTipItem13)
    Me.ComboSelector.SuperTip = SuperToolTip13
    Me.ComboSelector.TabIndex = 10
    '
    'ColorPicker
    '
    Me.ColorPicker.EditValue = System.Drawing.Color.Red
    Me.ColorPicker.Location = New System.Drawing.Point(405, 4)
    Me.ColorPicker.Name = "sc317"
    Me.ColorPicker.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.ColorPicker.Properties.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
    Me.ColorPicker.Properties.ShowSystemColors = False
    Me.ColorPicker.Properties.ShowWebColors = False
    Me.ColorPicker.Size = New System.Drawing.Size(75, 20)
    ToolTipTitleItem14.Text = "Font Color"
    ToolTipItem14.LeftIndent = 6
    ToolTipItem14.Text = "Select your font color.  Your text will have a new color upon selection."
    SuperToolTip14.Items.Add(ToolTipTitleItem14)
    SuperToolTip14.Items.Add(ToolTipItem14)
    Me.ColorPicker.SuperTip = SuperToolTip14
    Me.ColorPicker.TabIndex = 9
    '
    'FontPicker
    '
    Me.FontPicker.Location = New System.Drawing.Point(166, 3)
    Me.FontPicker.Name = "sc325"
    Me.FontPicker.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.75!)
    Me.FontPicker.Properties.AppearanceDropDown.Options.UseFont = True
    Me.FontPicker.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.FontPicker.Properties.ShowSymbolFontPreview = False
    Me.FontPicker.Size = New System.Drawing.Size(154, 20)
    ToolTipTitleItem15.Text = "Font"
    ToolTipItem15.LeftIndent = 6
    ToolTipItem15.Text = "Select the font of your choosing.  Your text will be converted upon selection.  I" & _
    "f you Export your document as a .doc or a .docx, that is the font that you will h" & _
    "ave available."
    SuperToolTip15.Items.Add(ToolTipTitleItem15)
    SuperToolTip15.Items.Add(ToolTipItem15)
    Me.FontPicker.SuperTip = SuperToolTip15
    Me.FontPicker.TabIndex = 8
    '
    'ReportTextBox
    '
    Me.ReportTextBox.AcceptsTab = True
    Me.ReportTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.ReportTextBox.ContextMenuStrip = Me.ReportContextMenu51
    Me.ReportTextBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ReportTextBox.Location = New System.Drawing.Point(0, 0)
    Me.ReportTextBox.Name = "sc138"
    Me.ReportTextBox.PrinterSettings = Nothing
    Me.ReportTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
    CharStyle1.Bold = False
    CharStyle1.Italic = False
    CharStyle1.Link = False
    CharStyle1.Strikeout = False
    CharStyle1.Underline = False
    Me.ReportTextBox.SelectionCharStyle = CharStyle1
    Me.ReportTextBox.SelectionFont2 = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
    ParaLineSpacing1.ExactSpacing = 0
    ParaLineSpacing1.SpacingStyle = RichTextExtensions.AdvancedRichTextBox.ParaLineSpacing.LineSpacingStyle.Double
    Me.ReportTextBox.SelectionLineSpacing = ParaLineSpacing1
    ParaListStyle1.BulletCharCode = CType(0, Short)
    ParaListStyle1.NumberingStart = CType(0, Short)
    ParaListStyle1.Style = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListStyle.Decimal
    ParaListStyle1.Type = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListType.None
    Me.ReportTextBox.SelectionListType = ParaListStyle1
    Me.ReportTextBox.SelectionSpaceAfter = 0
    Me.ReportTextBox.SelectionSpaceBefore = 0
    Me.ReportTextBox.SelectionSubScript = False
    Me.ReportTextBox.SelectionSuperScript = False
    Me.ReportTextBox.Size = New System.Drawing.Size(646, 460)
    Me.ReportTextBox.TabIndex = 4
    Me.ReportTextBox.Text = String.Empty
    '
    'ReportContextMenu51
    '
    Me.ReportContextMenu51.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.ReportContextMenu51.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem52, Me.ReportSeparator53, Me.ReportMenuItem54, Me.ReportMenuItem55, Me.ReportMenuItem56, Me.ReportSeparator57, Me.ReportMenuItem58, Me.ReportMenuItem59, Me.UnderlineMenuItem, Me.StrikeoutMenuItem, Me.SeparatorMenuItem, Me.DefaultFormatMenuItem})
    Me.ReportContextMenu51.Name = "ContextMenuStrip1"
    Me.ReportContextMenu51.Size = New System.Drawing.Size(173, 220)
    '
    'ReportMenuItem52
    '
    Me.ReportMenuItem52.Image = ImageResources.expand
    Me.ReportMenuItem52.Name = "sc140"
    Me.ReportMenuItem52.Size = New System.Drawing.Size(172, 22)
    Me.ReportMenuItem52.Text = "Expand"
    '
    'ReportSeparator53
    '
    Me.ReportSeparator53.Name = "ToolStripSeparator39"
    Me.ReportSeparator53.Size = New System.Drawing.Size(169, 6)
    '
    'ReportMenuItem54
    '
    Me.ReportMenuItem54.Image = ImageResources.cut
    Me.ReportMenuItem54.Name = "sc141"
    Me.ReportMenuItem54.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
    Me.ReportMenuItem54.Size = New System.Drawing.Size(172, 22)
    Me.ReportMenuItem54.Text = "Cut"
    '
    'ReportMenuItem55
    '
    Me.ReportMenuItem55.Image = ImageResources.copy
    Me.ReportMenuItem55.Name = "sc142"
    Me.ReportMenuItem55.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
    Me.ReportMenuItem55.Size = New System.Drawing.Size(172, 22)
    Me.ReportMenuItem55.Text = "Copy"
    '
    'ReportMenuItem56
    '
    Me.ReportMenuItem56.Image = ImageResources.paste
    Me.ReportMenuItem56.Name = "sc143"
    Me.ReportMenuItem56.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
    Me.ReportMenuItem56.Size = New System.Drawing.Size(172, 22)
    Me.ReportMenuItem56.Text = "Paste"
    '
    'ReportSeparator57
    '
    Me.ReportSeparator57.Name = "ToolStripSeparator44"
    Me.ReportSeparator57.Size = New System.Drawing.Size(169, 6)
    '
    'ReportMenuItem58
    '
    Me.ReportMenuItem58.Image = ImageResources.bold
    Me.ReportMenuItem58.Name = "sc144"
    Me.ReportMenuItem58.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
    Me.ReportMenuItem58.Size = New System.Drawing.Size(172, 22)
    Me.ReportMenuItem58.Text = "Bold"
    '
    'ReportMenuItem59
    '
    Me.ReportMenuItem59.Image = ImageResources.italic
    Me.ReportMenuItem59.Name = "sc145"
    Me.ReportMenuItem59.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
    Me.ReportMenuItem59.Size = New System.Drawing.Size(172, 22)
    Me.ReportMenuItem59.Text = "Italic"
    '
    'UnderlineMenuItem
    '
    Me.UnderlineMenuItem.Image = ImageResources.underline
    Me.UnderlineMenuItem.Name = "sc146"
    Me.UnderlineMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
    Me.UnderlineMenuItem.Size = New System.Drawing.Size(172, 22)
    Me.UnderlineMenuItem.Text = "Underline"
    '
    'StrikeoutMenuItem
    '
    Me.StrikeoutMenuItem.Image = ImageResources.text_strike
    Me.StrikeoutMenuItem.Name = "sc147"
    Me.StrikeoutMenuItem.Size = New System.Drawing.Size(172, 22)
    Me.StrikeoutMenuItem.Text = "Strikethrough"
    '
    'SeparatorMenuItem
    '
    Me.SeparatorMenuItem.Name = "ToolStripSeparator45"
    Me.SeparatorMenuItem.Size = New System.Drawing.Size(169, 6)
    '
    'DefaultFormatMenuItem
    '
    Me.DefaultFormatMenuItem.Name = "sc149"
    Me.DefaultFormatMenuItem.Size = New System.Drawing.Size(172, 22)
    Me.DefaultFormatMenuItem.Text = "Font"
    '
    'MainMenu
    '
    Me.MainMenu.Dock = System.Windows.Forms.DockStyle.None
    Me.MainMenu.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.EditMenuItem, Me.ViewMenuItem, Me.ToolsMenuItem, Me.HelpMenuItem})
    Me.MainMenu.Location = New System.Drawing.Point(0, 0)
    Me.MainMenu.Name = "MenuStrip1"
    Me.MainMenu.Size = New System.Drawing.Size(646, 24)
    Me.MainMenu.TabIndex = 0
    Me.MainMenu.Text = "MenuStrip1"
    '
    'FileMenuItem
    '
    Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportMenuItem, Me.FileSeparator, Me.PrintMenuItem, Me.AboutMenuItem, Me.SettingsMenuItem, Me.ReportSeparator02, Me.ReportMenuItem03, Me.ReportMenuItem04, Me.ReportSeparator05, Me.ReportMenuItem06})
    Me.FileMenuItem.Name = "sc1"
    Me.FileMenuItem.Size = New System.Drawing.Size(37, 20)
    Me.FileMenuItem.Text = "File"
    '
    'ExportMenuItem
    '
    Me.ExportMenuItem.Image = ImageResources.new_document
    Me.ExportMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ExportMenuItem.Name = "sc2"
    Me.ExportMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
    Me.ExportMenuItem.Size = New System.Drawing.Size(195, 22)
    Me.ExportMenuItem.Text = "New"
    Me.ExportMenuItem.ToolTipText = "Open a plain new document"
    '
    'FileSeparator
    '
    Me.FileSeparator.Name = "ToolStripSeparator1"
    Me.FileSeparator.Size = New System.Drawing.Size(192, 6)
    '
    'PrintMenuItem
    '
    Me.PrintMenuItem.Image = ImageResources.open
    Me.PrintMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.PrintMenuItem.Name = "sc3"
    Me.PrintMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
    Me.PrintMenuItem.Size = New System.Drawing.Size(195, 22)
    Me.PrintMenuItem.Text = "Open"
    Me.PrintMenuItem.ToolTipText = "Open an existing document from your harddrive"
    '
    'AboutMenuItem
    '
    Me.AboutMenuItem.Image = ImageResources.save
    Me.AboutMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.AboutMenuItem.Name = "sc4"
    Me.AboutMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
    Me.AboutMenuItem.Size = New System.Drawing.Size(195, 22)
    Me.AboutMenuItem.Text = "Save"
    Me.AboutMenuItem.ToolTipText = "Save this document as a Universal Converter Document"
    '
    'SettingsMenuItem
    '
    Me.SettingsMenuItem.Image = ImageResources.saveas
    Me.SettingsMenuItem.Name = "sc5"
    Me.SettingsMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
    Me.SettingsMenuItem.Size = New System.Drawing.Size(195, 22)
    Me.SettingsMenuItem.Text = "Save As"
    Me.SettingsMenuItem.ToolTipText = "Save the current document to a location"
    '
    'ReportSeparator02
    '
    Me.ReportSeparator02.Name = "ToolStripSeparator2"
    Me.ReportSeparator02.Size = New System.Drawing.Size(192, 6)
    '
    'ReportMenuItem03
    '
    Me.ReportMenuItem03.Image = ImageResources.print
    Me.ReportMenuItem03.Name = "sc6"
    Me.ReportMenuItem03.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
    Me.ReportMenuItem03.Size = New System.Drawing.Size(195, 22)
    Me.ReportMenuItem03.Text = "Print"
    Me.ReportMenuItem03.ToolTipText = "Send your document to a printer"
    '
    'ReportMenuItem04
    '
    Me.ReportMenuItem04.Image = ImageResources.printpreview
    Me.ReportMenuItem04.Name = "sc7"
    Me.ReportMenuItem04.Size = New System.Drawing.Size(195, 22)
    Me.ReportMenuItem04.Text = "Print Preview"
    Me.ReportMenuItem04.ToolTipText = "Preview your document as it will print"
    '
    'ReportSeparator05
    '
    Me.ReportSeparator05.Name = "ToolStripSeparator3"
    Me.ReportSeparator05.Size = New System.Drawing.Size(192, 6)
    '
    'ReportMenuItem06
    '
    Me.ReportMenuItem06.Name = "sc8"
    Me.ReportMenuItem06.Size = New System.Drawing.Size(195, 22)
    Me.ReportMenuItem06.Text = "Recent File 1"
    Me.ReportMenuItem06.ToolTipText = ":D"
    '
    'EditMenuItem
    '
    Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem07, Me.ReportMenuItem08, Me.ReportSeparator09, Me.ReportMenuItem10, Me.ReportSeparator11, Me.ReportMenuItem12, Me.ReportMenuItem13, Me.ReportMenuItem14, Me.ReportSeparator23, Me.ReportMenuItem24, Me.ReportMenuItem25})
    Me.EditMenuItem.Name = "sc13"
    Me.EditMenuItem.Size = New System.Drawing.Size(39, 20)
    Me.EditMenuItem.Text = "Edit"
    '
    'ReportMenuItem07
    '
    Me.ReportMenuItem07.Image = ImageResources.box
    Me.ReportMenuItem07.Name = "sc14"
    Me.ReportMenuItem07.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
    Me.ReportMenuItem07.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem07.Text = "Undo"
    Me.ReportMenuItem07.ToolTipText = "Reverse the last action"
    '
    'ReportMenuItem08
    '
    Me.ReportMenuItem08.Image = ImageResources.redo
    Me.ReportMenuItem08.Name = "sc15"
    Me.ReportMenuItem08.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
    Me.ReportMenuItem08.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem08.Text = "Redo"
    Me.ReportMenuItem08.ToolTipText = "Redo the last action"
    '
    'ReportSeparator09
    '
    Me.ReportSeparator09.Name = "ToolStripSeparator6"
    Me.ReportSeparator09.Size = New System.Drawing.Size(194, 6)
    '
    'ReportMenuItem10
    '
    Me.ReportMenuItem10.Name = "sc16"
    Me.ReportMenuItem10.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
    Me.ReportMenuItem10.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem10.Text = "Select All"
    Me.ReportMenuItem10.ToolTipText = "Select all of the text in your document"
    '
    'ReportSeparator11
    '
    Me.ReportSeparator11.Name = StringTable.LookupString(73439460)
    Me.ReportSeparator11.Size = New System.Drawing.Size(194, 6)
    '
    'ReportMenuItem12
    '
    Me.ReportMenuItem12.Image = ImageResources.cut
    Me.ReportMenuItem12.Name = "sc17"
    Me.ReportMenuItem12.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
    Me.ReportMenuItem12.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem12.Text = "Cut"
    Me.ReportMenuItem12.ToolTipText = "Cut the selection"
    '
    'ReportMenuItem13
    '
    Me.ReportMenuItem13.Image = ImageResources.copy
    Me.ReportMenuItem13.Name = "sc18"
    Me.ReportMenuItem13.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
    Me.ReportMenuItem13.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem13.Text = "Copy"
    Me.ReportMenuItem13.ToolTipText = "Copy the selection"
    '
    'ReportMenuItem14
    '
    Me.ReportMenuItem14.Image = ImageResources.paste
    Me.ReportMenuItem14.Name = "sc19"
    Me.ReportMenuItem14.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
    Me.ReportMenuItem14.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem14.Text = "Paste"
    Me.ReportMenuItem14.ToolTipText = "Paste the selection"
    '
    'ReportSeparator23
    '
    Me.ReportSeparator23.Name = StringTable.LookupString(73440739)
    Me.ReportSeparator23.Size = New System.Drawing.Size(194, 6)
    '
    'ReportMenuItem24
    '
    Me.ReportMenuItem24.Image = ImageResources.find
    Me.ReportMenuItem24.Name = "sc20"
    Me.ReportMenuItem24.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
    Me.ReportMenuItem24.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem24.Text = "Find/Replace"
    Me.ReportMenuItem24.ToolTipText = "Open the Find/Replace dialog box"
    '
    'ReportMenuItem25
    '
    Me.ReportMenuItem25.Image = ImageResources.replace
    Me.ReportMenuItem25.Name = StringTable.LookupString(73462665)
    Me.ReportMenuItem25.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
    Me.ReportMenuItem25.Size = New System.Drawing.Size(197, 22)
    Me.ReportMenuItem25.Text = StringTable.LookupString(73462694)
    Me.ReportMenuItem25.ToolTipText = StringTable.LookupString(73462717)
    '
    'ViewMenuItem
    '
    Me.ViewMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem15, Me.ReportSeparator16, Me.ReportMenuItem17, Me.ReportMenuItem18, Me.ReportMenuItem19, Me.ReportMenuItem21, Me.ReportSeparator22, Me.ReportMenuItem28, Me.ReportSeparator29, Me.ReportMenuItem20})
    Me.ViewMenuItem.Name = "sc21"
    Me.ViewMenuItem.Size = New System.Drawing.Size(43, 20)
    Me.ViewMenuItem.Text = "Style"
    '
    'ReportMenuItem15
    '
    Me.ReportMenuItem15.Image = ImageResources.expand
    Me.ReportMenuItem15.Name = "sc22"
    Me.ReportMenuItem15.Size = New System.Drawing.Size(174, 22)
    Me.ReportMenuItem15.Text = "Expand"
    Me.ReportMenuItem15.ToolTipText = StringTable.LookupString(73462531)
    '
    'ReportSeparator16
    '
    Me.ReportSeparator16.Name = "ToolStripSeparator7"
    Me.ReportSeparator16.Size = New System.Drawing.Size(171, 6)
    '
    'ReportMenuItem17
    '
    Me.ReportMenuItem17.Image = ImageResources.bold
    Me.ReportMenuItem17.Name = "sc23"
    Me.ReportMenuItem17.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
    Me.ReportMenuItem17.Size = New System.Drawing.Size(174, 22)
    Me.ReportMenuItem17.Text = "Bold"
    Me.ReportMenuItem17.ToolTipText = "Bold your text"
    '
    'ReportMenuItem18
    '
    Me.ReportMenuItem18.Image = ImageResources.italic
    Me.ReportMenuItem18.Name = "sc24"
    Me.ReportMenuItem18.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
    Me.ReportMenuItem18.Size = New System.Drawing.Size(174, 22)
    Me.ReportMenuItem18.Text = "Italic"
    Me.ReportMenuItem18.ToolTipText = "Italic your text"
    '
    'ReportMenuItem19
    '
    Me.ReportMenuItem19.Image = ImageResources.underline
    Me.ReportMenuItem19.Name = "sc25"
    Me.ReportMenuItem19.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
    Me.ReportMenuItem19.Size = New System.Drawing.Size(174, 22)
    Me.ReportMenuItem19.Text = "Underline"
    Me.ReportMenuItem19.ToolTipText = "Underline your text"
    '
    'ReportMenuItem21
    '
    Me.ReportMenuItem21.Image = ImageResources.text_strike
    Me.ReportMenuItem21.Name = "sc26"
    Me.ReportMenuItem21.Size = New System.Drawing.Size(174, 22)
    Me.ReportMenuItem21.Text = "Strikethrough"
    Me.ReportMenuItem21.ToolTipText = "Strike a line through your text"
    '
    'ReportSeparator22
    '
    Me.ReportSeparator22.Name = "ToolStripSeparator8"
    Me.ReportSeparator22.Size = New System.Drawing.Size(171, 6)
    '
    'ReportMenuItem28
    '
    Me.ReportMenuItem28.Image = ImageResources.paragraph
    Me.ReportMenuItem28.Name = "sc27"
    Me.ReportMenuItem28.Size = New System.Drawing.Size(174, 22)
    Me.ReportMenuItem28.Text = "Paragraph"
    Me.ReportMenuItem28.ToolTipText = "Open paragraph settings"
    '
    'ReportSeparator29
    '
    Me.ReportSeparator29.Name = StringTable.LookupString(73439706)
    Me.ReportSeparator29.Size = New System.Drawing.Size(171, 6)
    '
    'ReportMenuItem20
    '
    Me.ReportMenuItem20.Name = "sc28"
    Me.ReportMenuItem20.Size = New System.Drawing.Size(174, 22)
    Me.ReportMenuItem20.Text = "Font"
    Me.ReportMenuItem20.ToolTipText = "Open font settings"
    '
    'ToolsMenuItem
    '
    Me.ToolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem26, Me.ReportMenuItem27})
    Me.ToolsMenuItem.Name = "sc38"
    Me.ToolsMenuItem.Size = New System.Drawing.Size(48, 20)
    Me.ToolsMenuItem.Text = "Help"
    '
    'ReportMenuItem26
    '
    Me.ReportMenuItem26.Image = ImageResources.help
    Me.ReportMenuItem26.Name = "sc39"
    Me.ReportMenuItem26.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem26.Text = "Help Contents"
    Me.ReportMenuItem26.ToolTipText = "Open help"
    '
    'ReportMenuItem27
    '
    Me.ReportMenuItem27.Image = ImageResources.webpage
    Me.ReportMenuItem27.Name = "sc40"
    Me.ReportMenuItem27.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem27.Text = "Website"
    Me.ReportMenuItem27.ToolTipText = "Open the developer's website"
    '
    'HelpMenuItem
    '
    Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem31, Me.ReportMenuItem30, Me.ReportSeparator48, Me.ReportMenuItem49, Me.ReportMenuItem50})
    Me.HelpMenuItem.Name = "sc29"
    Me.HelpMenuItem.Size = New System.Drawing.Size(73, 20)
    Me.HelpMenuItem.Text = "Document"
    '
    'ReportMenuItem31
    '
    Me.ReportMenuItem31.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem32, Me.ReportMenuItem33, Me.ReportMenuItem34, Me.ReportMenuItem35})
    Me.ReportMenuItem31.Name = StringTable.LookupString(73462213)
    Me.ReportMenuItem31.Size = New System.Drawing.Size(196, 22)
    Me.ReportMenuItem31.Text = StringTable.LookupString(73462228)
    '
    'ReportMenuItem32
    '
    Me.ReportMenuItem32.Image = ImageResources.font_lowercase
    Me.ReportMenuItem32.Name = "sc34"
    Me.ReportMenuItem32.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem32.Text = "Sentence Case"
    Me.ReportMenuItem32.ToolTipText = "Lowercase"
    '
    'ReportMenuItem33
    '
    Me.ReportMenuItem33.Image = ImageResources.font_uppercase
    Me.ReportMenuItem33.Name = "sc35"
    Me.ReportMenuItem33.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem33.Text = "Upper Case"
    Me.ReportMenuItem33.ToolTipText = "UPPERCASE"
    '
    'ReportMenuItem34
    '
    Me.ReportMenuItem34.Image = ImageResources.text_lowercase
    Me.ReportMenuItem34.Name = "sc36"
    Me.ReportMenuItem34.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem34.Text = "Lower Case"
    Me.ReportMenuItem34.ToolTipText = "lowercase"
    '
    'ReportMenuItem35
    '
    Me.ReportMenuItem35.Image = ImageResources.text_titlecase
    Me.ReportMenuItem35.Name = "sc37"
    Me.ReportMenuItem35.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem35.Text = "Title Case"
    Me.ReportMenuItem35.ToolTipText = "ucfirst"
    '
    'ReportMenuItem30
    '
    Me.ReportMenuItem30.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem36, Me.ReportSeparator37, Me.ReportMenuItem38, Me.ReportMenuItem39, Me.ReportMenuItem40, Me.ReportMenuItem41, Me.ReportSeparator42, Me.ReportMenuItem43})
    Me.ReportMenuItem30.Image = ImageResources.text_format
    Me.ReportMenuItem30.Name = StringTable.LookupString(73461427)
    Me.ReportMenuItem30.Size = New System.Drawing.Size(196, 22)
    Me.ReportMenuItem30.Text = StringTable.LookupString(73461443)
    '
    'ReportMenuItem36
    '
    Me.ReportMenuItem36.Name = StringTable.LookupString(73461457)
    Me.ReportMenuItem36.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem36.Text = StringTable.LookupString(73461475)
    Me.ReportMenuItem36.ToolTipText = StringTable.LookupString(73461495)
    '
    'ReportSeparator37
    '
    Me.ReportSeparator37.Name = StringTable.LookupString(73461255)
    Me.ReportSeparator37.Size = New System.Drawing.Size(149, 6)
    '
    'ReportMenuItem38
    '
    Me.ReportMenuItem38.Name = StringTable.LookupString(73461273)
    Me.ReportMenuItem38.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem38.Text = StringTable.LookupString(73461301)
    Me.ReportMenuItem38.ToolTipText = StringTable.LookupString(73461305)
    '
    'ReportMenuItem39
    '
    Me.ReportMenuItem39.Name = StringTable.LookupString(73461323)
    Me.ReportMenuItem39.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem39.Text = StringTable.LookupString(73461344)
    Me.ReportMenuItem39.ToolTipText = StringTable.LookupString(73461365)
    '
    'ReportMenuItem40
    '
    Me.ReportMenuItem40.Name = StringTable.LookupString(73461632)
    Me.ReportMenuItem40.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem40.Text = StringTable.LookupString(73461661)
    Me.ReportMenuItem40.ToolTipText = StringTable.LookupString(73461666)
    '
    'ReportMenuItem41
    '
    Me.ReportMenuItem41.Name = StringTable.LookupString(73461693)
    Me.ReportMenuItem41.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem41.Text = StringTable.LookupString(73461706)
    Me.ReportMenuItem41.ToolTipText = StringTable.LookupString(73461727)
    '
    'ReportSeparator42
    '
    Me.ReportSeparator42.Name = StringTable.LookupString(73442379)
    Me.ReportSeparator42.Size = New System.Drawing.Size(149, 6)
    '
    'ReportMenuItem43
    '
    Me.ReportMenuItem43.Name = StringTable.LookupString(73461738)
    Me.ReportMenuItem43.Size = New System.Drawing.Size(152, 22)
    Me.ReportMenuItem43.Text = StringTable.LookupString(73461504)
    Me.ReportMenuItem43.ToolTipText = StringTable.LookupString(73461526)
    '
    'ReportSeparator48
    '
    Me.ReportSeparator48.Name = StringTable.LookupString(73461538)
    Me.ReportSeparator48.Size = New System.Drawing.Size(193, 6)
    '
    'ReportMenuItem49
    '
    Me.ReportMenuItem49.Image = ImageResources.report_list
    Me.ReportMenuItem49.Name = StringTable.LookupString(73461572)
    Me.ReportMenuItem49.Size = New System.Drawing.Size(196, 22)
    Me.ReportMenuItem49.Text = StringTable.LookupString(73461590)
    Me.ReportMenuItem49.ToolTipText = StringTable.LookupString(73461612)
    '
    'ReportMenuItem50
    '
    Me.ReportMenuItem50.Image = ImageResources.report_view
    Me.ReportMenuItem50.Name = StringTable.LookupString(73461625)
    Me.ReportMenuItem50.Size = New System.Drawing.Size(196, 22)
    Me.ReportMenuItem50.Text = StringTable.LookupString(73460881)
    Me.ReportMenuItem50.ToolTipText = StringTable.LookupString(73460918)
    '
    'SecondaryToolStrip
    '
    Me.SecondaryToolStrip.AutoSize = False
    Me.SecondaryToolStrip.Dock = System.Windows.Forms.DockStyle.None
    Me.SecondaryToolStrip.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.SecondaryToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton01, Me.ToolButton02, Me.ToolButton03, Me.Separator01, Me.ToolButton04, Me.ToolButton05, Me.Separator02, Me.ToolButton06, Me.ToolButton07, Me.ToolButton08, Me.Separator03, Me.ToolButton09, Me.ToolButton10, Me.Separator04, Me.ToolButton11, Me.ToolButton12, Me.ToolButton13, Me.ToolButton14, Me.Separator05, Me.ToolButton15, Me.ToolButton16, Me.ToolButton17, Me.ToolButton18, Me.Separator06, Me.ReportButton44, Me.ReportButton45, Me.ReportSeparator46, Me.ToolButton20, Me.ToolButton21, Me.ReportSeparator47, Me.ToolButton19, Me.ToolButton22, Me.ToolButton23})
    Me.SecondaryToolStrip.Location = New System.Drawing.Point(0, 24)
    Me.SecondaryToolStrip.Name = "ToolStrip2"
    Me.SecondaryToolStrip.Size = New System.Drawing.Size(646, 25)
    Me.SecondaryToolStrip.Stretch = True
    Me.SecondaryToolStrip.TabIndex = 1
    '
    'ToolButton01
    '
    Me.ToolButton01.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton01.Image = ImageResources.new_document
    Me.ToolButton01.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton01.Name = "sc45"
    Me.ToolButton01.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton01.Text = "New*"
    Me.ToolButton01.ToolTipText = "Open a plain new document"
    '
    'ToolButton02
    '
    Me.ToolButton02.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton02.Image = ImageResources.open
    Me.ToolButton02.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton02.Name = "sc46"
    Me.ToolButton02.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton02.Text = "Open*"
    Me.ToolButton02.ToolTipText = "Open an existing document from your harddrive"
    '
    'ToolButton03
    '
    Me.ToolButton03.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton03.Image = ImageResources.save
    Me.ToolButton03.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton03.Name = "sc47"
    Me.ToolButton03.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton03.Text = "Save*"
    Me.ToolButton03.ToolTipText = "Save this document as a Universal Converter Document"
    '
    'Separator01
    '
    Me.Separator01.Name = "ToolStripSeparator11"
    Me.Separator01.Size = New System.Drawing.Size(6, 25)
    '
    'ToolButton04
    '
    Me.ToolButton04.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton04.Image = ImageResources.print
    Me.ToolButton04.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton04.Name = "ss3"
    Me.ToolButton04.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton04.Text = "Print*"
    Me.ToolButton04.ToolTipText = "Send your document to a printer"
    '
    'ToolButton05
    '
    Me.ToolButton05.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton05.Image = ImageResources.printpreview
    Me.ToolButton05.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton05.Name = "ss4"
    Me.ToolButton05.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton05.Text = "Print Preview*"
    Me.ToolButton05.ToolTipText = "Preview your document as it will print"
    '
    'Separator02
    '
    Me.Separator02.Name = "ToolStripSeparator12"
    Me.Separator02.Size = New System.Drawing.Size(6, 25)
    '
    'ToolButton06
    '
    Me.ToolButton06.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton06.Image = ImageResources.cut
    Me.ToolButton06.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton06.Name = "sc50"
    Me.ToolButton06.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton06.Text = "Cut the selection"
    Me.ToolButton06.ToolTipText = "Cut the selection"
    '
    'ToolButton07
    '
    Me.ToolButton07.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton07.Image = ImageResources.copy
    Me.ToolButton07.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton07.Name = "sc64"
    Me.ToolButton07.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton07.Text = "Copy the selection"
    Me.ToolButton07.ToolTipText = "Copy the selection"
    '
    'ToolButton08
    '
    Me.ToolButton08.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton08.Image = ImageResources.paste
    Me.ToolButton08.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton08.Name = "sc65"
    Me.ToolButton08.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton08.Text = "Paste the selection"
    Me.ToolButton08.ToolTipText = "Paste the selection"
    '
    'Separator03
    '
    Me.Separator03.Name = "ToolStripSeparator13"
    Me.Separator03.Size = New System.Drawing.Size(6, 25)
    '
    'ToolButton09
    '
    Me.ToolButton09.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton09.Image = ImageResources.box
    Me.ToolButton09.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton09.Name = "sc48"
    Me.ToolButton09.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton09.Text = "Reverse the last action"
    Me.ToolButton09.ToolTipText = "Reverse the last action"
    '
    'ToolButton10
    '
    Me.ToolButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton10.Image = ImageResources.redo
    Me.ToolButton10.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton10.Name = "sc49"
    Me.ToolButton10.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton10.Text = "Redo the last action"
    Me.ToolButton10.ToolTipText = "Redo the last action"
    '
    'Separator04
    '
    Me.Separator04.Name = "ToolStripSeparator14"
    Me.Separator04.Size = New System.Drawing.Size(6, 25)
    '
    'ToolButton11
    '
    Me.ToolButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton11.Image = ImageResources.font_lowercase
    Me.ToolButton11.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton11.Name = "sc60"
    Me.ToolButton11.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton11.Text = "Sentence Case"
    Me.ToolButton11.ToolTipText = "Lowercase"
    '
    'ToolButton12
    '
    Me.ToolButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton12.Image = ImageResources.font_uppercase
    Me.ToolButton12.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton12.Name = "sc61"
    Me.ToolButton12.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton12.Text = "Upper Case"
    Me.ToolButton12.ToolTipText = "UPPERCASE"
    '
    'ToolButton13
    '
    Me.ToolButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton13.Image = ImageResources.text_lowercase
    Me.ToolButton13.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton13.Name = "sc62"
    Me.ToolButton13.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton13.Text = "Lower Case"
    Me.ToolButton13.ToolTipText = "lowercase"
    '
    'ToolButton14
    '
    Me.ToolButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton14.Image = ImageResources.text_titlecase
    Me.ToolButton14.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton14.Name = "sc63"
    Me.ToolButton14.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton14.Text = "Title Case"
    Me.ToolButton14.ToolTipText = "ucfirst"
    '
    'Separator05
    '
    Me.Separator05.Name = "ToolStripSeparator15"
    Me.Separator05.Size = New System.Drawing.Size(6, 25)
    '
    'ToolButton15
    '
    Me.ToolButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton15.Image = ImageResources.bold
    Me.ToolButton15.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton15.Name = "sc56"
    Me.ToolButton15.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton15.Text = "Bold your text"
    Me.ToolButton15.ToolTipText = "Bold your text"
    '
    'ToolButton16
    '
    Me.ToolButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton16.Image = ImageResources.italic
    Me.ToolButton16.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton16.Name = "sc57"
    Me.ToolButton16.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton16.Text = "Italic your text"
    Me.ToolButton16.ToolTipText = "Italic your text"
    '
    'ToolButton17
    '
    Me.ToolButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton17.Image = ImageResources.underline
    Me.ToolButton17.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton17.Name = "sc58"
    Me.ToolButton17.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton17.Text = "Underline your text"
    Me.ToolButton17.ToolTipText = "Underline your text"
    '
    'ToolButton18
    '
    Me.ToolButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton18.Image = ImageResources.text_strike
    Me.ToolButton18.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton18.Name = "sc59"
    Me.ToolButton18.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton18.Text = "Strikethrough"
    Me.ToolButton18.ToolTipText = "Strike a line through your text"
    '
    'Separator06
    '
    Me.Separator06.Name = "ToolStripSeparator16"
    Me.Separator06.Size = New System.Drawing.Size(6, 25)
    '
    'ReportButton44
    '
    Me.ReportButton44.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ReportButton44.Image = ImageResources.report_view
    Me.ReportButton44.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ReportButton44.Name = StringTable.LookupString(73461107)
    Me.ReportButton44.Size = New System.Drawing.Size(23, 22)
    Me.ReportButton44.Text = StringTable.LookupString(73460362)
    Me.ReportButton44.ToolTipText = StringTable.LookupString(73460918)
    '
    'ReportButton45
    '
    Me.ReportButton45.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ReportButton45.Image = ImageResources.report_list
    Me.ReportButton45.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ReportButton45.Name = StringTable.LookupString(73460398)
    Me.ReportButton45.Size = New System.Drawing.Size(23, 22)
    Me.ReportButton45.Text = StringTable.LookupString(73460415)
    Me.ReportButton45.ToolTipText = StringTable.LookupString(73461612)
    '
    'ReportSeparator46
    '
    Me.ReportSeparator46.Name = "ToolStripSeparator17"
    Me.ReportSeparator46.Size = New System.Drawing.Size(6, 25)
    '
    'ToolButton20
    '
    Me.ToolButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton20.Image = ImageResources.zoom_in
    Me.ToolButton20.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton20.Name = StringTable.LookupString(73460436)
    Me.ToolButton20.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton20.Text = StringTable.LookupString(73460449)
    '
    'ToolButton21
    '
    Me.ToolButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton21.Image = ImageResources.zoom_out
    Me.ToolButton21.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton21.Name = StringTable.LookupString(73460467)
    Me.ToolButton21.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton21.Text = StringTable.LookupString(73460238)
    '
    'ReportSeparator47
    '
    Me.ReportSeparator47.Name = "ToolStripSeparator18"
    Me.ReportSeparator47.Size = New System.Drawing.Size(6, 25)
    '
    'ToolButton19
    '
    Me.ToolButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton19.Image = ImageResources.help
    Me.ToolButton19.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton19.Name = "sc70"
    Me.ToolButton19.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton19.Text = "Help*"
    Me.ToolButton19.ToolTipText = "Open help"
    '
    'ToolButton22
    '
    Me.ToolButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton22.Image = ImageResources.webpage
    Me.ToolButton22.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton22.Name = StringTable.LookupString(73460294)
    Me.ToolButton22.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton22.Text = StringTable.LookupString(73445424)
    Me.ToolButton22.ToolTipText = "Open the developer's website"
    '
    'ToolButton23
    '
    Me.ToolButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton23.Image = ImageResources.paragraph
    Me.ToolButton23.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton23.Name = "sc54"
    Me.ToolButton23.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton23.Text = "Open paragraph settings"
    '
    'MainToolStrip
    '
    Me.MainToolStrip.AutoSize = False
    Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.None
    Me.MainToolStrip.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton24})
    Me.MainToolStrip.Location = New System.Drawing.Point(0, 49)
    Me.MainToolStrip.Name = "ToolStrip1"
    Me.MainToolStrip.Size = New System.Drawing.Size(646, 25)
    Me.MainToolStrip.Stretch = True
    Me.MainToolStrip.TabIndex = 2
    '
    'ToolButton24
    '
    Me.ToolButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolButton24.Image = ImageResources.expand
    Me.ToolButton24.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButton24.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
    Me.ToolButton24.Name = "sc75"
    Me.ToolButton24.Size = New System.Drawing.Size(23, 22)
    Me.ToolButton24.Text = "New Page"
    Me.ToolButton24.ToolTipText = StringTable.LookupString(73462531)
    '
    'StatusLabel
    '
    Me.StatusLabel.Name = "ToolStripStatusLabel6"
    Me.StatusLabel.Size = New System.Drawing.Size(23, 23)
    '
    'frmReportViewer
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.WhiteSmoke
    Me.ClientSize = New System.Drawing.Size(646, 557)
    Me.Controls.Add(Me.ContainerStrip)
    Me.Controls.Add(Me.MainPanel)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MainMenuStrip = Me.MainMenu
    Me.MinimumSize = New System.Drawing.Size(400, 296)
    Me.Name = "frmReportViewer"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Universal Converter – Document Viewer"
    CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ContainerStrip.BottomToolStripPanel.ResumeLayout(False)
    Me.ContainerStrip.BottomToolStripPanel.PerformLayout()
    Me.ContainerStrip.ContentPanel.ResumeLayout(False)
    Me.ContainerStrip.TopToolStripPanel.ResumeLayout(False)
    Me.ContainerStrip.TopToolStripPanel.PerformLayout()
    Me.ContainerStrip.ResumeLayout(False)
    Me.ContainerStrip.PerformLayout()
    Me.StatusBar.ResumeLayout(False)
    Me.StatusBar.PerformLayout()
    CType(Me.BottomPanel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.BottomPanel.ResumeLayout(False)
    CType(Me.ComboSelector.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ColorPicker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FontPicker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ReportContextMenu51.ResumeLayout(False)
    Me.MainMenu.ResumeLayout(False)
    Me.MainMenu.PerformLayout()
    Me.SecondaryToolStrip.ResumeLayout(False)
    Me.SecondaryToolStrip.PerformLayout()
    Me.MainToolStrip.ResumeLayout(False)
    Me.MainToolStrip.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

End Class
