' Estimates where and when a vehicle was registered from a seven-character British registration,
' and reports the answer as a sentence. Convert casts and validates the input, uses the first two
' letters to pick a registration office name, and reads the third and fourth characters as an age
' identifier to build a date range. Every rejection shows an error through the host's
' ShowFeedback, sets hasErrOccurred and returns a result with no value, so callers must check that
' flag. The remaining IConversion members describe the conversion to the host and mostly return
' fixed values or do nothing.
Namespace Conversions
''' <summary>
''' Marked serializable so the runtime's serialization formatters can handle instances; the class
''' declares no fields of its own here.
''' </summary>
<Serializable()> _
Public NotInheritable Class VehicleRegistrationGB
    Inherits NonNumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Succeeds with a ConversionResult whose first value is the finished sentence and whose second
    ''' is Nothing. hasErrOccurred is only ever set to True, never cleared, so on success it keeps
    ''' whatever value the caller passed in. __input is the host that receives all error feedback.
    ''' </summary>
    Public Function Convert(ByVal __input As IConversionHost, ByVal data As Object, ByVal from As Object, ByVal to_ As Object, ByVal args() As Object, ByRef hasErrOccurred As Boolean) As ConversionResult Implements IConversion.Convert
        Dim fromUnitName As String = String.Empty
        Dim toUnitName As String = String.Empty
        Dim inputstr As String = String.Empty

        ' CType from Object to String works for a String or Nothing; any other runtime type raises
        ' InvalidCastException, which is shown as an invalid entry. Any other exception goes to
        ' ErrorReporter instead. A Nothing data value passes this step and is caught by the empty
        ' check below.
        Try
            fromUnitName = CType(from, String)
            toUnitName = CType(to_, String)
            inputstr = CType(data, String)
        Catch exc As InvalidCastException
            __input.ShowInvalidEntryError(Me)
            hasErrOccurred = True
            Return New ConversionResult(Nothing, Nothing)
        Catch ex As Exception
            ErrorReporter.ShowError(Me, ex)
            hasErrOccurred = True
            Return New ConversionResult(Nothing, Nothing)
        End Try

        ' String.IsNullOrEmpty covers both a Nothing data argument and empty text with one
        ' message.
        If String.IsNullOrEmpty(inputstr) Then
            __input.ShowFeedback("You must enter a registration number.", Name, IConversionHost.FeedbackCallback.Error)
            hasErrOccurred = True
            Return New ConversionResult(Nothing, Nothing)
        End If

        ' Exactly seven characters after StripPattern are required. This also guarantees that the
        ' Substring calls at positions 0 to 3 further down cannot run past the end of the string.
        If AppUtilities.StripPattern(inputstr).Length <> 7 Then
            __input.ShowFeedback("Invalid vehicle registration.", Name, IConversionHost.FeedbackCallback.Error)
            hasErrOccurred = True
            Return New ConversionResult(Nothing, Nothing)
        End If

        ' The stripped form replaces the input so that every index below refers to the same string
        ' whose length was just checked.
        inputstr = AppUtilities.StripPattern(inputstr)
        ' The sentence is built in three parts: this prefix, then the office name chosen by the
        ' letters, then " plates between" followed by the date range.
        Dim toret As String = "The vehicle was registered in "

        ' The first letter is upper-cased, so lowercase input matches. It selects the group, and
        ' the second letter then picks the office. First letters with no Case here (I, J, Q, U, X,
        ' Z) fall to the Case Else at the end.
        Select Case inputstr.Substring(0, 1).ToUpper
            Case "A"
                ' Example: "AK" gives Newcastle, "AP" gives Nottingham and "AX" gives
                ' Peterborough. I, Q and Z appear in no second-letter list in any group, so such
                ' pairs are always rejected.
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N"
                        toret &= "Newcastle"
                    Case "O", "P", "R", "S", "T", "U"
                        toret &= "Nottingham"
                    Case "V", "W", "X", "Y"
                        toret &= "Peterborough"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "B"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Coventry"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "C"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O"
                        toret &= "Wolverhampton"
                    Case "P", "R", "S", "T", "U", "V"
                        toret &= "Nottingham"
                    Case "W", "X", "Y"
                        ' Several groups send part of their second-letter range to this same
                        ' Swansea text, so the office shown does not always reflect the first
                        ' letter.
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "D"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K"
                        toret &= "Northampton"
                    Case "L", "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "E"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Edinburgh"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "F"
                Select Case inputstr.Substring(1, 1).ToUpper
                    ' This group lists neither O nor U, so "FO" and "FU" reach the Case Else and
                    ' are rejected.
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "P"
                        toret &= "South Somerset"
                    Case "R", "S", "T", "V", "W", "X", "Y"
                        toret &= "Exeter"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "G"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O"
                        toret &= "Northampton"
                    Case "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "H"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J"
                        toret &= "Northampton"
                    Case "K", "L", "M", "N", "O", "P", "R", "S", "T", "U", "V", "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    ' W is listed on its own but gives the same Northampton text as A to J, while
                    ' the letters around it give Swansea.
                    Case "W"
                        toret &= "Northampton"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "K"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L"
                        toret &= "Yorkshire"
                    Case "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "L"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "K", "L", "M", "N", "O", "P", "R", "S", "T"
                        toret &= "Exeter"
                    Case "U", "V", "W", "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "M"
                Select Case inputstr.Substring(1, 1).ToUpper
                    ' Every listed second letter except N gives Swansea; "MN" alone gives
                    ' Nottingham.
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "N"
                        toret &= "Nottingham"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "N"
                Select Case inputstr.Substring(1, 1).ToUpper
                    ' F is absent from both lists, so "NF" is rejected even though the letters
                    ' around it are accepted.
                    Case "A", "B", "C", "D", "E", "G", "H", "J", "K", "L", "M", "O"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Exeter"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "O"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "North Somerset"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "P"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O", "P", "R", "S", "T"
                        toret &= "North Somerset"
                    Case "U", "V", "W", "X", "Y"
                        toret &= "Wolverhampton"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "R"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Norwich"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "S"
                Select Case inputstr.Substring(1, 1).ToUpper
                    ' K to Y are split over four Case lists that all append the same Swansea text,
                    ' so the outcome is the same as one combined list. The T group below is laid
                    ' out the same way.
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J"
                        toret &= "Northampton"
                    Case "K", "L", "M", "N", "O"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "P", "R", "S", "T"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "U", "V", "W"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "T"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J"
                        toret &= "Northampton"
                    Case "K", "L", "M", "N", "O"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "P", "R", "S", "T"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "U", "V", "W"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "V"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Northampton"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "W"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J"
                        toret &= "Norwich"
                    Case "K", "L"
                        toret &= "Nottingham"
                    Case "M", "N", "O", "P", "R", "S", "T", "U", "V", "W", "X", "Y"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            Case "Y"
                Select Case inputstr.Substring(1, 1).ToUpper
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "J", "K"
                        toret &= "Northampton"
                    Case "L", "M", "N", "O", "P", "R", "S", "T", "U"
                        toret &= "Driver & Vehicle Licencing Authority, Swansea"
                    ' "YV" to "YY" are the only pairs in the whole table that give Antrim.
                    Case "V", "W", "X", "Y"
                        toret &= "Antrim"
                    Case Else
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                End Select
            ' Reached for any first letter without its own Case, including digits or symbols in
            ' the first position.
            Case Else
                __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                hasErrOccurred = True
                Return New ConversionResult(Nothing, Nothing)
        End Select

        ' Appended only after a valid office has been found, because every failing branch above
        ' has already returned.
        toret &= " plates between"

        ' The third character must pass IsNumeric. The digit then chooses the pattern: 0 to 3 and
        ' 4 give a March to August range in one year, and 5 to 9 give a September to February
        ' range across two years.
        If Not IsNumeric(inputstr.Substring(2, 1)) Then
            __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
            hasErrOccurred = True
            Return New ConversionResult(Nothing, Nothing)
        Else
            Select Case inputstr.Substring(2, 1)
                ' The two age characters are used as written after "20". For example, "17" gives
                ' val "2017", and the sentence ends "between March 2017 and 31th Aug 2017". The
                ' fourth character is not checked separately on this path.
                Case "1", "2", "3", "0"
                    Dim val As String = "20" & inputstr.Substring(2, 2)
                    toret &= " March " & val & " and 31th Aug " & val
                    Return New ConversionResult(toret, Nothing)

                Case "4"
                    ' Of the identifiers starting with 4, only "41" is rejected. Any other fourth
                    ' character is appended as it stands.
                    If inputstr.Substring(3, 1) = "1" Then
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                    End If
                    ' The age digits are used as written, with "20" in front, so "42" gives 2042.
                    Dim val As String = "20" & inputstr.Substring(2, 1)
                    val = val & inputstr.Substring(3, 1)
                    toret &= " March " & val & " and 31th Aug " & val
                    Return New ConversionResult(toret, Nothing)

                Case "5", "6", "7", "8", "9"
                    ' Only this path checks the fourth character with IsNumeric before using it.
                    If Not IsNumeric(inputstr.Substring(3, 1)) Then
                        __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                        hasErrOccurred = True
                        Return New ConversionResult(Nothing, Nothing)
                    End If
                    ' In VB, & binds more loosely than -, so CInt(digit) - 5 is worked out first
                    ' and then joined to "20". For example, "6" gives 1, so val is "201", and a
                    ' fourth digit "8" makes it "2018". Likewise "51" gives "200" and then "2001".
                    Dim val As String = "20" & CInt(inputstr.Substring(2, 1)) - 5
                    val = val & inputstr.Substring(3, 1)
                    ' comp is the following year, for example 2019 for val 2018. Assigning the
                    ' Integer sum to a String variable relies on VB's implicit conversion.
                    Dim comp As String = CInt(val) + 1
                    ' The February end date depends only on whether comp divides by 4. For
                    ' example, "65" gives val 2015 and comp 2016, so the answer ends "29th Feb
                    ' 2016", while "66" gives 2016 and 2017, so it ends "28th Feb 2017".
                    Dim svar = If(CInt(comp) Mod 4 <> 0, False, True)
                    toret &= " September " & val & " and " & If(svar, "29th", "28th") & " Feb " & comp
                    Return New ConversionResult(toret, Nothing)

                ' Catches any character that IsNumeric accepted but that is not one of the ten
                ' digits listed above.
                Case Else
                    __input.ShowFeedback("Invalid input.", Name, IConversionHost.FeedbackCallback.Error)
                    hasErrOccurred = True
                    Return New ConversionResult(Nothing, Nothing)
            End Select
        End If
    End Function

#Region "IConversion Helpers"
    ''' <summary>
    ''' This text is the caption passed with every ShowFeedback call in Convert, and the source name
    ''' in GetConversionInfo.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Vehicle registration (GB)"
        End Get
    End Property

    ''' <summary>
    ''' Packages this conversion's description for the host. The source name is Name, the target
    ''' name holds the one-line explanation, and the options are the display names from
    ''' GetConvertFromList.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim toret As New ConversionPair
        Dim info As String = "Get a rough idea of the year a car was registered based on its registration number."

        toret.SetSourceName(Name)
        toret.SetTargetName(info)
        toret.SetOptions(GetConvertFromList().ToList())

        Return toret
    End Function

    ''' <summary>
    ''' The names returned come from ConversionItem.BuildDisplayNames applied to
    ''' GetConversionItems(). This same array becomes the option list in GetConversionInfo.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Dim from As New List(Of ConversionItem)
        from.Add(New ConversionItem("Vehicle registration (GB)", -1.0, Nothing))
        AddAllDecimalPrefixes(from)
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    ''' <summary>
    ''' Built the same way as GetConvertFromList and returns names from the same
    ''' GetConversionItems() call, so the from and to lists match.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Dim to_ As New List(Of ConversionItem)
        to_.Add(New ConversionItem("Vehicle registration (GB)", -1.0, Nothing))
        AddAllDecimalPrefixes(to_)
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    ''' <summary>
    ''' No per-host setup is needed, because Convert takes everything it uses from its own
    ''' arguments. DeInitialize at the end is empty for the same reason.
    ''' </summary>
    Public Sub Initialize(ByRef who As IConversionHost) Implements IConversion.Initialize

    End Sub

    ''' <summary>
    ''' Returns no extra information for the host to display alongside the conversion.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Saving is supported, and OverrideDefaultOpen and OverrideDefaultSave both return False, so
    ''' the host's own open and save handling applies. The BeforeSave and AfterOpen hooks below
    ''' leave the request unchanged.
    ''' </summary>
    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Empty, so a saved request is stored exactly as the host built it.
    ''' </summary>
    Public Sub BeforeSave(ByRef input As ConversionRequest, who As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    ''' <summary>
    ''' Empty, so a reopened request reaches Convert with no adjustment.
    ''' </summary>
    Public Sub AfterOpen(input As ConversionRequest, who As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    ''' <summary>
    ''' The lookup runs entirely on the tables in Convert, so no network access is requested.
    ''' </summary>
    ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing rather than an empty array, so callers must allow for Nothing when reading
    ''' extra argument definitions.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef who As IConversionHost) Implements IConversion.DeInitialize

    End Sub
#End Region
End Class
End Namespace
