Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Imports Universal_Converter_3.BusinessLevel

Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Imports RichTextExtensions

Module AppUtilities

#Region "Theming"
    ''' <summary>
    ''' A single manager is kept for the life of the module so ApplyTheme can swap its global
    ''' palette without creating another.
    ''' </summary>
    Private StaticPalette As New ComponentFactory.Krypton.Toolkit.KryptonManager
#End Region

#Region "Converting Data Types"
    ''' <summary>
    ''' Converts the application's version to its string representation.
    ''' </summary>
    ''' <returns>Returns Major.Minor, Major.Minor.Build or Major.Minor.Build.Revision depending on which parts of the version number are set.</returns>
    ''' <remarks></remarks>
    Public Function GetAppVersionText() As String
        Dim temp As String = String.Empty
        If My.Application.Info.Version.Build = 0 AndAlso My.Application.Info.Version.Revision = 0 Then
            temp = StringTable.LookupString(73625586)
            temp = String.Format(temp, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        ElseIf My.Application.Info.Version.Build <> 0 AndAlso My.Application.Info.Version.Revision = 0 Then
            temp = StringTable.LookupString(73625344)
            temp = String.Format(temp, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Else
            temp = StringTable.LookupString(73625362)
            temp = String.Format(temp, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        End If
        Return temp
    End Function
    ''' <summary>
    ''' Converts a standard Version variable to its string representation.
    ''' </summary>
    ''' <param name="value">Version number to be converted</param>
    ''' <returns>Returns Major.Minor, Major.Minor.Build or Major.Minor.Build.Revision depending on which parts of the version number are set.</returns>
    ''' <remarks></remarks>
    Public Function FormatVersion(ByVal value As Version) As String
        Dim temp As String = String.Empty
        If value.Build = 0 AndAlso value.Revision = 0 Then
            temp = StringTable.LookupString(73625586)
            temp = String.Format(temp, value.Major, value.Minor)
        ElseIf value.Build <> 0 AndAlso value.Revision = 0 Then
            temp = StringTable.LookupString(73625344)
            temp = String.Format(temp, value.Major, value.Minor, value.Build)
        Else
            temp = StringTable.LookupString(73625362)
            temp = String.Format(temp, value.Major, value.Minor, value.Build, value.Revision)
        End If
        Return temp
    End Function
    ''' <summary>
    ''' Returns the version of the current Assembly (DLL or EXE).
    ''' </summary>
    ''' <returns>The version of the current Assembly (DLL or EXE).</returns>
    Public Function GetAppVersion() As Version
        Return My.Application.Info.Version
    End Function
    ''' <summary>
    ''' Converts a size in bytes to a readable string value with a suffix indicating the scale used.
    ''' </summary>
    ''' <param name="comSize">The size in bytes to convert to a string value</param>
    ''' <returns>The file size value (64-bit) converted to a string value with a suffix indicating the type of scale used</returns>
    Public Function FormatByteSize(ByVal comSize As Long) As String
        Dim fileSize As String = String.Empty
        Try
            ' Thresholds are powers of 1024: 1073741824 is 1024^3 and 1048576 is 1024^2, so 1536
            ' bytes gives 1536 / 1024 = 1.5 with the KB suffix, and 3221225472 gives 3 with the GB
            ' suffix.
            If (comSize >= 1073741824) Then
                ' return size in GB
                fileSize = Format((comSize / 1024 / 1024 / 1024), StringTable.LookupString(73625384)) & StringTable.LookupString(73584698)
            ElseIf (comSize >= 1048576) Then
                ' return size in MB
                fileSize = Format((comSize / 1024 / 1024), StringTable.LookupString(73625384)) & StringTable.LookupString(73584880)
            ElseIf (comSize >= 1024) Then
                ' return size in KB
                fileSize = Format((comSize / 1024), StringTable.LookupString(73625384)) & StringTable.LookupString(73625404)
            ElseIf (comSize < 1024) Then
                ' return size in bytes
                fileSize = Fix(comSize) & StringTable.LookupString(73625414)
            End If
        Catch ex As Exception
            fileSize = StringTable.LookupString(73625419)
        End Try
        Return fileSize
    End Function
#Region "Strings"
    ''' <summary>
    ''' Removes every match of a stored regular expression pattern from a string.
    ''' </summary>
    ''' <param name="currentString">The string to strip the matching characters from</param>
    ''' <returns>The given string with all matches removed. Will return the same string if nothing matched.</returns>
    ''' <remarks></remarks>
    Public Function StripPattern(ByVal currentString As String) As String
        Return Regex.Replace(currentString, StringTable.LookupString(73578506), String.Empty, RegexOptions.IgnoreCase)
    End Function
    ''' <summary>
    ''' Pads a string at its end up to a set length
    ''' </summary>
    ''' <param name="firststring">String to pad to the specified length</param>
    ''' <param name="totalLength">The approximate length of the resulting string</param>
    ''' <returns>A string that has been padded to the specified length (unchanged if the desired length is less than the current length)</returns>
    Public Function PadStringEnd(ByVal firststring As String, ByVal totalLength As Integer) As String
        Dim diff As Integer
        ' A totalLength at or below the current length makes the loop run zero times and returns
        ' the string unchanged.
        diff = totalLength - firststring.Length
        For index As Integer = 0 To diff - 1
            ' One copy of the looked-up string is appended per missing character, so the result
            ' reaches totalLength exactly only when that string is one character long.
            firststring &= StringTable.LookupString(73575728)
        Next
        Return firststring
    End Function
    ''' <summary>
    ''' Enumerates a Character a certain number of times and returns the enumerated string (this case works great with " ").
    ''' </summary>
    ''' <param name="character2Iterate">The character to enumerate</param>
    ''' <param name="length2Iterate">The maximum number of times to enumerate the specified character</param>
    ''' <returns>Returns a string concatenated with the requested number of Characters</returns>
    Function RepeatChar(ByVal character2Iterate As Char, ByVal length2Iterate As Integer) As String
        Dim temp As String = String.Empty
        ' A zero or negative length gives an empty string.
        For index As Integer = 0 To length2Iterate - 1 Step 1
            temp &= character2Iterate
        Next
        Return temp
    End Function
