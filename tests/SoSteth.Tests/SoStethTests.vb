Imports System.Net
Imports System.Net.Sockets
Imports Steth = SoSteth.SoSteth

Public Class SoStethTests
    ''' <summary>
    ''' Each test instance has its own temp folder, which the constructor creates before loading
    ''' configHomeUnit.xml from it.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    ''' <summary>
    ''' _nets(0) is the connecting end and always sends; _nets(1) is the accepted end and always
    ''' receives.
    ''' </summary>
    Private ReadOnly _nets(1) As NetClient
    ''' <summary>
    ''' Counts the received commands that the receiving SoSteth handled; it is changed with
    ''' Interlocked because the handler may run off the test thread.
    ''' </summary>
    Private _frames As Integer

    ' A fresh settings file, and two NetClients joined on loopback (the port goes As Short).
    Public Sub New()
        Directory.CreateDirectory(_dir)
        ConfigFile.Instance().LoadCommon(_dir, "configHomeUnit.xml", False)
        ' Starts at 21000 and tries the next port after each SocketException until Start succeeds.
        Dim port As Integer = 21000, listener As TcpListener
        Do
            listener = New TcpListener(IPAddress.Loopback, port)
            Try
                listener.Start()
                Exit Do
            Catch ex As SocketException
                port += 1
            End Try
        Loop
        _nets(0) = New NetClient
        ' CShort overflows for ports above 32767, which would take 11768 busy ports in a row to
        ' reach.
        _nets(0).Connect("127.0.0.1", CShort(port))
        _nets(1) = New NetClient
        _nets(1).AttachAndMonitor(New TCPClientEX With {.Client = listener.AcceptSocket()})
        ' Only one connection is needed, and the accepted socket stays open after the listener
        ' stops.
        listener.Stop()
    End Sub

    ' A SoSteth initialised from the settings as frmSetup saves them.
    Private Shared Function Open(type As String, port As String) As Steth
        ' Initialize reads the type and port from the shared config, so they must be set before it
        ' runs.
        ConfigFile.Instance().SetString("steth/type", type)
        ConfigFile.Instance().SetString("steth/port", port)
        Dim s As New Steth
        s.Initialize()
        Return s
    End Function

    ' The receiving side: each STETHSTREAM the peer gets is played on receiver.
    Private Sub Stream(sender As Steth, receiver As Steth)
        ' The receiver is opened and its handler attached before the transmitter opens, so it is
        ' already listening when data starts to arrive.
        receiver.OpenSerialPort(_nets(1), Steth.BluetoothStethChannelInfo.Receiver)
        Assert.True(receiver.IsOpen)
        AddHandler _nets(1).ReceivedCommand, Sub(s, e)
                                                 If receiver.Check_ReceivedCommand(s, e) Then Interlocked.Increment(_frames)
                                             End Sub
        sender.OpenSerialPort(_nets(0), Steth.BluetoothStethChannelInfo.Transmitter)
    End Sub

    Private Shared Function ReadShared(file As String) As Byte()
        ' FileShare.ReadWrite lets the test read while the player still holds the file open for
        ' writing; OpenOrCreate turns a file that does not exist yet into an empty read.
        Using f As New FileStream(file, FileMode.OpenOrCreate, FileAccess.Read, FileShare.ReadWrite), m As New MemoryStream
            f.CopyTo(m)
            Return m.ToArray()
        End Using
    End Function

    Private Shared Sub WaitFor(done As Func(Of Boolean))
        ' Polls for up to 10 seconds, pumping WinForms messages so forms and timers on this thread
        ' keep running; the final assert fails if time ran out.
        Dim until As Date = Date.Now.AddSeconds(10)
        While Not done() AndAlso Date.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(done())
    End Sub

    <Fact>
    Public Sub ShowConfigurationSavesWhatTheSetupFormWasGivenAndInitializeRereadsIt()
        ' The timer ticks on this thread while ShowConfiguration runs, finds the setup form, fills
        ' it in and clicks OK; it disposes itself so it acts only once.
        Dim steth As New Steth, timer As New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of Global.SoSteth.frmSetup)().FirstOrDefault()
                                   If f Is Nothing Then Return
                                   timer.Dispose()
                                   CType(f.Controls("cboType"), ComboBox).SelectedItem = "Bluetooth"
                                   f.Controls("cboPort").Text = "SN-7"
                                   CType(f.Controls("minBytesToSend"), NumericUpDown).Value = 40
                                   CType(f.Controls("btnOK"), Button).PerformClick()
                               End Sub
        steth.ShowConfiguration()
        Dim saved As New Xml.XmlDocument
        saved.Load(Path.Combine(_dir, "configHomeUnit.xml"))
        ' speed was never touched on the form, yet it is saved as 19200 next to the three edited
        ' values.
        Assert.Equal("Bluetooth|SN-7|40|19200", String.Join("|", {"type", "port", "minBytesToSend", "speed"}.Select(Function(k) saved.SelectSingleNode("configuration/steth/" & k).InnerText)))
        Assert.Equal("SN-7", steth._BluetoothPort)
    End Sub

    <Fact>
    Public Sub BluetoothStreamReachesThePeerAndPlaysOnTheReceivingStethoscopeUntilClosed()
        ' i Mod 251 repeats 0..250, so a dropped or reordered byte would change the sequence that
        ' is compared.
        Dim samples = Enumerable.Range(0, 1000).Select(Function(i) CByte(i Mod 251)).ToArray(), played = Path.Combine(_dir, "played.raw")
        File.WriteAllBytes(Path.Combine(_dir, "heart.raw"), samples)
        Environment.SetEnvironmentVariable("STETH_PAIRED", "SN-1,SN-2")
        Environment.SetEnvironmentVariable("STETH_INPUT", Path.Combine(_dir, "heart.raw"))
        Environment.SetEnvironmentVariable("STETH_OUTPUT", played)
        Dim sender = Open("Bluetooth", "SN-1"), receiver = Open("Bluetooth", "SN-2")
        Stream(sender, receiver)
        WaitFor(Function() ReadShared(played).Length >= 1000)
        Assert.Equal(samples, ReadShared(played).Take(1000))

        sender.CloseSerialPort()
        ' After close, IsOpen is False and Status reads "Port not initialized.".
        Assert.Equal("False|Port not initialized.", sender.IsOpen & "|" & sender.Status)
        Dim frames As Integer = _frames
        ' No more handled frames may arrive during 300 ms after the sender closed.
        Thread.Sleep(300)
        Assert.Equal(frames, _frames)
        receiver.CloseSerialPort()
    End Sub

    <Fact>
    Public Sub MicrophoneStreamIsPlayedOnTheSpeakersThroughTheFilter()
        ' Gives 8000 little-endian 16-bit samples, +8000 for 20 samples then -8000 for 20, which
        ' is a square wave with a period of 40 samples (16000 bytes).
        Dim tone = Enumerable.Range(0, 8000).SelectMany(Function(i) BitConverter.GetBytes(CShort(If(i \ 20 Mod 2 = 0, 8000, -8000)))).ToArray()
        File.WriteAllBytes(Path.Combine(_dir, "tone.raw"), tone)
        Environment.SetEnvironmentVariable("SONATIVE_WAVEIN", Path.Combine(_dir, "tone.raw"))
        Environment.SetEnvironmentVariable("SONATIVE_WAVEOUT", Path.Combine(_dir, "speaker.wav"))
        Dim sender = Open("Microphone", "SoNative file in"), receiver = Open("BluetoothToSpeaker", "SoNative file out")
        Stream(sender, receiver)
        ' While the stream is open, the receiver shows its filter window.
        Assert.Contains("Stethoscope Sound Filters", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text))
        WaitFor(Function()
                    Dim wav = ReadShared(Path.Combine(_dir, "speaker.wav"))
                    ' Skips the first 44 bytes (the standard WAV header, 11 floats) and waits
                    ' until any 32-bit float sample has a magnitude above 0.1.
                    Return Enumerable.Range(11, wav.Length \ 4 - 11).Any(Function(i) Math.Abs(BitConverter.ToSingle(wav, i * 4)) > 0.1)
                End Function)
        sender.CloseSerialPort()
        receiver.CloseSerialPort()
        ' Closing the ports also closes the filter window.
        Assert.DoesNotContain("Stethoscope Sound Filters", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text))
    End Sub
End Class
