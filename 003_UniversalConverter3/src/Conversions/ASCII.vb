' Converts between plain text and space-separated decimal byte codes with the .NET ASCII encoding.
' The constructor defines two options, 2char and ASCII, and the from and to lists both offer them.
' Convert takes the source option name from its fromDimension argument and the text from fromType,
' then picks a direction: a 2char source encodes text into codes, any other source decodes codes
' back into text, and a request whose source and target are the same option is rejected. Each
' failure is reported through the host, sets error_ocurred and returns an empty ConversionResult.
' The other IConversion members return fixed values or are empty hooks.
Imports Universal_Converter_3.Conversions

Namespace Conversions

    <Serializable()> _
 Public NotInheritable Class ASCII
        Inherits NonNumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Both options carry -1 rather than a scale factor, because Convert never multiplies by
        ''' anything; it only compares the option names "2char" and "ascii".
        ''' </summary>
        Sub New()
            Dim convlist = New List(Of ConversionItem)
            convlist.Add(New ConversionItem("2char", -1))
            convlist.Add(New ConversionItem("ASCII", -1))
            CV(convlist)
        End Sub


        ''' <summary>
        ''' Success paths never assign error_ocurred, so it keeps whatever value the caller passed
        ''' in. Only failure paths set it to True. otherArgs is ignored.
        ''' </summary>
        Public Overloads Function Convert(ByVal host As IConversionHost, ByVal fromType As Object, ByVal fromDimension As Object, ByVal toDimension As Object, _
                                          ByVal otherArgs As Object(), ByRef error_ocurred As Boolean) As ConversionResult Implements IConversion.Convert
            Dim result As ConversionResult
            Dim fromType1 As String = String.Empty
            Dim toDimension1 As String = String.Empty
            Dim fromDimension1 As String = String.Empty

            Try
                ' The arguments are read crosswise: fromDimension supplies the source option name
                ' and fromType supplies the text to convert. The local names follow that swap, so
                ' fromDimension1 holds the input text. A cast failure goes to
                ' ShowInvalidEntryError, and any other exception goes to ErrorReporter.ShowError.
                fromType1 = CStr(fromDimension)
                toDimension1 = CStr(toDimension)
                fromDimension1 = CStr(fromType)
            Catch ex As InvalidCastException
                host.ShowInvalidEntryError(Me)
                error_ocurred = True
                Return New ConversionResult(Nothing, Nothing)
            Catch ex As Exception
                ErrorReporter.ShowError(Me, ex)
                error_ocurred = True
                Return New ConversionResult(Nothing, Nothing)
            End Try

            ' The comparison runs on ToLower, so "2Char" or "ASCII" in any casing selects the same
            ' branch.
            If fromType1.ToLower = "2char" Then

                If toDimension1.ToLower = "2char" Then
                    host.ShowFeedback("Input is already in 2-char format.", "Error", IConversionHost.FeedbackCallback.msgError)
                    error_ocurred = True
                    Return New ConversionResult(Nothing, Nothing)
                End If

                ' Turn the ASCII text into bytes. 
                Dim by() As Byte = System.Text.Encoding.ASCII.GetBytes(fromDimension1)
                ' Make sure we actually got something.
                If by.Length > 0 Then
                    ' Each byte is written in decimal and joined with single spaces, so "Hi" gives
                    ' "72 105". GetBytes has already turned any character outside 0-127 into ?
                    ' (63), so "é" comes out as 63.
                    Dim str As String = String.Join(" ", by.Select(Function(b As Byte) CStr(b)))
                    Return New ConversionResult(str.Trim(CChar(" ")), Nothing)
                Else
                    ' Reached only for empty input text, because a non-empty string always yields
                    ' at least one byte.
                    host.ShowFeedback("Input must conain text to convert.", "Error", IConversionHost.FeedbackCallback.msgError)
                    error_ocurred = True
                    Return New ConversionResult(Nothing, Nothing)
                End If
            End If

            ' Every source other than 2char falls through to here, so asking for ascii as the
            ' target is rejected whatever the source option is.
            If toDimension1.ToLower = "ascii" Then
                host.ShowFeedback("Input is already in 16-char format.", "Error", IConversionHost.FeedbackCallback.msgError)
                error_ocurred = True
                Return New ConversionResult(Nothing, Nothing)
            End If

            ' The text is split on each single space. A double space, or a leading or trailing
            ' space, produces an empty token; CByte cannot convert it, so control goes to the
            ' warning below.
            Dim nums As String() = fromDimension1.Split(" "c)

            Try
                ' CByte throws for non-numeric tokens and for values below 0 or above 255. The
                ' bare Catch turns every such failure into the same warning.
                Dim bytes() As Byte = (From s As String In nums Select CByte(s)).ToArray
                ' Codes 128-255 pass CByte, but GetString decodes each of them as ?, so "85 200"
                ' becomes "U?".
                result = New ConversionResult(System.Text.Encoding.ASCII.GetString(bytes), Nothing)
            Catch
                host.ShowFeedback("Input is not all character values between 0 and 255 (such as: 85 97 98 101 99).", "ASCII error", IConversionHost.FeedbackCallback.msgWarning)
                error_ocurred = True
                Return New ConversionResult(Nothing, Nothing)
            End Try

            Return result
        End Function

        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "ASCII"
            End Get
        End Property


        ''' <summary>
        ''' The source name is Name, the target-name slot holds a reference web page address, and
        ''' the options are the same list the user picks from.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim info As ConversionPair
            Dim my_url As String = "http://www.asciitable.com/"
            info.SetSourceName(Name)
            info.SetTargetName(my_url)
            info.SetOptions(GetConvertFromList.ToList)
            Return info

        End Function

        ''' <summary>
        ''' Display names are built from CVK, and GetConvertToList returns this same array, so both
        ''' sides offer 2char and ASCII.
        ''' </summary>
        Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(CVK)
        End Function
        Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

        End Sub

        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Returns True so this conversion is offered for saving. BeforeSave and AfterOpen do
        ''' nothing, so a saved request is stored and reopened without changes.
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

        Public Sub BeforeSave(ByRef data As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(data As ConversionRequest, host As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing because Convert needs no extra arguments beyond the two option names and
        ''' the text.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub

    End Class


End Namespace
