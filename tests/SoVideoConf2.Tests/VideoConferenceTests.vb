''' <summary>
''' Runs a VideoConference against a local TcpListener that stands in for the remote peer, with
''' settings taken from the shared ConfigFile. The test lets the conference stream for 2.5 seconds,
''' then checks three things: the preview got an image, the bytes sent stayed within the per-second
''' limit, and the events came in order from Connected to Disconnected. It also checks that frames
''' were left as P7_*.jpg files in the upload folder.
''' </summary>
Public Class VideoConferenceTests
    <Fact>
    Public Sub AConferenceShowsSendsWithinTheByteLimitAndLeavesTheRestForUpload()
        Dim upload As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        ' Port 0 lets the system pick a free port, which is then read back from LocalEndpoint for
        ' the video/port setting.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ConfigFile.Instance().LoadCommon(upload, "c.xml", False)
        ConfigFile.Instance().SetString("homeUnit/uploadPath", upload)
        ConfigFile.Instance().SetInteger("video/port", CType(listener.LocalEndpoint, IPEndPoint).Port)
        Dim events As New Concurrent.ConcurrentQueue(Of String)
        Dim preview As New SoVideoConf2.CtrlVideoPreview()
        Dim vc As New VideoConference With {.FldId = "P7", .RemoteAddress = "127.0.0.1"}
        AddHandler vc.Connected, Sub(s, e) events.Enqueue("Connected")
        AddHandler vc.Disconnected, Sub(s, e) events.Enqueue("Disconnected")
        AddHandler vc.FrameReadyForUpload, Sub(s, e) events.Enqueue(Path.GetFileName(e.FileName).Substring(0, 3))
        ' The limit is 2.5 frames per second, so a 10000-byte frame gives 25000 bytes per second.
        vc.MaxConferencingBytesPerSecond = CreateObject("VideoCapture.Camera").GrabFrame().Length * 5 \ 2
        vc.Initialize(preview, Nothing, Nothing)
        vc.Connect()
        Dim stream As NetworkStream = listener.AcceptTcpClient().GetStream()
        Dim received As Long, buffer(65535) As Byte, started As Date = Date.UtcNow
        Do While (Date.UtcNow - started).TotalSeconds < 2.5
            If stream.DataAvailable Then received += stream.Read(buffer, 0, buffer.Length) Else Threading.Thread.Sleep(20)
        Loop
        vc.Dispose()
        Assert.NotNull(preview.Image)
        ' About 2.5 seconds were read, so four seconds' worth of the limit leaves a margin.
        Assert.InRange(received, 1, vc.MaxConferencingBytesPerSecond * 4)
        Assert.Equal("Connected", events.First())
        Assert.Equal("Disconnected", events.Last())
        ' Upload file names begin with FldId and an underscore, so the first three characters are
        ' "P7_".
        Assert.Contains("P7_", events)
        Assert.NotEmpty(Directory.GetFiles(upload, "P7_*.jpg"))
    End Sub
End Class
