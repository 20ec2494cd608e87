' Converts between fraction text and decimal text without any unit factors. Convert casts its
' arguments to strings and chooses a direction from the unit names. From "fraction", a mixed input
' such as "1-3/4" is first made improper by ToImproperFraction, then evaluated by
' ParseFractionToDecimal. Any other source searches for an equal fraction with DecimalToFraction,
' which can pass its result to FractionToMixedNumber when the first extra argument is True.
' Failures are reported through the host's feedback and return an empty ConversionResult with
' resetConvertToList set. Initialize and DeInitialize show and hide an option on the main form.
Namespace Conversions
    <Serializable()> Public NotInheritable Class FractionsAndDecimals
        Inherits NonNumericalConversion
        Implements IConversion

#Region " Constructor "
        Public Sub New()
            ' Convert matches both items by name; no arithmetic in this class uses the -1 factor
            ' or the missing symbol.
            IConversion_CurrentItems = New List(Of ConversionItem) From {
            New ConversionItem("Fraction", -1, Nothing),
            New ConversionItem("Decimal", -1, Nothing)}
        End Sub
#End Region

#Region " Convert "
        Public Overloads Function Convert( _
                        ByVal _calledFrom As IConversionHost, _
                        ByVal value As Object, _
                        ByVal fromUnit As Object, _
                        ByVal toUnit As Object, _
                        ByVal otherArgs() As Object, _
                        ByRef resetConvertToList As Boolean) As ConversionResult _
                        Implements IConversion.Convert

            Dim _fromUnitAsText As String = String.Empty
            Dim _toUnitAsText As String = String.Empty
            Dim _valueAsText As String = String.Empty

            ' The mixed-output flag is read only from otherArgs(0), and only when it is a Boolean;
            ' any other value leaves plain n/d output.
            Dim _extra_output As Boolean = False
            If otherArgs IsNot Nothing Then
                If TypeOf otherArgs(0) Is Boolean Then
                    _extra_output = otherArgs(0)
                End If
            End If

            ' Cast failures stop the call before any parsing. An InvalidCastException is shown as
            ' an invalid entry, anything else goes to the error reporter, and both reset the
            ' target list.
            Try
                _fromUnitAsText = CType(fromUnit, String)
                _toUnitAsText = CType(toUnit, String)
                _valueAsText = CType(value, String)

            Catch invalid_cast As InvalidCastException
                _calledFrom.ShowInvalidEntryError(Me)
                resetConvertToList = True
                Return New ConversionResult(Nothing, Nothing)
            Catch ex As Exception
                ErrorReporter.ShowError(Me, ex)
                resetConvertToList = True
                Return New ConversionResult(Nothing, Nothing)
            End Try

            ' If we are converting FROM this unit to another one, we need to first convert to decimal.
            If _fromUnitAsText.ToLower = "fraction" Then

                ' A fraction-to-fraction request is refused before parsing, so identical units
                ' never reach the arithmetic.
                If _toUnitAsText.ToLower = "fraction" Then
                    _calledFrom.ShowFeedback("already a fraction!", ActivityReporter.FEEDBACK_TYPE.STANDARD, 0)
                    resetConvertToList = True
                    Return New ConversionResult(Nothing, Nothing)
                End If

                ' Only the first "-" becomes "/". The mixed form "1-3/4" becomes "1/3/4" and
                ' splits into three parts, while a plain "3/4" splits into two.
                Dim _fractionAsString As String = Replace(_valueAsText, "-", "/", 1, 1)

                Dim _parts() As String = _fractionAsString.Split("/")

                ' Example: "1/3/4" goes to ToImproperFraction, which returns "7/4" (1*4+3), and
                ' ParseFractionToDecimal then gives 1.75. An empty string from ToImproperFraction
                ' has no "/", so the parser returns "(error)" and the invalid-fraction message is
                ' shown.
                If _parts.Count = 3 Then
                    'this is a mixed fraction
                    Dim _answer As String = ParseFractionToDecimal(ToImproperFraction(_parts(0) & "/" & _parts(1) & "/" & _parts(2), True))

                    If _answer = "(error)" Then
                        _calledFrom.ShowFeedback("you did not enter a valid fraction!", ActivityReporter.FEEDBACK_TYPE.INFO, 1)
                        resetConvertToList = True
                        Return New ConversionResult(Nothing, Nothing)
                    Else
                        Return New ConversionResult(_answer, Nothing)
                    End If
                ElseIf _parts.Count = 2 Then
                    'this is a normal fraction
                    Dim _answer As String = ParseFractionToDecimal(_valueAsText)

                    ' The two-part case parses the original text. A zero denominator or a
                    ' non-numeric part makes the parser return "(error)".
                    If _answer = "(error)" Then
                        _calledFrom.ShowFeedback("you did not enter a valid fraction!", ActivityReporter.FEEDBACK_TYPE.INFO, 1)
                        resetConvertToList = True
                        Return New ConversionResult(Nothing, Nothing)
                    Else
                        Return New ConversionResult(_answer, Nothing)
                    End If
                End If

                ' Reached when the text splits into one part or into more than three, for example
                ' a bare "5" entered as a fraction.
                _calledFrom.ShowFeedback("you did not enter a valid fraction!", ActivityReporter.FEEDBACK_TYPE.INFO, 1)
                resetConvertToList = True
                Return New ConversionResult(Nothing, Nothing)

            ElseIf _toUnitAsText.ToLower = "decimal" Then
                ' Any source unit other than "fraction" is treated as a decimal, so a
                ' decimal-to-decimal pair is refused here.
                _calledFrom.ShowFeedback("already a decimal!", ActivityReporter.FEEDBACK_TYPE.STANDARD, 0)
                resetConvertToList = True
                Return New ConversionResult(Nothing, Nothing)
            End If


            ' Only text that IsNumeric accepts goes on to the search, converted to Double on the
            ' way in.
            If IsNumeric(_valueAsText) Then
                Try
                    ' Leading zeros are trimmed from the result. Zero is the case this handles:
                    ' the search returns "0/2" (1/1 is too big, then 0*2 rounds to 0), trimming
                    ' leaves "/2", and the next line turns that into "0".
                    Dim _fraction As String = DecimalToFraction(_valueAsText, _extra_output).TrimStart("0").Trim()
                    If _fraction.StartsWith("/") Then _fraction = "0"
                    Dim _answer As ConversionResult = New ConversionResult(_fraction, Nothing)
                    Return _answer
                Catch _ex As OverflowException
                    _calledFrom.ShowFeedback("invalid input!", ActivityReporter.FEEDBACK_TYPE.INFO, 1)
                    resetConvertToList = True
                    Return New ConversionResult(Nothing, Nothing)
                End Try
            Else
                _calledFrom.ShowFeedback("you did not enter a valid fraction!", ActivityReporter.FEEDBACK_TYPE.INFO, 1)
                resetConvertToList = True
                Return New ConversionResult(Nothing, Nothing)
            End If

        End Function
