' Connects a stethoscope audio source to a NetClient link, in one of four modes chosen by the
' configured type: a serial port, a paired Bluetooth stethoscope, playback of remote audio through
' a speaker with NAudio, or a microphone. Each capture path (the serial DataReceived handler, the
' StreamAudio thread and the wave-in callback) appends bytes to the shared _SendData queue under
' _SendDataLockObject. Once the queue holds more than _MinBytesToSend bytes, the capture path
' signals an AutoResetEvent. A single SendAvailableData thread then drains the queue and sends it
' as a STETHSTREAM command. Incoming STETHSTREAM data goes through Check_ReceivedCommand to the
' port, the Bluetooth output stream or the speaker buffer. Initialize must run before
' OpenSerialPort, and CloseSerialPort or Dispose stops the sender by setting _ClosePort and
' signalling the event.
Imports System.Threading
Imports QuaraFen
Imports System.IO
Imports quarafen.NetClient
Imports MMM.HealthCare.Scopes.Device
Imports MMM.HealthCare.Scopes.Device.Stethoscope
Imports NAudio
Imports NAudio.Wave
Imports NAudio.WindowsMediaFormat
Imports NAudio.Dmo
Imports System.Reflection
Imports System.Windows.Forms
Imports System.IO.Ports
Imports SoWavFilter
Imports SoConfigFile
''' <summary>
''' Only one audio path is active at a time, and IsOpen, Status, OpenSerialPort and
''' Check_ReceivedCommand all branch on the same string comparison against _Type.
''' </summary>
Public Class SoSteth
    Implements IDisposable

#Region "Enums"

    ''' <summary>
    ''' The names are compared as strings against the "steth/type" config value held in _Type, so
    ''' the config text must match a member name.
    ''' </summary>
    Public Enum StethoscopeType
        COM
        Bluetooth
        BluetoothToSpeaker
        Microphone
    End Enum


    ''' <summary>
    ''' Transmitter reads the stethoscope's audio input and sends it out; Receiver writes remote
    ''' audio into the stethoscope's audio output.
    ''' </summary>
    Public Enum BluetoothStethChannelInfo
        Transmitter
        Receiver
    End Enum

#End Region

