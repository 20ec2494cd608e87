Namespace Conversions
    ''' <summary>
    ''' The one list of ConversionItem that a conversion keeps. The conversion classes reach it
    ''' under several names; each name below reads or writes the same list.
    ''' </summary>
    <Serializable()>
    Public MustInherit Class ConversionBase

        ''' <summary>
        ''' The only storage behind every member of this class; it starts as an empty list, so each
        ''' getter returns a list, never Nothing, before any setter has run.
        ''' </summary>
        Private mItems As New List(Of ConversionItem)

        ''' <summary>
        ''' Every other getter and setter goes through this property. Getters return the live list
        ''' and not a copy, so an Add made through one name shows up under all the others.
        ''' </summary>
        Public Property Items As List(Of ConversionItem)
            Get
                Return mItems
            End Get
            Set(ByVal value As List(Of ConversionItem))
                ' Nothing becomes a new empty list, so SetItems(Nothing) empties the items and
                ' later AddRange calls on Items cannot hit a null list. Any other list is kept by
                ' reference, so later changes the caller makes to it show up here.
                mItems = If(value, New List(Of ConversionItem))
            End Set
        End Property

        ''' <summary>
        ''' Each Set method and each property setter replaces the list reference and merges nothing:
        ''' after SetUnits(a), GetRules() returns a itself.
        ''' </summary>
        Public Sub SetList(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetList() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub SetItems(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetItems() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub SetUnits(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetUnits() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub SetUnitList(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetUnitList() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub SetConversionRatios(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetConversionRatios() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub SetConversionItems(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetConversionItems() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub SetConversions(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        ''' <summary>
        ''' Although the name starts with Get, this property can be written, and writing it replaces
        ''' the list like the Set methods do.
        ''' </summary>
        Public Property GetConversions As List(Of ConversionItem)
            Get
                Return Items
            End Get
            Set(ByVal value As List(Of ConversionItem))
                Items = value
            End Set
        End Property

        Public Property IConversion_CurrentItems As List(Of ConversionItem)
            Get
                Return Items
            End Get
            Set(ByVal value As List(Of ConversionItem))
                Items = value
            End Set
        End Property

        Public Property NumericalItems As List(Of ConversionItem)
            Get
                Return Items
            End Get
            Set(ByVal value As List(Of ConversionItem))
                Items = value
            End Set
        End Property

        Public Property Convs As List(Of ConversionItem)
            Get
                Return Items
            End Get
            Set(ByVal value As List(Of ConversionItem))
                Items = value
            End Set
        End Property

        Public Property ImageFileFormatsToConvertToList As List(Of ConversionItem)
            Get
                Return Items
            End Get
            Set(ByVal value As List(Of ConversionItem))
                Items = value
            End Set
        End Property

        Public Property Commands As List(Of ConversionItem)
            Get
                Return Items
            End Get
            Set(ByVal value As List(Of ConversionItem))
                Items = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only only means the reference cannot be replaced through this name; the returned
        ''' list can still be changed in place.
        ''' </summary>
        Public ReadOnly Property List As List(Of ConversionItem)
            Get
                Return Items
            End Get
        End Property

        Public ReadOnly Property harmonisedlist As List(Of ConversionItem)
            Get
                Return Items
            End Get
        End Property

        Public ReadOnly Property CVL As List(Of ConversionItem)
            Get
                Return Items
            End Get
        End Property

        Public Sub Initialise(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Sub CV(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        ''' <summary>
        ''' With an argument, cvk replaces the list; the overload without one returns it.
        ''' </summary>
        Public Sub cvk(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function cvk() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub CreateListConversion(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Sub SetConversionFromList(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetRules() As List(Of ConversionItem)
            Return Items
        End Function

        Public Function cvj() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub cvm(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Sub SetNewList(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        Public Function GetListOfConvertibleUnits() As List(Of ConversionItem)
            Return Items
        End Function

        Public Sub SetRules(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        ''' <summary>
        ''' Public like the other setters and does the same plain replacement; nothing in this class
        ''' checks who calls it.
        ''' </summary>
        Public Sub SetExtraUnitList_Must_Be_Called_From_Derived(ByVal value As List(Of ConversionItem))
            Items = value
        End Sub

        ''' <summary>
        ''' The Add methods append to the current list instead of replacing it. Order is kept and
        ''' duplicates are not removed, and a Nothing argument makes List.AddRange throw
        ''' ArgumentNullException.
        ''' </summary>
        Public Sub AddConversionFamily(ByVal value As List(Of ConversionItem))
            Items.AddRange(value)
        End Sub

        ''' <summary>
        ''' Passing the list itself doubles it: three items become six, in the same order.
        ''' </summary>
        Public Sub AddRange(ByVal value As List(Of ConversionItem))
            Items.AddRange(value)
        End Sub

        ' Adds the SI decimal prefix entries to the given list.
        Public Sub AddAllDecimalPrefixes(ByVal value As List(Of ConversionItem))
            ' Unlike the Add methods around it, this writes into the list it is given, not into
            ' Items, unless that list is Items itself. Passing Nothing fails on the AddRange call.
            value.AddRange(ConversionRegistry.GetPrefixItems())
        End Sub

        Public Sub AddConversionItems(ByVal value As List(Of ConversionItem))
            Items.AddRange(value)
        End Sub

        Public Sub Add_ConversionItems(ByVal value As List(Of ConversionItem))
            Items.AddRange(value)
        End Sub

        Public ReadOnly Property ConversionItems As List(Of ConversionItem)
            Get
                Return Items
            End Get
        End Property

        Public ReadOnly Property ExtraUnitList As List(Of ConversionItem)
            Get
                Return Items
            End Get
        End Property

    End Class
End Namespace
