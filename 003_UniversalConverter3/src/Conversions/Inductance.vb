' Defines the inductance conversion. The constructor builds eleven units, marks Henry as preferred
' through ConversionRegistry, and each conversion is forwarded to NumericalConversion. The same
' list serves as source and target. GetConversionInfo preselects the unit whose trimmed symbol
' matches a looked-up string, and the lifecycle and save hooks do nothing.
Namespace Conversions

#Region "Electricity and magnetism"

    ''' <summary>
    ''' Represents the inductance conversion.
    ''' </summary>
    <Serializable()> _
    Public NotInheritable Class Inductance
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' This class only supplies the item list and texts for inductance, and NumericalConversion
        ''' does the arithmetic. Several entries share a factor: three use 1 / (10 ^ 9), two use
        ''' 8.987552 * (10 ^ 11), and two use 0.001.
        ''' </summary>
        Sub New() 'Create the item
            Dim Items = New List(Of ConversionItem)

            'Create the list
            Items.Add _
(New ConversionItem("Henry", 1, StringTable.LookupString(73553403)))
            ' In VB the ^ operator yields a Double, so 10 ^ 9 is 1E+9 and 1 / (10 ^ 9) is 1E-9.
            ' That factor is shared by this item and the next two.
            Items.Add _
(New ConversionItem("abhenry", 1 / (10 ^ 9), StringTable.LookupString(73553183)))
            Items.Add _
(New ConversionItem("emu of inductance", 1 / (10 ^ 9), StringTable.LookupString(73553201)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73553220), 1 / (10 ^ 9), StringTable.LookupString(73541148)))
            ' 8.987552 * (10 ^ 11) evaluates to the Double 898755200000, which is the same factor
            ' for this item and the next.
            Items.Add _
(New ConversionItem("esu of inductance", 8.987552 * (10 ^ 11), StringTable.LookupString(73553260)))
            Items.Add _
(New ConversionItem("stathenry", 8.987552 * (10 ^ 11), StringTable.LookupString(73541176)))
            ' The remaining factors are plain literals: 0.001 for this item and the next, then
            ' 0.000001, 1000 and 1000000 for the last three.
            Items.Add _
(New ConversionItem("millihenry", 0.001, StringTable.LookupString(73552551)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73552564), 0.001, StringTable.LookupString(73552579)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73552592), 0.000001, StringTable.LookupString(73552623)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73552636), 1000, StringTable.LookupString(73552395)))
            Items.Add _
(New ConversionItem(StringTable.LookupString(73552408), 1000000, StringTable.LookupString(73552444)))

            ' NumericalItems must be assigned before the registry call, because that call is
            ' handed the field rather than the local list.
            NumericalItems = Items
            ' The array holds the literal "Henry", which is also the display name of the first
            ' item added above. Renaming that item without changing this array leaves the two out
            ' of step.
            ConversionRegistry.SetPreferredItems(NumericalItems, New String() {"Henry"})
        End Sub

#Region "Conversion"

        Public Function Convert(ByVal TheHost As IConversionHost, _
ByVal FromItem As Object, ByVal FromItemString As Object, ByVal ToItem As Object, ByVal OtherArgs() As Object, ByRef Error_ As Boolean) _
As ConversionResult Implements _
IConversion.Convert
            ' Forwards every argument unchanged. Error_ is ByRef, so a failure flagged by
            ' NumericalConversion reaches the caller.
            Return MyBase.Convert(TheHost, FromItem, FromItemString, ToItem, OtherArgs, Error_)
        End Function

        ''' <summary>
        ''' The name of the conversion
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Inductance" ' The name
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionInfo Implements IConversion.GetConversionInfo
            Dim EndResult As New ConversionInfo 'create the object

            Dim Description As String = "Inductance shows how much magnetic flux is linked with the circuit " & _
            "due to a flow of current in the circuit."

            EndResult.SetSourceName(Name)
            EndResult.SetTargetName(Description)
            EndResult.SetOptions( _
            GetConvertFromList.ToList)
            ' The sought symbol comes from a different StringTable key than the Henry item's
            ' symbol. If no item's trimmed symbol equals it, Find returns Nothing and SetItem
            ' receives that Nothing.
            EndResult.SetItem(NumericalItems.Find(Function(e) e.GetUnit().Symbol.Trim = StringTable.LookupString(73552718)))

            Return EndResult
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' Display names are rebuilt from NumericalItems on each call, so they follow the
            ' eleven items set in the constructor.
            Return ConversionItem.BuildDisplayNames(NumericalItems)
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' The target list is the source list, so every unit can be converted to every other
            ' unit, and to itself.
            Return GetConvertFromList()
        End Function

#End Region

        ''' <summary>
        ''' No host controls are touched, so Initialize and DeInitialize have nothing to set up or
        ''' undo.
        ''' </summary>
        Sub Initialize(ByRef TheHost As IConversionHost) Implements IConversion.Initialize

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
        Public Sub BeforeSave(ByRef SaveTo As ConversionRequest, ByVal TheHost As IConversionHost) Implements IConversion.BeforeSave

        End Sub
        Public Sub AfterOpen(ByVal OpenedFrom As ConversionRequest, ByVal TheHost As IConversionHost) Implements IConversion.AfterOpen

        End Sub
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Shoud return null if there are no special argumetns
        ''' </summary>
        ''' <returns></returns>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing 'No special arguments to convert those things
        End Function

        Sub DeInitialize(ByRef TheHost As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class

#End Region

End Namespace
