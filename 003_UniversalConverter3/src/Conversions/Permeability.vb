' Defines a table-driven conversion between permeability units and leaves the arithmetic to
' NumericalConversion.Convert. Each ConversionItem carries a factor, and for Darcy and ft^2 that
' factor is in square metres per unit. The constructor builds the list and then passes it to
' ConversionRegistry.ModifyProperty. Both drop-down lists come from that same list, and
' GetConversionInfo preselects the ft^2 entry.
Imports Universal_Converter_3.ConversionItem

Namespace Conversions
<System.Serializable> Public NotInheritable Class Permeability : Inherits NumericalConversion : Implements IConversion

    ''' <summary>
    ''' Each CType turns the unit's name string into a Unit through Unit's user-defined conversion
    ''' from String. Because su and Darcy share 9.869233E-13, their factor ratio is 1. Between ft^2
    ''' and Darcy the ratio is 0.09290304 / 9.869233E-13, about 9.413E10.
    ''' </summary>
    Public Sub New()
        ' Darcy carries 9.869233E-13, the number of square metres in one darcy, and
        ' 0.09290304 is the exact number of square metres in one square foot (0.3048^2).
        Me.SetConversionItems(New List(Of ConversionItem) From {New ConversionItem("Darcy", 9.869233E-13 _
        , CType("Darcy", Unit)), _
         New ConversionItem("Gravel", 0.0001 _
         , CType("Gravel", Unit)), _
        New ConversionItem("su", 9.869233E-13, CType("su", Unit)), _
        New ConversionItem("ft^2", 0.09290304 _
        , CType("ft^2", Unit))
        })

        ' Must follow SetConversionItems, since it receives the list that call stored. The two
        ' string arrays are passed exactly as written.
        ConversionRegistry.ModifyProperty(GetConversionItems, New String() {"Ts. W.S."}, New String() {"su"})

    End Sub



    Public Function Convert(info As IConversionHost, _from As Object, _frmt As Object, _into As Object, _otherArgs As Object(), _
                            ByRef IsInvalid As Boolean) As ConversionResult Implements IConversion.Convert

        ' Passes every argument, including IsInvalid by reference, straight to
        ' NumericalConversion.Convert.
        Return MyBase.Convert(info, _from, _frmt, _into, _otherArgs, IsInvalid)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Permeability"
        End Get
    End Property
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        GetConversionInfo = New ConversionPair
        Dim strHelp As String = "[Scroll to see more / varying types]. Most conversion types have been added, as translation to m^2 is avaliable for all. Note: These definitions are commonly debated; best to cross-check results with another law."
        With GetConversionInfo
            .SetSourceName(Me.Name)
            .SetTargetName(strHelp)
            .SetOptions(GetConvertFromList.ToList)
            ' Trim lets a unit name with surrounding spaces still match "ft^2". If nothing
            ' matches, Find returns Nothing and SetItem receives that.
            .SetItem(GetConversionItems.Find(Function(_mb) _mb.GetUnit.GetName.Trim = "ft^2"))
        End With
    End Function
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetConversionItems)
    End Function
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Reuses the source list, so every unit appears as a target, including the source unit
        ' itself.
        Return Me.GetConvertFromList
    End Function


    ''' <summary>
    ''' Initialize and DeInitialize are both empty because this conversion changes no form state, so
    ''' there is nothing to undo.
    ''' </summary>
    Public Sub Initialize(ByRef Info As IConversionHost) Implements IConversion.Initialize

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

    Public Sub BeforeSave(ByRef request As ConversionRequest, host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(request As ConversionRequest, host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef Info As IConversionHost) Implements IConversion.DeInitialize

    End Sub

End Class
End Namespace
