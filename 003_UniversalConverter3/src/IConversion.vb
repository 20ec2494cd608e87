' Declares the contract a conversion provider meets: converting data between named source and
' target choices, listing those choices, setting up and tearing down against a host, and offering
' hooks and flags for saving and opening.
Namespace Conversions
Public Interface IConversion
    ''' <summary>
    ''' The error flag is passed ByRef, so an implementation can report failure through it and still
    ''' return a result.
    ''' </summary>
    Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs() As Object, ByRef [error] As Boolean) As ConversionResult
    Function GetConvertFromList() As String()
    Function GetConvertToList() As String()
    Function GetConversionInfo() As ConversionInfo
    Function DefineOtherArgs() As String()
    Sub Initialize(ByRef host As IConversionHost)
    Sub DeInitialize(ByRef host As IConversionHost)
    ReadOnly Property Name() As String
    ReadOnly Property GetExtraInfo() As String
    ReadOnly Property SupportsSave() As Boolean

    Sub BeforeSave(ByRef request As ConversionRequest, ByVal host As IConversionHost)
    Sub AfterOpen(ByVal request As ConversionRequest, ByVal host As IConversionHost)

    ReadOnly Property OverrideDefaultSave() As Boolean
    ReadOnly Property OverrideDefaultOpen() As Boolean

    ReadOnly Property NeedsInternet() As Boolean
End Interface
End Namespace
