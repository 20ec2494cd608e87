' Stand-in for the LorroNex stats server. It hosts IStatsService on a loopback address
' (BasicHttpBinding, streamed): StartService answers a control object for any non-empty key,
' StopService reads the uploaded StatsData and prints what it holds.
Imports System.IO
Imports System.ServiceModel
Imports System.Xml.Serialization
Imports LorroNex

Public Class StandInStatsService
    Implements LorroNex.StatsServer.IStatsService

    ''' <summary>
    ''' The last upload received, for a caller that hosts the server in its own process.
    ''' </summary>
    Public Shared Property LastUpload As StatsData

    Public Function StartService(apiKey As String) As LorroNex.StatsServer.StatsControlObj Implements LorroNex.StatsServer.IStatsService.StartService
        Console.WriteLine("StartService: key " & apiKey)
        If String.IsNullOrWhiteSpace(apiKey) Then Return Nothing
        Return New LorroNex.StatsServer.StatsControlObj
    End Function

    Public Sub StopService(data As Stream) Implements LorroNex.StatsServer.IStatsService.StopService
        Dim d = CType(New XmlSerializer(GetType(StatsData)).Deserialize(data), StatsData)
        LastUpload = d
        Console.WriteLine(Describe(d))
    End Sub

    Public Shared Function Describe(d As StatsData) As String
        Dim w As New StringWriter
        w.WriteLine("StopService: key {0}, computer {1}, version {2}, session {3:u} to {4:u}", d.APIKey, d.ComputerID, d.Version, d.SessionStartTime, d.SessionEndTime)
        For Each l In d.EventLogs
            Dim evs = If(l.Events, New List(Of [Event]))
            w.WriteLine("  event log '{0}': {1}", l.Name, String.Join(", ", evs.GroupBy(Function(e) e.Type).Select(Function(g) g.Count() & " " & g.Key.ToString)))
            For Each e In evs
                w.WriteLine("    {0} {1}: {2}", e.Type, e.Name, e.Description)
            Next
        Next
        For Each t In d.DataTrackers
            w.WriteLine("  tracker '{0}' ({1}): {2}", t.Name, t.Type, String.Join(", ", If(t.Items, New List(Of Statistic)).Select(Function(s) s.Name)))
        Next
        For Each f In d.FeatureTrackers
            w.WriteLine("  feature '{0}': {1:T} to {2:T}", f.Name, f.StartTime, f.EndTime)
        Next
        For Each f In d.Forms
            w.WriteLine("  form '{0}' {1}x{2}, screenshot {3} bytes", f.Name, f.Size.Width, f.Size.Height, If(f.Screenshot Is Nothing, 0, f.Screenshot.Length))
        Next
        For Each c In d.Controls
            w.WriteLine("  control '{0}' on '{1}'", c.Name, c.ParentForm.Name)
        Next
        For Each c In d.ClickEvents
            w.WriteLine("  click: {0} at ({1},{2})", c.NameInterpretted, c.HorizontalPosition, c.VerticalPosition)
        Next
        For Each a In If(d.AbnormalTerminations, New List(Of AbnormalTermination))
            w.WriteLine("  termination at {0:u}: {1}", a.TimeStamp, a.Reason)
        Next
        Dim env = d.EnvironmentInfo
        w.Write("  environment: {0} ({1}), {2} x {3}, {4} MB, UI {5}, formats {6}, screen {7}x{8}",
                env.OperatingSystem.OSName, env.OperatingSystem.Version, env.ProcessorCount, env.ProcessorArchitecture,
                env.TotalPhysicalMemory \ (1024UL * 1024UL), env.UILanguage, env.FormatsLanguage, env.ScreenDimensions.Width, env.ScreenDimensions.Height)
        Return w.ToString
    End Function
End Class

Public Module Program

    ''' <summary>
    ''' Opens the service at the address, e.g. http://127.0.0.1:8731/StatsService.svc.
    ''' </summary>
    Public Function Start(address As String) As ServiceHost
        Dim binding As New BasicHttpBinding With {.TransferMode = TransferMode.Streamed, .MaxReceivedMessageSize = Integer.MaxValue}
        Dim host As New ServiceHost(GetType(StandInStatsService), New Uri(address))
        host.AddServiceEndpoint(GetType(LorroNex.StatsServer.IStatsService), binding, "")
        host.Open()
        Return host
    End Function

    Sub Main(args As String())
        Dim address = If(args.Length > 0, args(0), "http://127.0.0.1:8731/StatsService.svc")
        Using host = Start(address)
            Console.WriteLine("Stats server listening on " & address & " (Ctrl+C stops it)")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Module
