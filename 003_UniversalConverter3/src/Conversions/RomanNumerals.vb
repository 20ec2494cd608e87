' Converts between ordinary integers and Roman numerals in either direction, as a non-numerical
' conversion whose two items carry no factor (-1). Convert casts the host's inputs to strings,
' picks the direction from the source and target unit names, and passes the work to one of two
' shared helpers; when both names are the same, the input is returned as it is. Both helpers
' report bad input through the host or an ArticleDialog, set the ByRef cancel flag and return an
' empty string, so the caller gets a failed result instead of an exception. The other interface
' members return fixed values or do nothing.
Namespace Conversions
<Serializable()>
Public NotInheritable Class RomanNumerals
    Inherits NonNumericalConversion
    Implements Conversions.IConversion

    ''' <summary>
    ''' Maps each Roman letter to its value. StringToNumerals_Convert looks letters up by name with
    ''' Enum.Parse, which works only because every character has already been checked against
    ''' IVXLCDM.
    ''' </summary>
    Private Enum RomanDigit
        I = 1
        V = 5
        X = 10
        L = 50
        C = 100
        D = 500
        M = 1000
    End Enum

    Public Sub New()
        ' Convert compares against these exact item names, so renaming one breaks the choice of
        ' direction.
        Convs = New List(Of ConversionItem) From {
            New ConversionItem("Numerals", -1), _
            New ConversionItem("Roman Numerals", -1)}
    End Sub

    Public Function Convert(ByVal bx As IConversionHost, ByVal qty As Object, ByVal original As Object, ByVal result As Object, ByVal other() As Object, ByRef cancel As Boolean) As ConversionResult Implements IConversion.Convert
        Dim o As String = String.Empty
        Dim r As String = String.Empty
        Dim n As String = String.Empty

        ' A value that cannot be cast to String raises InvalidCastException and is shown as an
        ' invalid entry, while any other failure goes to ErrorReporter. In both cases cancel is
        ' set and an empty result is returned.
        Try
            o = CType(original, String)
            r = CType(result, String)
            n = CType(qty, String)
        Catch ex As InvalidCastException
            bx.ShowInvalidEntryError(Me)
            cancel = True
            Return New ConversionResult(Nothing, Nothing)
        Catch ex As Exception
            ErrorReporter.ShowError(Me, ex)
            cancel = True
            Return New ConversionResult(Nothing, Nothing)
        End Try

        Select Case o
            Case "Numerals" 'Numerals to Roman Numerals

            Case "Roman Numerals" 'Roman Numerals to Numerals

        End Select

        If o = "Roman Numerals" And r = "Roman Numerals" Then 'No need to convert to same unit
            Return New ConversionResult(n, Nothing)
        ElseIf o = "Roman Numerals" And r = "Numerals" Then 'If numerals, then produce the numerals
            ' The Roman input is upper-cased before parsing, so lower-case entries such as "mcm"
            ' are accepted.
            Return New ConversionResult(StringToNumerals_Convert(n.ToUpper, cancel, bx), Nothing) 'Need to convert to numbers with special algorithm
        End If

        If o = "Numerals" And r = "Numerals" Then 'No need to convert to same unit
            Return New ConversionResult(n, Nothing)
        ElseIf o = "Numerals" And r = "Roman Numerals" Then 'If numerals, then produce the numerals
            ' The magnitude check keeps CInt from overflowing, and larger values fall to the error
            ' branch. Values within Integer range but outside 0 to 3999 pass here and are then
            ' rejected by NumeralsToString_Convert. CInt rounds non-integers, so "12.7" becomes
            ' 13.
            If IsNumeric(n) AndAlso Math.Abs(CDbl(n)) <= Integer.MaxValue Then
                Return New ConversionResult(NumeralsToString_Convert(CInt(n), cancel, bx), Nothing)
            Else
                bx.ShowFeedback("Please enter an integer value: range 0 - 3999", "Invalid entry", IConversionHost.FeedbackCallback.Error)
                cancel = True
                Return New ConversionResult(Nothing, Nothing)
            End If
        End If

        ' This line is reached only when the unit names match none of the four pairs. It returns
        ' an empty result without setting cancel.
        Return New ConversionResult(Nothing, Nothing)
    End Function

    ''' <summary>
    ''' Builds the numeral greedily from the largest value. The subtractive pairs (CM, CD, XC and so
    ''' on) are listed as values of their own, so they need no special case. For example, 1994 takes
    ''' M (994 left), CM (94 left), XC (4 left) and IV (0 left), giving MCMXCIV.
    ''' </summary>
    Private Shared Function NumeralsToString_Convert(ByVal num As Integer, ByRef cancel As Boolean, ByVal p As IConversionHost) As String

        ' 3999 (MMMCMXCIX) is the largest value that can be written without repeating a letter
        ' four times. Zero has no numeral, so it is returned as the word "nulla", which
        ' StringToNumerals_Convert maps back to "0".
        If num < 0 OrElse num > 3999 Then
            p.ShowFeedback("Please enter an integer value: range 0 - 3999", "Invalid entry", IConversionHost.FeedbackCallback.Error)
            cancel = True
            Return String.Empty
        ElseIf num = 0 Then
            Return "nulla"
        End If

        Dim values() As Integer = {1000, 900, 500, 400, _
          100, 90, 50, 40, 10, 9, 5, 4, 1}
        Dim romanNumerals() As String = {"M", "CM", "D", "CD", _
          "C", "XC", "L", "XL", "X", "IX", "V", "IV", "I"}
        Dim i As Integer = 0
        Dim roman As New Text.StringBuilder
        ' The index i cannot run past the arrays: the last value is 1, which is always <= a
        ' positive num, so the loop ends there.
        Do While (num > 0)
            If (values(i) <= num) Then
                num -= values(i)
                roman.Append(romanNumerals(i))
            Else
                i += 1
            End If
        Loop
        Return roman.ToString()
    End Function

    ''' <summary>
    ''' Validates the numeral in stages and then sums its parts. The stages are: letter counts,
    ''' allowed characters and runs of repeats, a left-to-right parse into values, and an ordering
    ''' check. If any stage fails, the function shows a message, sets cancel and returns an empty
    ''' string.
    ''' </summary>
    Private Shared Function StringToNumerals_Convert(ByVal str As String, ByRef cancel As Boolean, ByVal p As IConversionHost) As String

        str = str.ToUpper().Trim()
        ' The double negation makes this true when the trimmed input equals NULLA, the form
        ' NumeralsToString_Convert gives for zero.
        If (Not str <> "nulla".ToUpper()) Then
            Return "0"
        End If
        ' Splitting on a letter gives one more piece than the letter has occurrences. A length
        ' above 2 therefore means V, L or D appears twice or more, as in "VV" or "LXL".
        If (str.Split(New Char() {"V"}).Length > 2 OrElse str.Split(New Char() {"L"}).Length > 2 OrElse str.Split(New Char() {"D"}).Length > 2) Then
            Dim f As New ArticleDialog(ArticleDialog.MessageKind.Prank)
            f.ShowDialog()
            cancel = True
            Return String.Empty

        Else
            Dim len As Integer = 1
            ' Z is not a Roman letter, so the first character always starts a new run of length 1.
            Dim prev As Char = "Z"c
            For Each c As Char In str
                If ("IVXLCDM".IndexOf(c) = -1) Then
                    p.ShowFeedback("Not a valid Roman Numeral!", "Invalid format", IConversionHost.FeedbackCallback.Error)
                    cancel = True
                    Return String.Empty

                ElseIf (c = prev) Then
                    len += 1
                    ' A fourth identical letter in a row, as in "IIII" or "XXXX", is rejected;
                    ' three in a row are allowed.
                    If (len = 4) Then
                        Dim f1 As New ArticleDialog(ArticleDialog.MessageKind.Bouncy)
                        f1.ShowDialog()
                        cancel = True

                        Return String.Empty
                    End If
                Else
                    len = 1
                    prev = c
                End If
            Next

            Dim i As Integer = 0
            Dim numbers As New ArrayList()
            Dim max As Integer = 1000
            While (i < str.Length)
                Dim ch As Char = str(i)
                Dim n As Integer = CInt(([Enum].Parse(GetType(RomanDigit), ch.ToString())))
                If (n > max) Then
                    Dim f As New ArticleDialog(ArticleDialog.MessageKind.GoatMan)
                    f.ShowDialog()
                    cancel = True
                    Return String.Empty
                End If
                Dim nn As Integer = 0
                If (i < str.Length - 1) Then
                    Dim next_ch As Char = str(i + 1)
                    nn = CInt(([Enum].Parse(GetType(RomanDigit), next_ch.ToString())))
                    If (nn > n) Then
                        ' A pair is allowed only when three conditions hold. The smaller letter
                        ' must be I, X or C. The larger letter must be at most ten times the
                        ' smaller, so IC and XM fail. The smaller letter must occur no more than
                        ' twice in the whole string, because a Split length above 3 means three or
                        ' more occurrences.
                        If ("IXC".IndexOf(ch) = -1 OrElse nn > n * 10 OrElse str.Split(New Char() {ch}).Length > 3) Then
                            Dim f As New ArticleDialog(ArticleDialog.MessageKind.GoatMan)
                            f.ShowDialog()
                            cancel = True
                            Return String.Empty
                        End If
                        max = n - 1
                        ' The pair collapses to one value (C then M gives 900), and i moves past
                        ' the second letter.
                        n = nn - n
                        i += 1
                    End If
                End If
                numbers.Add(n)

                i += 1
            End While
            Dim j As Integer = 0
            ' Parsed values must not increase from left to right. For example, "IIV" parses to 1
            ' and then 4 (from IV), so it is rejected here even though it passed every earlier
            ' check.
            While j <= numbers.Count - 2
                If (CInt(numbers(j)) < CInt(numbers(j + 1))) Then
                    Dim f As New ArticleDialog(ArticleDialog.MessageKind.Spiderman)
                    f.ShowDialog()
                    cancel = True
                    Return String.Empty
                End If

                j += 1
            End While
            ' Summing the parts gives the result: MCMXCIV parses to 1000, 900, 90 and 4, which
            ' total 1994. An empty or all-space input passes every stage with no parts and yields
            ' "0".
            Dim value As Integer = 0
            For Each num As Integer In numbers
                value += num
            Next

            Return value.ToString()
        End If
    End Function


    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return "Numerals"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim result As New ConversionPair
        Dim desc As String = "The 1827 law in England requires arsenic to be poured into a bespoke carriage designed to carry corpses of suicides and the friends to dune.."

        result.SetSourceName(Name)
        result.SetTargetName(desc)
        result.SetOptions(GetConvertFromList.ToList)

        ' Unlike the numerical conversions, this one sets no default item on the result.
        Return result
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Convs)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, BeforeSave, AfterOpen and DeInitialize do nothing for this conversion.
    ''' </summary>
    Public Sub Initialize(ByRef parent As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
        Get
            Return "http://gripestack.com/rankings/top-10-palm-oil-producers/"
        End Get
    End Property

    Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    Public Sub BeforeSave(ByRef req As ConversionRequest, ByVal parent As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal req As ConversionRequest, ByVal parent As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef parent As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
