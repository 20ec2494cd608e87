' Keeps the options form's controls and the shared settings object from GetSettings in step.
' LoadSettingsIntoControls copies stored values into the controls. The MoveDownButton click
' handler reads them back, writes them to GetSettings and saves, then reloads the controls and
' reapplies settings, recent files and theme to frmMainScreen. The reset, font and import handlers
' change controls and then call MoveDownButton.PerformClick, so their changes pass through that
' one save path; ResetSettings instead replaces the settings file and reloads it. After a save or
' reset the preview picture is shown and is hidden again on the next RefreshTimer tick.
Imports Universal_Converter_3.BusinessLevel
Imports DevExpress.XtraEditors

Partial Public Class frmOptions
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Memo2 As DevExpress.XtraEditors.MemoEdit
    ''' <summary>
    ''' Item order matters: LoadSettingsIntoControls selects index 0 for DecimalPlaces and index 1
    ''' otherwise, while saving decides by the selected item's text.
    ''' </summary>
    Friend WithEvents RoundingTypeCombo As DevExpress.XtraEditors.ComboBoxEdit
    ''' <summary>
    ''' LoadSettingsIntoControls selects index 0 for Scientific and index 1 otherwise; saving
    ''' compares the lower-cased selected text with a looked-up resource string, and any other text
    ''' counts as Standard.
    ''' </summary>
    Friend WithEvents UnitDisplayStyleCombo As DevExpress.XtraEditors.ComboBoxEdit

    ''' <summary>
    ''' Looks up each of the twelve favourite combo texts with ConversionHelper.FindConversion and
    ''' stores the result in the matching settings slot. It then refills FavouriteConversions from
    ''' the slot getters, so combo N lands in element N-1 (combo 12 in element 11).
    ''' </summary>
    Private Sub SaveTextBoxValues()
        GetSettings.SetConversion1(ConversionHelper.FindConversion(Favourite1Combo.Text, False))
        GetSettings.SetConversion2(ConversionHelper.FindConversion(Favourite2Combo.Text, False))
        GetSettings.SetConversion3(ConversionHelper.FindConversion(Favourite3Combo.Text, False))
        GetSettings.SetConversion4(ConversionHelper.FindConversion(Favourite4Combo.Text, False))
        GetSettings.SetConversion5(ConversionHelper.FindConversion(Favourite5Combo.Text, False))
        GetSettings.SetConversion6(ConversionHelper.FindConversion(Favourite6Combo.Text, False))
        GetSettings.SetConversion7(ConversionHelper.FindConversion(Favourite7Combo.Text, False))
        GetSettings.SetConversion8(ConversionHelper.FindConversion(Favourite8Combo.Text, False))
        GetSettings.SetConversion9(ConversionHelper.FindConversion(Favourite9Combo.Text, False))
        GetSettings.SetConversion10(ConversionHelper.FindConversion(Favourite10Combo.Text, False))
        GetSettings.SetConversion11(ConversionHelper.FindConversion(Favourite11Combo.Text, False))
        GetSettings.SetConversion12(ConversionHelper.FindConversion(Favourite12Combo.Text, False))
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

    ''' <summary>
    ''' Runs on MoveDownButton's Click. Favourites are saved and pushed to frmMainScreen before the
    ''' remaining options are written. The settings are then saved, and the controls are reloaded
    ''' from the stored values before those values are applied to the application.
    ''' </summary>
    Private Sub OnSaveClicked(sender As Object, e As EventArgs) Handles MoveDownButton.Click
        ' Suspends redrawing of this window while many controls change; the IntPtr.Zero call near
        ' the end releases it.
        LockWindowUpdate(Handle)
        SaveTextBoxValues()
        UCSettings.InitializeConversions(My.Forms.frmMainScreen, GetSettings)
        AppUtilities.ApplyUnitLabels(My.Forms.frmMainScreen)

        With GetSettings
            .SetCheckForUpdatesOnStart(Me.CheckForUpdatesCheck.Checked)
            .SetDefaultPrecision(CInt(Me.PrecisionSpin.Value))
            ' Only an item whose lower-cased text begins with "# of decimal places" saves
            ' DecimalPlaces; every other item saves SignificantFigures. ToString is called on
            ' SelectedItem, so an item has to be selected.
            If Me.RoundingTypeCombo.SelectedItem.ToString.ToLower.StartsWith("# of decimal places") Then
                .SetRoundingType(Globals.RoundingType.DecimalPlaces)
            Else
                .SetRoundingType(Globals.RoundingType.SignificantFigures)
            End If
            .SetRecentFileCount(CInt(Me.RecentFileCountSpin.Value))
            .SetResultFont(Me.ResultFontButton.Font)
            .SetThemeFileName(Me.ThemeCombo.SelectedItem.ToString)
            ' The match must be exact after lower-casing; any other selection falls to Standard.
            If Me.UnitDisplayStyleCombo.SelectedItem.ToString.ToLower = StringResources.LookupString(73465755) Then
                .SetUnitDisplayStyle(Globals.UnitDisplayStyle.Scientific)
            Else
                .SetUnitDisplayStyle(Globals.UnitDisplayStyle.Standard)
            End If
        End With
        ' LoadSettingsIntoControls then clears and refills every list and reselects from
        ' GetSettings, so the controls show what was stored.
        GetSettings.SaveSettings(My.Forms.frmMainScreen, String.Empty)
        LoadSettingsIntoControls()

        ' Applies the saved values to the running application. The main form is updated first,
        ' then the recent-file cap is set and the list refreshed. Last, the theme is loaded by its
        ' stored name, made current through SetTheme and applied from GetTheme.
        UCSettings.ApplyToForm(My.Forms.frmMainScreen, GetSettings)
        GetRecentFiles.SetMaxCount(GetSettings.GetRecentFileCount)
        GetRecentFiles.Refresh()
        SetTheme(UCTheme.LoadTheme(GetSettings.GetThemeFileName))
        AppUtilities.ApplyTheme(GetTheme)

        LockWindowUpdate(IntPtr.Zero)
        ' The preview becomes visible here; the next RefreshTimer tick hides it and stops the
        ' timer, so it appears only briefly after each save.
        PreviewPicture.Visible = True
        RefreshTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on MoveUpButton's Click; only a No answer skips the reset.
    ''' </summary>
    Private Sub OnResetClicked(sender As Object, e As EventArgs) Handles MoveUpButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your Universal Converter settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ResetSettings()

    End Sub

    Public Sub ResetSettings()
        ' The final True overwrites the user's UserSettings.cfg with the DefaultSettings.cfg
        ' shipped in StartupPath. GetParentPath drops the last folder of the per-user application
        ' data path, so the Universal Converter 3 folder sits one level above it.
        My.Computer.FileSystem.CopyFile(Application.StartupPath + "\DefaultSettings.cfg",
                            My.Computer.FileSystem.GetParentPath(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData) + "\Universal Converter 3\UserSettings.cfg", True)
        ' Once the file is replaced, the settings are reloaded for frmMainScreen and the controls
        ' are refilled. The theme is applied straight from the loaded theme, without the SetTheme
        ' step used on save.
        UCSettings.LoadSettings(My.Forms.frmMainScreen)
        PreviewPicture.Visible = True
        RefreshTimer.Enabled = True
        LoadSettingsIntoControls()
        AppUtilities.ApplyTheme(UCTheme.LoadTheme(GetSettings.GetThemeFileName))
    End Sub

    ''' <summary>
    ''' Fills every control from GetSettings. The theme and favourite lists are cleared before they
    ''' are refilled, so calling this again after each save does not duplicate items.
    ''' </summary>
    Private Sub LoadSettingsIntoControls()
        Me.PrecisionSpin.Value = GetSettings.GetDefaultPrecision
        Me.ResultFontButton.Font = GetSettings.GetResultFont
        Me.CheckForUpdatesCheck.Checked = GetSettings.GetCheckForUpdatesOnStart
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
        Me.RecentFileCountSpin.Value = GetSettings.GetRecentFileCount

        ' If the stored theme name is not among UCTheme.GetThemeNames, "Classic" is selected
        ' instead.
        ThemeCombo.Properties.Items.Clear()
        ThemeCombo.Properties.Items.AddRange(UCTheme.GetThemeNames)
        If ThemeCombo.Properties.Items.Contains(GetSettings.GetThemeFileName) Then
            ThemeCombo.SelectedItem = GetSettings.GetThemeFileName
        Else
            ThemeCombo.SelectedItem = "Classic"
        End If

        Favourite1Combo.Properties.Items.Clear()
        Favourite2Combo.Properties.Items.Clear()
        Favourite3Combo.Properties.Items.Clear()
        Favourite4Combo.Properties.Items.Clear()
        Favourite5Combo.Properties.Items.Clear()
        Favourite6Combo.Properties.Items.Clear()
        Favourite7Combo.Properties.Items.Clear()
        Favourite8Combo.Properties.Items.Clear()
        Favourite9Combo.Properties.Items.Clear()
        Favourite10Combo.Properties.Items.Clear()
        Favourite11Combo.Properties.Items.Clear()
        Favourite12Combo.Properties.Items.Clear()

        Favourite1Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite2Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite3Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite4Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite5Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite6Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite7Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite8Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite9Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite10Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite11Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)
        Favourite12Combo.Properties.Items.AddRange(ConversionHelper.GetConversionNames)

        ' Each favourite combo is set to its stored conversion's Name; .Name is read from each
        ' getter's result, so every slot has to hold a conversion object.
        Favourite1Combo.SelectedItem = GetSettings.GetConversion1.Name
        Favourite2Combo.SelectedItem = GetSettings.GetConversion2.Name
        Favourite3Combo.SelectedItem = GetSettings.GetConversion3.Name
        Favourite4Combo.SelectedItem = GetSettings.GetConversion4.Name
        Favourite5Combo.SelectedItem = GetSettings.GetConversion5.Name
        Favourite6Combo.SelectedItem = GetSettings.GetConversion6.Name
        Favourite7Combo.SelectedItem = GetSettings.GetConversion7.Name
        Favourite8Combo.SelectedItem = GetSettings.GetConversion8.Name
        Favourite9Combo.SelectedItem = GetSettings.GetConversion9.Name
        Favourite10Combo.SelectedItem = GetSettings.GetConversion10.Name
        Favourite11Combo.SelectedItem = GetSettings.GetConversion11.Name
        Favourite12Combo.SelectedItem = GetSettings.GetConversion12.Name
    End Sub

    Private Sub OnChooseFontClicked(sender As Object, e As EventArgs) Handles ResultFontButton.Click
        ' The font is held on ResultFontButton and read from there on save. Cancelling the dialog
        ' leaves it unchanged.
        If FontDialogControl.ShowDialog() = DialogResult.OK Then ResultFontButton.Font = FontDialogControl.Font
    End Sub

    ''' <summary>
    ''' Runs on the form's Load, so the controls are populated before the form is first shown.
    ''' </summary>
    Private Sub OnReloadClicked(sender As Object, e As EventArgs) Handles Me.Load
        Me.LoadSettingsIntoControls()
    End Sub

    ''' <summary>
    ''' Runs on RefreshTimer's Tick. Disabling the timer makes this a one-shot that follows each
    ''' save or reset.
    ''' </summary>
    Private Sub OnHidePanelsClicked(sender As Object, e As EventArgs) Handles RefreshTimer.Tick
        PreviewPicture.Visible = False
        RefreshTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Brings one panel to the front per tree node, matched on the node's exact text. Any unmatched
    ''' text shows FontPanel, the same panel as "Appearance".
    ''' </summary>
    Private Sub OnTreeNodeSelected(sender As Object, e As TreeViewEventArgs) Handles SettingsTree.AfterSelect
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

    ''' <summary>
    ''' Runs on BrowseButton's Click and asks for confirmation first. It sets precision to 4,
    ''' selects the second rounding item and the first display-style item, then saves. Per the save
    ''' rules, the second rounding item saves SignificantFigures unless its text begins with the
    ''' decimal-places phrase.
    ''' </summary>
    Private Sub OnResetRoundingClicked(sender As Object, e As EventArgs) Handles BrowseButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        Me.PrecisionSpin.Value = 4
        Me.RoundingTypeCombo.SelectedIndex = 1
        Me.UnitDisplayStyleCombo.SelectedIndex = 0
        ' PerformClick raises MoveDownButton's Click handlers, so the reset values go through the
        ' same path as a user click.
        MoveDownButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on SaveButton's Click. The default Segoe UI 11.25 pt bold font is put on
    ''' ResultFontButton because the save path reads the result font from there.
    ''' </summary>
    Private Sub OnResetFontClicked(sender As Object, e As EventArgs) Handles SaveButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ResultFontButton.Font = New Font("Segoe UI", 11.25F, FontStyle.Bold)
        MoveDownButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on OpenFolderButton's Click and selects fixed names in the twelve favourite combos.
    ''' SaveTextBoxValues later looks each one up by the combo's Text, so each name has to match a
    ''' conversion name exactly.
    ''' </summary>
    Private Sub OnResetUnitNamesClicked(sender As Object, e As EventArgs) Handles OpenFolderButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your favourite conversions?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        Me.Favourite1Combo.SelectedItem = "Kilometres"
        Me.Favourite2Combo.SelectedItem = "Kilometres/Hour"
        Me.Favourite3Combo.SelectedItem = "Hectares"
        Me.Favourite4Combo.SelectedItem = "Kilowatt Hours"
        Me.Favourite5Combo.SelectedItem = "Ohms"
        Me.Favourite6Combo.SelectedItem = "Degrees Celcius"
        Me.Favourite7Combo.SelectedItem = "Pascals"
        Me.Favourite8Combo.SelectedItem = "Newtons"
        Me.Favourite9Combo.SelectedItem = "Second"
        Me.Favourite10Combo.SelectedItem = "Seconds"
        Me.Favourite11Combo.SelectedItem = "Torque"
        Me.Favourite12Combo.SelectedItem = "Volume"
        MoveDownButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on PathListResetButton's Click. It re-enables update checks, selects the Classic theme
    ''' and sets the recent-file count to 8 before saving.
    ''' </summary>
    Private Sub OnResetDisplayClicked(sender As Object, e As EventArgs) Handles PathListResetButton.Click
        If XtraMessageBox.Show("Are you sure you want to reset your settings?", "Universal Converter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        CheckForUpdatesCheck.Checked = True
        ThemeCombo.SelectedItem = "Classic"
        RecentFileCountSpin.Value = 8
        MoveDownButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on HelpButton's Click. The controls are reloaded and saved only when ImportSettings
    ''' returns True. Reloading first makes the save write the imported values instead of the
    ''' controls' earlier ones.
    ''' </summary>
    Private Sub OnRestoreClicked(sender As Object, e As EventArgs) Handles HelpButton.Click
        If UCSettings.ImportSettings() Then
            LoadSettingsIntoControls()
            MoveDownButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Runs on TestButton's Click and exports from the settings object, so control edits that were
    ''' not saved are not included.
    ''' </summary>
    Private Sub OnFlushSettingsClicked(sender As Object, e As EventArgs) Handles TestButton.Click
        GetSettings.ExportSettings()
    End Sub

End Class