#Region "Private Variables"
    Dim _sPort As SerialPort
    Dim _stethoscope As Stethoscope

    ''' <summary>
    ''' Set by cancelConnectBluetoothSteth; when true, connectBluetoothSteth's catch block stops
    ''' retrying after a failure.
    ''' </summary>
    Private _CancelConnectBluetooth As Boolean = False

    ''' <summary>
    ''' Recreated after every connect dialog in OpenSerialPort, because the previous instance is
    ''' disposed there.
    ''' </summary>
    Private frBluetoothConnect As frmBluetoothConnect = New frmBluetoothConnect
    Private _streamThread As Threading.Thread
    Private _isThreadRunning As Boolean = False
    Private _isBluetoothStream As Boolean = False
    ''' <summary>
    ''' Becomes true only in the Receiver branch after StartAudioOutput; Check_ReceivedCommand
    ''' writes to revieverOutputStream only while it is true.
    ''' </summary>
    Private _startRecievingBluetoothStream As Boolean = False
    Private _ChannelInfo As BluetoothStethChannelInfo
    Private _NetClient As QuaraFen.NetClient
    Private _BufferBytes As Integer = 2000
    ''' <summary>
    ''' A producer signals the sender only when the queue count is above this threshold; Initialize
    ''' replaces this value with the config value, whose default is 25.
    ''' </summary>
    Private _MinBytesToSend As Integer = 100

    ''' <summary>
    ''' Kept as a string, not as the enum, because it is read straight from the config file.
    ''' </summary>
    Private _Type As String = StethoscopeType.COM.ToString
    Private _Port As String
    Private _BaudRate As Integer = 19200
    Private _DataBits As Integer = 8
    Private _StopBits As Integer = 1
    Private _ReadBufferSize As Integer = 4096
    Private _WriteBufferSize As Integer = 4096


    ''' <summary>
    ''' A second NetClient, used only to carry bandwidth requests; ReserveNetClient creates it
    ''' lazily and CloseSerialPort disposes it.
    ''' </summary>
    Private _ReserveNetClient As QuaraFen.NetClient
    ''' <summary>
    ''' Set to _BaudRate / 8 when the reserve client is created; for example, 19200 becomes 2400.
    ''' </summary>
    Private _ReservedBandwidth As Integer = 0

    ''' <summary>
    ''' Auto-reset, so each Set wakes the sender thread for exactly one pass.
    ''' </summary>
    Private _SendAvailableDataWaitHandle As AutoResetEvent
    Private _SendAvailableDataThread As Thread
    ''' <summary>
    ''' Checked by the sender loop and by the capture handlers; once true, new data is ignored and
    ''' the sender exits.
    ''' </summary>
    Private _ClosePort As Boolean
    ''' <summary>
    ''' Shared between the capture threads and the sender; every enqueue and every drain happens
    ''' under _SendDataLockObject.
    ''' </summary>
    Private _SendData As Queue(Of Byte)
    Private _SendDataLockObject As Object = New Object
    Private _bufferedWaveProvider As BufferedWaveProvider
    Private _waveFormat As WaveFormat
    Private _waveOut As WaveOut
    Private frmSOFilterTweak As Form

    ''' <summary>
    ''' Caches the result of AllowRecieveToSpeakers as "True" or "False"; an empty string means it
    ''' has not been computed yet.
    ''' </summary>
    Private _AllowRecieveToSpeakers As String = ""
#End Region


    'list of scope commands
    Private Class StethoscopeCommands
        ''' <summary>
        ''' Stream audio.
        ''' </summary>
        Public Const StethStream As String = "STETHSTREAM"
    End Class

    ''' <summary>
    ''' Shared, nullable cache for IsAvailable, so the config file is read at most once per process.
    ''' </summary>
    Private Shared _IsAvailable As Boolean?

    ''' <summary>
    ''' Computed on first read: the value is true only when the entry assembly's name, in lower
    ''' case, contains "doctor". The result is stored as a string and converted back with CBool.
    ''' </summary>
    Friend ReadOnly Property AllowRecieveToSpeakers() As Boolean
        Get
            If String.IsNullOrEmpty(_AllowRecieveToSpeakers) Then
                _AllowRecieveToSpeakers = CStr(False)
                Dim assemblyName As String = GetEntryAssemblyName()
                If assemblyName.ToLower.Contains("doctor") Then
                    _AllowRecieveToSpeakers = CStr(True)
                End If
            End If
            Return CBool(_AllowRecieveToSpeakers)
        End Get
    End Property

    ''' <summary>
    ''' The configured port doubles as the serial number that getStethoscope matches against paired
    ''' devices; for every non-Bluetooth type the property returns "0".
    ''' </summary>
    Public ReadOnly Property _BluetoothPort As String
        Get
            If _Type = StethoscopeType.Bluetooth.ToString Then
                Return _Port
            Else
                Return "0"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the enum's numeric value as text: "0" for Transmitter and "1" for Receiver.
    ''' </summary>
    Public ReadOnly Property ChannelInfo As String
        Get
            Return CInt(_ChannelInfo)
        End Get
    End Property

    ''' <summary>
    ''' The Microphone type falls through to the empty Else, so the property returns the Boolean
    ''' default, False.
    ''' </summary>
    Public ReadOnly Property IsOpen As Boolean
        Get
            If _Type = StethoscopeType.COM.ToString Then
                Return (Not _sPort Is Nothing AndAlso _sPort.IsOpen)
            ElseIf _Type = StethoscopeType.Bluetooth.ToString Then
                Return (Not _stethoscope Is Nothing AndAlso _stethoscope.IsConnected)
            ElseIf _Type = StethoscopeType.BluetoothToSpeaker.ToString Then
                Return (Not _waveOut Is Nothing)
            Else
            End If
        End Get
    End Property

    Public Sub cancelConnectBluetoothSteth()
        _CancelConnectBluetooth = True
    End Sub

    ''' <summary>
    ''' Any failure to set the display image is swallowed, so the logo never stops a connection that
    ''' has already succeeded.
    ''' </summary>
    Private Sub showLogoOnBluetoothDevice()
        Try
            Dim bm As New Bitmap(My.Resources.Resource.SOLogo)
            _stethoscope.Display = bm
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult on the modal frBluetoothConnect closes that dialog, which returns
    ''' control to OpenSerialPort; this happens both on success and when the device is already
    ''' connected.
    ''' </summary>
    Public Sub connectBluetoothSteth()
        Try
            If Not _stethoscope Is Nothing Then

                If _stethoscope.IsConnected Then
                    Debug.WriteLine("Already conencted to bluetooth steth")
                    frBluetoothConnect.DialogResult = DialogResult.OK
                    Exit Sub

                End If
            End If
            Debug.WriteLine("Trying to connect to bluetooth steth")
            _stethoscope = getStethoscope(_BluetoothPort)
            If Not _stethoscope Is Nothing Then
                _stethoscope.Connect()
                frBluetoothConnect.DialogResult = DialogResult.OK
                Debug.WriteLine("connected to bluetooth steth")
                showLogoOnBluetoothDevice()
                ' The direction follows the _ChannelInfo value stored by OpenSerialPort before the
                ' dialog was shown.
                If _ChannelInfo = BluetoothStethChannelInfo.Receiver Then
                    revieverOutputStream = _stethoscope.AudioOutputStream
                    _stethoscope.StartAudioOutput()
                    _startRecievingBluetoothStream = True
                ElseIf _ChannelInfo = BluetoothStethChannelInfo.Transmitter Then
                    ' The reader thread starts before StartAudioInput; StreamAudio sleeps through
                    ' empty reads until audio arrives.
                    startBluetoothStream()
                    _stethoscope.StartAudioInput()

                End If
            End If

        Catch ex As StethoscopeException
            ' Every StethoscopeException is reported as "already connected", whatever its actual
            ' cause.
            MessageBox.Show("The stethoscope is already connected. Select a different stethoscope.")
        Catch ex As Exception
            ' For any other failure, unless the user cancelled, a stethoscope that was found but
            ' failed to connect is disposed and the whole lookup runs again recursively; a fresh
            ' device object comes from getStethoscope.
            If _CancelConnectBluetooth = False Then
                If Not _stethoscope Is Nothing AndAlso _stethoscope.IsConnected = False Then
                    Debug.WriteLine("Disposing bluetooth steth")

                    _stethoscope.Dispose()
                    connectBluetoothSteth()
                End If
            End If

        End Try
    End Sub

    Private Sub startBluetoothStream()

        _streamThread = New Threading.Thread(AddressOf StreamAudio)
        _streamThread.Name = "StreamThread"
        _streamThread.Start()
    End Sub

    Dim stream As Stream

    ''' <summary>
    ''' Reads up to 128 bytes at a time and sleeps 100 ms whenever a read returns nothing; it loops
    ''' until CloseSerialPort clears _isThreadRunning. The local stream hides the class-level field
    ''' of the same name.
    ''' </summary>
    Private Sub StreamAudio()
        Dim stream As Stream = _stethoscope.AudioInputStream

        ''set buffer size
        Dim streambuffer() As Byte = New Byte(127) {}

        _isThreadRunning = True

        ' Each start of streaming requests upload bandwidth equal to the serial rate in bytes per
        ' second.
        ReserveNetClient()
        _ReserveNetClient.RequestedUploadBandwidth = _ReservedBandwidth


        While _isThreadRunning

            Dim length As Integer = stream.Read(streambuffer, 0, streambuffer.Length)
            If length <= 0 Then
                Thread.Sleep(100)

                Continue While
            End If


            SyncLock _SendDataLockObject

                For i As Integer = 0 To length - 1
                    _SendData.Enqueue(streambuffer(i))
                Next

                ' The signal is sent inside the lock, after the enqueue, so the sender sees at
                ' least the bytes that caused it.
                If _SendData.Count > _MinBytesToSend Then _SendAvailableDataWaitHandle.Set()

            End SyncLock

        End While

    End Sub

    ''' <summary>
    ''' Returns the paired stethoscope whose SerialNumber equals the argument. If listing fails
    ''' (after a message box) or nothing matches, the function ends without a Return and yields
    ''' Nothing.
    ''' </summary>
    Private Function getStethoscope(ByVal serialNumber As String)
        Dim stethScopes As IList(Of Stethoscope)
        Dim btManager As IBluetoothManager = ConfigurationFactory.GetBluetoothManager

        Try
            stethScopes = btManager.GetPairedDevices()
        Catch ex As PlatformNotSupportedException
            MessageBox.Show("Could not find the computer's Bluetooth antenna. Make sure the Bluetooth antenna is plugged in and Bluetooth is enabled.")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        If Not stethScopes Is Nothing Then
            For Each st As Stethoscope In stethScopes

                If st.SerialNumber = serialNumber Then
                    Return st
                End If
            Next
        End If


    End Function

    Dim revieverOutputStream As Stream
    Dim offset As Integer = 0

    Dim _waveIn As WaveInEvent


    ''' <summary>
    ''' The port "0", which is also the default when the key is missing, means no stethoscope is
    ''' configured; the answer is cached for the life of the process.
    ''' </summary>
    Public Shared ReadOnly Property IsAvailable() As Boolean
        Get
            If Not _IsAvailable.HasValue Then
                Dim cfg As ConfigFile = ConfigFile.Instance()
                If (cfg.GetString("steth/port", "0") = "0") Then
                    _IsAvailable = False
                Else
                    _IsAvailable = True
                End If
            End If
            Return _IsAvailable
        End Get
    End Property

    ''' <summary>
    ''' Reports "Port not initialized." when the active type's device object is missing and an empty
    ''' string otherwise; the Microphone type always gives an empty string.
    ''' </summary>
    Public ReadOnly Property Status() As String

        Get
            If _Type = StethoscopeType.COM.ToString Then
                If _sPort Is Nothing Then
                    Return "Port not initialized."
                End If
            ElseIf _Type = StethoscopeType.Bluetooth.ToString Then
                If _stethoscope Is Nothing Then
                    Return "Port not initialized."
                End If
            ElseIf _Type = StethoscopeType.BluetoothToSpeaker.ToString Then
                If _waveOut Is Nothing Then
                    Return "Port not initialized."
                End If
            Else

            End If

            Return String.Empty
        End Get

    End Property

#Region "Configuration"


    ''' <summary>
    '''  Initializes the component with information from the config file. 
    ''' </summary>
    ''' <remarks>
    ''' This method must be called before opening a serial port.
    ''' </remarks>
    Public Sub Initialize()
        ' Each Get call below falls back to the given default when the config key is absent.
        Debug.WriteLine("Initialize called", "SoSteth.SoSteth")

        Dim cfg As ConfigFile = ConfigFile.Instance

        _Type = cfg.GetString("steth/type", StethoscopeType.COM.ToString)
        _Port = cfg.GetString("steth/port", "0")
        _BaudRate = cfg.GetInteger("steth/speed", 19200)
        _DataBits = cfg.GetInteger("steth/dataBits", 8)
        _StopBits = cfg.GetInteger("steth/stopBits", 1)
        ' The default here is 25, not the field's initial 100, so after Initialize the threshold
        ' is 25 unless configured.
        _MinBytesToSend = cfg.GetInteger("steth/minBytesToSend", 25)
        _ReadBufferSize = cfg.GetInteger("steth/readBufferSize", 4096)
        _WriteBufferSize = cfg.GetInteger("steth/writeBufferSize", 4096)
    End Sub


    Public Sub ShowConfiguration()

        Dim frmSetup As New frmSetup(Me)
        frmSetup.ShowDialog()
        ' Reloads the settings after the dialog closes, so edits apply to the next OpenSerialPort
        ' call.
        Initialize()
    End Sub

#End Region

#Region "Event Handlers"

    Private Function GetEntryAssemblyName() As String
        Dim curAssembly As Assembly = Assembly.GetEntryAssembly

        Dim assemblyName As String = curAssembly.GetName().Name
        Return assemblyName

    End Function

    ''' <summary>
    '''  Receives stethoscope data from the serial port and stores it in a buffer.
    ''' </summary>
    ''' <remarks>
    '''  This method is called when data is received from the serial port. 
    ''' </remarks>
    Private Sub sPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        ' SerialPort raises DataReceived on a worker thread, so this handler runs alongside the
        ' sender thread and relies on the shared lock.
        Try
            If _ClosePort Then Exit Sub

            ReserveNetClient()
            _ReserveNetClient.RequestedUploadBandwidth = _ReservedBandwidth

            ' Drains the port in chunks sized to what is waiting; for example, 300 waiting bytes
            ' give one 300-byte buffer, which is then queued.
            While _sPort.BytesToRead > 0
                Dim bytesToRead As Integer
                bytesToRead = _sPort.BytesToRead

                Dim renderBuffer As Byte()
                renderBuffer = New Byte(bytesToRead - 1) {}

                ''Read the data that is available on the serial port.
                ''Copy this data to renderBuffer.
                _sPort.Read(renderBuffer, 0, bytesToRead)

                Debug.WriteLine("Received " & bytesToRead & " bytes from port", "SoSteth.SoSteth")

                SyncLock _SendDataLockObject
                    For Each b In renderBuffer
                        _SendData.Enqueue(b)
                    Next

                    If _SendData.Count > _MinBytesToSend Then
                        _SendAvailableDataWaitHandle.Set()
                    End If


                End SyncLock
            End While
        Catch ex As Exception
            Trace.WriteLine(ex.ToString, "SoSteth.SoSteth")
        End Try

    End Sub

    ''' <summary>
    ''' The count is checked without the lock, but the copy and clear run under it, and the network
    ''' send runs outside it so producers are not blocked. For example, with a threshold of 25, a
    ''' wake with 30 bytes queued sends all 30 and empties the queue.
    ''' </summary>
    Private Sub SendAvailableData()
        Debug.WriteLine("SendAvailableData started", "SoSteth.SoSteth")

        While Not _ClosePort
            If _SendData.Count > _MinBytesToSend Then

                Dim toSend() As Byte

                SyncLock _SendDataLockObject
                    toSend = _SendData.ToArray()
                    _SendData.Clear()
                End SyncLock

                Debug.WriteLine("Sending " & toSend.Length & " bytes to remote", "SoSteth.SoSteth")
                _NetClient.SendCommand(StethoscopeCommands.StethStream, "", toSend)

            End If

            ' Skips the wait once closing starts, so the loop re-checks _ClosePort and exits.
            If Not _ClosePort Then _SendAvailableDataWaitHandle.WaitOne()

        End While

        Debug.WriteLine("SendAvailableData exiting", "SoSteth.SoSteth")
    End Sub

    ''' <summary>
    ''' Returns True when the command is STETHSTREAM and False otherwise, so the caller can tell
    ''' whether this object handled it. Data is dropped when the current path is not open.
    ''' </summary>
    Public Function Check_ReceivedCommand(ByVal sender As NetClient, ByVal e As NetClient.ReceivedCommandEventArgs)
        If e.CommandName = StethoscopeCommands.StethStream Then
            'This stream of commands involves interactive data acquisition
            If Not _ReserveNetClient Is Nothing Then
                _ReserveNetClient.RequestedDownloadBandwidth = _ReservedBandwidth
            End If


            If Not e.Data Is Nothing AndAlso IsOpen Then
                Debug.WriteLine("Received " & e.Data.Length & " bytes from remote", "SoSteth.SoSteth")
                ' Works on a copy of the payload rather than the event's own array.
                Dim toSend(e.Data.Length - 1) As Byte
                Array.Copy(e.Data, toSend, e.Data.Length)

                If _Type = StethoscopeType.COM.ToString Then
                    _sPort.Write(toSend, 0, toSend.Length)
                ElseIf _Type = StethoscopeType.Bluetooth.ToString Then

                    If _startRecievingBluetoothStream Then

                        If _stethoscope.IsConnected Then revieverOutputStream.Write(toSend, 0, toSend.Length)
                    End If

                ElseIf _Type = StethoscopeType.BluetoothToSpeaker.ToString Then
                    _bufferedWaveProvider.AddSamples(toSend, 0, toSend.Length)
                    ' Playback starts once 4000 bytes are buffered: at 8000 Hz, 16-bit mono (16000
                    ' bytes per second) that is 0.25 s of audio, which gives a cushion before
                    ' output begins.
                    If _bufferedWaveProvider.BufferedBytes >= 4000 Then
                        If _waveOut.PlaybackState <> PlaybackState.Playing Then
                            _waveOut.Play()
                        End If
                    End If

                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    '''  Makes a reservation to send data to the serial port.
    ''' </summary>
    ''' <remarks>
    '''  This allows the stethoscope to acquire audio for its entire duration. 
    ''' </remarks>
    Private Sub ReserveNetClient()
        ' Runs only once per reserve client, so the bandwidth uses the baud rate current at
        ' creation; after CloseSerialPort clears the client, the next call recomputes it.
        If _ReserveNetClient Is Nothing Then
            _ReserveNetClient = New NetClient
            _ReservedBandwidth = _BaudRate / 8
        End If
    End Sub

#End Region

#Region "Connect/Close"

    ''' <summary>
    '''  Opens a connection to the serial port and starts sending and receiving data.
    ''' </summary>
    ''' <param name="netClient">The NetClient component. </param>
    Public Sub OpenSerialPort(ByVal netClient As NetClient, ByVal ChannelInfo As BluetoothStethChannelInfo)
        Debug.WriteLine("OpenSerialPort called", "SoSteth.SoSteth")

        If netClient Is Nothing Then
            Throw New ArgumentNullException("netClient", "The netClient instance to use for sending stethoscope data must be specified.")
        End If

        ReserveNetClient()

        ' A new queue on each open drops any bytes left from the previous session.
        _SendData = New Queue(Of Byte)
        _ClosePort = False

        ' The sender thread is started only when the field is Nothing; CloseSerialPort clears the
        ' field, so each reopen starts a new thread and event.
        If _SendAvailableDataThread Is Nothing Then
            _SendAvailableDataWaitHandle = New AutoResetEvent(False)
            _SendAvailableDataThread = New Thread(AddressOf SendAvailableData)
            _SendAvailableDataThread.Name = "SoSteth SendAvailableData"
            _SendAvailableDataThread.Start()
        End If

        ' Must be set before any capture path fills the queue past the threshold, because the
        ' sender uses this client.
        _NetClient = netClient

        'Open the serial port.
        If _Type = StethoscopeType.COM.ToString Then
            _sPort = New SerialPort
            _sPort.PortName = _Port
            _sPort.BaudRate = _BaudRate
            _sPort.DataBits = _DataBits
            _sPort.StopBits = _StopBits
            _sPort.ReadBufferSize = _ReadBufferSize
            _sPort.WriteBufferSize = _WriteBufferSize
            ' The handler is attached before Open so that no early data event is missed.
            AddHandler _sPort.DataReceived, AddressOf sPort_DataReceived
            _sPort.Open()
        ElseIf _Type = StethoscopeType.Bluetooth.ToString Then

            ' Shows the modal connect dialog only when there is no connected stethoscope; the
            ' dialog is then disposed and replaced, because a disposed form cannot be shown again.
            If _stethoscope Is Nothing OrElse _stethoscope.IsConnected = False Then
                _ChannelInfo = ChannelInfo
                _CancelConnectBluetooth = False

                frBluetoothConnect.setSoSteth(Me)

                If frBluetoothConnect.ShowDialog = DialogResult.OK Then

                End If

                frBluetoothConnect.Dispose()
                frBluetoothConnect = New frmBluetoothConnect
            End If

        ElseIf _Type = StethoscopeType.BluetoothToSpeaker.ToString Then
            ' Finds the output device whose product name equals the configured port; if none
            ' matches, device 0 is used.
            Dim DeviceInd As Integer = 0

            For d As Integer = 0 To WaveOut.DeviceCount - 1
                Dim capabilities As WaveOutCapabilities = WaveOut.GetCapabilities(d)

                If capabilities.ProductName = _Port Then
                    DeviceInd = d
                    Exit For

                End If
            Next

            ' Built once per open. The 8000 Hz, 16-bit mono format must match the bytes that
            ' arrive remotely. DiscardOnBufferOverflow drops excess samples instead of throwing.
            ' Audio flows from the buffer through the sample provider and SoWavFilter to WaveOut.
            If _waveOut Is Nothing Then
                _waveFormat = New WaveFormat(8000, 16, 1)
                _bufferedWaveProvider = New BufferedWaveProvider(_waveFormat)
                _bufferedWaveProvider.DiscardOnBufferOverflow = True
                _waveOut = New WaveOut()
                _waveOut.DeviceNumber = DeviceInd

                Dim m_PcmProvider = _bufferedWaveProvider.ToSampleProvider()
                Dim _soWavFilter As New SoWavFilter.SoWavFilter(m_PcmProvider)
                frmSOFilterTweak = _soWavFilter.InitFilterTweakWindow()
                frmSOFilterTweak.Show()
                _waveOut.Init(_soWavFilter, False)
            End If


        ElseIf _Type = StethoscopeType.Microphone.ToString Then

            ' -1 means no device matched; in that case nothing is recorded and no error is raised.
            Dim micInd As Integer = -1

            For d As Integer = 0 To WaveInEvent.DeviceCount - 1
                Dim capabilities As WaveInCapabilities = WaveInEvent.GetCapabilities(d)

                If capabilities.ProductName = _Port Then
                    micInd = d
                    Exit For

                End If
            Next

            If micInd > -1 Then

                _waveIn = New WaveInEvent()
                _waveIn.DeviceNumber = micInd
                ' Uses the same 8000 Hz, 16-bit mono format that the speaker path plays, so
                ' captured bytes can be played unchanged on the other side.
                _waveIn.WaveFormat = New WaveFormat(8000, 16, 1)
                AddHandler _waveIn.DataAvailable, AddressOf OnDataAvailable

                _waveIn.StartRecording()

            End If

        Else

        End If


    End Sub

    ''' <summary>
    ''' Event handler called when the wave in device provides new PCM samples
    ''' </summary>
    ''' <param name="sender">The sender of the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub OnDataAvailable(ByVal sender As Object, ByVal e As WaveInEventArgs)
        Try
            If _ClosePort Then Exit Sub

            ReserveNetClient()
            _ReserveNetClient.RequestedUploadBandwidth = _ReservedBandwidth

            SyncLock _SendDataLockObject
                ' Only the first BytesRecorded bytes of e.Buffer hold new audio, so the loop stops
                ' there instead of at the buffer length.
                For i As Integer = 0 To e.BytesRecorded - 1
                    _SendData.Enqueue(e.Buffer(i))
                Next
                If _SendData.Count > _MinBytesToSend Then
                    _SendAvailableDataWaitHandle.Set()
                End If
            End SyncLock



            Debug.WriteLine("Received " & e.BytesRecorded & " bytes from microphone", "AudioCapture")

        Catch ex As Exception
            Trace.WriteLine(ex.ToString, "AudioCapture")
        End Try
    End Sub

    ''' <summary>
    '''  Closes resources created by the component.
    ''' </summary>
    Public Sub CloseSerialPort()
        Debug.WriteLine("CloseSerialPort called", "SoSteth.SoSteth")

        ' The flag is set and the event signalled first, so the sender thread leaves its wait and
        ' exits before the resources are released.
        _ClosePort = True

        If Not _SendAvailableDataWaitHandle Is Nothing Then
            _SendAvailableDataWaitHandle.Set()
        End If
        _SendAvailableDataThread = Nothing

        If Not _sPort Is Nothing Then
            If _sPort.IsOpen Then _sPort.Close()
            _sPort.Dispose()
            _sPort = Nothing
        End If

        If Not _stethoscope Is Nothing Then
            ' The reader thread is stopped before the stethoscope is disconnected and disposed,
            ' because the thread reads from its input stream.
            If _isThreadRunning Then
                _isThreadRunning = False
                _streamThread.Abort()
            End If

            If _stethoscope.IsConnected Then

                _stethoscope.Disconnect()

            End If
            _stethoscope.Dispose()

            _stethoscope = Nothing
        End If

        If Not _waveOut Is Nothing Then
            ' Playback stops before disposal; the buffer is then cleared and released, and the
            ' next open builds a new one.
            _waveOut.Stop()
            _waveOut.Dispose()
            _waveOut = Nothing
            _bufferedWaveProvider.ClearBuffer()
            _bufferedWaveProvider = Nothing
        End If

        If Not _waveIn Is Nothing Then
            _waveIn.Dispose()
            _waveIn = Nothing
        End If

        If Not frmSOFilterTweak Is Nothing Then
            frmSOFilterTweak.Close()
            frmSOFilterTweak = Nothing
        End If

        ' Clearing the reserve client makes the next ReserveNetClient call create a new one.
        If Not _ReserveNetClient Is Nothing Then
            _ReserveNetClient.Dispose()
            _ReserveNetClient = Nothing
        End If

    End Sub

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean = False ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The stop flag and signal apply even when disposing is False; CloseSerialPort runs only
        ' for an explicit Dispose, and any exception it throws is swallowed.
        If Not Me.disposedValue Then
            _ClosePort = True

            If Not _SendAvailableDataWaitHandle Is Nothing Then
                _SendAvailableDataWaitHandle.Set()
            End If

            If disposing Then
                Try
                    CloseSerialPort()
                Catch ex As Exception
                End Try
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Tells the runtime that no finalizer needs to run for this object after an explicit
        ' Dispose.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
