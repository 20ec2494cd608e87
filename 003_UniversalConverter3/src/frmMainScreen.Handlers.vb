' Event handlers and view-interface members for the main conversion form. Text changes in the
' input box show or hide a reduce button for numerical conversions, and pressing that button
' rewrites the input through the conversion engine. The output drop-down is rebuilt each time it
' opens, and the report command turns the input and the chosen template into RTF shown in a
' viewer. Thread and unhandled exceptions end up in an error dialog. The IMainScreenView members
' give the presenter message boxes, the invalid-entry text and the version string.
Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmMainScreen
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMainScreenView

#Region "FIELDS"

    ''' <summary>
    ''' Runs on every text change but does nothing unless the current conversion is a
    ''' NumericalConversion. In that case it first hides every button tagged AlphaReductionPostFix
    ''' and then shows them again only if the engine knows the current text, so visibility always
    ''' follows the latest text.
    ''' </summary>
    Private Sub RefreshButtonVisibility(ByVal sender As Object, ByVal e As EventArgs) Handles InputButtonEdit.TextChanged
        If Globals.Conversion Is Nothing Then
            Return
        End If

        If Not TypeOf Globals.Conversion Is NumericalConversion Then
            Return
        End If

        ' Makes Enter trigger the second action button, but only for numerical conversions,
        ' because of the early returns above.
        AcceptButton = GetSecondActionButton()
        Dim btn As EditorButton
        For Each btn In CType(GetInputButtonEdit().Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons
            If btn.Tag = My.Resources.AlphaReductionPostFix Then
                btn.Visible = False
            End If
        Next
        ' The lookup uses trimmed, lower-cased text, so "  Ten " is checked as "ten".
        If GetEngine().DoesSearchEngineExistForValue(GetInputButtonEdit().Text.Trim.ToLower) Then
            For Each btn In CType(GetInputButtonEdit().Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons
                If btn.Tag = My.Resources.AlphaReductionPostFix Then
                    btn.Visible = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only the reduce button is handled; presses on any other button of the editor are ignored.
    ''' </summary>
    Private Sub HandleButtonPressed(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles InputButtonEdit.ButtonPressed
        If e.Button.Tag = My.Resources.AlphaReductionPostFix Then
            ' The text is trimmed, lower-cased, passed through StripPattern, then ReducePhrase,
            ' then the engine's ReduceSearchText. The assignment happens only if the whole chain
            ' succeeds, so on any exception the input keeps its old text and a warning is shown.
            Try
                'Reduce the Phrase
                GetInputButtonEdit().Text = GetEngine().ReduceSearchText(ConversionEngine.ReducePhrase(AppUtilities.StripPattern(GetInputButtonEdit().Text.Trim.ToLower)))
                ' Moves the caret to the end so typing continues after the reduced text.
                GetInputButtonEdit().SelectionStart = GetInputButtonEdit().Text.Length

            Catch ex As Exception
                XtraMessageBox.Show(My.Resources.ErrorCouldNotReduceNumber, My.Resources.InformationDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    Private Sub OpenHelpFile(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButtonSeven.Click, MenuItemThirtyThree.Click
        Try
            ' The help file is looked up in the application's startup folder. Any failure to start
            ' it is reported as a missing help file.
            Process.Start(Path.Combine(Application.StartupPath, My.Resources.HelpFileName))
        Catch ex As Exception
            XtraMessageBox.Show(My.Resources.ErrorHelpFileCouldNotBeFound, My.Resources.InformationDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ShowOptions(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemTwentyFour.Click, MenuItemEighteen.Click
        Dim frmOp As New frmOptions
        frmOp.ShowDialog()
    End Sub

    Private Function GetEngine() As ConversionEngine
        Return _engine
    End Function

    Private Sub SetEngine(ByVal value As ConversionEngine)
        _engine = value
    End Sub

    ''' <summary>
    ''' Rebuilds the template list before every popup and then appends the create-new-formula entry,
    ''' so that entry is always the last item. Setting Cancel to False lets the popup open.
    ''' </summary>
    Private Sub OnDropDownOpening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles OutputComboBox.QueryPopUp
        TemplateHelper.RefreshTemplateList(GetOutputComboBox())
        GetOutputComboBox().Properties.Items.Add(My.Resources.FormulaContainer_CreateNewFormulaDropDownItem)
        e.Cancel = False
    End Sub

    Private Sub ShowReport(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTitlePlayerSave.Click, ThirdMenuFirstItem.Click

        ' There are two guards. With no conversion selected, only a message is shown; with blank
        ' input, the form also switches to the third tab and focuses the input box.
        If Globals.Conversion Is Nothing Then
            XtraMessageBox.Show(My.Resources.ErrorNoConverterSelected, My.Resources.GenericErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If String.IsNullOrWhiteSpace(GetInputTextEdit().Text.Trim) = True Then
            XtraMessageBox.Show(My.Resources.ErrorPleaseEnterANumberFromToConvert, My.Resources.GenericErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            GetMainTabs().SelectedTabPage = GetThirdTabPage()
            GetInputTextEdit().Focus()
        Else
            Using frmReports As New frmReportViewer
                Dim strReports As String = TemplateHelper.BuildConvertedText(Me, GetInputTextEdit().Text.Trim, GetOutputComboBox().Text)
                ' An empty result from BuildConvertedText means there is nothing to show.
                ' Returning inside the Using block still disposes the viewer.
                If strReports = String.Empty Then
                    Return
                End If

                ' The built string is loaded as RTF, not plain text.
                frmReports.GetReportTextBox().Rtf = strReports

                frmReports.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Forwards to ShowThreadException, which handles marshalling to the form's thread.
    ''' </summary>
    Private Sub OnThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ShowThreadException(sender, e)
    End Sub

    Private Sub ShowThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' When called from another thread, it re-invokes itself synchronously on the form's thread
        ' through the delegate; that second call takes the Else branch and shows the dialog.
        If Me.InvokeRequired = True Then
            Dim d As New ThreadExceptionHandler(AddressOf ShowThreadException)
            Me.Invoke(d, New Object() {sender, e})
        Else
            Dim ex As New frmApplicationError(e.Exception)
            ex.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the thread-exception path, this shows the dialog on whatever thread raised the event,
    ''' with no Invoke.
    ''' </summary>
    Private Sub OnUnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        Dim ex As New frmApplicationError(CType(e.ExceptionObject, Exception))
        ex.ShowDialog()
    End Sub

    Public Function GetVersion() As String Implements IMainScreenView.GetVersion
        Return AppUtilities.GetAppVersionText()
    End Function

    Public ReadOnly Property InvalidEntryErrorMessage() As String Implements IMainScreenView.InvalidEntryErrorMessage
        Get
            Return My.Resources.ErrorEnterCorrectInformation
        End Get
    End Property

    ''' <summary>
    ''' Nothing is shown for a null message or for a type outside the three listed values. A null
    ''' title falls back to InformationDialogTitle.
    ''' </summary>
    Public Sub ShowFeedback(ByVal message As String, ByVal title As String, ByVal type As IMainScreenView.FeedBackType) Implements IMainScreenView.ShowFeedback
        If message Is Nothing Then
            Exit Sub
        End If

        Select Case type
            Case IMainScreenView.FeedBackType.ErrorType
                XtraMessageBox.Show(message, If(title Is Nothing, My.Resources.InformationDialogTitle, title), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case IMainScreenView.FeedBackType.InformationType
                XtraMessageBox.Show(message, If(title Is Nothing, My.Resources.InformationDialogTitle, title), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case IMainScreenView.FeedBackType.WarningType
                XtraMessageBox.Show(message, If(title Is Nothing, My.Resources.InformationDialogTitle, title), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    Public Sub ShowInvalidEntryError(ByVal conversion As IConversion) Implements IMainScreenView.ShowInvalidEntryError
        ErrorReporter.InvalidInput(conversion)
    End Sub

    ''' <summary>
    ''' The menu item's Tag holds the file path. A missing file is removed from the recent list and
    ''' the settings are saved at once, so the stale entry does not come back on the next start.
    ''' </summary>
    Public Sub RecentFileClick(ByVal sender As Object, ByVal e As EventArgs)
        ' test if the file still exists, then open it - otherwise, show error stating the file has moved or cannot be opened

        Dim fInfo As New FileInfo(CType(sender, ToolStripMenuItem).Tag.ToString)
        If fInfo.Exists = False Then
            XtraMessageBox.Show(My.Resources.ErrorCouldNotLoadFile, My.Resources.ApplicationNameError, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Globals.CurrentUser.RemoveRecentFile(String.Empty, CType(sender, ToolStripMenuItem).Tag.ToString, False)
            Globals.CurrentUser.SaveUserSettingsToXml()
        Else
            BusinessLevel.UCConversion.LoadConversion(CType(sender, ToolStripMenuItem).Tag.ToString, Me)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Its signature matches ShowThreadException so that Invoke can call it with the same two
    ''' arguments.
    ''' </summary>
    Private Delegate Sub ThreadExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

End Class
