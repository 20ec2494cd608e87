Imports DevExpress.XtraEditors
Imports Universal_Converter_3.BusinessLevel

''' <summary>
''' The main screen's joins: the accessors and other names the rest of the program reaches the
''' designer's controls by, the Load handler, and each control's job.
''' </summary>
Partial Public Class frmMainScreen

    ''' <summary>
    ''' The wizard step (1 to 4) the step layouts in AppUtilities last showed.
    ''' </summary>
    Public Property CurrentStep As Integer

#Region "Accessors"
    ''' <summary>
    ''' Each accessor hands back the designer's field itself rather than a copy, so whatever a
    ''' caller sets on the returned control shows on this screen at once.
    ''' </summary>
    Public Function GetNotesMemo() As MemoEdit
        Return NotesMemo
    End Function
    Public Function GetSecondNotesMemo() As MemoEdit
        Return SecondNotesMemo
    End Function
    Public Function GetInputButtonEdit() As HiddenValueCalcEdit
        Return InputButtonEdit
    End Function
    Public Function GetInputTextEdit() As TextEdit
        Return InputTextEdit
    End Function
    Public Function GetFromUnitComboBox() As ComboBoxEdit
        Return FromUnitComboBox
    End Function
    Public Function GetToUnitComboBox() As ComboBoxEdit
        Return ToUnitComboBox
    End Function
    Public Function GetFormatComboBox() As ComboBoxEdit
        Return FormatComboBox
    End Function
    Public Function GetOutputComboBox() As ComboBoxEdit
        Return OutputComboBox
    End Function
    ''' <summary>
    ''' GetPrecisionEdit, GetPrecisionSpinEdit and txtNum all return SpinValue, so a change made
    ''' through any one of them is seen through the others.
    ''' </summary>
    Public Function GetPrecisionEdit() As SpinEdit
        Return SpinValue
    End Function
    Public Function GetPrecisionSpinEdit() As SpinEdit
        Return SpinValue
    End Function
    Public Function GetOptionLabel() As Label
        Return OptionLabel
    End Function
    Public Function GetFirstCheckBox() As CheckEdit
        Return FirstCheckBox
    End Function
    Public Function GetSecondCheckBox() As CheckEdit
        Return SecondCheckBox
    End Function
    Public Function GetThirdCheckBox() As CheckEdit
        Return ThirdCheckBox
    End Function
    ''' <summary>
    ''' This returns ThirdCheckBox, the same control as GetThirdCheckBox, so both names read and set
    ''' one check state.
    ''' </summary>
    Public Function GetThousandSeparatorCheckBox() As CheckEdit
        Return ThirdCheckBox
    End Function
    ''' <summary>
    ''' GetFourthCheckBox and GetDigitGroupingCheckBox both return chkDefaultQueue.
    ''' </summary>
    Public Function GetFourthCheckBox() As CheckEdit
        Return chkDefaultQueue
    End Function
    Public Function GetDigitGroupingCheckBox() As CheckEdit
        Return chkDefaultQueue
    End Function
    Public Function GetFirstActionButton() As SimpleButton
        Return FirstActionButton
    End Function
    Public Function GetSecondActionButton() As SimpleButton
        Return SecondActionButton
    End Function
    Public Function GetThirdActionButton() As SimpleButton
        Return ThirdActionButton
    End Function
    ''' <summary>
    ''' This returns ThirdActionButton, the same button as GetThirdActionButton, whose Click opens
    ''' the conversion picker in ShowConversionPicker.
    ''' </summary>
    Public Function GetConversionSelector() As SimpleButton
        Return ThirdActionButton
    End Function
    Public Function GetMainTabs() As DevExpress.XtraTab.XtraTabControl
        Return MainTabs
    End Function
    Public Function GetSecondTabPage() As DevExpress.XtraTab.XtraTabPage
        Return SecondTabPage
    End Function
    Public Function GetThirdTabPage() As DevExpress.XtraTab.XtraTabPage
        Return ThirdTabPage
    End Function
    ''' <summary>
    ''' The four step menus map in order to picQuality, picLanguage, picSubtitle and picAudio, for
    ''' steps one to four.
    ''' </summary>
    Public Function GetStepOneMenu() As PictureBox
        Return picQuality
    End Function
    Public Function GetStepTwoMenu() As PictureBox
        Return picLanguage
    End Function
    Public Function GetStepThreeMenu() As PictureBox
        Return picSubtitle
    End Function
    Public Function GetStepFourMenu() As PictureBox
        Return picAudio
    End Function
    Public Function GetFirstToolButton() As ToolStripButton
        Return FirstToolButton
    End Function
    Public Function GetSecondToolButton() As ToolStripButton
        Return SecondToolButton
    End Function
    Public Function GetToolButtonThree() As ToolStripButton
        Return ToolButtonThree
    End Function
    Public Function GetToolButtonFour() As ToolStripButton
        Return ToolButtonFour
    End Function
    Public Function GetToolButtonFive() As ToolStripButton
        Return ToolButtonFive
    End Function
    Public Function GetFileMenuItemThree() As ToolStripMenuItem
        Return FileMenuItemThree
    End Function
    Public Function GetFileMenuItemFour() As ToolStripMenuItem
        Return FileMenuItemFour
    End Function
    Public Function GetExtraMenuItem() As ToolStripMenuItem
        Return ExtraMenuItem
    End Function
    Public Function GetTenthMenuItem() As ToolStripMenuItem
        Return TenthMenuItem
    End Function
    Public Function GetTwelfthMenuItem() As ToolStripMenuItem
        Return TwelfthMenuItem
    End Function
    ''' <summary>
    ''' MenuItemSix to MenuItemSeventeen are the twelve favourite slots that SelectShortcut numbers
    ''' from 0 to 11.
    ''' </summary>
    Public Function GetMenuItemSix() As ToolStripMenuItem
        Return MenuItemSix
    End Function
    Public Function GetMenuItemSeven() As ToolStripMenuItem
        Return MenuItemSeven
    End Function
    Public Function GetMenuItemEight() As ToolStripMenuItem
        Return MenuItemEight
    End Function
    Public Function GetMenuItemNine() As ToolStripMenuItem
        Return MenuItemNine
    End Function
    Public Function GetMenuItemTen() As ToolStripMenuItem
        Return MenuItemTen
    End Function
    Public Function GetMenuItemEleven() As ToolStripMenuItem
        Return MenuItemEleven
    End Function
    Public Function GetMenuItemTwelve() As ToolStripMenuItem
        Return MenuItemTwelve
    End Function
    Public Function GetMenuItemThirteen() As ToolStripMenuItem
        Return MenuItemThirteen
    End Function
    Public Function GetMenuItemFourteen() As ToolStripMenuItem
        Return MenuItemFourteen
    End Function
    Public Function GetMenuItemFifteen() As ToolStripMenuItem
        Return MenuItemFifteen
    End Function
    Public Function GetMenuItemSixteen() As ToolStripMenuItem
        Return MenuItemSixteen
    End Function
    Public Function GetMenuItemSeventeen() As ToolStripMenuItem
        Return MenuItemSeventeen
    End Function
    Public Function GetMenuItemEighteen() As ToolStripMenuItem
        Return MenuItemEighteen
    End Function
    ''' <summary>
    ''' MenuItemNineteen is one of the triggers handled by RunConversion.
    ''' </summary>
    Public Function GetMenuItemNineteen() As ToolStripMenuItem
        Return MenuItemNineteen
    End Function

    ''' <summary>
    ''' A control of this form by its name, at any depth (DefineOtherArgs paths start with one).
    ''' </summary>
    Public Function GetControlByName(ByVal name As String) As Control
        ' Passing True searches nested containers too, not just the top level. FirstOrDefault
        ' gives Nothing when no control has the name, and the first match when several do.
        Return Controls.Find(name, True).FirstOrDefault()
    End Function

    ' The names the conversions reach the input box, the source unit list, the mixed fraction
    ' option and the precision by.
    Public Function FromTextEdit() As HiddenValueCalcEdit
        ' FromTextEdit, ValueTextEdit, TxtFromEnter and CElement_IUnitName all return
        ' InputButtonEdit, the same control as GetInputButtonEdit.
        Return InputButtonEdit
    End Function
    Public Function ValueTextEdit() As HiddenValueCalcEdit
        Return InputButtonEdit
    End Function
    Public Function TxtFromEnter() As HiddenValueCalcEdit
        Return InputButtonEdit
    End Function
    Public Function CElement_IUnitName() As HiddenValueCalcEdit
        Return InputButtonEdit
    End Function
    Public Function CmbFromSelection() As ComboBoxEdit
        Return FromUnitComboBox
    End Function
    Public Function CElement_otherArgs() As ComboBoxEdit
        Return FromUnitComboBox
    End Function
    ''' <summary>
    ''' This is FirstCheckBox, the same control as GetFirstCheckBox.
    ''' </summary>
    Public Function ChangeValueRecommendedFeedback() As CheckEdit
        Return FirstCheckBox
    End Function
    Public Function txtNum() As SpinEdit
        Return SpinValue
    End Function
#End Region

    ''' <summary>
    ''' A conversion's feedback, shown with the main screen's own kinds.
    ''' </summary>
    Private Sub ShowConversionFeedback(ByVal message As String, ByVal title As String, ByVal type As IConversionHost.FeedbackCallback) Implements IConversionHost.ShowFeedback
        ' Only Information and Warning have their own branch. Every other value of
        ' FeedbackCallback, including any added later, is shown as an error.
        Select Case type
            Case IConversionHost.FeedbackCallback.Information
                ShowFeedback(message, title, IMainScreenView.FeedBackType.InformationType)
            Case IConversionHost.FeedbackCallback.Warning
                ShowFeedback(message, title, IMainScreenView.FeedBackType.WarningType)
            Case Else
                ShowFeedback(message, title, IMainScreenView.FeedBackType.ErrorType)
        End Select
    End Sub

    Private Sub LoadMainScreen(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Settings are loaded first, because the theme, the recent-file count and the update
        ' option read below all come from them.
        UCSettings.LoadSettings(Me)
        ' With no theme loaded, a default theme file is written and no theme is applied during
        ' this load.
        If Globals.GetUTheme() Is Nothing Then
            UCSettings.WriteDefaultThemeFile()
        Else
            AppUtilities.ApplyTheme(Globals.GetUTheme())
        End If
        AppUtilities.EnsureDataFiles()

        With Globals.GetFileQueue()
            ' The limit, menu, click handler and storage path are all set before RebuildMenu, so
            ' the rebuild uses every one of them.
            .SetMaxItems(Globals.GetUserSettings().GetRecentFileCount())
            .SetRecentMenu(FileMenuItemSix)
            .SetItemHandler(AddressOf RecentFileClick)
            .SetStoragePath(Globals.GetAppDataPath())
            .RebuildMenu()
        End With

        ' The reset and the empty window title are the same pair NewConversion runs, so a fresh
        ' start looks the same as choosing New.
        AppUtilities.ResetMainScreen(Me)
        AppUtilities.SetWindowTitle(String.Empty, Me)
        ' The update check is called directly with this form as sender. It only does something
        ' when CheckForUpdates finds no licence.
        If Globals.GetUserSettings().GetCheckForUpdatesOnStart() Then CheckForUpdates(Me, EventArgs.Empty)
    End Sub

#Region "Joins"
    Private Sub NewConversion(ByVal sender As Object, ByVal e As EventArgs) Handles OpenFileToolButton.Click, FileOpenMenuItem.Click, MenuItemTwenty.Click, FifthActionButton.Click, ExtraMenuItem.Click
        ' The stored filename is cleared before the screen is reset, so the empty title set next
        ' matches a conversion that has no file.
        Globals.SetFilename(String.Empty)
        AppUtilities.ResetMainScreen(Me)
        AppUtilities.SetWindowTitle(String.Empty, Me)
    End Sub

    Private Sub OpenConversion(ByVal sender As Object, ByVal e As EventArgs) Handles SaveFileToolButton.Click, FileSaveMenuItem.Click
        ' The shared OpenConversion routine receives this form and does all the work itself.
        UCConversion.OpenConversion(Me)
    End Sub

    Private Sub SaveConversion(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButtonThree.Click, FileMenuItemThree.Click, FileMenuItemFour.Click
        ' A new UCConversion is built on each click from the current Globals.GetResponse() and
        ' this form.
        Dim current As New UCConversion(Globals.GetResponse(), Me)
        ' The flag is True only for FileMenuItemFour. Clicks on ToolButtonThree or
        ' FileMenuItemThree pass False.
        current.SaveWithDialog(Me, sender Is FileMenuItemFour)
    End Sub

    Private Sub RunConversion(ByVal sender As Object, ByVal e As EventArgs) Handles SecondActionButton.Click, ToolButtonFour.Click, MenuItemNineteen.Click
        ' All three triggers run the same ConvertAndShow on this form.
        ConversionHelper.ConvertAndShow(Me)
    End Sub

    Private Sub ShowConversionPicker(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdActionButton.Click, SaveSettingsToolButton.Click, ToolsExtraMenuItem.Click
        ' The picker is modal with this form as owner. Using disposes it as soon as ShowDialog
        ' returns.
        Using picker As New frmSelectConversion
            picker.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' F1 to F12 select the favourite conversion in the same place of Globals.Favorites.
    ''' </summary>
    Private Sub SelectShortcut(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemSix.Click, MenuItemSeven.Click, MenuItemEight.Click, MenuItemNine.Click, MenuItemTen.Click, MenuItemEleven.Click, MenuItemTwelve.Click, MenuItemThirteen.Click, MenuItemFourteen.Click, MenuItemFifteen.Click, MenuItemSixteen.Click, MenuItemSeventeen.Click
        ' The sender's place in this array is its favourite slot. For example, MenuItemEight is at
        ' index 2, so it selects Globals.Favorites(2).
        Dim index As Integer = Array.IndexOf(New ToolStripMenuItem() {MenuItemSix, MenuItemSeven, MenuItemEight, MenuItemNine, MenuItemTen, MenuItemEleven, MenuItemTwelve, MenuItemThirteen, MenuItemFourteen, MenuItemFifteen, MenuItemSixteen, MenuItemSeventeen}, sender)
        ' When the Favorites list is Nothing, or the chosen slot is empty, the click does nothing.
        If Globals.Favorites IsNot Nothing AndAlso Globals.Favorites(index) IsNot Nothing Then
            ConversionHelper.SelectConversion(Globals.Favorites(index), False)
        End If
    End Sub

    Private Sub UpdateStep(ByVal sender As Object, ByVal e As EventArgs) Handles FromUnitComboBox.SelectedIndexChanged, ToUnitComboBox.SelectedIndexChanged, InputButtonEdit.TextChanged
        ' A change to either unit list or to the input text re-evaluates the wizard step, so the
        ' step layout follows every edit.
        AppUtilities.UpdateWizardStep(Me)
    End Sub

    Private Sub ShowConversionInformation(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButtonSix.Click, MenuItemTwentySeven.Click
        ' The information window is modal and is disposed when it closes.
        Using info As New frmConversionInformation
            info.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ShowMyNotes(ByVal sender As Object, ByVal e As EventArgs) Handles LoadSettingsToolButton.Click, MenuItemTwentyEight.Click
        ' The notes window is modeless with this form as owner, and it is not disposed here. Each
        ' click creates a new instance, so several can be open at once.
        Dim notes As New frmMyNotes
        notes.Show(Me)
    End Sub

    Private Sub ShowReportViewer(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemThirty.Click
        ' The report viewer is opened modeless, a new instance on each click, like the notes
        ' window.
        Dim viewer As New frmReportViewer
        viewer.Show(Me)
    End Sub

    Private Sub ShowTemplateEditor(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemThirtyOne.Click, SixthActionButton.Click
        ' Both triggers open a new modeless template editor owned by this form.
        Dim editor As New frmTemplateEditor
        editor.Show(Me)
    End Sub

    ''' <summary>
    ''' Updates are for licensed users: without a licence the nag screen says so.
    ''' </summary>
    Private Sub CheckForUpdates(ByVal sender As Object, ByVal e As EventArgs) Handles SecondMenuItem.Click
        ' Only an empty licence type shows the nag screen. Any other value returns without doing
        ' anything here, both from the menu and from Load.
        If Globals.GetLicenseType() = String.Empty Then
            Using nag As New frmNagScreen
                nag.ShowDialog(Me)
            End Using
        End If
    End Sub

    Private Sub ShowAbout(ByVal sender As Object, ByVal e As EventArgs) Handles SixthMenuItem.Click
        ' The About box is modal and is disposed by Using once it closes.
        Using about As New frmAboutUC
            about.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ExitProgram(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemTwentyTwo.Click
        ' This closes the main form; the exit handler itself does no other cleanup.
        Close()
    End Sub
#End Region

End Class
