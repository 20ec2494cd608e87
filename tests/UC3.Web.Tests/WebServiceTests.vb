Imports System.Configuration
Imports System.IO
Imports System.Threading
Imports Universal_Converter_3

''' <summary>
''' Starts the stand-in server (stubs/UCServer) at the address that 003's app.config names, keeping
''' what arrives in a fresh folder.
''' </summary>
Public Class UCServerFixture
    Implements IDisposable

    ''' <summary>
    ''' Each fixture gets its own folder. The server writes each call it receives into it, Received
    ''' reads them back, and Dispose deletes it.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "ucserver-" & Guid.NewGuid().ToString("N"))
    Private server As UCServer.Server

    ''' <summary>
    ''' Every test in WebServiceTests shares one fixture instance, so this runs once for the class.
    ''' </summary>
    Public Sub New()
        ' Mono's web services client turns the process over to the web config system, which reads the
        ' config of the host exe: that is the program when it runs, the test host here. Keep the
        ' program's config (this assembly's copy of it) in force.
        Dim configSystem = GetType(ConfigurationManager).GetField("configSystem", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        ' Capture the configuration system before reading WebServicesSection.Current, because that
        ' read may replace it.
        Dim programConfig = configSystem.GetValue(Nothing)
        Assert.NotNull(System.Web.Services.Configuration.WebServicesSection.Current)
        ' Put the captured system back, so the AppSettings lookup in Start still reads this
        ' assembly's config.
        configSystem.SetValue(Nothing, programConfig)

        Start()
    End Sub

    Public Sub Start()
        ' GetLeftPart(Authority) keeps only the scheme, host and port, so the server listens at
        ' the root of the configured endpoint's address.
        Dim address As New Uri(ConfigurationManager.AppSettings("UCErrorReporting.ErrorReporting"))
        ' Start may run again after Stop. It builds a new server on the same Folder, so earlier
        ' calls stay recorded.
        server = New UCServer.Server(address.GetLeftPart(UriPartial.Authority) & "/", Folder)
        server.Start()
    End Sub

    Public Sub [Stop]()
        server.Stop()
    End Sub

    ''' <summary>
    ''' What the server kept of each call of the operation.
    ''' </summary>
    Public Function Received(operation As String) As XElement()
        ' Every call saved under the operation's prefix is returned, including those from earlier
        ' tests in the class. A test using Single therefore needs to be the only one that reaches
        ' that operation.
        Return Directory.GetFiles(Folder, operation & "-*").Select(Function(f) XElement.Load(f)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stop the listener before deleting the folder it writes into.
        [Stop]()
        Directory.Delete(Folder, True)
    End Sub
End Class

Public Class WebServiceTests
    Implements IClassFixture(Of UCServerFixture)

    Private ReadOnly server As UCServerFixture

    Public Sub New(server As UCServerFixture)
        Me.server = server
        ' As under Application.Run: asynchronous calls complete on the forms' thread.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    Private Shared Function Field(message As XElement, name As String) As String
        ' Matching on LocalName ignores the namespace. Single throws if the field is missing or
        ' appears twice.
        Return message.Elements().Single(Function(e) e.Name.LocalName = name).Value
    End Function

    ''' <summary>
    ''' Runs the action, answering each message box that it opens; returns their texts.
    ''' </summary>
    Private Shared Function AnswerMessageBoxes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' A forms timer ticks only while this thread pumps messages. It therefore fires during the
        ' modal loop of ShowDialog or a message box that the action opens.
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' ToList takes a snapshot, because closing a form changes
                                   ' OpenForms while it is being enumerated. Forms are found by
                                   ' the type name and private field of the runtime's message box.
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.GetType().Name = "MessageBoxForm").ToList()
                                       texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)))
                                       f.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            ' The timer is disposed even when the action throws, so it cannot close a later test's
            ' boxes.
            timer.Dispose()
        End Try
        Return texts
    End Function

    <Fact>
    Public Sub ErrorReportIsSentThroughTheReportWindow()
        Dim ex As New InvalidOperationException("The main screen could not be built")
        ' The three-argument constructor leads to the appArea "Unhandled Error", which is checked
        ' below.
        Dim messages = AnswerMessageBoxes(Sub() Call New frmErrorReport(ex, "Ann User", "ann@example.org").ShowDialog())

        Assert.Equal({"Error report sent. Thank you."}, messages)
        Dim report = server.Received("SendErrorReport").Single()
        Assert.Equal("Universal Converter", Field(report, "applicationName"))
        Assert.Equal(ex.ToString(), Field(report, "errorText"))
        Assert.Equal("Unhandled Error", Field(report, "appArea"))
        Assert.Equal("Ann User", Field(report, "name"))
        Assert.Equal("ann@example.org", Field(report, "email"))
    End Sub

    <Fact>
    Public Sub ErrorReportWindowSaysSoWhenTheServiceCannotBeReached()
        ' With the listener stopped, the send must fail. Finally restarts it, because the fixture
        ' is shared with the other tests.
        server.Stop()
        Try
            Dim messages = AnswerMessageBoxes(Sub() Call New frmErrorReport(New Exception("x"), "Area", "Ann", "ann@example.org").ShowDialog())
            Assert.Equal({"Sending error report failed!"}, messages)
        Finally
            server.Start()
        End Try
    End Sub

    <Fact>
    Public Sub DetailsAreCheckedBeforeTheyAreAccepted()
        ' Each entry holds a name, an email and the message expected. An email of only spaces is
        ' refused like an empty one.
        For Each entry In {New String() {"", "ann@example.org", "Enter Your Name"}, New String() {"Ann", "  ", "Enter Your Email"}}
            Using details As New frmEnterDetails
                details.Show()
                details.Controls.Find("tbName", True)(0).Text = entry(0)
                details.Controls.Find("tbEmail", True)(0).Text = entry(1)
                Dim messages = AnswerMessageBoxes(Sub() CType(details.Controls.Find("btnOK", True)(0), Button).PerformClick())
                Assert.Equal({entry(2)}, messages)
                ' A refused entry must not close the form with OK.
                Assert.NotEqual(DialogResult.OK, details.DialogResult)
            End Using
        Next
        Using details As New frmEnterDetails
            details.Show()
            details.Controls.Find("tbName", True)(0).Text = "Ann"
            details.Controls.Find("tbEmail", True)(0).Text = "ann@example.org"
            ' Valid details show no message and set the result to OK.
            Assert.Empty(AnswerMessageBoxes(Sub() CType(details.Controls.Find("btnOK", True)(0), Button).PerformClick()))
            Assert.Equal(DialogResult.OK, details.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub CurrencyConvertsThroughTheService()
        Dim currency As New Conversions.Currency
        Dim labels = currency.GetConvertFromList()
        Dim returnOrig As Boolean
        ' Labels are picked by prefix, and each prefix must match exactly one label. returnOrig
        ' comes back through the ByRef argument.
        Dim result = currency.Convert(Nothing, 10, labels.Single(Function(l) l.StartsWith("United Kingdom Pound")), labels.Single(Function(l) l.StartsWith("Euro")), Nothing, returnOrig)

        Assert.False(returnOrig)
        ' The expected value converts through a common base. 10 / 0.79 = 12.658228, and times 0.92
        ' that gives 11.645570, compared to six decimal places.
        Assert.Equal(10 / 0.79 * 0.92, CDbl(result.GetValue()), 6)
    End Sub
End Class
