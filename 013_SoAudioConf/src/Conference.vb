Imports SoConfigFile
Imports VCProX

''' <summary>
''' The audio conference of the Home Unit on the VCPro library (created by ProgId): the wave-in
''' device chosen in the Wizard (setting audio/waveInDevice) feeds the RTP conference client, which
''' connects to the conference server at the caller's address (port: setting audio/port).
''' Connected is raised once the client reports the connection, Disconnected once when it ends
''' (Shutdown, a new ConnectToServer, or the server going away; then from a watcher thread).
''' </summary>
Public Class Conference
    Implements IDisposable

    Public Event Connected()
    Public Event Disconnected()

    ' The client's connection status (getConnectionStatus).
    Private Const StatusConnecting As Integer = 1
    Private Const StatusConnected As Integer = 2

    Private _client As IvcproRTPConfClientX
    Private _waveIn As IvcproWaveInDeviceX
    Private _localIp As String
    Private _connection As Object

    ''' <summary>Bytes per second the conference needs each way (8 kHz, 8-bit, mono).</summary>
    Public ReadOnly Property BandwidthNeeded() As Integer
        Get
            Return 8000
        End Get
    End Property

    ''' <summary>Creates the client and chains the chosen wave-in device to it; localIp names this user in the room.</summary>
    Public Sub InitializeClientMode(ByVal localIp As String)
        _localIp = localIp
        _client = CreateObject("VCProX.vcproRTPConfClientX")
        _waveIn = CreateObject("VCProX.vcproWaveInDeviceX")
        _waveIn.DeviceId = ChosenDevice(_waveIn)
        _waveIn.addConsumer2(_client.asConsumer())
    End Sub

    Friend Shared Function ChosenDevice(ByVal waveIn As IvcproWaveInDeviceX) As Integer
        Dim name As String = ConfigFile.Instance().GetString("audio/waveInDevice", "")
        For i As Integer = 0 To waveIn.GetDeviceCount() - 1
            If waveIn.GetDeviceName(i) = name Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Connects to the server at ip (ending a connection there is) and waits while the client is
    ''' connecting. Throws IOException, with the client's error, when the server doesn't answer.
    ''' </summary>
    Public Sub ConnectToServer(ByVal ip As String)
        Shutdown()
        _client.URI = String.Format("rtp://{0}:{1}/{2}", ip, ConfigFile.Instance().GetInteger("audio/port", 5004), _localIp)
        _client.Active = True
        Dim timeLeft As Integer
        Dim status As Integer = _client.getConnectionStatus(timeLeft)
        Do While status = StatusConnecting
            Threading.Thread.Sleep(50)
            status = _client.getConnectionStatus(timeLeft)
        Loop
        If status <> StatusConnected Then
            Throw New IOException(String.Format("The audio conference server {0} did not answer (error {1}).", ip, _client.getError()))
        End If
        Dim connection As New Object
        _connection = connection
        RaiseEvent Connected()
        Dim watcher As New Threading.Thread(Sub() Watch(connection))
        watcher.IsBackground = True
        watcher.Start()
    End Sub

    Private Sub Watch(ByVal connection As Object)
        Dim timeLeft As Integer
        Do While _connection Is connection AndAlso _client.getConnectionStatus(timeLeft) = StatusConnected
            Threading.Thread.Sleep(200)
        Loop
        If Threading.Interlocked.CompareExchange(_connection, Nothing, connection) Is connection Then RaiseEvent Disconnected()
    End Sub

    ''' <summary>Leaves the conference.</summary>
    Public Sub Shutdown()
        If _client Is Nothing Then Return
        Dim connection As Object = Threading.Interlocked.Exchange(_connection, Nothing)
        _client.disconnect_client()
        If connection IsNot Nothing Then RaiseEvent Disconnected()
    End Sub

    ''' <summary>The audio set-up: the recording device (saved) and its level (kept by the mixer).</summary>
    Public Sub Wizard()
        Using dialog As New FrmAudioWizard(If(_waveIn, CreateObject("VCProX.vcproWaveInDeviceX")), CreateObject("VCProX.vcproVolumeControlX"))
            dialog.ShowDialog()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Shutdown()
        If _waveIn IsNot Nothing Then _waveIn.removeConsumer2(_client.asConsumer())
        _waveIn = Nothing
        _client = Nothing
    End Sub
End Class
