' Converts a text value between four labelled scales by table lookup rather than arithmetic. The
' constructor registers the four labels as Commands, and GetConvertFromList and GetConvertToList
' both expose that same list, so the host can offer every source and target pair, including a
' label to itself. Convert casts its arguments to strings and normalizes the value. It then
' dispatches on the source label to one of four blocks, where the target label selects a lookup
' table. Each table matches the lowered, trimmed value against looked-up keys and returns the
' mapped text, or reports an error through the host and sets Cancel. The remaining members report
' fixed capabilities or do nothing.
Namespace Conversions
''' <summary>
''' Sealed and serializable. All conversion data lives inline in Convert, so an instance holds
''' nothing beyond the Commands list assigned in the constructor.
''' </summary>
<Serializable()> Public NotInheritable Class ShoeSizeMale
    Inherits NonNumericalConversion
    Implements IConversion


#Region "Commands List"

    ''' <summary>
    ''' Builds the option list for each instance. The order of the items here is the order handed to
    ''' ConversionItem.BuildDisplayNames.
    ''' </summary>
    Public Sub New()
        ' Each item pairs a label with -1.0 and Nothing. Convert does not read Commands at all,
        ' because results come from string tables. The same four label lookups reappear as the
        ' fromType and toType tests in Convert, so adding a label here also needs a matching block
        ' and tables there.
        Commands = New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73592546), -1.0, Nothing),
            New ConversionItem(StringTable.LookupString(73592537), -1.0, Nothing),
            New ConversionItem(StringTable.LookupString(73655969), -1.0, Nothing),
            New ConversionItem(StringTable.LookupString(73655987), -1.0, Nothing)
        }
    End Sub