#End Region
#End Region

    Public Sub LoadAssemblyList(ByVal list As AssemblyListView)
        ' Only assemblies already loaded into the current AppDomain are listed; ones loaded later
        ' appear only after another call.
        list.Items.Clear()
        For Each entry As System.Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies

            list.Items.Add(New ListViewItem(New String() {entry.GetName.Name, entry.GetName.Version.ToString}))

        Next entry
        list.ReSort(0)
    End Sub
    Public Sub FillSystemInfo(ByVal list As ListView)
        ' Groups are added to the list before any record so each record can be placed in its
        ' group.
        list.Items.Clear()

        Dim grpApplication As New ListViewGroup
        grpApplication.Header = StringTable.LookupString(73625433)
        list.Groups.Add(grpApplication)

        Dim grpRuntime As New ListViewGroup
        grpRuntime.Header = StringTable.LookupString(73625451)
        list.Groups.Add(grpRuntime)

        Dim grpFileSystem As New ListViewGroup
        grpFileSystem.Header = StringTable.LookupString(73625466)
        list.Groups.Add(grpFileSystem)

        Dim grpMouse As New ListViewGroup
        grpMouse.Header = StringTable.LookupString(73624724)
        list.Groups.Add(grpMouse)

        Dim grpOperatingSystem As New ListViewGroup
        grpOperatingSystem.Header = StringTable.LookupString(73624728)
        list.Groups.Add(grpOperatingSystem)

        Dim grpScreen As New ListViewGroup
        grpScreen.Header = StringTable.LookupString(73624759)
        list.Groups.Add(grpScreen)

        Dim grpNow As New ListViewGroup
        grpNow.Header = StringTable.LookupString(73624772)
        list.Groups.Add(grpNow)

        AddListViewRecord(list, StringTable.LookupString(73624790), StringTable.LookupString(73580205), grpApplication)
        AddListViewRecord(list, StringTable.LookupString(73576772), GetAppVersionText(), grpApplication)
        AddListViewRecord(list, StringTable.LookupString(73624790), My.Computer.Name, grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73624793), My.Computer.Info.InstalledUICulture.Name, grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73624808), My.Computer.FileSystem.Drives.Count.ToString, grpRuntime)
        Dim drivelist As String = String.Empty
        For Each drive As DriveInfo In My.Computer.FileSystem.Drives
            drivelist &= drive.Name & StringTable.LookupString(73578506)
        Next
        ' Trailing spaces left by the separator after the last drive name are trimmed.
        AddListViewRecord(list, StringTable.LookupString(73624826), drivelist.TrimEnd(" "c), grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73624596), My.Computer.Ports.SerialPortNames.Count.ToString, grpRuntime)
        Dim temp As String = String.Empty
        For Each port As String In My.Computer.Ports.SerialPortNames
            temp &= port & StringTable.LookupString(73592470)
        Next
        ' Trailing commas and spaces after the last port name are trimmed; with no serial ports
        ' the value is empty.
        AddListViewRecord(list, StringTable.LookupString(73624613), temp.TrimEnd(", ".ToCharArray), grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73624630), FormatByteSize(CLng(My.Computer.Info.TotalPhysicalMemory)), grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73624650), FormatByteSize(CLng(My.Computer.Info.AvailablePhysicalMemory)), grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73624682), FormatByteSize(CLng(My.Computer.Info.TotalVirtualMemory)), grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73624973), FormatByteSize(CLng(My.Computer.Info.AvailableVirtualMemory)), grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73625004), FormatByteSize(CLng(My.Application.Info.WorkingSet.ToString)), grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73625022), My.Computer.Network.IsAvailable.ToString, grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73625046), My.Application.IsNetworkDeployed.ToString, grpRuntime)
        AddListViewRecord(list, StringTable.LookupString(73625071), My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624832), My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624868), My.Computer.FileSystem.CurrentDirectory, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624892), My.Computer.FileSystem.SpecialDirectories.Desktop, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624898), My.Application.Info.DirectoryPath, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624927), My.Computer.FileSystem.SpecialDirectories.MyDocuments, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624938), My.Computer.FileSystem.SpecialDirectories.ProgramFiles, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624198), My.Computer.FileSystem.SpecialDirectories.Programs, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624213), My.Computer.FileSystem.SpecialDirectories.Temp, grpFileSystem)
        AddListViewRecord(list, StringTable.LookupString(73624216), My.Computer.Mouse.ButtonsSwapped.ToString, grpMouse)
        AddListViewRecord(list, StringTable.LookupString(73624246), My.Computer.Mouse.WheelExists.ToString, grpMouse)
        ' With no wheel the scroll-line count is replaced by the placeholder string.
        AddListViewRecord(list, StringTable.LookupString(73624257), If(My.Computer.Mouse.WheelExists = False, StringTable.LookupString(73624282), My.Computer.Mouse.WheelScrollLines.ToString), grpMouse)
        AddListViewRecord(list, StringTable.LookupString(73624300), My.Computer.Info.OSFullName, grpOperatingSystem)
        AddListViewRecord(list, StringTable.LookupString(73624316), My.Computer.Info.OSPlatform, grpOperatingSystem)
        AddListViewRecord(list, StringTable.LookupString(73576772), My.Computer.Info.OSVersion, grpOperatingSystem)
        AddListViewRecord(list, StringTable.LookupString(73624067), My.Computer.Screen.BitsPerPixel.ToString, grpScreen)
        AddListViewRecord(list, StringTable.LookupString(73624088), My.Computer.Screen.WorkingArea.Width.ToString & StringTable.LookupString(73632756) & My.Computer.Screen.WorkingArea.Height.ToString, grpScreen)
        AddListViewRecord(list, StringTable.LookupString(73624105), My.Computer.Screen.WorkingArea.IsEmpty.ToString, grpScreen)
        AddListViewRecord(list, StringTable.LookupString(73624120), My.Computer.Screen.Primary.ToString, grpScreen)
        ' Hour and minute are padded by FormatTwoDigits; the date below is day, month, year
        ' without padding.
        AddListViewRecord(list, StringTable.LookupString(73606435), FormatTwoDigits(Now.Hour) & StringTable.LookupString(73606059) & FormatTwoDigits(Now.Minute), grpNow)
        AddListViewRecord(list, StringTable.LookupString(73624144), String.Concat(Now.Day.ToString, StringTable.LookupString(73577474), Now.Month.ToString, StringTable.LookupString(73577474), Now.Year.ToString), grpNow)
    End Sub

    ''' <summary>
    ''' Returns the scientific or non-scientific value of a unit, depending on the user's display style.
    ''' </summary>
    Public Function FormatUnit(ByVal value As Unit) As String
        ' Any display style other than Scientific uses the non-scientific text.
        If GetSettings().GetUnitDisplayStyle() = Globals.UnitDisplayStyle.Scientific Then
            Return value.Scientific
        Else
            Return value.NonScientific
        End If
    End Function

    Public Sub ShowConversionControls(ByRef current As frmMainScreen)

        With current
            .GetPrecisionSpinEdit().Visible = True

            .GetOptionLabel().Visible = True

            .GetThousandSeparatorCheckBox().Visible = True

            .GetSecondCheckBox().Visible = True

            .GetDigitGroupingCheckBox().Visible = True
            ' The cast requires the input editor's properties to be a RepositoryItemButtonEdit;
            ' the first button is shown together with the other options.
            CType(.GetInputButtonEdit().Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Visible = True
        End With

    End Sub

    Public Sub HideConversionControls(ByRef current As frmMainScreen)

        With current
            .GetPrecisionSpinEdit().Visible = False

            .GetOptionLabel().Visible = False

            .GetThousandSeparatorCheckBox().Visible = False

            .GetSecondCheckBox().Visible = False

            .GetDigitGroupingCheckBox().Visible = False
            ' Hides the first input button along with the conversion options, mirroring
            ' ShowConversionControls.
            CType(.GetInputButtonEdit().Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Visible = False
        End With

    End Sub

    Public Sub ResetMainScreen(ByRef current As frmMainScreen)

        With current
            'Clear out the Text of the fields
            .GetNotesMemo().Text = String.Empty

            .GetInputButtonEdit().Text = String.Empty

            'Clear out the Collections of the fields
            .GetFromUnitComboBox().Properties.Items.Clear()

            .GetToUnitComboBox().Properties.Items.Clear()

            'Clear out the Selected Item of the fields
            .GetFromUnitComboBox().SelectedItem = Nothing

            .GetToUnitComboBox().SelectedItem = Nothing

            .GetFormatComboBox().SelectedItem = Nothing

            .tslConversion.Text = StringTable.LookupString(73624155)

            .AcceptButton = .GetSecondActionButton()

            ShowConversionControls(current)

            ' DeInitialize runs before the reference is dropped so the conversion can undo what it
            ' set up on this form.
            If Globals.Conversion IsNot Nothing Then Globals.Conversion.DeInitialize(current)
            Globals.Conversion = Nothing

            ' temp is never assigned, so this stores the default value of ConversionResponse in
            ' the global, discarding the previous response.
            Dim temp As ConversionResponse
            Globals.SetResponse(temp)

            .GetToolButtonThree().Enabled = False
            .GetFileMenuItemThree().Enabled = False
            .GetFileMenuItemFour().Enabled = False
            .GetSecondActionButton().Text = StringTable.LookupString(73624175)
            .GetFirstCheckBox().Visible = False
            .GetInputButtonEdit().Enabled = True

            .GetSecondActionButton().SuperTip = Nothing

            ' Only the three tabs with these titles stay visible after a reset; every other page
            ' is hidden.
            For Each tab As DevExpress.XtraTab.XtraTabPage In .GetMainTabs().TabPages
                If tab.Text = StringTable.LookupString(73625532) OrElse tab.Text = StringTable.LookupString(73625537) OrElse tab.Text = StringTable.LookupString(73625561) Then
                    tab.PageVisible = True
                Else
                    tab.PageVisible = False
                End If
            Next

            ' The first button of both combos is set back to the drop-down glyph.
            CType(.GetFromUnitComboBox().Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Combo
            CType(.GetToUnitComboBox().Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Combo

            .GetConversionSelector().Enabled = True

            .Refresh()

            .GetFirstToolButton().Enabled = False
            .GetToolButtonFour().Enabled = False
            .GetSecondToolButton().Enabled = False
            .GetTenthMenuItem().Enabled = False
            .GetToolButtonFive().Enabled = False
            .GetTwelfthMenuItem().Enabled = False

            ' Index -1 leaves the format combo with no selection.
            .GetFormatComboBox().SelectedIndex = -1

            .GetFirstActionButton().Enabled = True
            .GetFirstActionButton().Visible = True

            .GetDigitGroupingCheckBox().Checked = False
            .GetThousandSeparatorCheckBox().Checked = False
            .GetSecondCheckBox().Checked = False
            .GetFirstCheckBox().Checked = False

            ' This must stay last: the step-one layout disables the combos, the input and the
            ' first action button that were enabled above, so the form ends in the step-one state.
            ShowStepOneLayout(current)
        End With
    End Sub

    Public Sub FilterConversionButtons(ByRef current As frmSelectConversion, ByVal searchstring As String)
        ' In Visual Basic a Nothing string compares equal to String.Empty, so a Nothing search
        ' also lays out every button.
        If searchstring = String.Empty Then
            ConversionHelper.LayoutButtonPages(ConversionHelper.CreateConversionButtons(), current)
        Else
            ' Both the button text and the search text are trimmed, lowercased and stripped of the
            ' same three strings before the substring test, so matching ignores case and those
            ' characters.
            Dim search3 = (From flow In ConversionHelper.CreateConversionButtons() Where flow.Text.Trim.Replace(StringTable.LookupString(73578506), String.Empty).Replace(StringTable.LookupString(73577474), String.Empty).Replace(StringTable.LookupString(73577714), String.Empty).ToLower.Contains(searchstring.Trim.ToLower.Replace(StringTable.LookupString(73578506), String.Empty).Replace(StringTable.LookupString(73577474), String.Empty).Replace(StringTable.LookupString(73577714), String.Empty))).ToList

            ' When nothing matches, the tab pages are cleared rather than laid out with an empty
            ' list.
            If search3.Count > 0 Then
                ConversionHelper.LayoutButtonPages(search3, current)
            Else
                ConversionHelper.ClearTabPages(current)
            End If
        End If

    End Sub

    Public Sub ShowStepOneLayout(ByVal current As frmMainScreen)
        With current
            ' Each step layout shows exactly one step menu and records the step number in
            ' CurrentStep.
            .GetStepOneMenu().Visible = True
            .GetStepTwoMenu().Visible = False
            .GetStepThreeMenu().Visible = False
            .GetStepFourMenu().Visible = False
            .GetFromUnitComboBox().Enabled = False
            .GetToUnitComboBox().Enabled = False
            .GetFirstActionButton().Enabled = False
            .GetInputButtonEdit().Enabled = False
            .GetSecondActionButton().Enabled = False
            .GetMenuItemEighteen().Enabled = False
            .GetMenuItemNineteen().Enabled = False
            .GetThirdActionButton().Focus()
            .CurrentStep = 1
        End With
    End Sub

    Public Sub ShowStepTwoLayout(ByVal current As frmMainScreen)
        With current
            .GetStepOneMenu().Visible = False
            .GetStepTwoMenu().Visible = True
            .GetStepThreeMenu().Visible = False
            .GetStepFourMenu().Visible = False
            .GetFromUnitComboBox().Enabled = True
            .GetToUnitComboBox().Enabled = True
            .GetFirstActionButton().Enabled = True
            .GetFromUnitComboBox().Focus()
            .GetInputButtonEdit().Enabled = False
            .GetSecondActionButton().Enabled = False
            .GetMenuItemEighteen().Enabled = False
            .GetMenuItemNineteen().Enabled = False
            .CurrentStep = 2
        End With
    End Sub

    Public Sub ShowStepThreeLayout(ByVal current As frmMainScreen)
        With current
            .GetStepOneMenu().Visible = False
            .GetStepTwoMenu().Visible = False
            .GetStepThreeMenu().Visible = True
            .GetStepFourMenu().Visible = False
            .GetFromUnitComboBox().Enabled = True
            .GetToUnitComboBox().Enabled = True
            .GetFirstActionButton().Enabled = True
            .GetInputButtonEdit().Enabled = True
            .GetInputButtonEdit().Focus()
            .GetSecondActionButton().Enabled = False
            .GetMenuItemEighteen().Enabled = False
            .GetMenuItemNineteen().Enabled = False
            .CurrentStep = 3
        End With
    End Sub

    Public Sub ShowStepFourLayout(ByVal current As frmMainScreen)
        With current
            .GetStepOneMenu().Visible = False
            .GetStepTwoMenu().Visible = False
            .GetStepThreeMenu().Visible = False
            .GetStepFourMenu().Visible = True
            .GetFromUnitComboBox().Enabled = True
            .GetToUnitComboBox().Enabled = True
            .GetFirstActionButton().Enabled = True
            .GetInputButtonEdit().Enabled = True
            ' Only step four enables the second action button and menu items eighteen and
            ' nineteen.
            .GetSecondActionButton().Enabled = True
            .GetMenuItemEighteen().Enabled = True
            .GetMenuItemNineteen().Enabled = True
            .CurrentStep = 4
        End With
    End Sub


    ''' <summary>
    ''' Moves the main screen to the wizard step that matches the current conversion and the values entered so far.
    ''' </summary>
    ''' <param name="current"></param>
    ''' <remarks></remarks>
    Public Sub UpdateWizardStep(ByVal current As frmMainScreen)
        With current
            ' Without a current conversion the wizard step is left as it is.
            If Globals.Conversion IsNot Nothing Then
                If String.IsNullOrWhiteSpace(.GetToUnitComboBox().Text) Then
                    ShowStepTwoLayout(current)
                    .GetToUnitComboBox().Focus()
                ' Index 0 on the from-unit combo is treated as no unit chosen and sends the wizard
                ' back to step two.
                ElseIf .GetFromUnitComboBox().SelectedIndex <> 0 Then
                    ' Non-numerical conversions accept any non-blank input; numerical ones need
                    ' text that IsNumeric accepts, so "12.5" reaches step four and "abc" stays on
                    ' step three.
                    If TypeOf Globals.Conversion Is NonNumericalConversion Then
                        If Not String.IsNullOrWhiteSpace(.GetInputButtonEdit().Text) Then
                            ShowStepFourLayout(current)
                        Else
                            ShowStepThreeLayout(current)
                        End If
                    Else
                        If Not IsNumeric(.GetInputButtonEdit().Text) Then
                            ShowStepThreeLayout(current)
                        Else
                            ShowStepFourLayout(current)
                        End If
                    End If
                Else
                    ShowStepTwoLayout(current)
                End If
            End If
        End With
    End Sub

    Public Sub ShowInputTooltip()
        Dim toolTip As New SuperToolTip()
        Dim title As New ToolTipTitleItem()
        title.Text = StringTable.LookupString(73624190)
        ' LeftIndent of 6 indents the body text under the title.
        Dim item2 As New ToolTipItem With {.LeftIndent = 6, .Text = StringTable.LookupString(73624459)}
        toolTip.Items.Add(title)
        toolTip.Items.Add(item2)
        ' The tooltip is set on the default main screen instance, not on a form passed in.
        My.Forms.frmMainScreen.GetInputButtonEdit().SuperTip = toolTip
    End Sub
    Public Sub ClearInputTooltip()
        My.Forms.frmMainScreen.GetInputButtonEdit().ResetSuperTip()
    End Sub
    ''' <summary>
    ''' Removes the Attributes from sFile, effectively setting it to Normal
    ''' </summary>
    ''' <param name="sFile"></param>
    ''' <remarks></remarks>
    Public Sub ClearReadOnlyAttribute(ByVal sFile As String)
        Try
            ' Normal clears every attribute, not just read-only; any failure, such as a missing
            ' file or denied access, is silently ignored.
            File.SetAttributes(sFile, FileAttributes.Normal)
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Loads a saved conversion into the main form and sets its toggles and result fields.
    ''' </summary>
    ''' <param name="dbo">The data to bind to the form</param>
    ''' <param name="current">The form that will bind the data</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadConversion(ByVal dbo As UCConversion, ByVal current As frmMainScreen) As Boolean
        Try
            Dim fcr As ConversionResponse = dbo.GetConversionResponse()

            Dim wasError As Boolean = False
            ' Globals are only updated after the conversion is selected without error, so a failed
            ' selection leaves Globals.Conversion and the history untouched.
            ConversionHelper.SelectConversion(fcr.GetRequest().GetConversion(), wasError)

            If wasError Then
                SetWindowTitle(String.Empty, current)
                Return False
            End If

            Globals.Conversion = fcr.GetRequest().GetConversion()
            Globals.SetResponse(fcr)
            Globals.History.Add(dbo.GetConversionResponse())

            With current
                ' These flags only ever check a box and never uncheck one, so a box already
                ' checked on the form stays checked when the saved value is false.
                If dbo.GetScientificNotation() Then
                    .GetSecondCheckBox().Checked = True
                End If

                If dbo.GetThousandSeparators() Then
                    .GetThousandSeparatorCheckBox().Checked = True
                End If

                If dbo.GetThreeDigitGrouping() Then
                    .GetDigitGroupingCheckBox().Checked = True
                End If

                .GetPrecisionSpinEdit().Value = dbo.GetPrecision()
                Globals.CurrentPrecision = dbo.GetPrecision()
            End With

            ' When the conversion overrides the default open, the combos and input are not filled
            ' from the saved request here.
            If Not Globals.Conversion.OverrideDefaultOpen Then
                With current
                    .GetFromUnitComboBox().Text = fcr.GetRequest().GetConvertFrom().ToString
                    .GetToUnitComboBox().Text = fcr.GetRequest().GetConvertTo().ToString
                    .GetInputButtonEdit().Text = fcr.GetRequest().GetData().ToString
                End With
            End If

            With current
                .GetToolButtonThree().Enabled = True
                .GetFileMenuItemThree().Enabled = True
                .GetFileMenuItemFour().Enabled = True

                ' The notes text follows one display mode by priority: scientific notation first,
                ' then thousand separators, then digit grouping, then the user's rounding
                ' preference.
                If .GetSecondCheckBox().Checked = True Then
                    .GetNotesMemo().Text = Globals.GetResponse().FormatRoundedWithUnit(-1)
                ElseIf .GetThousandSeparatorCheckBox().Checked = True Then
                    .GetNotesMemo().Text = Globals.GetResponse().FormatGroupedWithUnit(-1)
                ElseIf .GetDigitGroupingCheckBox().Checked = True Then
                    .GetNotesMemo().Text = Globals.GetResponse().FormatFullyGroupedWithUnit(-1)
                Else
                    ' With a rounding type that is neither decimal places nor significant figures,
                    ' the notes memo keeps whatever text it already had.
                    If GetSettings().GetRoundingType() = Globals.RoundingType.DecimalPlaces Then
                        .GetNotesMemo().Text = Globals.GetResponse().FormatDecimalPlaces(-1)
                    ElseIf GetSettings().GetRoundingType() = Globals.RoundingType.SignificantFigures Then
                        .GetNotesMemo().Text = Globals.GetResponse().FormatSignificant(-1)
                    End If
                End If
            End With

            Return True

        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73624511), StringTable.LookupString(73577951), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ResetMainScreen(current)

            SetWindowTitle(String.Empty, current)

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Displays the name of the current file loaded, or the default title if no file is loaded.
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <param name="current"></param>
    ''' <remarks></remarks>
    Public Sub SetWindowTitle(ByVal filePath As String, ByVal current As frmMainScreen)
        If String.IsNullOrEmpty(filePath) Then
            ' Nothing or an empty path shows the default title; otherwise only the file name,
            ' without its folder, precedes the version.
            current.Text = StringTable.LookupString(73625168) & GetAppVersionText() & StringTable.LookupString(73625195)
        Else
            current.Text = Path.GetFileName(filePath) & StringTable.LookupString(73624543) & GetAppVersionText()
        End If

    End Sub
    ''' <summary>
    ''' Converts the contents and formatting of a given Rich Text Box into a markup string.
    ''' </summary>
    ''' <param name="rbx">The Text Box whose values should be formatted</param>
    ''' <returns>Given Text Box Values concatenated into a formatted string</returns>
    ''' <remarks></remarks>
    Public Function ConvertRichTextToMarkup(ByVal rbx As RichTextBox) As Object

        ' Make sure something was passed.
        If rbx.Text.Length = 0 Then Return String.Empty
        ' Turn off updating the text box.
        Globals.LockWindowUpdate(rbx.Handle)
        Dim I As Integer
        Dim prev_bold, prev_italic As Boolean
        Dim prev_font_name As String
        Dim prev_font_size As Short
        Dim sel_start, sel_length As Long

        ' Save the current selection.
        sel_start = rbx.SelectionStart
        sel_length = rbx.SelectionLength

        ' Start with the first character.
        rbx.Select(0, 1)
        Dim program_text As String = StringTable.LookupString(73624569) ' Add the header.
        Dim prev_color As String = rbx.SelectionColor.ToKnownColor.ToString()
        prev_bold = rbx.SelectionFont.Bold
        prev_italic = rbx.SelectionFont.Italic
        prev_font_name = rbx.SelectionFont.FontFamily.Name
        ' The size is stored as a Short, so only its whole-number value is kept for later
        ' comparisons.
        prev_font_size = CShort(rbx.SelectionFont.Size)
        program_text &= StringTable.LookupString(73624334) & prev_font_name & StringTable.LookupString(73624367) & prev_font_size & StringTable.LookupString(73624379) & prev_color & StringTable.LookupString(73624405)

        ' Handle bold and italic turning on.
        If prev_bold Then program_text &= StringTable.LookupString(73624414)
        If prev_italic Then program_text &= StringTable.LookupString(73624416)

        ' Add the first character to the result string.
        program_text = program_text & EscapeMarkupChar(rbx.Text.Substring(0, 1))

        ' Process the rest of the characters.
        For I = 2 To rbx.Text.Length
            ' See if this character is different.
            rbx.Select(I - 1, 1)

            ' Start a new paragraph if necessary.
            If rbx.Text.Substring(I - 1, 1) = System.Convert.ToChar(10) Then program_text = program_text & StringTable.LookupString(73624426)

            If (rbx.SelectionColor.ToKnownColor.ToString() <> prev_color) _
                    Or (rbx.SelectionFont.FontFamily.Name <> prev_font_name) _
                    Or (rbx.SelectionFont.Size <> prev_font_size) Then
                ' Put a font and color command.
                program_text = program_text & StringTable.LookupString(73624445) & rbx.SelectionFont.FontFamily.Name & StringTable.LookupString(73624367) & rbx.SelectionFont.Size & StringTable.LookupString(73624379) & rbx.SelectionColor.ToKnownColor.ToString() & StringTable.LookupString(73624405)
            End If
            If rbx.SelectionFont.Bold <> prev_bold Then
                If rbx.SelectionFont.Bold = False Then program_text = program_text & StringTable.LookupString(73623717) Else program_text = program_text & StringTable.LookupString(73624414)
            End If
            If rbx.SelectionFont.Italic <> prev_italic Then
                If rbx.SelectionFont.Italic = False Then program_text = program_text & StringTable.LookupString(73623720) Else program_text = program_text & StringTable.LookupString(73624416)
            End If

            ' Insert the character.
            program_text = program_text & EscapeMarkupChar(Mid(rbx.Text, I, 1))
            ' Update the previous character's appearance.
            prev_color = rbx.SelectionColor.ToKnownColor.ToString()
            prev_bold = rbx.SelectionFont.Bold
            prev_italic = rbx.SelectionFont.Italic
            prev_font_name = rbx.SelectionFont.FontFamily.Name
            prev_font_size = CShort(rbx.SelectionFont.Size)
        Next I

        ' Make sure the bold and italic commands are ended.
        If prev_bold Then program_text = program_text & "\b0 "
        If prev_italic Then program_text = program_text & "\i0 "

        ' Finish with the footer.
        program_text = program_text & StringTable.LookupString(73623731)

        ' Restore the selection.
        rbx.Select(CInt(sel_start), CInt(sel_length))

        ' Allow the box to update again.
        Globals.LockWindowUpdate(IntPtr.Zero)
        Return program_text
    End Function
    Private Function EscapeMarkupChar(ByVal ch As String) As String
        ' Backslash and braces are control characters in the markup and are written with a leading backslash.
        If ch = "\" OrElse ch = "{" OrElse ch = "}" Then Return "\" & ch
        Return ch
    End Function
    Public Sub SetSelectionFontFamily(ByVal rbx As AdvancedRichTextBox, ByVal style As String)
        Globals.LockWindowUpdate(rbx.Handle)
        Dim selStart As Integer = rbx.SelectionStart
        Dim selLength As Integer = rbx.SelectionLength
        ' Each character keeps its own size and style; only the family changes, so a mixed
        ' selection keeps its sizes. A zero-length selection changes nothing.
        For x As Integer = selStart To selStart + selLength - 1
            rbx.Select(x, 1)
            rbx.SelectionFont2 = New Font(style, rbx.SelectionFont2.Size, rbx.SelectionFont2.Style)
        Next x
        ' The original selection is restored after the per-character selects moved it.
        rbx.SelectionStart = selStart
        rbx.SelectionLength = selLength
        Globals.LockWindowUpdate(IntPtr.Zero)
    End Sub
    ''' <summary>
    ''' Checks that certain files and folders exist on this machine.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EnsureDataFiles()
        'Make sure the folder for temporary files exists
        If New DirectoryInfo(Globals.GetTempFilesLocation).Exists = False Then
            Directory.CreateDirectory(Globals.GetTempFilesLocation)
        End If

        ' Source files are copied only when missing from the temp folder, and with overwrite off,
        ' so copies already there are never replaced.
        Dim dil As New DirectoryInfo(Path.Combine(System.Windows.Forms.Application.StartupPath, StringTable.LookupString(73623752)))

        ' GetFiles throws when the source folder does not exist, and nothing in this method
        ' catches that.
        Dim fils() As FileInfo = dil.GetFiles(StringTable.LookupString(73623768), SearchOption.TopDirectoryOnly)
        For Each temp As FileInfo In fils
            ' If the file does not already exist in the temp files folder, copy it there
            If New FileInfo(Path.Combine(Globals.GetTempFilesLocation, temp.Name)).Exists = False Then
                Try
                    File.Copy(temp.FullName, Path.Combine(Globals.GetTempFilesLocation, temp.Name), False)
                Catch ex As Exception
                    ' The copy failed; keep running the application, just with less features.
                End Try
            End If
        Next

        ' The target is the parent of the current user's application data folder, one level above
        ' the version-specific folder, so the file is placed there once and not per version.
        If New FileInfo(Path.Combine(Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).FullName, StringTable.LookupString(73623789))).Exists = False Then
            Try
                File.Copy(Path.Combine(System.Windows.Forms.Application.StartupPath, StringTable.LookupString(73623789)), Path.Combine(Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).FullName, StringTable.LookupString(73623789)), False)
            Catch ex As Exception
                ' The copy failed, so make sure a Friendly Message is displayed
                XtraMessageBox.Show(StringTable.LookupString(73623558), StringTable.LookupString(73580205), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Pads a string at its end up to a certain length.
    ''' </summary>
    ''' <param name="firststring">The string to pad</param>
    ''' <param name="totalLength">The desired length of the Output string</param>
    ''' <returns>The requested string padded at its end</returns>
    Public Function PadTextEnd(ByVal firststring As String, ByVal totalLength As Integer) As String
        Dim diff As Integer
        ' A totalLength at or below the current length leaves the string unchanged; the appended
        ' string is added once per missing character.
        diff = totalLength - firststring.Length
        For index As Integer = 0 To diff - 1
            firststring &= StringTable.LookupString(73578506)
        Next
        Return firststring
    End Function
    ''' <summary>
    ''' Returns the value of <c>ViewablePath</c> with a leading character if the value is under 10.
    ''' </summary>
    ''' <param name="ViewablePath">The value to prefix if its value is less than 10.</param>
    ''' <returns>If the value is less than 10, the prefix followed by the given integer. Otherwise, the integer as a string.</returns>
    Public Function FormatTwoDigits(ByVal ViewablePath As Integer) As String
        Dim temp As String = String.Empty
        ' Every value below 10 is prefixed, including negative numbers, while 10 and above are
        ' returned unchanged.
        If ViewablePath < 10 Then
            temp = StringTable.LookupString(73575728) & ViewablePath.ToString
        Else
            temp = ViewablePath.ToString
        End If
        Return temp
    End Function
    Public Sub ApplyUnitLabels(ByVal current As frmMainScreen)
        With current
            ' Globals.MultiText must hold at least twelve entries, indices 0 to 11, one per menu
            ' item.
            .GetMenuItemSix().Text = Globals.MultiText(0).Name
            .GetMenuItemSeven().Text = Globals.MultiText(1).Name
            .GetMenuItemEight().Text = Globals.MultiText(2).Name
            .GetMenuItemNine().Text = Globals.MultiText(3).Name
            .GetMenuItemTen().Text = Globals.MultiText(4).Name
            .GetMenuItemEleven().Text = Globals.MultiText(5).Name
            .GetMenuItemTwelve().Text = Globals.MultiText(6).Name
            .GetMenuItemThirteen().Text = Globals.MultiText(7).Name
            .GetMenuItemFourteen().Text = Globals.MultiText(8).Name
            .GetMenuItemFifteen().Text = Globals.MultiText(9).Name
            .GetMenuItemSixteen().Text = Globals.MultiText(10).Name
            .GetMenuItemSeventeen().Text = Globals.MultiText(11).Name

            ' Tooltips are built from the Text set just above, so these lines must come after the
            ' name assignments.
            .GetMenuItemSix().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemSix().Text
            .GetMenuItemSeven().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemSeven().Text
            .GetMenuItemEight().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemEight().Text
            .GetMenuItemNine().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemNine().Text
            .GetMenuItemTen().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemTen().Text
            .GetMenuItemEleven().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemEleven().Text
            .GetMenuItemTwelve().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemTwelve().Text
            .GetMenuItemThirteen().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemThirteen().Text
            .GetMenuItemFourteen().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemFourteen().Text
            .GetMenuItemFifteen().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemFifteen().Text
            .GetMenuItemSixteen().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemSixteen().Text
            .GetMenuItemSeventeen().ToolTipText = StringTable.LookupString(73623603) & .GetMenuItemSeventeen().Text
        End With
    End Sub
    ''' <summary>
    ''' A string format function that replaces older text the previous app version used
    ''' </summary>
    ''' <param name="column"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReplaceLegacyText(ByVal column As String) As String
        ' Only the first old string found is replaced; if both are present, the second stays as it
        ' is.
        If column.Contains(StringTable.LookupString(73623631)) = True Then
            Return column.Replace(StringTable.LookupString(73623631), StringTable.LookupString(73623657))
        ElseIf column.Contains(StringTable.LookupString(73623947)) = True Then
            Return column.Replace(StringTable.LookupString(73623947), StringTable.LookupString(73623657))
        Else
            Return column
        End If
    End Function
    Public Sub ApplyTheme(ByVal current As UCTheme)
        ' "Enable skins for all supported forms at once."  APPLIES TO ALL FORMS IN THE APPLICATION
        ' If used, it must be called before the application starts to run, i.e. in the Main method with Windows Forms.

        'The order of the calls is important: register a skin assembly first, then call ForceDefaultLookAndFeelChanged method.
        DevExpress.Skins.SkinManager.EnableFormSkins()

        'To setup your application to use the DevExpress Visual Themes, register the required skin assemblies in your application:
        DevExpress.Skins.SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.XtraThemes).Assembly)

        'Register DevExpress well-known Bonus Skins
        DevExpress.UserSkins.BonusSkins.Register()

        'Specify the predefined skin you want to use for this form and all its controls:  APPLIES TO ALL FORMS IN THE APPLICATION
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(current.GetDevXStyleName())
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle(DevExpress.LookAndFeel.LookAndFeelStyle.Skin, False, True)
        ' Forcing the change after the skin and style are set makes already open DevExpress forms
        ' repaint with the new skin.
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()

        'When the manager is active, it will replace the palette functionality of the controls. So
        'when you set the GlobalPalette, all the controls will change over to using this value.
        Dim k As New ComponentFactory.Krypton.Toolkit.KryptonPalette
        ' ASCIIEncoding turns any non-ASCII character in the theme XML into "?", so legacy text is
        ' replaced before encoding and the palette sees only ASCII bytes.
        k.Import(New ASCIIEncoding().GetBytes(ReplaceLegacyText(current.GetThemeXml())))
        ' Assigning the global palette on the one shared manager switches every Krypton control in
        ' the application to it.
        StaticPalette.GlobalPalette = k
    End Sub

    Private Sub AddListViewRecord(ByRef list As ListView, ByVal title As String, ByVal value As String, ByVal groupname As ListViewGroup)
        ' Each record is two columns, title then value, shown under the given group.
        Dim tempRecord As New ListViewItem(New String() {title, value})
        tempRecord.Group = groupname
        list.Items.Add(tempRecord)
    End Sub
End Module
