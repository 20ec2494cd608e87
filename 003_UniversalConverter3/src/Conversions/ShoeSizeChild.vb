' Converts a text value between four unit scales by table lookup, not arithmetic; the four unit
' names come from the string table. The constructor registers those four names as rules, and the
' two list methods read them back so the host can offer them as source and target choices. Convert
' normalises the value text, then jumps to the section for the source unit. Inside that section it
' finds the If block for the source and target pair, where a Select Case maps each accepted string
' to the target unit's string for the same row. A value that no row accepts is reported to the
' host and gives an empty result with the Handles flag raised.
Namespace Conversions
''' <summary>
''' Declares no fields, so nothing carries over between calls. All behaviour comes from the four
''' rules registered in the constructor and the tables hard-coded in Convert.
''' </summary>
<Serializable()> Public NotInheritable Class ShoeSizeChild
    Inherits NonNumericalConversion
    Implements IConversion

#Region "Local Declarations"

#End Region

    ''' <summary>
    ''' Builds the rule list that GetConvertFromList and GetConvertToList later read back through
    ''' GetRules. SetRules must therefore have run before either list is requested, and the
    ''' constructor makes sure it has.
    ''' </summary>
    Public Sub New()
        Dim rules As New List(Of ConversionItem)
        ' The four lookup keys used here (73592546, 73592537, 73655969, 73655987) are the same
        ' strings Convert compares FromUnit and ToUnit against. Renaming or replacing one here
        ' needs the same change in every Select Case label and If test in Convert. Convert never
        ' reads these rules back, so the -1.0 and Nothing stored with each one have no effect on
        ' its results.
        rules.Add(New ConversionItem(StringTable.LookupString(73592546), -1.0, Nothing))
        rules.Add(New ConversionItem(StringTable.LookupString(73592537), -1.0, Nothing))
        rules.Add(New ConversionItem(StringTable.LookupString(73655969), -1.0, Nothing))
        rules.Add(New ConversionItem(StringTable.LookupString(73655987), -1.0, Nothing))
        Me.SetRules(rules)
    End Sub

    ''' <summary>
    ''' The parameter names and the locals do not line up. The source unit name comes from FromUnit
    ''' and goes into Input, the value text comes from inputvalue and goes into InputType, and the
    ''' target unit name comes from ToUnit and goes into OutputType. The method never reads
    ''' optionals. It sets [Handles] only on paths where it has already shown a message itself.
    ''' </summary>
    Public Function Convert(f As IConversionHost, inputvalue As Object, FromUnit As Object, ToUnit As Object, optionals() As Object, ByRef [Handles] As Boolean) As ConversionResult Implements IConversion.Convert
        Dim result As String = String.Empty
        Dim Input As String = String.Empty
        Dim InputType As String = String.Empty
        Dim OutputType As String = String.Empty

        ' All three arguments pass through CStr before any table is consulted. If any one of them
        ' fails, the call ends before the value text is normalised or compared.
        Try
            Input = CStr(FromUnit)
            OutputType = CStr(ToUnit)
            InputType = CStr(inputvalue)
        Catch invalidCast As InvalidCastException
            ' An argument that CStr cannot convert is reported through the host's invalid-entry
            ' message. Handles is raised and a ConversionResult holding no value is returned.
            f.ShowInvalidEntryError(Me)
            [Handles] = True
            Return New ConversionResult(Nothing, Nothing)
        Catch ex As Exception
            ' Any other exception during the three conversions goes to ErrorReporter instead of
            ' the host's invalid-entry message. The call still ends with Handles raised and an
            ' empty result.
            ErrorReporter.ShowError(Me, ex)
            [Handles] = True
            Return New ConversionResult(Nothing, Nothing)
        End Try

        ' Normalises the value text before any comparison. Every occurrence of the string at key
        ' 73578506 is removed, and every occurrence of the string at key 73591366 becomes the
        ' string at key 73591415. This runs before the same-unit shortcuts as well, so even a
        ' same-unit result can differ from the text the caller passed in.
        InputType = InputType.Replace(StringTable.LookupString(73578506), "").Replace(StringTable.LookupString(73591366), StringTable.LookupString(73591415))

        ' Dispatches on the source unit only; the target unit is tested later inside each section.
        ' A source name that matches none of the four cases falls out of this Select and fails
        ' every If below, because each test compares Input. It then reaches the final empty
        ' return.
        Select Case Input
            ' The section for key 73592546 starts directly after this Select, so this case needs
            ' no jump and its empty body simply falls through.
            Case StringTable.LookupString(73592546)
            ' Each GoTo skips the sections of the earlier source units. Without the jumps, the
            ' same blocks would still be reached, just after more failed tests.
            Case StringTable.LookupString(73592537)
                GoTo senator
            Case StringTable.LookupString(73655969)
                GoTo sage
            Case StringTable.LookupString(73655987) : GoTo juris
        End Select

        ' A same-unit conversion returns the normalised text as it is. It skips the ToLower and
        ' Trim used by the tables and does not check that the value is one the tables accept.
        If Input = StringTable.LookupString(73592546) And OutputType = StringTable.LookupString(73592546) Then Return New ConversionResult(InputType, Nothing)

        ' Each of the sixteen pair blocks in this method has the same shape. It holds a twelve-row
        ' Select Case, a Case Else that reports the value, and a return of the mapped string.
        If Input = StringTable.LookupString(73592546) And OutputType = StringTable.LookupString(73592537) Then
            Dim TemporaryOutputType As String = InputType
            ' The case labels are compared with the lowered and trimmed value. They can only match
            ' when the strings they look up are themselves lower case with no outer spaces.
            Select Case InputType.ToLower.Trim
                ' The twelve rows in each table correspond across all tables, so each row's output
                ' is the target unit's string for that row. For this pair, each output is the
                ' input of the row two places further down this same table. For example, key
                ' 73634524 on the first row yields 73634544, which is the third row's input. The
                ' last two rows yield 73634692 and 73655868, which no table for this source unit
                ' accepts.
                Case StringTable.LookupString(73634524) : TemporaryOutputType = StringTable.LookupString(73634544)
                ' A row with two case values accepts either string but produces only one output,
                ' so a round trip can change the spelling. For example, 73656002 becomes 73656029
                ' here, and converting 73656029 back from unit 73592537 gives 73656020, not
                ' 73656002.
                Case StringTable.LookupString(73656002), StringTable.LookupString(73656020) : TemporaryOutputType = StringTable.LookupString(73656029)
                Case StringTable.LookupString(73634544) : TemporaryOutputType = StringTable.LookupString(73634324)
                Case StringTable.LookupString(73656038), StringTable.LookupString(73656029) : TemporaryOutputType = StringTable.LookupString(73656040)
                Case StringTable.LookupString(73634324) : TemporaryOutputType = StringTable.LookupString(73634344)
                Case StringTable.LookupString(73656049), StringTable.LookupString(73656040) : TemporaryOutputType = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73634344) : TemporaryOutputType = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059) : TemporaryOutputType = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73634380) : TemporaryOutputType = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830) : TemporaryOutputType = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73634400) : TemporaryOutputType = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841) : TemporaryOutputType = StringTable.LookupString(73655868)

                Case Else
                    ' A value that no row accepts shows an information message built from keys
                    ' 73655877 and 73568125 and raises Handles. It then returns an empty result
                    ' instead of passing the value through.
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            ' Reached only after a row assigned the target string; the Case Else path has already
            ' returned.
            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Uses the same row order as the block above, but the outputs are strings of unit
        ' 73655969. None of those strings appears as an input in the tables of the first two
        ' units.
        If Input = StringTable.LookupString(73592546) And OutputType = StringTable.LookupString(73655969) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                ' The twelve outputs here, taken in order, are exactly the inputs unit 73655969
                ' accepts in its own tables. This is what makes its tables able to convert these
                ' results back.
                Case StringTable.LookupString(73634524) : TemporaryOutputType = StringTable.LookupString(73656217)
                Case StringTable.LookupString(73656002), StringTable.LookupString(73656020) : TemporaryOutputType = StringTable.LookupString(73656226)
                Case StringTable.LookupString(73634544) : TemporaryOutputType = StringTable.LookupString(73656235)
                Case StringTable.LookupString(73656038), StringTable.LookupString(73656029) : TemporaryOutputType = StringTable.LookupString(73656253)
                Case StringTable.LookupString(73634324) : TemporaryOutputType = StringTable.LookupString(73656262)
                Case StringTable.LookupString(73656049), StringTable.LookupString(73656040) : TemporaryOutputType = StringTable.LookupString(73656264)
                Case StringTable.LookupString(73634344) : TemporaryOutputType = StringTable.LookupString(73656273)
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059) : TemporaryOutputType = StringTable.LookupString(73656282)
                Case StringTable.LookupString(73634380) : TemporaryOutputType = StringTable.LookupString(73656300)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830) : TemporaryOutputType = StringTable.LookupString(73656309)
                Case StringTable.LookupString(73634400) : TemporaryOutputType = StringTable.LookupString(73656319)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841) : TemporaryOutputType = StringTable.LookupString(73656064)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Uses the same rows again, this time producing strings of unit 73655987. The outputs are
        ' the same, row for row, as those from units 73592537 and 73655969 to that unit.
        If Input = StringTable.LookupString(73592546) And OutputType = StringTable.LookupString(73655987) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73634524) : TemporaryOutputType = StringTable.LookupString(73656073)
                Case StringTable.LookupString(73656002), StringTable.LookupString(73656020) : TemporaryOutputType = StringTable.LookupString(73656082)
                Case StringTable.LookupString(73634544) : TemporaryOutputType = StringTable.LookupString(73656100)
                Case StringTable.LookupString(73656038), StringTable.LookupString(73656029) : TemporaryOutputType = StringTable.LookupString(73656109)
                Case StringTable.LookupString(73634324) : TemporaryOutputType = StringTable.LookupString(73656119)
                Case StringTable.LookupString(73656049), StringTable.LookupString(73656040) : TemporaryOutputType = StringTable.LookupString(73656120)
                Case StringTable.LookupString(73634344) : TemporaryOutputType = StringTable.LookupString(73656130)
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059) : TemporaryOutputType = StringTable.LookupString(73656139)
                Case StringTable.LookupString(73634380) : TemporaryOutputType = StringTable.LookupString(73656157)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830) : TemporaryOutputType = StringTable.LookupString(73656166)
                Case StringTable.LookupString(73634400) : TemporaryOutputType = StringTable.LookupString(73656168)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841) : TemporaryOutputType = StringTable.LookupString(73656177)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

' Jump target for source key 73592537. Execution also reaches this point when the source is
' 73592546 but the target matched no block above. In that case every test here fails because Input
' differs.
senator:
        If Input = StringTable.LookupString(73592537) And OutputType = StringTable.LookupString(73592537) Then Return New ConversionResult(InputType, Nothing)

        ' Undoes the shift applied by the block from 73592546. Each row maps back to the first
        ' unit's string for the same row, so 73634544 returns to 73634524.
        If Input = StringTable.LookupString(73592537) And OutputType = StringTable.LookupString(73592546) Then
            Dim TemporaryOutputType As String = InputType
            ' This unit's tables do not contain the first unit's first two rows (73634524,
            ' 73656002, 73656020). Those values reach Case Else here rather than mapping to
            ' anything.
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73634544) : TemporaryOutputType = StringTable.LookupString(73634524)
                Case StringTable.LookupString(73656038), StringTable.LookupString(73656029) : TemporaryOutputType = StringTable.LookupString(73656020)
                Case StringTable.LookupString(73634324) : TemporaryOutputType = StringTable.LookupString(73634544)
                Case StringTable.LookupString(73656049), StringTable.LookupString(73656040) : TemporaryOutputType = StringTable.LookupString(73656029)
                Case StringTable.LookupString(73634344) : TemporaryOutputType = StringTable.LookupString(73634324)
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059) : TemporaryOutputType = StringTable.LookupString(73656040)
                Case StringTable.LookupString(73634380) : TemporaryOutputType = StringTable.LookupString(73634344)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830) : TemporaryOutputType = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73634400) : TemporaryOutputType = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841) : TemporaryOutputType = StringTable.LookupString(73655830)
                ' The last two rows accept strings that the first unit never takes. They map to
                ' 73634400 and 73655841, which are the first unit's entries for the same rows.
                Case StringTable.LookupString(73634692) : TemporaryOutputType = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868) : TemporaryOutputType = StringTable.LookupString(73655841)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Converts to unit 73655969 using this unit's own row positions, not the row positions the
        ' same text holds in the first unit's tables.
        If Input = StringTable.LookupString(73592537) And OutputType = StringTable.LookupString(73655969) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                ' The same text can stand for different rows depending on the chosen source unit.
                ' Here 73634544 is the first row and gives 73656217. From unit 73592546, where it
                ' is the third row, it gives 73656235.
                Case StringTable.LookupString(73634544) : TemporaryOutputType = StringTable.LookupString(73656217)
                Case StringTable.LookupString(73656038), StringTable.LookupString(73656029) : TemporaryOutputType = StringTable.LookupString(73656226)
                Case StringTable.LookupString(73634324) : TemporaryOutputType = StringTable.LookupString(73656235)
                Case StringTable.LookupString(73656049), StringTable.LookupString(73656040) : TemporaryOutputType = StringTable.LookupString(73656253)
                Case StringTable.LookupString(73634344) : TemporaryOutputType = StringTable.LookupString(73656262)
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059) : TemporaryOutputType = StringTable.LookupString(73656264)
                Case StringTable.LookupString(73634380) : TemporaryOutputType = StringTable.LookupString(73656273)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830) : TemporaryOutputType = StringTable.LookupString(73656282)
                Case StringTable.LookupString(73634400) : TemporaryOutputType = StringTable.LookupString(73656300)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841) : TemporaryOutputType = StringTable.LookupString(73656309)
                Case StringTable.LookupString(73634692) : TemporaryOutputType = StringTable.LookupString(73656319)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868) : TemporaryOutputType = StringTable.LookupString(73656064)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Produces the same twelve outputs, row for row, as the block from unit 73592546 to unit
        ' 73655987. Only the accepted inputs differ.
        If Input = StringTable.LookupString(73592537) And OutputType = StringTable.LookupString(73655987) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73634544) : TemporaryOutputType = StringTable.LookupString(73656073)
                Case StringTable.LookupString(73656038), StringTable.LookupString(73656029) : TemporaryOutputType = StringTable.LookupString(73656082)
                Case StringTable.LookupString(73634324) : TemporaryOutputType = StringTable.LookupString(73656100)
                Case StringTable.LookupString(73656049), StringTable.LookupString(73656040) : TemporaryOutputType = StringTable.LookupString(73656109)
                Case StringTable.LookupString(73634344) : TemporaryOutputType = StringTable.LookupString(73656119)
                Case StringTable.LookupString(73655820), StringTable.LookupString(73656059) : TemporaryOutputType = StringTable.LookupString(73656120)
                Case StringTable.LookupString(73634380) : TemporaryOutputType = StringTable.LookupString(73656130)
                Case StringTable.LookupString(73655839), StringTable.LookupString(73655830) : TemporaryOutputType = StringTable.LookupString(73656139)
                Case StringTable.LookupString(73634400) : TemporaryOutputType = StringTable.LookupString(73656157)
                Case StringTable.LookupString(73655850), StringTable.LookupString(73655841) : TemporaryOutputType = StringTable.LookupString(73656166)
                Case StringTable.LookupString(73634692) : TemporaryOutputType = StringTable.LookupString(73656168)
                Case StringTable.LookupString(73656187), StringTable.LookupString(73655868) : TemporaryOutputType = StringTable.LookupString(73656177)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

' Jump target for source key 73655969. It is also reached by falling through when an earlier
' section found no matching target.
sage:
        If Input = StringTable.LookupString(73655969) And OutputType = StringTable.LookupString(73655969) Then Return New ConversionResult(InputType, Nothing)

        ' Maps this unit's strings back to the first unit's strings for the same rows. It is the
        ' inverse of the block from 73592546 to 73655969.
        If Input = StringTable.LookupString(73655969) And OutputType = StringTable.LookupString(73592546) Then
            Dim TemporaryOutputType As String = InputType
            ' In this unit's tables the second accepted spellings sit on rows 3, 5, 8 and 10 (keys
            ' 73655437, 73655440, 73655451, 73655470). Each one shares a row with the string that
            ' the other units' tables produce for that row.
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73656217) : TemporaryOutputType = StringTable.LookupString(73634524)
                Case StringTable.LookupString(73656226) : TemporaryOutputType = StringTable.LookupString(73656020)
                Case StringTable.LookupString(73655437), StringTable.LookupString(73656235) : TemporaryOutputType = StringTable.LookupString(73634544)
                Case StringTable.LookupString(73656253) : TemporaryOutputType = StringTable.LookupString(73656029)
                Case StringTable.LookupString(73655440), StringTable.LookupString(73656262) : TemporaryOutputType = StringTable.LookupString(73634324)
                Case StringTable.LookupString(73656264) : TemporaryOutputType = StringTable.LookupString(73656040)
                Case StringTable.LookupString(73656273) : TemporaryOutputType = StringTable.LookupString(73634344)
                Case StringTable.LookupString(73655451), StringTable.LookupString(73656282) : TemporaryOutputType = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73656300) : TemporaryOutputType = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655470), StringTable.LookupString(73656309) : TemporaryOutputType = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656319) : TemporaryOutputType = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73656064) : TemporaryOutputType = StringTable.LookupString(73655841)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' The result matches converting to the first unit and then on to unit 73592537 in two
        ' steps. For example, 73656226 gives 73656029 here, just as 73656226 becomes 73656020 and
        ' then 73656029 through the two separate blocks.
        If Input = StringTable.LookupString(73655969) And OutputType = StringTable.LookupString(73592537) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73656217) : TemporaryOutputType = StringTable.LookupString(73634544)
                Case StringTable.LookupString(73656226) : TemporaryOutputType = StringTable.LookupString(73656029)
                Case StringTable.LookupString(73655437), StringTable.LookupString(73656235) : TemporaryOutputType = StringTable.LookupString(73634324)
                Case StringTable.LookupString(73656253) : TemporaryOutputType = StringTable.LookupString(73656040)
                Case StringTable.LookupString(73655440), StringTable.LookupString(73656262) : TemporaryOutputType = StringTable.LookupString(73634344)
                Case StringTable.LookupString(73656264) : TemporaryOutputType = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73656273) : TemporaryOutputType = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655451), StringTable.LookupString(73656282) : TemporaryOutputType = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656300) : TemporaryOutputType = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73655470), StringTable.LookupString(73656309) : TemporaryOutputType = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73656319) : TemporaryOutputType = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73656064) : TemporaryOutputType = StringTable.LookupString(73655868)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Gives the same outputs row for row as the other blocks targeting unit 73655987. Only the
        ' accepted inputs come from this unit's table.
        If Input = StringTable.LookupString(73655969) And OutputType = StringTable.LookupString(73655987) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73656217) : TemporaryOutputType = StringTable.LookupString(73656073)
                Case StringTable.LookupString(73656226) : TemporaryOutputType = StringTable.LookupString(73656082)
                Case StringTable.LookupString(73655437), StringTable.LookupString(73656235) : TemporaryOutputType = StringTable.LookupString(73656100)
                Case StringTable.LookupString(73656253) : TemporaryOutputType = StringTable.LookupString(73656109)
                Case StringTable.LookupString(73655440), StringTable.LookupString(73656262) : TemporaryOutputType = StringTable.LookupString(73656119)
                Case StringTable.LookupString(73656264) : TemporaryOutputType = StringTable.LookupString(73656120)
                Case StringTable.LookupString(73656273) : TemporaryOutputType = StringTable.LookupString(73656130)
                Case StringTable.LookupString(73655451), StringTable.LookupString(73656282) : TemporaryOutputType = StringTable.LookupString(73656139)
                Case StringTable.LookupString(73656300) : TemporaryOutputType = StringTable.LookupString(73656157)
                Case StringTable.LookupString(73655470), StringTable.LookupString(73656309) : TemporaryOutputType = StringTable.LookupString(73656166)
                Case StringTable.LookupString(73656319) : TemporaryOutputType = StringTable.LookupString(73656168)
                Case StringTable.LookupString(73656064) : TemporaryOutputType = StringTable.LookupString(73656177)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

' Jump target for source key 73655987 and the last section. If no block here matches, control
' reaches the final return.
juris:
        If Input = StringTable.LookupString(73655987) And OutputType = StringTable.LookupString(73655987) Then Return New ConversionResult(InputType, Nothing)

        ' Maps this unit's strings back to the first unit's strings for the same rows. It is the
        ' inverse of the block from 73592546 to 73655987.
        If Input = StringTable.LookupString(73655987) And OutputType = StringTable.LookupString(73592546) Then
            Dim TemporaryOutputType As String = InputType
            ' In this unit's tables the second accepted spellings sit on rows 2, 4, 6, 8 and 10
            ' (keys 73655473, 73655492, 73655503, 73655506, 73655525). Rows 11 and 12 accept one
            ' string each.
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73656073) : TemporaryOutputType = StringTable.LookupString(73634524)
                Case StringTable.LookupString(73655473), StringTable.LookupString(73656082) : TemporaryOutputType = StringTable.LookupString(73656020)
                Case StringTable.LookupString(73656100) : TemporaryOutputType = StringTable.LookupString(73634544)
                Case StringTable.LookupString(73655492), StringTable.LookupString(73656109) : TemporaryOutputType = StringTable.LookupString(73656029)
                Case StringTable.LookupString(73656119) : TemporaryOutputType = StringTable.LookupString(73634324)
                Case StringTable.LookupString(73655503), StringTable.LookupString(73656120) : TemporaryOutputType = StringTable.LookupString(73656040)
                Case StringTable.LookupString(73656130) : TemporaryOutputType = StringTable.LookupString(73634344)
                Case StringTable.LookupString(73655506), StringTable.LookupString(73656139) : TemporaryOutputType = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73656157) : TemporaryOutputType = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655525), StringTable.LookupString(73656166) : TemporaryOutputType = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656168) : TemporaryOutputType = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73656177) : TemporaryOutputType = StringTable.LookupString(73655841)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Outputs are unit 73592537's strings for each row, the same sequence produced from the
        ' first unit and from unit 73655969.
        If Input = StringTable.LookupString(73655987) And OutputType = StringTable.LookupString(73592537) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73656073) : TemporaryOutputType = StringTable.LookupString(73634544)
                Case StringTable.LookupString(73655473), StringTable.LookupString(73656082) : TemporaryOutputType = StringTable.LookupString(73656029)
                Case StringTable.LookupString(73656100) : TemporaryOutputType = StringTable.LookupString(73634324)
                Case StringTable.LookupString(73655492), StringTable.LookupString(73656109) : TemporaryOutputType = StringTable.LookupString(73656040)
                Case StringTable.LookupString(73656119) : TemporaryOutputType = StringTable.LookupString(73634344)
                Case StringTable.LookupString(73655503), StringTable.LookupString(73656120) : TemporaryOutputType = StringTable.LookupString(73656059)
                Case StringTable.LookupString(73656130) : TemporaryOutputType = StringTable.LookupString(73634380)
                Case StringTable.LookupString(73655506), StringTable.LookupString(73656139) : TemporaryOutputType = StringTable.LookupString(73655830)
                Case StringTable.LookupString(73656157) : TemporaryOutputType = StringTable.LookupString(73634400)
                Case StringTable.LookupString(73655525), StringTable.LookupString(73656166) : TemporaryOutputType = StringTable.LookupString(73655841)
                Case StringTable.LookupString(73656168) : TemporaryOutputType = StringTable.LookupString(73634692)
                Case StringTable.LookupString(73656177) : TemporaryOutputType = StringTable.LookupString(73655868)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Outputs are unit 73655969's strings for each row, the same sequence produced from the
        ' first two units.
        If Input = StringTable.LookupString(73655987) And OutputType = StringTable.LookupString(73655969) Then
            Dim TemporaryOutputType As String = InputType
            Select Case InputType.ToLower.Trim
                Case StringTable.LookupString(73656073) : TemporaryOutputType = StringTable.LookupString(73656217)
                Case StringTable.LookupString(73655473), StringTable.LookupString(73656082) : TemporaryOutputType = StringTable.LookupString(73656226)
                Case StringTable.LookupString(73656100) : TemporaryOutputType = StringTable.LookupString(73656235)
                Case StringTable.LookupString(73655492), StringTable.LookupString(73656109) : TemporaryOutputType = StringTable.LookupString(73656253)
                Case StringTable.LookupString(73656119) : TemporaryOutputType = StringTable.LookupString(73656262)
                Case StringTable.LookupString(73655503), StringTable.LookupString(73656120) : TemporaryOutputType = StringTable.LookupString(73656264)
                Case StringTable.LookupString(73656130) : TemporaryOutputType = StringTable.LookupString(73656273)
                Case StringTable.LookupString(73655506), StringTable.LookupString(73656139) : TemporaryOutputType = StringTable.LookupString(73656282)
                Case StringTable.LookupString(73656157) : TemporaryOutputType = StringTable.LookupString(73656300)
                Case StringTable.LookupString(73655525), StringTable.LookupString(73656166) : TemporaryOutputType = StringTable.LookupString(73656309)
                Case StringTable.LookupString(73656168) : TemporaryOutputType = StringTable.LookupString(73656319)
                Case StringTable.LookupString(73656177) : TemporaryOutputType = StringTable.LookupString(73656064)

                Case Else
                    f.ShowFeedback(StringTable.LookupString(73655877), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Information)
                    [Handles] = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select

            Return New ConversionResult(TemporaryOutputType, Nothing)
        End If

        ' Reached only when the source or target name is none of the four registered names. Unlike
        ' the other failure paths, this one shows no message and leaves Handles as the caller
        ' passed it.
        Return New ConversionResult(Nothing, Nothing)
    End Function

#Region "Default/Interface Implementations"

    ''' <summary>
    ''' Does nothing, because the class keeps no state that would need preparing per host.
    ''' </summary>
    Public Sub Initialize(ByRef f As IConversionHost) Implements IConversion.Initialize
    End Sub

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            ' Its value becomes the source name in GetConversionInfo.
            Return StringTable.LookupString(73655528)
        End Get
    End Property

    ''' <summary>
    ''' Builds the descriptor from three parts. The source name is Name, the target name is the
    ''' description at key 73655296, and the options are the unit list from GetConvertFromList.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim output As New ConversionPair
        Dim Description As String = StringTable.LookupString(73655296)

        output.SetSourceName(Name)
        output.SetTargetName(Description)
        ' ToList copies the array into the list form that SetOptions takes.
        output.SetOptions(GetConvertFromList().ToList())

        Return output
    End Function

    ''' <summary>
    ''' Rebuilt from the constructor's rules on every call instead of being stored.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetRules())
    End Function
    ''' <summary>
    ''' Offers the same four names as the from-list, so any pair can be chosen, including a unit
    ''' paired with itself. Convert has a block for all sixteen combinations.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Saving is reported as supported, while the AfterOpen and BeforeSave hooks below do nothing
    ''' to the request.
    ''' </summary>
    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Both override flags are False, and the open and save hooks stay empty.
    ''' </summary>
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
    ''' The extra information text comes directly from the string table at key 73654938.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return StringTable.LookupString(73654938)
        End Get
    End Property

    ''' <summary>
    ''' Leaves the opened request unchanged.
    ''' </summary>
    Public Sub AfterOpen(Request As ConversionRequest, f As IConversionHost) Implements IConversion.AfterOpen

    End Sub
    ''' <summary>
    ''' Leaves the request unchanged even though it is passed ByRef.
    ''' </summary>
    Public Sub BeforeSave(ByRef Request As ConversionRequest, f As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    ''' <summary>
    ''' Convert works entirely from tables built into the code and makes no outside calls.
    ''' </summary>
    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Defines no extra arguments, and Convert never reads its optionals parameter.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    ''' <summary>
    ''' Like Initialize, it has no work to do because the class keeps no per-host state.
    ''' </summary>
    Public Sub DeInitialize(ByRef f As IConversionHost) Implements IConversion.DeInitialize
    End Sub

#End Region

End Class
End Namespace
