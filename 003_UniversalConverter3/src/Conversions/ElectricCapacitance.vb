' Sets up six units for the ElectricCapacitance conversion and registers one of them as the
' display unit, leaving the converting to NumericalConversion. The rows are collected locally,
' added through one AddRange call, and only then is harmonisedlist handed to ConversionRegistry.
' GetConvertFromList, GetConvertToList and GetConversionInfo all read harmonisedlist, so the
' source and target lists are identical. The other IConversion members return fixed values or do
' nothing.
Namespace Conversions
''' <summary>
''' Serializable applies to the inherited state only, since this class declares no fields.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricCapacitance
    Inherits NumericalConversion
    Implements IConversion

#Region "      Declarations"
    Public Sub New()
        Dim tmp As New List(Of ConversionItem)

        ' Two rows start at factor 1.0; this first row's label id is the one later passed to
        ' RegisterDisplayUnits.
        tmp.Add(New ConversionItem(StringTable.LookupString(73541276), 1.0, CType(StringTable.LookupString(73541280), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73541289), 1.0, CType(StringTable.LookupString(73541316), Unit)))
        ' The 1e9 and 1.112650056E-12 factors here recur in the two rows after the blank line,
        ' with different labels and Unit lookups.
        tmp.Add(New ConversionItem(StringTable.LookupString(73541327), 1000000000.0, CType(StringTable.LookupString(73541341), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73541344), 1.112650056E-12, CType(StringTable.LookupString(73541360), Unit)))

        ' These two Unit lookups use the same ids as two rows in ElectricCharge, so a change to
        ' those StringTable entries affects both conversions.
        tmp.Add(New ConversionItem(StringTable.LookupString(73541371), 1000000000.0, CType(StringTable.LookupString(73541148), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73541159), 1.112650056E-12, CType(StringTable.LookupString(73541176), Unit)))

        AddRange(tmp)
        ' Runs after AddRange; the registered id matches the first row's label, which has factor
        ' 1.0.
        ConversionRegistry.RegisterDisplayUnits(harmonisedlist, {StringTable.LookupString(73541276)})
    End Sub

    ''' <summary>
    ''' Forwards all arguments unchanged to NumericalConversion.Convert; supressErrDisp stays ByRef,
    ''' so what the base writes back reaches the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal parentOption As IConversionHost, ByVal userInput As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs() As Object, ByRef supressErrDisp As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(parentOption, userInput, convertFrom, convertTo, otherArgs, supressErrDisp)
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73541187)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim i As New ConversionPair
        Dim description As String = StringTable.LookupString(73541222)
        i.SetSourceName(Name)
        i.SetTargetName(description)
        i.SetOptions(GetConvertFromList.ToList)
        ' Find stops at the first row whose trimmed Unit name matches, or yields Nothing, and that
        ' result is passed to SetItem as it is.
        i.SetItem(harmonisedlist.Find(Function(item) item.GetUnit().Name.Trim = StringTable.LookupString(73575699)))
        Return i
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(harmonisedlist)
    End Function

    ''' <summary>
    ''' Reuses the source list, so both directions offer the same six entries.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef ParentOption As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Saving is supported, and the host's default open and save paths are kept because both
    ''' override flags are False.
    ''' </summary>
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

    Public Sub BeforeSave(ByRef userInput As ConversionRequest, ByVal parentOption As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal parentOption As ConversionRequest, ByVal parentForm As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Returns Nothing instead of an empty array when there are no extra arguments.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef ParentOption As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region


End Class
End Namespace
