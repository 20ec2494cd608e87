' Converts whole numbers between decimal and hexadecimal text in its own Convert rather than
' through base-class factors. The two stored entries have factor -1 and no unit object, and serve
' only as names for the pick lists. Convert selects a branch by prefix-matching the lower-cased,
' trimmed from and to names. Same-side pairs echo the input. Cross pairs call System.Convert with
' base 16. Failures in those branches show host feedback, set hasErrors and return Nothing.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class NumberSystemHex
    Inherits NonNumericalConversion
    Implements IConversion


#Region "Constructor"

    Public Sub New()
        Dim con As New List(Of ConversionItem)
        con.Add(New ConversionItem("Decimal", -1, Nothing))
        con.Add(New ConversionItem("Hexadecimal", -1, Nothing))
        MyBase.SetUnitList(con)
    End Sub

#End Region

    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal dataIn As Object, ByVal fromU As Object, ByVal toU As Object, ByVal otherinfo() As Object, ByRef hasErrors As Boolean) As ConversionResult Implements IConversion.Convert
        Dim from1, to1 As String
        from1 = String.Empty
        to1 = String.Empty
        Dim dat, res As String
        dat = String.Empty
        res = String.Empty
        Try
            ' A Nothing unit name becomes Nothing through CStr, so ToLower throws
            ' NullReferenceException and the general handler passes it to ErrorReporter. A dataIn
            ' that cannot be turned into a String raises InvalidCastException and gets the
            ' invalid-entry error.
            from1 = CStr(fromU).ToLower.Trim
            to1 = CStr(toU).ToLower.Trim
            dat = dataIn
        Catch ex As InvalidCastException
            host.ShowInvalidEntryError(Me)
            hasErrors = True
            Return Nothing
        Catch ex As Exception
            ErrorReporter.ShowError(Me, ex)
            hasErrors = True
            Return Nothing
        End Try
        ' Identical units return the text as typed, without checking it.
        If from1.StartsWith("decimal") AndAlso to1.StartsWith("decimal") Then
            Return New ConversionResult(dat, Nothing)
        ElseIf from1.StartsWith("decimal") AndAlso to1.StartsWith("hexadecimal") Then
            ' Input containing "." or the current culture's decimal separator is refused here, so
            ' fractions never reach CInt.
            If IsNumeric(dat) AndAlso Not dat.Contains(".") AndAlso Not dat.Contains(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
                Try
                    ' CInt keeps input inside the Int32 range, so larger values overflow into the
                    ' too-large message. ToUpper makes 255 come out as "FF" rather than "ff". A
                    ' negative value shows its 32-bit two's complement: "-1" gives "FFFFFFFF".
                    Return New ConversionResult(System.Convert.ToString(CInt(dat), 16).ToUpper, Nothing)
                Catch ex As OverflowException
                    host.ShowFeedback("The number is too large to convert.", "Error", IConversionHost.FeedbackCallback.Critical)
                    hasErrors = True
                    Return Nothing
                End Try
            Else
                host.ShowFeedback("Please enter a whole number.", "Error", IConversionHost.FeedbackCallback.Warning)
                hasErrors = True
                Return Nothing
            End If
        ElseIf from1.StartsWith("hexadecimal") AndAlso to1.StartsWith("hexadecimal") Then
            Return New ConversionResult(dat, Nothing)
        ElseIf from1.StartsWith("hexadecimal") AndAlso to1.StartsWith("decimal") Then
            ' No IsNumeric test is made here, because hex digits A to F would fail it. Validation
            ' is left to ToInt64: text such as "G1" throws FormatException and gets the
            ' invalid-hexadecimal message, and more than 16 digits overflow.
            Try
                ' Worked: "FF" gives the Long 255. Base 16 also accepts a leading "0x". Sixteen
                ' digits with a top digit of 8 or more read as a negative two's-complement value,
                ' so "FFFFFFFFFFFFFFFF" gives -1.
                Return New ConversionResult(System.Convert.ToInt64(dat, 16), Nothing)
            Catch ex As OverflowException
                host.ShowFeedback("The number is too large to convert.", "Error", IConversionHost.FeedbackCallback.Critical)
                hasErrors = True
                Return Nothing
            Catch ex As Exception
                host.ShowFeedback("The value is not a valid hexadecimal number.", "Error", IConversionHost.FeedbackCallback.Warning)
                hasErrors = True
                Return Nothing
            End Try
        Else
            ' Unmatched name pairs fall through to an empty result, and hasErrors is not set.
            Return New ConversionResult(Nothing, Nothing)
        End If
    End Function

    Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
        Get
            Return "Number System/Hex"
        End Get
    End Property

    ''' <summary>
    ''' No default item is set, since neither entry carries a unit that a lookup could match.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim res As New ConversionPair
        Dim info As String = "In Computing, Hexadecimal is used to simplify the representation of Binary [a numerating system with only 2 digits ( 0 and 1 )] to just a certain number of digits. It consists of numerals 0-9, and letters from A-F."
        res.SetSourceName(Name)
        res.SetTargetName(info)
        res.SetOptions(GetConvertFromList.ToList)
        Return res
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(MyBase.GetUnitList)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Identical from and to lists make every one of the four direction pairs selectable.
        Return Me.GetConvertFromList
    End Function

    Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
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

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' Returns Nothing rather than an empty array.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
