'------------------------------------------------------------------------------
' The service contract of the LorroNex stats server, in the form a service reference
' generates. The client builds its channel from IStatsService with a ChannelFactory.
'------------------------------------------------------------------------------

Namespace StatsServer

    <System.Runtime.Serialization.DataContractAttribute(Name:="StatsControlObj", [Namespace]:="http://schemas.datacontract.org/2004/07/StatsServer"),
     System.SerializableAttribute()>
    Partial Public Class StatsControlObj
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject

        ''' <summary>
        ''' Kept out of binary serialization because of the Serializable attribute on the class; the
        ''' data contract serializer reaches this value through the ExtensionData property instead.
        ''' </summary>
        <System.NonSerializedAttribute()>
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' Holds members that arrive from the server but are not declared on this class, so they
        ''' are kept when the object is sent back.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The configuration name is what a client endpoint's contract setting has to match for this
    ''' interface to be found in configuration.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="StatsServer.IStatsService")>
    Public Interface IStatsService

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IStatsService/StartService", ReplyAction:="http://tempuri.org/IStatsService/StartServiceResponse")>
        Function StartService(ByVal apiKey As String) As StatsControlObj

        ''' <summary>
        ''' The single Stream parameter forms the message body, so the collected data is sent as raw
        ''' content, not as serialized members.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IStatsService/StopService", ReplyAction:="http://tempuri.org/IStatsService/StopServiceResponse")>
        Sub StopService(ByVal data As System.IO.Stream)
    End Interface
End Namespace
