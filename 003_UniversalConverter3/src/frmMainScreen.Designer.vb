Partial Class frmMainScreen
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject
        Dim SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, Nothing, True, True)
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmMainScreen))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip4 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem4 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip5 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem5 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip6 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem6 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip7 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem7 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip8 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem8 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip9 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem9 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip10 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem10 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem10 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip11 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem11 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem11 = New DevExpress.Utils.ToolTipItem()
        SerializableAppearanceObject1 = New DevExpress.Utils.SerializableAppearanceObject()
        SerializableAppearanceObject2 = New DevExpress.Utils.SerializableAppearanceObject()
        SuperToolTip12 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem12 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem12 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip13 = New DevExpress.Utils.SuperToolTip()
        ToolTipTitleItem13 = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem13 = New DevExpress.Utils.ToolTipItem()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.MainToolStripContainer = New System.Windows.Forms.ToolStripContainer()
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContentPanel = New DevExpress.XtraEditors.PanelControl()
        Me.picAudio = New System.Windows.Forms.PictureBox()
        Me.picSubtitle = New System.Windows.Forms.PictureBox()
        Me.picLanguage = New System.Windows.Forms.PictureBox()
        Me.picQuality = New System.Windows.Forms.PictureBox()
        Me.MainTabs = New DevExpress.XtraTab.XtraTabControl()
        Me.FirstTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.TabPanel = New System.Windows.Forms.Panel()
        Me.chkDefaultQueue = New DevExpress.XtraEditors.CheckEdit()
        Me.SecondCheckBox = New DevExpress.XtraEditors.CheckEdit()
        Me.ThirdCheckBox = New DevExpress.XtraEditors.CheckEdit()
        Me.OptionLabel = New System.Windows.Forms.Label()
        Me.SpinValue = New DevExpress.XtraEditors.SpinEdit()
        Me.FifthActionButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FirstCheckBox = New DevExpress.XtraEditors.CheckEdit()
        Me.NotesMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.SecondTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.SecondNotesMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.ThirdTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.OutputComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.OutputLabel = New System.Windows.Forms.Label()
        Me.SixthActionButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.InputTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.cmdTitlePlayerSave = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.lbxQueue = New DevExpress.XtraEditors.ListBoxControl()
        Me.FormatComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.FirstActionButton = New DevExpress.XtraEditors.SimpleButton()
        Me.StatusCaption = New System.Windows.Forms.Label()
        Me.SecondActionButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ToUnitComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FromUnitComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.TargetLabel = New System.Windows.Forms.Label()
        Me.ThirdActionButton = New DevExpress.XtraEditors.SimpleButton()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.InputButtonEdit = New HiddenValueCalcEdit()
        Me.MainMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileOpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSeparatorOne = New System.Windows.Forms.ToolStripSeparator()
        Me.FileSaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenuItemThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenuItemFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorNine = New System.Windows.Forms.ToolStripSeparator()
        Me.FileMenuItemFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSix = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSeven = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemNine = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemEleven = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwelve = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemThirteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemFourteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemFifteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSixteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSeventeen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorEight = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemEighteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSeparatorTwo = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemNineteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwenty = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorTen = New System.Windows.Forms.ToolStripSeparator()
        Me.StartConversionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwelfthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeventhSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FileMenuItemSix = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwentyTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwentyThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwentyFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorEleven = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemTwentyFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwentySix = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorThirteen = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemTwentySeven = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsExtraMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorTwelve = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemTwentyEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwentyNine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirdMenuFirstItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirdMenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemThirty = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemThirtyOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemThirtyTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemThirtyThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorFourteen = New System.Windows.Forms.ToolStripSeparator()
        Me.FirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FifthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirdSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SixthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenFileToolButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileToolButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolButtonThree = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparatorOne = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButtonFour = New System.Windows.Forms.ToolStripButton()
        Me.FourthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FirstToolButton = New System.Windows.Forms.ToolStripButton()
        Me.SecondToolButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolButtonFive = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparatorTwo = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButtonSix = New System.Windows.Forms.ToolStripButton()
        Me.tslConversion = New System.Windows.Forms.ToolStripLabel()
        Me.ToolSeparatorFour = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveSettingsToolButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparatorFive = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadSettingsToolButton = New System.Windows.Forms.ToolStripButton()
        Me.EighthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolLabel = New System.Windows.Forms.ToolStripLabel()
        Me.ToolSeparatorThree = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButtonSeven = New System.Windows.Forms.ToolStripButton()
        Me.MenuSeparatorFifteen = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolSeparatorSix = New System.Windows.Forms.ToolStripSeparator()
        Me.SeventhMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EighthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NinthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FifthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.NinthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ThirteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSeparatorSeven = New System.Windows.Forms.ToolStripSeparator()
        Me.SixthSeparator = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainToolStripContainer.BottomToolStripPanel.SuspendLayout()
        Me.MainToolStripContainer.ContentPanel.SuspendLayout()
        Me.MainToolStripContainer.TopToolStripPanel.SuspendLayout()
        Me.MainToolStripContainer.SuspendLayout()
        Me.MainStatusStrip.SuspendLayout()
        CType(Me.ContentPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        CType(Me.picAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubtitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainTabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabs.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        Me.TabPanel.SuspendLayout()
        CType(Me.chkDefaultQueue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondCheckBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdCheckBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstCheckBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NotesMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondTabPage.SuspendLayout()
        CType(Me.SecondNotesMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThirdTabPage.SuspendLayout()
        CType(Me.OutputComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.lbxQueue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormatComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToUnitComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FromUnitComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenuStrip.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        'LogoPictureBox
        Me.LogoPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.LogoPictureBox.Image = CType(resources.GetObject(StringResources.LookupString(73445460)), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.LogoPictureBox.Name = StringResources.LookupString(73445473)
        Me.LogoPictureBox.Size = New System.Drawing.Size(723, 64)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 1
        Me.LogoPictureBox.TabStop = False
        Me.LogoPictureBox.WaitOnLoad = True
        'MainToolStripContainer.BottomToolStripPanel
        Me.MainToolStripContainer.BottomToolStripPanel.Controls.Add(Me.MainStatusStrip)
        'MainToolStripContainer.ContentPanel
        Me.MainToolStripContainer.ContentPanel.BackColor = System.Drawing.Color.White
        Me.MainToolStripContainer.ContentPanel.Controls.Add(Me.ContentPanel)
        Me.MainToolStripContainer.ContentPanel.Size = New System.Drawing.Size(723, 366)
        'MainToolStripContainer
        Me.MainToolStripContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainToolStripContainer.LeftToolStripPanelVisible = False
        Me.MainToolStripContainer.Location = New System.Drawing.Point(0, 64)
        Me.MainToolStripContainer.Name = StringResources.LookupString(73445488)
        Me.MainToolStripContainer.RightToolStripPanelVisible = False
        Me.MainToolStripContainer.Size = New System.Drawing.Size(723, 439)
        Me.MainToolStripContainer.TabIndex = 2
        Me.MainToolStripContainer.Text = StringResources.LookupString(73445488)
        'MainToolStripContainer.TopToolStripPanel
        Me.MainToolStripContainer.TopToolStripPanel.Controls.Add(Me.MainMenuStrip)
        Me.MainToolStripContainer.TopToolStripPanel.Controls.Add(Me.MainToolStrip)
        'MainStatusStrip
        Me.MainStatusStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainStatusStrip.Font = New System.Drawing.Font(StringResources.LookupString(73445770), 9.0!)
        Me.MainStatusStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainStatusStrip.Name = StringResources.LookupString(73445785)
        Me.MainStatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.MainStatusStrip.Size = New System.Drawing.Size(723, 24)
        Me.MainStatusStrip.SizingGrip = False
        Me.MainStatusStrip.TabIndex = 2
        'StatusLabel
        Me.StatusLabel.AutoSize = False
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel.Font = New System.Drawing.Font(StringResources.LookupString(73445770), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Name = StringResources.LookupString(73445806)
        Me.StatusLabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.StatusLabel.Size = New System.Drawing.Size(708, 19)
        Me.StatusLabel.Spring = True
        Me.StatusLabel.Text = StringResources.LookupString(73445817)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ContentPanel
        Me.ContentPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ContentPanel.Controls.Add(Me.picAudio)
        Me.ContentPanel.Controls.Add(Me.picSubtitle)
        Me.ContentPanel.Controls.Add(Me.picLanguage)
        Me.ContentPanel.Controls.Add(Me.picQuality)
        Me.ContentPanel.Controls.Add(Me.MainTabs)
        Me.ContentPanel.Controls.Add(Me.FormatComboBox)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel)
        Me.ContentPanel.Controls.Add(Me.FirstActionButton)
        Me.ContentPanel.Controls.Add(Me.StatusCaption)
        Me.ContentPanel.Controls.Add(Me.SecondActionButton)
        Me.ContentPanel.Controls.Add(Me.ToUnitComboBox)
        Me.ContentPanel.Controls.Add(Me.FromUnitComboBox)
        Me.ContentPanel.Controls.Add(Me.SourceLabel)
        Me.ContentPanel.Controls.Add(Me.TargetLabel)
        Me.ContentPanel.Controls.Add(Me.ThirdActionButton)
        Me.ContentPanel.Controls.Add(Me.InfoLabel)
        Me.ContentPanel.Controls.Add(Me.InputButtonEdit)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = StringResources.LookupString(73446246)
        Me.ContentPanel.Padding = New System.Windows.Forms.Padding(2, 2, 1, 1)
        Me.ContentPanel.Size = New System.Drawing.Size(723, 366)
        Me.ContentPanel.TabIndex = 0
        'picAudio
        Me.picAudio.Image = CType(resources.GetObject(StringResources.LookupString(73445871)), System.Drawing.Image)
        Me.picAudio.Location = New System.Drawing.Point(42, 188)
        Me.picAudio.Name = StringResources.LookupString(73445633)
        Me.picAudio.Size = New System.Drawing.Size(19, 17)
        Me.picAudio.TabIndex = 1032
        Me.picAudio.TabStop = False
        Me.picAudio.Visible = False
        'picSubtitle
        Me.picSubtitle.Image = CType(resources.GetObject(StringResources.LookupString(73445661)), System.Drawing.Image)
        Me.picSubtitle.Location = New System.Drawing.Point(42, 135)
        Me.picSubtitle.Name = StringResources.LookupString(73445687)
        Me.picSubtitle.Size = New System.Drawing.Size(19, 17)
        Me.picSubtitle.TabIndex = 1031
        Me.picSubtitle.TabStop = False
        Me.picSubtitle.Visible = False
        'picLanguage
        Me.picLanguage.Image = CType(resources.GetObject(StringResources.LookupString(73445699)), System.Drawing.Image)
        Me.picLanguage.Location = New System.Drawing.Point(42, 82)
        Me.picLanguage.Name = StringResources.LookupString(73445733)
        Me.picLanguage.Size = New System.Drawing.Size(19, 17)
        Me.picLanguage.TabIndex = 1030
        Me.picLanguage.TabStop = False
        Me.picLanguage.Visible = False
        'picQuality
        Me.picQuality.Image = CType(resources.GetObject(StringResources.LookupString(73445745)), System.Drawing.Image)
        Me.picQuality.Location = New System.Drawing.Point(42, 29)
        Me.picQuality.Name = StringResources.LookupString(73445003)
        Me.picQuality.Size = New System.Drawing.Size(19, 17)
        Me.picQuality.TabIndex = 1029
        Me.picQuality.TabStop = False
        'MainTabs
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MainTabs.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[False]
        Me.MainTabs.Location = New System.Drawing.Point(2, 240)
        Me.MainTabs.Name = StringResources.LookupString(73445031)
        Me.MainTabs.SelectedTabPage = Me.FirstTabPage
        Me.MainTabs.Size = New System.Drawing.Size(720, 125)
        Me.MainTabs.TabIndex = 1028
        Me.MainTabs.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.FirstTabPage, Me.SecondTabPage, Me.ThirdTabPage, Me.XtraTabPage2})
        Me.MainTabs.TabPageWidth = 95
        'FirstTabPage
        Me.FirstTabPage.Appearance.Header.Options.UseTextOptions = True
        Me.FirstTabPage.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FirstTabPage.Appearance.PageClient.BackColor = System.Drawing.Color.White
        Me.FirstTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.FirstTabPage.Controls.Add(Me.TabPanel)
        Me.FirstTabPage.Controls.Add(Me.NotesMemo)
        Me.FirstTabPage.Name = StringResources.LookupString(73445052)
        Me.FirstTabPage.Size = New System.Drawing.Size(714, 97)
        Me.FirstTabPage.Text = StringResources.LookupString(73625532)
        'TabPanel
        Me.TabPanel.BackColor = System.Drawing.Color.White
        Me.TabPanel.Controls.Add(Me.chkDefaultQueue)
        Me.TabPanel.Controls.Add(Me.SecondCheckBox)
        Me.TabPanel.Controls.Add(Me.ThirdCheckBox)
        Me.TabPanel.Controls.Add(Me.OptionLabel)
        Me.TabPanel.Controls.Add(Me.SpinValue)
        Me.TabPanel.Controls.Add(Me.FifthActionButton)
        Me.TabPanel.Controls.Add(Me.FirstCheckBox)
        Me.TabPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabPanel.Location = New System.Drawing.Point(0, 73)
        Me.TabPanel.Name = StringResources.LookupString(73445068)
        Me.TabPanel.Size = New System.Drawing.Size(714, 24)
        Me.TabPanel.TabIndex = 1022
        'chkDefaultQueue
        Me.chkDefaultQueue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDefaultQueue.Location = New System.Drawing.Point(468, 3)
        Me.chkDefaultQueue.Name = StringResources.LookupString(73445092)
        Me.chkDefaultQueue.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkDefaultQueue.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkDefaultQueue.Properties.Appearance.Options.UseBackColor = True
        Me.chkDefaultQueue.Properties.Appearance.Options.UseForeColor = True
        Me.chkDefaultQueue.Properties.Caption = StringResources.LookupString(73445112)
        Me.chkDefaultQueue.Size = New System.Drawing.Size(127, 19)
        ToolTipTitleItem1.Text = StringResources.LookupString(73444893)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = StringResources.LookupString(73444912)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.chkDefaultQueue.SuperTip = SuperToolTip1
        Me.chkDefaultQueue.TabIndex = 1011
        Me.chkDefaultQueue.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'SecondCheckBox
        Me.SecondCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondCheckBox.Location = New System.Drawing.Point(326, 3)
        Me.SecondCheckBox.Name = StringResources.LookupString(73445270)
        Me.SecondCheckBox.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.SecondCheckBox.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SecondCheckBox.Properties.Appearance.Options.UseBackColor = True
        Me.SecondCheckBox.Properties.Appearance.Options.UseForeColor = True
        Me.SecondCheckBox.Properties.Caption = StringResources.LookupString(73445290)
        Me.SecondCheckBox.Size = New System.Drawing.Size(117, 19)
        ToolTipTitleItem2.Text = StringResources.LookupString(73445326)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = StringResources.LookupString(73445344)
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.SecondCheckBox.SuperTip = SuperToolTip2
        Me.SecondCheckBox.TabIndex = 1009
        Me.SecondCheckBox.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'ThirdCheckBox
        Me.ThirdCheckBox.Location = New System.Drawing.Point(172, 3)
        Me.ThirdCheckBox.Name = StringResources.LookupString(73445158)
        Me.ThirdCheckBox.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ThirdCheckBox.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ThirdCheckBox.Properties.Appearance.Options.UseBackColor = True
        Me.ThirdCheckBox.Properties.Appearance.Options.UseForeColor = True
        Me.ThirdCheckBox.Properties.Caption = StringResources.LookupString(73445178)
        Me.ThirdCheckBox.Size = New System.Drawing.Size(129, 19)
        ToolTipTitleItem3.Text = StringResources.LookupString(73445214)
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = StringResources.LookupString(73445232)
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.ThirdCheckBox.SuperTip = SuperToolTip3
        Me.ThirdCheckBox.TabIndex = 1008
        Me.ThirdCheckBox.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'OptionLabel
        Me.OptionLabel.AutoSize = True
        Me.OptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.OptionLabel.Font = New System.Drawing.Font(StringResources.LookupString(73616067), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionLabel.Location = New System.Drawing.Point(58, 6)
        Me.OptionLabel.Name = StringResources.LookupString(73444530)
        Me.OptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.OptionLabel.TabIndex = 1007
        Me.OptionLabel.Text = StringResources.LookupString(73576665)
        'SpinValue
        Me.SpinValue.EditValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.SpinValue.Location = New System.Drawing.Point(2, 2)
        Me.SpinValue.Name = StringResources.LookupString(73444552)
        Me.SpinValue.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.SpinValue.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SpinValue.Properties.Appearance.Options.UseBackColor = True
        Me.SpinValue.Properties.Appearance.Options.UseForeColor = True
        Me.SpinValue.Properties.Appearance.Options.UseTextOptions = True
        Me.SpinValue.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SpinValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpinValue.Properties.Mask.EditMask = StringResources.LookupString(73444571)
        Me.SpinValue.Properties.MaxValue = New Decimal(New Integer() {14, 0, 0, 0})
        Me.SpinValue.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpinValue.Size = New System.Drawing.Size(49, 20)
        Me.SpinValue.TabIndex = 1006
        'FifthActionButton
        Me.FifthActionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FifthActionButton.Location = New System.Drawing.Point(638, 1)
        Me.FifthActionButton.Name = StringResources.LookupString(73444588)
        Me.FifthActionButton.Size = New System.Drawing.Size(75, 22)
        ToolTipTitleItem4.Text = StringResources.LookupString(73444595)
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = StringResources.LookupString(73444359)
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.FifthActionButton.SuperTip = SuperToolTip4
        Me.FifthActionButton.TabIndex = 0
        Me.FifthActionButton.Text = StringResources.LookupString(73444388)
        Me.FifthActionButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'FirstCheckBox
        Me.FirstCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstCheckBox.Location = New System.Drawing.Point(3, 3)
        Me.FirstCheckBox.Name = StringResources.LookupString(73444393)
        Me.FirstCheckBox.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.FirstCheckBox.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.FirstCheckBox.Properties.Appearance.Options.UseBackColor = True
        Me.FirstCheckBox.Properties.Appearance.Options.UseForeColor = True
        Me.FirstCheckBox.Properties.Caption = StringResources.LookupString(73444420)
        Me.FirstCheckBox.Size = New System.Drawing.Size(137, 19)
        Me.FirstCheckBox.TabIndex = 1010
        Me.FirstCheckBox.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.FirstCheckBox.Visible = False
        'NotesMemo
        Me.NotesMemo.Dock = System.Windows.Forms.DockStyle.Top
        Me.NotesMemo.Location = New System.Drawing.Point(0, 0)
        Me.NotesMemo.Name = StringResources.LookupString(73444442)
        Me.NotesMemo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.NotesMemo.Properties.Appearance.Font = New System.Drawing.Font(StringResources.LookupString(73613822), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesMemo.Properties.Appearance.Options.UseBackColor = True
        Me.NotesMemo.Properties.Appearance.Options.UseFont = True
        Me.NotesMemo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NotesMemo.Properties.HideSelection = False
        Me.NotesMemo.Properties.ReadOnly = True
        Me.NotesMemo.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.NotesMemo.Size = New System.Drawing.Size(714, 72)
        Me.NotesMemo.TabIndex = 977
        Me.NotesMemo.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'SecondTabPage
        Me.SecondTabPage.Appearance.Header.Options.UseTextOptions = True
        Me.SecondTabPage.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SecondTabPage.Controls.Add(Me.SecondNotesMemo)
        Me.SecondTabPage.Name = StringResources.LookupString(73444457)
        Me.SecondTabPage.Size = New System.Drawing.Size(714, 97)
        Me.SecondTabPage.Text = StringResources.LookupString(73444740)
        'SecondNotesMemo
        Me.SecondNotesMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SecondNotesMemo.Location = New System.Drawing.Point(0, 0)
        Me.SecondNotesMemo.Name = StringResources.LookupString(73444764)
        Me.SecondNotesMemo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.SecondNotesMemo.Properties.Appearance.Font = New System.Drawing.Font(StringResources.LookupString(73616815), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondNotesMemo.Properties.Appearance.Options.UseBackColor = True
        Me.SecondNotesMemo.Properties.Appearance.Options.UseFont = True
        Me.SecondNotesMemo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.SecondNotesMemo.Properties.ReadOnly = True
        Me.SecondNotesMemo.Size = New System.Drawing.Size(714, 97)
        Me.SecondNotesMemo.TabIndex = 978
        Me.SecondNotesMemo.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'ThirdTabPage
        Me.ThirdTabPage.Appearance.Header.Options.UseTextOptions = True
        Me.ThirdTabPage.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ThirdTabPage.Controls.Add(Me.OutputComboBox)
        Me.ThirdTabPage.Controls.Add(Me.OutputLabel)
        Me.ThirdTabPage.Controls.Add(Me.SixthActionButton)
        Me.ThirdTabPage.Controls.Add(Me.ValueLabel)
        Me.ThirdTabPage.Controls.Add(Me.InputTextEdit)
        Me.ThirdTabPage.Controls.Add(Me.cmdTitlePlayerSave)
        Me.ThirdTabPage.Controls.Add(Me.Label1)
        Me.ThirdTabPage.Name = StringResources.LookupString(73444782)
        Me.ThirdTabPage.Size = New System.Drawing.Size(714, 97)
        Me.ThirdTabPage.Text = StringResources.LookupString(73625537)
        'OutputComboBox
        Me.OutputComboBox.EditValue = StringResources.LookupString(73444794)
        Me.OutputComboBox.Location = New System.Drawing.Point(410, 18)
        Me.OutputComboBox.Name = StringResources.LookupString(73444808)
        Me.OutputComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OutputComboBox.Properties.Items.AddRange(New Object() {StringResources.LookupString(73444794)})
        Me.OutputComboBox.Properties.Sorted = True
        Me.OutputComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.OutputComboBox.Size = New System.Drawing.Size(180, 20)
        Me.OutputComboBox.TabIndex = 991
        'OutputLabel
        Me.OutputLabel.AutoSize = True
        Me.OutputLabel.Location = New System.Drawing.Point(318, 21)
        Me.OutputLabel.Name = StringResources.LookupString(73444839)
        Me.OutputLabel.Size = New System.Drawing.Size(88, 13)
        Me.OutputLabel.TabIndex = 990
        Me.OutputLabel.Text = StringResources.LookupString(73444852)
        'SixthActionButton
        Me.SixthActionButton.Location = New System.Drawing.Point(321, 53)
        Me.SixthActionButton.Name = StringResources.LookupString(73444611)
        Me.SixthActionButton.Size = New System.Drawing.Size(119, 23)
        ToolTipTitleItem5.Text = StringResources.LookupString(73444634)
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = StringResources.LookupString(73444663)
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.SixthActionButton.SuperTip = SuperToolTip5
        Me.SixthActionButton.TabIndex = 988
        Me.SixthActionButton.Text = StringResources.LookupString(73443973)
        Me.SixthActionButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'ValueLabel
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.Location = New System.Drawing.Point(14, 21)
        Me.ValueLabel.Name = StringResources.LookupString(73443987)
        Me.ValueLabel.Size = New System.Drawing.Size(74, 13)
        Me.ValueLabel.TabIndex = 987
        Me.ValueLabel.Text = StringResources.LookupString(73444000)
        'InputTextEdit
        Me.InputTextEdit.Location = New System.Drawing.Point(93, 18)
        Me.InputTextEdit.Name = StringResources.LookupString(73444019)
        Me.InputTextEdit.Properties.Mask.EditMask = StringResources.LookupString(73444046)
        Me.InputTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.InputTextEdit.Size = New System.Drawing.Size(180, 20)
        Me.InputTextEdit.TabIndex = 984
        'cmdTitlePlayerSave
        Me.cmdTitlePlayerSave.Image = ImageResources.music_note2()
        Me.cmdTitlePlayerSave.Location = New System.Drawing.Point(17, 53)
        Me.cmdTitlePlayerSave.Name = StringResources.LookupString(73444075)
        Me.cmdTitlePlayerSave.Size = New System.Drawing.Size(123, 23)
        ToolTipTitleItem6.Text = StringResources.LookupString(73443843)
        ToolTipItem6.Appearance.Image = ImageResources.music_note2()
        ToolTipItem6.Appearance.Options.UseImage = True
        ToolTipItem6.Image = ImageResources.music_note2()
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = StringResources.LookupString(73443865)
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.cmdTitlePlayerSave.SuperTip = SuperToolTip6
        Me.cmdTitlePlayerSave.TabIndex = 983
        Me.cmdTitlePlayerSave.Text = StringResources.LookupString(73443953)
        Me.cmdTitlePlayerSave.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(378, 21)
        Me.Label1.Name = StringResources.LookupString(73615859)
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 976
        'XtraTabPage2
        Me.XtraTabPage2.Appearance.Header.Options.UseTextOptions = True
        Me.XtraTabPage2.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XtraTabPage2.Controls.Add(Me.lbxQueue)
        Me.XtraTabPage2.Name = StringResources.LookupString(73444232)
        Me.XtraTabPage2.Size = New System.Drawing.Size(714, 97)
        Me.XtraTabPage2.Text = StringResources.LookupString(73625561)
        'lbxQueue
        Me.lbxQueue.Appearance.Font = New System.Drawing.Font(StringResources.LookupString(73613822), 8.25!)
        Me.lbxQueue.Appearance.Options.UseFont = True
        Me.lbxQueue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbxQueue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbxQueue.ItemHeight = 15
        Me.lbxQueue.Location = New System.Drawing.Point(0, 0)
        Me.lbxQueue.Name = StringResources.LookupString(73444259)
        Me.lbxQueue.Size = New System.Drawing.Size(714, 97)
        Me.lbxQueue.TabIndex = 0
        'FormatComboBox
        Me.FormatComboBox.Location = New System.Drawing.Point(591, 192)
        Me.FormatComboBox.Name = StringResources.LookupString(73444280)
        Me.FormatComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FormatComboBox.Properties.DropDownRows = 8
        Me.FormatComboBox.Properties.Sorted = True
        Me.FormatComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.FormatComboBox.Size = New System.Drawing.Size(126, 20)
        Me.FormatComboBox.TabIndex = 1026
        'CaptionLabel
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font(StringResources.LookupString(73616815), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.CaptionLabel.Location = New System.Drawing.Point(58, 189)
        Me.CaptionLabel.Name = StringResources.LookupString(73444309)
        Me.CaptionLabel.Size = New System.Drawing.Size(102, 13)
        Me.CaptionLabel.TabIndex = 1020
        Me.CaptionLabel.Text = StringResources.LookupString(73444324)
        'FirstActionButton
        Me.FirstActionButton.Enabled = False
        Me.FirstActionButton.Image = ImageResources.bullet_add()
        Me.FirstActionButton.Location = New System.Drawing.Point(565, 79)
        Me.FirstActionButton.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.FirstActionButton.Name = StringResources.LookupString(73444348)
        Me.FirstActionButton.Size = New System.Drawing.Size(24, 22)
        ToolTipTitleItem7.Text = StringResources.LookupString(73444108)
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = StringResources.LookupString(73444113)
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.FirstActionButton.SuperTip = SuperToolTip7
        Me.FirstActionButton.TabIndex = 1021
        'StatusCaption
        Me.StatusCaption.AutoSize = True
        Me.StatusCaption.Font = New System.Drawing.Font(StringResources.LookupString(73616815), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusCaption.ForeColor = System.Drawing.Color.Black
        Me.StatusCaption.Location = New System.Drawing.Point(58, 136)
        Me.StatusCaption.Name = StringResources.LookupString(73444150)
        Me.StatusCaption.Size = New System.Drawing.Size(85, 13)
        Me.StatusCaption.TabIndex = 1018
        Me.StatusCaption.Text = StringResources.LookupString(73444165)
        'SecondActionButton
        Me.SecondActionButton.Enabled = False
        Me.SecondActionButton.Location = New System.Drawing.Point(298, 185)
        Me.SecondActionButton.Name = StringResources.LookupString(73444178)
        Me.SecondActionButton.Size = New System.Drawing.Size(126, 22)
        ToolTipTitleItem8.Text = StringResources.LookupString(73444195)
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = StringResources.LookupString(73444209)
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.SecondActionButton.SuperTip = SuperToolTip8
        Me.SecondActionButton.TabIndex = 4
        Me.SecondActionButton.Text = StringResources.LookupString(73624175)
        Me.SecondActionButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        'ToUnitComboBox
        Me.ToUnitComboBox.Enabled = False
        Me.ToUnitComboBox.Location = New System.Drawing.Point(389, 80)
        Me.ToUnitComboBox.Name = StringResources.LookupString(73443478)
        Me.ToUnitComboBox.Properties.Appearance.Font = New System.Drawing.Font(StringResources.LookupString(73616067), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToUnitComboBox.Properties.Appearance.Options.UseFont = True
        Me.ToUnitComboBox.Properties.AppearanceDropDown.Font = New System.Drawing.Font(StringResources.LookupString(73613822), 8.25!)
        Me.ToUnitComboBox.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ToUnitComboBox.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.ToUnitComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ToUnitComboBox.Properties.DropDownRows = 8
        Me.ToUnitComboBox.Properties.Sorted = True
        Me.ToUnitComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ToUnitComboBox.Size = New System.Drawing.Size(149, 20)
        ToolTipTitleItem9.Text = StringResources.LookupString(73443489)
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = StringResources.LookupString(73443506)
        SuperToolTip9.Items.Add(ToolTipTitleItem9)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.ToUnitComboBox.SuperTip = SuperToolTip9
        Me.ToUnitComboBox.TabIndex = 2
        'FromUnitComboBox
        Me.FromUnitComboBox.Enabled = False
        Me.FromUnitComboBox.Location = New System.Drawing.Point(184, 80)
        Me.FromUnitComboBox.Name = StringResources.LookupString(73443558)
        Me.FromUnitComboBox.Properties.Appearance.Font = New System.Drawing.Font(StringResources.LookupString(73616067), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromUnitComboBox.Properties.Appearance.Options.UseFont = True
        Me.FromUnitComboBox.Properties.AppearanceDropDown.Font = New System.Drawing.Font(StringResources.LookupString(73613822), 8.25!)
        Me.FromUnitComboBox.Properties.AppearanceDropDown.Options.UseFont = True
        Me.FromUnitComboBox.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.FromUnitComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FromUnitComboBox.Properties.DropDownRows = 8
        Me.FromUnitComboBox.Properties.Sorted = True
        Me.FromUnitComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.FromUnitComboBox.Size = New System.Drawing.Size(149, 20)
        ToolTipTitleItem10.Text = StringResources.LookupString(73553865)
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = StringResources.LookupString(73553892)
        SuperToolTip10.Items.Add(ToolTipTitleItem10)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.FromUnitComboBox.SuperTip = SuperToolTip10
        Me.FromUnitComboBox.TabIndex = 1
        'SourceLabel
        Me.SourceLabel.AutoSize = True
        Me.SourceLabel.Font = New System.Drawing.Font(StringResources.LookupString(73616815), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLabel.ForeColor = System.Drawing.Color.Black
        Me.SourceLabel.Location = New System.Drawing.Point(350, 83)
        Me.SourceLabel.Name = StringResources.LookupString(73443571)
        Me.SourceLabel.Size = New System.Drawing.Size(22, 13)
        Me.SourceLabel.TabIndex = 1017
        Me.SourceLabel.Text = StringResources.LookupString(73443340)
        'TargetLabel
        Me.TargetLabel.AutoSize = True
        Me.TargetLabel.Font = New System.Drawing.Font(StringResources.LookupString(73616815), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetLabel.ForeColor = System.Drawing.Color.Black
        Me.TargetLabel.Location = New System.Drawing.Point(58, 83)
        Me.TargetLabel.Name = StringResources.LookupString(73443350)
        Me.TargetLabel.Size = New System.Drawing.Size(98, 13)
        Me.TargetLabel.TabIndex = 1016
        Me.TargetLabel.Text = StringResources.LookupString(73443361)
        'ThirdActionButton
        Me.ThirdActionButton.Location = New System.Drawing.Point(298, 25)
        Me.ThirdActionButton.Name = StringResources.LookupString(73443384)
        Me.ThirdActionButton.Size = New System.Drawing.Size(126, 22)
        ToolTipTitleItem11.Text = StringResources.LookupString(73443410)
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = StringResources.LookupString(73443434)
        SuperToolTip11.Items.Add(ToolTipTitleItem11)
        SuperToolTip11.Items.Add(ToolTipItem11)
        Me.ThirdActionButton.SuperTip = SuperToolTip11
        Me.ThirdActionButton.TabIndex = 0
        Me.ThirdActionButton.Text = StringResources.LookupString(73443723)
        'InfoLabel
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Font = New System.Drawing.Font(StringResources.LookupString(73616815), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.Black
        Me.InfoLabel.Location = New System.Drawing.Point(58, 30)
        Me.InfoLabel.Name = StringResources.LookupString(73443759)
        Me.InfoLabel.Size = New System.Drawing.Size(134, 13)
        Me.InfoLabel.TabIndex = 1015
        Me.InfoLabel.Text = StringResources.LookupString(73443774)
        'InputButtonEdit
        Me.InputButtonEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.InputButtonEdit.Enabled = False
        Me.InputButtonEdit.Location = New System.Drawing.Point(184, 133)
        Me.InputButtonEdit.Name = StringResources.LookupString(73443794)
        Me.InputButtonEdit.Properties.Appearance.Font = New System.Drawing.Font(StringResources.LookupString(73616067), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.InputButtonEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.InputButtonEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.InputButtonEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        SerializableAppearanceObject2.Image = ImageResources.apply()
        SerializableAppearanceObject2.Options.UseImage = True
        ToolTipTitleItem12.Text = StringResources.LookupString(73443815)
        ToolTipItem12.Appearance.Image = ImageResources.apply()
        ToolTipItem12.Appearance.Options.UseImage = True
        ToolTipItem12.Image = ImageResources.apply()
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = StringResources.LookupString(73443833)
        SuperToolTip12.Items.Add(ToolTipTitleItem12)
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.InputButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", StringResources.LookupString(73443678), Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, ImageResources.apply(), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", StringResources.LookupString(73443693), SuperToolTip12, False)})
        Me.InputButtonEdit.Properties.Mask.BeepOnError = True
        Me.InputButtonEdit.Properties.Mask.EditMask = StringResources.LookupString(73443710)
        Me.InputButtonEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.InputButtonEdit.Properties.Precision = 15
        Me.InputButtonEdit.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.InputButtonEdit.Size = New System.Drawing.Size(149, 20)
        ToolTipTitleItem13.Text = StringResources.LookupString(73624190)
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = StringResources.LookupString(73624459)
        SuperToolTip13.Items.Add(ToolTipTitleItem13)
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.InputButtonEdit.SuperTip = SuperToolTip13
        Me.InputButtonEdit.TabIndex = 3
        'MainMenuStrip
        Me.MainMenuStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainMenuStrip.Font = New System.Drawing.Font(StringResources.LookupString(73445770), 9.0!)
        Me.MainMenuStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.MenuItemTwentyThree, Me.MenuItemTwentyNine, Me.MenuItemThirtyTwo})
        Me.MainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip.Name = StringResources.LookupString(73442951)
        Me.MainMenuStrip.Size = New System.Drawing.Size(723, 24)
        Me.MainMenuStrip.TabIndex = 1
        Me.MainMenuStrip.Text = StringResources.LookupString(73442965)
        'FileMenuItem
        Me.FileMenuItem.AutoToolTip = True
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileOpenMenuItem, Me.FileSeparatorOne, Me.FileSaveMenuItem, Me.FileMenuItemThree, Me.FileMenuItemFour, Me.ExtraMenuItem, Me.MenuSeparatorNine, Me.FileMenuItemFive, Me.FileSeparatorTwo, Me.MenuItemNineteen, Me.MenuItemTwenty, Me.MenuSeparatorTen, Me.StartConversionMenuItem, Me.TenthMenuItem, Me.TwelfthMenuItem, Me.SeventhSeparator, Me.FileMenuItemSix, Me.MenuItemTwentyTwo})
        Me.FileMenuItem.Name = StringResources.LookupString(73442981)
        Me.FileMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileMenuItem.Text = StringResources.LookupString(73443001)
        'FileOpenMenuItem
        Me.FileOpenMenuItem.Image = ImageResources.Add()
        Me.FileOpenMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FileOpenMenuItem.Name = StringResources.LookupString(73443021)
        Me.FileOpenMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.FileOpenMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.FileOpenMenuItem.Text = StringResources.LookupString(73443027)
        Me.FileOpenMenuItem.ToolTipText = StringResources.LookupString(73443046)
        'FileSeparatorOne
        Me.FileSeparatorOne.Name = StringResources.LookupString(73443059)
        Me.FileSeparatorOne.Size = New System.Drawing.Size(229, 6)
        'FileSaveMenuItem
        Me.FileSaveMenuItem.Image = ImageResources.folder_new()
        Me.FileSaveMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FileSaveMenuItem.Name = StringResources.LookupString(73442836)
        Me.FileSaveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.FileSaveMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.FileSaveMenuItem.Text = StringResources.LookupString(73442843)
        Me.FileSaveMenuItem.ToolTipText = StringResources.LookupString(73442863)
        'FileMenuItemThree
        Me.FileMenuItemThree.Image = ImageResources.disk_blue()
        Me.FileMenuItemThree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FileMenuItemThree.Name = StringResources.LookupString(73442885)
        Me.FileMenuItemThree.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.FileMenuItemThree.Size = New System.Drawing.Size(232, 22)
        Me.FileMenuItemThree.Text = StringResources.LookupString(73442900)
        Me.FileMenuItemThree.ToolTipText = StringResources.LookupString(73442904)
        'FileMenuItemFour
        Me.FileMenuItemFour.Image = ImageResources.disks()
        Me.FileMenuItemFour.Name = StringResources.LookupString(73442934)
        Me.FileMenuItemFour.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.FileMenuItemFour.Size = New System.Drawing.Size(232, 22)
        Me.FileMenuItemFour.Text = StringResources.LookupString(73443206)
        Me.FileMenuItemFour.ToolTipText = StringResources.LookupString(73443216)
        'ExtraMenuItem
        Me.ExtraMenuItem.Enabled = False
        Me.ExtraMenuItem.Name = StringResources.LookupString(73443252)
        Me.ExtraMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ExtraMenuItem.Text = StringResources.LookupString(73443259)
        Me.ExtraMenuItem.ToolTipText = StringResources.LookupString(73443272)
        'MenuSeparatorNine
        Me.MenuSeparatorNine.Name = StringResources.LookupString(73443312)
        Me.MenuSeparatorNine.Size = New System.Drawing.Size(229, 6)
        'FileMenuItemFive
        Me.FileMenuItemFive.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSix, Me.MenuItemSeven, Me.MenuItemEight, Me.MenuItemNine, Me.MenuItemTen, Me.MenuItemEleven, Me.MenuItemTwelve, Me.MenuItemThirteen, Me.MenuItemFourteen, Me.MenuItemFifteen, Me.MenuItemSixteen, Me.MenuItemSeventeen, Me.MenuSeparatorEight, Me.MenuItemEighteen})
        Me.FileMenuItemFive.Name = StringResources.LookupString(73443083)
        Me.FileMenuItemFive.Size = New System.Drawing.Size(232, 22)
        Me.FileMenuItemFive.Text = StringResources.LookupString(73443112)
        'MenuItemSix
        Me.MenuItemSix.Name = StringResources.LookupString(73443148)
        Me.MenuItemSix.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuItemSix.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemSix.Text = StringResources.LookupString(73443167)
        Me.MenuItemSix.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemSeven
        Me.MenuItemSeven.Name = StringResources.LookupString(73443199)
        Me.MenuItemSeven.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuItemSeven.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemSeven.Text = StringResources.LookupString(73443167)
        Me.MenuItemSeven.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemEight
        Me.MenuItemEight.Name = StringResources.LookupString(73442442)
        Me.MenuItemEight.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuItemEight.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemEight.Text = StringResources.LookupString(73443167)
        Me.MenuItemEight.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemNine
        Me.MenuItemNine.Name = StringResources.LookupString(73442469)
        Me.MenuItemNine.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuItemNine.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemNine.Text = StringResources.LookupString(73443167)
        Me.MenuItemNine.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemTen
        Me.MenuItemTen.Name = StringResources.LookupString(73442480)
        Me.MenuItemTen.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuItemTen.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemTen.Text = StringResources.LookupString(73443167)
        Me.MenuItemTen.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemEleven
        Me.MenuItemEleven.Name = StringResources.LookupString(73442499)
        Me.MenuItemEleven.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.MenuItemEleven.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemEleven.Text = StringResources.LookupString(73443167)
        Me.MenuItemEleven.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemTwelve
        Me.MenuItemTwelve.Name = StringResources.LookupString(73442526)
        Me.MenuItemTwelve.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.MenuItemTwelve.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemTwelve.Text = StringResources.LookupString(73443167)
        Me.MenuItemTwelve.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemThirteen
        Me.MenuItemThirteen.Name = StringResources.LookupString(73442537)
        Me.MenuItemThirteen.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MenuItemThirteen.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemThirteen.Text = StringResources.LookupString(73443167)
        Me.MenuItemThirteen.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemFourteen
        Me.MenuItemFourteen.Name = StringResources.LookupString(73442308)
        Me.MenuItemFourteen.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.MenuItemFourteen.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemFourteen.Text = StringResources.LookupString(73443167)
        Me.MenuItemFourteen.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemFifteen
        Me.MenuItemFifteen.Name = StringResources.LookupString(73442327)
        Me.MenuItemFifteen.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.MenuItemFifteen.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemFifteen.Text = StringResources.LookupString(73443167)
        Me.MenuItemFifteen.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemSixteen
        Me.MenuItemSixteen.Name = StringResources.LookupString(73442339)
        Me.MenuItemSixteen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.MenuItemSixteen.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemSixteen.Text = StringResources.LookupString(73443167)
        Me.MenuItemSixteen.ToolTipText = StringResources.LookupString(73443180)
        'MenuItemSeventeen
        Me.MenuItemSeventeen.Name = StringResources.LookupString(73442367)
        Me.MenuItemSeventeen.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.MenuItemSeventeen.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemSeventeen.Text = StringResources.LookupString(73443167)
        Me.MenuItemSeventeen.ToolTipText = StringResources.LookupString(73443180)
        'MenuSeparatorEight
        Me.MenuSeparatorEight.Name = StringResources.LookupString(73442379)
        Me.MenuSeparatorEight.Size = New System.Drawing.Size(204, 6)
        'MenuItemEighteen
        Me.MenuItemEighteen.Name = StringResources.LookupString(73442413)
        Me.MenuItemEighteen.Size = New System.Drawing.Size(207, 22)
        Me.MenuItemEighteen.Text = StringResources.LookupString(73442694)
        Me.MenuItemEighteen.ToolTipText = StringResources.LookupString(73442727)
        'FileSeparatorTwo
        Me.FileSeparatorTwo.Name = StringResources.LookupString(73442802)
        Me.FileSeparatorTwo.Size = New System.Drawing.Size(229, 6)
        'MenuItemNineteen
        Me.MenuItemNineteen.Image = ImageResources.SaveSizeImage()
        Me.MenuItemNineteen.Name = StringResources.LookupString(73442580)
        Me.MenuItemNineteen.Size = New System.Drawing.Size(232, 22)
        Me.MenuItemNineteen.Text = StringResources.LookupString(73624175)
        Me.MenuItemNineteen.ToolTipText = StringResources.LookupString(73444195)
        'MenuItemTwenty
        Me.MenuItemTwenty.Name = StringResources.LookupString(73442598)
        Me.MenuItemTwenty.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.MenuItemTwenty.Size = New System.Drawing.Size(232, 22)
        Me.MenuItemTwenty.Text = StringResources.LookupString(73444388)
        Me.MenuItemTwenty.ToolTipText = StringResources.LookupString(73444359)
        'MenuSeparatorTen
        Me.MenuSeparatorTen.Name = StringResources.LookupString(73442613)
        Me.MenuSeparatorTen.Size = New System.Drawing.Size(229, 6)
        'StartConversionMenuItem
        Me.StartConversionMenuItem.Enabled = False
        Me.StartConversionMenuItem.Image = ImageResources.StartImage()
        Me.StartConversionMenuItem.Name = StringResources.LookupString(73442639)
        Me.StartConversionMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.StartConversionMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.StartConversionMenuItem.Text = StringResources.LookupString(73442650)
        Me.StartConversionMenuItem.ToolTipText = StringResources.LookupString(73442685)
        'TenthMenuItem
        Me.TenthMenuItem.Enabled = False
        Me.TenthMenuItem.Image = ImageResources.bullet_delete()
        Me.TenthMenuItem.Name = StringResources.LookupString(73441974)
        Me.TenthMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.TenthMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.TenthMenuItem.Text = StringResources.LookupString(73441989)
        Me.TenthMenuItem.ToolTipText = StringResources.LookupString(73442012)
        'TwelfthMenuItem
        Me.TwelfthMenuItem.Enabled = False
        Me.TwelfthMenuItem.Image = ImageResources.bullet_error()
        Me.TwelfthMenuItem.Name = StringResources.LookupString(73441801)
        Me.TwelfthMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.TwelfthMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.TwelfthMenuItem.Text = StringResources.LookupString(73441826)
        Me.TwelfthMenuItem.ToolTipText = StringResources.LookupString(73441850)
        'SeventhSeparator
        Me.SeventhSeparator.Name = StringResources.LookupString(73441901)
        Me.SeventhSeparator.Size = New System.Drawing.Size(229, 6)
        'FileMenuItemSix
        Me.FileMenuItemSix.Name = StringResources.LookupString(73442183)
        Me.FileMenuItemSix.Size = New System.Drawing.Size(232, 22)
        Me.FileMenuItemSix.Text = StringResources.LookupString(73442204)
        Me.FileMenuItemSix.ToolTipText = StringResources.LookupString(73442216)
        'MenuItemTwentyTwo
        Me.MenuItemTwentyTwo.Name = StringResources.LookupString(73442242)
        Me.MenuItemTwentyTwo.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.MenuItemTwentyTwo.Size = New System.Drawing.Size(232, 22)
        Me.MenuItemTwentyTwo.Text = StringResources.LookupString(73442256)
        Me.MenuItemTwentyTwo.ToolTipText = StringResources.LookupString(73442276)
        'MenuItemTwentyThree
        Me.MenuItemTwentyThree.AutoToolTip = True
        Me.MenuItemTwentyThree.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemTwentyFour, Me.MenuSeparatorEleven, Me.MenuItemTwentyFive, Me.MenuItemTwentySix, Me.MenuSeparatorThirteen, Me.MenuItemTwentySeven, Me.ToolsExtraMenuItem, Me.MenuSeparatorTwelve, Me.MenuItemTwentyEight})
        Me.MenuItemTwentyThree.Name = StringResources.LookupString(73442303)
        Me.MenuItemTwentyThree.Size = New System.Drawing.Size(48, 20)
        Me.MenuItemTwentyThree.Text = StringResources.LookupString(73442076)
        'MenuItemTwentyFour
        Me.MenuItemTwentyFour.Image = ImageResources.folder_download()
        Me.MenuItemTwentyFour.Name = StringResources.LookupString(73442081)
        Me.MenuItemTwentyFour.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.MenuItemTwentyFour.Size = New System.Drawing.Size(229, 22)
        Me.MenuItemTwentyFour.Text = StringResources.LookupString(73442098)
        Me.MenuItemTwentyFour.ToolTipText = StringResources.LookupString(73442124)
        'MenuSeparatorEleven
        Me.MenuSeparatorEleven.Name = StringResources.LookupString(73442151)
        Me.MenuSeparatorEleven.Size = New System.Drawing.Size(226, 6)
        'MenuItemTwentyFive
        Me.MenuItemTwentyFive.Name = StringResources.LookupString(73442168)
        Me.MenuItemTwentyFive.Size = New System.Drawing.Size(229, 22)
        Me.MenuItemTwentyFive.Text = StringResources.LookupString(73441427)
        Me.MenuItemTwentyFive.ToolTipText = StringResources.LookupString(73441471)
        'MenuItemTwentySix
        Me.MenuItemTwentySix.Name = StringResources.LookupString(73441507)
        Me.MenuItemTwentySix.Size = New System.Drawing.Size(229, 22)
        Me.MenuItemTwentySix.Text = StringResources.LookupString(73441531)
        Me.MenuItemTwentySix.ToolTipText = StringResources.LookupString(73441316)
        'MenuSeparatorThirteen
        Me.MenuSeparatorThirteen.Name = StringResources.LookupString(73441357)
        Me.MenuSeparatorThirteen.Size = New System.Drawing.Size(226, 6)
        'MenuItemTwentySeven
        Me.MenuItemTwentySeven.Image = ImageResources.Symbols_Intervals_Linear_icon()
        Me.MenuItemTwentySeven.ImageTransparentColor = System.Drawing.Color.White
        Me.MenuItemTwentySeven.Name = StringResources.LookupString(73441382)
        Me.MenuItemTwentySeven.Size = New System.Drawing.Size(229, 22)
        Me.MenuItemTwentySeven.Text = StringResources.LookupString(73441407)
        Me.MenuItemTwentySeven.ToolTipText = StringResources.LookupString(73441693)
        'ToolsExtraMenuItem
        Me.ToolsExtraMenuItem.Image = ImageResources.folder_application()
        Me.ToolsExtraMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolsExtraMenuItem.Name = StringResources.LookupString(73441746)
        Me.ToolsExtraMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ToolsExtraMenuItem.Text = StringResources.LookupString(73441775)
        Me.ToolsExtraMenuItem.ToolTipText = StringResources.LookupString(73441786)
        'MenuSeparatorTwelve
        Me.MenuSeparatorTwelve.Name = StringResources.LookupString(73441553)
        Me.MenuSeparatorTwelve.Size = New System.Drawing.Size(226, 6)
        'MenuItemTwentyEight
        Me.MenuItemTwentyEight.Image = ImageResources.folder_brick()
        Me.MenuItemTwentyEight.Name = StringResources.LookupString(73441579)
        Me.MenuItemTwentyEight.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MenuItemTwentyEight.Size = New System.Drawing.Size(229, 22)
        Me.MenuItemTwentyEight.Text = StringResources.LookupString(73441605)
        Me.MenuItemTwentyEight.ToolTipText = StringResources.LookupString(73441620)
        'MenuItemTwentyNine
        Me.MenuItemTwentyNine.AutoToolTip = True
        Me.MenuItemTwentyNine.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThirdMenuFirstItem, Me.ThirdMenuSeparator, Me.MenuItemThirty, Me.MenuItemThirtyOne})
        Me.MenuItemTwentyNine.Name = StringResources.LookupString(73441656)
        Me.MenuItemTwentyNine.Size = New System.Drawing.Size(71, 20)
        Me.MenuItemTwentyNine.Text = StringResources.LookupString(73440921)
        'ThirdMenuFirstItem
        Me.ThirdMenuFirstItem.Image = ImageResources.music_note2()
        Me.ThirdMenuFirstItem.Name = StringResources.LookupString(73440938)
        Me.ThirdMenuFirstItem.Size = New System.Drawing.Size(222, 22)
        Me.ThirdMenuFirstItem.Text = StringResources.LookupString(73440986)
        Me.ThirdMenuFirstItem.ToolTipText = StringResources.LookupString(73440772)
        'ThirdMenuSeparator
        Me.ThirdMenuSeparator.Name = StringResources.LookupString(73440826)
        Me.ThirdMenuSeparator.Size = New System.Drawing.Size(219, 6)
        'MenuItemThirty
        Me.MenuItemThirty.Image = ImageResources.ViewImageOne()
        Me.MenuItemThirty.Name = StringResources.LookupString(73440861)
        Me.MenuItemThirty.Size = New System.Drawing.Size(222, 22)
        Me.MenuItemThirty.Text = StringResources.LookupString(73440875)
        Me.MenuItemThirty.ToolTipText = StringResources.LookupString(73441163)
        'MenuItemThirtyOne
        Me.MenuItemThirtyOne.Image = ImageResources.ViewImageTwo()
        Me.MenuItemThirtyOne.Name = StringResources.LookupString(73441212)
        Me.MenuItemThirtyOne.Size = New System.Drawing.Size(222, 22)
        Me.MenuItemThirtyOne.Text = StringResources.LookupString(73441236)
        Me.MenuItemThirtyOne.ToolTipText = StringResources.LookupString(73441258)
        'MenuItemThirtyTwo
        Me.MenuItemThirtyTwo.AutoToolTip = True
        Me.MenuItemThirtyTwo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemThirtyThree, Me.MenuSeparatorFourteen, Me.FirstMenuItem, Me.SecondMenuItem, Me.FirstSeparator, Me.ThirdMenuItem, Me.FourthMenuItem, Me.SecondSeparator, Me.FifthMenuItem, Me.ThirdSeparator, Me.SixthMenuItem})
        Me.MenuItemThirtyTwo.Name = StringResources.LookupString(73441041)
        Me.MenuItemThirtyTwo.Size = New System.Drawing.Size(44, 20)
        Me.MenuItemThirtyTwo.Text = StringResources.LookupString(73441077)
        'MenuItemThirtyThree
        Me.MenuItemThirtyThree.Image = ImageResources.HelpImage()
        Me.MenuItemThirtyThree.Name = StringResources.LookupString(73441081)
        Me.MenuItemThirtyThree.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.MenuItemThirtyThree.Size = New System.Drawing.Size(214, 22)
        Me.MenuItemThirtyThree.Text = StringResources.LookupString(73441077)
        Me.MenuItemThirtyThree.ToolTipText = StringResources.LookupString(73441096)
        'MenuSeparatorFourteen
        Me.MenuSeparatorFourteen.Name = StringResources.LookupString(73441107)
        Me.MenuSeparatorFourteen.Size = New System.Drawing.Size(211, 6)
        'FirstMenuItem
        Me.FirstMenuItem.Image = ImageResources.HelpImageTwo()
        Me.FirstMenuItem.Name = StringResources.LookupString(73441140)
        Me.FirstMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.FirstMenuItem.Text = StringResources.LookupString(73440397)
        Me.FirstMenuItem.ToolTipText = StringResources.LookupString(73440421)
        'SecondMenuItem
        Me.SecondMenuItem.Image = ImageResources.HelpImageThree()
        Me.SecondMenuItem.Name = StringResources.LookupString(73440451)
        Me.SecondMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.SecondMenuItem.Text = StringResources.LookupString(73440484)
        Me.SecondMenuItem.ToolTipText = StringResources.LookupString(73440509)
        'FirstSeparator
        Me.FirstSeparator.Name = StringResources.LookupString(73440285)
        Me.FirstSeparator.Size = New System.Drawing.Size(211, 6)
        'ThirdMenuItem
        Me.ThirdMenuItem.Image = ImageResources.HelpImageFour()
        Me.ThirdMenuItem.Name = StringResources.LookupString(73440304)
        Me.ThirdMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ThirdMenuItem.Text = StringResources.LookupString(73440323)
        Me.ThirdMenuItem.ToolTipText = StringResources.LookupString(73440351)
        'FourthMenuItem
        Me.FourthMenuItem.Image = ImageResources.HelpImageFive()
        Me.FourthMenuItem.Name = StringResources.LookupString(73440362)
        Me.FourthMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.FourthMenuItem.Text = StringResources.LookupString(73440642)
        Me.FourthMenuItem.ToolTipText = StringResources.LookupString(73440676)
        'SecondSeparator
        Me.SecondSeparator.Name = StringResources.LookupString(73440739)
        Me.SecondSeparator.Size = New System.Drawing.Size(211, 6)
        'FifthMenuItem
        Me.FifthMenuItem.Name = StringResources.LookupString(73440516)
        Me.FifthMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.FifthMenuItem.Text = StringResources.LookupString(73440534)
        Me.FifthMenuItem.ToolTipText = StringResources.LookupString(73440560)
        'ThirdSeparator
        Me.ThirdSeparator.Name = StringResources.LookupString(73440613)
        Me.ThirdSeparator.Size = New System.Drawing.Size(211, 6)
        'SixthMenuItem
        Me.SixthMenuItem.Image = ImageResources.HelpImageSix()
        Me.SixthMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.SixthMenuItem.Name = StringResources.LookupString(73440639)
        Me.SixthMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.SixthMenuItem.Text = StringResources.LookupString(73439880)
        Me.SixthMenuItem.ToolTipText = StringResources.LookupString(73616272)
        'MainToolStrip
        Me.MainToolStrip.AllowItemReorder = True
        Me.MainToolStrip.AutoSize = False
        Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolStrip.Font = New System.Drawing.Font(StringResources.LookupString(73445770), 9.0!)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolButton, Me.SaveFileToolButton, Me.ToolButtonThree, Me.ToolSeparatorOne, Me.ToolButtonFour, Me.FourthSeparator, Me.FirstToolButton, Me.SecondToolButton, Me.ToolButtonFive, Me.ToolSeparatorTwo, Me.ToolButtonSix, Me.tslConversion, Me.ToolSeparatorFour, Me.SaveSettingsToolButton, Me.ToolSeparatorFive, Me.LoadSettingsToolButton, Me.EighthSeparator, Me.ToolLabel, Me.ToolSeparatorThree, Me.ToolButtonSeven})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.MainToolStrip.Name = StringResources.LookupString(73439913)
        Me.MainToolStrip.Size = New System.Drawing.Size(723, 25)
        Me.MainToolStrip.Stretch = True
        Me.MainToolStrip.TabIndex = 2
        Me.MainToolStrip.Text = StringResources.LookupString(73439934)
        'OpenFileToolButton
        Me.OpenFileToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenFileToolButton.Image = ImageResources.Add()
        Me.OpenFileToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenFileToolButton.Name = StringResources.LookupString(73439950)
        Me.OpenFileToolButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenFileToolButton.Text = StringResources.LookupString(73443046)
        'SaveFileToolButton
        Me.SaveFileToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveFileToolButton.Image = ImageResources.folder_new()
        Me.SaveFileToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveFileToolButton.Name = StringResources.LookupString(73439955)
        Me.SaveFileToolButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveFileToolButton.Text = StringResources.LookupString(73442863)
        'ToolButtonThree
        Me.ToolButtonThree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButtonThree.Image = ImageResources.disk_blue()
        Me.ToolButtonThree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButtonThree.Name = StringResources.LookupString(73439969)
        Me.ToolButtonThree.Size = New System.Drawing.Size(23, 22)
        Me.ToolButtonThree.Text = StringResources.LookupString(73442904)
        'ToolSeparatorOne
        Me.ToolSeparatorOne.Name = StringResources.LookupString(73439991)
        Me.ToolSeparatorOne.Size = New System.Drawing.Size(6, 25)
        'ToolButtonFour
        Me.ToolButtonFour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButtonFour.Image = ImageResources.lightning()
        Me.ToolButtonFour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButtonFour.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolButtonFour.Name = StringResources.LookupString(73439753)
        Me.ToolButtonFour.Size = New System.Drawing.Size(23, 22)
        Me.ToolButtonFour.Text = StringResources.LookupString(73444195)
        'FourthSeparator
        Me.FourthSeparator.Name = StringResources.LookupString(73439770)
        Me.FourthSeparator.Size = New System.Drawing.Size(6, 25)
        'FirstToolButton
        Me.FirstToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstToolButton.Enabled = False
        Me.FirstToolButton.Image = ImageResources.StartImage()
        Me.FirstToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FirstToolButton.Name = StringResources.LookupString(73439804)
        Me.FirstToolButton.Size = New System.Drawing.Size(23, 22)
        Me.FirstToolButton.Text = StringResources.LookupString(73439822)
        'SecondToolButton
        Me.SecondToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SecondToolButton.Enabled = False
        Me.SecondToolButton.Image = ImageResources.bullet_delete()
        Me.SecondToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SecondToolButton.Name = StringResources.LookupString(73439840)
        Me.SecondToolButton.Size = New System.Drawing.Size(23, 22)
        Me.SecondToolButton.Text = StringResources.LookupString(73439862)
        'ToolButtonFive
        Me.ToolButtonFive.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButtonFive.Enabled = False
        Me.ToolButtonFive.Image = ImageResources.bullet_error()
        Me.ToolButtonFive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButtonFive.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.ToolButtonFive.Name = StringResources.LookupString(73440140)
        Me.ToolButtonFive.Size = New System.Drawing.Size(23, 22)
        Me.ToolButtonFive.Text = StringResources.LookupString(73440164)
        'ToolSeparatorTwo
        Me.ToolSeparatorTwo.Name = StringResources.LookupString(73440179)
        Me.ToolSeparatorTwo.Size = New System.Drawing.Size(6, 25)
        'ToolButtonSix
        Me.ToolButtonSix.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButtonSix.Image = ImageResources.application_lightning()
        Me.ToolButtonSix.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButtonSix.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolButtonSix.Name = StringResources.LookupString(73440213)
        Me.ToolButtonSix.Size = New System.Drawing.Size(23, 22)
        Me.ToolButtonSix.Text = StringResources.LookupString(73613649)
        Me.ToolButtonSix.ToolTipText = StringResources.LookupString(73613649)
        'tslConversion
        Me.tslConversion.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslConversion.AutoSize = False
        Me.tslConversion.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.tslConversion.Name = StringResources.LookupString(73440237)
        Me.tslConversion.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.tslConversion.Size = New System.Drawing.Size(170, 22)
        Me.tslConversion.Text = StringResources.LookupString(73624155)
        'ToolSeparatorFour
        Me.ToolSeparatorFour.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolSeparatorFour.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolSeparatorFour.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolSeparatorFour.Name = StringResources.LookupString(73440249)
        Me.ToolSeparatorFour.Size = New System.Drawing.Size(6, 25)
        'SaveSettingsToolButton
        Me.SaveSettingsToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveSettingsToolButton.Image = ImageResources.folder_application()
        Me.SaveSettingsToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveSettingsToolButton.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.SaveSettingsToolButton.Name = StringResources.LookupString(73440016)
        Me.SaveSettingsToolButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveSettingsToolButton.Text = StringResources.LookupString(73440044)
        Me.SaveSettingsToolButton.ToolTipText = StringResources.LookupString(73440044)
        'ToolSeparatorFive
        Me.ToolSeparatorFive.Name = StringResources.LookupString(73440062)
        Me.ToolSeparatorFive.Size = New System.Drawing.Size(6, 25)
        'LoadSettingsToolButton
        Me.LoadSettingsToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LoadSettingsToolButton.Image = ImageResources.folder_brick()
        Me.LoadSettingsToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LoadSettingsToolButton.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.LoadSettingsToolButton.Name = StringResources.LookupString(73440080)
        Me.LoadSettingsToolButton.Size = New System.Drawing.Size(23, 22)
        Me.LoadSettingsToolButton.Text = StringResources.LookupString(73440097)
        Me.LoadSettingsToolButton.ToolTipText = StringResources.LookupString(73440097)
        'EighthSeparator
        Me.EighthSeparator.Name = StringResources.LookupString(73440119)
        Me.EighthSeparator.Size = New System.Drawing.Size(6, 25)
        'ToolLabel
        Me.ToolLabel.Name = StringResources.LookupString(73439370)
        Me.ToolLabel.Size = New System.Drawing.Size(75, 22)
        Me.ToolLabel.Text = StringResources.LookupString(73439399)
        'ToolSeparatorThree
        Me.ToolSeparatorThree.Name = StringResources.LookupString(73439411)
        Me.ToolSeparatorThree.Size = New System.Drawing.Size(6, 25)
        'ToolButtonSeven
        Me.ToolButtonSeven.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButtonSeven.Image = ImageResources.HelpImage()
        Me.ToolButtonSeven.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButtonSeven.Name = StringResources.LookupString(73439446)
        Me.ToolButtonSeven.Size = New System.Drawing.Size(23, 22)
        Me.ToolButtonSeven.Text = StringResources.LookupString(73441096)
        Me.ToolButtonSeven.ToolTipText = StringResources.LookupString(73441096)
        'MenuSeparatorFifteen
        Me.MenuSeparatorFifteen.Name = StringResources.LookupString(73439460)
        Me.MenuSeparatorFifteen.Size = New System.Drawing.Size(197, 6)
        'ToolSeparatorSix
        Me.ToolSeparatorSix.Name = StringResources.LookupString(73439485)
        Me.ToolSeparatorSix.Size = New System.Drawing.Size(197, 6)
        'SeventhMenuItem
        Me.SeventhMenuItem.Checked = True
        Me.SeventhMenuItem.CheckOnClick = True
        Me.SeventhMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SeventhMenuItem.Name = StringResources.LookupString(73439254)
        Me.SeventhMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SeventhMenuItem.Text = StringResources.LookupString(73442650)
        'EighthMenuItem
        Me.EighthMenuItem.Checked = True
        Me.EighthMenuItem.CheckOnClick = True
        Me.EighthMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EighthMenuItem.Name = StringResources.LookupString(73439266)
        Me.EighthMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EighthMenuItem.Text = StringResources.LookupString(73439282)
        'NinthMenuItem
        Me.NinthMenuItem.Checked = True
        Me.NinthMenuItem.CheckOnClick = True
        Me.NinthMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NinthMenuItem.Name = StringResources.LookupString(73439305)
        Me.NinthMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NinthMenuItem.Text = StringResources.LookupString(73439331)
        'FifthSeparator
        Me.FifthSeparator.Name = StringResources.LookupString(73439355)
        Me.FifthSeparator.Size = New System.Drawing.Size(197, 6)
        'NinthSeparator
        Me.NinthSeparator.Name = StringResources.LookupString(73439645)
        Me.NinthSeparator.Size = New System.Drawing.Size(197, 6)
        'ThirteenthMenuItem
        Me.ThirteenthMenuItem.Checked = True
        Me.ThirteenthMenuItem.CheckOnClick = True
        Me.ThirteenthMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ThirteenthMenuItem.Name = StringResources.LookupString(73439671)
        Me.ThirteenthMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ThirteenthMenuItem.Text = StringResources.LookupString(73439694)
        'ToolSeparatorSeven
        Me.ToolSeparatorSeven.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolSeparatorSeven.Name = StringResources.LookupString(73439706)
        Me.ToolSeparatorSeven.Size = New System.Drawing.Size(197, 6)
        'SixthSeparator
        Me.SixthSeparator.Name = StringResources.LookupString(73439740)
        Me.SixthSeparator.Size = New System.Drawing.Size(197, 6)
        'frmMainScreen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 503)
        Me.Controls.Add(Me.MainToolStripContainer)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(StringResources.LookupString(73615990)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(729, 532)
        Me.MinimumSize = New System.Drawing.Size(729, 532)
        Me.Name = StringResources.LookupString(73439511)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.LookupString(73439523)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainToolStripContainer.BottomToolStripPanel.ResumeLayout(False)
        Me.MainToolStripContainer.BottomToolStripPanel.PerformLayout()
        Me.MainToolStripContainer.ContentPanel.ResumeLayout(False)
        Me.MainToolStripContainer.TopToolStripPanel.ResumeLayout(False)
        Me.MainToolStripContainer.TopToolStripPanel.PerformLayout()
        Me.MainToolStripContainer.ResumeLayout(False)
        Me.MainToolStripContainer.PerformLayout()
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        CType(Me.ContentPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        CType(Me.picAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubtitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainTabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabs.ResumeLayout(False)
        Me.FirstTabPage.ResumeLayout(False)
        Me.TabPanel.ResumeLayout(False)
        Me.TabPanel.PerformLayout()
        CType(Me.chkDefaultQueue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondCheckBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdCheckBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstCheckBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NotesMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondTabPage.ResumeLayout(False)
        CType(Me.SecondNotesMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThirdTabPage.ResumeLayout(False)
        Me.ThirdTabPage.PerformLayout()
        CType(Me.OutputComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.lbxQueue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormatComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToUnitComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FromUnitComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenuStrip.ResumeLayout(False)
        Me.MainMenuStrip.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents MainToolStripContainer As System.Windows.Forms.ToolStripContainer
    Friend WithEvents MainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContentPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents picAudio As System.Windows.Forms.PictureBox
    Friend WithEvents picSubtitle As System.Windows.Forms.PictureBox
    Friend WithEvents picLanguage As System.Windows.Forms.PictureBox
    Friend WithEvents picQuality As System.Windows.Forms.PictureBox
    Friend WithEvents MainTabs As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents FirstTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPanel As System.Windows.Forms.Panel
    Friend WithEvents chkDefaultQueue As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SecondCheckBox As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ThirdCheckBox As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents OptionLabel As System.Windows.Forms.Label
    Friend WithEvents SpinValue As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents FifthActionButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FirstCheckBox As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents NotesMemo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SecondTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SecondNotesMemo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ThirdTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents OutputComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents OutputLabel As System.Windows.Forms.Label
    Friend WithEvents SixthActionButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents InputTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdTitlePlayerSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lbxQueue As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents FormatComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents FirstActionButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents StatusCaption As System.Windows.Forms.Label
    Friend WithEvents SecondActionButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToUnitComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FromUnitComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents TargetLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdActionButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents InputButtonEdit As HiddenValueCalcEdit
    Friend WithEvents MainMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileOpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileSaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuItemThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuItemFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtraMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorNine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenuItemFive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSeven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemNine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEleven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwelve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemThirteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemFourteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemFifteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSixteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSeventeen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorEight As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemEighteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemNineteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwenty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorTen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StartConversionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwelfthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeventhSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenuItemSix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwentyTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwentyThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwentyFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorEleven As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemTwentyFive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwentySix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorThirteen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemTwentySeven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsExtraMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorTwelve As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemTwentyEight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwentyNine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdMenuFirstItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemThirty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemThirtyOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemThirtyTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemThirtyThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparatorFourteen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FirstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FourthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FifthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SixthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenFileToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonThree As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButtonFour As System.Windows.Forms.ToolStripButton
    Friend WithEvents FourthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FirstToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SecondToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonFive As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButtonSix As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparatorFour As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveSettingsToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparatorFive As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoadSettingsToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EighthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolSeparatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButtonSeven As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuSeparatorFifteen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolSeparatorSix As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeventhMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EighthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NinthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FifthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NinthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ThirteenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSeparatorSeven As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SixthSeparator As System.Windows.Forms.ToolStripSeparator
End Class
