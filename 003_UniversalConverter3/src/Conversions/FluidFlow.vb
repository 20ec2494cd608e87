' Supplies two numeric unit conversions for turbulence quantities. Each one is a sealed class that
' fills the inherited NumericalItems list in its constructor and hands every conversion to
' NumericalConversion through MyBase.Convert. Both classes offer one unit list for the source and
' the same list for the target. Both pick a default unit by matching a trimmed symbol against a
' looked-up string. Their open, save and lifecycle hooks are left empty.
Namespace Conversions

    ''' <summary>
    ''' Represents the kinematic eddy viscosity of turbulence dissipation conversion.
    ''' </summary>
    <Serializable()> _
    Public NotInheritable Class KEDissipationTurb
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Items are collected in a local list and assigned to NumericalItems only once the list is
        ''' complete, so the inherited field never holds a partly built list.
        ''' </summary>
        Sub New() 'Create the item
            Dim Items = New List(Of ConversionItem)

            'Create the list
            Items.Add _
(New ConversionItem("Square foot per second cubed", 1, "ft2/s3"))
            ' The first item uses a literal symbol, but this item's symbol comes from StringTable,
            ' so the match in GetConversionInfo depends on what that table returns.
            Items.Add _
(New ConversionItem("Square meter per second cubed", 0.09290304, StringTable.LookupString(73552026)))

            NumericalItems = Items
        End Sub

#Region "Conversion"

        ''' <summary>
        ''' Forwarding is needed so this sealed class exposes IConversion.Convert. Every argument
        ''' passes through unchanged, and because Error_ is ByRef, a failure flagged by the base
        ''' method reaches the caller.
        ''' </summary>
        Public Function Convert(ByVal TheHost As IConversionHost, _
ByVal FromItem As Object, ByVal FromItemString As Object, ByVal ToItem As Object, ByVal OtherArgs() As Object, ByRef Error_ As Boolean) _
As ConversionResult Implements _
IConversion.Convert
            Return MyBase.Convert(TheHost, FromItem, FromItemString, ToItem, OtherArgs, Error_)
        End Function

        ''' <summary>
        ''' The name of the conversion
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Eddy viscosity turbulence dissipation" ' The name
            End Get
        End Property

        ''' <summary>
        ''' Builds what the host shows for this conversion: the name, a sentence of description, the
        ''' unit options and a preselected unit.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionInfo Implements IConversion.GetConversionInfo
            Dim EndResult As New ConversionInfo 'create the object

            Dim Description As String = "breaking down of eddies in stream flow"

            EndResult.SetSourceName(Name)
            EndResult.SetTargetName(Description)
            ' ToList turns the display-name array into a new List, so SetOptions does not share
            ' the array returned by GetConvertFromList.
            EndResult.SetOptions( _
            GetConvertFromList.ToList)
            ' List.Find returns the first item whose trimmed unit symbol equals the looked-up
            ' text, or Nothing when none does, and that result goes straight to SetItem. Only the
            ' item's side is trimmed, not the looked-up text.
            EndResult.SetItem(NumericalItems.Find(Function(e) e.GetUnit().Symbol.Trim = StringTable.LookupString(73552179)))

            Return EndResult
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' A new array is built from NumericalItems on each call, so it always reflects the
            ' list the constructor assigned.
            Return ConversionItem.BuildDisplayNames(NumericalItems)
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Both sides list the same units, so any unit can be source and target, including the
            ' same unit on both sides.
            Return GetConvertFromList()
        End Function
#End Region

        ''' <summary>
        ''' This conversion changes no host controls, so Initialize and DeInitialize have nothing to
        ''' set up or undo.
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
    ''' <summary>
    ''' Represents the kinematic viscosity conversion.
    ''' </summary>
    <Serializable()> _
    Public NotInheritable Class KEOfTurbulence
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Same shape as the dissipation class above, with units per second instead of per second
        ''' cubed. The two classes keep separate item lists.
        ''' </summary>
        Sub New() 'Create the item
            Dim Items = New List(Of ConversionItem)

            'Create the list
            Items.Add _
(New ConversionItem("Square foot per second", 1, "ft2/s"))
            ' This symbol and the one sought in GetConversionInfo come from different StringTable
            ' keys. The default unit is found only if those lookups give equal text once the
            ' item's symbol is trimmed.
            Items.Add _
(New ConversionItem("Square meter per second", 0.09290304, StringTable.LookupString(73551509)))

            NumericalItems = Items
        End Sub

#Region "Conversion"

        Public Function Convert(ByVal TheHost As IConversionHost, _
ByVal FromItem As Object, ByVal FromItemString As Object, ByVal ToItem As Object, ByVal OtherArgs() As Object, ByRef Error_ As Boolean) _
As ConversionResult Implements _
IConversion.Convert
            ' Forwards to NumericalConversion exactly as the dissipation class does, so the
            ' arithmetic for both lives in the base class.
            Return MyBase.Convert(TheHost, FromItem, FromItemString, ToItem, OtherArgs, Error_)
        End Function

        ''' <summary>
        ''' The name of the conversion
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Kinematic eddy viscosity" ' The name
            End Get
        End Property

        ''' <summary>
        ''' Assembled the same way as in the dissipation class; only the name, the description text
        ''' and the sought symbol differ.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionInfo Implements IConversion.GetConversionInfo
            Dim EndResult As New ConversionInfo 'create the object

            Dim Description As String = "How much energy is needed to create an eddy"

            EndResult.SetSourceName(Name)
            EndResult.SetTargetName(Description)
            EndResult.SetOptions( _
            GetConvertFromList.ToList)
            ' When Find gives Nothing, SetItem is still called, with Nothing as its argument.
            EndResult.SetItem(NumericalItems.Find(Function(e) e.GetUnit().Symbol.Trim = StringTable.LookupString(73551815)))

            Return EndResult
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(NumericalItems)
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Reuses GetConvertFromList, so the source and target lists for this conversion cannot
            ' differ.
            Return GetConvertFromList()
        End Function

#End Region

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

End Namespace
