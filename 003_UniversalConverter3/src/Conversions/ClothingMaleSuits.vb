' Converts a size between three measures by looking it up in a fixed table of twelve integer rows.
' The constructor registers three measure names and fills sizeList. Convert casts the entered
' value straight to Integer with no text normalization and finds the row whose source column
' equals it exactly. It then returns that row's target column as text. GetExtraInfo prints the
' whole table, and the other IConversion members are fixed settings or empty hooks.
Namespace Conversions

#Region " ClothingMaleSuits "

    <Serializable()>
    Public NotInheritable Class ClothingMaleSuits : Inherits NonNumericalConversion : Implements IConversion

        Public Sub New()

            ' The three choices carry -1 and no unit string, and both the from and to lists are
            ' built from them.
            Me.AddConversionItems(New List(Of ConversionItem) From {
                New ConversionItem(StringTable.LookupString(73592537), -1, Nothing),
                New ConversionItem(StringTable.LookupString(73592546), -1, Nothing),
                New ConversionItem(StringTable.LookupString(73592555), -1, Nothing)})

            ' Twelve rows rising by 2 in each column; the first two columns are equal and the
            ' third is always 10 above them, from (30, 30, 40) to (52, 52, 62).
            sizeList.Add(New ClothingSize(30, 30, 40))
            sizeList.Add(New ClothingSize(32, 32, 42))
            sizeList.Add(New ClothingSize(34, 34, 44))
            sizeList.Add(New ClothingSize(36, 36, 46))
            sizeList.Add(New ClothingSize(38, 38, 48))
            sizeList.Add(New ClothingSize(40, 40, 50))
            sizeList.Add(New ClothingSize(42, 42, 52))
            sizeList.Add(New ClothingSize(44, 44, 54))
            sizeList.Add(New ClothingSize(46, 46, 56))
            sizeList.Add(New ClothingSize(48, 48, 58))
            sizeList.Add(New ClothingSize(50, 50, 60))
            sizeList.Add(New ClothingSize(52, 52, 62))

        End Sub

        ''' <summary>
        ''' Per-instance table written only by the constructor and read by Convert and GetExtraInfo.
        ''' </summary>
        Dim sizeList As New List(Of ClothingSize)

        ''' <summary>
        ''' Sets failed to True on every failure path, returning Nothing for bad arguments or errors
        ''' and an empty ConversionResult when no row matches; success leaves failed unchanged.
        ''' </summary>
        Public Function Convert(host As IConversionHost, ByVal fromValue As Object, ByVal fromThisType As Object, ByVal toThisType As Object, otherArgs() As Object, ByRef failed As Boolean) As ConversionResult Implements IConversion.Convert

            Dim sizeName As String = String.Empty
            Dim convertToString As String = String.Empty
            Dim sizeNumber As Integer = Nothing

            ' Cast failures are reported as invalid entries through the host; any other exception
            ' goes to ErrorReporter.
            Try
                sizeName = CStr(fromThisType)
                convertToString = CStr(toThisType)
                ' CInt rounds a fraction to the nearest integer and sends halves to the even
                ' neighbor: "41.5" becomes 42 and matches (42, 42, 52), so the third measure
                ' returns "52", while "41" matches nothing and gets the caution message. Empty or
                ' unparsable text throws InvalidCastException.
                sizeNumber = CInt(fromValue)
            Catch ex As InvalidCastException
                host.ShowInvalidEntryError(Me)
                failed = True
                Return Nothing
            Catch ex As Exception
                ErrorReporter.ShowError(Me, ex)
                failed = True
                Return Nothing
            End Try

            ' The deferred query runs once for Count and again for the index below. Each column
            ' holds distinct values, so no more than one row can match. An unknown source name
            ' makes GetMeasure return 0, which is in no row.
            Dim matchingSizes = From it In sizeList Select it Where it.GetMeasure(sizeName) = sizeNumber
            If matchingSizes.Count = 0 Then
                host.ShowFeedback(StringTable.LookupString(73592568), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Caution)
                failed = True
                Return New ConversionResult(Nothing, Nothing)
            End If

            ' An unknown target name makes GetMeasure return 0, so the text returned is "0".
            Return New ConversionResult(CStr(matchingSizes(0).GetMeasure(convertToString)), Nothing)
        End Function

        ''' <summary>
        ''' One table row of three Integer measures, set by the constructor; integers make the
        ''' equality test in Convert exact.
        ''' </summary>
        Private Structure ClothingSize

            Public Sub New(first As Integer, second As Integer, third As Integer)
                Me.SetFirstMeasure(first)
                Me.SetSecondMeasure(second)
                Me.SetThirdMeasure(third)
            End Sub

            Dim IntFirstMeasure As Integer
            Dim IntSecondMeasure As Integer
            Dim IntThirdMeasure As Integer

            Public Function GetFirstMeasure() As Integer
                Return IntFirstMeasure
            End Function

            Public Sub SetFirstMeasure(val As Integer)
                IntFirstMeasure = val
            End Sub

            Public Function GetSecondMeasure() As Integer
                Return IntSecondMeasure
            End Function

            Public Sub SetSecondMeasure(val As Integer)
                IntSecondMeasure = val
            End Sub

            Public Function GetThirdMeasure() As Integer
                Return IntThirdMeasure
            End Function

            Public Sub SetThirdMeasure(val As Integer)
                IntThirdMeasure = val
            End Sub

            ''' <summary>
            ''' The name is lowercased before it is compared, so only table strings without
            ''' uppercase letters can match; any other name returns 0.
            ''' </summary>
            Public Function GetMeasure(unit As String) As Integer
                Select Case unit.ToLower
                    Case StringTable.LookupString(73593732)
                        Return Me.GetFirstMeasure
                    Case StringTable.LookupString(73593396)
                        Return Me.GetSecondMeasure
                    Case StringTable.LookupString(73592512)
                        Return Me.GetThirdMeasure
                End Select
                Return 0
            End Function
        End Structure

        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73591013)
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim creatingInfo As New ConversionPair

            Dim urlfragment As String = StringTable.LookupString(73591033)
            creatingInfo.SetSourceName(Me.Name)
            creatingInfo.SetTargetName(urlfragment)
            creatingInfo.SetOptions(Me.GetConvertFromList.ToList)
            Return creatingInfo
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(Me.GetConversionItems)
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return Me.GetConvertFromList
        End Function

        Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize
        End Sub

        ''' <summary>
        ''' Joins each column of sizeList in row order after its label, trimming commas and spaces
        ''' only from the ends of each joined list.
        ''' </summary>
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return StringTable.LookupString(73592012) _
                       & String.Join(StringTable.LookupString(73592470), From it As ClothingSize In sizeList Select it.GetFirstMeasure).Trim(","c, " "c) _
                       & StringTable.LookupString(73592035) _
                       & String.Join(StringTable.LookupString(73592470), From it As ClothingSize In sizeList Select it.GetSecondMeasure).Trim(","c, " "c) _
                       & StringTable.LookupString(73591822) _
                       & String.Join(StringTable.LookupString(73592470), From it As ClothingSize In sizeList Select it.GetThirdMeasure).Trim(","c, " "c)
            End Get
        End Property

        ''' <summary>
        ''' Saving is supported with default open and save handling; the lifecycle hooks below are
        ''' empty.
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

        Public Sub BeforeSave(ByRef request As ConversionRequest, host As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(request As ConversionRequest, host As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' No extra arguments are defined, and Convert ignores otherArgs.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub

    End Class

#End Region

End Namespace
