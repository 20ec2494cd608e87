Imports Universal_Converter_3.Globals
Namespace Conversions

''' <summary>
''' The conversion item containing all the data of a unit
''' </summary>
<Serializable()>
Partial Public NotInheritable Class ConversionItem
       Private m_id As String 'ID is basically the name of the unit, you want to convert (convert m to ft -> 'm' and 'ft' are IDs)
       Private m_sifactor As Double
       Private m_convToFunc As Func(Of Object, Double)
       Private m_convFromFunc As Func(Of Object, Double)
	Private m_unit As Unit

       Public Sub New()

       End Sub

	''' <summary>
	''' Constructor, using a general multiplication factor for both conversions
	''' </summary>
	''' <param name="ID">The ID of the unit (general name, not containing the SI unit name)</param>
	''' <param name="SIFactor">The general multiplication factor (1 unit = SIFactor * base SI unit)</param>
	''' <param name="unitValue">The full name of the unit, including, if not already SI, the SI name on a new line between brackets.</param>
	Public Sub New(ByVal ID As String, ByVal SIFactor As Double, Optional ByVal unitValue As Unit = Nothing)
           m_id = ID

           m_sifactor = SIFactor

           m_convToFunc = Function(value) value * m_sifactor
           m_convFromFunc = Function(value) value / m_sifactor

		If Not unitValue Is Nothing Then
			m_unit = unitValue
		Else
               m_unit = CType(ChrW(32) & ID.Split(ChrW(40))(0).Trim, Unit)
		End If
	End Sub

	''' <summary>
	''' Constructor, using one function for source->target and source<-target
	''' </summary>
	''' <param name="ID">The ID of the unit (general name, not containing the SI unit name)</param>
	''' <param name="convFunc">The function used to convert both ways (source->target and source<-target)</param>
	''' <param name="unitValue">The full name of the unit, including (if not already) the SI name on a new line (normal newline)  between brackets</param>
	Public Sub New(ByVal ID As String, ByVal convFunc As Func(Of Object, Double), Optional ByVal unitValue As Unit = Nothing)
           m_id = ID

           m_convToFunc = convFunc
           m_convFromFunc = convFunc

		If Not unitValue Is Nothing Then
			m_unit = unitValue
		Else
               m_unit = CType(ChrW(32) & ID, Unit)
		End If
	End Sub

	''' <summary>
	''' Constructor, using two separate functions (source->target & source<-target)
	''' </summary>
	''' <param name="ID">The ID of the unit (general name, not containing the SI unit name)</param>
	''' <param name="ConvToFunc">The function used to convert source->target</param>
	''' <param name="ConvFromFunc">The function used to convert source<-target</param>
	''' <param name="unitValue">The full name of the unit, including (if not already) the SI name on a new line (normal newline)  between brackets</param>
	Public Sub New(ByVal ID As String, ByVal ConvToFunc As Func(Of Object, Double), ByVal ConvFromFunc As Func(Of Object, Double), Optional ByVal unitValue As Unit = Nothing)
           m_id = ID

           m_convToFunc = ConvToFunc
           m_convFromFunc = ConvFromFunc

		If Not unitValue Is Nothing Then
			m_unit = unitValue
		Else
               m_unit = CType(ChrW(32) & ID, Unit)
		End If
	End Sub


	''' <summary>
	''' The ID of the unit
	''' </summary>
	''' <returns>The ID of the unit, which is the same as used in the ToString() overload</returns>
	Public Function GetId() As String
		Return m_id
	End Function
	Public Function GetUnit() As Unit
           Return m_unit
       End Function
       Public Function GetBaseType() As Unit
           Return m_unit
       End Function
       Public Function GetAbbreviation() As String
           Return m_unit.Abbreviation
       End Function

	''' <summary>
	''' The ConversionToFunction of the unit, used to convert source->target
	''' </summary>
	''' <returns>The function used to convert source->target</returns>
	Public Function GetConvertToFunc() As Func(Of Object, Double)
		Return m_convToFunc
       End Function
       ''' <summary>
       ''' The ConversionFromFunction of the unit, used to convert source&lt;-target
       ''' </summary>
       ''' <returns>The function used to convert source&lt;-target</returns>
       Public Function GetConvertFromFunc() As Func(Of Object, Double)
           Return m_convFromFunc
       End Function

	''' <summary>
	''' Generate a sorted string array with the IDs of the ConversionItems and with names containing their units (if any)
	''' </summary>
	''' <param name="items">The list from which the string array must be generated.</param>
	''' <returns>A sorted string array, with values being the IDs of the ConversionItems in the List. In this list, units (if any) are also mentioned.</returns>
       Public Shared Function BuildDisplayNames(ByVal items As List(Of ConversionItem)) As String()
           Dim categoryCISArray As New List(Of String)

           For Each item In items
			'If we have a ' Unit' repeat in the Id itself, don't add the unit (for now):
               If item.GetId.ToLower = item.GetUnit().GetText().ToLower.TrimStart(ChrW(32)) Then
                   categoryCISArray.Add(item.GetId)
               Else 'No multiple units, add all units:
                   If String.IsNullOrWhiteSpace(item.GetUnit().GetText()) Then
                       categoryCISArray.Add(item.GetId)
                   Else
                       categoryCISArray.Add(item.GetId & ChrW(32) & ChrW(40) & item.GetUnit().GetText().TrimStart(ChrW(32)) & ChrW(41))
                   End If
               End If
           Next
		categoryCISArray.Sort()

		Return categoryCISArray.ToArray
	End Function

       Public Overrides Function ToString() As String
           Return GetId()
       End Function
   End Class
   ''' <summary>
   ''' A ConversionRequest is a struct containing the Conversion, data and conversions used for a conversion.
   ''' It can be used to check match with a ConversionResponse object
   ''' </summary>
   <Serializable()>
   Public Structure ConversionRequest
       Private m_conversion As IConversion
       Private m_data As Object
       Private m_convertFrom As Object
       Private m_convertTo As Object
       Private m_otherArgs() As Object
       Public Sub New(ByVal conversion As IConversion, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, Optional ByVal otherArgs() As Object = Nothing)
           SetConversion(conversion)
           SetData(data)
           SetConvertFrom(convertFrom)
           SetConvertTo(convertTo)
           SetOtherArgs(otherArgs)
       End Sub

       Public Function GetConversion() As IConversion
           Return m_conversion
       End Function
       Public Sub SetConversion(ByVal value As IConversion)
           m_conversion = value
       End Sub
       Public Function GetData() As Object
           Return m_data
       End Function
       Public Sub SetData(ByVal value As Object)
           m_data = value
       End Sub
       Public Function GetConvertFrom() As Object
           Return m_convertFrom
       End Function
       Public Sub SetConvertFrom(ByVal value As Object)
           m_convertFrom = value
       End Sub
       Public Function GetConvertTo() As Object
           Return m_convertTo
       End Function
       Public Sub SetConvertTo(ByVal value As Object)
           m_convertTo = value
       End Sub
       Public Function GetOtherArgs() As Object()
           Return m_otherArgs
       End Function
       Public Sub SetOtherArgs(ByVal value() As Object)
           m_otherArgs = value
       End Sub

       Public Shared Operator =(ByVal first As ConversionRequest, ByVal secnd As ConversionRequest) As Boolean
           Dim equals As Boolean = True

           If Not first.GetConversion Is secnd.GetConversion Then equals = False
           If first.GetConvertFrom <> secnd.GetConvertFrom Then equals = False
           If first.GetConvertTo <> secnd.GetConvertTo Then equals = False
           If first.GetData <> secnd.GetData Then equals = False
           If first.GetOtherArgs IsNot secnd.GetOtherArgs Then equals = False

           Return equals
       End Operator
       Public Shared Operator <>(ByVal first As ConversionRequest, ByVal secnd As ConversionRequest) As Boolean
           Dim notequals As Boolean = False

           If Not first.GetConversion Is secnd.GetConversion Then notequals = True
           If first.GetConvertFrom <> secnd.GetConvertFrom Then notequals = True
           If first.GetConvertTo <> secnd.GetConvertTo Then notequals = True
           If first.GetData <> secnd.GetData Then notequals = True
           If first.GetOtherArgs IsNot secnd.GetOtherArgs Then notequals = True

           Return notequals
       End Operator
   End Structure

   ''' <summary>
   ''' A ConversionResponse is a readonly struct containing a ConversionResult, its ConversionRequest, whether it is a numerical conversion and whether an error occured.
   ''' It can be used to compare with another ConversionResponse object, or to get more info about the conversion.
   ''' </summary>
   <Serializable()>
   Public Structure ConversionResponse
       Private m_result As ConversionResult
       Private m_request As ConversionRequest
       Private m_isNumerical As Boolean
       Private m_error As Boolean

       Public Sub New(ByVal request As ConversionRequest, ByVal result As ConversionResult, ByVal isError As Boolean)
           m_request = request
           m_result = result
           m_isNumerical = TypeOf request.GetConversion Is NumericalConversion
           m_error = isError
       End Sub

       Public Function GetResult() As ConversionResult
           Return m_result
       End Function
       Public Function GetRequest() As ConversionRequest
           Return m_request
       End Function
       ''' <summary>
       ''' Get the ConversionResult's result as a string with at most len decimal places, but possibly less significant figures than the len parameter
       ''' </summary>
       Public Function FormatDecimalPlaces(ByVal len As Int32) As String
           If m_isNumerical Then
               Return GetCorrectValue(CDbl(m_result.GetValue), RoundingType.DecimalPlaces, len) & AppUtilities.FormatUnit(m_result.GetUnit)
           Else
               If m_result.GetValue Is Nothing = False Then
                   Return m_result.GetValue.ToString
               Else
                   Return String.Empty
               End If
           End If
       End Function
       ''' <summary>
       ''' Get the ConversionResult's result as a string with at most len significant digits, but possibly less decimal places and more significant digits than the len parameter
       ''' </summary>
       Public Function FormatSignificant(ByVal len As Int32) As String
           If m_isNumerical Then
               Return GetCorrectValue(CDbl(m_result.GetValue), RoundingType.SignificantFigures, len) & AppUtilities.FormatUnit(m_result.GetUnit())
           Else
               If m_result.GetValue Is Nothing = False Then
                   Return m_result.GetValue.ToString
               Else
                   Return String.Empty
               End If
           End If
       End Function

       Public Function FormatRoundedWithUnit(ByVal len As Int32) As String
           If m_isNumerical Then
               Return GetEngineeringString(GetCorrectValue(CDbl(m_result.GetValue), GetUserSettings().GetRoundingType(), len), len) & AppUtilities.FormatUnit(m_result.GetUnit())
           Else
               If m_result.GetValue Is Nothing = False Then
                   Return (m_result.GetValue.ToString & AppUtilities.FormatUnit(m_result.GetUnit()))
               Else
                   Return String.Empty
               End If
           End If
       End Function

       Public Function FormatGroupedWithUnit(ByVal len As Int32) As String
           If m_isNumerical Then
               Return GetSeparatedString(GetCorrectValue(CDbl(m_result.GetValue), GetUserSettings().GetRoundingType(), len), String.Empty) & AppUtilities.FormatUnit(m_result.GetUnit())
           Else
               If m_result.GetValue Is Nothing = False Then
                   Return (m_result.GetValue.ToString & AppUtilities.FormatUnit(m_result.GetUnit()))
               Else
                   Return String.Empty
               End If
           End If
       End Function

       Public Function FormatFullyGroupedWithUnit(ByVal len As Int32) As String
           If m_isNumerical Then
               Return GetSigNumberString(GetCorrectValue(CDbl(m_result.GetValue), GetUserSettings().GetRoundingType(), len)) & AppUtilities.FormatUnit(m_result.GetUnit())
           Else
               If m_result.GetValue Is Nothing = False Then
                   Return (m_result.GetValue.ToString & AppUtilities.FormatUnit(m_result.GetUnit()))
               Else
                   Return String.Empty
               End If
           End If
       End Function

       Public Function HasError() As Boolean
           Return m_error
       End Function

       ''' <summary>
       ''' Get a string of a certain length of a certain double value (it will first be rounded to len decimal places/sig-digits)
       ''' </summary>
       ''' <param name="value">The double value to be rounded</param>
       ''' <param name="type">The type of rounding (sig-digits or decimal)</param>
       ''' <param name="len">The maximum length (-1 yields the maximum available decimal places/significant figures, aka the precision setting in the settings)</param>
       ''' <returns>A string representation of the double value as a string with at most len decimals/sig-figures</returns>
       ''' <remarks>May return fewer significant figures than len, when decimal places are used (decimals can not be remove)</remarks>
       Private Function GetCorrectValue(ByVal value As Double, ByVal type As RoundingType, ByVal len As Int32) As String
           Dim CompleteString As String = value.ToString("###################################.EEEEE")
           Dim DecimalSep As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
           If CompleteString.Contains(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then CompleteString = CompleteString.TrimEnd(ChrW(48)).TrimEnd(CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
           If type = RoundingType.DecimalPlaces Then
               CompleteString = value.ToString("###################################0." & New String("#"c, If(len = -1, CurrentPrecision, len)))
               If CompleteString.Contains(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then CompleteString = CompleteString.TrimEnd(ChrW(48)).TrimEnd(CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
           ElseIf type = RoundingType.SignificantFigures Then
               Return GetSignificantFiguresFromDouble(value, len)
           End If
           Return CompleteString
       End Function

       Private Function GetEngineeringString(ByVal CompleteString As String, ByVal len As Int32) As String
           'step 1: separate number and decimals, if there
           Dim spaceparr() As String
           Dim baseNr As String
           Dim exponent As String
           Dim spopp As String
           Dim sattr As String

           Dim d As Double = CDbl(CompleteString)
           spopp = d.ToString("0." & AppUtilities.RepeatChar("#"c, 99) & ChrW(69) & ChrW(43) & "0")
           spaceparr = spopp.Split(ChrW(69))
           baseNr = spaceparr(0).TrimEnd({ChrW(48), ChrW(46)})
           If GetUserSettings().GetRoundingType() = RoundingType.SignificantFigures Then
               If len = -1 Then len = CurrentPrecision
               baseNr = GetSignificantFiguresFromDouble(CDbl(baseNr), len)
           End If
           exponent = spaceparr(1).Substring(0, 1)

           Dim secondsubstr As String
           If CInt(spaceparr(1).Substring(1)) <> 0 Then secondsubstr = (spaceparr(1).Substring(1).TrimStart("0"c)) Else secondsubstr = ChrW(32)
           sattr = exponent & secondsubstr

           If baseNr = String.Empty Then baseNr = ChrW(32)
           Return baseNr & ChrW(32) & ChrW(69) & ChrW(32) & sattr

       End Function

       Private Function GetSeparatedString(ByVal CompleteString As String, ByVal Separator As String) As String
           'step 1: separate number and decimals, if there
           Dim spaceparr() As String = CompleteString.Split(CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))

           'step 2: check place. handle these per char...
           If spaceparr(0) = ChrW(32) Or spaceparr(0).Length <= 3 Then Return CompleteString

           'step 3: count
           Dim maxsep As Int32
           If spaceparr(0).Length Mod 3 = 0 Then
               maxsep = CInt(Math.Floor((spaceparr(0).Length) / 3) - 1)
           Else
               maxsep = CInt(Math.Floor((spaceparr(0).Length) / 3))
           End If

           Dim spacenr As Int32 = 0
           Dim incseparator As Int32 = 0
           Dim newstring As String = String.Empty
           For i = spaceparr(0).Length - 1 To 0 Step -1
               spacenr += 1
               newstring &= spaceparr(0)(i)
               If spacenr Mod 3 = 0 AndAlso incseparator < maxsep Then
                   If Separator <> String.Empty Then
                       newstring &= Separator
                   Else
                       newstring &= System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator
                   End If
                   incseparator += 1
               End If
           Next

           newstring = New String(newstring.Reverse.ToArray)
           If spaceparr.Length = 2 Then newstring = newstring & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & spaceparr(1)
           Return newstring.TrimEnd(ChrW(46))
       End Function

       Private Function GetSigNumberString(ByVal CompleteString As String) As String
           'step 1: separate numbers
           Dim spaceparr() As String = CompleteString.Split(CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))

           'step 2: get the initial number
           Dim basenr As String = GetSeparatedString(CompleteString, ChrW(32))
           Dim decpl As String = basenr.Split(CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))(0)
           If spaceparr.Length = 2 Then decpl = decpl & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator Else Return decpl

           'step 3: check if more than 3 numbers after separator
           If spaceparr(1).Length <= 3 Then Return decpl & spaceparr(1)

           'step 4: count
           Dim maxsep As Int32
           If spaceparr(1).Length Mod 3 = 0 Then
               maxsep = CInt(Math.Floor((spaceparr(1).Length) / 3) - 1)
           Else
               maxsep = CInt(Math.Floor((spaceparr(1).Length) / 3))
           End If

           'step 5: process
           Dim spacenr As Int32 = 0
           Dim incseparator As Int32 = 0
           For i = 0 To spaceparr(1).Length - 1
               spacenr += 1
               decpl &= spaceparr(1)(i)
               If spacenr Mod 3 = 0 AndAlso incseparator < maxsep Then
                   decpl &= ChrW(32)
                   incseparator += 1
               End If
           Next

           Return decpl
       End Function

       ''' <summary>
       ''' Get the double number rounded to at most len significant digits
       ''' </summary>
       Private Function GetSignificantFiguresFromDouble(ByVal value As Double, ByVal len As Int32) As String

           Dim provider = System.Globalization.CultureInfo.CurrentCulture.NumberFormat

           ' Special case: zero
           If value = 0 Then
               Return 0.ToString(provider)
           End If

           ' Special case: NaN, PositiveInfinity, NegativeInfinity
           If [Double].IsNaN(value) Then
               Return provider.NaNSymbol
           End If
           If [Double].IsPositiveInfinity(value) Then
               Return provider.PositiveInfinitySymbol
           End If
           If [Double].IsNegativeInfinity(value) Then
               Return provider.NegativeInfinitySymbol
           End If

           Dim decimalPlaces As Int32 = 0
           Dim rounded_double As Double = 0

           Dim length As Int32 = If(len = -1, CurrentPrecision, len)

           decimalPlaces = length - 1 - CInt(Math.Floor(Math.Log10(Math.Abs(value))))

           If decimalPlaces > 0 AndAlso decimalPlaces < 15 Then
               rounded_double = Math.Round(value, decimalPlaces, MidpointRounding.AwayFromZero)
           End If

           Dim decimalPower As Double = Math.Pow(10, Math.Ceiling(Math.Log10(Math.Abs(value))))

           rounded_double = (Math.Round(value / decimalPower, length, MidpointRounding.AwayFromZero) * decimalPower)

           If rounded_double = 0 Then
               Return 0.ToString(provider)
           End If

           If (decimalPlaces >= 0 AndAlso decimalPlaces < 100) Then
               Return String.Format(provider, "{0:F" & decimalPlaces & "}", rounded_double)
           End If

           Dim format_string As String = String.Format(provider, "{0:0." & New String("0"c, length - 1) & "E+0}", rounded_double)
           Return format_string

       End Function
	''' <summary>
	''' Check if two ConversionResponses are NOT equal
	''' </summary>
	''' <param name="result">The first ConversionResponse</param>
	''' <param name="secnd">The second ConversionResponse</param>
	''' <returns>True if two ConversionResponses are not equal, False otherwise [ConversionRequests are equal & ConversionResults are equal & IsNumerical and IsError of both equal]</returns>
       Public Shared Operator <>(ByVal result As ConversionResponse, ByVal secnd As ConversionResponse) As Boolean
           Dim ret As Boolean = False

           If result.m_result <> secnd.m_result Then
               ret = True
           ElseIf result.m_request <> secnd.m_request Then
               ret = True
           ElseIf result.m_isNumerical <> secnd.m_isNumerical Then
               ret = True
           ElseIf result.m_error <> secnd.m_error Then
               ret = True
           End If
           Return ret
       End Operator
	''' <summary>
	''' Check if two ConversionResponses are equal
	''' </summary>
	''' <param name="result">The first ConversionResponse</param>
	''' <param name="secnd">The second ConversionResponse</param>
	''' <returns>True if two ConversionResponses are equal, False otherwise [ConversionRequests are equal & ConversionResults are equal & IsNumerical and IsError of both equal]</returns>
	Public Shared Operator =(ByVal result As ConversionResponse, ByVal secnd As ConversionResponse) As Boolean
           Dim ret As Boolean = False

           If result.m_result = secnd.m_result AndAlso _
               result.m_request = secnd.m_request AndAlso _
               result.m_isNumerical = secnd.m_isNumerical AndAlso _
               result.m_error = secnd.m_error Then ret = True
           Return ret
       End Operator
   End Structure
