''' <summary>
''' Drives Conference in client mode against a loopback TcpListener; the constructor writes the
''' listener's port to audio/port in a new settings file. Connected and Disconnected events are
''' queued in order in _events, so each test compares the exact sequence. When the server side
''' closes and Shutdown runs, one more Disconnected is expected, while a refused connection throws
''' IOException and raises no event. The wizard test answers the dialog from a WinForms timer while
''' Wizard shows it, picks the second device and checks the saved name.
''' </summary>
Public Class ConferenceTests
    Private ReadOnly _events As New Concurrent.ConcurrentQueue(Of String)
    Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)

    Public Sub New()
        ConfigFile.Instance().LoadCommon(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()), "c.xml", False)
        _listener.Start()
        ConfigFile.Instance().SetInteger("audio/port", CType(_listener.LocalEndpoint, IPEndPoint).Port)
    End Sub

    Private Function NewConference() As Conference
        Dim conf As New Conference()
        AddHandler conf.Connected, Sub() _events.Enqueue("Connected")
        AddHandler conf.Disconnected, Sub() _events.Enqueue("Disconnected")
        conf.InitializeClientMode("127.0.0.1")
        Return conf
    End Function

    <Fact>
    Public Sub ConnectsAndDisconnectsOnShutdownAndWhenTheServerGoes()
        Using conf As Conference = NewConference()
            conf.ConnectToServer("127.0.0.1")
            ' Closing the accepted socket at once ends the first connection; the sequence expects
            ' a Disconnected before the second Connected.
            _listener.AcceptTcpClient().Close()
            conf.ConnectToServer("127.0.0.1")
            Dim server As TcpClient = _listener.AcceptTcpClient()
            Assert.Equal({"Connected", "Disconnected", "Connected"}, _events.ToArray())
            server.Close()
            ' Waits up to 5 s (50 × 100 ms) for the fourth event.
            For i As Integer = 1 To 50
                If _events.Count = 4 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            conf.Shutdown()
        End Using
        Assert.Equal({"Connected", "Disconnected", "Connected", "Disconnected"}, _events.ToArray())
    End Sub

    <Fact>
    Public Sub AServerThatDoesNotAnswerFailsTheConnection()
        _listener.Stop()
        Using conf As Conference = NewConference()
            Assert.Throws(Of IOException)(Sub() conf.ConnectToServer("127.0.0.1"))
        End Using
        Assert.Empty(_events)
    End Sub

    <Fact>
    Public Sub TheWizardSavesTheDeviceChosen()
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim wizard As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Text = "Audio wizard")
                                   If wizard Is Nothing Then Return
                                   timer.Stop()
                                   CType(wizard.Controls("cboDevice"), ComboBox).SelectedIndex = 1
                                   CType(wizard.Controls("btnOK"), Button).PerformClick()
                               End Sub
        timer.Start()
        Using conf As New Conference()
            conf.Wizard()
        End Using
        Assert.Equal("Line in (stand-in)", ConfigFile.Instance().GetString("audio/waveInDevice", ""))
    End Sub
End Class
