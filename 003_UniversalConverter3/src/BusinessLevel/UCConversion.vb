Imports System.IO
Imports System.Runtime.Serialization
Imports DevExpress.XtraEditors

Namespace BusinessLevel
''' <summary>
''' Marked serializable because BinaryFileStore(Of UCConversion) writes the whole instance to a file
''' and reads it back, so every field, including the response, must stay serializable for saving and
''' loading to work.
''' </summary>
<Serializable()>
Public NotInheritable Class UCConversion

    ''' <summary>
    ''' Saves a snapshot of the main screen's settings alongside the response, so a saved file
    ''' brings back the precision and formatting choices as well as the conversion. The precision
    ''' edit value is converted to Int32. The third, second and fourth check boxes map to thousand
    ''' separators, scientific notation and three-digit grouping.
    ''' </summary>
    Public Sub New(ByVal response As ConversionResponse, ByVal mainScreen As frmMainScreen)

        Me._ConversionResponse = response
        Me._Precision = Convert.ToInt32(mainScreen.GetPrecisionEdit().Value)
        Me._ThousandSeparators = mainScreen.GetThirdCheckBox().Checked
        Me._ScientificNotation = mainScreen.GetSecondCheckBox().Checked
        Me._ThreeDigitGrouping = mainScreen.GetFourthCheckBox().Checked
        ' Stores the running program's version in the object, so each saved file carries the
        ' version that wrote it. The Version constructor throws if the text is not a valid version
        ' string.
        Me._ProgramVersion = New Version(AppUtilities.GetAppVersionText())

    End Sub

    ''' <summary>
    ''' The conversion being saved. SaveToFile passes its request to BeforeSave, and LoadConversion
    ''' reads its request to decide whether to call AfterOpen.
    ''' </summary>
    Private _ConversionResponse As ConversionResponse
    Public Function GetConversionResponse() As ConversionResponse
        Return _ConversionResponse
    End Function
    Public Sub SetConversionResponse(ByVal value As ConversionResponse)
        _ConversionResponse = value
    End Sub

    Private _Precision As Integer
    Public Function GetPrecision() As Integer
        Return _Precision
    End Function
    Public Sub SetPrecision(ByVal value As Integer)
        _Precision = value
    End Sub

    Private _ThousandSeparators As Boolean
    Public Function GetThousandSeparators() As Boolean
        Return _ThousandSeparators
    End Function
    Public Sub SetThousandSeparators(ByVal value As Boolean)
        _ThousandSeparators = value
    End Sub

    Private _ScientificNotation As Boolean
    Public Function GetScientificNotation() As Boolean
        Return _ScientificNotation
    End Function
    Public Sub SetScientificNotation(ByVal value As Boolean)
        _ScientificNotation = value
    End Sub

    Private _ThreeDigitGrouping As Boolean
    Public Function GetThreeDigitGrouping() As Boolean
        Return _ThreeDigitGrouping
    End Function
    Public Sub SetThreeDigitGrouping(ByVal value As Boolean)
        _ThreeDigitGrouping = value
    End Sub

    Private _ProgramVersion As Version
    Public Function GetProgramVersion() As Version
        Return _ProgramVersion
    End Function
    Public Sub SetProgramVersion(ByVal value As Version)
        _ProgramVersion = value
    End Sub

    ''' <summary>
    ''' Picks the target file and then calls SaveToFile with notify set to True. A dialog appears
    ''' when no current file name is set or saveAs is True; otherwise the current file at
    ''' Globals.GetFilename() is overwritten. Cancelling the dialog returns without saving anything.
    ''' </summary>
    Public Sub SaveWithDialog(ByVal mainScreen As frmMainScreen,
                              ByVal saveAs As Boolean)

        Dim fileName As String = String.Empty
        Dim filterList As New FileAssociationList
        ' The filter list holds only the ucc kind, so FilterIndex 1 selects it and the default
        ' extension comes from its pattern.
        filterList.AddItem(FileAssociationList.ItemKind.ucc)

        If (Globals.GetFilename() = String.Empty Or saveAs) Then
            Using dialog As New SaveFileDialog
                With dialog
                    .AddExtension = True
                    .AutoUpgradeEnabled = True
                    .DefaultExt = filterList.GetItemPattern(FileAssociationList.ItemKind.ucc, True)
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    .Filter = filterList.ToString()
                    .FilterIndex = 1
                    .SupportMultiDottedExtensions = False
                    .Title = StringTable.LookupString(73577550)
                End With

                If (dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    fileName = dialog.FileName
                Else
                    Return
                End If
            End Using
        Else
            fileName = Globals.GetFilename()
        End If

        SaveToFile(fileName, mainScreen, True)

    End Sub

    ''' <summary>
    ''' Serializes this instance to fileName. Only on success does it make the file the current
    ''' document: it updates the global file names, adds the response to the form's file list,
    ''' enqueues the file and saves the queue, retitles the window, enables the extra menu item and
    ''' shows the success message.
    ''' </summary>
    Public Sub SaveToFile(ByVal fileName As String,
                          ByVal mainScreen As frmMainScreen,
                          ByVal notify As Boolean)

        ' Conversions that override the default save get their hook with the request before the
        ' file is written, so anything the hook changes is part of what gets serialized.
        If (Globals.Conversion.OverrideDefaultSave) Then
            Globals.Conversion.BeforeSave(GetConversionResponse.GetRequest, mainScreen)
        End If

        Try
            ' The read-only attribute is cleared first so that overwriting an existing file does
            ' not fail for that reason.
            AppUtilities.ClearReadOnlyAttribute(fileName)

            Dim store As New BinaryFileStore(Of UCConversion)

            store.Save(fileName, Me)

        Catch ioEx As IOException
            XtraMessageBox.Show(StringTable.LookupString(73577572),
                                StringTable.LookupString(73577550),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            Return
        Catch ex As SerializationException
            XtraMessageBox.Show(StringTable.LookupString(73577859),
                                StringTable.LookupString(73577550),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            Return
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73577902),
                                StringTable.LookupString(73577550),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            Return
        End Try

        Globals.SetFilename(fileName)
        Globals.SetFilenameNoPath(System.IO.Path.GetFileName(fileName))
        Globals.GetFormUC.AddFile(Globals.GetResponse())
        Globals.GetFileQueue.EnqueueFile(fileName, String.Empty, False)
        Globals.GetFileQueue.SaveQueue()

        AppUtilities.SetWindowTitle(fileName, mainScreen)
        mainScreen.GetExtraMenuItem().Enabled = True
        XtraMessageBox.Show(StringTable.LookupString(73577920),
                            StringTable.LookupString(73577550),
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Prepares the open dialog, offers to save the current work, then shows the dialog and loads
    ''' the chosen file. The save prompt comes before the dialog is shown. If the user cancels the
    ''' dialog, nothing is loaded, but a save made at the prompt still stands.
    ''' </summary>
    Public Shared Sub OpenConversion(ByVal mainScreen As frmMainScreen)

        Dim fileName As String = String.Empty
        Dim filterList As New FileAssociationList

        filterList.AddItem(FileAssociationList.ItemKind.ucc)

        Using _OpenFileDialog As New OpenFileDialog
            With _OpenFileDialog
                .AddExtension = True
                .AutoUpgradeEnabled = True
                .CheckFileExists = True
                .CheckPathExists = True
                .Multiselect = False
                .DefaultExt = filterList.GetItemPattern(FileAssociationList.ItemKind.ucc, True)
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Filter = filterList.ToString
                .FilterIndex = 1
                .SupportMultiDottedExtensions = False
                .Title = StringTable.LookupString(73577951)
            End With

            ' The prompt appears only when the form asks for one and the current global conversion
            ' exists and supports saving.
            If (Globals.GetFormUC.IssueSavePrompt) Then
                If (Not Globals.Conversion Is Nothing _
                    AndAlso Globals.Conversion.SupportsSave) Then

                    If (XtraMessageBox.Show(StringTable.LookupString(73577973),
                                            StringTable.LookupString(73577550),
                                            MessageBoxButtons.YesNo,
                                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then

                        ' A fresh UCConversion is built from the global response and the current
                        ' screen settings. It is saved with saveAs False, so it goes straight to
                        ' the current file name when one is set.
                        Dim current As New UCConversion(Globals.GetResponse(), mainScreen)
                        current.SaveWithDialog(mainScreen, False)
                    End If
                End If
            End If

            If (_OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                fileName = _OpenFileDialog.FileName
            Else
                Return
            End If
        End Using

        LoadConversion(fileName, mainScreen)
    End Sub

    ''' <summary>
    ''' Restores a saved conversion and applies it to the main screen. The steps run in this order:
    ''' existence check, deserialization, window title and global names, enqueue, activation. If
    ''' activation fails, the screen is reset and the AfterOpen hook is skipped.
    ''' </summary>
    Public Shared Sub LoadConversion(ByVal fileName As String, ByVal mainScreen As frmMainScreen)

        ' A missing file shows a warning and returns before any state is touched.
        If (Not New IO.FileInfo(fileName).Exists) Then
            XtraMessageBox.Show(StringTable.LookupString(73577748),
                                StringTable.LookupString(73577951),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            Return
        End If

        Dim conversion As UCConversion = Nothing
        Try
            AppUtilities.ClearReadOnlyAttribute(fileName)

            ' The resolve handler is attached only while deserializing. The Finally block removes
            ' it whether the load succeeds or throws, so it never stays registered on the
            ' AppDomain.
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf FindAssembly
            Dim store As New BinaryFileStore(Of UCConversion)

            ' Any failure here, including a file that does not hold a UCConversion, lands in the
            ' single catch below. That catch shows one warning and returns with no state changed.
            conversion = store.Load(fileName, IO.FileAccess.ReadWrite)

        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73577796),
                        StringTable.LookupString(73577951),
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)
            Return
        Finally
            RemoveHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf FindAssembly
        End Try

        AppUtilities.SetWindowTitle(fileName, mainScreen)

        Globals.SetFilename(fileName)
        Globals.SetFilenameNoPath(System.IO.Path.GetFileName(fileName))

        ' The file is enqueued before activation, so it stays in the queue even when
        ' ActivateConversion fails.
        Globals.GetFileQueue.EnqueueFile(fileName, String.Empty, True)

        If (Not ActivateConversion(conversion, mainScreen)) Then
            AppUtilities.ResetMainScreen(mainScreen)
            Return
        End If

        Dim response As ConversionResponse = conversion.GetConversionResponse
        Dim request As ConversionRequest = response.GetRequest

        ' The hook is chosen by the restored request's own conversion, not by Globals.Conversion
        ' as in SaveToFile.
        If (request.GetConversion().OverrideDefaultOpen) Then
            response = conversion.GetConversionResponse
            response.GetRequest.GetConversion().AfterOpen(conversion.GetConversionResponse.GetRequest(), mainScreen)
        End If
    End Sub

    ''' <summary>
    ''' Applies a loaded conversion through AppUtilities.LoadConversion. On failure it calls
    ''' DequeueFile on the form and returns False, leaving the caller to reset the screen. On
    ''' success it enables the extra menu item and focuses the second action button.
    ''' </summary>
    Public Shared Function ActivateConversion(ByVal conversion As UCConversion,
                                              ByVal mainScreen As frmMainScreen) As Boolean
        With mainScreen
            If (Not AppUtilities.LoadConversion(conversion, mainScreen)) Then
                Globals.GetFormUC.DequeueFile()
                Return False
            End If
            .GetExtraMenuItem().Enabled = True
            DirectCast(.GetSecondActionButton(), Control).Focus()
        End With
        Return True
    End Function

    Private Shared Function FindAssembly(sender As Object,
                                         args As ResolveEventArgs) As System.Reflection.Assembly

        Dim entryAssembly As System.Reflection.Assembly = Nothing

        Dim desiredAssemblyIdentity As String = args.Name.Split(",".ToCharArray())(0)

        Dim loadedAssemblies() As System.Reflection.Assembly =
            AppDomain.CurrentDomain.GetAssemblies()
        For Each assembly As System.Reflection.Assembly In loadedAssemblies
            If (desiredAssemblyIdentity = assembly.FullName.Split(",".ToCharArray())(0)) Then
                entryAssembly = assembly
                Exit For
            End If
        Next

        Return entryAssembly
    End Function

End Class
End Namespace