#End Region

    ''' <summary>
    ''' Returns a ConversionResult whose first argument is the converted text. Failure paths return
    ''' ConversionResult(Nothing, Nothing), but Cancel is set to True only for cast errors and
    ''' unmatched values, not when the labels match no block. Params is not read.
    ''' </summary>
    Public Function Convert(ByVal mainomp As IConversionHost, ByVal Data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal Params() As Object, ByRef Cancel As Boolean) As ConversionResult Implements IConversion.Convert
        ' The labels are compared with = exactly as cast, with no trimming or lowering. The value,
        ' by contrast, is matched only after ToLower and Trim.
        Dim fromType As String = String.Empty
        Dim toType As String = String.Empty
        Dim convertMe As String = String.Empty
        Dim returnValue As String = String.Empty

        ' Only the three casts are guarded. Normalization and the table lookups run outside this
        ' Try.
        Try
            ' CType applies the Visual Basic conversion rules, so a non-string argument that can
            ' be converted, such as a number, passes here instead of raising InvalidCastException.
            fromType = CType(convertFrom, String)

            toType = CType(convertTo, String)

            ' The value is cast after both labels. All three casts share the same two handlers, so
            ' the user gets the same message whichever argument failed.
            convertMe = CType(Data, String)
        Catch ex As InvalidCastException
            ' An incompatible argument type is treated as bad user input. The host shows its
            ' invalid-entry error for this converter, and the cancelled empty result tells the
            ' caller to discard it.
            mainomp.ShowInvalidEntryError(Me)
            Cancel = True
            Return New ConversionResult(Nothing, Nothing)
        Catch ex As Exception
            ' Any other exception during the casts goes to the shared error reporter, with the
            ' same cancelled empty result.
            ErrorReporter.ShowError(Me, ex)
            Cancel = True
            Return New ConversionResult(Nothing, Nothing)
        End Try

        ' Normalizes the raw value before any test: one looked-up substring is removed and another
        ' is replaced. String.Replace is case-sensitive and runs before ToLower, so only
        ' exact-case occurrences change. The same-label paths below return this normalized text.
        convertMe = convertMe.Replace(StringTable.LookupString(73578506), String.Empty).Replace(StringTable.LookupString(73591366), StringTable.LookupString(73591415))


        ' Dispatches on the source label. There is no Case Else, so an unrecognized label skips
        ' every Case, fails the fromType test in each block below, and reaches the final empty
        ' return.
        Select Case fromType
            ' Empty Case: the first label needs no jump, because its block is the next statement.
            Case StringTable.LookupString(73592546)
            Case StringTable.LookupString(73592537)
                ' Each jump only skips blocks whose fromType test would fail anyway. Without the
                ' jumps, the fall-through would reach the same block with the same result.
                GoTo start9
            Case StringTable.LookupString(73655969)
                GoTo start36
            Case StringTable.LookupString(73655987)
                GoTo start55
        End Select

        ' Same label on both sides: the normalized text is returned as is, without the trimming
        ' and lowering used by the tables and without checking it against any key, so any text is
        ' accepted.
        If fromType = StringTable.LookupString(73592546) And toType = StringTable.LookupString(73592546) Then
            Return New ConversionResult(convertMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73592546) And toType = StringTable.LookupString(73592537) Then
            ' First label to second label.
            Dim returnMe As String = convertMe
            ' Cases are tried in order against the lowered, trimmed value, and the first match
            ' wins. A looked-up key can match only if its own text has no outer spaces and no
            ' letters that ToLower would change.
            Select Case convertMe.ToLower.Trim
                ' Rows alternate between two-key and one-key Cases. In each two-key Case, the
                ' second key is the output of the previous two-key Case. This row returns
                ' 73655830, the next pair lists 73655839 and 73655830 and returns 73655841, and
                ' the pair after that lists 73655841. So the first label's text at one position
                ' equals the second label's text one position earlier.
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059)
                    returnMe = StringTable.LookupString(73655830)
                ' The one-key rows form a separate chain in the same way: 73634380 gives 73634400,
                ' and 73634400 is the key of the next one-key row, which gives 73634692.
                Case StringTable.LookupString(73634380)
                    returnMe = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830)
                    returnMe = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73634400)
                    returnMe = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841)
                    returnMe = StringTable.LookupString(73655868)
                Case StringTable.LookupString(73634692)
                    returnMe = StringTable.LookupString(73634712)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868)
                    returnMe = StringTable.LookupString(73654906)
                Case StringTable.LookupString(73634712)
                    returnMe = StringTable.LookupString(73634748)
                Case StringTable.LookupString(73655207), StringTable.LookupString(73654906)
                    returnMe = StringTable.LookupString(73655171)
                Case StringTable.LookupString(73634748)
                    returnMe = StringTable.LookupString(73655188)
                Case StringTable.LookupString(73655064), StringTable.LookupString(73655171)
                    returnMe = StringTable.LookupString(73655197)
                Case StringTable.LookupString(73655188)
                    returnMe = StringTable.LookupString(73655209)
                Case StringTable.LookupString(73655074), StringTable.LookupString(73655197)
                    returnMe = StringTable.LookupString(73653829)
                Case StringTable.LookupString(73655209)
                    returnMe = StringTable.LookupString(73653801)
                Case StringTable.LookupString(73653810), StringTable.LookupString(73653829)
                    returnMe = StringTable.LookupString(73653839)
                Case StringTable.LookupString(73653801)
                    returnMe = StringTable.LookupString(73653841)
                ' From here each row has a single key and the chain continues: 73653841 gives
                ' 73652874, 73652874 gives 73652883, and 73652883 gives 73652900. 73652900 is the
                ' highest value this table can produce.
                Case StringTable.LookupString(73653841)
                    returnMe = StringTable.LookupString(73652874)
                Case StringTable.LookupString(73652874)
                    returnMe = StringTable.LookupString(73652883)
                Case StringTable.LookupString(73652883)
                    returnMe = StringTable.LookupString(73652900)
                Case Else
                    ' A value with no matching key is reported through host feedback using the
                    ' error callback type. Cancel is set and an empty result is returned, so the
                    ' host never receives partial text. Every table below fails the same way.
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            ' Reached only when a Case assigned returnMe, because Case Else returns first.
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73592546) And toType = StringTable.LookupString(73655969) Then
            ' First label to third label. The keys and their order match the previous table
            ' exactly; only the outputs differ. A row added to one table therefore needs matching
            ' rows in the others.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059)
                    ' Example: 73656059 maps straight to 73656282. Going via the second label,
                    ' 73656059 gives 73655830, and the second-to-third table maps 73655830 to the
                    ' same 73656282. The direct and two-step paths agree.
                    returnMe = StringTable.LookupString(73656282)
                Case StringTable.LookupString(73634380)
                    returnMe = StringTable.LookupString(73656300)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830)
                    returnMe = StringTable.LookupString(73656309)
                Case StringTable.LookupString(73634400)
                    returnMe = StringTable.LookupString(73656319)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841)
                    returnMe = StringTable.LookupString(73656064)
                Case StringTable.LookupString(73634692)
                    returnMe = StringTable.LookupString(73655218)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868)
                    returnMe = StringTable.LookupString(73655236)
                Case StringTable.LookupString(73634712)
                    returnMe = StringTable.LookupString(73655245)
                Case StringTable.LookupString(73655207), StringTable.LookupString(73654906)
                    returnMe = StringTable.LookupString(73655254)
                Case StringTable.LookupString(73634748)
                    returnMe = StringTable.LookupString(73652909)
                Case StringTable.LookupString(73655064), StringTable.LookupString(73655171)
                    returnMe = StringTable.LookupString(73652918)
                Case StringTable.LookupString(73655188)
                    returnMe = StringTable.LookupString(73652927)
                Case StringTable.LookupString(73655074), StringTable.LookupString(73655197)
                    returnMe = StringTable.LookupString(73652929)
                Case StringTable.LookupString(73655209)
                    returnMe = StringTable.LookupString(73652938)
                Case StringTable.LookupString(73653810), StringTable.LookupString(73653829)
                    returnMe = StringTable.LookupString(73652947)
                Case StringTable.LookupString(73653801)
                    returnMe = StringTable.LookupString(73652965)
                Case StringTable.LookupString(73653841)
                    returnMe = StringTable.LookupString(73652974)
                Case StringTable.LookupString(73652874)
                    returnMe = StringTable.LookupString(73652976)
                Case StringTable.LookupString(73652883)
                    returnMe = StringTable.LookupString(73652986)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73592546) And toType = StringTable.LookupString(73655987) Then
            ' First label to fourth label. The keys are the same again, but the outputs stop being
            ' distinct near the end.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059)
                    returnMe = StringTable.LookupString(73656139)
                Case StringTable.LookupString(73634380)
                    returnMe = StringTable.LookupString(73656157)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830)
                    returnMe = StringTable.LookupString(73656166)
                Case StringTable.LookupString(73634400)
                    returnMe = StringTable.LookupString(73656168)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841)
                    returnMe = StringTable.LookupString(73656177)
                Case StringTable.LookupString(73634692)
                    returnMe = StringTable.LookupString(73655256)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868)
                    returnMe = StringTable.LookupString(73655265)
                Case StringTable.LookupString(73634712)
                    returnMe = StringTable.LookupString(73655275)
                Case StringTable.LookupString(73655207), StringTable.LookupString(73654906)
                    returnMe = StringTable.LookupString(73655292)
                Case StringTable.LookupString(73634748)
                    returnMe = StringTable.LookupString(73653880)
                Case StringTable.LookupString(73655064), StringTable.LookupString(73655171)
                    returnMe = StringTable.LookupString(73652739)
                Case StringTable.LookupString(73655188)
                    returnMe = StringTable.LookupString(73654145)
                Case StringTable.LookupString(73655074), StringTable.LookupString(73655197)
                    returnMe = StringTable.LookupString(73652757)
                Case StringTable.LookupString(73655209)
                    returnMe = StringTable.LookupString(73654154)
                ' This row and the four after it all return 73652767, so five different inputs
                ' collapse to one result. None of the fourth-label tables has a key for 73652767,
                ' so converting that result back ends in the error feedback.
                Case StringTable.LookupString(73653810), StringTable.LookupString(73653829)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73653801)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73653841)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652874)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652883)
                    returnMe = StringTable.LookupString(73652767)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        End If

' Target of the jump for the second label. It is also reached by falling through when the first
' label matched but toType matched none of its targets; in that case every test here fails too.
start9:
        If fromType = StringTable.LookupString(73592537) And toType = StringTable.LookupString(73592537) Then
            Return New ConversionResult(convertMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73592537) And toType = StringTable.LookupString(73592546) Then
            ' Second label to first label, the inverse of the first-to-second table: 73634400
            ' returns 73634380. A round trip starting from 73655820 goes to 73655830 and comes
            ' back as 73656059, the other key of the same row. The second key of each pair is
            ' therefore the form produced on the way back.
            Dim returnMe As String = convertMe
            ' The keys are the second label's values, offset by one position from the first
            ' table's keys. That is why this table starts at 73655839/73655830 and not at
            ' 73655820.
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830)
                    returnMe = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73634400)
                    returnMe = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841)
                    returnMe = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73634692)
                    returnMe = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868)
                    returnMe = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73634712)
                    returnMe = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73655207), StringTable.LookupString(73654906)
                    returnMe = StringTable.LookupString(73655868)
                Case StringTable.LookupString(73634748)
                    returnMe = StringTable.LookupString(73634712)
                Case StringTable.LookupString(73655064), StringTable.LookupString(73655171)
                    returnMe = StringTable.LookupString(73654906)
                Case StringTable.LookupString(73655188)
                    returnMe = StringTable.LookupString(73634748)
                Case StringTable.LookupString(73655074), StringTable.LookupString(73655197)
                    returnMe = StringTable.LookupString(73655171)
                Case StringTable.LookupString(73655209)
                    returnMe = StringTable.LookupString(73655188)
                Case StringTable.LookupString(73653810), StringTable.LookupString(73653829)
                    returnMe = StringTable.LookupString(73655197)
                Case StringTable.LookupString(73653801)
                    returnMe = StringTable.LookupString(73655209)
                ' 73654211 is accepted alongside 73653839. 73653839 is what first-to-second
                ' produces for 73653810/73653829, so this row reverses that conversion and returns
                ' 73653829.
                Case StringTable.LookupString(73654211), StringTable.LookupString(73653839)
                    returnMe = StringTable.LookupString(73653829)
                Case StringTable.LookupString(73653841)
                    returnMe = StringTable.LookupString(73653801)
                Case StringTable.LookupString(73652874)
                    returnMe = StringTable.LookupString(73653841)
                Case StringTable.LookupString(73652883)
                    returnMe = StringTable.LookupString(73652874)
                ' Last row: 73652900, the highest output of the first-to-second table, maps back
                ' to 73652883.
                Case StringTable.LookupString(73652900)
                    returnMe = StringTable.LookupString(73652883)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73592537) And toType = StringTable.LookupString(73655969) Then
            ' Second label to third label. The outputs follow the first-to-third table shifted by
            ' one row, matching the shift in the keys. For example, 73655830 gives 73656282.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830)
                    returnMe = StringTable.LookupString(73656282)
                Case StringTable.LookupString(73634400)
                    returnMe = StringTable.LookupString(73656300)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841)
                    returnMe = StringTable.LookupString(73656309)
                Case StringTable.LookupString(73634692)
                    returnMe = StringTable.LookupString(73656319)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868)
                    returnMe = StringTable.LookupString(73656064)
                Case StringTable.LookupString(73634712)
                    returnMe = StringTable.LookupString(73655218)
                Case StringTable.LookupString(73655207), StringTable.LookupString(73654906)
                    returnMe = StringTable.LookupString(73655236)
                Case StringTable.LookupString(73634748)
                    returnMe = StringTable.LookupString(73655245)
                Case StringTable.LookupString(73655064), StringTable.LookupString(73655171)
                    returnMe = StringTable.LookupString(73655254)
                Case StringTable.LookupString(73655188)
                    returnMe = StringTable.LookupString(73652909)
                Case StringTable.LookupString(73655074), StringTable.LookupString(73655197)
                    returnMe = StringTable.LookupString(73652918)
                Case StringTable.LookupString(73655209)
                    returnMe = StringTable.LookupString(73652927)
                Case StringTable.LookupString(73653810), StringTable.LookupString(73653829)
                    returnMe = StringTable.LookupString(73652929)
                Case StringTable.LookupString(73653801)
                    returnMe = StringTable.LookupString(73652938)
                Case StringTable.LookupString(73654211), StringTable.LookupString(73653839)
                    returnMe = StringTable.LookupString(73652947)
                Case StringTable.LookupString(73653841)
                    returnMe = StringTable.LookupString(73652965)
                Case StringTable.LookupString(73652874)
                    returnMe = StringTable.LookupString(73652974)
                Case StringTable.LookupString(73652883)
                    returnMe = StringTable.LookupString(73652976)
                Case StringTable.LookupString(73652900)
                    returnMe = StringTable.LookupString(73652986)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73592537) And toType = StringTable.LookupString(73655987) Then
            ' Second label to fourth label. As in the first-to-fourth table, the top five rows
            ' from 73654211/73653839 upward all yield 73652767.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830)
                    returnMe = StringTable.LookupString(73656139)
                Case StringTable.LookupString(73634400)
                    returnMe = StringTable.LookupString(73656157)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841)
                    returnMe = StringTable.LookupString(73656166)
                Case StringTable.LookupString(73634692)
                    returnMe = StringTable.LookupString(73656168)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868)
                    returnMe = StringTable.LookupString(73656177)
                Case StringTable.LookupString(73634712)
                    returnMe = StringTable.LookupString(73655256)
                Case StringTable.LookupString(73655207), StringTable.LookupString(73654906)
                    returnMe = StringTable.LookupString(73655265)
                Case StringTable.LookupString(73634748)
                    returnMe = StringTable.LookupString(73655275)
                Case StringTable.LookupString(73655064), StringTable.LookupString(73655171)
                    returnMe = StringTable.LookupString(73655292)
                Case StringTable.LookupString(73655188)
                    returnMe = StringTable.LookupString(73653880)
                Case StringTable.LookupString(73655074), StringTable.LookupString(73655197)
                    returnMe = StringTable.LookupString(73652739)
                Case StringTable.LookupString(73655209)
                    returnMe = StringTable.LookupString(73654145)
                Case StringTable.LookupString(73653810), StringTable.LookupString(73653829)
                    returnMe = StringTable.LookupString(73652757)
                Case StringTable.LookupString(73653801)
                    returnMe = StringTable.LookupString(73654154)
                Case StringTable.LookupString(73654211), StringTable.LookupString(73653839)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73653841)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652874)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652883)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652900)
                    returnMe = StringTable.LookupString(73652767)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        End If

' Block for the third label, reached by the jump or by falling through from the second label's
' block.
start36:
        If fromType = StringTable.LookupString(73655969) And toType = StringTable.LookupString(73655969) Then
            Return New ConversionResult(convertMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73655969) And toType = StringTable.LookupString(73592546) Then
            ' Third label to first label. Some rows accept an extra key, such as 73655451
            ' alongside 73656282. Unlike the earlier tables, the extra keys do not fall on every
            ' second row; for example, 73656064 and 73655236 stand alone.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                ' Example: 73656282, which first-to-third produces for 73656059, returns 73656059
                ' here, so that round trip is exact.
                Case StringTable.LookupString(73655451), StringTable.LookupString(73656282)
                    returnMe = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73656300)
                    returnMe = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655470), StringTable.LookupString(73656309)
                    returnMe = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656319)
                    returnMe = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73656064)
                    returnMe = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73655125), StringTable.LookupString(73655218)
                    returnMe = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73655236)
                    returnMe = StringTable.LookupString(73655868)
                Case StringTable.LookupString(73655245)
                    returnMe = StringTable.LookupString(73634712)
                Case StringTable.LookupString(73655128), StringTable.LookupString(73655254)
                    returnMe = StringTable.LookupString(73654906)
                Case StringTable.LookupString(73652909)
                    returnMe = StringTable.LookupString(73634748)
                Case StringTable.LookupString(73652918)
                    returnMe = StringTable.LookupString(73655171)
                Case StringTable.LookupString(73652799), StringTable.LookupString(73652927)
                    returnMe = StringTable.LookupString(73655188)
                Case StringTable.LookupString(73652929)
                    returnMe = StringTable.LookupString(73655197)
                Case StringTable.LookupString(73652938)
                    returnMe = StringTable.LookupString(73655209)
                Case StringTable.LookupString(73652802), StringTable.LookupString(73652947)
                    returnMe = StringTable.LookupString(73653829)
                Case StringTable.LookupString(73652965)
                    returnMe = StringTable.LookupString(73653801)
                Case StringTable.LookupString(73652821), StringTable.LookupString(73652974)
                    returnMe = StringTable.LookupString(73653841)
                Case StringTable.LookupString(73652824), StringTable.LookupString(73652976)
                    returnMe = StringTable.LookupString(73652874)
                ' 73652986 is the highest value produced from the first or second label, and it
                ' maps back to 73652883.
                Case StringTable.LookupString(73652986)
                    returnMe = StringTable.LookupString(73652883)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73655969) And toType = StringTable.LookupString(73592537) Then
            ' Third label to second label. Each output is the second-label value for the same row,
            ' so 73656282 gives 73655830, which is what first-to-second produces for 73656059.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655451), StringTable.LookupString(73656282)
                    returnMe = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656300)
                    returnMe = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73655470), StringTable.LookupString(73656309)
                    returnMe = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73656319)
                    returnMe = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73656064)
                    returnMe = StringTable.LookupString(73655868)
                Case StringTable.LookupString(73655125), StringTable.LookupString(73655218)
                    returnMe = StringTable.LookupString(73634712)
                Case StringTable.LookupString(73655236)
                    returnMe = StringTable.LookupString(73654906)
                Case StringTable.LookupString(73655245)
                    returnMe = StringTable.LookupString(73634748)
                Case StringTable.LookupString(73655128), StringTable.LookupString(73655254)
                    returnMe = StringTable.LookupString(73655171)
                Case StringTable.LookupString(73652909)
                    returnMe = StringTable.LookupString(73655188)
                Case StringTable.LookupString(73652918)
                    returnMe = StringTable.LookupString(73655197)
                Case StringTable.LookupString(73652799), StringTable.LookupString(73652927)
                    returnMe = StringTable.LookupString(73655209)
                Case StringTable.LookupString(73652929)
                    returnMe = StringTable.LookupString(73653829)
                Case StringTable.LookupString(73652938)
                    returnMe = StringTable.LookupString(73653801)
                Case StringTable.LookupString(73652802), StringTable.LookupString(73652947)
                    returnMe = StringTable.LookupString(73653839)
                Case StringTable.LookupString(73652965)
                    returnMe = StringTable.LookupString(73653841)
                Case StringTable.LookupString(73652821), StringTable.LookupString(73652974)
                    returnMe = StringTable.LookupString(73652874)
                Case StringTable.LookupString(73652824), StringTable.LookupString(73652976)
                    returnMe = StringTable.LookupString(73652883)
                Case StringTable.LookupString(73652986)
                    returnMe = StringTable.LookupString(73652900)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73655969) And toType = StringTable.LookupString(73655987) Then
            ' Third label to fourth label. The same collapse to 73652767 applies from the
            ' 73652802/73652947 row upward.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655451), StringTable.LookupString(73656282)
                    returnMe = StringTable.LookupString(73656139)
                Case StringTable.LookupString(73656300)
                    returnMe = StringTable.LookupString(73656157)
                Case StringTable.LookupString(73655470), StringTable.LookupString(73656309)
                    returnMe = StringTable.LookupString(73656166)
                Case StringTable.LookupString(73656319)
                    returnMe = StringTable.LookupString(73656168)
                Case StringTable.LookupString(73656064)
                    returnMe = StringTable.LookupString(73656177)
                Case StringTable.LookupString(73655125), StringTable.LookupString(73655218)
                    returnMe = StringTable.LookupString(73655256)
                Case StringTable.LookupString(73655236)
                    returnMe = StringTable.LookupString(73655265)
                Case StringTable.LookupString(73655245)
                    returnMe = StringTable.LookupString(73655275)
                Case StringTable.LookupString(73655128), StringTable.LookupString(73655254)
                    returnMe = StringTable.LookupString(73655292)
                Case StringTable.LookupString(73652909)
                    returnMe = StringTable.LookupString(73653880)
                Case StringTable.LookupString(73652918)
                    returnMe = StringTable.LookupString(73652739)
                Case StringTable.LookupString(73652799), StringTable.LookupString(73652927)
                    returnMe = StringTable.LookupString(73654145)
                Case StringTable.LookupString(73652929)
                    returnMe = StringTable.LookupString(73652757)
                Case StringTable.LookupString(73652938)
                    returnMe = StringTable.LookupString(73654154)
                Case StringTable.LookupString(73652802), StringTable.LookupString(73652947)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652965)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652821), StringTable.LookupString(73652974)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652824), StringTable.LookupString(73652976)
                    returnMe = StringTable.LookupString(73652767)
                Case StringTable.LookupString(73652986)
                    returnMe = StringTable.LookupString(73652767)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        End If

' Block for the fourth label. If toType matches none of its branches, execution falls past it to
' the final return.
start55:
        ' The same-label echo accepts any text, including 73652767, even though the fourth-label
        ' tables below reject that value.
        If fromType = StringTable.LookupString(73655987) And toType = StringTable.LookupString(73655987) Then
            Return New ConversionResult(convertMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73655987) And toType = StringTable.LookupString(73592546) Then
            ' Fourth label to first label. This table has fewer rows than the others and ends at
            ' 73654154, so no first-label value beyond 73655209 can be produced from the fourth
            ' label.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                ' Example: 73656139, which first-to-fourth returns for 73656059, maps back to
                ' 73656059.
                Case StringTable.LookupString(73655506), StringTable.LookupString(73656139)
                    returnMe = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73656157)
                    returnMe = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655525), StringTable.LookupString(73656166)
                    returnMe = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656168)
                    returnMe = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73655139), StringTable.LookupString(73656177)
                    returnMe = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73655256)
                    returnMe = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73655158), StringTable.LookupString(73655265)
                    returnMe = StringTable.LookupString(73655868)
                Case StringTable.LookupString(73655275)
                    returnMe = StringTable.LookupString(73634712)
                Case StringTable.LookupString(73655161), StringTable.LookupString(73655292)
                    returnMe = StringTable.LookupString(73654906)
                Case StringTable.LookupString(73653880)
                    returnMe = StringTable.LookupString(73634748)
                Case StringTable.LookupString(73652835), StringTable.LookupString(73652739)
                    returnMe = StringTable.LookupString(73655171)
                Case StringTable.LookupString(73654145)
                    returnMe = StringTable.LookupString(73655188)
                Case StringTable.LookupString(73652854), StringTable.LookupString(73652757)
                    returnMe = StringTable.LookupString(73655197)
                Case StringTable.LookupString(73654154)
                    returnMe = StringTable.LookupString(73655209)
                ' Values beyond the last key, including 73652767, end here.
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73655987) And toType = StringTable.LookupString(73592537) Then
            ' Fourth label to second label. It uses the same key list with second-label outputs,
            ' and its highest reachable result is 73653801.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655506), StringTable.LookupString(73656139)
                    returnMe = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656157)
                    returnMe = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73655525), StringTable.LookupString(73656166)
                    returnMe = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73656168)
                    returnMe = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73655139), StringTable.LookupString(73656177)
                    returnMe = StringTable.LookupString(73655868)
                Case StringTable.LookupString(73655256)
                    returnMe = StringTable.LookupString(73634712)
                Case StringTable.LookupString(73655158), StringTable.LookupString(73655265)
                    returnMe = StringTable.LookupString(73654906)
                Case StringTable.LookupString(73655275)
                    returnMe = StringTable.LookupString(73634748)
                Case StringTable.LookupString(73655161), StringTable.LookupString(73655292)
                    returnMe = StringTable.LookupString(73655171)
                Case StringTable.LookupString(73653880)
                    returnMe = StringTable.LookupString(73655188)
                Case StringTable.LookupString(73652835), StringTable.LookupString(73652739)
                    returnMe = StringTable.LookupString(73655197)
                Case StringTable.LookupString(73654145)
                    returnMe = StringTable.LookupString(73655209)
                Case StringTable.LookupString(73652854), StringTable.LookupString(73652757)
                    returnMe = StringTable.LookupString(73653829)
                Case StringTable.LookupString(73654154)
                    returnMe = StringTable.LookupString(73653801)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        ElseIf fromType = StringTable.LookupString(73655987) And toType = StringTable.LookupString(73655969) Then
            ' Fourth label to third label. Its highest reachable result is 73652938.
            Dim returnMe As String = convertMe
            Select Case convertMe.ToLower.Trim
                Case StringTable.LookupString(73655506), StringTable.LookupString(73656139)
                    returnMe = StringTable.LookupString(73656282)
                Case StringTable.LookupString(73656157)
                    returnMe = StringTable.LookupString(73656300)
                Case StringTable.LookupString(73655525), StringTable.LookupString(73656166)
                    returnMe = StringTable.LookupString(73656309)
                Case StringTable.LookupString(73656168)
                    returnMe = StringTable.LookupString(73656319)
                Case StringTable.LookupString(73655139), StringTable.LookupString(73656177)
                    returnMe = StringTable.LookupString(73656064)
                Case StringTable.LookupString(73655256)
                    returnMe = StringTable.LookupString(73655218)
                Case StringTable.LookupString(73655158), StringTable.LookupString(73655265)
                    returnMe = StringTable.LookupString(73655236)
                Case StringTable.LookupString(73655275)
                    returnMe = StringTable.LookupString(73655245)
                Case StringTable.LookupString(73655161), StringTable.LookupString(73655292)
                    returnMe = StringTable.LookupString(73655254)
                Case StringTable.LookupString(73653880)
                    returnMe = StringTable.LookupString(73652909)
                Case StringTable.LookupString(73652835), StringTable.LookupString(73652739)
                    returnMe = StringTable.LookupString(73652918)
                Case StringTable.LookupString(73654145)
                    returnMe = StringTable.LookupString(73652927)
                Case StringTable.LookupString(73652854), StringTable.LookupString(73652757)
                    returnMe = StringTable.LookupString(73652929)
                Case StringTable.LookupString(73654154)
                    returnMe = StringTable.LookupString(73652938)
                Case Else
                    mainomp.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Error)
                    Cancel = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
            Return New ConversionResult(returnMe, Nothing)
        End If

        ' Reached when fromType matches no label, or matches one whose block had no branch for
        ' toType. Unlike the other empty returns, Cancel is left unchanged and no feedback is
        ' shown.
        Return New ConversionResult(Nothing, Nothing)
    End Function

#Region "Standard Methods"
    ''' <summary>
    ''' Display name of this converter, also used as the source name in GetConversionInfo.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73652857)
        End Get
    End Property
    ''' <summary>
    ''' Describes this converter to the host: Name as the source name, a separately looked-up text
    ''' as the target name, and the four labels as options.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim descript As String = StringTable.LookupString(73653136)
        info.SetSourceName(Name)
        info.SetTargetName(descript)
        ' ToList copies the array into a new list, and the labels are rebuilt from Commands on
        ' each call.
        info.SetOptions(GetConvertFromList.ToList)
        Return info
    End Function
    ''' <summary>
    ''' The labels come from the Commands built in the constructor. This list and the fromType
    ''' values Convert recognizes must stay in step.
    ''' </summary>
    Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Commands)
    End Function
    ''' <summary>
    ''' Every label is also a valid target, so the host can offer all sixteen pairs; four of them
    ''' are same-label echoes.
    ''' </summary>
    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Nothing to set up, because the tables are inline in Convert and need no host state.
    ''' </summary>
    Public Sub Initialize(ByRef mainomp As IConversionHost) Implements IConversion.Initialize

    End Sub

    ''' <summary>
    ''' Extra information text for the host, looked up like every other string here.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return StringTable.LookupString(73652256)
        End Get
    End Property


    ''' <summary>
    ''' True lets the host offer saving. BeforeSave and AfterOpen are empty, so the request is not
    ''' altered around a save or an open.
    ''' </summary>
    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property


    ''' <summary>
    ''' False keeps the host's default open handling.
    ''' </summary>
    Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' False keeps the host's default save handling.
    ''' </summary>
    Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal mainomp As IConversionHost) Implements IConversion.BeforeSave
    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal mainomp As IConversionHost) Implements IConversion.AfterOpen
    End Sub

    ''' <summary>
    ''' All lookups use local string tables, so no network access is needed.
    ''' </summary>
    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing rather than an empty array; Convert does not read Params in any case.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function
    ''' <summary>
    ''' Counterpart of Initialize, empty for the same reason.
    ''' </summary>
    Public Sub DeInitialize(ByRef mainomp As IConversionHost) Implements IConversion.DeInitialize
    End Sub
#End Region
End Class


End Namespace
