' Defines frequency and rotational-speed units for the shared numerical conversion code, with each
' item's factor giving its size in hertz. Hertz is the base at 1, Kilohertz is 1000, RPM and
' Cycles Per Minute are 1/60, and Radian per second is 1/(2π). The constructor builds this list
' and passes it, with the name "Hertz", to ConversionRegistry.DisablePreference. Convert hands
' everything to the NumericalConversion base, and the other members only describe the conversion
' to the host.
Namespace Conversions
    <Serializable()> Public NotInheritable Class Frequency
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructor "
        Public Sub New()
            ' Several names share one factor, so converting among them returns the input
            ' unchanged. RPS, Rotation per second, Cycles Per Second and Per Second are all 1, and
            ' Circle per day equals Rotation per day at 1/86400.
            IConversion_CurrentItems = New List(Of ConversionItem) From {
                New ConversionItem("Hertz", 1, "s-1"), 'base unit
                New ConversionItem("Radian per second", 0.15915494309189535, "rad/s"),
                New ConversionItem("Kilohertz", 1000, "kHz"),
                New ConversionItem("Astronomic Hour", 0.00004420972, "Hora"),
                New ConversionItem("Circle per day", 1.1574074074074073E-05, "per"),
                New ConversionItem("RPM", 0.016666666666666666, "rpm"),
                New ConversionItem("RPS", 1, "rps"),
                New ConversionItem("Rotation per hour", 0.00027777777777777778, "rotation/hr"),
                New ConversionItem("Rotation per day", 1.1574074074074073E-05, "rotation/day"),
                New ConversionItem("Rotation per minute", 0.016666666666666666, "rotation/min"),
                New ConversionItem("Rotation per second", 1, "rotation/s"),
                New ConversionItem("Sidereal Day", 0.000011605763, "对"),
                New ConversionItem("Sidereal Hour", 0.00027853831, "恒"),
                New ConversionItem("Sidereal Minute", 0.016712299, "敤"),
                New ConversionItem("Sidereal Second", 1.0027379, "sid s"),
                New ConversionItem("Cycles Per Minute", 0.016666666666666666, "c/min"),
                New ConversionItem("Cycles Per Second", 1, "cps"),
                New ConversionItem("Per Second", 1, "1/s")}

            ' _w refers to the same list object, not a copy, so any change DisablePreference makes
            ' applies to IConversion_CurrentItems. The call must come after the list is assigned,
            ' since it receives that list.
            Dim _w As List(Of ConversionItem) = IConversion_CurrentItems

            Dim _hz() As String = {"Hertz"}
            ConversionRegistry.DisablePreference(_w, _hz)
        End Sub
#End Region

#Region " Convert "
        Public Overloads Overrides Function Convert( _
                        ByVal _calledFrom As IConversionHost, _
                        ByVal value As Object, _
                        ByVal fromUnit As Object, _
                        ByVal toUnit As Object, _
                        ByVal otherArgs() As Object, _
                        ByRef resetConvertToList As Boolean) As ConversionResult _
                        Implements IConversion.Convert

            ' All unit arithmetic and error handling happen in the base class. This override only
            ' satisfies IConversion.Convert by forwarding every argument, including
            ' resetConvertToList by reference.
            Return MyBase.Convert(_calledFrom, value, fromUnit, toUnit, otherArgs, resetConvertToList)
        End Function
#End Region

#Region " Name "
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73561877)
            End Get
        End Property
#End Region

#Region " Get Conversion Info "
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim _ci As ConversionPair
            Dim _info As String = "Converts between frequency or rotational speed units, mostly related to hertz."

            _ci.SetSourceName(Name)
            _ci.SetTargetName(_info)
            _ci.SetOptions(GetConvertFromList.ToList())
            ' Marks Hertz as the pair's item by matching the trimmed unit name. List.Find yields
            ' Nothing when no name matches, so renaming the Hertz entry in the constructor would
            ' leave no item set.
            _ci.SetItem(IConversion_CurrentItems.Find(Function(x) x.GetUnit().GetName().Trim = "Hertz"))

            Return _ci
        End Function
#End Region

#Region " Units "
        Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(IConversion_CurrentItems)
        End Function

        Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
#End Region

#Region " Initialize "
        ''' <summary>
        ''' No setup or teardown is needed here, unlike FractionsAndDecimals, which toggles a
        ''' main-form option.
        ''' </summary>
        Public Overloads Sub Initialize(ByRef calledFrom As IConversionHost) Implements IConversion.Initialize
        End Sub
#End Region

#Region " Extra Info "
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
#End Region

#Region " Open / Save "
        ''' <summary>
        ''' Saved conversions use the host's default open and save, with no adjustment in BeforeSave
        ''' or AfterOpen.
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

        Public Sub BeforeSave(ByRef Save As ConversionRequest, ByVal CallingBox As IConversionHost) Implements IConversion.BeforeSave
            'nothing to do
        End Sub

        Public Sub AfterOpen(ByVal Open As ConversionRequest, ByVal CallingBox As IConversionHost) Implements IConversion.AfterOpen
            'nothing to do
        End Sub

        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' No extra arguments are defined for this conversion; GetExtraInfo likewise returns an
        ''' empty string.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function
#End Region

#Region " DeInitialize "
        Public Overloads Sub DeInitialize(ByRef calledFrom As IConversionHost) Implements IConversion.DeInitialize
        End Sub
#End Region

    End Class
End Namespace