#End Region

#Region " To Decimal "
        ''' <summary>
        ''' Evaluates "n/d" or "w-n/d" text as whole + n/d in Decimal arithmetic and returns the sum
        ''' as text, so "3/4" gives 0.75. Text without "/" returns "(error)". Parse failures and a
        ''' zero denominator throw inside the Try and also yield "(error)", the value Convert tests
        ''' for.
        ''' </summary>
        Function ParseFractionToDecimal(ByVal theFraction As String) As String
            Try
                Dim _decimal_answer As String = "(error)"
                Dim _numerator As Decimal = 0
                Dim _denominator As Decimal = 0
                Dim _bigger_part As Decimal = 0

                If theFraction.IndexOf("/") <> -1 Then
                    ' Everything before the first "-" is the whole part and the rest is parsed as
                    ' n/d, so "1-3/4" gives 1 + 0.75 = 1.75.
                    If theFraction.IndexOf("-") <> -1 Then
                        'This is a mixed fraction
                        _bigger_part = CDec(theFraction.Substring(0, theFraction.IndexOf("-")))
                        theFraction = theFraction.Substring(theFraction.IndexOf("-") + 1)
                    End If

                    _numerator = CDec(theFraction.Substring(0, theFraction.IndexOf("/")))
                    _denominator = CDec(theFraction.Substring(theFraction.IndexOf("/") + 1))
                    _decimal_answer = (_bigger_part + (_numerator / _denominator)).ToString
                End If

                Return _decimal_answer
            Catch ex As Exception
                Return "(error)"
            End Try
        End Function
#End Region