''' <summary>
''' A ConversionResult is a struct containing a double (or string) value with an associated unit.
''' It can be used to compare with another ConversionResult object
''' </summary>
<Serializable()>
   Public Structure ConversionResult
       Private _Result As Object
       Private _Unit As Unit

       Public Sub New(ByVal result As Object, Optional ByVal resultUnit As Unit = Nothing)
           SetValue(If(result Is Nothing, String.Empty, result))
           SetUnit(If(resultUnit Is Nothing, CType(String.Empty, Unit), resultUnit))
       End Sub

	''' <summary>
	''' Get the value of the ConversionResult
	''' </summary>
	''' <returns>The value of the ConversionResult, which can contain a number or text</returns>
       Public Function GetValue() As Object
           Return _Result
       End Function
	''' <summary>
	''' Set the value of the ConversionResult
	''' </summary>
       Public Sub SetValue(ByVal value As Object)
           _Result = value
       End Sub
	''' <summary>
	''' Get the unit associated with the ConversionResult
	''' </summary>
	''' <returns>The unit associated with the ConversionResult</returns>
       Public Function GetUnit() As Unit
           Return _Unit
       End Function
	''' <summary>
	''' Set the unit associated with the ConversionResult
	''' </summary>
       Public Sub SetUnit(ByVal value As Unit)
           _Unit = value
       End Sub

	Public Shared Operator <>(ByVal result As ConversionResult, ByVal secnd As ConversionResult) As Boolean
           Dim ret As Boolean = False

           If (result.GetValue Is Nothing AndAlso secnd.GetValue() Is Nothing) Then Return False ' Both null -> equal!
           If (result.GetValue Is Nothing) Or (secnd.GetValue() Is Nothing) Then Return True ' Only one of both is null -> not equal!

           If result.GetValue.ToString <> secnd.GetValue().ToString OrElse _
            result.GetUnit.GetText() <> secnd.GetUnit.GetText() Then ret = True

           Return ret
       End Operator

       Public Shared Operator =(ByVal result As ConversionResult, ByVal secnd As ConversionResult) As Boolean
           Dim ret As Boolean = False

           If (result.GetValue Is Nothing AndAlso secnd.GetValue() Is Nothing) Then Return True ' Both null -> equal!
           If (result.GetValue Is Nothing) Or (secnd.GetValue() Is Nothing) Then Return False 'Only one of both is null -> not equal!

           If result.GetValue.ToString = secnd.GetValue().ToString AndAlso _
            result.GetUnit.GetText() = secnd.GetUnit.GetText() Then ret = True

           Return ret
       End Operator

   End Structure
End Namespace
