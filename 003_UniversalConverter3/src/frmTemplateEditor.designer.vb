Partial Class frmTemplateEditor
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim CharStyle1 As RichTextExtensions.AdvancedRichTextBox.CharStyle = New RichTextExtensions.AdvancedRichTextBox.CharStyle()
        Dim ParaLineSpacing1 As RichTextExtensions.AdvancedRichTextBox.ParaLineSpacing = New RichTextExtensions.AdvancedRichTextBox.ParaLineSpacing()
        Dim ParaListStyle1 As RichTextExtensions.AdvancedRichTextBox.ParaListStyle = New RichTextExtensions.AdvancedRichTextBox.ParaListStyle()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTemplateEditor))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.MainPanel = New DevExpress.XtraEditors.PanelControl()
        Me.ToolStripHost = New System.Windows.Forms.ToolStripContainer()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel02 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel03 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel04 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel05 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel06 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel07 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BottomPanel = New DevExpress.XtraEditors.PanelControl()
        Me.ComboBox01 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FontNameComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FontPicker = New DevExpress.XtraEditors.FontEdit()
        Me.ColorPicker = New DevExpress.XtraEditors.ColorEdit()
        Me.EditorTextBox = New RichTextExtensions.AdvancedRichTextBox()
        Me.EditorContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.Components)
        Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolbarPanel = New DevExpress.XtraEditors.PanelControl()
        Me.StatusPanel = New System.Windows.Forms.Panel()
        Me.CopyButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CutButton = New DevExpress.XtraEditors.SimpleButton()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.FontSizeLabel = New System.Windows.Forms.Label()
        Me.PasteButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FontButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MenuBar = New System.Windows.Forms.MenuStrip()
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator082 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator09 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem082 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem092 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator102 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem122 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator052 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem032 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem062 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator03 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator042 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator062 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator072 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator08 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoldMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorFile = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorEdit = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorFormat = New System.Windows.Forms.ToolStripSeparator()
        Me.ItalicMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip01 = New System.Windows.Forms.ToolStrip()
        Me.ToolButton01 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton02 = New System.Windows.Forms.ToolStripButton()
        Me.Separator01 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton032 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton04 = New System.Windows.Forms.ToolStripButton()
        Me.Separator02 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton05 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton06 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton07 = New System.Windows.Forms.ToolStripButton()
        Me.Separator032 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton08 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton09 = New System.Windows.Forms.ToolStripButton()
        Me.Separator04 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton13 = New System.Windows.Forms.ToolStripButton()
        Me.Separator05 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton17 = New System.Windows.Forms.ToolStripButton()
        Me.Separator06 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton24 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton022 = New System.Windows.Forms.ToolStripButton()
        Me.Separator092 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton20 = New System.Windows.Forms.ToolStripButton()
        Me.Separator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton03 = New System.Windows.Forms.ToolStripButton()
        Me.Separator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolButton23 = New System.Windows.Forms.ToolStripButton()
        Me.Separator07 = New System.Windows.Forms.ToolStripSeparator()
        Me.BoldButton = New System.Windows.Forms.ToolStripButton()
        Me.NewButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.SeparatorToolbar = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoButton = New System.Windows.Forms.ToolStripButton()
        Me.ItalicButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusLabel01 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripHost.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripHost.ContentPanel.SuspendLayout()
        Me.ToolStripHost.TopToolStripPanel.SuspendLayout()
        Me.ToolStripHost.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        CType(Me.BottomPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BottomPanel.SuspendLayout()
        CType(Me.ComboBox01.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FontNameComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FontPicker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorPicker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditorContextMenu.SuspendLayout()
        CType(Me.ToolbarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarPanel.SuspendLayout()
        Me.StatusPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.MenuBar.SuspendLayout()
        Me.ToolStrip01.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = StringTable.LookupString(73614724)
        Me.MainPanel.Size = New System.Drawing.Size(659, 566)
        Me.MainPanel.TabIndex = 0
        '
        'ToolStripHost
        '
        'ToolStripHost.BottomToolStripPanel
        '
        Me.ToolStripHost.BottomToolStripPanel.Controls.Add(Me.StatusBar)
        '
        'ToolStripHost.ContentPanel
        '
        Me.ToolStripHost.ContentPanel.Controls.Add(Me.BottomPanel)
        Me.ToolStripHost.ContentPanel.Size = New System.Drawing.Size(659, 469)
        Me.ToolStripHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripHost.LeftToolStripPanelVisible = False
        Me.ToolStripHost.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripHost.Name = StringTable.LookupString(73445488)
        Me.ToolStripHost.RightToolStripPanelVisible = False
        Me.ToolStripHost.Size = New System.Drawing.Size(659, 566)
        Me.ToolStripHost.TabIndex = 0
        Me.ToolStripHost.Text = StringTable.LookupString(73445488)
        '
        'ToolStripHost.TopToolStripPanel
        '
        Me.ToolStripHost.TopToolStripPanel.Controls.Add(Me.MenuBar)
        Me.ToolStripHost.TopToolStripPanel.Controls.Add(Me.ToolStrip01)
        Me.ToolStripHost.TopToolStripPanel.Controls.Add(Me.MainToolStrip)
        '
        'StatusBar
        '
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusBar.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 9.0!)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel02, Me.StatusLabel03, Me.StatusLabel04, Me.StatusLabel05, Me.StatusLabel06, Me.StatusLabel07})
        Me.StatusBar.Location = New System.Drawing.Point(0, 0)
        Me.StatusBar.Name = StringTable.LookupString(73464160)
        Me.StatusBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusBar.Size = New System.Drawing.Size(659, 23)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 3
        Me.StatusBar.Text = StringTable.LookupString(73464182)
        '
        'StatusLabel02
        '
        Me.StatusLabel02.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusLabel02.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 8.25!)
        Me.StatusLabel02.Name = StringTable.LookupString(73464185)
        Me.StatusLabel02.Size = New System.Drawing.Size(40, 18)
        Me.StatusLabel02.Text = StringTable.LookupString(73463439)
        Me.StatusLabel02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusLabel02.ToolTipText = StringTable.LookupString(73463453)
        '
        'StatusLabel03
        '
        Me.StatusLabel03.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabel03.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusLabel03.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 8.25!)
        Me.StatusLabel03.Name = StringTable.LookupString(73463456)
        Me.StatusLabel03.Size = New System.Drawing.Size(242, 18)
        Me.StatusLabel03.Spring = True
        Me.StatusLabel03.Text = StringTable.LookupString(73463472)
        Me.StatusLabel03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusLabel03.ToolTipText = StringTable.LookupString(73463488)
        '
        'StatusLabel04
        '
        Me.StatusLabel04.AutoSize = False
        Me.StatusLabel04.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusLabel04.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusLabel04.DoubleClickEnabled = True
        Me.StatusLabel04.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 8.25!)
        Me.StatusLabel04.Name = StringTable.LookupString(73463509)
        Me.StatusLabel04.Size = New System.Drawing.Size(40, 18)
        Me.StatusLabel04.Text = StringTable.LookupString(73463514)
        '
        'StatusLabel05
        '
        Me.StatusLabel05.AutoSize = False
        Me.StatusLabel05.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusLabel05.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusLabel05.DoubleClickEnabled = True
        Me.StatusLabel05.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 8.25!)
        Me.StatusLabel05.Name = StringTable.LookupString(73463532)
        Me.StatusLabel05.Size = New System.Drawing.Size(40, 18)
        Me.StatusLabel05.Text = StringTable.LookupString(73463537)
        '
        'StatusLabel06
        '
        Me.StatusLabel06.AutoSize = False
        Me.StatusLabel06.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusLabel06.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusLabel06.DoubleClickEnabled = True
        Me.StatusLabel06.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 8.25!)
        Me.StatusLabel06.Name = StringTable.LookupString(73463547)
        Me.StatusLabel06.Size = New System.Drawing.Size(40, 18)
        Me.StatusLabel06.Text = StringTable.LookupString(73463305)
        '
        'StatusLabel07
        '
        Me.StatusLabel07.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.StatusLabel07.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusLabel07.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 8.25!)
        Me.StatusLabel07.Name = StringTable.LookupString(73463324)
        Me.StatusLabel07.Size = New System.Drawing.Size(242, 18)
        Me.StatusLabel07.Spring = True
        Me.StatusLabel07.Text = StringTable.LookupString(73463343)
        Me.StatusLabel07.ToolTipText = StringTable.LookupString(73624144)
        '
        'BottomPanel
        '
        Me.BottomPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BottomPanel.Controls.Add(Me.ComboBox01)
        Me.BottomPanel.Controls.Add(Me.FontNameComboBox)
        Me.BottomPanel.Controls.Add(Me.FontPicker)
        Me.BottomPanel.Controls.Add(Me.ColorPicker)
        Me.BottomPanel.Controls.Add(Me.EditorTextBox)
        Me.BottomPanel.Controls.Add(Me.ToolbarPanel)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomPanel.Name = StringTable.LookupString(73463358)
        Me.BottomPanel.Size = New System.Drawing.Size(659, 469)
        Me.BottomPanel.TabIndex = 0
        '
        'ComboBox01
        '
        Me.ComboBox01.Location = New System.Drawing.Point(252, 4)
        Me.ComboBox01.Name = StringTable.LookupString(73463370)
        Me.ComboBox01.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBox01.Size = New System.Drawing.Size(73, 20)
        ToolTipTitleItem1.Text = StringTable.LookupString(73463396)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = StringTable.LookupString(73463412)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.ComboBox01.SuperTip = SuperToolTip1
        Me.ComboBox01.TabIndex = 10
        '
        'FontNameComboBox
        '
        Me.FontNameComboBox.Location = New System.Drawing.Point(412, 4)
        Me.FontNameComboBox.Name = StringTable.LookupString(73454848)
        Me.FontNameComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FontNameComboBox.Properties.Sorted = True
        Me.FontNameComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.FontNameComboBox.Size = New System.Drawing.Size(154, 20)
        ToolTipTitleItem2.Text = StringTable.LookupString(73623752)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = StringTable.LookupString(73454867)
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.FontNameComboBox.SuperTip = SuperToolTip2
        Me.FontNameComboBox.TabIndex = 11
        '
        'FontPicker
        '
        Me.FontPicker.Location = New System.Drawing.Point(92, 3)
        Me.FontPicker.Name = StringTable.LookupString(73463802)
        Me.FontPicker.Properties.AppearanceDropDown.Font = New System.Drawing.Font(StringTable.LookupString(73616067), 10.75!)
        Me.FontPicker.Properties.AppearanceDropDown.Options.UseFont = True
        Me.FontPicker.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FontPicker.Properties.ShowSymbolFontPreview = False
        Me.FontPicker.Size = New System.Drawing.Size(154, 20)
        ToolTipTitleItem3.Text = StringTable.LookupString(73463560)
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = StringTable.LookupString(73454948)
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.FontPicker.SuperTip = SuperToolTip3
        Me.FontPicker.TabIndex = 8
        '
        'ColorPicker
        '
        Me.ColorPicker.EditValue = System.Drawing.Color.Red
        Me.ColorPicker.Location = New System.Drawing.Point(331, 4)
        Me.ColorPicker.Name = StringTable.LookupString(73463713)
        Me.ColorPicker.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorPicker.Properties.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColorPicker.Properties.ShowSystemColors = False
        Me.ColorPicker.Properties.ShowWebColors = False
        Me.ColorPicker.Size = New System.Drawing.Size(75, 20)
        ToolTipTitleItem4.Text = StringTable.LookupString(73463729)
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = StringTable.LookupString(73463747)
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.ColorPicker.SuperTip = SuperToolTip4
        Me.ColorPicker.TabIndex = 9
        '
        'EditorTextBox
        '
        Me.EditorTextBox.AcceptsTab = True
        Me.EditorTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EditorTextBox.ContextMenuStrip = Me.EditorContextMenu
        Me.EditorTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditorTextBox.Location = New System.Drawing.Point(0, 0)
        Me.EditorTextBox.Name = StringTable.LookupString(73463634)
        Me.EditorTextBox.PrinterSettings = Nothing
        Me.EditorTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        CharStyle1.Bold = False
        CharStyle1.Italic = False
        CharStyle1.Link = False
        CharStyle1.Strikeout = False
        CharStyle1.Underline = False
        Me.EditorTextBox.SelectionCharStyle = CharStyle1
        Me.EditorTextBox.SelectionFont2 = New System.Drawing.Font(StringTable.LookupString(73616815), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        ParaLineSpacing1.ExactSpacing = 0
        ParaLineSpacing1.SpacingStyle = RichTextExtensions.AdvancedRichTextBox.ParaLineSpacing.LineSpacingStyle.SingleSpacing
        Me.EditorTextBox.SelectionLineSpacing = ParaLineSpacing1
        ParaListStyle1.BulletCharCode = CType(0, Short)
        ParaListStyle1.NumberingStart = CType(0, Short)
        ParaListStyle1.Style = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListStyle.AlignLeft1
        ParaListStyle1.Type = RichTextExtensions.AdvancedRichTextBox.ParaListStyle.ListType.NoList
        Me.EditorTextBox.SelectionListType = ParaListStyle1
        Me.EditorTextBox.SelectionSpaceAfter = 0
        Me.EditorTextBox.SelectionSpaceBefore = 0
        Me.EditorTextBox.SelectionSubScript = False
        Me.EditorTextBox.SelectionSuperScript = False
        Me.EditorTextBox.Size = New System.Drawing.Size(659, 399)
        Me.EditorTextBox.TabIndex = 14
        Me.EditorTextBox.Text = String.Empty
        '
        'EditorContextMenu
        '
        Me.EditorContextMenu.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 8.25!)
        Me.EditorContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem31, Me.Separator12, Me.MenuItem32, Me.MenuItem33, Me.MenuItem34, Me.Separator13, Me.MenuItem35, Me.MenuItem36, Me.MenuItem37, Me.MenuItem38, Me.Separator14, Me.MenuItem39})
        Me.EditorContextMenu.Name = StringTable.LookupString(73463655)
        Me.EditorContextMenu.Size = New System.Drawing.Size(173, 220)
        '
        'MenuItem31
        '
        Me.MenuItem31.Image = ImageResources.vg()
        Me.MenuItem31.Name = StringTable.LookupString(73463669)
        Me.MenuItem31.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem31.Text = StringTable.LookupString(73462916)
        '
        'Separator12
        '
        Me.Separator12.Name = StringTable.LookupString(73439740)
        Me.Separator12.Size = New System.Drawing.Size(169, 6)
        '
        'MenuItem32
        '
        Me.MenuItem32.Image = ImageResources.vt()
        Me.MenuItem32.Name = StringTable.LookupString(73462930)
        Me.MenuItem32.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.MenuItem32.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem32.Text = StringTable.LookupString(73462944)
        '
        'MenuItem33
        '
        Me.MenuItem33.Image = ImageResources.uk()
        Me.MenuItem33.Name = StringTable.LookupString(73462955)
        Me.MenuItem33.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuItem33.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem33.Text = StringTable.LookupString(73462970)
        '
        'MenuItem34
        '
        Me.MenuItem34.Image = ImageResources.tz()
        Me.MenuItem34.Name = StringTable.LookupString(73462990)
        Me.MenuItem34.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MenuItem34.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem34.Text = StringTable.LookupString(73463006)
        '
        'Separator13
        '
        Me.Separator13.Name = StringTable.LookupString(73439411)
        Me.Separator13.Size = New System.Drawing.Size(169, 6)
        '
        'MenuItem35
        '
        Me.MenuItem35.Image = ImageResources.ut()
        Me.MenuItem35.Name = StringTable.LookupString(73463011)
        Me.MenuItem35.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.MenuItem35.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem35.Text = StringTable.LookupString(73463026)
        '
        'MenuItem36
        '
        Me.MenuItem36.Image = ImageResources.uw()
        Me.MenuItem36.Name = StringTable.LookupString(73462790)
        Me.MenuItem36.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.MenuItem36.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem36.Text = StringTable.LookupString(73462807)
        '
        'MenuItem37
        '
        Me.MenuItem37.Image = ImageResources.vd()
        Me.MenuItem37.Name = StringTable.LookupString(73462821)
        Me.MenuItem37.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.MenuItem37.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem37.Text = StringTable.LookupString(73462833)
        '
        'MenuItem38
        '
        Me.MenuItem38.Image = ImageResources.va()
        Me.MenuItem38.Name = StringTable.LookupString(73462850)
        Me.MenuItem38.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem38.Text = StringTable.LookupString(73462878)
        '
        'Separator14
        '
        Me.Separator14.Name = StringTable.LookupString(73439485)
        Me.Separator14.Size = New System.Drawing.Size(169, 6)
        '
        'MenuItem39
        '
        Me.MenuItem39.Name = StringTable.LookupString(73462888)
        Me.MenuItem39.Size = New System.Drawing.Size(172, 22)
        Me.MenuItem39.Text = StringTable.LookupString(73462906)
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.Controls.Add(Me.StatusPanel)
        Me.ToolbarPanel.Controls.Add(Me.ButtonPanel)
        Me.ToolbarPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolbarPanel.Location = New System.Drawing.Point(0, 399)
        Me.ToolbarPanel.Name = StringTable.LookupString(73454228)
        Me.ToolbarPanel.Size = New System.Drawing.Size(659, 70)
        Me.ToolbarPanel.TabIndex = 12
        Me.ToolbarPanel.Visible = False
        '
        'StatusPanel
        '
        Me.StatusPanel.BackColor = System.Drawing.Color.Transparent
        Me.StatusPanel.Controls.Add(Me.CopyButton)
        Me.StatusPanel.Controls.Add(Me.CutButton)
        Me.StatusPanel.Controls.Add(Me.InfoLabel)
        Me.StatusPanel.Location = New System.Drawing.Point(2, 2)
        Me.StatusPanel.Name = StringTable.LookupString(73454246)
        Me.StatusPanel.Size = New System.Drawing.Size(654, 67)
        Me.StatusPanel.TabIndex = 1
        '
        'CopyButton
        '
        Me.CopyButton.Image = ImageResources.uc()
        Me.CopyButton.Location = New System.Drawing.Point(9, 36)
        Me.CopyButton.Name = StringTable.LookupString(73454259)
        Me.CopyButton.Size = New System.Drawing.Size(102, 23)
        ToolTipItem5.Text = StringTable.LookupString(73454281)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.CopyButton.SuperTip = SuperToolTip5
        Me.CopyButton.TabIndex = 16
        Me.CopyButton.Text = StringTable.LookupString(73615400)
        '
        'CutButton
        '
        Me.CutButton.Image = ImageResources.ud()
        Me.CutButton.Location = New System.Drawing.Point(9, 7)
        Me.CutButton.Name = StringTable.LookupString(73454324)
        Me.CutButton.Size = New System.Drawing.Size(102, 23)
        ToolTipTitleItem5.Text = StringTable.LookupString(73454080)
        ToolTipItem6.Appearance.Image = ImageResources.ud()
        ToolTipItem6.Appearance.Options.UseImage = True
        ToolTipItem6.Image = ImageResources.ud()
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = StringTable.LookupString(73454098)
        SuperToolTip6.Items.Add(ToolTipTitleItem5)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.CutButton.SuperTip = SuperToolTip6
        Me.CutButton.TabIndex = 15
        Me.CutButton.Text = StringTable.LookupString(73454130)
        '
        'InfoLabel
        '
        Me.InfoLabel.Font = New System.Drawing.Font(StringTable.LookupString(73616815), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.Location = New System.Drawing.Point(121, 10)
        Me.InfoLabel.Name = StringTable.LookupString(73623400)
        Me.InfoLabel.Size = New System.Drawing.Size(525, 52)
        Me.InfoLabel.TabIndex = 15
        Me.InfoLabel.Text = resources.GetString(StringTable.LookupString(73454157))
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPanel.Controls.Add(Me.FontSizeLabel)
        Me.ButtonPanel.Controls.Add(Me.PasteButton)
        Me.ButtonPanel.Controls.Add(Me.FontButton)
        Me.ButtonPanel.Location = New System.Drawing.Point(2, 2)
        Me.ButtonPanel.Name = StringTable.LookupString(73454175)
        Me.ButtonPanel.Size = New System.Drawing.Size(654, 67)
        Me.ButtonPanel.TabIndex = 2
        '
        'FontSizeLabel
        '
        Me.FontSizeLabel.Font = New System.Drawing.Font(StringTable.LookupString(73616815), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontSizeLabel.Location = New System.Drawing.Point(121, 10)
        Me.FontSizeLabel.Name = StringTable.LookupString(73614917)
        Me.FontSizeLabel.Size = New System.Drawing.Size(522, 52)
        Me.FontSizeLabel.TabIndex = 15
        Me.FontSizeLabel.Text = resources.GetString(StringTable.LookupString(73614574))
        '
        'PasteButton
        '
        Me.PasteButton.Image = ImageResources.uc()
        Me.PasteButton.Location = New System.Drawing.Point(9, 36)
        Me.PasteButton.Name = StringTable.LookupString(73454197)
        Me.PasteButton.Size = New System.Drawing.Size(102, 23)
        ToolTipItem7.Text = StringTable.LookupString(73454476)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.PasteButton.SuperTip = SuperToolTip7
        Me.PasteButton.TabIndex = 16
        Me.PasteButton.Text = StringTable.LookupString(73615400)
        '
        'FontButton
        '
        Me.FontButton.Image = ImageResources.ud()
        Me.FontButton.Location = New System.Drawing.Point(9, 7)
        Me.FontButton.Name = StringTable.LookupString(73454514)
        Me.FontButton.Size = New System.Drawing.Size(102, 23)
        ToolTipTitleItem6.Text = StringTable.LookupString(73454543)
        ToolTipItem8.Appearance.Image = ImageResources.ud()
        ToolTipItem8.Appearance.Options.UseImage = True
        ToolTipItem8.Image = ImageResources.ud()
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = StringTable.LookupString(73454554)
        SuperToolTip8.Items.Add(ToolTipTitleItem6)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.FontButton.SuperTip = SuperToolTip8
        Me.FontButton.TabIndex = 15
        Me.FontButton.Text = StringTable.LookupString(73454338)
        '
        'MenuBar
        '
        Me.MenuBar.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuBar.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 9.0!)
        Me.MenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem01, Me.MenuItem43, Me.MenuItem032, Me.MenuItem04, Me.MenuItem45, Me.MenuItem40})
        Me.MenuBar.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar.Name = StringTable.LookupString(73463196)
        Me.MenuBar.Size = New System.Drawing.Size(659, 24)
        Me.MenuBar.TabIndex = 0
        Me.MenuBar.Text = StringTable.LookupString(73463203)
        '
        'MenuItem01
        '
        Me.MenuItem01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem06, Me.Separator082, Me.SaveMenuItem, Me.Separator09, Me.MenuItem082, Me.MenuItem092, Me.Separator102, Me.MenuItem42})
        Me.MenuItem01.Name = StringTable.LookupString(73442981)
        Me.MenuItem01.Size = New System.Drawing.Size(37, 20)
        Me.MenuItem01.Text = StringTable.LookupString(73443001)
        '
        'MenuItem06
        '
        Me.MenuItem06.Image = ImageResources.ug()
        Me.MenuItem06.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuItem06.Name = StringTable.LookupString(73443021)
        Me.MenuItem06.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MenuItem06.Size = New System.Drawing.Size(191, 22)
        Me.MenuItem06.Text = StringTable.LookupString(73443027)
        Me.MenuItem06.ToolTipText = StringTable.LookupString(73454366)
        '
        'Separator082
        '
        Me.Separator082.Name = StringTable.LookupString(73443059)
        Me.Separator082.Size = New System.Drawing.Size(188, 6)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Image = ImageResources.ue()
        Me.SaveMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveMenuItem.Name = StringTable.LookupString(73442885)
        Me.SaveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SaveMenuItem.Text = StringTable.LookupString(73454377)
        Me.SaveMenuItem.ToolTipText = StringTable.LookupString(73454406)
        '
        'Separator09
        '
        Me.Separator09.Name = StringTable.LookupString(73442151)
        Me.Separator09.Size = New System.Drawing.Size(188, 6)
        '
        'MenuItem082
        '
        Me.MenuItem082.Image = ImageResources.vq()
        Me.MenuItem082.Name = StringTable.LookupString(73463049)
        Me.MenuItem082.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.MenuItem082.Size = New System.Drawing.Size(191, 22)
        Me.MenuItem082.Text = StringTable.LookupString(73463065)
        Me.MenuItem082.ToolTipText = StringTable.LookupString(73454418)
        '
        'MenuItem092
        '
        Me.MenuItem092.Image = ImageResources.um()
        Me.MenuItem092.Name = StringTable.LookupString(73463110)
        Me.MenuItem092.Size = New System.Drawing.Size(191, 22)
        Me.MenuItem092.Text = StringTable.LookupString(73463120)
        Me.MenuItem092.ToolTipText = StringTable.LookupString(73463138)
        '
        'Separator102
        '
        Me.Separator102.Name = StringTable.LookupString(73463166)
        Me.Separator102.Size = New System.Drawing.Size(188, 6)
        '
        'MenuItem42
        '
        Me.MenuItem42.Name = StringTable.LookupString(73443252)
        Me.MenuItem42.Size = New System.Drawing.Size(191, 22)
        Me.MenuItem42.Text = StringTable.LookupString(73616794)
        Me.MenuItem42.ToolTipText = StringTable.LookupString(73454447)
        '
        'MenuItem43
        '
        Me.MenuItem43.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem112, Me.MenuItem122, Me.Separator16, Me.MenuItem02, Me.Separator17, Me.MenuItem03, Me.MenuItem44, Me.MenuItem05, Me.Separator052, Me.MenuItem12, Me.MenuItem13})
        Me.MenuItem43.Name = StringTable.LookupString(73462444)
        Me.MenuItem43.Size = New System.Drawing.Size(39, 20)
        Me.MenuItem43.Text = StringTable.LookupString(73462464)
        '
        'MenuItem112
        '
        Me.MenuItem112.Image = ImageResources.tq()
        Me.MenuItem112.Name = StringTable.LookupString(73462484)
        Me.MenuItem112.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.MenuItem112.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem112.Text = StringTable.LookupString(73462491)
        Me.MenuItem112.ToolTipText = StringTable.LookupString(73462511)
        '
        'MenuItem122
        '
        Me.MenuItem122.Image = ImageResources.tp()
        Me.MenuItem122.Name = StringTable.LookupString(73462514)
        Me.MenuItem122.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.MenuItem122.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem122.Text = StringTable.LookupString(73462273)
        Me.MenuItem122.ToolTipText = StringTable.LookupString(73462293)
        '
        'Separator16
        '
        Me.Separator16.Name = StringTable.LookupString(73441107)
        Me.Separator16.Size = New System.Drawing.Size(194, 6)
        '
        'MenuItem02
        '
        Me.MenuItem02.Name = StringTable.LookupString(73462296)
        Me.MenuItem02.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MenuItem02.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem02.Text = StringTable.LookupString(73462315)
        Me.MenuItem02.ToolTipText = StringTable.LookupString(73462341)
        '
        'Separator17
        '
        Me.Separator17.Name = StringTable.LookupString(73439460)
        Me.Separator17.Size = New System.Drawing.Size(194, 6)
        '
        'MenuItem03
        '
        Me.MenuItem03.Image = ImageResources.vt()
        Me.MenuItem03.Name = StringTable.LookupString(73462358)
        Me.MenuItem03.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.MenuItem03.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem03.Text = StringTable.LookupString(73462944)
        Me.MenuItem03.ToolTipText = StringTable.LookupString(73436837)
        '
        'MenuItem44
        '
        Me.MenuItem44.Image = ImageResources.uk()
        Me.MenuItem44.Name = StringTable.LookupString(73462372)
        Me.MenuItem44.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuItem44.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem44.Text = StringTable.LookupString(73462970)
        Me.MenuItem44.ToolTipText = StringTable.LookupString(73436861)
        '
        'MenuItem05
        '
        Me.MenuItem05.Image = ImageResources.tz()
        Me.MenuItem05.Name = StringTable.LookupString(73462379)
        Me.MenuItem05.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MenuItem05.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem05.Text = StringTable.LookupString(73463006)
        Me.MenuItem05.ToolTipText = StringTable.LookupString(73436887)
        '
        'Separator052
        '
        Me.Separator052.Name = StringTable.LookupString(73440739)
        Me.Separator052.Size = New System.Drawing.Size(194, 6)
        '
        'MenuItem12
        '
        Me.MenuItem12.Image = ImageResources.vo()
        Me.MenuItem12.Name = StringTable.LookupString(73462395)
        Me.MenuItem12.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MenuItem12.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem12.Text = StringTable.LookupString(73446286)
        Me.MenuItem12.ToolTipText = StringTable.LookupString(73446388)
        '
        'MenuItem13
        '
        Me.MenuItem13.Image = ImageResources.uz()
        Me.MenuItem13.Name = StringTable.LookupString(73462665)
        Me.MenuItem13.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.MenuItem13.Size = New System.Drawing.Size(197, 22)
        Me.MenuItem13.Text = StringTable.LookupString(73462694)
        Me.MenuItem13.ToolTipText = StringTable.LookupString(73462717)
        '
        'MenuItem032
        '
        Me.MenuItem032.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem062, Me.Separator03, Me.MenuItem07, Me.MenuItem08, Me.MenuItem09, Me.MenuItem11, Me.Separator042, Me.MenuItem16, Me.Separator062, Me.MenuItem10})
        Me.MenuItem032.Name = StringTable.LookupString(73462740)
        Me.MenuItem032.Size = New System.Drawing.Size(43, 20)
        Me.MenuItem032.Text = StringTable.LookupString(73462760)
        '
        'MenuItem062
        '
        Me.MenuItem062.Image = ImageResources.vg()
        Me.MenuItem062.Name = StringTable.LookupString(73462780)
        Me.MenuItem062.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem062.Text = StringTable.LookupString(73462916)
        Me.MenuItem062.ToolTipText = StringTable.LookupString(73462531)
        '
        'Separator03
        '
        Me.Separator03.Name = StringTable.LookupString(73462557)
        Me.Separator03.Size = New System.Drawing.Size(171, 6)
        '
        'MenuItem07
        '
        Me.MenuItem07.Image = ImageResources.ut()
        Me.MenuItem07.Name = StringTable.LookupString(73462582)
        Me.MenuItem07.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.MenuItem07.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem07.Text = StringTable.LookupString(73463026)
        Me.MenuItem07.ToolTipText = StringTable.LookupString(73462597)
        '
        'MenuItem08
        '
        Me.MenuItem08.Image = ImageResources.uw()
        Me.MenuItem08.Name = StringTable.LookupString(73462600)
        Me.MenuItem08.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.MenuItem08.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem08.Text = StringTable.LookupString(73462807)
        Me.MenuItem08.ToolTipText = StringTable.LookupString(73462617)
        '
        'MenuItem09
        '
        Me.MenuItem09.Image = ImageResources.vd()
        Me.MenuItem09.Name = StringTable.LookupString(73462638)
        Me.MenuItem09.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.MenuItem09.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem09.Text = StringTable.LookupString(73462833)
        Me.MenuItem09.ToolTipText = StringTable.LookupString(73462650)
        '
        'MenuItem11
        '
        Me.MenuItem11.Image = ImageResources.va()
        Me.MenuItem11.Name = StringTable.LookupString(73461898)
        Me.MenuItem11.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem11.Text = StringTable.LookupString(73462878)
        Me.MenuItem11.ToolTipText = StringTable.LookupString(73461926)
        '
        'Separator042
        '
        Me.Separator042.Name = StringTable.LookupString(73441357)
        Me.Separator042.Size = New System.Drawing.Size(171, 6)
        '
        'MenuItem16
        '
        Me.MenuItem16.Image = ImageResources.vi()
        Me.MenuItem16.Name = StringTable.LookupString(73461943)
        Me.MenuItem16.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem16.Text = StringTable.LookupString(73461955)
        Me.MenuItem16.ToolTipText = StringTable.LookupString(73461980)
        '
        'Separator062
        '
        Me.Separator062.Name = StringTable.LookupString(73439706)
        Me.Separator062.Size = New System.Drawing.Size(171, 6)
        '
        'MenuItem10
        '
        Me.MenuItem10.Name = StringTable.LookupString(73461996)
        Me.MenuItem10.Size = New System.Drawing.Size(174, 22)
        Me.MenuItem10.Text = StringTable.LookupString(73462906)
        Me.MenuItem10.ToolTipText = StringTable.LookupString(73462013)
        '
        'MenuItem04
        '
        Me.MenuItem04.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem14, Me.MenuItem15})
        Me.MenuItem04.Name = StringTable.LookupString(73442303)
        Me.MenuItem04.Size = New System.Drawing.Size(48, 20)
        Me.MenuItem04.Text = StringTable.LookupString(73442076)
        '
        'MenuItem14
        '
        Me.MenuItem14.Image = ImageResources.vj()
        Me.MenuItem14.Name = StringTable.LookupString(73461782)
        Me.MenuItem14.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem14.Text = StringTable.LookupString(73461804)
        Me.MenuItem14.ToolTipText = StringTable.LookupString(73461819)
        '
        'MenuItem15
        '
        Me.MenuItem15.Image = ImageResources.vu()
        Me.MenuItem15.Name = StringTable.LookupString(73461846)
        Me.MenuItem15.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem15.Text = StringTable.LookupString(73461859)
        Me.MenuItem15.ToolTipText = StringTable.LookupString(73461881)
        '
        'MenuItem45
        '
        Me.MenuItem45.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem46, Me.MenuItem17, Me.Separator11, Me.MenuItem29, Me.MenuItem30})
        Me.MenuItem45.Name = StringTable.LookupString(73462155)
        Me.MenuItem45.Size = New System.Drawing.Size(73, 20)
        Me.MenuItem45.Text = StringTable.LookupString(73462196)
        '
        'MenuItem46
        '
        Me.MenuItem46.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22})
        Me.MenuItem46.Name = StringTable.LookupString(73462213)
        Me.MenuItem46.Size = New System.Drawing.Size(196, 22)
        Me.MenuItem46.Text = StringTable.LookupString(73462228)
        '
        'MenuItem19
        '
        Me.MenuItem19.Image = ImageResources.up()
        Me.MenuItem19.Name = StringTable.LookupString(73462233)
        Me.MenuItem19.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem19.Text = StringTable.LookupString(73462261)
        Me.MenuItem19.ToolTipText = StringTable.LookupString(73462265)
        '
        'MenuItem20
        '
        Me.MenuItem20.Image = ImageResources.uq()
        Me.MenuItem20.Name = StringTable.LookupString(73462026)
        Me.MenuItem20.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem20.Text = StringTable.LookupString(73462048)
        Me.MenuItem20.ToolTipText = StringTable.LookupString(73462070)
        '
        'MenuItem21
        '
        Me.MenuItem21.Image = ImageResources.us()
        Me.MenuItem21.Name = StringTable.LookupString(73462081)
        Me.MenuItem21.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem21.Text = StringTable.LookupString(73462110)
        Me.MenuItem21.ToolTipText = StringTable.LookupString(73462115)
        '
        'MenuItem22
        '
        Me.MenuItem22.Image = ImageResources.ur()
        Me.MenuItem22.Name = StringTable.LookupString(73462141)
        Me.MenuItem22.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem22.Text = StringTable.LookupString(73461396)
        Me.MenuItem22.ToolTipText = StringTable.LookupString(73461403)
        '
        'MenuItem17
        '
        Me.MenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem23, Me.Separator072, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27, Me.Separator08, Me.MenuItem28})
        Me.MenuItem17.Image = ImageResources.uv()
        Me.MenuItem17.Name = StringTable.LookupString(73461427)
        Me.MenuItem17.Size = New System.Drawing.Size(196, 22)
        Me.MenuItem17.Text = StringTable.LookupString(73461443)
        '
        'MenuItem23
        '
        Me.MenuItem23.Name = StringTable.LookupString(73461457)
        Me.MenuItem23.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem23.Text = StringTable.LookupString(73461475)
        Me.MenuItem23.ToolTipText = StringTable.LookupString(73461495)
        '
        'Separator072
        '
        Me.Separator072.Name = StringTable.LookupString(73461255)
        Me.Separator072.Size = New System.Drawing.Size(149, 6)
        '
        'MenuItem24
        '
        Me.MenuItem24.Name = StringTable.LookupString(73461273)
        Me.MenuItem24.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem24.Text = StringTable.LookupString(73461301)
        Me.MenuItem24.ToolTipText = StringTable.LookupString(73461305)
        '
        'MenuItem25
        '
        Me.MenuItem25.Name = StringTable.LookupString(73461323)
        Me.MenuItem25.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem25.Text = StringTable.LookupString(73461344)
        Me.MenuItem25.ToolTipText = StringTable.LookupString(73461365)
        '
        'MenuItem26
        '
        Me.MenuItem26.Name = StringTable.LookupString(73461632)
        Me.MenuItem26.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem26.Text = StringTable.LookupString(73461661)
        Me.MenuItem26.ToolTipText = StringTable.LookupString(73461666)
        '
        'MenuItem27
        '
        Me.MenuItem27.Name = StringTable.LookupString(73461693)
        Me.MenuItem27.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem27.Text = StringTable.LookupString(73461706)
        Me.MenuItem27.ToolTipText = StringTable.LookupString(73461727)
        '
        'Separator08
        '
        Me.Separator08.Name = StringTable.LookupString(73442379)
        Me.Separator08.Size = New System.Drawing.Size(149, 6)
        '
        'MenuItem28
        '
        Me.MenuItem28.Name = StringTable.LookupString(73461738)
        Me.MenuItem28.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem28.Text = StringTable.LookupString(73461504)
        Me.MenuItem28.ToolTipText = StringTable.LookupString(73461526)
        '
        'Separator11
        '
        Me.Separator11.Name = StringTable.LookupString(73461538)
        Me.Separator11.Size = New System.Drawing.Size(193, 6)
        '
        'MenuItem29
        '
        Me.MenuItem29.Image = ImageResources.ux()
        Me.MenuItem29.Name = StringTable.LookupString(73461572)
        Me.MenuItem29.Size = New System.Drawing.Size(196, 22)
        Me.MenuItem29.Text = StringTable.LookupString(73461590)
        Me.MenuItem29.ToolTipText = StringTable.LookupString(73461612)
        '
        'MenuItem30
        '
        Me.MenuItem30.Image = ImageResources.uy()
        Me.MenuItem30.Name = StringTable.LookupString(73461625)
        Me.MenuItem30.Size = New System.Drawing.Size(196, 22)
        Me.MenuItem30.Text = StringTable.LookupString(73460881)
        Me.MenuItem30.ToolTipText = StringTable.LookupString(73460918)
        '
        'MenuItem40
        '
        Me.MenuItem40.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem41, Me.BoldMenuItem, Me.SeparatorFile, Me.MenuItem47, Me.OpenMenuItem, Me.SaveAsMenuItem, Me.SeparatorEdit, Me.UndoMenuItem, Me.SeparatorFormat, Me.ItalicMenuItem})
        Me.MenuItem40.Name = StringTable.LookupString(73453700)
        Me.MenuItem40.Size = New System.Drawing.Size(69, 20)
        Me.MenuItem40.Text = StringTable.LookupString(73453732)
        '
        'MenuItem41
        '
        Me.MenuItem41.Image = ImageResources.un()
        Me.MenuItem41.Name = StringTable.LookupString(73442598)
        Me.MenuItem41.Size = New System.Drawing.Size(195, 22)
        Me.MenuItem41.Text = StringTable.LookupString(73453748)
        Me.MenuItem41.ToolTipText = StringTable.LookupString(73453753)
        '
        'BoldMenuItem
        '
        Me.BoldMenuItem.Image = ImageResources.vv()
        Me.BoldMenuItem.Name = StringTable.LookupString(73453782)
        Me.BoldMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.BoldMenuItem.Text = StringTable.LookupString(73453812)
        Me.BoldMenuItem.ToolTipText = StringTable.LookupString(73453578)
        '
        'SeparatorFile
        '
        Me.SeparatorFile.Name = StringTable.LookupString(73441901)
        Me.SeparatorFile.Size = New System.Drawing.Size(192, 6)
        '
        'MenuItem47
        '
        Me.MenuItem47.Image = ImageResources.uj()
        Me.MenuItem47.Name = StringTable.LookupString(73453611)
        Me.MenuItem47.Size = New System.Drawing.Size(195, 22)
        Me.MenuItem47.Text = StringTable.LookupString(73453644)
        Me.MenuItem47.ToolTipText = StringTable.LookupString(73453668)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Image = ImageResources.ui()
        Me.OpenMenuItem.Name = StringTable.LookupString(73453693)
        Me.OpenMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OpenMenuItem.Text = StringTable.LookupString(73453972)
        Me.OpenMenuItem.ToolTipText = StringTable.LookupString(73453985)
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Image = ImageResources.uh()
        Me.SaveAsMenuItem.Name = StringTable.LookupString(73454018)
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveAsMenuItem.Text = StringTable.LookupString(73454043)
        Me.SaveAsMenuItem.ToolTipText = StringTable.LookupString(73454066)
        '
        'SeparatorEdit
        '
        Me.SeparatorEdit.Name = StringTable.LookupString(73453853)
        Me.SeparatorEdit.Size = New System.Drawing.Size(192, 6)
        '
        'UndoMenuItem
        '
        Me.UndoMenuItem.Image = ImageResources.uu()
        Me.UndoMenuItem.Name = StringTable.LookupString(73453879)
        Me.UndoMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.UndoMenuItem.Text = StringTable.LookupString(73453894)
        Me.UndoMenuItem.ToolTipText = StringTable.LookupString(73453898)
        '
        'SeparatorFormat
        '
        Me.SeparatorFormat.Name = StringTable.LookupString(73439645)
        Me.SeparatorFormat.Size = New System.Drawing.Size(192, 6)
        '
        'ItalicMenuItem
        '
        Me.ItalicMenuItem.Image = ImageResources.ua()
        Me.ItalicMenuItem.Name = StringTable.LookupString(73453914)
        Me.ItalicMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ItalicMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ItalicMenuItem.Text = StringTable.LookupString(73453929)
        Me.ItalicMenuItem.ToolTipText = StringTable.LookupString(73453949)
        '
        'ToolStrip01
        '
        Me.ToolStrip01.AutoSize = False
        Me.ToolStrip01.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip01.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 9.0!)
        Me.ToolStrip01.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton01, Me.ToolButton02, Me.Separator01, Me.ToolButton032, Me.ToolButton04, Me.Separator02, Me.ToolButton05, Me.ToolButton06, Me.ToolButton07, Me.Separator032, Me.ToolButton08, Me.ToolButton09, Me.Separator04, Me.ToolButton10, Me.ToolButton11, Me.ToolButton12, Me.ToolButton13, Me.Separator05, Me.ToolButton14, Me.ToolButton15, Me.ToolButton16, Me.ToolButton17, Me.Separator06, Me.ToolButton24, Me.ToolButton022, Me.Separator092, Me.ToolButton25, Me.ToolButton20, Me.Separator10, Me.ToolButton18, Me.ToolButton21, Me.ToolButton22, Me.ToolButton03, Me.Separator15})
        Me.ToolStrip01.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip01.Name = StringTable.LookupString(73439913)
        Me.ToolStrip01.Size = New System.Drawing.Size(659, 25)
        Me.ToolStrip01.Stretch = True
        Me.ToolStrip01.TabIndex = 1
        '
        'ToolButton01
        '
        Me.ToolButton01.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton01.Image = ImageResources.ug()
        Me.ToolButton01.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton01.Name = StringTable.LookupString(73439950)
        Me.ToolButton01.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton01.Text = StringTable.LookupString(73460938)
        Me.ToolButton01.ToolTipText = StringTable.LookupString(73454366)
        '
        'ToolButton02
        '
        Me.ToolButton02.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton02.Image = ImageResources.ue()
        Me.ToolButton02.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton02.Name = StringTable.LookupString(73453205)
        Me.ToolButton02.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton02.Text = StringTable.LookupString(73453219)
        Me.ToolButton02.ToolTipText = StringTable.LookupString(73454406)
        '
        'Separator01
        '
        Me.Separator01.Name = StringTable.LookupString(73437445)
        Me.Separator01.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton032
        '
        Me.ToolButton032.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton032.Image = ImageResources.vq()
        Me.ToolButton032.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton032.Name = StringTable.LookupString(73460749)
        Me.ToolButton032.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton032.Text = StringTable.LookupString(73460764)
        Me.ToolButton032.ToolTipText = StringTable.LookupString(73454418)
        '
        'ToolButton04
        '
        Me.ToolButton04.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton04.Image = ImageResources.um()
        Me.ToolButton04.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton04.Name = StringTable.LookupString(73460777)
        Me.ToolButton04.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton04.Text = StringTable.LookupString(73460794)
        Me.ToolButton04.ToolTipText = StringTable.LookupString(73453248)
        '
        'Separator02
        '
        Me.Separator02.Name = StringTable.LookupString(73440613)
        Me.Separator02.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton05
        '
        Me.ToolButton05.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton05.Image = ImageResources.vt()
        Me.ToolButton05.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton05.Name = StringTable.LookupString(73436816)
        Me.ToolButton05.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton05.Text = StringTable.LookupString(73436837)
        Me.ToolButton05.ToolTipText = StringTable.LookupString(73436837)
        '
        'ToolButton06
        '
        Me.ToolButton06.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton06.Image = ImageResources.uk()
        Me.ToolButton06.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton06.Name = StringTable.LookupString(73436847)
        Me.ToolButton06.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton06.Text = StringTable.LookupString(73436861)
        Me.ToolButton06.ToolTipText = StringTable.LookupString(73436861)
        '
        'ToolButton07
        '
        Me.ToolButton07.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton07.Image = ImageResources.tz()
        Me.ToolButton07.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton07.Name = StringTable.LookupString(73436864)
        Me.ToolButton07.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton07.Text = StringTable.LookupString(73436887)
        Me.ToolButton07.ToolTipText = StringTable.LookupString(73436887)
        '
        'Separator032
        '
        Me.Separator032.Name = StringTable.LookupString(73439770)
        Me.Separator032.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton08
        '
        Me.ToolButton08.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton08.Image = ImageResources.tq()
        Me.ToolButton08.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton08.Name = StringTable.LookupString(73460808)
        Me.ToolButton08.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton08.Text = StringTable.LookupString(73462511)
        Me.ToolButton08.ToolTipText = StringTable.LookupString(73462511)
        '
        'ToolButton09
        '
        Me.ToolButton09.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton09.Image = ImageResources.tp()
        Me.ToolButton09.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton09.Name = StringTable.LookupString(73460830)
        Me.ToolButton09.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton09.Text = StringTable.LookupString(73462293)
        Me.ToolButton09.ToolTipText = StringTable.LookupString(73462293)
        '
        'Separator04
        '
        Me.Separator04.Name = StringTable.LookupString(73440179)
        Me.Separator04.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton10
        '
        Me.ToolButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton10.Image = ImageResources.up()
        Me.ToolButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton10.Name = StringTable.LookupString(73460844)
        Me.ToolButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton10.Text = StringTable.LookupString(73460863)
        Me.ToolButton10.ToolTipText = StringTable.LookupString(73462265)
        '
        'ToolButton11
        '
        Me.ToolButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton11.Image = ImageResources.uq()
        Me.ToolButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton11.Name = StringTable.LookupString(73461128)
        Me.ToolButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton11.Text = StringTable.LookupString(73461157)
        Me.ToolButton11.ToolTipText = StringTable.LookupString(73462070)
        '
        'ToolButton12
        '
        Me.ToolButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton12.Image = ImageResources.us()
        Me.ToolButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton12.Name = StringTable.LookupString(73461168)
        Me.ToolButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton12.Text = StringTable.LookupString(73461196)
        Me.ToolButton12.ToolTipText = StringTable.LookupString(73462115)
        '
        'ToolButton13
        '
        Me.ToolButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton13.Image = ImageResources.ur()
        Me.ToolButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton13.Name = StringTable.LookupString(73461214)
        Me.ToolButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton13.Text = StringTable.LookupString(73461236)
        Me.ToolButton13.ToolTipText = StringTable.LookupString(73461403)
        '
        'Separator05
        '
        Me.Separator05.Name = StringTable.LookupString(73441553)
        Me.Separator05.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton14
        '
        Me.ToolButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton14.Image = ImageResources.ut()
        Me.ToolButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton14.Name = StringTable.LookupString(73461004)
        Me.ToolButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton14.Text = StringTable.LookupString(73462597)
        Me.ToolButton14.ToolTipText = StringTable.LookupString(73462597)
        '
        'ToolButton15
        '
        Me.ToolButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton15.Image = ImageResources.uw()
        Me.ToolButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton15.Name = StringTable.LookupString(73461010)
        Me.ToolButton15.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton15.Text = StringTable.LookupString(73462617)
        Me.ToolButton15.ToolTipText = StringTable.LookupString(73462617)
        '
        'ToolButton16
        '
        Me.ToolButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton16.Image = ImageResources.vd()
        Me.ToolButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton16.Name = StringTable.LookupString(73461026)
        Me.ToolButton16.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton16.Text = StringTable.LookupString(73462650)
        Me.ToolButton16.ToolTipText = StringTable.LookupString(73462650)
        '
        'ToolButton17
        '
        Me.ToolButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton17.Image = ImageResources.va()
        Me.ToolButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton17.Name = StringTable.LookupString(73461053)
        Me.ToolButton17.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton17.Text = StringTable.LookupString(73461064)
        Me.ToolButton17.ToolTipText = StringTable.LookupString(73461926)
        '
        'Separator06
        '
        Me.Separator06.Name = StringTable.LookupString(73461081)
        Me.Separator06.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton24
        '
        Me.ToolButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton24.Image = ImageResources.uy()
        Me.ToolButton24.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton24.Name = StringTable.LookupString(73461107)
        Me.ToolButton24.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton24.Text = StringTable.LookupString(73460362)
        Me.ToolButton24.ToolTipText = StringTable.LookupString(73460918)
        '
        'ToolButton022
        '
        Me.ToolButton022.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton022.Image = ImageResources.ux()
        Me.ToolButton022.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton022.Name = StringTable.LookupString(73460398)
        Me.ToolButton022.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton022.Text = StringTable.LookupString(73460415)
        Me.ToolButton022.ToolTipText = StringTable.LookupString(73461612)
        '
        'Separator092
        '
        Me.Separator092.Name = StringTable.LookupString(73439355)
        Me.Separator092.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton25
        '
        Me.ToolButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton25.Image = ImageResources.vc()
        Me.ToolButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton25.Name = StringTable.LookupString(73460436)
        Me.ToolButton25.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton25.Text = StringTable.LookupString(73460449)
        '
        'ToolButton20
        '
        Me.ToolButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton20.Image = ImageResources.vb()
        Me.ToolButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton20.Name = StringTable.LookupString(73460467)
        Me.ToolButton20.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton20.Text = StringTable.LookupString(73460238)
        '
        'Separator10
        '
        Me.Separator10.Name = StringTable.LookupString(73442613)
        Me.Separator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolButton18
        '
        Me.ToolButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton18.Image = ImageResources.vj()
        Me.ToolButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton18.Name = StringTable.LookupString(73460254)
        Me.ToolButton18.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton18.Text = StringTable.LookupString(73460267)
        Me.ToolButton18.ToolTipText = StringTable.LookupString(73461819)
        '
        'ToolButton21
        '
        Me.ToolButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton21.Image = ImageResources.vu()
        Me.ToolButton21.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton21.Name = StringTable.LookupString(73460294)
        Me.ToolButton21.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton21.Text = StringTable.LookupString(73445424)
        Me.ToolButton21.ToolTipText = StringTable.LookupString(73461881)
        '
        'ToolButton22
        '
        Me.ToolButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton22.Image = ImageResources.vi()
        Me.ToolButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton22.Name = StringTable.LookupString(73460306)
        Me.ToolButton22.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton22.Text = StringTable.LookupString(73461980)
        '
        'ToolButton03
        '
        Me.ToolButton03.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolButton03.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton03.Image = ImageResources.vr()
        Me.ToolButton03.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton03.Name = StringTable.LookupString(73453279)
        Me.ToolButton03.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton03.Text = StringTable.LookupString(73453300)
        Me.ToolButton03.ToolTipText = StringTable.LookupString(73453063)
        '
        'Separator15
        '
        Me.Separator15.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Separator15.Name = StringTable.LookupString(73443312)
        Me.Separator15.Size = New System.Drawing.Size(6, 25)
        '
        'MainToolStrip
        '
        Me.MainToolStrip.AutoSize = False
        Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolStrip.Font = New System.Drawing.Font(StringTable.LookupString(73445770), 9.0!)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton23, Me.Separator07, Me.BoldButton, Me.NewButton, Me.OpenButton, Me.SaveButton, Me.SeparatorToolbar, Me.UndoButton, Me.ItalicButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 49)
        Me.MainToolStrip.Name = StringTable.LookupString(73460333)
        Me.MainToolStrip.Size = New System.Drawing.Size(659, 25)
        Me.MainToolStrip.Stretch = True
        Me.MainToolStrip.TabIndex = 2
        '
        'ToolButton23
        '
        Me.ToolButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton23.Image = ImageResources.vg()
        Me.ToolButton23.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton23.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.ToolButton23.Name = StringTable.LookupString(73460338)
        Me.ToolButton23.Size = New System.Drawing.Size(23, 22)
        Me.ToolButton23.Text = StringTable.LookupString(73460608)
        Me.ToolButton23.ToolTipText = StringTable.LookupString(73462531)
        '
        'Separator07
        '
        Me.Separator07.Name = StringTable.LookupString(73440062)
        Me.Separator07.Size = New System.Drawing.Size(6, 25)
        '
        'BoldButton
        '
        Me.BoldButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BoldButton.Image = ImageResources.vv()
        Me.BoldButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BoldButton.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
        Me.BoldButton.Name = StringTable.LookupString(73453074)
        Me.BoldButton.Size = New System.Drawing.Size(23, 22)
        Me.BoldButton.Text = StringTable.LookupString(73453111)
        Me.BoldButton.ToolTipText = StringTable.LookupString(73453578)
        '
        'NewButton
        '
        Me.NewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewButton.Image = ImageResources.uj()
        Me.NewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewButton.Name = StringTable.LookupString(73453140)
        Me.NewButton.Size = New System.Drawing.Size(23, 22)
        Me.NewButton.Text = StringTable.LookupString(73453164)
        Me.NewButton.ToolTipText = StringTable.LookupString(73453179)
        '
        'OpenButton
        '
        Me.OpenButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenButton.Image = ImageResources.ui()
        Me.OpenButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenButton.Name = StringTable.LookupString(73453458)
        Me.OpenButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenButton.Text = StringTable.LookupString(73453480)
        Me.OpenButton.ToolTipText = StringTable.LookupString(73453508)
        '
        'SaveButton
        '
        Me.SaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveButton.Image = ImageResources.uh()
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveButton.Name = StringTable.LookupString(73453520)
        Me.SaveButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveButton.Text = StringTable.LookupString(73453544)
        Me.SaveButton.ToolTipText = StringTable.LookupString(73453318)
        '
        'SeparatorToolbar
        '
        Me.SeparatorToolbar.Name = StringTable.LookupString(73440119)
        Me.SeparatorToolbar.Size = New System.Drawing.Size(6, 25)
        '
        'UndoButton
        '
        Me.UndoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UndoButton.Image = ImageResources.uu()
        Me.UndoButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UndoButton.Name = StringTable.LookupString(73453340)
        Me.UndoButton.Size = New System.Drawing.Size(23, 22)
        Me.UndoButton.Text = StringTable.LookupString(73453346)
        Me.UndoButton.ToolTipText = StringTable.LookupString(73453898)
        '
        'ItalicButton
        '
        Me.ItalicButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ItalicButton.Image = ImageResources.ua()
        Me.ItalicButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItalicButton.Name = StringTable.LookupString(73453365)
        Me.ItalicButton.Size = New System.Drawing.Size(23, 22)
        Me.ItalicButton.Text = StringTable.LookupString(73453371)
        Me.ItalicButton.ToolTipText = StringTable.LookupString(73453387)
        '
        'StatusLabel01
        '
        Me.StatusLabel01.Name = StringTable.LookupString(73460619)
        Me.StatusLabel01.Size = New System.Drawing.Size(23, 23)
        '
        'frmTemplateEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(659, 566)
        Me.Controls.Add(Me.ToolStripHost)
        Me.Controls.Add(Me.MainPanel)
        Me.Icon = CType(resources.GetObject(StringTable.LookupString(73615990)), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuBar
        Me.MinimumSize = New System.Drawing.Size(400, 296)
        Me.Name = StringTable.LookupString(73453415)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.LookupString(73453439)
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripHost.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripHost.BottomToolStripPanel.PerformLayout()
        Me.ToolStripHost.ContentPanel.ResumeLayout(False)
        Me.ToolStripHost.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripHost.TopToolStripPanel.PerformLayout()
        Me.ToolStripHost.ResumeLayout(False)
        Me.ToolStripHost.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        CType(Me.BottomPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BottomPanel.ResumeLayout(False)
        CType(Me.ComboBox01.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FontNameComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FontPicker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorPicker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditorContextMenu.ResumeLayout(False)
        CType(Me.ToolbarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarPanel.ResumeLayout(False)
        Me.StatusPanel.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.MenuBar.ResumeLayout(False)
        Me.MenuBar.PerformLayout()
        Me.ToolStrip01.ResumeLayout(False)
        Me.ToolStrip01.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
