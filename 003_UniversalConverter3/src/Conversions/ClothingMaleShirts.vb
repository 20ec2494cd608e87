' Converts a size given in one of three measures into another by looking it up in a fixed table
' instead of calculating. The constructor registers three selectable measure names and fills
' sizeList with nine rows that each hold one value per measure. Convert turns the host's arguments
' into text, normalizes the entered value and parses it as a Single, then finds the row whose
' column for the source measure equals it exactly. It returns that row's value for the target
' measure as text. GetExtraInfo lists every column of the same table, and the remaining
' IConversion members are fixed answers or empty hooks.
Namespace Conversions

#Region " ClothingMaleShirts "

    <Serializable()>
    Public NotInheritable Class ClothingMaleShirts : Inherits NonNumericalConversion : Implements IConversion

        Public Sub New()

            ' Registers the three choices with -1 and no unit string; GetConvertFromList and
            ' GetConvertToList both build from these items, so any of them can be source or
            ' target.
            Me.AddConversionItems(New List(Of ConversionItem) From {
                New ConversionItem(StringTable.LookupString(73592537), -1, Nothing),
                New ConversionItem(StringTable.LookupString(73592546), -1, Nothing),
                New ConversionItem(StringTable.LookupString(73592555), -1, Nothing)})

            ' Rows rise in order, and in every row the first two columns are equal, so converting
            ' between those two measures gives back the same value. Every value is a multiple of
            ' 0.25, which a Single holds exactly, so parsing the same text in Convert yields an
            ' equal number for the exact match.
            sizeList.Add(New ClothingSize(14, 14, 36))
            sizeList.Add(New ClothingSize(14.5, 14.5, 37))
            sizeList.Add(New ClothingSize(15, 15, 38))
            sizeList.Add(New ClothingSize(15.5, 15.5, 39))
            sizeList.Add(New ClothingSize(15.75, 15.75, 40))
            sizeList.Add(New ClothingSize(16, 16, 41))
            sizeList.Add(New ClothingSize(16.5, 16.5, 42))
            sizeList.Add(New ClothingSize(17, 17, 43))
            sizeList.Add(New ClothingSize(17.5, 17.5, 44))
        End Sub

        ''' <summary>
        ''' Holds this instance's own lookup table; the constructor fills it, and Convert and
        ''' GetExtraInfo only read it.
        ''' </summary>
        Dim sizeList As New List(Of ClothingSize)

        ''' <summary>
        ''' On failure it sets failed to True and returns Nothing for bad arguments or unexpected
        ''' errors, or an empty ConversionResult after a caution message when no row matches; on
        ''' success failed is left as passed in.
        ''' </summary>
        Public Function Convert(host As IConversionHost, ByVal fromValue As Object, ByVal fromThisType As Object, ByVal toThisType As Object, otherArgs() As Object, ByRef failed As Boolean) As ConversionResult Implements IConversion.Convert

            Dim sizeName As String = String.Empty
            Dim convertToString As String = String.Empty
            Dim sizeValue As String = String.Empty

            ' An InvalidCastException means an argument cannot become text and is shown as an
            ' invalid entry; any other exception goes to ErrorReporter instead.
            Try
                sizeName = CStr(fromThisType)
                convertToString = CStr(toThisType)
                sizeValue = CStr(fromValue)
            Catch ex As InvalidCastException
                host.ShowInvalidEntryError(Me)
                failed = True
                Return Nothing
            Catch ex As Exception
                ErrorReporter.ShowError(Me, ex)
                failed = True
                Return Nothing
            End Try

            ' Normalizes the typed text before parsing: the first six substitutions fold two
            ' different source strings onto each of three replacements, and the last one deletes
            ' its match. Each call works on the output of the one before, so changing the order
            ' can change the result.
            sizeValue = sizeValue.Replace(StringTable.LookupString(73591356), StringTable.LookupString(73591366))
            sizeValue = sizeValue.Replace(StringTable.LookupString(73591375), StringTable.LookupString(73591377))
            sizeValue = sizeValue.Replace(StringTable.LookupString(73591387), StringTable.LookupString(73591405))
            sizeValue = sizeValue.Replace(StringTable.LookupString(73591415), StringTable.LookupString(73591366))
            sizeValue = sizeValue.Replace(StringTable.LookupString(73591423), StringTable.LookupString(73591377))
            sizeValue = sizeValue.Replace(StringTable.LookupString(73591687), StringTable.LookupString(73591405))
            sizeValue = sizeValue.Replace(StringTable.LookupString(73578506), String.Empty)

            Dim sizeNumber As Single
            Try
                ' CSng reads the string by the current culture; text it cannot parse, including an
                ' empty string left after the substitutions, throws InvalidCastException and is
                ' shown as an invalid entry.
                sizeNumber = CSng(sizeValue)
            Catch ex As InvalidCastException
                host.ShowInvalidEntryError(Me)
                failed = True
                Return Nothing
            End Try

            ' The query is deferred, so Count and the indexed read below each run the filter
            ' again. Each column holds distinct values, so at most one row can match. Example:
            ' 15.75 in the first measure picks (15.75, 15.75, 40), and asking for the third
            ' measure returns "40". An unknown source name makes GetMeasure return 0, which no row
            ' holds, so it ends in the no-match branch.
            Dim matchingSizes = From it In sizeList Select it Where it.GetMeasure(sizeName) = sizeNumber
            If matchingSizes.Count = 0 Then
                host.ShowFeedback(StringTable.LookupString(73592568), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.Caution)
                failed = True
                Return New ConversionResult(Nothing, Nothing)
            End If

            ' CStr formats the Single by the current culture, so 15.5 comes back as "15.5"; an
            ' unknown target name yields "0".
            Return New ConversionResult(CStr(matchingSizes(0).GetMeasure(convertToString)), Nothing)
        End Function

        ''' <summary>
        ''' One table row with a Single per measure, written once through the setters by the
        ''' constructor and read through the getters.
        ''' </summary>
        Private Structure ClothingSize

            Public Sub New(first As Single, second As Single, third As Single)
                Me.SetFirstMeasure(first)
                Me.SetSecondMeasure(second)
                Me.SetThirdMeasure(third)
            End Sub

            Dim IntFirstMeasure As Single
            Dim IntSecondMeasure As Single
            Dim IntThirdMeasure As Single

            Public Function GetFirstMeasure() As Single
                Return IntFirstMeasure
            End Function

            Public Sub SetFirstMeasure(val As Single)
                IntFirstMeasure = val
            End Sub

            Public Function GetSecondMeasure() As Single
                Return IntSecondMeasure
            End Function

            Public Sub SetSecondMeasure(val As Single)
                IntSecondMeasure = val
            End Sub

            Public Function GetThirdMeasure() As Single
                Return IntThirdMeasure
            End Function

            Public Sub SetThirdMeasure(val As Single)
                IntThirdMeasure = val
            End Sub

            ''' <summary>
            ''' The name is lowercased before it is compared with the three table strings, so a
            ''' table entry with any uppercase letter could never match; a name matching none of
            ''' them gives 0 instead of an error.
            ''' </summary>
            Public Function GetMeasure(unit As String) As Single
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
                Return StringTable.LookupString(73591695)
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim creatingInfo As New ConversionPair

            Dim urlfragment As String = StringTable.LookupString(73591724)
            creatingInfo.SetSourceName(Me.Name)
            creatingInfo.SetTargetName(urlfragment)
            creatingInfo.SetOptions(Me.GetConvertFromList.ToList)
            Return creatingInfo
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(Me.GetConversionItems)
        End Function

        ''' <summary>
        ''' Returns the same names as the source side, so every measure can be converted to every
        ''' other.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return Me.GetConvertFromList
        End Function

        Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize
        End Sub

        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                ' Builds the text from three labels, each followed by one column of sizeList in
                ' row order joined with a table separator; Trim removes commas and spaces only at
                ' the two ends of each joined list, not between items.
                Return StringTable.LookupString(73592012) _
                       & String.Join(StringTable.LookupString(73592470), From it As ClothingSize In sizeList Select it.GetFirstMeasure).Trim(","c, " "c) _
                       & StringTable.LookupString(73592035) _
                       & String.Join(StringTable.LookupString(73592470), From it As ClothingSize In sizeList Select it.GetSecondMeasure).Trim(","c, " "c) _
                       & StringTable.LookupString(73591822) _
                       & String.Join(StringTable.LookupString(73592470), From it As ClothingSize In sizeList Select it.GetThirdMeasure).Trim(","c, " "c)
            End Get
        End Property

        ''' <summary>
        ''' Saving is supported and open and save use the default handling; BeforeSave, AfterOpen,
        ''' Initialize and DeInitialize do nothing for this conversion.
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
        ''' Returns Nothing, so no extra arguments are defined, and Convert does not read otherArgs.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub

    End Class

#End Region

End Namespace
