' Defines eight serializable unit-conversion types on top of NumericalConversion. Each constructor
' fills a table of ConversionItem entries, and every Convert call is handed unchanged to the base
' class, which does the arithmetic. Each entry pairs a string-table name with either a fixed
' number or a lambda of x, usually plus a second looked-up string. GetConversionInfo packages the
' type's Name, a description string and the display names built by
' ConversionItem.BuildDisplayNames into a fresh ConversionPair, and six of the eight types also
' preselect an entry by its trimmed unit name. The other IConversion members return fixed values
' or do nothing, so the item table is the only state, and it is complete once the constructor
' returns.
Namespace Conversions

    ''' <summary>
    ''' Its table has one fixed entry with factor 1 followed by whatever
    ''' ConversionRegistry.GetPrefixItems returns, so its contents depend on the registry at
    ''' construction time.
    ''' </summary>
    <Serializable()> Public NotInheritable Class SIPrefixes
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()

            ' The single own entry is stored first. The AddRange below relies on
            ' GetConversionItems returning this same list, so that the prefix entries land after
            ' it and this entry stays first in the display lists.
            SetConversionItems(New List(Of ConversionItem) From {
                New ConversionItem(StringTable.LookupString(73652549), 1, StringTable.LookupString(73652565))
            })

            ' AddRange does not filter anything, so a registry item whose name matches the entry
            ' above would appear twice in both the from and to lists.
            GetConversionItems().AddRange(ConversionRegistry.GetPrefixItems())
        End Sub

        ''' <summary>
        ''' Overloads plus the Implements clause bind IConversion.Convert to the base conversion.
        ''' All six arguments pass through unchanged, including the ByRef wasHandled flag, so
        ''' whatever the base sets reaches the caller.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        ''' <summary>
        ''' The getter runs StringTable.LookupString on every read rather than caching, so the name
        ''' follows whatever the table returns at that moment.
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73652582)
            End Get
        End Property

        ''' <summary>
        ''' Builds a new ConversionPair on each call, with Name as source, a second looked-up string
        ''' as target, and the from-list as options. SetItem is not called here, so this conversion
        ''' offers no preselected entry.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73652592)

            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            Return returnVal
        End Function

        ''' <summary>
        ''' Display names are built from the current item list, so they include the registry
        ''' prefixes appended in the constructor, in list order.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' The to-list is the same array as the from-list, so any entry can be chosen on either
        ''' side, including the same one twice.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        ''' <summary>
        ''' There is nothing to prepare because the table is complete after construction. The ByRef
        ''' host reference is neither read nor replaced.
        ''' </summary>
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        ''' <summary>
        ''' Returns an empty string rather than Nothing, so a caller can display it without a null
        ''' check.
        ''' </summary>
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' True here and False in both override flags below means saving is offered while open and
        ''' save stay with the host's default handling. BeforeSave and AfterOpen are empty hooks.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub

        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' Every value comes from constants, the string table or the registry, so no network access
        ''' is involved.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Returns Nothing rather than an empty array, so a caller must test for Nothing before
        ''' reading a length or looping over extra arguments.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function
        ''' <summary>
        ''' Initialize acquired nothing, so there is nothing to release.
        ''' </summary>
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Do nothing
        End Sub

    End Class
    ''' <summary>
    ''' Five entries with fixed factors: 1, 2π, 4π used twice under two different names, and a small
    ''' decimal constant. Unlike the prefix type, its constructor calls no registry lookup.
    ''' </summary>
    <Serializable()>
    Public NotInheritable Class SolidAngle
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()


            ' The π factors are computed when the object is built: 2 * Math.PI ≈ 6.2832 and 4 *
            ' Math.PI ≈ 12.566. The three π entries pass Nothing as their third argument, while
            ' the first and last entries pass a looked-up string.
            SetConversionItems(New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73652144), 1, StringTable.LookupString(73652160)),
            New ConversionItem(StringTable.LookupString(73652170), 2 * Math.PI, Nothing),
            New ConversionItem(StringTable.LookupString(73652187), 4 * Math.PI, Nothing),
            New ConversionItem(StringTable.LookupString(73652200), 4 * Math.PI, Nothing),
            New ConversionItem(StringTable.LookupString(73652218), 0.00030461741978670857, StringTable.LookupString(73651990))
        })
        End Sub

        ''' <summary>
        ''' Delegates unchanged to NumericalConversion, so this type adds no handling of its own and
        ''' wasHandled is set only by the base.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        ''' <summary>
        ''' Looked up on every read, and also used as the source name in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73651994)
            End Get
        End Property
        ''' <summary>
        ''' Same packaging as the other types, plus a default item.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73652020)
            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            ' List.Find scans in order and returns the first entry whose trimmed unit name equals
            ' the looked-up string, or Nothing when none match. If the names in the table change,
            ' no default is set and no error is raised.
            returnVal.SetItem(GetConversionItems().Find(Function(x As ConversionItem) (x.GetUnit().GetName().Trim = StringTable.LookupString(73651326))))
            Return returnVal
        End Function
        ''' <summary>
        ''' Names come from the five constructor entries in the order they were listed.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' Both sides share one list, so pairs such as 2π to 4π and back are both available.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        ''' <summary>
        ''' No setup is needed beyond the constructor.
        ''' </summary>
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Saving is allowed, and the host's default open and save paths apply because both
        ''' override flags below are False.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub
        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' Works offline: the only inputs are the numeric literals, π and string-table lookups.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Callers receive Nothing, not an empty array, so no extra argument fields are defined for
        ''' this conversion.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function
        ''' <summary>
        ''' Nothing to tear down, because Initialize set nothing up.
        ''' </summary>
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Do nothing
        End Sub
    End Class
    ''' <summary>
    ''' Two entries: one with the fixed factor 10, and one defined by a pair of functions instead of
    ''' a factor.
    ''' </summary>
    <Serializable>
    Public NotInheritable Class Sound
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()

            ' The second entry takes two functions that undo each other. Math.Log is the natural
            ' logarithm, so ln 10 ≈ 2.302585: x * 20 / ln 10 maps 1 to about 8.6859, and 8.6859 *
            ' ln 10 / 20 maps it back to 1. Both are linear, so 0 stays 0 and negative inputs stay
            ' negative.
            Dim lstInit As New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73651591), 10, StringTable.LookupString(73585434)),
            New ConversionItem(StringTable.LookupString(73651593), Function(x) x * 20 / (Math.Log(10)), Function(x) x * (Math.Log(10)) / 20, StringTable.LookupString(73651613))
        }
            ' The list is built in a local first and then handed over in one call.
            SetConversionItems(lstInit)

            ' Searches the stored items with a one-element key array holding the same string-table
            ' key as the first entry's name.
            ConversionRegistry.FindItem(GetConversionItems(), New String() {StringTable.LookupString(73651591)})
        End Sub

        ''' <summary>
        ''' Any special handling of the function-based entry happens inside the base Convert, which
        ''' receives every argument as given.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73651623)
            End Get
        End Property
        ''' <summary>
        ''' No SetItem call is made here, so the resulting pair carries no preselected entry.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73651627)
            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            Return returnVal
        End Function
        ''' <summary>
        ''' Yields two display names, one per constructor entry.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' Both sides list the same two entries, so the function-based entry can be the source or
        ''' the target.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Save is supported through the host's default path, because neither override flag is set.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub
        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' No network is needed, since both entries are computed from constants and Math.Log.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Define no additional arguments
            Return Nothing
        End Function
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Not needed
        End Sub
    End Class
    ''' <summary>
    ''' Fourteen entries: five fixed factors and nine lambdas of the form k / x. Such a lambda is
    ''' its own inverse: with k = 1000, x = 4 gives 250 and 250 gives back 4. An input of 0 divides
    ''' by zero, and a tiny x with a large k such as 3600000000 gives a very large result.
    ''' </summary>
    <Serializable>
    Public NotInheritable Class SpecificEnergyMass
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()

            ' The fixed factors form consistent pairs. Each pair shares a second string and has
            ' the same ratio: 4186.8 / 4184.000000005 ≈ 1.000669 and 2326 / 2324.444444445 ≈
            ' 1.000669. Across pairs, 4186.8 / 2326 = 1.8 and 4184.000000005 / 2324.444444445 ≈
            ' 1.8. The reciprocal lambdas reuse these four constants as numerators, so changing
            ' one constant means changing its matching lambda and partners too.
            SetConversionItems(New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73658693), 1, StringTable.LookupString(73658706)),
            New ConversionItem(StringTable.LookupString(73650893), 4186.8, StringTable.LookupString(73650917)),
            New ConversionItem(StringTable.LookupString(73650922), 4184.000000005, StringTable.LookupString(73650917)),
            New ConversionItem(StringTable.LookupString(73650690), 2326, StringTable.LookupString(73650719)),
            New ConversionItem(StringTable.LookupString(73650733), 2324.444444445, StringTable.LookupString(73650719)),
            New ConversionItem(StringTable.LookupString(73650746), Function(x) 1 / x, StringTable.LookupString(73650775)),
            New ConversionItem(StringTable.LookupString(73650779), Function(x) 1000 / x, StringTable.LookupString(73650812)),
            New ConversionItem(StringTable.LookupString(73651073), Function(x) 4186.8 / x, StringTable.LookupString(73651097)),
            New ConversionItem(StringTable.LookupString(73651118), Function(x) 4184.000000005 / x, StringTable.LookupString(73651097)),
            New ConversionItem(StringTable.LookupString(73651142), Function(x) 2326 / x, StringTable.LookupString(73651155)),
            New ConversionItem(StringTable.LookupString(73651169), Function(x) 2324.444444445 / x, StringTable.LookupString(73651155)),
            New ConversionItem(StringTable.LookupString(73651198), Function(x) 5918352.5016 / x, StringTable.LookupString(73650962)),
            New ConversionItem(StringTable.LookupString(73650997), Function(x) 2647795500 / x, StringTable.LookupString(73651025)),
            New ConversionItem(StringTable.LookupString(73651050), Function(x) 3600000000 / x, StringTable.LookupString(73650307))
        })

            ' Searches the stored items with a one-element key array holding the same key as the
            ' first entry's name.
            ConversionRegistry.FindItem(GetConversionItems(), New String() {StringTable.LookupString(73658693)})
        End Sub

        ''' <summary>
        ''' Passes straight through, including to the reciprocal entries, which the base evaluates
        ''' as lambdas.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73650340)
            End Get
        End Property
        ''' <summary>
        ''' Builds the pair and preselects an entry by name.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73650361)
            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            ' Find returns the first entry whose trimmed unit name matches, or Nothing when none
            ' does, which leaves the pair without a default.
            returnVal.SetItem(GetConversionItems().Find(Function(x As ConversionItem) (x.GetUnit().GetName().Trim = StringTable.LookupString(73650640))))
            Return returnVal
        End Function
        ''' <summary>
        ''' Produces fourteen names in constructor order: fixed factors first, then the reciprocal
        ''' forms.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' Reciprocal and fixed-factor entries appear on both sides, so either kind can be the
        ''' source or the target.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Saving is allowed and goes through the host's default handling.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub

        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' Purely local arithmetic on literals, with no network access.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Define no additional arguments
            Return Nothing
        End Function
        ''' <summary>
        ''' Nothing was set up in Initialize, so there is nothing to undo.
        ''' </summary>
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Do nothing
        End Sub
    End Class
    ''' <summary>
    ''' Thirteen entries: nine fixed factors followed by four reciprocal lambdas of the form k / x,
    ''' each of which is its own inverse and divides by zero at x = 0.
    ''' </summary>
    <Serializable>
    Public NotInheritable Class SpecificEnergyVolume
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()

            ' 4186800.000482 is exactly 1000 times 4186.800000482, matching the 1 and 1000 pair at
            ' the top of the list. 37258.945807808 and 37234.028198186 share a second string and
            ' differ by a ratio of about 1.000669. Keep these relations intact when editing a
            ' constant.
            SetConversionItems(New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73650651), 1, StringTable.LookupString(73650675)),
            New ConversionItem(StringTable.LookupString(73650439), 1000, StringTable.LookupString(73650449)),
            New ConversionItem(StringTable.LookupString(73650468), 4186.800000482, StringTable.LookupString(73650503)),
            New ConversionItem(StringTable.LookupString(73650518), 4186800.000482, StringTable.LookupString(73650546)),
            New ConversionItem(StringTable.LookupString(73649793), 3725894617.319, StringTable.LookupString(73649816)),
            New ConversionItem(StringTable.LookupString(73649833), 23207984510, StringTable.LookupString(73649857)),
            New ConversionItem(StringTable.LookupString(73649874), 37258.945807808, StringTable.LookupString(73649908)),
            New ConversionItem(StringTable.LookupString(73649915), 37234.028198186, StringTable.LookupString(73649908)),
            New ConversionItem(StringTable.LookupString(73649693), 67066.103121738, StringTable.LookupString(73649706)),
            New ConversionItem(StringTable.LookupString(73649721), Function(x) 1 / x, StringTable.LookupString(73649745)),
            New ConversionItem(StringTable.LookupString(73649765), Function(x) 1000 / x, StringTable.LookupString(73649783)),
            New ConversionItem(StringTable.LookupString(73649786), Function(x) 709175035.869 / x, StringTable.LookupString(73650079)),
            New ConversionItem(StringTable.LookupString(73650093), Function(x) 699473571.46 / x, StringTable.LookupString(73650079))
        })

            ' Searches with a one-element key array holding the same key as the first entry's
            ' name.
            ConversionRegistry.FindItem(GetConversionItems(), New String() {StringTable.LookupString(73650651)})
        End Sub

        ''' <summary>
        ''' Delegates unchanged, so the fixed and reciprocal entries are both handled by the base
        ''' class.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73650123)
            End Get
        End Property
        ''' <summary>
        ''' Builds the pair and preselects an entry.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73650154)
            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            ' The trimmed unit name must equal the looked-up string exactly. With no match, Find
            ' returns Nothing and the pair has no default entry.
            returnVal.SetItem(GetConversionItems().Find(Function(x As ConversionItem) (x.GetUnit().GetName().Trim = StringTable.LookupString(73649165))))
            Return returnVal
        End Function
        ''' <summary>
        ''' Gives thirteen names, with the four reciprocal entries last.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' Both sides share the same thirteen names.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Saving uses the host's default path, because both override flags below are False.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub

        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' All values are literals or string lookups, so no network is needed.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Define no additional arguments
            Return Nothing
        End Function
        ''' <summary>
        ''' Nothing to release, because Initialize acquired nothing.
        ''' </summary>
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Do nothing
        End Sub
    End Class
    ''' <summary>
    ''' Eighteen entries, all with fixed factors and no lambdas. The first two entries share the
    ''' factor 1 but use different names and second strings.
    ''' </summary>
    <Serializable>
    Public NotInheritable Class SpecificHeatCapacity
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()

            ' Most factors are either 4186.800000009 or 4184, and five second strings are each
            ' shared by one 4186.800000009 entry and one 4184 entry, a ratio of about 1.000669.
            ' The last entry uses 4186.800000482, which differs from 4186.800000009 only past the
            ' sixth decimal place.
            SetConversionItems(New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73649168), 1, StringTable.LookupString(73649199)),
            New ConversionItem(StringTable.LookupString(73649216), 1, StringTable.LookupString(73649240)),
            New ConversionItem(StringTable.LookupString(73649267), 1000, StringTable.LookupString(73649551)),
            New ConversionItem(StringTable.LookupString(73649568), 4186.800000009, StringTable.LookupString(73649595)),
            New ConversionItem(StringTable.LookupString(73649624), 4186.800000009, StringTable.LookupString(73649651)),
            New ConversionItem(StringTable.LookupString(73649424), 4184, StringTable.LookupString(73649595)),
            New ConversionItem(StringTable.LookupString(73649451), 4186.800000009, StringTable.LookupString(73649494)),
            New ConversionItem(StringTable.LookupString(73649527), 4184, StringTable.LookupString(73649494)),
            New ConversionItem(StringTable.LookupString(73648786), 4186.800000009, StringTable.LookupString(73648828)),
            New ConversionItem(StringTable.LookupString(73648851), 4184, StringTable.LookupString(73648828)),
            New ConversionItem(StringTable.LookupString(73648893), 9.80665, StringTable.LookupString(73648667)),
            New ConversionItem(StringTable.LookupString(73648708), 5.380320456, StringTable.LookupString(73648740)),
            New ConversionItem(StringTable.LookupString(73649025), 4186.800000009, StringTable.LookupString(73649049)),
            New ConversionItem(StringTable.LookupString(73649080), 4184, StringTable.LookupString(73649049)),
            New ConversionItem(StringTable.LookupString(73649104), 4186.800000009, StringTable.LookupString(73649128)),
            New ConversionItem(StringTable.LookupString(73648911), 4184, StringTable.LookupString(73649128)),
            New ConversionItem(StringTable.LookupString(73648935), 2326.00000016, StringTable.LookupString(73648959)),
            New ConversionItem(StringTable.LookupString(73648990), 4186.800000482, StringTable.LookupString(73649001))
        })

            ' Unlike the single-key FindItem used by the other types, this passes a one-element
            ' group key array plus the name keys of both factor-1 entries.
            ConversionRegistry.FindItemInGroups(GetConversionItems(), New String() {StringTable.LookupString(73540413)}, New String() {StringTable.LookupString(73649168), StringTable.LookupString(73649216)})
        End Sub

        ''' <summary>
        ''' All eighteen fixed-factor entries are converted by the base class.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73648264)
            End Get
        End Property
        ''' <summary>
        ''' Builds the pair and preselects an entry.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73648301)
            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            ' Find stops at the first entry with a matching trimmed name, so if two entries ever
            ' resolved to the same name, the earlier one in the constructor list would win.
            returnVal.SetItem(GetConversionItems().Find(Function(x As ConversionItem) (x.GetUnit().GetName().Trim = StringTable.LookupString(73648230))))
            Return returnVal
        End Function
        ''' <summary>
        ''' Eighteen display names, in constructor order.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' The to-list is the same as the from-list, so entries sharing a factor can be chosen
        ''' against each other.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Saving is supported with the host's default handling.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub
        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' No network access, since every factor is a literal.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Define no additional arguments
            Return Nothing
        End Function
        ''' <summary>
        ''' Nothing to release after use.
        ''' </summary>
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Not needed
        End Sub
    End Class
    ''' <summary>
    ''' Five fixed-factor entries, ranging from 1 up to 888680000. Its constructor makes no registry
    ''' lookup.
    ''' </summary>
    <Serializable>
    Public NotInheritable Class SpecificLength
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()

            ' The last entry passes Nothing for its third argument, while the other four pass a
            ' looked-up string.
            SetConversionItems(New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73648253), 1, StringTable.LookupString(73648522)),
            New ConversionItem(StringTable.LookupString(73648542), 590500000, StringTable.LookupString(73648553)),
            New ConversionItem(StringTable.LookupString(73648563), 10, StringTable.LookupString(73648585)),
            New ConversionItem(StringTable.LookupString(73648605), 1000, StringTable.LookupString(73648631)),
            New ConversionItem(StringTable.LookupString(73648633), 888680000, Nothing)
        })
        End Sub

        ''' <summary>
        ''' Passes every argument through to the base conversion unchanged.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73648399)
            End Get
        End Property
        ''' <summary>
        ''' Builds the pair and preselects an entry.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73648421)
            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            ' If no trimmed unit name equals the looked-up string, Find returns Nothing and the
            ' pair has no default entry.
            returnVal.SetItem(GetConversionItems().Find(Function(x As ConversionItem) (x.GetUnit().GetName().Trim = StringTable.LookupString(73647633))))
            Return returnVal
        End Function
        ''' <summary>
        ''' Five names, in the order listed in the constructor.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' The same five names are offered as targets.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Saving is allowed, while open and save stay with the host's defaults.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub

        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' All factors are literals, so no network is needed.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Define no additional arguments
            Return Nothing
        End Function
        ''' <summary>
        ''' No teardown is needed.
        ''' </summary>
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Do nothing
        End Sub
    End Class
    ''' <summary>
    ''' Five fixed-factor entries. Two of them, 4184 and 4186.8, share one second string.
    ''' </summary>
    <Serializable>
    Public NotInheritable Class SpecificPower
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()
            MyBase.New()


            ' 4186.8 / 4184 ≈ 1.000669, the same ratio as the paired entries in the energy tables
            ' above. The two repeating-decimal constants are Double literals written to about 16
            ' significant digits, close to what a Double can hold, so extra digits would change
            ' nothing.
            SetConversionItems(New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73659253), 1, StringTable.LookupString(73658497)),
            New ConversionItem(StringTable.LookupString(73647652), 0.6461111111111111, StringTable.LookupString(73647665)),
            New ConversionItem(StringTable.LookupString(73647702), 4184, StringTable.LookupString(73647733)),
            New ConversionItem(StringTable.LookupString(73648008), 4186.8, StringTable.LookupString(73647733)),
            New ConversionItem(StringTable.LookupString(73648047), 1.1622222222222223, StringTable.LookupString(73648079))
        })

            ' Searches with a one-element key array holding the same key as the first entry's
            ' name.
            ConversionRegistry.FindItem(GetConversionItems(), New String() {StringTable.LookupString(73659253)})
        End Sub

        ''' <summary>
        ''' Delegates unchanged, so wasHandled and the result both come from the base class.
        ''' </summary>
        Public Overloads Function Convert(oConvFrom As IConversionHost, cFrom As Object, cTo As Object, cVal As Object, extraArgs() As Object, ByRef wasHandled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(oConvFrom, cFrom, cTo, cVal, extraArgs, wasHandled)
        End Function
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73648110)
            End Get
        End Property
        ''' <summary>
        ''' Builds the pair and preselects an entry.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim returnVal As New ConversionPair
            Dim strDescrip As String = StringTable.LookupString(73648123)
            returnVal.SetSourceName(Me.Name)
            returnVal.SetTargetName(strDescrip)
            returnVal.SetOptions(GetConvertFromList.ToList)
            ' Find returns the first entry whose trimmed unit name matches, or Nothing if none
            ' does, which leaves the pair with no default.
            returnVal.SetItem(GetConversionItems().Find(Function(x As ConversionItem) (x.GetUnit().GetName().Trim = StringTable.LookupString(73647573))))
            Return returnVal
        End Function
        ''' <summary>
        ''' Five names, in constructor order.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversionItems())
        End Function
        ''' <summary>
        ''' Source and target choices are identical, so any pair of the five entries can be
        ''' selected.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        Public Sub Initialize(ByRef assignedTo As IConversionHost) Implements IConversion.Initialize
            'Do nothing
        End Sub
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Saving is supported through the host's default handling.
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
        Public Sub BeforeSave(ByRef cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.BeforeSave
            'Do nothing
        End Sub

        Public Sub AfterOpen(cr As ConversionRequest, assignedTo As IConversionHost) Implements IConversion.AfterOpen
            'Do nothing
        End Sub
        ''' <summary>
        ''' Only literals and string lookups are involved, with no network access.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Define no additional arguments
            Return Nothing
        End Function
        ''' <summary>
        ''' Nothing to undo, because Initialize set nothing up.
        ''' </summary>
        Public Sub DeInitialize(ByRef assignedTo As IConversionHost) Implements IConversion.DeInitialize
            'Do nothing
        End Sub
    End Class
End Namespace
