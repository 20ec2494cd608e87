' Four flow-related quantities are defined here, each built the same way. A constructor builds a
' ConversionItem table of name, factor and symbol and stores it with SetUnits. It may then read
' the table back so ConversionRegistry can mark common units or link named units. Per-minute,
' per-hour and per-day factors come from the matching per-second factor divided by 60, 3600 and
' 86400. Convert forwards to NumericalConversion, and the option and info members rebuild their
' output from the stored table on each call. The save, open and lifecycle hooks are empty or
' return constants.
Namespace Conversions
#Region "Mass Flow Rate"
    ''' <summary>
    ''' Mass flow rate, scaled against kilogram per second at factor 1. The gram and pound families
    ''' each span second, minute, hour and day.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MassFlowRate
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            Dim cmps = New List(Of ConversionItem)

            cmps.Add(New ConversionItem("kilogram per second", 1, "kg/s"))
            ' The minute, hour and day factors are 1 divided by 60, 3600 and 86400. For
            ' example, 1 / 60 = 0.016666666666666666 and 1 / 86400 =
            ' 1.1574074074074073E-05.
            cmps.Add(New ConversionItem("kilogram per minute", 0.016666666666666666, "kg/min"))
            cmps.Add(New ConversionItem("kilogram per hour", 0.00027777777777777778, "kg/hr"))
            ' Two symbols are given in one comma-separated string, which is passed as a single
            ' value.
            cmps.Add(New ConversionItem("kilogram per day", 1.1574074074074073E-05, "kg/d, kg/day"))
            cmps.Add(New ConversionItem("gram per second", 0.001, "g/s"))
            ' Derived from the per-second gram factor: 0.001 / 60 = 1.6666666666666667E-05,
            ' 0.001 / 3600 = 2.7777777777777776E-07, and 0.001 / 86400 = 1.1574074074074074E-08.
            cmps.Add(New ConversionItem("gram per minute", 1.6666666666666667E-05, "g/min"))
            cmps.Add(New ConversionItem("gram per hour", 2.7777777777777776E-07, "g/hr"))
            cmps.Add(New ConversionItem("gram per day", 1.1574074074074074E-08, "g/d, g/day"))
            cmps.Add(New ConversionItem("short ton per hour", 0.251995761, "g/hr"))
            ' The pound rows follow the gram pattern from 0.45359237. Dividing by 60 gives
            ' 0.007559872833333333, by 3600 gives 0.00012599788055555556, and by 86400 gives
            ' 5.249911689814815E-06.
            cmps.Add(New ConversionItem("pound per second", 0.45359237, "lbm/s"))
            cmps.Add(New ConversionItem("pound per minute", 0.007559872833333333, "lbm/min"))
            cmps.Add(New ConversionItem("pound per hour", 0.00012599788055555556, "lbm/hr"))
            cmps.Add(New ConversionItem("pound per day", 5.249911689814815E-06, "lbm/day"))

            ' SetUnits has to run first, because both registry calls below read the table back
            ' through their own GetUnits call.
            MyBase.SetUnits(cmps)

            Dim cimetr = Me.GetUnits()

            ' Kilogram per second, the factor-1 entry, is the only common unit. It is also the
            ' default item chosen in GetConversionInfo.
            ConversionRegistry.SetCommonUnits(cimetr, New String() {"kilogram per second"})

            Dim grouped = Me.GetUnits()

            ' The first array names the per-second gram and pound units. The second names the
            ' three kilogram rates other than per second. All five names are in this table.
            ConversionRegistry.LinkUnits(grouped, New String() {"gram per second", "pound per second"}, New String() {"kilogram per minute", "kilogram per hour", "kilogram per day"})
        End Sub


        ''' <summary>
        ''' Forwards unchanged to the base conversion, which uses the table set above.
        ''' </summary>
        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "mass flow rate"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The mass flow rate is the mass of a substance that flows in either a pipe or tube per unit time."
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' An exact, trimmed, case-sensitive match. It yields the type's default value if the
            ' constructor entry is ever renamed.
            ci.SetItem(Me.GetUnits().Find(Function(cq) cq.GetUnit.GetText.Trim = "kilogram per second"))
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' Rebuilt from the current table on every call.
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Source and target lists are the same names.
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, so callers must check for it before use.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
#Region "Mass Flux Density"
    ''' <summary>
    ''' Mass flux density, scaled against kilogram per second square metre at factor 1. Each factor
    ''' is a mass factor divided by an area in square metres.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MassFluxDensity
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()

            Dim cmps = New List(Of ConversionItem)

            cmps.Add(New ConversionItem("kilogram per second square metre", 1, "kg/(s m²)"))
            ' 10000 is 1 / 0.0001, as a square centimetre is 0.0001 m².
            cmps.Add(New ConversionItem("kilogram per second square centimetre", 10000, "kg/(s cm²)"))
            ' 4.88242763638 is 0.45359237 / 0.09290304, the pound-per-second factor divided by one
            ' square foot in m².
            cmps.Add(New ConversionItem("pound per second square foot", 4.88242763638, "lbm/(s ft²)"))
            ' 1550.0031000062 is 1 / 0.00064516, one divided by the square inch in m².
            cmps.Add(New ConversionItem("kilogram per second square inch", 1550.0031000062, "kg/(s in²)"))
            ' 703.06957964 is 0.45359237 / 0.00064516, which is the same as 0.45359237 ×
            ' 1550.0031000062.
            cmps.Add(New ConversionItem("pound per second square inch", 703.06957964, "lbm/(s²in²)"))
            ' 0.542491959598 is 0.45359237 / 0.83612736, the pound-per-second factor divided by
            ' the square yard in m².
            cmps.Add(New ConversionItem("pound per second square yard", 0.542491959598, "lbm/(s²yd²)"))

            MyBase.SetUnits(cmps)

            Dim udregn = Me.GetUnits

            ' Only LinkUnits is called, so no common unit is set. The second array names this
            ' table's factor-1 unit.
            ConversionRegistry.LinkUnits(udregn, New String() {"pound per second"}, New String() {"kilogram per second square metre"})

        End Sub


        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "mass flux density"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "Abbreviated as G, the mass flux density is the rate at which a mass flow, m, passes through a certain fixed area, A."
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' The literal must match the first entry's full text exactly, spaces included.
            ci.SetItem(Me.GetUnits().Find(Function(cq) cq.GetUnit.GetText.Trim = "kilogram per second square metre"))
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Source and target choices are identical.
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing rather than an empty array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
#Region "Mass Transfer Coefficient"
    ''' <summary>
    ''' Mass transfer coefficient, scaled against metre per second at factor 1. The constructor
    ''' makes no registry calls, so no unit is common or linked.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MassTransferCoefficient
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            Dim masstrans = New List(Of ConversionItem)


            masstrans.Add(New ConversionItem("metre per second", 1, "m/s"))
            ' 0.3048 is the number of metres in a foot, so by these factors 10 ft/s is 3.048 m/s.
            masstrans.Add(New ConversionItem("feet per second", 0.3048, "ft/s"))
            ' Unit names may repeat across classes. Each class keeps its own table, so this factor
            ' applies only to this quantity.
            masstrans.Add(New ConversionItem("pound per second square inch", 0.0013562299, "lbm/(s²in²)"))
            masstrans.Add(New ConversionItem("pound per second square yard", 4.88242764, "lbm/(s²yd²)"))
            masstrans.Add(New ConversionItem("pound force second per foot to the third power", 565514.87, "lbf s/ft³"))

            ' Only SetUnits is called; nothing reads the table back in this constructor.
            MyBase.SetUnits(masstrans)
        End Sub


        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "mass transfer coefficient"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The mass transfer coefficient, hm (m/s), is:"
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' Unlike the other classes, no SetItem call comes before the return. The pair's item
            ' is left as ConversionPair holds it after construction.
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' Display names come from the five-entry table above.
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' The target list is the source list.
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get

                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get

                Return False
            End Get
        End Property

        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs

            ' Returns Nothing, so callers must handle the null.
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
#Region "Molar Flow Rate"
    ''' <summary>
    ''' Molar flow rate in kilomol per second, minute, hour and day. The per-second unit has factor
    ''' 1 and is both the common unit and the default item.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MolarFlowRate
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            Dim cmpss = New List(Of ConversionItem)
            cmpss.Add(New ConversionItem("kilomol per second", 1, "kmol/s"))
            ' The VB / operator always divides in floating point, so 1 / 60 is
            ' 0.016666666666666666 rather than the 0 that integer division with \ would give. The
            ' same holds for 3600 and 86400 below.
            cmpss.Add(New ConversionItem("kilomol per minute", 1 / 60, "kmol/min"))
            cmpss.Add(New ConversionItem("kilomol per hour", 1 / 3600, "kmol/h"))
            cmpss.Add(New ConversionItem("kilomol per day", 1 / 86400, "kmol/d"))

            ' The table is stored before either GetUnits call reads it back for the registry.
            MyBase.SetUnits(cmpss)

            Dim cmps = Me.GetUnits()

            ' Marks the per-second unit as common, the same name GetConversionInfo looks up.
            ConversionRegistry.SetCommonUnits(cmps, New String() {"kilomol per second"})

            Dim umjds = Me.GetUnits()

            ' The second array lists this table's three non-second rates. The first names mass
            ' flow units that are entries in MassFlowRate.
            ConversionRegistry.LinkUnits(umjds, New String() {"gram per second", "pound per second"}, New String() {"kilomol per minute", "kilomol per hour", "kilomol per day"})

        End Sub


        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "molar flow rate"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The molar flow rate is the amount in moles of a substance that flows in either a pipe or tube per unit time.  Molar flow rate is the molar equivalent of the mass flow rate. "
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' Exact, trimmed match on the factor-1 entry's text.
            ci.SetItem(Me.GetUnits().Find(Function(cq) cq.GetUnit.GetText.Trim = "kilomol per second"))
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' Rebuilt from the stored table on every call.
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Source and target lists are the same.
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get


                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get


                Return False
            End Get
        End Property

        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs


            ' Returns Nothing, not an empty array.
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
End Namespace
