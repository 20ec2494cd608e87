Imports System.Windows.Forms
Imports System.ServiceModel

''' <summary>
''' Represents a LorroNex object.  Used to start the service
''' </summary>
Public Class StatsService

    Private server As StatsServer.IStatsService 'Our global interface to the server
    Private apiKey As String
    Private startTime As Date
    Private serviceStarted As Boolean = False
    Private ev As New EventLog("Abnormal Terminations")
    Public Property ClickTrackingEnabled As Boolean = True

    ''' <summary>
    ''' Connects to the WCF service
    ''' </summary>
    Private Sub ConnectServiceViaChannelFactory()
        '' 5/1/2016 - Enabled SSL connection 
        ' The address is a setting that the caller's config may override; http needs no security.
        Dim address = My.Settings.StatsServiceAddress
        Dim binding = CreateStreamingBinding()
        If New Uri(address).Scheme = Uri.UriSchemeHttp Then binding.Security.Mode = BasicHttpSecurityMode.None
        server = CreateServiceProxy(Of StatsServer.IStatsService)(binding, address)
    End Sub

    ''' <summary>
    ''' Creates a service with the proper binding
    ''' </summary>
    Private Function CreateServiceProxy(Of T)(binding As BasicHttpBinding, address As String) As T
        ' A new factory and channel are built on every call, so each StartService gets a fresh
        ' proxy.
        Dim factory As New ChannelFactory(Of T)(binding, New EndpointAddress(address))
        Return factory.CreateChannel()
    End Function

    ''' <summary>
    ''' Creates a streaming binding
    ''' </summary>
    Private Function CreateStreamingBinding() As BasicHttpBinding
        ' Screenshots make payloads large. The maximum quotas stop the message being rejected
        ' for size, and the 20-minute send timeout allows for slow uploads.
        Dim binding = New BasicHttpBinding() With {
            .TransferMode = TransferMode.Streamed,
            .MaxReceivedMessageSize = Integer.MaxValue,
            .MaxBufferSize = Integer.MaxValue,
            .ReaderQuotas = New Xml.XmlDictionaryReaderQuotas() With {
                .MaxArrayLength = Integer.MaxValue,
                .MaxBytesPerRead = Integer.MaxValue,
                .MaxDepth = Integer.MaxValue,
                .MaxNameTableCharCount = Integer.MaxValue,
                .MaxStringContentLength = Integer.MaxValue
            },
            .SendTimeout = New TimeSpan(0, 20, 0)
        }
        ' Transport security needs an https address. An http address makes the channel factory
        ' throw.
        binding.Security.Mode = BasicHttpSecurityMode.Transport
        Return binding

    End Function

    ''' <summary>
    ''' Starts the service with the supplied api key
    ''' </summary>
    Public Sub StartService(apiKey As String)

        '' Connect to the WCF service
        ConnectServiceViaChannelFactory()

        Me.apiKey = apiKey
        ' startTime is taken before the key is validated, so the time the server call takes
        ' counts toward the session.
        startTime = Date.Now

        'validate api key and get control object
        Dim c As StatsServer.StatsControlObj
        ' Any failure reaching the server leaves serviceStarted False. In that case no filter
        ' or handlers are installed, and StopService does nothing.
        Try
            c = server.StartService(apiKey)
        Catch ex As Exception
            ''display unable to authorize api key
            serviceStarted = False
            Exit Sub
        End Try

        ' A Nothing control object is treated as a rejected key.
        If c Is Nothing Then
            serviceStarted = False
            Exit Sub
        End If

        serviceStarted = True

        If ClickTrackingEnabled = True AndAlso IsWpfApplication() = False Then
            Application.AddMessageFilter(New ClickMessageFilter)
        End If

        'add exception handler to trap non handled exceptions
        AddHandler Application.ThreadException, AddressOf AppThreadException
        ' The handlers are attached only after a successful start, which is why StopService
        ' can rely on serviceStarted.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomainException

        ' Set the Computer ID and the API Key 
        DataStore.APIKey = apiKey
        DataStore.ComputerID = Globals.MD5CalcString(System.Environment.MachineName)

        'add environment info
        DataStore.EnvironmentInfo = InformationRetriever.RetrieveEnvInfo()
    End Sub

    ''' <summary>
    ''' Stops the service
    ''' </summary>
    Public Sub StopService()
        ' Without a successful start, nothing is uploaded.
        If serviceStarted = False Then Exit Sub

        '' Put the new details back into the data store 
        DataStore.SessionStartTime = startTime
        DataStore.SessionEndTime = Date.Now

        'set app version
        DataStore.Version = Globals.ai.Version.ToString

        ' Serialize the StatsData
        Try
            Dim s As System.IO.Stream = Nothing
            SerializeHelper.Serialize(Of StatsData)(s, DataStore)
            ' All failures are swallowed so StopService never throws, because both exception
            ' handlers call it before rethrowing.
            server.StopService(s)
        Catch ex As Exception
            ' do nothing here for now.
        End Try
    End Sub

    Private Sub SetAppVersion(v As Version)
        DataStore.Version = v.ToString
    End Sub

#Region "error handlers"

    private sub AppThreadException(sender as Object, e as Threading.ThreadExceptionEventArgs)
        Dim frm As New AbnormalTermination
        frm.ExceptionInfo = e.Exception.ToString
        frm.TimeStamp = Date.Now
        frm.Reason = e.Exception.Message

        If DataStore.AbnormalTerminations Is Nothing Then
            DataStore.AbnormalTerminations = New List(Of AbnormalTermination) From {frm}
        Else
            DataStore.AbnormalTerminations.Add(frm)
        End If

        ev.LogError(e.Exception.Message, e.Exception.ToString, If(e.Exception.InnerException Is Nothing, "", e.Exception.InnerException.ToString), -1)
        ' The termination record is added before StopService, so it is part of the uploaded
        ' data.
        StopService()

        ' Both handlers are removed before the rethrow so the same crash is not recorded and
        ' sent a second time.
        RemoveHandler Application.ThreadException, AddressOf AppThreadException
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomainException
        Throw e.Exception
    End sub

    Private Sub CurrentDomainException(sender As Object, e As UnhandledExceptionEventArgs)

        'log to eventlog
        Dim err As Exception = CType(e.ExceptionObject, Exception)

        Dim frm As New AbnormalTermination
        frm.ExceptionInfo = err.ToString
        frm.TimeStamp = Date.Now
        frm.Reason = err.Message

        If DataStore.AbnormalTerminations Is Nothing Then
            DataStore.AbnormalTerminations = New List(Of AbnormalTermination) From {frm}
        Else
            DataStore.AbnormalTerminations.Add(frm)
        End If

        ev.LogError(err.Message, err.ToString, If(err.InnerException Is Nothing, "", err.InnerException.ToString), -1)
        ' The record is added before StopService for the same reason as in AppThreadException.
        StopService()

        RemoveHandler Application.ThreadException, AddressOf AppThreadException
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomainException
        Throw CType(e.ExceptionObject, Exception)

    End Sub

#End Region

End Class
