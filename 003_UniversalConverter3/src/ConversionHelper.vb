Imports System.Reflection
Imports DevExpress.XtraEditors

Public Module ConversionHelper

  ''' <summary>
  ''' Set through SetSelectionForm; once a conversion is chosen, SelectConversion closes this form
  ''' if it is set.
  ''' </summary>
  Private mctlSelect As frmSelectConversion

  ''' <summary>
  ''' Runs the conversion for the main screen and shows it; the response is stored in Globals first,
  ''' because the formatting calls below read it back from there.
  ''' </summary>
  Public Sub ConvertAndShow(frm As frmMainScreen)
    Globals.SetPrecision(CInt(frm.GetPrecisionEdit().Value))
    Dim crResponse As ConversionResponse = ConversionRunner.ExecuteConversion(frm)
    Globals.SetResponse(crResponse)

    ' The save controls are only switched on here, when the result text is not blank and the
    ' current conversion supports saving; SelectConversion is where two of them are switched off.
    If Not String.IsNullOrWhiteSpace(CStr(Globals.GetResponse().GetResult().GetValue())) AndAlso Globals.GetCurrentConversion().SupportsSave Then
      frm.GetToolButtonThree().Enabled = True
      frm.GetFileMenuItemThree().Enabled = True
      frm.GetFileMenuItemFour().Enabled = True
    End If

    Dim sRounded As String = String.Empty
    ' The checkboxes are tried in order (second, third, fourth), so the earliest checked one wins;
    ' with none checked the rounding type from settings decides, and any other rounding type
    ' leaves the notes memo empty.
    With frm
      If .GetSecondCheckBox().Checked Then
        sRounded = Globals.GetResponse().FormatRoundedWithUnit(-1)
      ElseIf .GetThirdCheckBox().Checked Then
        sRounded = Globals.GetResponse().FormatGroupedWithUnit(-1)
      ElseIf .GetFourthCheckBox().Checked Then
        sRounded = Globals.GetResponse().FormatFullyGroupedWithUnit(-1)
      ElseIf GetSettings().GetRoundingType() = Globals.RoundingType.DecimalPlaces Then
        sRounded = Globals.GetResponse().FormatDecimalPlaces(-1)
      ElseIf GetSettings().GetRoundingType() = Globals.RoundingType.SignificantFigures Then
        sRounded = Globals.GetResponse().FormatSignificant(-1)
      End If
    End With

    frm.GetNotesMemo().Text = sRounded

    ResultDisplay.ShowResults(frm, crResponse)
  End Sub

  ''' <summary>
  ''' Buttons get only their text here; LayoutButtonPages later sorts them, sizes them and wires
  ''' their Click handler.
  ''' </summary>
  Public Function CreateConversionButtons() As List(Of SimpleButton)
    Dim lstButtons As New List(Of SimpleButton)
    Dim lstItems As List(Of String) = GetConversionNames()

    For Each sItem As String In lstItems
      Dim b As New SimpleButton()
      b.Text = sItem
      lstButtons.Add(b)
    Next

    Return lstButtons
  End Function

  ''' <summary>
  ''' Names come from LoadConversions(False), so conversions that need the internet never appear;
  ''' each name is trimmed and the list is sorted.
  ''' </summary>
  Public Function GetConversionNames() As List(Of String)
    Dim lstNames As New List(Of String)
    lstNames.AddRange(From c As IConversion In LoadConversions(False) Select c.Name.Trim())
    lstNames.Sort()
    Return lstNames
  End Function

  ''' <summary>
  ''' Scans the executing assembly for public, non-abstract types that implement the interface named
  ''' by the string table, creates one instance of each, and keeps it unless one of the filters
  ''' below drops it.
  ''' </summary>
  Public Function LoadConversions(bCanIncludeInternetConversions As Boolean) As List(Of IConversion)
    Dim asm As Assembly = Assembly.GetExecutingAssembly()
    Dim lstConversions As New List(Of IConversion)
    Dim ifc, t As System.Type
    For Each t In asm.GetTypes()
      If t.IsPublic AndAlso (t.Attributes And TypeAttributes.Abstract) <> TypeAttributes.Abstract Then
        ' GetInterface with ignoreCase True matches the interface name regardless of case.
        ifc = t.GetInterface(StringTable.LookupString(73578686), True)

        If ifc IsNot Nothing Then
          Dim tmp As IConversion = LoadConversion(t.FullName, asm.Location)

          Dim bRemove As Boolean = False
          ' A type that reports SupportsSave is dropped unless it is marked Serializable, and a
          ' conversion that needs the internet is dropped when bCanIncludeInternetConversions is
          ' False.
          If Not t.IsSerializable AndAlso tmp.SupportsSave Then
            bRemove = True
          ElseIf Not bCanIncludeInternetConversions AndAlso tmp.NeedsInternet Then
            bRemove = True
          End If

          If Not bRemove Then
            lstConversions.Add(tmp)
          Else
            tmp = Nothing
          End If
        End If
      End If
    Next
    Return lstConversions
  End Function

  ''' <summary>
  ''' Loads the assembly at the given path and creates the named type with its parameterless
  ''' constructor; any exception while loading or creating yields Nothing.
  ''' </summary>
  Private Function LoadConversion(ByVal typeName As String, ByVal assemblyName As String) As IConversion
    Dim tmp As Object
    Try
      Dim asm As Assembly = Assembly.LoadFrom(assemblyName)
      tmp = asm.CreateInstance(typeName)
    Catch ex As Exception
      Return Nothing
    End Try

    Return CType(tmp, IConversion)
  End Function

  ''' <summary>
  ''' Sorts the buttons by text and spreads them over tabs of 30, which fills the 6 by 5 grid from
  ''' CreateButtonTable, and names each tab after the first letters of its first and last button.
  ''' </summary>
  Public Sub LayoutButtonPages(buttons As List(Of SimpleButton), ByRef ctl As frmSelectConversion)
    Dim lastNameInTab As New List(Of String)
    Dim firstNameInTab As New List(Of String)
    Dim beginIndex As New List(Of Integer)
    Dim endIndex As New List(Of Integer)
    Dim numOfTabs As Integer = 1

    ' An empty list returns before the tabs are cleared, so the tabs already shown stay as they
    ' were.
    If buttons.Count = 0 Then
      Return
    End If

    buttons.Sort(New SimpleButtonTextComparer)

    For Each b As SimpleButton In buttons
      b.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
    Next

    'Clear all of the tabs
    ctl.GetTabControl().TabPages.Clear()

    ' E.g. 65 buttons give Ceiling(65 / 30) = 3 tabs.
    numOfTabs = CInt(Math.Ceiling(buttons.Count / 30)) '30 boxes are in each tab

    For i As Integer = 1 To numOfTabs
      endIndex.Add(i * 30 - 1)
      ' This reduces to (i - 1) * 30, so tab 1 starts at 0 and tab 2 at 30; with 65 buttons the
      ' third tab starts at 60 and its end of 89 is clamped below to 64.
      beginIndex.Add(If(i = 1, 1, (i - 1) * 30 + 1) - 1)

      firstNameInTab.Add(buttons(beginIndex(i - 1)).Text)

      If endIndex(i - 1) > buttons.Count - 1 Then
        endIndex(i - 1) = buttons.Count - 1
      End If

      lastNameInTab.Add(buttons(endIndex(i - 1)).Text)
    Next

    'Create the tabs
    For i As Integer = 0 To numOfTabs - 1
      Dim xtpPage As New DevExpress.XtraTab.XtraTabPage()
      xtpPage.Text = firstNameInTab(i).Substring(0, 1).ToUpper() + StringTable.LookupString(73578696) + lastNameInTab(i).Substring(0, 1).ToUpper()
      ctl.GetTabControl().TabPages.Add(xtpPage)
    Next

    'Create tab content
    For i As Integer = 0 To ctl.GetTabControl().TabPages.Count - 1
      Dim tl As TableLayoutPanel = CreateButtonTable()

      For j As Integer = beginIndex(i) To endIndex(i)
        buttons(j).Size = New Size(84, 44)
        ' A click selects the conversion whose name is the button text.
        AddHandler buttons(j).Click, AddressOf ConvertFromList_Clicked
        tl.Controls.Add(buttons(j))
      Next

      ctl.GetTabControl().TabPages(i).Controls.Add(tl)
    Next

    ctl.GetTabControl().Refresh()
  End Sub

  Public Sub ClearTabPages(ctl As frmSelectConversion)
    ctl.GetTabControl().TabPages.Clear()
  End Sub

  ''' <summary>
  ''' The sender's text is a conversion name from CreateConversionButtons, and
  ''' SelectConversionByName looks it up again.
  ''' </summary>
  Private Sub ConvertFromList_Clicked(sender As Object, e As EventArgs)
    Dim forms As FormInstances = MyInstances.GetForms()
    Dim mainScreen As frmMainScreen = forms.GetMainScreenForm()
    SelectConversionByName(mainScreen, DirectCast(sender, SimpleButton).Text)
    forms.SetMainScreenForm(mainScreen)
  End Sub

  Private Function CreateButtonTable() As TableLayoutPanel
    Dim tlp As New TableLayoutPanel()
    With tlp
      .ColumnCount = 6
      .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
      .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
      .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
      .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
      .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
      .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
      .Dock = DockStyle.Fill
      .Location = New Point(0, 0)
      .RowCount = 5
      .RowStyles.Add(New RowStyle(SizeType.Percent, 20.0F))
      .RowStyles.Add(New RowStyle(SizeType.Percent, 20.0F))
      .RowStyles.Add(New RowStyle(SizeType.Percent, 20.0F))
      .RowStyles.Add(New RowStyle(SizeType.Percent, 20.0F))
      .RowStyles.Add(New RowStyle(SizeType.Percent, 20.0F))
      .Size = New Size(576, 280)
    End With
    Return tlp
  End Function

  ''' <summary>
  ''' bCanceled is set to True only when the conversion needs the internet and no network is
  ''' available; this method never sets it to False.
  ''' </summary>
  Public Sub SelectConversion(conv As IConversion, ByRef bCanceled As Boolean)
    If Not MyInstances.GetSecondInstance().IsNetworkAvailable() AndAlso conv.NeedsInternet Then
      XtraMessageBox.Show(StringTable.LookupString(73578718), StringTable.LookupString(73580205), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
      bCanceled = True
      Return
    End If

    ' Redraw of the main screen is held off from here until the LockWindowUpdate call with a zero
    ' handle at the end, so the reset and refill below appear as one change.
    Globals.LockWindowUpdate(MyInstances.GetForms().GetMainScreenForm().Handle)

    Dim lstFromList, lstToList As List(Of String)

    Dim forms As FormInstances = MyInstances.GetForms()
    Dim mainScreen As frmMainScreen = forms.GetMainScreenForm()
    AppUtilities.ResetMainScreen(mainScreen)
    forms.SetMainScreenForm(mainScreen)

    Globals.SetCurrentConversion(conv)
    MyInstances.GetForms().GetMainScreenForm().tslConversion.Text = conv.Name

    ' Two of the save controls are only disabled here; ConvertAndShow enables them after a result.
    If Not conv.SupportsSave Then
      MyInstances.GetForms().GetMainScreenForm().GetToolButtonThree().Enabled = False
      MyInstances.GetForms().GetMainScreenForm().GetFileMenuItemThree().Enabled = False
    End If

    If TypeOf conv Is NonNumericalConversion Then
      forms = MyInstances.GetForms()
      mainScreen = forms.GetMainScreenForm()
      AppUtilities.HideConversionControls(mainScreen)
      forms.SetMainScreenForm(mainScreen)
    End If

    lstFromList = conv.GetConvertFromList().ToList()
    ' A placeholder entry goes at index 0 only when the list has units, and index 0 is the entry
    ' selected below.
    If lstFromList.Count > 0 Then lstFromList.Insert(0, StringTable.LookupString(73578506))

    MyInstances.GetForms().GetMainScreenForm().GetFromUnitComboBox().Properties.Items.Clear()
    MyInstances.GetForms().GetMainScreenForm().GetFromUnitComboBox().Properties.Items.AddRange(lstFromList)

    lstToList = conv.GetConvertToList().ToList()
    If lstToList.Count > 0 Then lstToList.Insert(0, StringTable.LookupString(73578506))

    MyInstances.GetForms().GetMainScreenForm().GetToUnitComboBox().Properties.Items.Clear()
    MyInstances.GetForms().GetMainScreenForm().GetToUnitComboBox().Properties.Items.AddRange(lstToList)

    If MyInstances.GetForms().GetMainScreenForm().GetFromUnitComboBox().Properties.Items.Count > 0 AndAlso MyInstances.GetForms().GetMainScreenForm().GetToUnitComboBox().Properties.Items.Count > 0 Then
      MyInstances.GetForms().GetMainScreenForm().GetFromUnitComboBox().SelectedIndex = 0
      MyInstances.GetForms().GetMainScreenForm().GetToUnitComboBox().SelectedIndex = 0
    End If

    forms = MyInstances.GetForms()
    Dim host As IConversionHost = forms.GetMainScreenForm()
    ' Initialize runs after both unit lists are filled and selected, so the conversion receives
    ' the host with populated combo boxes.
    conv.Initialize(host)
    forms.SetMainScreenForm(CType(host, frmMainScreen))

    ' The first action button is shown only when both lists hold the same set of entries, with
    ' order and repeats ignored, e.g. placeholder, m, ft against placeholder, ft, m; two empty
    ' lists also count as equal.
    MyInstances.GetForms().GetMainScreenForm().GetFirstActionButton().Visible = New HashSet(Of String)(lstFromList).SetEquals(lstToList)

    ' The extra-info tab is only made visible here, never hidden.
    If Not String.IsNullOrWhiteSpace(conv.GetExtraInfo) Then
      MyInstances.GetForms().GetMainScreenForm().GetSecondNotesMemo().Text = conv.GetExtraInfo
      MyInstances.GetForms().GetMainScreenForm().GetSecondTabPage().PageVisible = True
    End If

    If GetSelectionForm() IsNot Nothing Then
      GetSelectionForm().Close()
    End If

    AppUtilities.ShowStepTwoLayout(MyInstances.GetForms().GetMainScreenForm())

    Globals.LockWindowUpdate(CType(0, IntPtr))
  End Sub

  Public Function GetConversionCount() As Integer
    Return GetConversionNames().Count
  End Function

  ''' <summary>
  ''' Each FindConversion call runs LoadConversions again, so every conversion is created once for
  ''' each listed name.
  ''' </summary>
  Public Function CountConvertFromOptions() As Integer
    Dim lstConversions As New List(Of IConversion)

    For Each s As String In GetConversionNames()
      lstConversions.Add(FindConversion(s, False))
    Next

    ' Nothing for an Integer is 0, so the sum starts at zero.
    Dim iCount As Integer = Nothing
    For Each conv In lstConversions
      iCount += conv.GetConvertFromList().Length()
    Next

    Return iCount
  End Function

  Public Sub SelectConversionByName(ByRef frm As frmMainScreen, sName As String)
    Dim conv As IConversion = FindConversion(sName, False)

    ' A literal False is passed for the ByRef flag, so this method never sees whether
    ' SelectConversion canceled.
    If Not conv Is Nothing Then SelectConversion(conv, False)
  End Sub

  ''' <summary>
  ''' Compares trimmed, lower-cased names and returns the first match; conversions that need the
  ''' internet are not searched, and no match gives Nothing.
  ''' </summary>
  Public Function FindConversion(sName As String, ByRef bIgnored As Boolean) As IConversion
    For Each conv As IConversion In LoadConversions(False)
      If conv.Name.Trim().ToLower() = sName.Trim().ToLower() Then Return conv
    Next

    Return Nothing
  End Function

  Public Function GetSelectionForm() As frmSelectConversion
    Return mctlSelect
  End Function

  Public Sub SetSelectionForm(ctl As frmSelectConversion)
    mctlSelect = ctl
  End Sub
End Module
