' Converts a dress size between six sizing columns using a fixed lookup table. The constructor
' registers the six column items through cvk and fills sizeList with twelve ClothingSize rows, one
' per size. Convert reads the entered number and two column tags, finds the first row whose source
' column equals the number, and returns that row's target column as text. GetSizeFor turns a tag
' into a column for both lookups. GetExtraInfo lists the whole table column by column from the
' same rows.
Namespace Conversions

  <Serializable()> Public NotInheritable Class ClothingFemaleDress
    Inherits NonNumericalConversion
    Implements IConversion


    ''' <summary>
    ''' Row order matters only for ties, since Convert takes the first match. Every column here
    ''' holds twelve distinct values, so a number matches at most one row per column.
    ''' </summary>
    Private sizeList As New List(Of ClothingSize)

    Public Sub New()
      ' Keep this item list, the six ClothingSize fields, the six cases in GetSizeFor and the six
      ' segments of GetExtraInfo in step when adding or removing a column.
      cvk(New List(Of ConversionItem) From {
                               New ConversionItem(StringTable.LookupString(73592537), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73592546), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73592555), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73564656), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73566223), -1.0, Nothing),
                               New ConversionItem(StringTable.LookupString(73564460), -1.0, Nothing)
                               })

      With sizeList
        ' All columns rise by 2 per row, so each row follows from its first value n: n+2, n+30,
        ' n+34, n+4 and n+3. The first row, n = 2, gives 4, 32, 36, 6 and 5, and the last, n = 24,
        ' gives 26, 54, 58, 28 and 27.
        .Add(New ClothingSize(2, 4, 32, 36, 6, 5))
        .Add(New ClothingSize(4, 6, 34, 38, 8, 7))
        .Add(New ClothingSize(6, 8, 36, 40, 10, 9))
        .Add(New ClothingSize(8, 10, 38, 42, 12, 11))
        .Add(New ClothingSize(10, 12, 40, 44, 14, 13))
        .Add(New ClothingSize(12, 14, 42, 46, 16, 15))
        .Add(New ClothingSize(14, 16, 44, 48, 18, 17))
        .Add(New ClothingSize(16, 18, 46, 50, 20, 19))
        .Add(New ClothingSize(18, 20, 48, 52, 22, 21))
        .Add(New ClothingSize(20, 22, 50, 54, 24, 23))
        .Add(New ClothingSize(22, 24, 52, 56, 26, 25))
        .Add(New ClothingSize(24, 26, 54, 58, 28, 27))
      End With
    End Sub

    ''' <summary>
    ''' countryVal takes selectedUnit as an Integer and is compared against the column named by
    ''' convertFrom, while convertTo names the column read from the matched row. Example: 12 in the
    ''' fifth column matches row (8, 10, 38, 42, 12, 11), and asking for the first column returns
    ''' "8". A number outside a column's range, such as 30 in the first column, matches nothing and
    ''' takes the no-match path below.
    ''' </summary>
    Public Function Convert(ByVal Loader As IConversionHost, ByVal selectedUnit As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal extras() As Object, ByRef toma As Boolean) As ConversionResult Implements IConversion.Convert
      Dim value = String.Empty

      Dim convertTypeParam = String.Empty
      Dim countryVal As Integer = 0

      ' CInt raises InvalidCastException for text that is not a number, and that case is reported
      ' as an invalid entry, while any other exception goes to ErrorReporter. Both paths set toma
      ' to True and return Nothing, whereas success never touches toma.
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

      ' LINQ defers this query, so it runs once for Count and again for the index. GetSizeFor
      ' returns 0 for an unrecognised source tag on every row, so only an entered 0 could match,
      ' and then the first row would be chosen.
      Dim enumer = From size As ClothingSize In sizeList
                   Where size.GetSizeFor(value) = countryVal

      ' When no row matches, an error message is shown. Unlike the cast failures, this path
      ' returns a ConversionResult with Nothing in both parts rather than Nothing itself.
      If enumer.Count = 0 Then
        Loader.ShowFeedback(StringTable.LookupString(73592568), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
        toma = True
        Return New ConversionResult(Nothing, Nothing)
      End If

      ' The integer from the target column is turned into text, and an unrecognised target tag
      ' gives "0" from the fallback in GetSizeFor.
      Return New ConversionResult(CStr(enumer(0).GetSizeFor(convertTypeParam)), Nothing)

    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
      Get
        Return StringTable.LookupString(73591927)
      End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
      Dim info As ConversionPair = Nothing
      Dim category = StringTable.LookupString(73592215)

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
    ''' does not depend on this call.
    ''' </summary>
    Public Sub Initialize(ByRef loader As IConversionHost) Implements IConversion.Initialize

    End Sub

    ''' <summary>
    ''' Builds six segments, one per column in field order, each a label followed by that column's
    ''' twelve values joined with a looked-up separator. Trim strips commas and spaces only from the
    ''' ends of each joined run, and separators between values are untouched.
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
               StringTable.LookupString(73591532) & String.Join(StringTable.LookupString(73592470), sizeList.Select(Function(i2) As Integer
                                                                                                                     Return i2.GetFourthSize()
                                                                                                                   End Function)).Trim(","c, " "c) &
               StringTable.LookupString(73591306) & String.Join(StringTable.LookupString(73592470), sizeList.Select(Function(i2) As Integer
                                                                                                                     Return i2.GetFifthSize()
                                                                                                                   End Function)).Trim(","c, " "c) &
               StringTable.LookupString(73591861) & String.Join(StringTable.LookupString(73592470), sizeList.Select(Function(i2) As Integer
                                                                                                                     Return i2.GetSixthSize()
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

    ''' <summary>
    ''' The setters are only called from this constructor, which stores its six arguments in order
    ''' as the first to sixth column.
    ''' </summary>
    Private Structure ClothingSize

      Private firstSize As Integer
      Private secondSize As Integer
      Private thirdSize As Integer
      Private fourthSize As Integer
      Private fifthSize As Integer
      Private sixthSize As Integer

      Public Sub New(ByVal first As Integer, ByVal second As Integer, ByVal third As Integer, ByVal fourth As Integer, ByVal fifth As Integer, ByVal sixth As Integer)
        SetFirstSize(first)
        SetSecondSize(second)
        SetThirdSize(third)
        SetFourthSize(fourth)
        SetFifthSize(fifth)
        SetSixthSize(sixth)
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

      Public Function GetFifthSize() As Integer
        Return fifthSize
      End Function

      Public Sub SetFifthSize(ByVal nVal As Integer)
        fifthSize = nVal
      End Sub

      Public Function GetSixthSize() As Integer
        Return sixthSize
      End Function

      Public Sub SetSixthSize(ByVal nVal As Integer)
        sixthSize = nVal
      End Sub

      ''' <summary>
      ''' The tag is lowercased before being compared with the six looked-up labels, so input case
      ''' does not change the chosen column. A tag matching none of them returns 0 rather than
      ''' raising an error.
      ''' </summary>
      Public Function GetSizeFor(ByVal tag As String) As Integer
        Select Case tag.ToLower
          Case StringTable.LookupString(73593732)
            Return GetFirstSize()
          Case StringTable.LookupString(73593396)
            Return GetSecondSize()
          Case StringTable.LookupString(73592512)
            Return GetThirdSize()
          Case StringTable.LookupString(73591891)
            Return GetFourthSize()
          Case StringTable.LookupString(73591911)
            Return GetFifthSize()
          Case StringTable.LookupString(73592533)
            Return GetSixthSize()
          Case Else
            Return 0
        End Select
      End Function

    End Structure
  End Class

End Namespace