#Region " From Decimal "
        ''' <summary>
        ''' Searches for n/d equal to the value. While below the value it raises the numerator, at
        ''' once to the last whole number of d-ths below it, so a large number takes no more passes
        ''' than a small one. Otherwise it moves to the next denominator with the nearest
        ''' numerator. For 0.75 it tries 1/1, 2/2, 2/3, 3/3, then 3/4 and returns "3/4". The loop
        ''' ends only on exact Double equality, so values needing large denominators take many
        ''' passes.
        ''' </summary>
        Function DecimalToFraction(ByVal theDecimal As Double, ByVal extra_output As Boolean) As String
            Try
                Dim _numerator As Long = 1
                Dim _denominator As Long = 1

                Dim _current As Double = _numerator / _denominator

                Do Until _current = theDecimal
                    If _current < theDecimal Then
                        _numerator = Math.Max(_numerator + 1, Math.Floor(theDecimal * _denominator))
                    Else
                        _denominator += 1
                        ' Assigning the Double product to a Long rounds to the nearest whole
                        ' number, with halves going to even: for 1.75 at d=2, 3.5 becomes 4.
                        ' Values too large for Long throw OverflowException, which the Catch below
                        ' turns into "(error)".
                        _numerator = theDecimal * _denominator
                    End If
                    _current = _numerator / _denominator
                Loop

                ' With the flag set, 7/4 becomes "1-3/4". A proper fraction such as 3/4, or parts
                ' beyond Integer range, make FractionToMixedNumber return an empty string, so the
                ' plain n/d is kept.
                If extra_output = False Then
                    Return _numerator & "/" & _denominator
                Else
                    Dim _mixed_fraction As String = FractionToMixedNumber(_numerator & "/" & _denominator, True)

                    If _mixed_fraction = String.Empty Then
                        Return _numerator & "/" & _denominator
                    End If

                    Return _mixed_fraction
                End If
            Catch ex As Exception
                Return "(error)"
            End Try

        End Function
#End Region

#Region " From Decimal "
        ''' <summary>
        ''' Turns "w/n/d", the form Convert builds from "w-n/d", into "(w*d+n)/d", so "2/1/3" gives
        ''' "7/3". It returns an empty string when the text does not split into exactly three parts,
        ''' when any part is not a valid Integer, or when the numerator is not smaller than the
        ''' denominator, so "1/4/4" is refused.
        ''' </summary>
        Public Function ToImproperFraction(ByVal Fraction As String, ByVal display_mixed As Boolean) As String
            Dim _returnFraction As String = String.Empty
            Dim _spiltFraction(2) As String
            Dim _parts(2) As Integer
            Dim _error As String
            Dim _whole As Integer = 0
            Dim _remainder As Integer = 0
            Dim _rv As Integer

            _spiltFraction = Fraction.Split("/")

            If _spiltFraction.Length <> 3 Then
                Return String.Empty
            End If

            ' Loop through each item in the array and convert
            ' the values to integers.
            For _rv = 0 To 2
                Try
                    _parts(_rv) = CInt(_spiltFraction(_rv))
                Catch _er As Exception
                    _error = String.Empty
                    Return _error
                End Try
            Next

            ' Verify that the denominator is larger than
            ' the numerator. If its not, then don't go any
            ' further.
            If _parts(1) >= _parts(2) Then Return String.Empty

            ' Grab the values and then create the final value.
            _whole = _parts(0)
            _remainder = _whole * _parts(2) + _parts(1)

            If display_mixed = False Then
                _returnFraction = _remainder.ToString & "/" & _parts(2).ToString
            Else
                _returnFraction = _remainder.ToString & "/" & _parts(2).ToString
            End If
            Return _returnFraction
        End Function
#End Region

