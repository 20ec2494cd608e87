' Lists astronomical distance units for the shared numeric conversion, each paired with a factor.
' The factors are meters per unit, built from the exact astronomical unit and the speed of light,
' although no item has factor 1. The constructor passes the list to CV, and the from and to lists
' are both built from CVL. Convert forwards straight to NumericalConversion.Convert. The other
' IConversion members return fixed values or are empty hooks.
Imports Universal_Converter_3.Conversions

Namespace Conversions

    <Serializable()> _
Public NotInheritable Class Astronomical
        Inherits NumericalConversion
        Implements IConversion

        Sub New()
            Dim convlist = New List(Of ConversionItem)
            ' 149597870700 is the exact astronomical unit in meters.
            convlist.Add(New ConversionItem("AU", 149597870700, StringTable.LookupString(73567741)))
            ' This shares the AU factor, so converting between the two names gives a ratio of 1.
            convlist.Add(New ConversionItem("astronomical unit", 149597870700, StringTable.LookupString(73567518)))
            ' Exactly 1000 times the AU factor.
            convlist.Add(New ConversionItem("kilo_au", 149597870700000, StringTable.LookupString(73567536)))
            ' 299792458 is the distance in meters that light travels in one second.
            convlist.Add(New ConversionItem("lightspeed", 299792458, StringTable.LookupString(73567573)))
            ' The light_* factors multiply 299792458 by the seconds in each span: 60, 3600 and
            ' 86400. For example, 299792458 × 86400 = 25902068371200.
            convlist.Add(New ConversionItem("light_min", 17987547480, StringTable.LookupString(73567594)))
            convlist.Add(New ConversionItem("light_hr", 1079252848800, StringTable.LookupString(73566863)))
            convlist.Add(New ConversionItem("light_day", 25902068371200, StringTable.LookupString(73566882)))
            convlist.Add(New ConversionItem("light_yr", 9460730472600000, StringTable.LookupString(73566926)))
            ' light_yr_jul equals 365.25 × 86400 × 299792458 exactly. It is 19200 less than
            ' light_yr, so the two differ only in the last digits.
            convlist.Add(New ConversionItem("light_yr_jul", 9460730472580800, StringTable.LookupString(73566926)))
            convlist.Add(New ConversionItem("light_yr_trop", 9.4605284049E+15, StringTable.LookupString(73566926)))
            ' A factor ratio gives 1 parsec ≈ 3.0856774879E+16 / 149597870700 ≈ 206264.8 AU.
            convlist.Add(New ConversionItem("parsec", 3.0856774879E+16, StringTable.LookupString(73566744)))
            CV(convlist)
        End Sub

        ''' <summary>
        ''' Every argument is forwarded unchanged, so parsing, the result and error_ocurred all come
        ''' from the base method.
        ''' </summary>
        Public Overloads Function Convert(ByVal host As IConversionHost, ByVal fromType As Object, ByVal fromDimension As Object, ByVal toDimension As Object, _
                                          ByVal otherArgs As Object(), ByRef error_ocurred As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(host, fromType, fromDimension, toDimension, otherArgs, error_ocurred)

        End Function

        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Astronomical"
            End Get
        End Property

        ''' <summary>
        ''' No item is set here, unlike Area; only the source name, the reference page address and
        ''' the option list are filled in.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim info As ConversionPair
            Dim my_url As String = "http://www.onlineconversion.com/distance.htm"
            info.SetSourceName(Name)
            info.SetTargetName(my_url)
            info.SetOptions(GetConvertFromList.ToList)
            Return info

        End Function

        Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(CVL)
        End Function

        ''' <summary>
        ''' Both sides use the same CVL list, so any unit can be converted to any other, including
        ''' itself.
        ''' </summary>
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

        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class


End Namespace
