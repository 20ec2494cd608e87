' Converts women's shoe sizes between four sizing systems, General, UK, Europe and USA, using
' fixed lookup tables rather than arithmetic. The constructor registers the four system names as
' conversion items. GetConvertFromList, GetConvertToList and GetConversionInfo expose those names
' to the host. Convert casts the input and both system names to strings, cleans up the input text,
' then picks either an identity return or one of twelve cross-system tables, based on the source
' and target names. An unrecognised size shows a warning through the host and returns an empty
' result with the error flag set; the remaining interface members return fixed answers or do
' nothing.
Namespace Conversions
''' <summary>
''' Sealed and serializable; the list of conversion items lives in the NonNumericalConversion base,
''' filled by Add_ConversionItems and read back through ConversionItems.
''' </summary>
<Serializable()> Public NotInheritable Class ShoeSizeFemale : Inherits NonNumericalConversion : Implements IConversion
    ''' <summary>
    ''' Runs the base constructor first, then registers the four sizing systems once; nothing else
    ''' in the class changes the item list afterwards.
    ''' </summary>
    Sub New()
        MyBase.New

        ' The order of adding here is the order passed to Add_ConversionItems and later to
        ' BuildDisplayNames when the from/to lists are built.
        Dim theItems As New List(Of ConversionItem)

        ' These four literal names are exactly the strings Convert compares ConvertFrom and
        ' ConvertTo against, so renaming one here without changing Convert makes every conversion
        ' from or to that system fall through to the empty result at the end of Convert.
        theItems.Add(New ConversionItem("General", -1, Nothing))
        theItems.Add(New ConversionItem("UK", -1, Nothing))

        theItems.Add(New ConversionItem("Europe", -1, Nothing))
        theItems.Add(New ConversionItem("USA", -1, Nothing))

        ' Hands the complete list to the base class in one call, after all four items exist.
        Me.Add_ConversionItems(theItems)
    End Sub
    ''' <summary>
    ''' Returns a ConversionResult whose first argument is the converted size as text and whose
    ''' second is always Nothing. blnHadError is only ever set to True here, never reset to False,
    ''' so on success the caller's own starting value is left as it was. _OtherArgs is never read,
    ''' which matches DefineOtherArgs returning Nothing.
    ''' </summary>
    Public Function Convert(ByVal parent As IConversionHost, ByVal Input As Object, ByVal ConvertFrom As Object, ByVal ConvertTo As Object, ByVal _OtherArgs() As Object, ByRef blnHadError As Boolean) As ConversionResult Implements IConversion.Convert
        Dim ConvertFromString As String = String.Empty
        Dim ConvertToString As String = String.Empty
        Dim InputString As String = String.Empty
        Dim OutputString As String = String.Empty

        ' CType from Object to String uses Visual Basic's runtime conversion, so a boxed number
        ' such as 5 becomes "5". Only values with no string conversion raise InvalidCastException.
        Try
            ConvertFromString = CType(ConvertFrom, String)
            ConvertToString = CType(ConvertTo, String)
            InputString = CType(Input, String)
        Catch ex As InvalidCastException
            parent.ShowInvalidEntryError(Me)
            blnHadError = True
            Return New ConversionResult(Nothing, Nothing)
        Catch ex As Exception
            ErrorReporter.ShowError(Me, ex)
            blnHadError = True
            Return New ConversionResult(Nothing, Nothing)
        End Try

        ' Normalises the input before lookup: the "Shoe Size " prefix is removed and "United
        ' States" becomes "USA", so "Shoe Size 4.5" is looked up as "4.5". Replace is
        ' case-sensitive, so "shoe size 4.5" keeps its prefix and then fails every table. Only the
        ' input is rewritten, not the system names.
        InputString = InputString.Replace("Shoe Size ", String.Empty).Replace("United States", "USA")

        '                           Female Shoe Sizes

        If ConvertFromString = "General" Then
            'General to General
            If ConvertFromString = "General" And ConvertToString = "General" Then Return New ConversionResult(InputString, Nothing)
            'General to UK
            If ConvertFromString = "General" And ConvertToString = "UK" Then
                ' Starts as the raw input, but every matched Case overwrites it and Case Else
                ' returns early, so the unconverted input is never returned from a table.
                Dim ShoeSize As String = InputString
                ' Matching uses the trimmed, lower-cased text, so surrounding spaces are ignored.
                ' Both comma and point decimals are listed, so "0,5" and "0.5" give the same
                ' answer. General sizes run from 0 to 5.5 in half steps, and UK is always General
                ' plus 2.5 (for example 2.5 gives "5").
                Select Case InputString.ToLower.Trim
                    Case "0"
                        ShoeSize = "2.5"
                    Case "0,5", "0.5"
                        ShoeSize = "3"
                    Case "1"
                        ShoeSize = "3.5"
                    Case "1,5", "1.5"
                        ShoeSize = "4"
                    Case "2"
                        ShoeSize = "4.5"
                    Case "2,5", "2.5"
                        ShoeSize = "5"
                    Case "3"
                        ShoeSize = "5.5"
                    Case "3,5", "3.5"
                        ShoeSize = "6"
                    Case "4"
                        ShoeSize = "6.5"
                    Case "4,5", "4.5"
                        ShoeSize = "7"
                    Case "5"
                        ShoeSize = "7.5"
                    Case "5,5", "5.5"
                        ShoeSize = "8"
                    Case Else
                        ' Any value outside the table, including an empty string, ends here. The
                        ' same warning text and result are used by all twelve tables.
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                ' Only reached from a matched Case, so the result always holds a table value.
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'General to Europe
            If ConvertFromString = "General" And ConvertToString = "Europe" Then
                ' Europe is not a fixed offset from General: steps are usually half a size, but
                ' 0.5 to 1 (35 to 36), 3 to 3.5 (38 to 39) and 4.5 to 5 (40 to 41) jump a whole
                ' size. So no Europe value in this table ends in .5 between 35 and 36, 38 and 39,
                ' or 40 and 41.
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "0"
                        ShoeSize = "34.5"
                    Case "0,5", "0.5"
                        ShoeSize = "35"
                    Case "1"
                        ShoeSize = "36"
                    Case "1,5", "1.5"
                        ShoeSize = "36.5"
                    Case "2"
                        ShoeSize = "37"
                    Case "2,5", "2.5"
                        ShoeSize = "37.5"
                    Case "3"
                        ShoeSize = "38"
                    Case "3,5", "3.5"
                        ShoeSize = "39"
                    Case "4"
                        ShoeSize = "39.5"
                    Case "4,5", "4.5"
                        ShoeSize = "40"
                    Case "5"
                        ShoeSize = "41"
                    Case "5,5", "5.5"
                        ShoeSize = "41.5"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'General to USA
            If ConvertFromString = "General" And ConvertToString = "USA" Then
                ' USA is General plus 5, with halves written as fractions, so 0.5 gives "5 1/2".
                ' The USA-source tables accept that fraction form, so General 0.5 to USA and back
                ' again returns "0.5".
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "0"
                        ShoeSize = "5"
                    Case "0,5", "0.5"
                        ShoeSize = "5 1/2"
                    Case "1"
                        ShoeSize = "6"
                    Case "1,5", "1.5"
                        ShoeSize = "6 1/2"
                    Case "2"
                        ShoeSize = "7"
                    Case "2,5", "2.5"
                        ShoeSize = "7 1/2"
                    Case "3"
                        ShoeSize = "8"
                    Case "3,5", "3.5"
                        ShoeSize = "8 1/2"
                    Case "4"
                        ShoeSize = "9"
                    Case "4,5", "4.5"
                        ShoeSize = "9 1/2"
                    Case "5"
                        ShoeSize = "10"
                    Case "5,5", "5.5"
                        ShoeSize = "10 1/2"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
        End If
        ' UK inputs run from 1 to 8 in half steps. Each UK target table lists the same fifteen
        ' inputs, so the same UK value is accepted or rejected regardless of the target.
        If ConvertFromString = "UK" Then
            'UK to UK
            If ConvertFromString = "UK" And ConvertToString = "UK" Then Return New ConversionResult(InputString, Nothing)
            'UK to General
            If ConvertFromString = "UK" And ConvertToString = "General" Then
                ' UK 1, 1.5 and 2 have no General size and return the text "N/A" as a normal
                ' result: no warning is shown and the error flag is not set. From 2.5 upward,
                ' General is UK minus 2.5, so "4" gives "1.5".
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "1"
                        ShoeSize = "N/A"
                    Case "1,5", "1.5"
                        ShoeSize = "N/A"
                    Case "2"
                        ShoeSize = "N/A"
                    Case "2,5", "2.5"
                        ShoeSize = "0"
                    Case "3"
                        ShoeSize = "0.5"
                    Case "3,5", "3.5"
                        ShoeSize = "1"
                    Case "4"
                        ShoeSize = "1.5"
                    Case "4,5", "4.5"
                        ShoeSize = "2"
                    Case "5"
                        ShoeSize = "2.5"
                    Case "5,5", "5.5"
                        ShoeSize = "3"
                    Case "6"
                        ShoeSize = "3.5"
                    Case "6,5", "6.5"
                        ShoeSize = "4"
                    Case "7"
                        ShoeSize = "4.5"
                    Case "7,5", "7.5"
                        ShoeSize = "5"
                    Case "8"
                        ShoeSize = "5.5"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'UK to Europe
            If ConvertFromString = "UK" And ConvertToString = "Europe" Then
                ' This is the only UK target that covers the whole range from 1 to 8 without
                ' "N/A", so small UK sizes can only be converted to Europe. For example, UK 1
                ' gives 33 and UK 8 gives 41.5.
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "1"
                        ShoeSize = "33"
                    Case "1,5", "1.5"
                        ShoeSize = "33.5"
                    Case "2"
                        ShoeSize = "34"
                    Case "2,5", "2.5"
                        ShoeSize = "34.5"
                    Case "3"
                        ShoeSize = "35"
                    Case "3,5", "3.5"
                        ShoeSize = "36"
                    Case "4"
                        ShoeSize = "36.5"
                    Case "4,5", "4.5"
                        ShoeSize = "37"
                    Case "5"
                        ShoeSize = "37.5"
                    Case "5,5", "5.5"
                        ShoeSize = "38"
                    Case "6"
                        ShoeSize = "39"
                    Case "6,5", "6.5"
                        ShoeSize = "39.5"
                    Case "7"
                        ShoeSize = "40"
                    Case "7,5", "7.5"
                        ShoeSize = "41"
                    Case "8"
                        ShoeSize = "41.5"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'UK to USA
            If ConvertFromString = "UK" And ConvertToString = "USA" Then
                ' Like UK to General, the three smallest UK sizes return "N/A" without an error.
                ' Otherwise USA is UK plus 2.5, so 2.5 gives "5" and 8 gives "10 1/2".
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "1"
                        ShoeSize = "N/A"
                    Case "1,5", "1.5"
                        ShoeSize = "N/A"
                    Case "2"
                        ShoeSize = "N/A"
                    Case "2,5", "2.5"
                        ShoeSize = "5"
                    Case "3"
                        ShoeSize = "5 1/2"
                    Case "3,5", "3.5"
                        ShoeSize = "6"
                    Case "4"
                        ShoeSize = "6 1/2"
                    Case "4,5", "4.5"
                        ShoeSize = "7"
                    Case "5"
                        ShoeSize = "7 1/2"
                    Case "5,5", "5.5"
                        ShoeSize = "8"
                    Case "6"
                        ShoeSize = "8 1/2"
                    Case "6,5", "6.5"
                        ShoeSize = "9"
                    Case "7"
                        ShoeSize = "9 1/2"
                    Case "7,5", "7.5"
                        ShoeSize = "10"
                    Case "8"
                        ShoeSize = "10 1/2"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
        End If
        ' Europe inputs are only the fifteen listed values from 33 to 41.5. Sizes between them,
        ' such as 35.5, 38.5 or 40.5, hit Case Else and show the warning even though they look
        ' valid.
        If ConvertFromString = "Europe" Then
            'Europe to Europe
            If ConvertFromString = "Europe" And ConvertToString = "Europe" Then Return New ConversionResult(InputString, Nothing)
            'Europe to General
            If ConvertFromString = "Europe" And ConvertToString = "General" Then
                ' Europe 33, 33.5 and 34 return "N/A" as a normal result, the same way UK 1 to 2
                ' do. Europe 34.5 is General 0.
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "33"
                        ShoeSize = "N/A"
                    Case "33,5", "33.5"
                        ShoeSize = "N/A"
                    Case "34"
                        ShoeSize = "N/A"
                    Case "34,5", "34.5"
                        ShoeSize = "0"
                    Case "35"
                        ShoeSize = "0.5"
                    Case "36"
                        ShoeSize = "1"
                    Case "36,5", "36.5"
                        ShoeSize = "1.5"
                    Case "37"
                        ShoeSize = "2"
                    Case "37,5", "37.5"
                        ShoeSize = "2.5"
                    Case "38"
                        ShoeSize = "3"
                    Case "39"
                        ShoeSize = "3.5"
                    Case "39,5", "39.5"
                        ShoeSize = "4"
                    Case "40"
                        ShoeSize = "4.5"
                    Case "41"
                        ShoeSize = "5"
                    Case "41,5", "41.5"
                        ShoeSize = "5.5"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'Europe to UK
            If ConvertFromString = "Europe" And ConvertToString = "UK" Then
                ' Covers all fifteen Europe inputs, giving the inverse of the UK-to-Europe table:
                ' 33 gives "1" and 41.5 gives "8".
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "33"
                        ShoeSize = "1"
                    Case "33,5", "33.5"
                        ShoeSize = "1.5"
                    Case "34"
                        ShoeSize = "2"
                    Case "34,5", "34.5"
                        ShoeSize = "2.5"
                    Case "35"
                        ShoeSize = "3"
                    Case "36"
                        ShoeSize = "3.5"
                    Case "36,5", "36.5"
                        ShoeSize = "4"
                    Case "37"
                        ShoeSize = "4.5"
                    Case "37,5", "37.5"
                        ShoeSize = "5"
                    Case "38"
                        ShoeSize = "5.5"
                    Case "39"
                        ShoeSize = "6"
                    Case "39,5", "39.5"
                        ShoeSize = "6.5"
                    Case "40"
                        ShoeSize = "7"
                    Case "41"
                        ShoeSize = "7.5"
                    Case "41,5", "41.5"
                        ShoeSize = "8"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'Europe to USA
            If ConvertFromString = "Europe" And ConvertToString = "USA" Then
                ' Same "N/A" rule for Europe 33 to 34. The rest matches General-to-USA through the
                ' shared General position, so Europe 38 gives "8".
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "33"
                        ShoeSize = "N/A"
                    Case "33,5", "33.5"
                        ShoeSize = "N/A"
                    Case "34"
                        ShoeSize = "N/A"
                    Case "34,5", "34.5"
                        ShoeSize = "5"
                    Case "35"
                        ShoeSize = "5 1/2"
                    Case "36"
                        ShoeSize = "6"
                    Case "36,5", "36.5"
                        ShoeSize = "6 1/2"
                    Case "37"
                        ShoeSize = "7"
                    Case "37,5", "37.5"
                        ShoeSize = "7 1/2"
                    Case "38"
                        ShoeSize = "8"
                    Case "39"
                        ShoeSize = "8 1/2"
                    Case "39,5", "39.5"
                        ShoeSize = "9"
                    Case "40"
                        ShoeSize = "9 1/2"
                    Case "41"
                        ShoeSize = "10"
                    Case "41,5", "41.5"
                        ShoeSize = "10 1/2"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
        End If
        ' USA inputs run from 5 to 10.5. Each half size is accepted as a decimal ("5.5") or a
        ' fraction ("5 1/2"), which is the form the USA-target tables produce. Unlike the other
        ' sources, the comma form "5,5" is not listed and is rejected.
        If ConvertFromString = "USA" Then
            'USA to USA
            If ConvertFromString = "USA" And ConvertToString = "USA" Then Return New ConversionResult(InputString, Nothing)
            'USA to General
            If ConvertFromString = "USA" And ConvertToString = "General" Then
                ' General is USA minus 5, so "7 1/2" gives "2.5". Every USA input has a General
                ' size, so there is no "N/A" here.
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "5"
                        ShoeSize = "0"
                    Case "5.5", "5 1/2"
                        ShoeSize = "0.5"
                    Case "6"
                        ShoeSize = "1"
                    Case "6.5", "6 1/2"
                        ShoeSize = "1.5"
                    Case "7"
                        ShoeSize = "2"
                    Case "7.5", "7 1/2"
                        ShoeSize = "2.5"
                    Case "8"
                        ShoeSize = "3"
                    Case "8.5", "8 1/2"
                        ShoeSize = "3.5"
                    Case "9"
                        ShoeSize = "4"
                    Case "9.5", "9 1/2"
                        ShoeSize = "4.5"
                    Case "10"
                        ShoeSize = "5"
                    Case "10.5", "10 1/2"
                        ShoeSize = "5.5"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'USA to UK
            If ConvertFromString = "USA" And ConvertToString = "UK" Then
                ' UK is USA minus 2.5, the reverse of UK to USA for UK sizes of 2.5 and up. For
                ' example, "9 1/2" gives "7".
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "5"
                        ShoeSize = "2.5"
                    Case "5.5", "5 1/2"
                        ShoeSize = "3"
                    Case "6"
                        ShoeSize = "3.5"
                    Case "6.5", "6 1/2"
                        ShoeSize = "4"
                    Case "7"
                        ShoeSize = "4.5"
                    Case "7.5", "7 1/2"
                        ShoeSize = "5"
                    Case "8"
                        ShoeSize = "5.5"
                    Case "8.5", "8 1/2"
                        ShoeSize = "6"
                    Case "9"
                        ShoeSize = "6.5"
                    Case "9.5", "9 1/2"
                        ShoeSize = "7"
                    Case "10"
                        ShoeSize = "7.5"
                    Case "10.5", "10 1/2"
                        ShoeSize = "8"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
            'USA to Europe
            If ConvertFromString = "USA" And ConvertToString = "Europe" Then
                ' Follows the same uneven Europe steps as General to Europe, since USA 5 lines up
                ' with General 0. For example, "8 1/2" gives "39".
                Dim ShoeSize As String = InputString
                Select Case InputString.ToLower.Trim
                    Case "5"
                        ShoeSize = "34.5"
                    Case "5.5", "5 1/2"
                        ShoeSize = "35"
                    Case "6"
                        ShoeSize = "36"
                    Case "6.5", "6 1/2"
                        ShoeSize = "36.5"
                    Case "7"
                        ShoeSize = "37"
                    Case "7.5", "7 1/2"
                        ShoeSize = "37.5"
                    Case "8"
                        ShoeSize = "38"
                    Case "8.5", "8 1/2"
                        ShoeSize = "39"
                    Case "9"
                        ShoeSize = "39.5"
                    Case "9.5", "9 1/2"
                        ShoeSize = "40"
                    Case "10"
                        ShoeSize = "41"
                    Case "10.5", "10 1/2"
                        ShoeSize = "41.5"
                    Case Else
                        parent.ShowFeedback("This shoe size is not recognised.", "Unrecognised Size", IConversionHost.FeedbackCallback.Warning)
                        blnHadError = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
                Return New ConversionResult(ShoeSize, Nothing)
            End If
        End If

        ' Reached when ConvertFrom is not one of the four names, or when it is but ConvertTo is
        ' not. Unlike an unrecognised size, this returns an empty result with no warning and
        ' without setting blnHadError.
        Return New ConversionResult(Nothing, Nothing)
    End Function
    ''' <summary>
    ''' Also used by GetConversionInfo as the source name of the pair it builds.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Shoe Size (Female)"
        End Get
    End Property
    ''' <summary>
    ''' Builds the description of this conversion for the host: the source name is Name, the target
    ''' name is the line-break separator, and the options are the same display names as the from
    ''' list.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim theInfo As New ConversionPair
        Dim theInfoSeparator As String = vbNewLine

        theInfo.SetSourceName(Name)
        theInfo.SetTargetName(theInfoSeparator)
        theInfo.SetOptions(GetConvertFromList.ToList)

        Return theInfo
    End Function
    ''' <summary>
    ''' Display names come from the four items registered in the constructor, in that order.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Me.ConversionItems)
    End Function
    ''' <summary>
    ''' Any system can be the source or the target, and same-system pairs are handled as identity
    ''' returns in Convert, so both lists are identical.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function
    ''' <summary>
    ''' Nothing to prepare here, because the lookup tables are written into Convert and the items
    ''' are registered in the constructor.
    ''' </summary>
    Public Sub Initialize(ByRef BaseRef As IConversionHost) Implements IConversion.Initialize

    End Sub
    ''' <summary>
    ''' Text shown as extra information; it states that results come from a lookup table, which
    ''' matches how Convert works.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return "Female shoe sizing can vary between countries. This converter lets you quickly convert between the different sizing methods." & vbNewLine & _
                   "This type of conversion is not mathematical; rather, an equivalent value is used based on a lookup table."
        End Get
    End Property
    ''' <summary>
    ''' Saving is supported using the host's default open and save, since both override flags are
    ''' False and BeforeSave and AfterOpen change nothing.
    ''' </summary>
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
    ''' <summary>
    ''' Left empty: the saved request needs no adjustment before it is written.
    ''' </summary>
    Public Sub BeforeSave(ByRef _ConversionRequest As ConversionRequest, ByVal parent As IConversionHost) Implements IConversion.BeforeSave

    End Sub
    ''' <summary>
    ''' Left empty: an opened request is used as it was loaded.
    ''' </summary>
    Public Sub AfterOpen(ByVal _ConversionRequest As ConversionRequest, ByVal parent As IConversionHost) Implements IConversion.AfterOpen

    End Sub
    ''' <summary>
    ''' All conversion data is in the code, so no network access is requested.
    ''' </summary>
    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' No extra arguments are defined; Convert ignores _OtherArgs accordingly.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function
    ''' <summary>
    ''' Matches Initialize: no state was set up, so nothing needs to be released.
    ''' </summary>
    Public Sub DeInitialize(ByRef BaseRef As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
