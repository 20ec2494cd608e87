' Sets up a two-unit numeric conversion, One at factor 1 and shu at 10000000000, and hands all
' conversion work to NumericalConversion. The constructor stores the items before passing them to
' ConversionRegistry.ModifyProperty. Both drop-down lists come from that one item list, and the
' info pair carries an empty help text.
Imports Universal_Converter_3.ConversionItem

Namespace Conversions
<System.Serializable> Public NotInheritable Class PhotonFlux : Inherits NumericalConversion : Implements IConversion

    Public Sub New()
        ' The factor ratio of shu to One is 10000000000 / 1 = 1E10, so the two entries sit ten
        ' orders of magnitude apart.
        Me.SetConversionItems(New List(Of ConversionItem) From {New ConversionItem("One", 1 _
        , CType("One", Unit)), _
                New ConversionItem("shu", 10000000000 _
        , CType("shu", Unit))})

        ' Runs after SetConversionItems because it is handed the list that call stored. Here it
        ' gets a single name array rather than two.
        ConversionRegistry.ModifyProperty(GetConversionItems, New String() {"shu"})
    End Sub



    Public Function Convert(info As IConversionHost, _from As Object, _frmt As Object, _into As Object, _otherArgs As Object(), ByRef IsInvalid As Boolean) As ConversionResult Implements IConversion.Convert
        ' Passes every argument, including IsInvalid by reference, straight to
        ' NumericalConversion.Convert.
        Return MyBase.Convert(info, _from, _frmt, _into, _otherArgs, IsInvalid)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Photon Flux"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        GetConversionInfo = New ConversionPair
        ' An empty help string leaves the target-name slot of the info pair blank.
        Dim strHelp As String = ""

        With GetConversionInfo
            .SetSourceName(Me.Name)
            .SetTargetName(strHelp)
            .SetOptions(GetConvertFromList.ToList)
        End With
    End Function
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetConversionItems)
    End Function
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Reuses the source list, so One and shu can each be chosen as source or target.
        Return Me.GetConvertFromList
    End Function


    ''' <summary>
    ''' Initialize and DeInitialize are both empty because this conversion touches no form controls.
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
