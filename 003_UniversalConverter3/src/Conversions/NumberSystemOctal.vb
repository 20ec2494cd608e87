' Converts whole numbers between decimal and octal text in its own Convert rather than through
' base-class factors. The constructor stores two named entries with factor -1 and no unit, which
' only feed the pick lists. Convert lower-cases and trims the from and to names and picks a branch
' by their prefixes. Same-side pairs echo the input. Cross pairs validate it and call
' System.Convert with base 8. Every refusal in those branches goes through host feedback, sets
' hasErrors and returns Nothing.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class NumberSystemOctal
    Inherits NonNumericalConversion
    Implements IConversion


#Region "Constructor"

    Public Sub New()
        Dim con As New List(Of ConversionItem)
        con.Add(New ConversionItem("Decimal", -1, Nothing))
        con.Add(New ConversionItem("Octal", -1, Nothing))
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
            ' CStr of a Nothing unit name gives Nothing, so ToLower throws NullReferenceException,
            ' which reaches ErrorReporter through the general handler. A dataIn that cannot become
            ' a String raises InvalidCastException and gets the host's invalid-entry error.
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
        ' Prefix matching after ToLower means any name beginning with "decimal" selects this
        ' branch. Identical units return the input text with no validation.
        If from1.StartsWith("decimal") AndAlso to1.StartsWith("decimal") Then
            Return New ConversionResult(dat, Nothing)
        ElseIf from1.StartsWith("decimal") AndAlso to1.StartsWith("octal") Then
            ' Input containing "." or the current culture's decimal separator is refused here, so
            ' fractions never reach CInt.
            If IsNumeric(dat) AndAlso Not dat.Contains(".") AndAlso Not dat.Contains(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
                Try
                    ' CInt limits the value to Int32, so "3000000000" overflows into the too-large
                    ' message. Worked: "255" becomes "377". A negative number comes back as 32-bit
                    ' two's-complement octal, so "-1" gives "37777777777".
                    Return New ConversionResult(System.Convert.ToString(CInt(dat), 8), Nothing)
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
        ElseIf from1.StartsWith("octal") AndAlso to1.StartsWith("octal") Then
            Return New ConversionResult(dat, Nothing)
        ElseIf from1.StartsWith("octal") AndAlso to1.StartsWith("decimal") Then
            ' Only "." is refused here, not the culture's separator. IsNumeric accepts digits 8
            ' and 9, so text such as "18" reaches ToInt64, which throws FormatException; the
            ' general handler below reports that as an invalid octal number.
            If IsNumeric(dat) AndAlso Not dat.Contains(".") Then
                Try
                    ' Worked: "377" gives the Long 255, not a string as in the other branches.
                    ' Values wider than 64 bits overflow into the too-large message.
                    Return New ConversionResult(System.Convert.ToInt64(dat.Trim, 8), Nothing)
                Catch ex As OverflowException
                    host.ShowFeedback("The number is too large to convert.", "Error", IConversionHost.FeedbackCallback.Critical)
                    hasErrors = True
                    Return Nothing
                Catch ex As Exception
                    host.ShowFeedback("The value is not a valid octal number.", "Error", IConversionHost.FeedbackCallback.Warning)
                    hasErrors = True
                    Return Nothing
                End Try
            Else
                host.ShowFeedback("Please enter a whole number.", "Error", IConversionHost.FeedbackCallback.Warning)
                hasErrors = True
                Return Nothing
            End If
        Else
            ' Name pairs matching none of the four cases return an empty result, and hasErrors is
            ' left unchanged.
            Return New ConversionResult(Nothing, Nothing)
        End If
    End Function

    Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
        Get
            Return "Number System/Octal"
        End Get
    End Property

    ''' <summary>
    ''' No default item is set, since neither entry carries a unit that a lookup could match.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim res As New ConversionPair
        Dim info As String = "Octal is a base-8 number system wherein the digits range from 0 to 7. They are similar to hexadecimal. Octal numbers are suitable for representing the group of 3 bits and computer remains in binary form (0 and 1)."
        res.SetSourceName(Name)
        res.SetTargetName(info)
        res.SetOptions(GetConvertFromList.ToList)
        Return res
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(MyBase.GetUnitList)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both pick lists list the same two names, so both directions and both same-side pairs are
        ' selectable.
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
