' Converts a clothing size between four sizing columns by table lookup, not arithmetic. The
' constructor registers the four column items through cvk and fills sizeList with one ClothingSize
' row per size. Convert finds the row whose source column holds the entered number and returns
' that row's value in the target column. GetSizeFor maps a tag string to a column for both the
' source and the target lookup. GetExtraInfo prints the same table column by column, and nothing
' changes sizeList after construction.
Namespace Conversions

  <Serializable()> Public NotInheritable Class ClothingFemale
    Inherits NonNumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Rows are scanned in list order and Convert keeps the first match. No value repeats within a
    ''' column of this table, so at most one row can match.
    ''' </summary>
    Private sizeList As New List(Of ClothingSize)

    Public Sub New()
      cvk(New List(Of ConversionItem) From {
                               New ConversionItem(StringTable.LookupString(73592537), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73592546), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73592555), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73564460), -1.0, Nothing)
                               })

      With sizeList
        ' Every column steps by 2 from row to row, so the first value n fixes the rest: second
        ' n+2, third n+30, fourth n+1. For example, 6 gives 8, 36 and 7.
        .Add(New ClothingSize(6, 8, 36, 7))
        .Add(New ClothingSize(8, 10, 38, 9))
        .Add(New ClothingSize(10, 12, 40, 11))
        .Add(New ClothingSize(12, 14, 42, 13))
        .Add(New ClothingSize(14, 16, 44, 15))
      End With
    End Sub

    ''' <summary>
    ''' selectedUnit becomes countryVal, the number looked for in the column named by convertFrom,
    ''' and convertTo names the column to read back. Example: 10 in the second column matches row
    ''' (8, 10, 38, 9), and with the third column as target the result is "38". Naming the same
    ''' column on both sides returns the entered number.
    ''' </summary>
    Public Function Convert(ByVal Loader As IConversionHost, ByVal selectedUnit As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal extras() As Object, ByRef toma As Boolean) As ConversionResult Implements IConversion.Convert
      Dim value = String.Empty

      Dim convertTypeParam = String.Empty
      Dim countryVal As Integer = 0

      ' A failed cast, such as non-numeric text passed to CInt, shows an invalid-entry error, and
      ' other exceptions go to ErrorReporter. Both paths set toma to True and return Nothing,
      ' while a successful conversion leaves toma as it was passed in.
      Try
        value = CStr(convertFrom)
        convertTypeParam = CStr(convertTo)
        countryVal = CInt(selectedUnit)
      Catch ex1 As InvalidCastException
        Loader.ShowInvalidEntryError(Me)
        toma = True
        Return Nothing
      Catch ex As Exception
        ErrorReporter.ShowError(Me, ex)
        toma = True
        Return Nothing
      End Try

      ' The query is deferred, so Count and the index below each scan sizeList again. An
      ' unrecognised source tag makes GetSizeFor return 0 for every row, so only an entered 0
      ' would match.
      Dim enumer = From size As ClothingSize In sizeList
                   Where size.GetSizeFor(value) = countryVal

      If enumer.Count = 0 Then
        Loader.ShowFeedback(StringTable.LookupString(73592568), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
        toma = True
        Return New ConversionResult(Nothing, Nothing)
      End If

      ' An unrecognised target tag yields "0" through the fallback in GetSizeFor.
      Return New ConversionResult(CStr(enumer(0).GetSizeFor(convertTypeParam)), Nothing)

    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
      Get
        Return StringTable.LookupString(73592430)
      End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
      Dim info As ConversionPair = Nothing
      Dim category = StringTable.LookupString(73592710)

      info.SetSourceName(Name)
      info.SetTargetName(category)
      info.SetOptions(GetConvertFromList.ToList)

      Return info
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
      Return ConversionItem.BuildDisplayNames(cvj())
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
      Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' No setup is needed here because the table is complete once the constructor ends, so Convert
    ''' does not rely on this call.
    ''' </summary>
    Public Sub Initialize(ByRef loader As IConversionHost) Implements IConversion.Initialize

    End Sub

    ''' <summary>
    ''' Each column in turn gets a label followed by that column's values from all rows, joined by a
    ''' looked-up separator. Trim removes commas and spaces only at the two ends of each joined run,
    ''' never between values.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
      Get
        Return StringTable.LookupString(73592012) & String.Join(StringTable.LookupString(73592470), sizeList.Select(Function(i2) As Integer
                                                                                                                     Return i2.GetFirstSize()
                                                                                                                   End Function)).Trim(","c, " "c) &
               StringTable.LookupString(73592035) & String.Join(StringTable.LookupString(73592470), sizeList.Select(Function(i2) As Integer
                                                                                                                     Return i2.GetSecondSize()
                                                                                                                   End Function)).Trim(","c, " "c) &
               StringTable.LookupString(73591822) & String.Join(StringTable.LookupString(73592470), sizeList.Select(Function(i2) As Integer
                                                                                                                     Return i2.GetThirdSize()
                                                                                                                   End Function)).Trim(","c, " "c) &
               StringTable.LookupString(73591861) & String.Join(StringTable.LookupString(73592470), sizeList.Select(Function(i2) As Integer
                                                                                                                     Return i2.GetFourthSize()
                                                                                                                   End Function)).Trim(","c, " "c)
      End Get
    End Property

    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
      Get
        Return True
      End Get
    End Property

    Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
      Get
        Return False
      End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
      Get
        Return False
      End Get
    End Property

    Public Sub BeforeSave(ByRef info As ConversionRequest, ByVal loader As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal info As ConversionRequest, ByVal loader As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
      Get
        Return False
      End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
      Return Nothing
    End Function

    Public Sub DeInitialize(ByRef loader As IConversionHost) Implements IConversion.DeInitialize

    End Sub

    Private Structure ClothingSize

      Private firstSize As Integer
      Private secondSize As Integer
      Private thirdSize As Integer
      Private fourthSize As Integer

      Public Sub New(ByVal first As Integer, ByVal second As Integer, ByVal third As Integer, ByVal fourth As Integer)
        SetFirstSize(first)
        SetSecondSize(second)
        SetThirdSize(third)
        SetFourthSize(fourth)
      End Sub

      Public Function GetFirstSize() As Integer
        Return firstSize
      End Function

      Public Sub SetFirstSize(ByVal nVal As Integer)
        firstSize = nVal
      End Sub

      Public Function GetSecondSize() As Integer
        Return secondSize
      End Function

      Public Sub SetSecondSize(ByVal nVal As Integer)
        secondSize = nVal
      End Sub

      Public Function GetThirdSize() As Integer
        Return thirdSize
      End Function

      Public Sub SetThirdSize(ByVal nVal As Integer)
        thirdSize = nVal
      End Sub

      Public Function GetFourthSize() As Integer
        Return fourthSize
      End Function

      Public Sub SetFourthSize(ByVal nVal As Integer)
        fourthSize = nVal
      End Sub

      ''' <summary>
      ''' The tag is lowercased first, so tags differing only in case pick the same column, and an
      ''' unmatched tag returns 0. Adding a column means extending this Select, the constructor,
      ''' GetExtraInfo and the item list in the outer constructor together.
      ''' </summary>
      Public Function GetSizeFor(ByVal tag As String) As Integer
        Select Case tag.ToLower
          Case StringTable.LookupString(73593732)
            Return GetFirstSize()
          Case StringTable.LookupString(73593396)
            Return GetSecondSize()
          Case StringTable.LookupString(73592512)
            Return GetThirdSize()
          Case StringTable.LookupString(73592533)
            Return GetFourthSize()
          Case Else
            Return 0
        End Select
      End Function

    End Structure
  End Class

End Namespace