#Region " From Decimal "
        ''' <summary>
        ''' Splits "n/d" into a whole number and a remainder. For 7/4 the whole is Int(1.75)=1 and
        ''' the remainder is 7-4*1=3, giving "1-3/4", the same "w-n/d" form Convert accepts as
        ''' input. An exact multiple keeps a zero remainder: 8/4 gives "2-0/4". An empty string
        ''' comes back unless the text has exactly two Integer parts and the numerator is greater
        ''' than the denominator, so 4/4 and 3/4 are left to the caller.
        ''' </summary>
        Public Function FractionToMixedNumber(ByVal [Decimal] As String, ByVal display_mixed As Boolean) As String
            Dim _returnDecimal As String = String.Empty
            Dim _spiltFraction(1) As String
            Dim _parts(1) As Integer
            Dim _error As String
            Dim _whole As Integer = 0
            Dim _remainder As Integer = 0
            Dim _rv As Integer

            ' Split the fraction into two parts.
            _spiltFraction = [Decimal].Split("/")

            ' Make sure the fraction is a simple fraction.
            If _spiltFraction.Length <> 2 Then
                Return String.Empty
            End If

            ' Loop through each item in the array and convert
            ' the values to integers.
            For _rv = 0 To 1
                Try
                    _parts(_rv) = CInt(_spiltFraction(_rv))
                Catch _er As Exception

                    _error = String.Empty
                    Return _error
                End Try
            Next

            ' Verify that the numerator is larger than
            ' the denominator. If its not, then don't go any further.
            If _parts(0) <= _parts(1) Then Return String.Empty

            _whole = CInt(Int(_parts(0) / _parts(1)))
            _remainder = _parts(0) - (_parts(1) * _whole)

            If display_mixed = False Then
                _returnDecimal = _whole.ToString & "-" & _remainder.ToString & "/" & _parts(1).ToString
            Else
                _returnDecimal = _whole.ToString & "-" & _remainder.ToString & "/" & _parts(1).ToString

            End If


            Return _returnDecimal
        End Function
#End Region

#Region " Name "
        ''' <summary>
        ''' The display name comes from the shared string table rather than a literal.
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73562574)
            End Get
        End Property
#End Region

#Region " Get Conversion Info "
        ''' <summary>
        ''' Packs the display name, the one-sentence description and both unit names for the host.
        ''' Unlike Frequency, no default item is set.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim _ci As ConversionPair
            Dim _info As String = "Converts a number from fraction to decimal, or vice versa."

            _ci.SetSourceName(Name)
            _ci.SetTargetName(_info)
            _ci.SetOptions(GetConvertFromList.ToList())

            Return _ci
        End Function
#End Region

#Region " Units "
        Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(IConversion_CurrentItems)
        End Function

        ''' <summary>
        ''' Both lists hold the same two units, so same-unit pairs can be chosen; Convert answers
        ''' those with an "already a fraction!" or "already a decimal!" message.
        ''' </summary>
        Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
#End Region

#Region " Initialize "
        ''' <summary>
        ''' While this conversion is active, the main form's ChangeValueRecommendedFeedback option
        ''' is visible and starts unchecked.
        ''' </summary>
        Public Overloads Sub Initialize(ByRef calledFrom As IConversionHost) Implements IConversion.Initialize
            My.Forms.MainScreen.ChangeValueRecommendedFeedback.Visible = True

            My.Forms.MainScreen.ChangeValueRecommendedFeedback.Checked = False
        End Sub
#End Region

#Region " Extra Info "
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return "Allow mixed fraction output"
            End Get
        End Property
#End Region

#Region " Open / Save "
        ''' <summary>
        ''' Saving uses the host's default open and save, and BeforeSave and AfterOpen have nothing
        ''' to adjust.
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

        Public Sub BeforeSave(ByRef Save As ConversionRequest, ByVal CallingBox As IConversionHost) Implements IConversion.BeforeSave
            'nothing to do
        End Sub

        Public Sub AfterOpen(ByVal Open As ConversionRequest, ByVal CallingBox As IConversionHost) Implements IConversion.AfterOpen
            'nothing to do
        End Sub

        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Defines one extra argument, matching Convert, which reads only otherArgs(0) as the
        ''' mixed-output flag.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Dim _other(0) As String
            _other(0) = "Yes"
            Return _other
        End Function
#End Region

#Region " DeInitialize "
        ''' <summary>
        ''' Reverses Initialize: the option is hidden and its check cleared, so no state carries
        ''' over.
        ''' </summary>
        Public Overloads Sub DeInitialize(ByRef calledFrom As IConversionHost) Implements IConversion.DeInitialize
            My.Forms.MainScreen.ChangeValueRecommendedFeedback.Visible = False

            My.Forms.MainScreen.ChangeValueRecommendedFeedback.Checked = False
        End Sub
#End Region

    End Class
End Namespace
