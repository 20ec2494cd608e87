' Defines a numerical conversion whose arithmetic is done by the base class. The constructor
' registers twenty units, each with a display name, a numeric factor and a unit string from the
' string table. Convert passes every call unchanged to MyBase.Convert. The registered list feeds
' both the from and to choices, and GetConversionInfo also picks one item by its unit text. The
' remaining IConversion members are fixed settings or empty hooks.
Namespace Conversions

#Region " Concentration (Mass) "

    <Serializable()>
    Public NotInheritable Class ConcentrationMass : Inherits NumericalConversion : Implements IConversion

        Public Sub New()

            ' Each entry gives a name, a factor and a unit string. Factors repeat: three entries
            ' use 1 and three use 0.001, and several entries share the same unit string.
            ' GetConvertFromList builds its display names from this list.
            Me.AddConversionItems(New List(Of ConversionItem) From {
                New ConversionItem(StringTable.LookupString(73591089), 1, StringTable.LookupString(73591124)),
                New ConversionItem(StringTable.LookupString(73591129), 0.00006479891, StringTable.LookupString(73591153)),
                New ConversionItem(StringTable.LookupString(73590406), 0.0142537675233002, StringTable.LookupString(73590436)),
                New ConversionItem(StringTable.LookupString(73590442), 0.0171180610452709, StringTable.LookupString(73590436)),
                New ConversionItem(StringTable.LookupString(73590477), 0.0147106968925423, StringTable.LookupString(73590436)),
                New ConversionItem(StringTable.LookupString(73590502), 0.06479891, StringTable.LookupString(73590512)),
                New ConversionItem(StringTable.LookupString(73590276), 0.001, StringTable.LookupString(73590291)),
                New ConversionItem(StringTable.LookupString(73590311), 1, StringTable.LookupString(73590320)),
                New ConversionItem(StringTable.LookupString(73590331), 1, StringTable.LookupString(73590366)),
                New ConversionItem(StringTable.LookupString(73590371), 0.001, StringTable.LookupString(73590393)),
                New ConversionItem(StringTable.LookupString(73590669), 1000, StringTable.LookupString(73590682)),
                New ConversionItem(StringTable.LookupString(73590702), 0.000001, StringTable.LookupString(73590726)),
                New ConversionItem(StringTable.LookupString(73590729), 0.001, StringTable.LookupString(73590753)),
                New ConversionItem(StringTable.LookupString(73590772), 0.45359237, StringTable.LookupString(73590546)),
                New ConversionItem(StringTable.LookupString(73590567), 0.5, StringTable.LookupString(73590546)),
                New ConversionItem(StringTable.LookupString(73590592), 0.3732417216, StringTable.LookupString(73590546)),
                New ConversionItem(StringTable.LookupString(73590631), 16.018463522, StringTable.LookupString(73590654)),
                New ConversionItem(StringTable.LookupString(73589900), 99.7763726631017, StringTable.LookupString(73589943)),
                New ConversionItem(StringTable.LookupString(73589957), 119.826427316897, StringTable.LookupString(73589943)),
                New ConversionItem(StringTable.LookupString(73589992), 102.974878247796, StringTable.LookupString(73589943))})

        End Sub

        ''' <summary>
        ''' Overloads lets this interface implementation sit beside the base class's Convert of the
        ''' same name; it adds no checks and forwards every argument as received.
        ''' </summary>
        Public Overloads Function Convert(host As IConversionHost, ByVal fromValue As Object, ByVal fromThisType As Object, ByVal toThisType As Object, otherArgs() As Object, ByRef failed As Boolean) As ConversionResult Implements IConversion.Convert

            Return MyBase.Convert(host, fromValue, fromThisType, toThisType, otherArgs, failed)

        End Function

        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73589777)
            End Get
        End Property

        ''' <summary>
        ''' Combines this conversion's name with a second table string as the target name and the
        ''' same options that GetConvertFromList returns.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim creatingInfo As New ConversionPair

            Dim urlfragment As String = StringTable.LookupString(73589812)
            creatingInfo.SetSourceName(Me.Name)
            creatingInfo.SetTargetName(urlfragment)
            creatingInfo.SetOptions(Me.GetConvertFromList.ToList)
            ' Find returns the first item whose trimmed unit text equals the table string, or the
            ' default value when none matches, and SetItem stores that result in the pair.
            creatingInfo.SetItem(Me.GetConversionItems.Find(Function(itemp) itemp.GetUnit.ToText.Trim = StringTable.LookupString(73590055)))
            Return creatingInfo
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(Me.GetConversionItems)
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Returns the same names as the source side, so any unit can be converted to any
            ' other.
            Return Me.GetConvertFromList
        End Function

        Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize
        End Sub

        ''' <summary>
        ''' Returns an empty string, so no table or note is shown for this conversion.
        ''' </summary>
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Saving is supported and open and save keep the default handling; BeforeSave, AfterOpen,
        ''' Initialize and DeInitialize do nothing here.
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
        ''' Returns Nothing, so no extra arguments are defined for this conversion.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub

    End Class

#End Region

End Namespace
