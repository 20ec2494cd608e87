Imports Universal_Converter_3.BusinessLevel
Imports DevExpress.XtraEditors

Partial Public Class frmOptions
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Memo2 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents RoundingTypeCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents UnitDisplayStyleCombo As DevExpress.XtraEditors.ComboBoxEdit

    ''' <summary>
    ''' Each favourite combo's text is looked up and stored in settings first. FavouriteConversions
    ''' is then filled from settings, so index n holds Conversion(n+1), e.g. index 0 = Conversion1.
    ''' </summary>
    Private Sub SaveTextBoxValues()
        GetSettings.SetConversion1(ConversionHelper.FindConversion(SourceCombo.Text, False))
        GetSettings.SetConversion2(ConversionHelper.FindConversion(QualityCombo.Text, False))
        GetSettings.SetConversion3(ConversionHelper.FindConversion(ChannelCombo.Text, False))
        GetSettings.SetConversion4(ConversionHelper.FindConversion(SampleRateCombo.Text, False))
        GetSettings.SetConversion5(ConversionHelper.FindConversion(BitrateCombo.Text, False))
        GetSettings.SetConversion6(ConversionHelper.FindConversion(CodecCombo.Text, False))
        GetSettings.SetConversion7(ConversionHelper.FindConversion(ContainerCombo.Text, False))
        GetSettings.SetConversion8(ConversionHelper.FindConversion(ProfileCombo.Text, False))
        GetSettings.SetConversion9(ConversionHelper.FindConversion(PresetCombo.Text, False))
        GetSettings.SetConversion10(ConversionHelper.FindConversion(DeviceCombo.Text, False))
        GetSettings.SetConversion11(ConversionHelper.FindConversion(EncoderCombo.Text, False))
        GetSettings.SetConversion12(ConversionHelper.FindConversion(OutputCombo.Text, False))
        FavouriteConversions(0) = GetSettings.GetConversion1
        FavouriteConversions(1) = GetSettings.GetConversion2
        FavouriteConversions(2) = GetSettings.GetConversion3
        FavouriteConversions(3) = GetSettings.GetConversion4
        FavouriteConversions(4) = GetSettings.GetConversion5
        FavouriteConversions(5) = GetSettings.GetConversion6
        FavouriteConversions(6) = GetSettings.GetConversion7
        FavouriteConversions(7) = GetSettings.GetConversion8
        FavouriteConversions(8) = GetSettings.GetConversion9
        FavouriteConversions(9) = GetSettings.GetConversion10
        FavouriteConversions(10) = GetSettings.GetConversion11
        FavouriteConversions(11) = GetSettings.GetConversion12
    End Sub

    Private Sub OnSaveClicked(sender As Object, e As EventArgs) Handles MoveDownButton.Click
        ' LockWindowUpdate freezes redrawing of this window while many controls and settings
        ' change. The unlock with IntPtr.Zero below must run at the end of every path through this
        ' handler.
        LockWindowUpdate(Handle)
        SaveTextBoxValues()
        ' This must follow SaveTextBoxValues so the main screen is rebuilt from the newly stored
        ' favourites.
        UCSettings.InitializeConversions(My.Forms.frmMainScreen, GetSettings)
        AppUtilities.ApplyUnitLabels(My.Forms.frmMainScreen)

        With GetSettings
            .SetCheckForUpdatesOnStart(Me.EnableCheck.Checked)
            .SetDefaultPrecision(CInt(Me.ThresholdSpin.Value))
            ' This is a case-insensitive prefix match on the item text, and any other item saves
            ' SignificantFigures. The load code maps DecimalPlaces to index 0, so item 0 must
            ' start with this text.
            If Me.RoundingTypeCombo.SelectedItem.ToString.ToLower.StartsWith("# of decimal places") Then
                .SetRoundingType(Globals.RoundingType.DecimalPlaces)
            Else
                .SetRoundingType(Globals.RoundingType.SignificantFigures)
            End If
            .SetRecentFileCount(CInt(Me.QueueSpin.Value))
            .SetResultFont(Me.ApplyButton.Font)
            .SetThemeFileName(Me.LocaleCombo.SelectedItem.ToString)
            ' The lowercased item text is compared with a resource string. Any item that does not
            ' match saves Standard. The load code maps Scientific to index 0.
            If Me.UnitDisplayStyleCombo.SelectedItem.ToString.ToLower = StringResources.LookupString(73465755) Then
                .SetUnitDisplayStyle(Globals.UnitDisplayStyle.Scientific)
            Else
                .SetUnitDisplayStyle(Globals.UnitDisplayStyle.Standard)
            End If
        End With
        GetSettings.SaveSettings(My.Forms.frmMainScreen, String.Empty)
        ' The controls are reloaded after saving, so the form shows what was actually stored,
        ' including the theme fallback.
        LoadSettingsIntoControls()

        UCSettings.ApplyToForm(My.Forms.frmMainScreen, GetSettings)
        ' The new limit is set before Refresh so the list is trimmed to the saved count.
        GetRecentFiles.SetMaxCount(GetSettings.GetRecentFileCount)
        GetRecentFiles.Refresh()
        SetTheme(UCTheme.LoadTheme(GetSettings.GetThemeFileName))
        AppUtilities.ApplyTheme(GetTheme)

        LockWindowUpdate(IntPtr.Zero)
        ' The preview and timer are turned back on only after the window is unlocked.
        PreviewPicture.Visible = True
        RefreshTimer.Enabled = True
    End Sub

    Private Sub OnResetClicked(sender As Object, e As EventArgs) Handles MoveUpButton.Click
        ' The box offers only Yes and No, so anything but No goes ahead with the reset.
        If XtraMessageBox.Show("Are you sure you want to reset your Universal Converter settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ResetSettings()

    End Sub

    Public Sub ResetSettings()
        ' The final True overwrites the user's UserSettings.cfg with the DefaultSettings.cfg
        ' shipped in StartupPath. GetParentPath drops the last folder of the per-user application
        ' data path, so the Universal Converter 3 folder sits one level above it.
        My.Computer.FileSystem.CopyFile(Application.StartupPath + "\DefaultSettings.cfg",
                            My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) + "\Universal Converter 3\UserSettings.cfg", True)
        ' Settings are read back from the copied file before the controls are filled from them.
        UCSettings.LoadSettings(My.Forms.frmMainScreen)
        PreviewPicture.Visible = True
        RefreshTimer.Enabled = True
        LoadSettingsIntoControls()
        AppUtilities.ApplyTheme(UCTheme.LoadTheme(GetSettings.GetThemeFileName))
    End Sub

    Private Sub LoadSettingsIntoControls()
        Me.ThresholdSpin.Value = GetSettings.GetDefaultPrecision
        Me.ApplyButton.Font = GetSettings.GetResultFont
        Me.EnableCheck.Checked = GetSettings.GetCheckForUpdatesOnStart
        Dim roundingType As Globals.RoundingType = GetSettings.GetRoundingType
        If roundingType = Globals.RoundingType.DecimalPlaces Then
            Me.RoundingTypeCombo.SelectedIndex = 0
        Else
            Me.RoundingTypeCombo.SelectedIndex = 1
        End If
        Dim udsv As Globals.UnitDisplayStyle = GetSettings.GetUnitDisplayStyle
        If udsv = Globals.UnitDisplayStyle.Scientific Then
            Me.UnitDisplayStyleCombo.SelectedIndex = 0
        Else
            Me.UnitDisplayStyleCombo.SelectedIndex = 1
        End If
        Me.QueueSpin.Value = GetSettings.GetRecentFileCount

        ' Clearing before AddRange keeps repeated loads from duplicating the names.
        LocaleCombo.Properties.Items.Clear()
        LocaleCombo.Properties.Items.AddRange(UCTheme.GetThemeNames)
        ' A saved theme name that is not among the available themes shows "Classic" instead.
        If LocaleCombo.Properties.Items.Contains(GetSettings.GetThemeFileName) Then
            LocaleCombo.SelectedItem = GetSettings.GetThemeFileName
        Else
            LocaleCombo.SelectedItem = "Classic"
        End If

        SourceCombo.Properties.Items.Clear()
        QualityCombo.Properties.Items.Clear()
        ChannelCombo.Properties.Items.Clear()
        SampleRateCombo.Properties.Items.Clear()
        BitrateCombo.Properties.Items.Clear()
        CodecCombo.Properties.Items.Clear()
        ContainerCombo.Properties.Items.Clear()
        ProfileCombo.Properties.Items.Clear()
        PresetCombo.Properties.Items.Clear()
        DeviceCombo.Properties.Items.Clear()
        EncoderCombo.Properties.Items.Clear()
        OutputCombo.Properties.Items.Clear()

        ' Every favourite combo gets the same full list of conversion names.
        SourceCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        QualityCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        ChannelCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        SampleRateCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        BitrateCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        CodecCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        ContainerCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        ProfileCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        PresetCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        DeviceCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        EncoderCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        OutputCombo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)

        ' SelectedItem is matched against the list just added, so it must run after AddRange.
        SourceCombo.SelectedItem = GetSettings.GetConversion1.Name
        QualityCombo.SelectedItem = GetSettings.GetConversion2.Name
        ChannelCombo.SelectedItem = GetSettings.GetConversion3.Name
        SampleRateCombo.SelectedItem = GetSettings.GetConversion4.Name
        BitrateCombo.SelectedItem = GetSettings.GetConversion5.Name
        CodecCombo.SelectedItem = GetSettings.GetConversion6.Name
        ContainerCombo.SelectedItem = GetSettings.GetConversion7.Name
        ProfileCombo.SelectedItem = GetSettings.GetConversion8.Name
        PresetCombo.SelectedItem = GetSettings.GetConversion9.Name
        DeviceCombo.SelectedItem = GetSettings.GetConversion10.Name
        EncoderCombo.SelectedItem = GetSettings.GetConversion11.Name
        OutputCombo.SelectedItem = GetSettings.GetConversion12.Name
    End Sub

    Private Sub OnChooseFontClicked(sender As Object, e As EventArgs) Handles ApplyButton.Click
        ' The font is held on ApplyButton and read from there on save. Cancelling the dialog
        ' leaves it unchanged.
        If FontDialogControl.ShowDialog() = DialogResult.OK Then ApplyButton.Font = FontDialogControl.Font
    End Sub

    Private Sub OnReloadClicked(sender As Object, e As EventArgs) Handles Me.Load
        Me.LoadSettingsIntoControls()
    End Sub

    Private Sub OnHidePanelsClicked(sender As Object, e As EventArgs) Handles RefreshTimer.Tick
        PreviewPicture.Visible = False
        RefreshTimer.Enabled = False
    End Sub

    Private Sub OnTreeNodeSelected(sender As Object, e As TreeViewEventArgs) Handles SettingsTree.AfterSelect
        ' Node text is compared exactly and is case-sensitive. Any unmatched text shows FontPanel.
        Dim sltPanel As String = Me.SettingsTree.SelectedNode.Text
        If sltPanel = "Appearance" Then
            FontPanel.BringToFront()
        ElseIf sltPanel = "General" Then
            PathScrollPanel.BringToFront()
        ElseIf sltPanel = "Long Distance" Then
            AdvancedScrollPanel.BringToFront()
        ElseIf sltPanel = "Liquid" Then
            GeneralScrollPanel.BringToFront()
        ElseIf sltPanel = "Energy" Then
            FontScrollPanel.BringToFront()
        ElseIf sltPanel = "Resistance" Then
            PathListScrollPanel.BringToFront()
        ElseIf sltPanel = "Temperature" Then
            FormatScrollPanel.BringToFront()
        Else
            FontPanel.BringToFront()
        End If
    End Sub

    Private Sub OnResetRoundingClicked(sender As Object, e As EventArgs) Handles BrowseButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ' Index 1 is SignificantFigures and index 0 is Scientific, matching the load mapping.
        Me.ThresholdSpin.Value = 4
        Me.RoundingTypeCombo.SelectedIndex = 1
        Me.UnitDisplayStyleCombo.SelectedIndex = 0
        ' PerformClick raises MoveDownButton's Click handlers, so the reset values go through the
        ' same path as a user click.
        MoveDownButton.PerformClick()
    End Sub

    Private Sub OnResetFontClicked(sender As Object, e As EventArgs) Handles SaveButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ApplyButton.Font = New Font("Segoe UI", 11.25F, FontStyle.Bold)
        MoveDownButton.PerformClick()
    End Sub

    Private Sub OnResetUnitNamesClicked(sender As Object, e As EventArgs) Handles OpenFolderButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your favourite conversions?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        Me.SourceCombo.SelectedItem = "Kilometres"
        Me.QualityCombo.SelectedItem = "Kilometres/Hour"
        Me.ChannelCombo.SelectedItem = "Hectares"
        Me.SampleRateCombo.SelectedItem = "Kilowatt Hours"
        Me.BitrateCombo.SelectedItem = "Ohms"
        Me.CodecCombo.SelectedItem = "Degrees Celcius"
        Me.ContainerCombo.SelectedItem = "Pascals"
        Me.ProfileCombo.SelectedItem = "Newtons"
        Me.PresetCombo.SelectedItem = "Second"
        Me.DeviceCombo.SelectedItem = "Seconds"
        Me.EncoderCombo.SelectedItem = "Torque"
        Me.OutputCombo.SelectedItem = "Volume"
        MoveDownButton.PerformClick()
    End Sub

    Private Sub OnResetDisplayClicked(sender As Object, e As EventArgs) Handles PathListResetButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        EnableCheck.Checked = True
        LocaleCombo.SelectedItem = "Classic"
        QueueSpin.Value = 8
        MoveDownButton.PerformClick()
    End Sub

    Private Sub OnRestoreClicked(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' Controls are reloaded and the settings re-applied only when the import reports success.
        If UCSettings.ImportSettings() Then
            LoadSettingsIntoControls()
            MoveDownButton.PerformClick()
        End If
    End Sub

    Private Sub OnFlushSettingsClicked(sender As Object, e As EventArgs) Handles TestButton.Click
        GetSettings.ExportSettings()
    End Sub

End Class
