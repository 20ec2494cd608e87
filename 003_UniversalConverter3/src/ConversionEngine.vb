''' <summary>
''' Turns a number written in English words ("two hundred and five") into digits, for the input
''' box's reduce button. DoesSearchEngineExistForValue tells whether a text can be reduced.
''' </summary>
Public Class ConversionEngine

    Private Shared ReadOnly Units As String() = {"zero", "one", "two", "three", "four", "five", "six", "seven", "eight", "nine", "ten",
        "eleven", "twelve", "thirteen", "fourteen", "fifteen", "sixteen", "seventeen", "eighteen", "nineteen"}
    Private Shared ReadOnly Tens As String() = {"", "", "twenty", "thirty", "forty", "fifty", "sixty", "seventy", "eighty", "ninety"}
    Private Shared ReadOnly Scales As New Dictionary(Of String, Decimal) From {
        {"thousand", 1000D}, {"million", 1000000D}, {"billion", 1000000000D}, {"trillion", 1000000000000D}}

    ''' <summary>
    ''' True when the text is not a number yet but every word of it is a number word.
    ''' </summary>
    Public Function DoesSearchEngineExistForValue(ByVal value As String) As Boolean
        If String.IsNullOrWhiteSpace(value) OrElse IsNumeric(value) Then Return False
        Try
            ReduceSearchText(ReducePhrase(value))
            Return True
        Catch ex As FormatException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lower-cases the phrase, reads hyphens as spaces and drops "and" and "a".
    ''' </summary>
    Public Shared Function ReducePhrase(ByVal phrase As String) As String
        Dim words = phrase.ToLowerInvariant().Replace("-"c, " "c).Replace(","c, " "c).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return String.Join(" ", words.Where(Function(w) w <> "and" AndAlso w <> "a"))
    End Function

    ''' <summary>
    ''' The digits of a reduced phrase; a word that is no number word throws a FormatException.
    ''' </summary>
    Public Function ReduceSearchText(ByVal phrase As String) As String
        Dim total, group As Decimal
        Dim words = phrase.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length = 0 Then Throw New FormatException("No number words.")
        For Each word As String In words
            If Array.IndexOf(Units, word) >= 0 Then
                group += Array.IndexOf(Units, word)
            ElseIf Array.IndexOf(Tens, word) >= 2 Then
                group += Array.IndexOf(Tens, word) * 10
            ElseIf word = "hundred" Then
                group = If(group = 0, 1, group) * 100
            ElseIf Scales.ContainsKey(word) Then
                total += If(group = 0, 1, group) * Scales(word)
                group = 0
            Else
                Throw New FormatException("'" & word & "' is not a number word.")
            End If
        Next
        Return (total + group).ToString(Globalization.CultureInfo.CurrentCulture)
    End Function

End Class
