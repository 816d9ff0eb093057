Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports QuaraFen

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The Home Unit's start as the program runs it: settings from a configHomeUnit.xml written here,
''' its window and message loop, and a central station of the test's own on a loopback port.
''' </summary>
Public Class HomeUnitTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "melberel-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Plays the central station: the unit connects to this loopback listener through the port
    ''' written into the config.
    ''' </summary>
    Private ReadOnly _listener As TcpListener
    ''' <summary>
    ''' Set by Connect when the unit's socket is accepted, so Dispose disposes it only if a test
    ''' connected.
    ''' </summary>
    Private _station As NetClient
    ''' <summary>
    ''' The station's ReceivedCommand handler adds each command here. Take and the multi-thread test
    ''' remove them, blocking with a timeout.
    ''' </summary>
    Private ReadOnly _received As New BlockingCollection(Of NetClient.ReceivedCommandEventArgs)

    Public Sub New()
        ' FreeListener takes the first port from 21000 upward that can be bound, and the port
        ' actually used is read back for the config.
        _listener = FreeListener(21000)
        Dim port As Integer = CType(_listener.LocalEndpoint, IPEndPoint).Port
        Directory.CreateDirectory(_dir)
        ' Only some settings are given (patient 1001, BP on port 999 in mode B, the upload folder,
        ' and shutdown as the "true" command, which does nothing). The first test checks that the
        ' omitted ones fall back to their defaults.
        File.WriteAllText(Path.Combine(_dir, "configHomeUnit.xml"), "<configuration><connection><hostAddress>127.0.0.1</hostAddress><hostPort>" & port &
            "</hostPort></connection><patients><defaultPatient><patientId>1001</patientId></defaultPatient></patients><homeUnit><uploadPath>" & Path.Combine(_dir, "up") &
            "</uploadPath><shutdownCommand>true</shutdownCommand><devices><bp><port>999</port><mode>B</mode></bp></devices></homeUnit></configuration>")
        SoConfigFile.ConfigFile.Instance.LoadCommon(_dir, "configHomeUnit.xml", False)
        ReadSettings()
        frMain = New frmMain
        ' Reading Handle creates the window's handle without showing it, so calls the program
        ' queues for the window have a target.
        Dim h = frMain.Handle
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The unit's window shuts down before the station side and the listener close.
        frMain.Shutdown()
        frMain.Dispose()
        If _station IsNot Nothing Then _station.Dispose()
        _listener.Stop()
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>Connects as the program does and returns what the station got first.</summary>
    Private Function Connect() As NetClient.ReceivedCommandEventArgs
        _station = AcceptStation(_listener, _received)
        Return Take()
    End Function

    Private Function Take() As NetClient.ReceivedCommandEventArgs
        Dim got As NetClient.ReceivedCommandEventArgs = Nothing
        ' Waits at most five seconds. If the unit sends nothing, the assertion fails rather than
        ' the test hanging.
        Assert.True(_received.TryTake(got, 5000))
        Return got
    End Function

    <Fact>
    Public Sub SettingsComeFromTheConfigurationFile()
        Assert.Equal("1001", PATIENT_ID)
        Assert.Equal(999, BP_PORT)
        Assert.Equal("B", BP_MODE)
        Assert.Equal(0, VPB_PORT)
        Assert.Equal("A", SCALE_MODE)
        Assert.True(AUTOCONNECT)
        Assert.Equal(Path.Combine(_dir, "up"), PatientUploadPath)
    End Sub

    <Fact>
    Public Sub ConnectsAsThePatientAnswersPingAndDisconnects()
        Dim got = Connect()
        ' The first command the unit sends after connecting is PATIENT, carrying the configured
        ' patient ID.
        Assert.Equal("PATIENT", got.CommandName)
        Assert.Equal("1001", got.Parameters)
        ' The station's CONNECTED reply carries the site, and the unit takes SiteName from it.
        _station.SendCommand("CONNECTED", "<SITE><SITEID>7</SITEID><SITENAME>North Clinic</SITENAME></SITE>")
        Assert.True(Pump(Function() SiteName = "North Clinic"))
        ' The NETWORK message makes the toolbar's Connect button turn into Disconnect.
        AddMessage("NETWORK")
        Assert.True(Pump(Function() frMain.tsbConnect.Text = "Disconnect"))
        _station.SendCommand("PING", "<T>1</T>")
        ' The unit answers PING by sending PING back with the same parameters.
        got = Take()
        Assert.Equal("PING", got.CommandName)
        Assert.Equal("<T>1</T>", got.Parameters)
        AddMessage("DISCONNECT")
        Assert.True(Pump(Function() frMain.tsbConnect.Text = "Connect"))
        ' After DISCONNECT the client global is cleared, and the status bar reports a disconnect
        ' rather than the station being off line.
        Assert.Null(Net_Client)
        Assert.Equal(Global.MelbeRel.My.Resources.HealthResorce.TSS_DisconnectedFromCentralStation, frMain.tssStatus.Text)
    End Sub

    <Fact>
    Public Sub AStationThatGoesAwayIsShownOffLine()
        Connect()
        ' Closing the station's side drops the socket; the unit notices it on its own, clears
        ' Net_Client and reports the station off line.
        _station.Dispose()
        Assert.True(Pump(Function() Net_Client Is Nothing))
        Assert.Equal(Global.MelbeRel.My.Resources.HealthResorce.TSS_CentralStationIsOffLine, frMain.tssStatus.Text)
    End Sub

    <Fact>
    Public Sub OffEndsTheConnectionWithoutReportingItLost()
        Connect()
        frMain.tsMain.Items("Off").PerformClick()
        ' Net_Client is already Nothing right after the click, without pumping. The two-second
        ' Pump must then see neither a reconnection form nor the off-line status.
        Assert.Null(Net_Client)
        Assert.False(Pump(Function() Application.OpenForms.OfType(Of frmrConnection).Any OrElse frMain.tssStatus.Text = Global.MelbeRel.My.Resources.HealthResorce.TSS_CentralStationIsOffLine, 2))
    End Sub

    <Fact>
    Public Sub NoStationMeansUnableToConnect()
        ' With the listener stopped, nothing accepts the CONNECT, so the unit reports that it is
        ' unable to connect.
        _listener.Stop()
        AddMessage("CONNECT")
        Assert.True(Pump(Function() frMain.tssStatus.Text = Global.MelbeRel.My.Resources.HealthResorce.Error_UnableToConnectToCentralStation))
        Assert.Null(Net_Client)
    End Sub

    <Fact>
    Public Sub MessagesPostedFromOtherThreadsAllReachTheStation()
        Connect()
        ' Four threads post ten SENDVITALS each, 40 messages in all, each tagged with its thread's
        ' number w.
        Dim workers = Enumerable.Range(0, 4).Select(Function(w) New Thread(Sub()
                                                                             For i As Integer = 0 To 9
                                                                                 AddMessage("SENDVITALS", "<V>" & w & "</V>")
                                                                             Next
                                                                         End Sub)).ToList
        workers.ForEach(Sub(t) t.Start())
        workers.ForEach(Sub(t) t.Join())
        Dim vitals As New List(Of String)
        ' Each Pump turn removes at most one received command, and the wait ends only when all 40
        ' have arrived, so none were lost. Exactly ten must come from thread 3.
        Assert.True(Pump(Function()
                             Dim got As NetClient.ReceivedCommandEventArgs = Nothing
                             If _received.TryTake(got) Then vitals.Add(got.CommandName & Text.Encoding.Default.GetString(got.Data))
                             Return vitals.Count = 40
                         End Function))
        Assert.Equal(10, vitals.LongCount(Function(v) v = "SENDVITALS<V>3</V>"))
    End Sub

    <Fact>
    Public Sub TheUploadCountIsSent()
        Connect()
        ' The upload folder named in the config is not created by the constructor, so it is made
        ' here before files are placed in it.
        Directory.CreateDirectory(PatientUploadPath)
        File.WriteAllText(CreateDocECG("VIG1.SOV"), "")
        File.WriteAllText(CreateDocECG("VIG2.SOV"), "")
        SendUploadFilesCount()
        Dim got = Take()
        Assert.Equal("UPLOADFILESCOUNT", got.CommandName)
        ' The two files written into the upload folder are reported as the count "2".
        Assert.Equal("2", got.Parameters)
    End Sub

    <Fact>
    Public Sub TheStationsCallbackShowsTheWaitForDial()
        Connect()
        _station.SendCommand("CALLBACK", "")
        Assert.True(Pump(Function() frMain.PWork.Controls.OfType(Of cntrlWaitDial).Any))
        ' HideWaitForDial removes the wait panel that the station's CALLBACK put into PWork.
        frMain.HideWaitForDial()
        Assert.True(Pump(Function() frMain.PWork.Controls.Count = 0))
    End Sub
End Class
