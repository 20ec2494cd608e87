Imports System.Net
Imports System.Net.Sockets
Imports System.ServiceModel

''' <summary>
''' Hosts the stand-in stats server on a free loopback port and points the library at it.
''' </summary>
Public Class StatsServerFixture
    Implements IDisposable

    ''' <summary>
    ''' Field initialisers run in the order they are declared, so Address is set before host is
    ''' started on it. Swapping these two fields would pass Nothing to Start.
    ''' </summary>
    Public ReadOnly Address As String = "http://127.0.0.1:" & FreePort() & "/StatsService.svc"
    Private ReadOnly host As ServiceHost = StatsServerStandIn.Program.Start(Address)

    Public Sub New()
        ' The constructor runs after both initialisers, so the server is already open when the
        ' library is pointed at it.
        SetAddress(Address)
    End Sub

    Public Shared Function FreePort() As Integer
        ' Port 0 asks the system for an unused port. Stopping the listener frees that port for the
        ' host to bind.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>
    ''' Sets the library's address setting, as a caller's config does.
    ''' </summary>
    Public Shared Sub SetAddress(address As String)
        ' The library reads this setting to find the server. The change holds for every later
        ' session in the process, which is why the unreachable-server test puts it back.
        Global.LorroNex.My.MySettings.Default("StatsServiceAddress") = address
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The fixture is disposed once, after all the tests of the class, so the host serves every
        ' test.
        host.Close()
    End Sub
End Class

''' <summary>
''' xUnit creates one StatsServerFixture, hands the same instance to every test of this class, and
''' disposes it when they are done.
''' </summary>
Public Class LorroNexTests
    Implements IClassFixture(Of StatsServerFixture)

    Private ReadOnly server As StatsServerFixture

    Public Sub New(server As StatsServerFixture)
        Me.server = server
    End Sub

    ''' <summary>
    ''' Runs a session around the action and returns what the server received.
    ''' </summary>
    Private Shared Function Session(Optional during As Action = Nothing, Optional clicks As Boolean = False, Optional key As String = "test-key") As StatsData
        ' LastUpload is cleared first, so a session that sends nothing returns Nothing rather than
        ' an earlier test's upload. RefusedOrUnreachableStartUploadsNothing relies on this.
        StatsServerStandIn.StandInStatsService.LastUpload = Nothing
        Dim stats As New StatsService With {.ClickTrackingEnabled = clicks}
        stats.StartService(key)
        If during IsNot Nothing Then during()
        stats.StopService()
        Return StatsServerStandIn.StandInStatsService.LastUpload
    End Function

    <Fact>
    Public Sub SessionUploadsItsDataWhenItStops()
        Dim started = Date.Now
        Dim u = Session()
        Assert.Equal("test-key", u.APIKey)
        ' The computer id is expected to be the MD5 hex of the machine name, computed with the
        ' same Md5Hex as below.
        Assert.Equal(Md5Hex(Environment.MachineName), u.ComputerID)
        ' The start time must lie between one second before the test began and the session's end
        ' time. The margin lets a start time slightly earlier than started still pass.
        Assert.InRange(u.SessionStartTime, started.AddSeconds(-1), u.SessionEndTime)
        Assert.False(String.IsNullOrEmpty(u.Version))
        ' The Abnormal Terminations log is expected even in a session in which nothing failed.
        Assert.Contains(u.EventLogs, Function(l) l.Name = "Abnormal Terminations")
    End Sub

    <Fact>
    Public Sub EventLogRecordsEachKind()
        Dim log As New EventLog("kinds")
        log.LogInformation("i", "info")
        log.LogWarning("w", "warning")
        log.LogError("e", "error", "at X", 7)
        log.LogCustom("c", "custom")
        log.LogEvent(New [Event]("own", "own event", Date.Now, EventType.Warning))
        ' The events must arrive in the order they were logged, because the assertions below
        ' compare positions.
        Dim events = Session().EventLogs.Single(Function(l) l.Name = "kinds").Events
        Assert.Equal({EventType.Info, EventType.Warning, EventType.Error, EventType.Custom, EventType.Warning}, events.Select(Function(e) e.Type).ToArray())
        ' Only LogError passes an error code (7 here). Every other way of logging gives -1.
        Assert.Equal({-1, -1, 7, -1, -1}, events.Select(Function(e) e.ErrorCode).ToArray())
        Assert.Equal("at X", events(2).StackTrace)
    End Sub

    <Fact>
    Public Sub DataTrackerKeepsItsStatistics()
        Dim t As New DataTracker("units")
        t.AddStatistic(New Statistic("metre"))
        t.AddStatistic(New Statistic("foot"))
        ' Constructing a DataTracker puts that very instance into DataStore.DataTrackers; nothing
        ' adds it explicitly.
        Assert.Same(t, DataStore.DataTrackers.Single(Function(d) d.Name = "units"))
        Dim sent = Session().DataTrackers.Single(Function(d) d.Name = "units")
        Assert.Equal({"metre", "foot"}, sent.Items.Select(Function(s) s.Name))
        ' A tracker built from a name alone is expected to have the type Once.
        Assert.Equal(TrackerType.Once, sent.Type)
    End Sub

    <Fact>
    Public Sub FeatureTrackerEntersTheStoreWhenStopped()
        Dim f As New FeatureTracker("export")
        f.StartTracking()
        ' StartTracking alone leaves the tracker out of the store. Only StopTracking adds it, and
        ' the second StopTracking must not add it twice, as Assert.Single checks.
        Assert.DoesNotContain(f, DataStore.FeatureTrackers)
        f.StopTracking()
        f.StopTracking()
        Assert.Single(DataStore.FeatureTrackers, f)
        Dim sent = Session().FeatureTrackers.Single(Function(x) x.Name = "export")
        Assert.InRange(sent.EndTime, sent.StartTime, Date.Now)
    End Sub

    <Fact>
    Public Sub ClicksOnAFormAreRecorded()
        ' The controls are made once the session has started, as under Mono a server call from a
        ' thread that holds a form's synchronization context can wait for its reply until it times out.
        Dim frm As Form = Nothing
        ' The action runs between StartService and StopService, so the whole life of the form
        ' falls inside the session.
        Dim u = Session(Sub()
                            frm = New Form With {.Name = "frmClicks", .Size = New Drawing.Size(300, 200)}
                            Dim btn As New Button With {.Name = "btnGo", .Location = New Drawing.Point(20, 30)}
                            frm.Controls.Add(btn)
                            ' A control on no form (as a context menu's item is) is clicked first.
                            Dim loose As New Panel With {.Name = "loose"}
                            ' Then two left-button-down messages pass through the message loop, and the form closes.
                            AddHandler frm.Shown, Sub()
                                                      PostMessage(loose.Handle, 513)
                                                      PostMessage(btn.Handle, 513)
                                                      PostMessage(btn.Handle, 513)
                                                      ' Closing the form half a second after it is shown
                                                      ' ends Application.Run below. That lets Session
                                                      ' reach StopService.
                                                      Dim closer As New Timer With {.Interval = 500, .Enabled = True}
                                                      AddHandler closer.Tick, Sub() frm.Close()
                                                  End Sub
                            ' Application.Run blocks until the form closes, and meanwhile it pumps
                            ' the posted messages.
                            Application.Run(frm)
                        End Sub, clicks:=True)
        Dim form = u.Forms.Single(Function(x) x.Name = "frmClicks")
        Assert.Equal(300, form.Size.Width)
        ' The decoded screenshot may be as wide as the client area or as the whole window with its
        ' borders; either passes.
        Assert.InRange(Drawing.Image.FromStream(New IO.MemoryStream(form.Screenshot)).Width, frm.ClientSize.Width, frm.Width)
        Dim control = u.Controls.Single(Function(x) x.Name = "btnGo")
        Assert.Equal("frmClicks", control.ParentForm.Name)
        Assert.Equal(New Drawing.Point(20, 30), control.Position)
        ' The two messages posted to btnGo must give exactly two clicks with this name. The click
        ' on the loose panel is not counted by this filter.
        Assert.Equal(2, u.ClickEvents.Where(Function(c) c.NameInterpretted = "Clicked btnGo on frmClicks").Count())
    End Sub

    ''' <summary>
    ''' Posts a window message to the Mono Windows Forms queue.
    ''' </summary>
    Private Shared Sub PostMessage(hwnd As IntPtr, msg As Integer)
        ' XplatUI is a non-public type of Mono's Windows Forms, so this helper works only where
        ' that implementation is loaded. Reflection picks its static four-parameter PostMessage.
        Dim xplat = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim post = xplat.GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Single(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters().Length = 4)
        ' The message parameter has an enum type, so msg is converted to that type with
        ' Enum.ToObject. Both wParam and lParam are zero.
        post.Invoke(Nothing, {hwnd, [Enum].ToObject(post.GetParameters()(1).ParameterType, msg), IntPtr.Zero, IntPtr.Zero})
    End Sub

    <Fact>
    Public Sub CrashIsRecordedAndUploaded()
        Dim u = Session(Sub()
                            ' The exception must come back out of OnThreadException, yet still be
                            ' recorded as an abnormal termination with the message as its reason.
                            Dim ex = Assert.Throws(Of InvalidOperationException)(Sub() Application.OnThreadException(New InvalidOperationException("boom")))
                            Assert.Equal("boom", ex.Message)
                        End Sub)
        Assert.Contains(u.AbnormalTerminations, Function(a) a.Reason = "boom" AndAlso a.ExceptionInfo.Contains("InvalidOperationException"))
        ' Logs whose Events is Nothing are filtered out before SelectMany, which would throw on a
        ' null list.
        Dim logged = u.EventLogs.Where(Function(l) l.Name = "Abnormal Terminations" AndAlso l.Events IsNot Nothing).SelectMany(Function(l) l.Events)
        Assert.Contains(logged, Function(e) e.Type = EventType.Error AndAlso e.Name = "boom")
    End Sub

    <Fact>
    Public Sub EnvironmentInfoIsFilledFromThisMachine()
        Dim env = InformationRetriever.RetrieveEnvInfo()
        ' The library names x64, Itanium and x86 processors and leaves any other, Arm for one, unnamed.
        Dim os = Runtime.InteropServices.RuntimeInformation.OSArchitecture
        Dim expected As String = If(os = Runtime.InteropServices.Architecture.X64, "x64", If(os = Runtime.InteropServices.Architecture.X86, "x86", Nothing))
        Assert.Equal(expected, env.ProcessorArchitecture)
        Assert.Equal(Environment.Is64BitOperatingSystem, env.OperatingSystem.Is64Bit)
        Assert.Equal(Environment.ProcessorCount, env.ProcessorCount)
        Assert.Equal(Md5Hex(Environment.UserName), env.UserID)
        ' The expected size is the working area of the primary screen, not its full bounds.
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Size, env.ScreenDimensions)
        ' MemTotal in /proc/meminfo is given in kB. A line "MemTotal:  16000 kB" splits into
        ' "MemTotal:", "16000" and "kB", and 16000 * 1024 gives 16384000 bytes. This ties the test
        ' to Linux.
        Dim memTotal = IO.File.ReadLines("/proc/meminfo").First(Function(l) l.StartsWith("MemTotal:")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1)
        Assert.Equal(CULng(memTotal) * 1024UL, env.TotalPhysicalMemory)
    End Sub

    ''' <summary>
    ''' An MD5 hash in lower-case hex, the form the library writes its ids in.
    ''' </summary>
    Private Shared Function Md5Hex(value As String) As String
        Using md5 = System.Security.Cryptography.MD5.Create()
            ' BitConverter gives pairs such as "9F-0A-…". Removing the dashes and lowering the
            ' case leaves 32 hex characters.
            Return BitConverter.ToString(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(value))).Replace("-", "").ToLowerInvariant()
        End Using
    End Function

    <Fact>
    Public Sub RefusedOrUnreachableStartUploadsNothing()
        Assert.Null(Session(key:=""))
        ' No server listens on a fresh free port, so the start cannot reach one and nothing is
        ' uploaded. Finally restores the fixture's address so later tests reach the server again.
        StatsServerFixture.SetAddress("http://127.0.0.1:" & StatsServerFixture.FreePort() & "/StatsService.svc")
        Try
            Assert.Null(Session())
        Finally
            StatsServerFixture.SetAddress(server.Address)
        End Try
    End Sub
End Class
