Partial Public Class frmOptions
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Table Filters")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringTable.LookupString(73435695))
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringTable.LookupString(73435707), New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringTable.LookupString(73435721))
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringTable.LookupString(73435745), New System.Windows.Forms.TreeNode() {TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringTable.LookupString(73435766))
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(StringTable.LookupString(73435770), New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode5, TreeNode6})
        Me.GeneralHeaderLabel = New System.Windows.Forms.Label()
        Me.GeneralScrollPanel = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.UnitDisplayStyleCombo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.RoundingTypeCombo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.BrowseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.PrecisionSpin = New DevExpress.XtraEditors.SpinEdit()
        Me.ShortcutLabel = New System.Windows.Forms.Label()
        Me.GeneralCaptionLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FormatPanel = New System.Windows.Forms.Panel()
        Me.TestButton = New DevExpress.XtraEditors.SimpleButton()
        Me.HelpButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ResetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AdvancedScrollPanel = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.OpenFolderButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ThemeValueLabel = New System.Windows.Forms.Label()
        Me.LanguageLabel = New System.Windows.Forms.Label()
        Me.LanguageHeaderLabel = New System.Windows.Forms.Label()
        Me.LanguageCaptionLabel = New System.Windows.Forms.Label()
        Me.LanguageNoteLabel = New System.Windows.Forms.Label()
        Me.LanguageHintLabel = New System.Windows.Forms.Label()
        Me.LanguageValueLabel = New System.Windows.Forms.Label()
        Me.AdvancedNoteLabel = New System.Windows.Forms.Label()
        Me.AdvancedHintLabel = New System.Windows.Forms.Label()
        Me.ThemeHeaderLabel = New System.Windows.Forms.Label()
        Me.ThemeCaptionLabel = New System.Windows.Forms.Label()
        Me.ThemeNoteLabel = New System.Windows.Forms.Label()
        Me.ThemeHintLabel = New System.Windows.Forms.Label()
        Me.AdvancedHeaderLabel = New System.Windows.Forms.Label()
        Me.AdvancedCaptionLabel = New System.Windows.Forms.Label()
        Me.Favourite1Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite2Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite3Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite4Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite5Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite6Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite7Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite8Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite9Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite10Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite11Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Favourite12Combo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FontScrollPanel = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.SaveButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FontPreviewLabel = New System.Windows.Forms.Label()
        Me.ResultFontButton = New System.Windows.Forms.Button()
        Me.ApplyStatusLabel = New System.Windows.Forms.Label()
        Me.PathScrollPanel = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PathHeaderLabel = New System.Windows.Forms.Label()
        Me.LogMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.FormatScrollPanel = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.FormatHeaderLabel = New System.Windows.Forms.Label()
        Me.ErrorMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.PathListScrollPanel = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.LocaleNoteLabel = New System.Windows.Forms.Label()
        Me.LocaleHintLabel = New System.Windows.Forms.Label()
        Me.RecentFileCountSpin = New DevExpress.XtraEditors.SpinEdit()
        Me.LocaleLabel = New System.Windows.Forms.Label()
        Me.HelpLabel = New System.Windows.Forms.Label()
        Me.ThemeCombo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PreviewCaptionLabel = New System.Windows.Forms.Label()
        Me.PreviewNoteLabel = New System.Windows.Forms.Label()
        Me.CheckForUpdatesCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.PathListHeaderLabel = New System.Windows.Forms.Label()
        Me.PathListResetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FontPanel = New System.Windows.Forms.Panel()
        Me.FontHeaderLabel = New System.Windows.Forms.Label()
        Me.NotesMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.FontDialogControl = New System.Windows.Forms.FontDialog()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.MoveUpButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MoveDownButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SettingsTree = New System.Windows.Forms.TreeView()
        Me.PreviewPicture = New System.Windows.Forms.PictureBox()
        Me.PreviewHeaderLabel = New System.Windows.Forms.Label()
        Me.GeneralScrollPanel.SuspendLayout()
        CType(Me.UnitDisplayStyleCombo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RoundingTypeCombo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrecisionSpin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormatPanel.SuspendLayout()
        Me.AdvancedScrollPanel.SuspendLayout()
        CType(Me.Favourite1Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite2Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite3Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite4Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite5Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite6Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite7Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite8Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite9Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite10Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite11Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Favourite12Combo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FontScrollPanel.SuspendLayout()
        Me.PathScrollPanel.SuspendLayout()
        CType(Me.LogMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormatScrollPanel.SuspendLayout()
        CType(Me.ErrorMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PathListScrollPanel.SuspendLayout()
        CType(Me.RecentFileCountSpin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThemeCombo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckForUpdatesCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FontPanel.SuspendLayout()
        CType(Me.NotesMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonPanel.SuspendLayout()
        CType(Me.PreviewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralHeaderLabel
        '
        Me.GeneralHeaderLabel.AutoSize = True
        Me.GeneralHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.GeneralHeaderLabel.Location = New System.Drawing.Point(77, 63)
        Me.GeneralHeaderLabel.Name = "lblCRL"
        Me.GeneralHeaderLabel.Size = New System.Drawing.Size(103, 13)
        Me.GeneralHeaderLabel.TabIndex = 7
        Me.GeneralHeaderLabel.Text = "Copy Row Limit:"
        '
        'GeneralScrollPanel
        '
        Me.GeneralScrollPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GeneralScrollPanel.Appearance.BackColor = System.Drawing.Color.White
        Me.GeneralScrollPanel.Appearance.Options.UseBackColor = True
        Me.GeneralScrollPanel.Controls.Add(Me.Label32)
        Me.GeneralScrollPanel.Controls.Add(Me.UnitDisplayStyleCombo)
        Me.GeneralScrollPanel.Controls.Add(Me.Label33)
        Me.GeneralScrollPanel.Controls.Add(Me.Label31)
        Me.GeneralScrollPanel.Controls.Add(Me.RoundingTypeCombo)
        Me.GeneralScrollPanel.Controls.Add(Me.BrowseButton)
        Me.GeneralScrollPanel.Controls.Add(Me.PrecisionSpin)
        Me.GeneralScrollPanel.Controls.Add(Me.ShortcutLabel)
        Me.GeneralScrollPanel.Controls.Add(Me.GeneralHeaderLabel)
        Me.GeneralScrollPanel.Controls.Add(Me.GeneralCaptionLabel)
        Me.GeneralScrollPanel.Controls.Add(Me.TitleLabel)
        Me.GeneralScrollPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralScrollPanel.Name = "XtraScrollableControl8"
        Me.GeneralScrollPanel.Size = New System.Drawing.Size(440, 273)
        Me.GeneralScrollPanel.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(172, 203)
        Me.Label32.Name = "Label31"
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 69
        Me.Label32.Text = "XML Style Chapter"
        '
        'UnitDisplayStyleCombo
        '
        Me.UnitDisplayStyleCombo.EditValue = "Styles"
        Me.UnitDisplayStyleCombo.Location = New System.Drawing.Point(32, 200)
        Me.UnitDisplayStyleCombo.Name = "cmbXMLChapter"
        Me.UnitDisplayStyleCombo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UnitDisplayStyleCombo.Properties.Items.AddRange(New Object() {"Styles", "Sample"})
        Me.UnitDisplayStyleCombo.Properties.Sorted = True
        Me.UnitDisplayStyleCombo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.UnitDisplayStyleCombo.Size = New System.Drawing.Size(134, 20)
        Me.UnitDisplayStyleCombo.TabIndex = 68
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(31, 227)
        Me.Label33.Name = "Label34"
        Me.Label33.Size = New System.Drawing.Size(381, 31)
        Me.Label33.TabIndex = 67
        Me.Label33.Text = "Note: NVU file templates will be the settings for the input table columns after s" & _
            "aving a NVU file."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(172, 133)
        Me.Label31.Name = "Label37"
        Me.Label31.Size = New System.Drawing.Size(89, 13)
        Me.Label31.TabIndex = 66
        Me.Label31.Text = "NVU File Chapter"
        '
        'RoundingTypeCombo
        '
        Me.RoundingTypeCombo.EditValue = "Column Settings"
        Me.RoundingTypeCombo.Location = New System.Drawing.Point(32, 130)
        Me.RoundingTypeCombo.Name = "cmbNVUChapter"
        Me.RoundingTypeCombo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RoundingTypeCombo.Properties.Items.AddRange(New Object() {"File Settings", "Column Settings"})
        Me.RoundingTypeCombo.Properties.Sorted = True
        Me.RoundingTypeCombo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.RoundingTypeCombo.Size = New System.Drawing.Size(134, 20)
        Me.RoundingTypeCombo.TabIndex = 65
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Location = New System.Drawing.Point(326, 6)
        Me.BrowseButton.Name = "btn_filter"
        Me.BrowseButton.Size = New System.Drawing.Size(102, 23)
        ToolTipItem1.Text = "Click here to configure the output settings for each of your file formats. For us" & _
            "e with option dialog"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.BrowseButton.SuperTip = SuperToolTip1
        Me.BrowseButton.TabIndex = 30
        Me.BrowseButton.Text = "Reset Settings"
        Me.BrowseButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'PrecisionSpin
        '
        Me.PrecisionSpin.EditValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.PrecisionSpin.Location = New System.Drawing.Point(32, 60)
        Me.PrecisionSpin.Name = "Spin_CRTL"
        Me.PrecisionSpin.Properties.Appearance.Options.UseTextOptions = True
        Me.PrecisionSpin.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.PrecisionSpin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.PrecisionSpin.Properties.Mask.EditMask = "D"
        Me.PrecisionSpin.Properties.MaxValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.PrecisionSpin.Size = New System.Drawing.Size(39, 20)
        Me.PrecisionSpin.TabIndex = 29
        '
        'ShortcutLabel
        '
        Me.ShortcutLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShortcutLabel.ForeColor = System.Drawing.Color.Black
        Me.ShortcutLabel.Location = New System.Drawing.Point(31, 157)
        Me.ShortcutLabel.Name = "lblAlt_Rows"
        Me.ShortcutLabel.Size = New System.Drawing.Size(381, 31)
        Me.ShortcutLabel.TabIndex = 22
        Me.ShortcutLabel.Text = "Copy Row Limit: Enter the # of rows to copy when using the exact table location. "
        '
        'GeneralCaptionLabel
        '
        Me.GeneralCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralCaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.GeneralCaptionLabel.Location = New System.Drawing.Point(31, 83)
        Me.GeneralCaptionLabel.Name = "Label23"
        Me.GeneralCaptionLabel.Size = New System.Drawing.Size(381, 31)
        Me.GeneralCaptionLabel.TabIndex = 6
        Me.GeneralCaptionLabel.Text = "Alternating Row Colors: The row colors of tables will be altered to a white and  " & _
            "gray pattern."
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(176, 16)
        Me.TitleLabel.Name = "Label24"
        Me.TitleLabel.Size = New System.Drawing.Size(88, 17)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "Table Filters"
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 1200
        '
        'FormatPanel
        '
        Me.FormatPanel.BackColor = System.Drawing.Color.White
        Me.FormatPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FormatPanel.Controls.Add(Me.TestButton)
        Me.FormatPanel.Controls.Add(Me.HelpButton)
        Me.FormatPanel.Controls.Add(Me.ResetButton)
        Me.FormatPanel.Controls.Add(Me.FontPanel)
        Me.FormatPanel.Controls.Add(Me.AdvancedScrollPanel)
        Me.FormatPanel.Controls.Add(Me.FontScrollPanel)
        Me.FormatPanel.Controls.Add(Me.PathScrollPanel)
        Me.FormatPanel.Controls.Add(Me.FormatScrollPanel)
        Me.FormatPanel.Controls.Add(Me.GeneralScrollPanel)
        Me.FormatPanel.Controls.Add(Me.PathListScrollPanel)
        Me.FormatPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormatPanel.Location = New System.Drawing.Point(203, 0)
        Me.FormatPanel.Name = "pnlHelp"
        Me.FormatPanel.Size = New System.Drawing.Size(442, 307)
        Me.FormatPanel.TabIndex = 11
        '
        'TestButton
        '
        Me.TestButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TestButton.Location = New System.Drawing.Point(118, 278)
        Me.TestButton.Name = "btn_HelpSelect"
        Me.TestButton.Size = New System.Drawing.Size(107, 23)
        ToolTipItem2.Text = StringTable.LookupString(73435440)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.TestButton.SuperTip = SuperToolTip2
        Me.TestButton.TabIndex = 23
        Me.TestButton.Text = "Select All"
        Me.TestButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Location = New System.Drawing.Point(6, 278)
        Me.HelpButton.Name = "btn_HelpPrint"
        Me.HelpButton.Size = New System.Drawing.Size(107, 23)
        ToolTipItem3.Text = StringTable.LookupString(73435514)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.HelpButton.SuperTip = SuperToolTip3
        Me.HelpButton.TabIndex = 22
        Me.HelpButton.Text = "Print Selected Text"
        Me.HelpButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'ResetButton
        '
        Me.ResetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResetButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ResetButton.Location = New System.Drawing.Point(358, 277)
        Me.ResetButton.Name = "btnHelpCancel"
        Me.ResetButton.Size = New System.Drawing.Size(75, 23)
        ToolTipItem4.Text = "You will be brought back to the main program. No Settings will be altered on exit" & _
            "ing this area"
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.ResetButton.SuperTip = SuperToolTip4
        Me.ResetButton.TabIndex = 2
        Me.ResetButton.Text = "Exit Help"
        Me.ResetButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'AdvancedScrollPanel
        '
        Me.AdvancedScrollPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.AdvancedScrollPanel.Appearance.BackColor = System.Drawing.Color.White
        Me.AdvancedScrollPanel.Appearance.Options.UseBackColor = True
        Me.AdvancedScrollPanel.Controls.Add(Me.OpenFolderButton)
        Me.AdvancedScrollPanel.Controls.Add(Me.ThemeValueLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.LanguageLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.LanguageHeaderLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.LanguageCaptionLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.LanguageNoteLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.LanguageHintLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.LanguageValueLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.AdvancedNoteLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.AdvancedHintLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.ThemeHeaderLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.ThemeCaptionLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.ThemeNoteLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.ThemeHintLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.AdvancedHeaderLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.AdvancedCaptionLabel)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite1Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite2Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite3Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite4Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite5Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite6Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite7Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite8Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite9Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite10Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite11Combo)
        Me.AdvancedScrollPanel.Controls.Add(Me.Favourite12Combo)
        Me.AdvancedScrollPanel.Location = New System.Drawing.Point(0, 0)
        Me.AdvancedScrollPanel.Name = StringTable.LookupString(73434804)
        Me.AdvancedScrollPanel.Size = New System.Drawing.Size(440, 273)
        Me.AdvancedScrollPanel.TabIndex = 21
        '
        'OpenFolderButton
        '
        Me.OpenFolderButton.Location = New System.Drawing.Point(309, 6)
        Me.OpenFolderButton.Name = StringTable.LookupString(73434818)
        Me.OpenFolderButton.Size = New System.Drawing.Size(102, 23)
        ToolTipItem5.Text = StringTable.LookupString(73434847)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.OpenFolderButton.SuperTip = SuperToolTip5
        Me.OpenFolderButton.TabIndex = 49
        Me.OpenFolderButton.Text = "Reset Settings"
        Me.OpenFolderButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'ThemeValueLabel
        '
        Me.ThemeValueLabel.AutoSize = True
        Me.ThemeValueLabel.Location = New System.Drawing.Point(376, 496)
        Me.ThemeValueLabel.Name = StringTable.LookupString(73434636)
        Me.ThemeValueLabel.Size = New System.Drawing.Size(0, 13)
        Me.ThemeValueLabel.TabIndex = 36
        '
        'LanguageLabel
        '
        Me.LanguageLabel.AutoSize = True
        Me.LanguageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageLabel.ForeColor = System.Drawing.Color.Black
        Me.LanguageLabel.Location = New System.Drawing.Point(55, 436)
        Me.LanguageLabel.Name = StringTable.LookupString(73434642)
        Me.LanguageLabel.Size = New System.Drawing.Size(40, 20)
        Me.LanguageLabel.TabIndex = 34
        Me.LanguageLabel.Text = StringTable.LookupString(73434656)
        '
        'LanguageHeaderLabel
        '
        Me.LanguageHeaderLabel.AutoSize = True
        Me.LanguageHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.LanguageHeaderLabel.Location = New System.Drawing.Point(55, 467)
        Me.LanguageHeaderLabel.Name = StringTable.LookupString(73434666)
        Me.LanguageHeaderLabel.Size = New System.Drawing.Size(40, 20)
        Me.LanguageHeaderLabel.TabIndex = 32
        Me.LanguageHeaderLabel.Text = StringTable.LookupString(73434680)
        '
        'LanguageCaptionLabel
        '
        Me.LanguageCaptionLabel.AutoSize = True
        Me.LanguageCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageCaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.LanguageCaptionLabel.Location = New System.Drawing.Point(55, 405)
        Me.LanguageCaptionLabel.Name = StringTable.LookupString(73434690)
        Me.LanguageCaptionLabel.Size = New System.Drawing.Size(40, 20)
        Me.LanguageCaptionLabel.TabIndex = 30
        Me.LanguageCaptionLabel.Text = StringTable.LookupString(73434704)
        '
        'LanguageNoteLabel
        '
        Me.LanguageNoteLabel.AutoSize = True
        Me.LanguageNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageNoteLabel.ForeColor = System.Drawing.Color.Black
        Me.LanguageNoteLabel.Location = New System.Drawing.Point(55, 374)
        Me.LanguageNoteLabel.Name = StringTable.LookupString(73434714)
        Me.LanguageNoteLabel.Size = New System.Drawing.Size(30, 20)
        Me.LanguageNoteLabel.TabIndex = 28
        Me.LanguageNoteLabel.Text = StringTable.LookupString(73434728)
        '
        'LanguageHintLabel
        '
        Me.LanguageHintLabel.AutoSize = True
        Me.LanguageHintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageHintLabel.ForeColor = System.Drawing.Color.Black
        Me.LanguageHintLabel.Location = New System.Drawing.Point(55, 343)
        Me.LanguageHintLabel.Name = StringTable.LookupString(73434737)
        Me.LanguageHintLabel.Size = New System.Drawing.Size(30, 20)
        Me.LanguageHintLabel.TabIndex = 26
        Me.LanguageHintLabel.Text = StringTable.LookupString(73435015)
        '
        'LanguageValueLabel
        '
        Me.LanguageValueLabel.AutoSize = True
        Me.LanguageValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageValueLabel.ForeColor = System.Drawing.Color.Black
        Me.LanguageValueLabel.Location = New System.Drawing.Point(55, 312)
        Me.LanguageValueLabel.Name = StringTable.LookupString(73435016)
        Me.LanguageValueLabel.Size = New System.Drawing.Size(30, 20)
        Me.LanguageValueLabel.TabIndex = 24
        Me.LanguageValueLabel.Text = StringTable.LookupString(73435038)
        '
        'AdvancedNoteLabel
        '
        Me.AdvancedNoteLabel.AutoSize = True
        Me.AdvancedNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvancedNoteLabel.ForeColor = System.Drawing.Color.Black
        Me.AdvancedNoteLabel.Location = New System.Drawing.Point(55, 250)
        Me.AdvancedNoteLabel.Name = StringTable.LookupString(73435047)
        Me.AdvancedNoteLabel.Size = New System.Drawing.Size(30, 20)
        Me.AdvancedNoteLabel.TabIndex = 22
        Me.AdvancedNoteLabel.Text = StringTable.LookupString(73435061)
        '
        'AdvancedHintLabel
        '
        Me.AdvancedHintLabel.AutoSize = True
        Me.AdvancedHintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvancedHintLabel.ForeColor = System.Drawing.Color.Black
        Me.AdvancedHintLabel.Location = New System.Drawing.Point(55, 281)
        Me.AdvancedHintLabel.Name = StringTable.LookupString(73435070)
        Me.AdvancedHintLabel.Size = New System.Drawing.Size(30, 20)
        Me.AdvancedHintLabel.TabIndex = 20
        Me.AdvancedHintLabel.Text = StringTable.LookupString(73435084)
        '
        'ThemeHeaderLabel
        '
        Me.ThemeHeaderLabel.AutoSize = True
        Me.ThemeHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemeHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.ThemeHeaderLabel.Location = New System.Drawing.Point(55, 219)
        Me.ThemeHeaderLabel.Name = StringTable.LookupString(73435093)
        Me.ThemeHeaderLabel.Size = New System.Drawing.Size(30, 20)
        Me.ThemeHeaderLabel.TabIndex = 18
        Me.ThemeHeaderLabel.Text = StringTable.LookupString(73435099)
        '
        'ThemeCaptionLabel
        '
        Me.ThemeCaptionLabel.AutoSize = True
        Me.ThemeCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemeCaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.ThemeCaptionLabel.Location = New System.Drawing.Point(55, 188)
        Me.ThemeCaptionLabel.Name = StringTable.LookupString(73435116)
        Me.ThemeCaptionLabel.Size = New System.Drawing.Size(30, 20)
        Me.ThemeCaptionLabel.TabIndex = 16
        Me.ThemeCaptionLabel.Text = StringTable.LookupString(73435122)
        '
        'ThemeNoteLabel
        '
        Me.ThemeNoteLabel.AutoSize = True
        Me.ThemeNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemeNoteLabel.ForeColor = System.Drawing.Color.Black
        Me.ThemeNoteLabel.Location = New System.Drawing.Point(55, 157)
        Me.ThemeNoteLabel.Name = StringTable.LookupString(73435131)
        Me.ThemeNoteLabel.Size = New System.Drawing.Size(30, 20)
        Me.ThemeNoteLabel.TabIndex = 14
        Me.ThemeNoteLabel.Text = StringTable.LookupString(73434889)
        '
        'ThemeHintLabel
        '
        Me.ThemeHintLabel.AutoSize = True
        Me.ThemeHintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemeHintLabel.ForeColor = System.Drawing.Color.Black
        Me.ThemeHintLabel.Location = New System.Drawing.Point(55, 126)
        Me.ThemeHintLabel.Name = StringTable.LookupString(73434898)
        Me.ThemeHintLabel.Size = New System.Drawing.Size(30, 20)
        Me.ThemeHintLabel.TabIndex = 12
        Me.ThemeHintLabel.Text = StringTable.LookupString(73434912)
        '
        'AdvancedHeaderLabel
        '
        Me.AdvancedHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvancedHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.AdvancedHeaderLabel.Location = New System.Drawing.Point(33, 56)
        Me.AdvancedHeaderLabel.Name = StringTable.LookupString(73434921)
        Me.AdvancedHeaderLabel.Size = New System.Drawing.Size(381, 48)
        Me.AdvancedHeaderLabel.TabIndex = 11
        Me.AdvancedHeaderLabel.Text = StringTable.LookupString(73434943)
        '
        'AdvancedCaptionLabel
        '
        Me.AdvancedCaptionLabel.AutoSize = True
        Me.AdvancedCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvancedCaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.AdvancedCaptionLabel.Location = New System.Drawing.Point(165, 16)
        Me.AdvancedCaptionLabel.Name = StringTable.LookupString(73434358)
        Me.AdvancedCaptionLabel.Size = New System.Drawing.Size(110, 17)
        Me.AdvancedCaptionLabel.TabIndex = 1
        Me.AdvancedCaptionLabel.Text = StringTable.LookupString(73435695)
        '
        'Favourite1Combo
        '
        Me.Favourite1Combo.Location = New System.Drawing.Point(200, 125)
        Me.Favourite1Combo.Name = StringTable.LookupString(73434116)
        Me.Favourite1Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite1Combo.Properties.Sorted = True
        Me.Favourite1Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite1Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite1Combo.TabIndex = 0
        '
        'Favourite2Combo
        '
        Me.Favourite2Combo.Location = New System.Drawing.Point(200, 156)
        Me.Favourite2Combo.Name = StringTable.LookupString(73434120)
        Me.Favourite2Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite2Combo.Properties.Sorted = True
        Me.Favourite2Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite2Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite2Combo.TabIndex = 1
        '
        'Favourite3Combo
        '
        Me.Favourite3Combo.Location = New System.Drawing.Point(200, 187)
        Me.Favourite3Combo.Name = StringTable.LookupString(73434140)
        Me.Favourite3Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite3Combo.Properties.Sorted = True
        Me.Favourite3Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite3Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite3Combo.TabIndex = 3
        '
        'Favourite4Combo
        '
        Me.Favourite4Combo.Location = New System.Drawing.Point(200, 218)
        Me.Favourite4Combo.Name = StringTable.LookupString(73434144)
        Me.Favourite4Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite4Combo.Properties.Sorted = True
        Me.Favourite4Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite4Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite4Combo.TabIndex = 4
        '
        'Favourite5Combo
        '
        Me.Favourite5Combo.Location = New System.Drawing.Point(200, 249)
        Me.Favourite5Combo.Name = StringTable.LookupString(73434164)
        Me.Favourite5Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite5Combo.Properties.Sorted = True
        Me.Favourite5Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite5Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite5Combo.TabIndex = 5
        '
        'Favourite6Combo
        '
        Me.Favourite6Combo.Location = New System.Drawing.Point(200, 280)
        Me.Favourite6Combo.Name = StringTable.LookupString(73434168)
        Me.Favourite6Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite6Combo.Properties.Sorted = True
        Me.Favourite6Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite6Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite6Combo.TabIndex = 6
        '
        'Favourite7Combo
        '
        Me.Favourite7Combo.Location = New System.Drawing.Point(200, 311)
        Me.Favourite7Combo.Name = StringTable.LookupString(73434188)
        Me.Favourite7Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite7Combo.Properties.Sorted = True
        Me.Favourite7Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite7Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite7Combo.TabIndex = 7
        '
        'Favourite8Combo
        '
        Me.Favourite8Combo.Location = New System.Drawing.Point(200, 342)
        Me.Favourite8Combo.Name = StringTable.LookupString(73434192)
        Me.Favourite8Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite8Combo.Properties.Sorted = True
        Me.Favourite8Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite8Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite8Combo.TabIndex = 8
        '
        'Favourite9Combo
        '
        Me.Favourite9Combo.Location = New System.Drawing.Point(200, 373)
        Me.Favourite9Combo.Name = StringTable.LookupString(73434212)
        Me.Favourite9Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite9Combo.Properties.Sorted = True
        Me.Favourite9Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite9Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite9Combo.TabIndex = 9
        '
        'Favourite10Combo
        '
        Me.Favourite10Combo.Location = New System.Drawing.Point(200, 404)
        Me.Favourite10Combo.Name = StringTable.LookupString(73434216)
        Me.Favourite10Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite10Combo.Properties.Sorted = True
        Me.Favourite10Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite10Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite10Combo.TabIndex = 10
        '
        'Favourite11Combo
        '
        Me.Favourite11Combo.Location = New System.Drawing.Point(200, 435)
        Me.Favourite11Combo.Name = StringTable.LookupString(73434237)
        Me.Favourite11Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite11Combo.Properties.Sorted = True
        Me.Favourite11Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite11Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite11Combo.TabIndex = 11
        '
        'Favourite12Combo
        '
        Me.Favourite12Combo.Location = New System.Drawing.Point(200, 466)
        Me.Favourite12Combo.Name = StringTable.LookupString(73434498)
        Me.Favourite12Combo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Favourite12Combo.Properties.Sorted = True
        Me.Favourite12Combo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Favourite12Combo.Size = New System.Drawing.Size(138, 20)
        Me.Favourite12Combo.TabIndex = 12
        '
        'FontScrollPanel
        '
        Me.FontScrollPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FontScrollPanel.Appearance.BackColor = System.Drawing.Color.White
        Me.FontScrollPanel.Appearance.Options.UseBackColor = True
        Me.FontScrollPanel.Controls.Add(Me.SaveButton)
        Me.FontScrollPanel.Controls.Add(Me.FontPreviewLabel)
        Me.FontScrollPanel.Controls.Add(Me.ResultFontButton)
        Me.FontScrollPanel.Controls.Add(Me.ApplyStatusLabel)
        Me.FontScrollPanel.Location = New System.Drawing.Point(0, 0)
        Me.FontScrollPanel.Name = StringTable.LookupString(73434519)
        Me.FontScrollPanel.Size = New System.Drawing.Size(440, 273)
        Me.FontScrollPanel.TabIndex = 20
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(326, 6)
        Me.SaveButton.Name = StringTable.LookupString(73434536)
        Me.SaveButton.Size = New System.Drawing.Size(102, 23)
        ToolTipItem6.Text = StringTable.LookupString(73434566)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.SaveButton.SuperTip = SuperToolTip6
        Me.SaveButton.TabIndex = 50
        Me.SaveButton.Text = "Reset Settings"
        Me.SaveButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'FontPreviewLabel
        '
        Me.FontPreviewLabel.AutoSize = True
        Me.FontPreviewLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontPreviewLabel.ForeColor = System.Drawing.Color.Black
        Me.FontPreviewLabel.Location = New System.Drawing.Point(150, 16)
        Me.FontPreviewLabel.Name = StringTable.LookupString(73449201)
        Me.FontPreviewLabel.Size = New System.Drawing.Size(140, 17)
        Me.FontPreviewLabel.TabIndex = 1
        Me.FontPreviewLabel.Text = StringTable.LookupString(73435721)
        '
        'ResultFontButton
        '
        Me.ResultFontButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ResultFontButton.BackColor = System.Drawing.Color.White
        Me.ResultFontButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResultFontButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultFontButton.Location = New System.Drawing.Point(33, 57)
        Me.ResultFontButton.Name = StringTable.LookupString(73434613)
        Me.ResultFontButton.Size = New System.Drawing.Size(134, 25)
        Me.ResultFontButton.TabIndex = 12
        Me.ResultFontButton.Text = StringTable.LookupString(73434369)
        Me.ResultFontButton.UseVisualStyleBackColor = False
        '
        'ApplyStatusLabel
        '
        Me.ApplyStatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ApplyStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyStatusLabel.ForeColor = System.Drawing.Color.Black
        Me.ApplyStatusLabel.Location = New System.Drawing.Point(30, 87)
        Me.ApplyStatusLabel.Name = StringTable.LookupString(73434396)
        Me.ApplyStatusLabel.Size = New System.Drawing.Size(381, 33)
        Me.ApplyStatusLabel.TabIndex = 11
        Me.ApplyStatusLabel.Text = StringTable.LookupString(73434402)
        '
        'PathScrollPanel
        '
        Me.PathScrollPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PathScrollPanel.Appearance.BackColor = System.Drawing.Color.White
        Me.PathScrollPanel.Appearance.Options.UseBackColor = True
        Me.PathScrollPanel.Controls.Add(Me.PathHeaderLabel)
        Me.PathScrollPanel.Controls.Add(Me.LogMemo)
        Me.PathScrollPanel.Location = New System.Drawing.Point(0, 0)
        Me.PathScrollPanel.Name = StringTable.LookupString(73433735)
        Me.PathScrollPanel.Size = New System.Drawing.Size(440, 273)
        Me.PathScrollPanel.TabIndex = 20
        '
        'PathHeaderLabel
        '
        Me.PathHeaderLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PathHeaderLabel.AutoSize = True
        Me.PathHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.PathHeaderLabel.Location = New System.Drawing.Point(186, 16)
        Me.PathHeaderLabel.Name = StringTable.LookupString(73433744)
        Me.PathHeaderLabel.Size = New System.Drawing.Size(69, 17)
        Me.PathHeaderLabel.TabIndex = 1
        Me.PathHeaderLabel.Text = StringTable.LookupString(73435707)
        '
        'LogMemo
        '
        Me.LogMemo.EditValue = StringTable.LookupString(73433766)
        Me.LogMemo.Location = New System.Drawing.Point(18, 46)
        Me.LogMemo.Name = StringTable.LookupString(73433610)
        Me.LogMemo.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogMemo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LogMemo.Properties.Appearance.Options.UseFont = True
        Me.LogMemo.Properties.Appearance.Options.UseForeColor = True
        Me.LogMemo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LogMemo.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.LogMemo.Size = New System.Drawing.Size(404, 209)
        Me.LogMemo.TabIndex = 10
        '
        'FormatScrollPanel
        '
        Me.FormatScrollPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FormatScrollPanel.Appearance.BackColor = System.Drawing.Color.White
        Me.FormatScrollPanel.Appearance.Options.UseBackColor = True
        Me.FormatScrollPanel.Controls.Add(Me.FormatHeaderLabel)
        Me.FormatScrollPanel.Controls.Add(Me.ErrorMemo)
        Me.FormatScrollPanel.Location = New System.Drawing.Point(0, 0)
        Me.FormatScrollPanel.Name = StringTable.LookupString(73433626)
        Me.FormatScrollPanel.Size = New System.Drawing.Size(440, 273)
        Me.FormatScrollPanel.TabIndex = 19
        '
        'FormatHeaderLabel
        '
        Me.FormatHeaderLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FormatHeaderLabel.AutoSize = True
        Me.FormatHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormatHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.FormatHeaderLabel.Location = New System.Drawing.Point(194, 16)
        Me.FormatHeaderLabel.Name = StringTable.LookupString(73444839)
        Me.FormatHeaderLabel.Size = New System.Drawing.Size(52, 17)
        Me.FormatHeaderLabel.TabIndex = 1
        Me.FormatHeaderLabel.Text = StringTable.LookupString(73435745)
        '
        'ErrorMemo
        '
        Me.ErrorMemo.EditValue = StringTable.LookupString(73433642)
        Me.ErrorMemo.Location = New System.Drawing.Point(18, 46)
        Me.ErrorMemo.Name = StringTable.LookupString(73434007)
        Me.ErrorMemo.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorMemo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ErrorMemo.Properties.Appearance.Options.UseFont = True
        Me.ErrorMemo.Properties.Appearance.Options.UseForeColor = True
        Me.ErrorMemo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ErrorMemo.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ErrorMemo.Size = New System.Drawing.Size(404, 209)
        Me.ErrorMemo.TabIndex = 11
        '
        'PathListScrollPanel
        '
        Me.PathListScrollPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PathListScrollPanel.Appearance.BackColor = System.Drawing.Color.White
        Me.PathListScrollPanel.Appearance.Options.UseBackColor = True
        Me.PathListScrollPanel.Controls.Add(Me.LocaleNoteLabel)
        Me.PathListScrollPanel.Controls.Add(Me.LocaleHintLabel)
        Me.PathListScrollPanel.Controls.Add(Me.RecentFileCountSpin)
        Me.PathListScrollPanel.Controls.Add(Me.LocaleLabel)
        Me.PathListScrollPanel.Controls.Add(Me.HelpLabel)
        Me.PathListScrollPanel.Controls.Add(Me.ThemeCombo)
        Me.PathListScrollPanel.Controls.Add(Me.PreviewCaptionLabel)
        Me.PathListScrollPanel.Controls.Add(Me.PreviewNoteLabel)
        Me.PathListScrollPanel.Controls.Add(Me.CheckForUpdatesCheck)
        Me.PathListScrollPanel.Controls.Add(Me.PathListHeaderLabel)
        Me.PathListScrollPanel.Controls.Add(Me.PathListResetButton)
        Me.PathListScrollPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathListScrollPanel.Location = New System.Drawing.Point(0, 0)
        Me.PathListScrollPanel.Name = StringTable.LookupString(73434023)
        Me.PathListScrollPanel.Size = New System.Drawing.Size(440, 273)
        Me.PathListScrollPanel.TabIndex = 19
        '
        'LocaleNoteLabel
        '
        Me.LocaleNoteLabel.AutoSize = True
        Me.LocaleNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocaleNoteLabel.ForeColor = System.Drawing.Color.Black
        Me.LocaleNoteLabel.Location = New System.Drawing.Point(172, 191)
        Me.LocaleNoteLabel.Name = "btn_HelpFont"
        Me.LocaleNoteLabel.Size = New System.Drawing.Size(45, 13)
        Me.LocaleNoteLabel.TabIndex = 64
        Me.LocaleNoteLabel.Text = "Font:"
        '
        'LocaleHintLabel
        '
        Me.LocaleHintLabel.AutoSize = True
        Me.LocaleHintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocaleHintLabel.ForeColor = System.Drawing.Color.Black
        Me.LocaleHintLabel.Location = New System.Drawing.Point(79, 123)
        Me.LocaleHintLabel.Name = "Label74"
        Me.LocaleHintLabel.Size = New System.Drawing.Size(132, 13)
        Me.LocaleHintLabel.TabIndex = 63
        Me.LocaleHintLabel.Text = "# of Item Lines to Extract:"
        '
        'RecentFileCountSpin
        '
        Me.RecentFileCountSpin.EditValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.RecentFileCountSpin.Location = New System.Drawing.Point(33, 119)
        Me.RecentFileCountSpin.Name = StringTable.LookupString(73434099)
        Me.RecentFileCountSpin.Properties.Appearance.Options.UseTextOptions = True
        Me.RecentFileCountSpin.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.RecentFileCountSpin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecentFileCountSpin.Properties.Mask.EditMask = "D"
        Me.RecentFileCountSpin.Properties.MaxValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.RecentFileCountSpin.Size = New System.Drawing.Size(39, 20)
        Me.RecentFileCountSpin.TabIndex = 62
        '
        'LocaleLabel
        '
        Me.LocaleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocaleLabel.ForeColor = System.Drawing.Color.Black
        Me.LocaleLabel.Location = New System.Drawing.Point(29, 145)
        Me.LocaleLabel.Name = "Label73"
        Me.LocaleLabel.Size = New System.Drawing.Size(381, 31)
        Me.LocaleLabel.TabIndex = 61
        Me.LocaleLabel.Text = "The top N rows will be returned with analysis on the report generated."
        '
        'HelpLabel
        '
        Me.HelpLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpLabel.ForeColor = System.Drawing.Color.Black
        Me.HelpLabel.Location = New System.Drawing.Point(29, 214)
        Me.HelpLabel.Name = "Label54"
        Me.HelpLabel.Size = New System.Drawing.Size(381, 31)
        Me.HelpLabel.TabIndex = 60
        Me.HelpLabel.Text = "The report will be displayed as a pivot table style report of the extracted items."
        '
        'ThemeCombo
        '
        Me.ThemeCombo.Location = New System.Drawing.Point(32, 187)
        Me.ThemeCombo.Name = StringTable.LookupString(73433241)
        Me.ThemeCombo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ThemeCombo.Properties.Sorted = True
        Me.ThemeCombo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ThemeCombo.Size = New System.Drawing.Size(134, 20)
        Me.ThemeCombo.TabIndex = 59
        '
        'PreviewCaptionLabel
        '
        Me.PreviewCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewCaptionLabel.Location = New System.Drawing.Point(3, 81)
        Me.PreviewCaptionLabel.Name = "Label5"
        Me.PreviewCaptionLabel.Size = New System.Drawing.Size(10, 16)
        Me.PreviewCaptionLabel.TabIndex = 58
        '
        'PreviewNoteLabel
        '
        Me.PreviewNoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewNoteLabel.ForeColor = System.Drawing.Color.Black
        Me.PreviewNoteLabel.Location = New System.Drawing.Point(29, 79)
        Me.PreviewNoteLabel.Name = "Label8"
        Me.PreviewNoteLabel.Size = New System.Drawing.Size(381, 31)
        Me.PreviewNoteLabel.TabIndex = 56
        Me.PreviewNoteLabel.Text = "All shown records will be displayed with searchable text alongside the filters of" & _
            " other shown columns."
        '
        'CheckForUpdatesCheck
        '
        Me.CheckForUpdatesCheck.Location = New System.Drawing.Point(30, 54)
        Me.CheckForUpdatesCheck.Name = StringTable.LookupString(73433092)
        Me.CheckForUpdatesCheck.Properties.Appearance.Font = New System.Drawing.Font(StringTable.LookupString(73616067), 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckForUpdatesCheck.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckForUpdatesCheck.Properties.Appearance.Options.UseFont = True
        Me.CheckForUpdatesCheck.Properties.Appearance.Options.UseForeColor = True
        Me.CheckForUpdatesCheck.Properties.Caption = StringTable.LookupString(73433117)
        Me.CheckForUpdatesCheck.Size = New System.Drawing.Size(231, 19)
        Me.CheckForUpdatesCheck.TabIndex = 57
        '
        'PathListHeaderLabel
        '
        Me.PathListHeaderLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PathListHeaderLabel.AutoSize = True
        Me.PathListHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathListHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.PathListHeaderLabel.Location = New System.Drawing.Point(196, 16)
        Me.PathListHeaderLabel.Name = "Label12"
        Me.PathListHeaderLabel.Size = New System.Drawing.Size(49, 17)
        Me.PathListHeaderLabel.TabIndex = 1
        Me.PathListHeaderLabel.Text = StringTable.LookupString(73435766)
        '
        'PathListResetButton
        '
        Me.PathListResetButton.Location = New System.Drawing.Point(326, 6)
        Me.PathListResetButton.Name = "btnHelpMenu"
        Me.PathListResetButton.Size = New System.Drawing.Size(102, 23)
        ToolTipItem7.Text = StringTable.LookupString(73433179)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.PathListResetButton.SuperTip = SuperToolTip7
        Me.PathListResetButton.TabIndex = 51
        Me.PathListResetButton.Text = "Reset Settings"
        Me.PathListResetButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'FontPanel
        '
        Me.FontPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FontPanel.AutoScroll = True
        Me.FontPanel.Controls.Add(Me.FontHeaderLabel)
        Me.FontPanel.Controls.Add(Me.NotesMemo)
        Me.FontPanel.Location = New System.Drawing.Point(0, 0)
        Me.FontPanel.Name = StringTable.LookupString(73433208)
        Me.FontPanel.Size = New System.Drawing.Size(440, 273)
        Me.FontPanel.TabIndex = 20
        '
        'FontHeaderLabel
        '
        Me.FontHeaderLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FontHeaderLabel.AutoSize = True
        Me.FontHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.FontHeaderLabel.Location = New System.Drawing.Point(188, 16)
        Me.FontHeaderLabel.Name = "Label14"
        Me.FontHeaderLabel.Size = New System.Drawing.Size(64, 17)
        Me.FontHeaderLabel.TabIndex = 1
        Me.FontHeaderLabel.Text = "Help Items"
        '
        'NotesMemo
        '
        Me.NotesMemo.EditValue = resources.GetString(StringTable.LookupString(73433491))
        Me.NotesMemo.Location = New System.Drawing.Point(23, 47)
        Me.NotesMemo.Name = StringTable.LookupString(73433525)
        Me.NotesMemo.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesMemo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.NotesMemo.Properties.Appearance.Options.UseFont = True
        Me.NotesMemo.Properties.Appearance.Options.UseForeColor = True
        Me.NotesMemo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NotesMemo.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.NotesMemo.Size = New System.Drawing.Size(404, 209)
        Me.NotesMemo.TabIndex = 12
        '
        'FontDialogControl
        '
        Me.FontDialogControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FontDialogControl.FontMustExist = True
        Me.FontDialogControl.ShowHelp = True
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.White
        Me.ButtonPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonPanel.Controls.Add(Me.MoveUpButton)
        Me.ButtonPanel.Controls.Add(Me.MoveDownButton)
        Me.ButtonPanel.Controls.Add(Me.SettingsTree)
        Me.ButtonPanel.Controls.Add(Me.PreviewPicture)
        Me.ButtonPanel.Controls.Add(Me.PreviewHeaderLabel)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPanel.Name = StringTable.LookupString(73433541)
        Me.ButtonPanel.Size = New System.Drawing.Size(203, 307)
        Me.ButtonPanel.TabIndex = 0
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MoveUpButton.Location = New System.Drawing.Point(103, 278)
        Me.MoveUpButton.Name = StringTable.LookupString(73433556)
        Me.MoveUpButton.Size = New System.Drawing.Size(75, 23)
        ToolTipItem8.Text = StringTable.LookupString(73433574)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.MoveUpButton.SuperTip = SuperToolTip8
        Me.MoveUpButton.TabIndex = 1
        Me.MoveUpButton.Text = StringTable.LookupString(73433350)
        Me.MoveUpButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'MoveDownButton
        '
        Me.MoveDownButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MoveDownButton.Location = New System.Drawing.Point(22, 278)
        Me.MoveDownButton.Name = StringTable.LookupString(73433367)
        Me.MoveDownButton.Size = New System.Drawing.Size(75, 23)
        ToolTipItem9.Text = StringTable.LookupString(73433382)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.MoveDownButton.SuperTip = SuperToolTip9
        Me.MoveDownButton.TabIndex = 0
        Me.MoveDownButton.Text = StringTable.LookupString(73433407)
        Me.MoveDownButton.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'SettingsTree
        '
        Me.SettingsTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SettingsTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsTree.Location = New System.Drawing.Point(6, 41)
        Me.SettingsTree.Name = "tvHelp"
        TreeNode1.Name = StringTable.LookupString(73433436)
        TreeNode1.Text = "Table Filters"
        TreeNode1.ToolTipText = StringTable.LookupString(73433450)
        TreeNode2.Name = StringTable.LookupString(73438898)
        TreeNode2.Text = StringTable.LookupString(73435695)
        TreeNode2.ToolTipText = StringTable.LookupString(73465485)
        TreeNode3.Name = StringTable.LookupString(73465505)
        TreeNode3.Text = StringTable.LookupString(73435707)
        TreeNode3.ToolTipText = StringTable.LookupString(73465520)
        TreeNode4.Name = StringTable.LookupString(73465551)
        TreeNode4.Text = StringTable.LookupString(73435721)
        TreeNode4.ToolTipText = StringTable.LookupString(73465569)
        TreeNode5.Name = StringTable.LookupString(73465344)
        TreeNode5.Text = StringTable.LookupString(73435745)
        TreeNode5.ToolTipText = StringTable.LookupString(73465361)
        TreeNode6.Name = StringTable.LookupString(73465391)
        TreeNode6.Text = StringTable.LookupString(73435766)
        TreeNode6.ToolTipText = StringTable.LookupString(73465407)
        TreeNode7.Name = StringTable.LookupString(73465428)
        TreeNode7.Text = StringTable.LookupString(73435770)
        TreeNode7.ToolTipText = StringTable.LookupString(73465434)
        Me.SettingsTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7})
        Me.SettingsTree.ShowNodeToolTips = True
        Me.SettingsTree.Size = New System.Drawing.Size(191, 225)
        Me.SettingsTree.TabIndex = 12
        '
        'PreviewPicture
        '
        Me.PreviewPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PreviewPicture.Image = ImageResources.chicks_thumb
        Me.PreviewPicture.Location = New System.Drawing.Point(4, 281)
        Me.PreviewPicture.Name = "PictureBox1"
        Me.PreviewPicture.Size = New System.Drawing.Size(16, 16)
        Me.PreviewPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PreviewPicture.TabIndex = 9
        Me.PreviewPicture.TabStop = False
        Me.PreviewPicture.Visible = False
        '
        'PreviewHeaderLabel
        '
        Me.PreviewHeaderLabel.AutoSize = True
        Me.PreviewHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewHeaderLabel.Location = New System.Drawing.Point(64, 16)
        Me.PreviewHeaderLabel.Name = "lblHelpMessage"
        Me.PreviewHeaderLabel.Size = New System.Drawing.Size(73, 17)
        Me.PreviewHeaderLabel.TabIndex = 0
        Me.PreviewHeaderLabel.Text = "Help Menu"
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 307)
        Me.Controls.Add(Me.FormatPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help Items"
        Me.GeneralScrollPanel.ResumeLayout(False)
        Me.GeneralScrollPanel.PerformLayout()
        CType(Me.UnitDisplayStyleCombo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RoundingTypeCombo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrecisionSpin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormatPanel.ResumeLayout(False)
        Me.AdvancedScrollPanel.ResumeLayout(False)
        Me.AdvancedScrollPanel.PerformLayout()
        CType(Me.Favourite1Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite2Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite3Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite4Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite5Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite6Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite7Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite8Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite9Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite10Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite11Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Favourite12Combo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FontScrollPanel.ResumeLayout(False)
        Me.FontScrollPanel.PerformLayout()
        Me.PathScrollPanel.ResumeLayout(False)
        Me.PathScrollPanel.PerformLayout()
        CType(Me.LogMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormatScrollPanel.ResumeLayout(False)
        Me.FormatScrollPanel.PerformLayout()
        CType(Me.ErrorMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PathListScrollPanel.ResumeLayout(False)
        Me.PathListScrollPanel.PerformLayout()
        CType(Me.RecentFileCountSpin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThemeCombo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckForUpdatesCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FontPanel.ResumeLayout(False)
        Me.FontPanel.PerformLayout()
        CType(Me.NotesMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ButtonPanel.PerformLayout()
        CType(Me.PreviewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
