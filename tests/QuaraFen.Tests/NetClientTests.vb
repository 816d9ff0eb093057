Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class NetClientTests
    Implements IDisposable

    ''' <summary>
    ''' _client connects out and _server wraps the accepted socket, so each test has both ends of
    ''' one connection.
    ''' </summary>
    Private ReadOnly _client As New NetClient, _server As New NetClient, _listener As TcpListener

    ' Connect takes the port As Short: the test listens on a free loopback port below 32768 and
    ' the accepted socket joins a NetClient as a server connection does.
    Public Sub New()
        ' Ports are tried upward from 20000 until Start succeeds, keeping them below Short's limit
        ' for Connect.
        Dim port As Integer = 20000
        Do
            _listener = New TcpListener(IPAddress.Loopback, port)
            Try
                _listener.Start()
                Exit Do
            Catch ex As SocketException
                port += 1
            End Try
        Loop
        _client.Connect("127.0.0.1", CShort(port))
        ' The connection waits in the listener's backlog, so the same thread can first connect and
        ' then accept it.
        _server.AttachAndMonitor(New TCPClientEX With {.Client = _listener.AcceptSocket()})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' AFileFrameIsSavedIntoFilePath sets the culture for new threads; resetting it to Nothing
        ' keeps it from reaching later tests.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing
        _client.Dispose()
        _server.Dispose()
        _listener.Stop()
    End Sub

    ''' <summary>
    ''' The handler is attached before sending, so a fast reply cannot be missed; it is removed
    ''' afterwards so later receives cannot overwrite got.
    ''' </summary>
    Private Shared Function Receive(from As NetClient, [to] As NetClient, name As String, params As String, data As Byte()) As NetClient.ReceivedCommandEventArgs
        Dim got As NetClient.ReceivedCommandEventArgs = Nothing, done As New ManualResetEventSlim
        Dim h As NetClient.ReceivedCommandEventHandler = Sub(s, e)
                                                             got = e
                                                             done.Set()
                                                         End Sub
        AddHandler [to].ReceivedCommand, h
        Assert.True(from.SendCommand(name, params, data))
        Assert.True(done.Wait(5000))
        RemoveHandler [to].ReceivedCommand, h
        Return got
    End Function

    <Fact>
    Public Sub CommandsWithParamsAndDataGoBothWays()
        Assert.True(_client.IsConnected)
        ' big(100000) holds 100001 bytes; setting the last one to 7 makes a truncated or
        ' zero-filled payload fail the comparison.
        Dim big(100000) As Byte
        big(100000) = 7
        Dim got = Receive(_client, _server, "login", "<LG>a&amp;b</LG>", big)
        ' The command name arrives upper-cased, while the parameters keep their escaped text.
        Assert.Equal("LOGIN", got.CommandName)
        Assert.Equal("<LG>a&amp;b</LG>", got.Parameters)
        Assert.Equal(big, got.Data)
        got = Receive(_server, _client, "LOGGED", "<SITE>1</SITE>", New Byte() {1, 2})
        Assert.Equal("<SITE>1</SITE>", got.Parameters)
        Assert.Equal(New Byte() {1, 2}, got.Data)
    End Sub

    <Fact>
    Public Sub SendingWhileThePeersFramesArriveNeverHangs()
        ' The station's frames come at once after connect, a few ms apart, then it goes quiet. The
        ' peer is a plain socket, so closing it frees a client that hangs.
        Dim head As String = "<H><T>C</T><F>PING</F><S>0</S><D></D></H>", rnd As New Random
        ' The frame is the header's length as 8 hex digits, then the header: 41 characters gives
        ' "00000029".
        Dim frame As Byte() = Text.Encoding.Default.GetBytes(head.Length.ToString("X8") & head)
        For i As Integer = 1 To 20
            Dim client As New NetClient
            client.Connect("127.0.0.1", CShort(CType(_listener.LocalEndpoint, IPEndPoint).Port))
            Dim peer As Socket = _listener.AcceptSocket(), buffer(65535) As Byte
            ' Draining everything the client sends keeps its sends from blocking on a full buffer.
            Tasks.Task.Run(Sub()
                               Do While peer.Receive(buffer) > 0
                               Loop
                           End Sub)
            Dim sending = Tasks.Task.Run(Sub()
                                             Dim until As Date = Date.Now.AddMilliseconds(300)
                                             ' Sends for 300 ms, or until SendCommand returns
                                             ' False.
                                             Do While Date.Now < until AndAlso client.SendCommand("DATA")
                                             Loop
                                         End Sub)
            ' Twenty frames, 0 to 15 ms apart, arrive while the client is sending.
            For j As Integer = 1 To 20
                peer.Send(frame)
                Thread.Sleep(rnd.Next(16))
            Next
            Dim finished As Boolean = sending.Wait(5000)
            ' The peer is closed before the assert, so a hung client is freed and can be disposed.
            peer.Close()
            client.Dispose()
            Assert.True(finished, "connection " & i & " hung")
        Next
    End Sub

    <Fact>
    Public Sub AClientConnectsAgainRightAfterDisconnect()
        For i As Integer = 1 To 3
            _client.Disconnect()
            _client.Connect("127.0.0.1", CShort(CType(_listener.LocalEndpoint, IPEndPoint).Port))
            Using peer As Socket = _listener.AcceptSocket()
                Thread.Sleep(300)
                ' After a 300 ms wait, the new connection must still be open.
                Assert.True(_client.IsConnected, "connection " & i & " closed")
            End Using
        Next
    End Sub

    ''' <summary>The receiving side reads day first: the file's times still come through.</summary>
    <Fact>
    Public Sub AFileFrameIsSavedIntoFilePath()
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("en-GB")
        Dim src As String = Path.GetTempFileName(), dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        File.WriteAllText(src, "ECG data")
        ' Day 16 cannot be a month, so the time only matches if day and month are read the right
        ' way round.
        File.SetLastWriteTime(src, New DateTime(2020, 5, 16, 7, 8, 9))
        ' FilePath is set before sending; the file is saved there under the source's name.
        _server.FilePath = dir
        Dim saved As String = Nothing, done As New ManualResetEventSlim
        AddHandler _server.ReceivedFile, Sub(s, e)
                                             saved = e.Name
                                             done.Set()
                                         End Sub
        Assert.True(_client.SendFile(src))
        Assert.True(done.Wait(5000))
        Assert.Equal("ECG data", File.ReadAllText(Path.Combine(dir, Path.GetFileName(src))))
        ' e.Name is the saved file's path.
        Assert.Equal(New DateTime(2020, 5, 16, 7, 8, 9), File.GetLastWriteTime(saved))
    End Sub

    <Fact>
    Public Sub TheBandwidthTestFinishesOnBothSides()
        ' The count reaches zero only after both sides have raised FinishedBandwidthTest.
        Dim finished As New CountdownEvent(2)
        AddHandler _client.FinishedBandwidthTest, Sub(s, e) finished.Signal()
        AddHandler _server.FinishedBandwidthTest, Sub(s, e) finished.Signal()
        _client.BeginBandwidthTest()
        Assert.True(finished.Wait(10000))
        Assert.True(_client.InterfaceStatistics.MeasuredReceiveBytesPerSecond > 0)
    End Sub

    <Fact>
    Public Sub TheMonitorWindowShowsTheSampledRates()
        ' A sample before and after the data; a sample that meets the monitor's own tick is dropped: sample again.
        NetManager.Instance.OnStatisticsTimedEvent()
        Receive(_client, _server, "DATA", "", New Byte(1000000) {})
        Dim lo As NetManager.InterfaceStatistics, until As Date = Date.Now.AddSeconds(5)
        Do
            Threading.Thread.Sleep(50)
            NetManager.Instance.OnStatisticsTimedEvent()
            ' Statistics are keyed by the name of the client's interface.
            lo = NetManager.Instance.Statistics.Interfaces(_client.InterfaceName)
        Loop Until lo.PeakSendBytesPerSecond > 0 OrElse Date.Now > until
        Assert.True(lo.PeakSendBytesPerSecond > 0)
        NetManager.Instance.ShowMonitorWindow()
        ' The text of the monitor window's first control must name that interface.
        Dim text As String = System.Windows.Forms.Application.OpenForms.OfType(Of MonitorNetwork).Single().Controls(0).Text
        NetManager.Instance.HideMonitorWindow()
        Assert.Contains(lo.Name, text)
    End Sub
End Class
