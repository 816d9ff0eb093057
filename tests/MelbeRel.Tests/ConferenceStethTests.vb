Imports System.Net
Imports System.Threading
Imports HR = MelbeRel.My.Resources.HealthResorce

''' <summary>
''' The Home Unit against the central-station stand-in (in this process) and conference servers
''' (listeners whose backlog takes the connections): the station's conference commands and the
''' stethoscope's stream.
''' </summary>
Public Class ConferenceStethTests
    Implements IDisposable

    ''' <summary>
    ''' The GUID gives each test instance its own folder, which holds the settings, the station's
    ''' received files and the uploads. Dispose removes it.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "melberel-conf-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly _servers As Sockets.TcpListener()

    Public Sub New()
        Directory.CreateDirectory(_dir)
        _servers = {FreeListener(22000, Function(p) CentralServer.Start(p, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CentralServer.xml"), _dir)),
            New Sockets.TcpListener(IPAddress.Loopback, 0), New Sockets.TcpListener(IPAddress.Loopback, 0)}
        _servers(1).Start()
        _servers(2).Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' frMain is shared, so it is shut down, disposed and cleared before the listeners stop.
        ' This way the next test starts with no window left over.
        frMain.Shutdown()
        frMain.Dispose()
        frMain = Nothing
        For Each s In _servers
            s.Stop()
        Next
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>Opens the Home Unit (its start reads the machine's settings: these replace them),
    ''' with the stethoscope set up as given, and connects it.</summary>
    Private Sub Start(Optional ByVal stethType As String = "", Optional ByVal stethPort As String = "0")
        ' The window is shown first and the test's settings are loaded afterwards, so whatever its
        ' start read is replaced before ReadSettings applies these.
        frMain = New frmMain
        frMain.Show()
        Dim cfg = SoConfigFile.ConfigFile.Instance
        cfg.LoadCommon(_dir, "configHomeUnit.xml", False)
        For i As Integer = 0 To 2
            cfg.SetInteger({"connection/hostPort", "audio/port", "video/port"}(i), CType(_servers(i).LocalEndpoint, IPEndPoint).Port)
        Next
        cfg.SetString("patients/defaultPatient/patientId", "101")
        cfg.SetString("homeUnit/uploadPath", Path.Combine(_dir, "up"))
        cfg.SetString("steth/type", stethType)
        cfg.SetString("steth/port", stethPort)
        ReadSettings()
        ' SiteName is cleared so the wait at 436 succeeds only on the name this CONNECT brings
        ' back.
        SiteName = ""
        AddMessage("CONNECT")
        Assert.True(Pump(Function() SiteName = "North Clinic"))
    End Sub

    Private Function Received(ByVal name As String) As Byte()
        ' OpenOrCreate makes a file the station has not written yet read as empty instead of
        ' throwing. FileShare.ReadWrite lets the test read while the station is still writing.
        Using f As New FileStream(Path.Combine(_dir, name), FileMode.OpenOrCreate, FileAccess.Read, FileShare.ReadWrite), m As New MemoryStream
            f.CopyTo(m)
            Return m.ToArray
        End Using
    End Function

    <Fact>
    Public Sub TheStationsCommandsStartAndStopEachConferenceAndEachReplyComesInOrder()
        ' The value is reset so the wait at 450 only passes on a measurement taken after this
        ' start.
        MeasuredSendBytesPerSecond = 0
        Start()
        Assert.True(Pump(Function() MeasuredSendBytesPerSecond > 0))
        Dim replies As New List(Of String)
        ' Each step: the command, the reply, the status then.
        For Each line In {"STARTAUDIO 127.0.0.1|AUDIOCONFSTARTED|" & String.Format(HR.TSS_AudioConnectedWith, "127.0.0.1"),
                          "STARTVIDEO 127.0.0.1|VIDEOCONFSTARTED|" & HR.TSS_VideoConferenceOn, "STOPVIDEO|VIDEOCONFSTOPPED|", "STOPAUDIO|AUDIOCONFSTOPPED|" & HR.TSS_AudioDisconnected}
            ' Each line splits into the command sent, the reply file expected, and the status text
            ' expected afterwards. STOPVIDEO expects an empty status.
            Dim [step] = line.Split("|"c)
            CentralServer.SendAll([step](0))
            replies.Add([step](1))
            ' The received CONF file names, stripped of extension and first six characters and
            ' sorted, must equal every reply so far in command order. So a missing, extra or
            ' out-of-order reply fails at that step, with the command as the message.
            Assert.True(Pump(Function() frMain.tssStatus.Text = [step](2) AndAlso Directory.GetFiles(Path.Combine(_dir, "received"), "*CONF*").
                                 Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(f) f).Select(Function(f) f.Substring(6)).SequenceEqual(replies)), [step](0))
        Next
    End Sub

    <Fact>
    Public Sub TheBluetoothStethoscopeStreamsToTheStationUntilDisconnected()
        ' The values repeat every 251 bytes (byte 251 is 0 again), so a stream shifted or cut at a
        ' 256-byte boundary would not compare equal.
        Dim heart = Enumerable.Range(0, 1000).Select(Function(i) CByte(i Mod 251)).ToArray
        File.WriteAllBytes(Path.Combine(_dir, "heart.raw"), heart)
        Environment.SetEnvironmentVariable("STETH_PAIRED", "SN-1")
        Environment.SetEnvironmentVariable("STETH_INPUT", Path.Combine(_dir, "heart.raw"))
        Start("Bluetooth", "SN-1")
        ' The test waits for at least 1000 bytes, then compares only the first 1000, so data still
        ' arriving cannot fail the comparison.
        Assert.True(Pump(Function() Received("received/STETHSTREAM.raw").Length >= 1000))
        Assert.Equal(heart, Received("received/STETHSTREAM.raw").Take(1000))
        AddMessage("DISCONNECT")
        ' After both are cleared, the file must not grow during 300 ms, which shows the stream
        ' really stopped.
        Assert.True(Pump(Function() Steth Is Nothing AndAlso Net_Client Is Nothing))
        Dim length As Integer = Received("received/STETHSTREAM.raw").Length
        Thread.Sleep(300)
        Assert.Equal(length, Received("received/STETHSTREAM.raw").Length)
    End Sub

    <Fact>
    Public Sub ACancelledStethoscopeIsNotStartedAndTheNextClickTriesAgain()
        Environment.SetEnvironmentVariable("STETH_PAIRED", "SN-1")
        ' A Forms timer ticks on the UI thread even while a modal dialog runs, so every 200 ms it
        ' cancels any open frmBluetoothConnect and counts it.
        Dim cancels As Integer, user As New Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
        AddHandler user.Tick, Sub()
                                  Dim dialog = Application.OpenForms.OfType(Of Global.SoSteth.frmBluetoothConnect).SingleOrDefault
                                  If dialog Is Nothing Then Return
                                  cancels += 1
                                  dialog.CancelButton.PerformClick()
                              End Sub
        ' The configured port SN-9 differs from the paired SN-1 set at 481.
        Start("Bluetooth", "SN-9")
        Dim keptAfterCancel As Boolean = Steth IsNot Nothing
        frMain.tsMain.Items("Steth").PerformClick()
        user.Dispose()
        Assert.False(keptAfterCancel)
        ' Two cancels are expected: one during Start and one from the toolbar click at 491.
        Assert.Equal(2, cancels)
        Assert.NotEqual(HR.TSS_StethoscopeStarted, frMain.tssStatus.Text)
    End Sub

    <Fact>
    Public Sub TheStationsStethoscopeStreamIsPlayedOnTheSpeakers()
        ' The tone is 8000 16-bit samples whose sign flips every 20 samples ((i \ 20) Mod 2).
        ' Samples 0 to 19 are 8000 and samples 20 to 39 are -8000, 16000 bytes in all.
        File.WriteAllBytes(Path.Combine(_dir, "tone.raw"), Enumerable.Range(0, 8000).SelectMany(Function(i) BitConverter.GetBytes(CShort(If(i \ 20 Mod 2 = 0, 8000, -8000)))).ToArray)
        Environment.SetEnvironmentVariable("SONATIVE_WAVEOUT", Path.Combine(_dir, "speaker.wav"))
        Start("BluetoothToSpeaker", "SoNative file out")
        CentralServer.SendAll("STETHSTREAM @" & Path.Combine(_dir, "tone.raw"))
        Assert.True(Pump(Function()
                             Dim wav = Received("speaker.wav")
                             ' The first 11 four-byte words, the 44-byte WAV header, are skipped,
                             ' and the rest is read as floats. Math.Max keeps the range empty for
                             ' a file of 44 bytes or less, so the wait continues until some sample
                             ' exceeds 0.1.
                             Return Enumerable.Range(11, Math.Max(0, wav.Length \ 4 - 11)).Any(Function(i) Math.Abs(BitConverter.ToSingle(wav, i * 4)) > 0.1)
                         End Function))
    End Sub
End Class
