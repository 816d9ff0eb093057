Imports System.Net.Sockets
Imports System.Net

Public Class NetClient
  Implements IDisposable
  'shared counter to track the next available client id
  Shared _NextId As Integer = 0

  ''' <summary>
  ''' Reset and started when a payload begins arriving over several reads, and stopped when it ends;
  ''' the Receiving and Received rates divide byte counts by its elapsed milliseconds.
  ''' </summary>
  Private _MessageSpeedTimer As New Stopwatch
  Private _Id As Integer
  Private _Key As String
  ''' <summary>
  ''' These two hold the last address seen. The matching properties refresh them only while a
  ''' connection object exists, so after a detach they keep returning the old values.
  ''' </summary>
  Private _RemoteIPAddress As String = Nothing
  Private _LocalIPAddress As String = Nothing
  Private _LastAliveTime As DateTime
  ''' <summary>
  ''' Makes Disconnect run at most once, however often Dispose is called.
  ''' </summary>
  Private _Disposed As Boolean = False

  'key functioning threads for each client
  Private _MonitorConnectionThread As Threading.Thread

  Private _TempClientConn As TCPClientEX

  'the current client connection
  Private _ClientConn As TCPClientEX
  ''' <summary>
  ''' Guards every read and replacement of _ClientConn, which the caller's thread, the monitor
  ''' thread and the read callback all touch.
  ''' </summary>
  Private _ClientConnLock As New Object

  ''' <summary>
  ''' Held for the whole write of one frame, so frames sent from different threads never interleave
  ''' on the stream.
  ''' </summary>
  Private _StreamWriteLock As New Object
  ''' <summary>
  ''' Raised by a frame's size before its write and lowered after it, so it is non-zero only while a
  ''' send is in progress.
  ''' </summary>
  Private _BytesToSend As Integer = 0
  Private _FilePath As String = String.Empty
  ''' <summary>
  ''' One buffer is reused by every BeginRead. StreamReceiver parses it completely before it issues
  ''' the next read, so the buffer is never refilled during a parse.
  ''' </summary>
  Private _ReadBuffer As Byte()
  Private _CommandXmlDoc As New Xml.XmlDocument
  ''' <summary>
  ''' Receive state: while _ReceivingData is set, body bytes go straight into _Data or
  ''' _TempFileStream. Otherwise bytes gather in _DataStream until a whole length prefix and header
  ''' are present, and _ReceivingCommand marks that a header is expected.
  ''' </summary>
  Private _ReceivingData As Boolean = False
  Private _ReceivingCommand As Boolean = True
  Private _Data() As Byte
  ''' <summary>
  ''' Non-Nothing while the current payload is a file; ProcessCommand uses this to choose between
  ''' saving a file and raising ReceivedCommand.
  ''' </summary>
  Private _TempFileStream As IO.FileStream
  Private _CommandName As String
  Private _CommandParameters As String
  ''' <summary>
  ''' Body size taken from the header's S element. _DataPosition counts the body bytes received so
  ''' far while streaming and is reset to 0 when the body completes.
  ''' </summary>
  Private _TotalDataBytes As Int64 = 0
  Private _DataPosition As Int64
  ''' <summary>
  ''' Raw bytes not yet consumed as frames. It may hold part of a frame or several frames, and it is
  ''' set to Nothing once a body starts streaming.
  ''' </summary>
  Private _DataStream() As Byte
  ''' <summary>
  ''' Set by FindInterfaceName after a connection is made and used as the key into NetManager's
  ''' interface statistics.
  ''' </summary>
  Private _InterfaceName As String
  Private _Host As String
  Private _TcpConnectThread As Threading.Thread
  ''' <summary>
  ''' Set by Disconnect to end the monitor loop, set again by the monitor when it exits, and cleared
  ''' by Connect before a new connection.
  ''' </summary>
  Private _StopRunning As Boolean = False
  Private _RequestedUploadBandwidth As Integer = 0
  Private _RequestedDownloadBandwidth As Integer = 0

  ''' <summary>
  ''' Each instance takes a new id, stamps its alive time and registers with NetManager; Dispose
  ''' removes it again.
  ''' </summary>
  Public Sub New()
    'increment the next available id
    _Id = Threading.Interlocked.Increment(_NextId)
    Me.LastAliveTime = DateTime.Now
    NetManager.Instance.AddNetClient(Me)
  End Sub

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Debug.WriteLine("Dispose", "NetClient " & _Id)
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  ''' <summary>
  ''' Disconnect runs only on the first call and only when disposing is True. The removal from
  ''' NetManager sits outside both checks, so it runs on every call.
  ''' </summary>
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    If Not _Disposed Then
      _Disposed = True
      If disposing Then
        ' Free other state (managed objects) that should implement iDisposable
        Disconnect()
      End If
    End If
    NetManager.Instance.RemoveNetClient(Me)
  End Sub


  ''' <summary>
  ''' Connected is raised on the thread running AttachAndMonitor, Disconnected on the monitor
  ''' thread, and the receive events on the thread running the read callback, so handlers must not
  ''' assume any particular thread.
  ''' </summary>
  Public Event Connected(ByVal sender As NetClient, ByVal e As ConnectedEventArgs)
  Public Event Disconnected(ByVal sender As NetClient, ByVal e As DisconnectedEventArgs)
  Public Event Receiving(ByVal sender As NetClient, ByVal e As ReceivingEventArgs)
  Public Event Received(ByVal sender As NetClient, ByVal e As ReceivedEventArgs)
  Public Event StartReceivingCommand(ByVal sender As NetClient, ByVal e As StartReceivingCommandEventArgs)
  Public Event ReceivedCommand(ByVal sender As NetClient, ByVal e As ReceivedCommandEventArgs)
  Public Event StartReceivingFile(ByVal sender As NetClient, ByVal e As StartReceivingFileEventArgs)
  Public Event ReceivedFile(ByVal sender As NetClient, ByVal e As ReceivedFileEventArgs)

  ''' <summary>
  ''' Created once and passed to every BeginRead, with the connection itself as the state object.
  ''' </summary>
  Private _NetworkStreamDelegate As New AsyncCallback(AddressOf StreamReceiver)

  Public Property Key() As String
    Set(ByVal Value As String)
      _Key = Value
    End Set
    Get
      Return _Key
    End Get
  End Property
  Public ReadOnly Property RemoteIPAddress() As String
    Get
      ' Copying the field to a local means a detach on another thread that sets it to Nothing
      ' cannot strike between the check and the use. LocalIPAddress and IsConnected use the same
      ' pattern.
      Dim tempClient As TCPClientEX = _ClientConn
      If tempClient IsNot Nothing Then
        _RemoteIPAddress = tempClient.RemoteIPAddress
      End If
      Return _RemoteIPAddress
    End Get
  End Property
  Public ReadOnly Property LocalIPAddress() As String
    Get
      Dim tempClient As TCPClientEX = _ClientConn
      If tempClient IsNot Nothing Then
        _LocalIPAddress = tempClient.LocalIPAddress
      End If
      Return _LocalIPAddress
    End Get
  End Property
  Public ReadOnly Property IsConnected() As Boolean
    Get
      Dim tempClient As TCPClientEX = _ClientConn
      If tempClient Is Nothing Then
        Return False
      Else
        Return tempClient.IsConnected
      End If
    End Get
  End Property

  Public Property LastAliveTime() As DateTime
    Get
      Return _LastAliveTime
    End Get
    Set(ByVal value As DateTime)
      _LastAliveTime = value
    End Set
  End Property


  Public ReadOnly Property InterfaceName() As String
    Get
      Return _InterfaceName
    End Get
  End Property
  Public Property FilePath() As String
    Set(ByVal Value As String)
      _FilePath = Value
    End Set
    Get
      Return _FilePath
    End Get
  End Property
  ''' <summary>
  ''' Returns Nothing when no interface was matched or when NetManager holds no entry under that
  ''' name. The bandwidth properties and PreProcessCommand read through this property.
  ''' </summary>
  Public ReadOnly Property InterfaceStatistics() As NetManager.InterfaceStatistics
    Get
      If _InterfaceName IsNot Nothing AndAlso NetManager.Instance.Statistics.Interfaces.ContainsKey(_InterfaceName) Then
        Return NetManager.Instance.Statistics.Interfaces(_InterfaceName)
      End If
      Return Nothing
    End Get
  End Property
  ''' <summary>
  ''' Headroom is peak minus current rate: a peak of 100000 and a current rate of 30000 bytes per
  ''' second give 70000. With no statistics the fixed 19200 is returned. The download property below
  ''' works the same way on the receive figures.
  ''' </summary>
  Public ReadOnly Property GetAvailableUploadBandwidth() As Integer
    Get
      Dim ifStats As NetManager.InterfaceStatistics = Me.InterfaceStatistics
      'if we found matching interface statistics...
      If ifStats IsNot Nothing Then
        Return CInt(ifStats.PeakSendBytesPerSecond - ifStats.SendBytesPerSecond)
      Else
        Return 19200
      End If
    End Get
  End Property
  Public ReadOnly Property GetAvailableDownloadBandwidth() As Integer
    Get
      Dim ifStats As NetManager.InterfaceStatistics = Me.InterfaceStatistics
      'if we found matching interface statistics...
      If ifStats IsNot Nothing Then
        Return CInt(ifStats.PeakReceiveBytesPerSecond - ifStats.ReceiveBytesPerSecond)
      Else
        Return 19200
      End If
    End Get
  End Property
  Public Property RequestedUploadBandwidth() As Integer
    Set(ByVal value As Integer)
      _RequestedUploadBandwidth = value
    End Set
    Get
      Return _RequestedUploadBandwidth
    End Get
  End Property
  Public Property RequestedDownloadBandwidth() As Integer
    Set(ByVal value As Integer)
      _RequestedDownloadBandwidth = value
    End Set
    Get
      Return _RequestedDownloadBandwidth
    End Get
  End Property
  Public ReadOnly Property BytesToSend() As Integer
    Get
      Return _BytesToSend
    End Get
  End Property

  ''' <summary>
  ''' _Host is stored before the checks, so it changes even when Connect throws.
  ''' </summary>
  Public Sub Connect(ByVal Host As String, ByVal port As Short)
    Debug.WriteLine("Connect entered: " & Host & ":" & port, "NetClient " & _Id)
    _Host = Host

    'only issue client connection based on  (static) property of socket class
    If Me.IsConnected() Then
      Throw New ApplicationException("Already connected")
    End If
    'if another monitor thread is still running
    If _MonitorConnectionThread IsNot Nothing Then
      Throw New ApplicationException("Not ready to connect. Still monitoring old connection")
    End If
    Try
      ' Must be reset before attaching, or the new monitor loop would see the old stop request and
      ' end at once.
      _StopRunning = False
      ' The whole attach, including its wait of up to about four seconds, runs while this lock is
      ' held. Sends and read callbacks that need the lock wait until it returns.
      SyncLock (_ClientConnLock)
        _ClientConn = New TCPClientEX(_Host, port)
        If _ClientConn IsNot Nothing Then
          AttachAndMonitor(_ClientConn)
        End If
      End SyncLock
    Catch ex As Exception
      Trace.WriteLine(ex.ToString, "NetClient " & _Id)
      Throw
    Finally
      Debug.WriteLine("Connect exiting", "NetClient " & _Id)
    End Try
  End Sub

  ''' <summary>
  ''' Public so that an already-created connection can be adopted directly as well as through
  ''' Connect. Reading starts before the connected check, and the monitor thread is started whether
  ''' or not the connection came up. If it did not come up, the monitor's first check ends its loop
  ''' and Disconnected is raised.
  ''' </summary>
  Public Sub AttachAndMonitor(ByVal clientConn As TCPClientEX)
    Debug.WriteLine("AttachAndMonitor entered", "NetClient " & _Id)
    Try
      Dim tmoMs As Integer
      Dim tmoElapsed As Integer
      Dim shouldContinue As Boolean
      Debug.WriteLine("Attach entered: " & clientConn.RemoteIPAddress, "NetClient " & _Id)
      _ClientConn = clientConn
      If _ClientConn IsNot Nothing Then
        ' ReDim takes an upper bound, so the buffer has one element more than the READ_BUFFER_SIZE
        ' bytes each read asks for.
        ReDim _ReadBuffer(READ_BUFFER_SIZE)
        _ClientConn.GetStream.BeginRead(_ReadBuffer, 0, READ_BUFFER_SIZE, _NetworkStreamDelegate, _ClientConn)

        Debug.WriteLine("Attach waiting for connection...", "NetClient " & _Id)
        ' Polls every 50 ms while elapsed time is at most 4000 ms. The last check comes at 4000 ms
        ' and the loop gives up at 4050, so there are at most 80 checks.
        tmoMs = 4000
        tmoElapsed = 0
        shouldContinue = Not _ClientConn.IsConnected
        While shouldContinue
          System.Threading.Thread.Sleep(50)
          tmoElapsed = tmoElapsed + 50
          If tmoMs >= tmoElapsed Then
            shouldContinue = Not _ClientConn.IsConnected
          Else
            shouldContinue = False
          End If
        End While
        If Not _ClientConn.IsConnected Then
          Debug.WriteLine("Attach is NOT connected", "NetClient " & _Id)
        Else
          Debug.WriteLine("Attach is connected", "NetClient " & _Id)
          ' Runs before Connected is raised, so handlers can already read InterfaceName and
          ' InterfaceStatistics. It needs RemoteIPAddress, which is known only once connected.
          FindInterfaceName()
          NetManager.Instance.StartMonitoring()
          Dim e As New ConnectedEventArgs
          RaiseEvent Connected(Me, e)
        End If
        StartMonitoringConnection()
      End If
    Catch ex As Exception
      Debug.WriteLine(ex.ToString, "NetClient " & _Id)
      Throw
    Finally
      Debug.WriteLine("AttachAndMonitor exiting", "NetClient " & _Id)
    End Try
  End Sub


  Private Sub StartMonitoringConnection()
    ' The caller's culture is stored in Culture so the monitor thread can copy it. The early exit
    ' keeps a single monitor thread per instance.
    Culture = System.Threading.Thread.CurrentThread.CurrentCulture
    If _MonitorConnectionThread IsNot Nothing Then Exit Sub
    _MonitorConnectionThread = New Threading.Thread(AddressOf MonitorConnection)
    _MonitorConnectionThread.Name = "MonitorConnection"
    _MonitorConnectionThread.Start()
  End Sub

  Private Sub MonitorConnection()
    Debug.WriteLine("MonitorConnection entered", "NetClient " & _Id)
    Threading.Thread.CurrentThread.CurrentUICulture = Culture
    Threading.Thread.CurrentThread.CurrentCulture = Culture
    ' Nothing ever sets this local event, so each WaitOne simply times out after one second. A
    ' stop request or a dropped connection is therefore noticed within about that long.
    Dim are As New Threading.AutoResetEvent(False)
    Dim se_timeout As TimeSpan = TimeSpan.FromMilliseconds(1000)

    Try
      Me.LastAliveTime = DateTime.Now
      Debug.WriteLine("MonitorConnection starting monitor loop", "NetClient " & _Id)
      While Not _StopRunning
        ' Leaving the While from inside SyncLock still releases the lock.
        SyncLock _ClientConnLock
          'check to see if connection is still alive
          If _ClientConn Is Nothing OrElse Not _ClientConn.IsConnected Then Exit While
        End SyncLock
        If _StopRunning Then
          Debug.WriteLine("_StopRunning=true in MonitorConnection loop", "NetClient " & _Id)
        End If
        'sleep this thread when idle
        are.WaitOne(se_timeout)
      End While
      Debug.WriteLine("MonitorConnection exiting monitor loop", "NetClient " & _Id)
    Catch ex As Exception
      Debug.WriteLine(ex.ToString, "NetClient " & _Id)
    Finally
      ' Order matters here: the stop flag is set, the connection torn down and the thread field
      ' cleared before Disconnected is raised. A Disconnected handler may therefore call Connect
      ' without hitting the still-monitoring check.
      _StopRunning = True
      DetachClientConn()
      ' Cleared once the connection is closed: Disconnect waits for this, so a Connect right
      ' after it keeps its new connection.
      _MonitorConnectionThread = Nothing
      Dim e As New DisconnectedEventArgs
      RaiseEvent Disconnected(Me, e)
      Trace.WriteLine("MonitorConnection exiting", "NetClient " & _Id)
    End Try
  End Sub

  ''' <summary>
  ''' Each teardown step has its own Try, so a failure in one still lets the later steps run and
  ''' _ClientConn always ends as Nothing. Clearing it under the lock makes any pending read callback
  ''' find no current connection and return without calling EndRead.
  ''' </summary>
  Private Sub DetachClientConn()
    Debug.WriteLine("DetachClientConn entered", "NetClient " & _Id)
    Dim disconnected As Boolean = False
    SyncLock _ClientConnLock
      If _ClientConn IsNot Nothing Then
        If _ClientConn.Client IsNot Nothing Then
          Try
            _ClientConn.Client.Shutdown(Net.Sockets.SocketShutdown.Both)
          Catch ex2 As Exception
            Debug.WriteLine("MonitorConnectionThread _ClientConn.Client.Shutdown(Net.Sockets.SocketShutdown.Both) crashed", "NetClient " & _Id)
            'do nothing
          End Try
          Try
            _ClientConn.Client.Disconnect(True)
          Catch ex2 As Exception
            Debug.WriteLine("MonitorConnectionThread _ClientConn.Client.Disconnect(True) crashed", "NetClient " & _Id)
            'do nothing
          End Try
          Try
            _ClientConn.Client.Close()
          Catch ex2 As Exception
            Debug.WriteLine("MonitorConnectionThread _ClientConn.Client.Close() crashed", "NetClient " & _Id)
            'do nothing
          End Try
          Try
            _ClientConn.Client = Nothing
          Catch ex2 As Exception
            Debug.WriteLine("MonitorConnectionThread _ClientConn.Client = Nothing crashed", "NetClient " & _Id)
            'do nothing
          End Try
          Try
            disconnected = True
          Catch ex2 As Exception
            Debug.WriteLine("MonitorConnectionThread disconnected = True crashed", "NetClient " & _Id)
            'do nothing
          End Try
          Debug.WriteLine("MonitorConnectionThread cleared _ClientConn.Client", "NetClient " & _Id)
        End If
        Try
          _ClientConn = Nothing
        Catch ex2 As Exception
          Debug.WriteLine("MonitorConnectionThread _ClientConn = Nothing crashed", "NetClient " & _Id)
          'do nothing
        End Try
        Debug.WriteLine("MonitorConnectionThread cleared _ClientConn", "NetClient " & _Id)
      End If
    End SyncLock
  End Sub

  ''' <summary>
  ''' Sets the stop flag and then spins, without sleeping, until the monitor thread clears its
  ''' field. With no monitor running it returns at once; otherwise the monitor notices the flag at
  ''' its next one-second check and tears down before the field clears.
  ''' </summary>
  Public Sub Disconnect()
    Trace.WriteLine("Disconnect entered", "NetClient " & _Id)
    _StopRunning = True
    Try
      While _MonitorConnectionThread IsNot Nothing
      End While
    Catch ex As Exception
      Trace.WriteLine(ex.ToString, "NetClient " & _Id)
      Throw
    Finally
      Trace.WriteLine("Disconnect exiting", "NetClient " & _Id)
    End Try
  End Sub
  Private Sub FindInterfaceName()
    ' Connecting a UDP socket sends no datagram, but it makes the system choose the local address
    ' it would use to reach the remote host. That address is then matched against the unicast
    ' addresses of every interface. If none matches, _InterfaceName ends as Nothing.
    Dim udpClient As New UdpClient(RemoteIPAddress, 1)
    Dim ep As IPEndPoint = Nothing
    Dim ipAddress As IPAddress
    ep = DirectCast(udpClient.Client.LocalEndPoint, IPEndPoint)
    ipAddress = ep.Address
    For Each iface As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
      Dim ipProperties As System.Net.NetworkInformation.IPInterfaceProperties = iface.GetIPProperties()
      For Each ipInfo As System.Net.NetworkInformation.UnicastIPAddressInformation In ipProperties.UnicastAddresses
        If ipAddress.Equals(ipInfo.Address) Then
          _InterfaceName = iface.Name
          Debug.WriteLine("Interface is " & _InterfaceName, "NetClient " & _Id)
          Exit Sub
        End If
      Next
    Next
    Debug.WriteLine("No interface found", "NetClient " & _Id)
    _InterfaceName = Nothing
  End Sub
  Public Function GetIPv4InterfaceStatistics() As System.Net.NetworkInformation.IPv4InterfaceStatistics
    ' Matches by interface name. Returns Nothing when InterfaceName is not set or when no
    ' interface has that name.
    For Each iface As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
      If iface.Name = Me.InterfaceName Then Return iface.GetIPv4Statistics
    Next
    Return Nothing
  End Function

#Region " Send File Function "
  ''' <summary>
  ''' sends a file
  ''' </summary>
  ''' <param name="fileName"></param>
  ''' <returns>True if successful</returns>
  ''' <remarks></remarks>
  Public Function SendFile(ByVal fileName As String) As Boolean
    ' Each frame is eight hex digits giving the header's byte length, then the header XML <H> with
    ' type T, name F, body size S and parameters D, then S raw body bytes. Files use type F, name
    ' EFILE and a D element holding Name, CreationTime and LastWriteTime. Returns False when the
    ' file is missing or there is no live connection.
    Debug.WriteLine("SendFile: " & fileName, "NetClient " & _Id)
    Dim fileInfo As IO.FileInfo
    Dim dataDoc As Xml.XmlDocument
    Dim element As Xml.XmlElement
    Dim fileStream As IO.Stream
    Dim fileBytes() As Byte
    Dim fileSize As Int64
    Dim headBytes() As Byte
    Dim totalBytes() As Byte
    Dim totalLengthBytes() As Byte
    Dim outStream As IO.Stream
    Try
      If System.IO.File.Exists(fileName) Then
        fileInfo = New IO.FileInfo(fileName)
        dataDoc = New Xml.XmlDocument
        dataDoc.LoadXml("<FILE></FILE>")

        element = dataDoc.CreateElement("Name")
        element.InnerText = fileInfo.Name
        dataDoc.DocumentElement.AppendChild(element)

        element = dataDoc.CreateElement("CreationTime")
        ' Times use a fixed format and the invariant culture, so CloseFileStreamAndSaveFile on the
        ' receiving side can parse them back with the invariant culture.
        element.InnerText = fileInfo.CreationTime.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        dataDoc.DocumentElement.AppendChild(element)

        element = dataDoc.CreateElement("LastWriteTime")
        element.InnerText = fileInfo.LastWriteTime.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        dataDoc.DocumentElement.AppendChild(element)

        fileStream = IO.File.Open(fileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
        Try
          If fileStream IsNot Nothing Then
            fileSize = fileStream.Length

            ' Encoding.Default encodes the prefix and header here and decodes them in
            ' ParseReceivedData, so both ends must agree on it.
            headBytes = Text.Encoding.Default.GetBytes(CStr("<H><T>" & "F" & "</T><F>" & "EFILE" & "</F><S>" & fileSize & "</S><D>" & dataDoc.OuterXml() & "</D></H>"))
            ReDim totalBytes(headBytes.Length - 1 + 8)
            ' {0:X8} gives eight uppercase hex digits, so a 300-byte header becomes 0000012C; the
            ' receiver reads them back with an &H prefix.
            totalLengthBytes = Text.Encoding.Default.GetBytes(String.Format("{0:X8}", headBytes.Length))
            Array.Copy(totalLengthBytes, totalBytes, totalLengthBytes.Length)
            Array.Copy(headBytes, 0, totalBytes, totalLengthBytes.Length, headBytes.Length)

            ' The upper bound min(10485759, fileSize) allows at most 10485760 bytes per chunk. A
            ' 5000-byte file gets a 5001-byte buffer, so its first Read returns 5000, less than
            ' the buffer, and the loop ends after one write. An empty file reads 0 and writes
            ' nothing.
            ReDim fileBytes(Math.Min(10485759, fileSize))
            ' Only the stream lookup holds _ClientConnLock. The long write holds only
            ' _StreamWriteLock, so the monitor thread can still take the lock and detach during a
            ' transfer.
            SyncLock _ClientConnLock
              If _ClientConn Is Nothing Then
                Return False
              End If
              If Not _ClientConn.IsConnected Then
                Return False
              End If
              outStream = _ClientConn.GetStream
            End SyncLock
            SyncLock _StreamWriteLock
              ' Counts the header frame plus the chunk buffer length, not the whole file size.
              _BytesToSend += (totalBytes.Length + fileBytes.Length)
              outStream.Write(totalBytes, 0, totalBytes.Length)
              outStream.Flush()

              Dim readBytes As Integer
              Do
                ' The loop stops on the first short read. A file of exactly 10485760 bytes fills
                ' the buffer once, loops again, reads 0, writes nothing and stops.
                readBytes = fileStream.Read(fileBytes, 0, fileBytes.Length)
                outStream.Write(fileBytes, 0, readBytes)
                outStream.Flush()
              Loop While (readBytes = fileBytes.Length)
              outStream.Flush()
              _BytesToSend -= (totalBytes.Length + fileBytes.Length)
            End SyncLock
            Return True
          End If
        Finally
          If fileStream IsNot Nothing Then fileStream.Dispose()
        End Try
      End If
    Catch ex As Exception
      ' Logged and rethrown, so callers see I/O and stream errors as exceptions, while missing
      ' files and dropped connections come back as False.
      Trace.WriteLine(ex.ToString, "NetClient " & _Id)
      Throw
    End Try
    Return False
  End Function
#End Region

#Region " Send Command Function "
  ''' <summary>
  ''' Builds the same frame as SendFile with type C, the upper-cased name in F and the data length
  ''' in S. The parameters go into D unescaped, so they must be text or XML that the receiver's
  ''' LoadXml accepts.
  ''' </summary>
  Public Function SendCommand(ByVal commandName As String, Optional ByVal parameters As String = "", Optional ByVal data() As Byte = Nothing) As Boolean
    Dim dataLength As Integer
    Dim headBytes() As Byte
    Dim totalBytes() As Byte
    Dim lengthBytes() As Byte
    Dim outStream As IO.Stream
    Try
      If commandName IsNot "SENDVITALS" Then Debug.WriteLine("SendCommand: " & commandName, "NetClient " & _Id)
      dataLength = 0
      If data IsNot Nothing Then dataLength = data.Length
      headBytes = Text.Encoding.Default.GetBytes(CStr("<H><T>" & "C" & "</T><F>" & commandName.ToUpper() & "</F><S>" & dataLength & "</S><D>" & parameters & "</D></H>"))
      If dataLength > 0 Then
        ' The body goes into the same array as the prefix and header, so one Write sends the whole
        ' frame. A 60-byte header with 100 data bytes gives 168 bytes: 0–7 length, 8–67 header,
        ' 68–167 data.
        ReDim totalBytes(headBytes.Length + data.Length - 1 + 8)
        lengthBytes = Text.Encoding.Default.GetBytes(String.Format("{0:X8}", headBytes.Length))
        Array.Copy(lengthBytes, totalBytes, lengthBytes.Length)
        Array.Copy(headBytes, 0, totalBytes, lengthBytes.Length, headBytes.Length)
        Array.Copy(data, 0, totalBytes, headBytes.Length + lengthBytes.Length, data.Length)
      Else
        ReDim totalBytes(headBytes.Length - 1 + 8)
        lengthBytes = Text.Encoding.Default.GetBytes(String.Format("{0:X8}", headBytes.Length))
        Array.Copy(lengthBytes, totalBytes, lengthBytes.Length)
        Array.Copy(headBytes, 0, totalBytes, lengthBytes.Length, headBytes.Length)
      End If
      ' Returns False instead of throwing when there is no live connection.
      SyncLock _ClientConnLock
        If _ClientConn Is Nothing Then Return False
        If Not _ClientConn.IsConnected Then Return False
        outStream = _ClientConn.GetStream
      End SyncLock
      SyncLock _StreamWriteLock
        _BytesToSend += totalBytes.Length
        outStream.Write(totalBytes, 0, totalBytes.Length)
        outStream.Flush()
        _BytesToSend -= totalBytes.Length
      End SyncLock
      Return True
    Catch ex As Exception
      Trace.WriteLine(ex.ToString, "NetClient " & _Id)
      Throw
    End Try

  End Function
#End Region

  ' Handles any incoming data
  Private Sub StreamReceiver(ByVal ar As System.IAsyncResult)
    Dim bytesRead As Integer
    Try
      SyncLock _ClientConnLock
        ' A read begun on a connection that has since been replaced is left alone.
        If _ClientConn Is Nothing OrElse _ClientConn IsNot ar.AsyncState OrElse Not _ClientConn.IsConnected Then Exit Sub
        bytesRead = _ClientConn.GetStream.EndRead(ar)
      End SyncLock
      ' Zero bytes leaves nothing to parse. The Finally still issues another read if the
      ' connection object reports itself connected.
      If bytesRead < 1 Then
        Debug.WriteLine("EndRead returned 0 bytes. Client probably disconnected.", "NetClient " & _Id)
        Exit Sub
      Else
        Me.LastAliveTime = DateTime.Now
        ' Parsing happens before the Finally starts the next read, which keeps _ReadBuffer stable.
        ' An exception from parsing or from an event handler is logged below, and reading
        ' continues.
        ParseReceivedData(bytesRead)
      End If
    Catch ex As Exception
      Trace.WriteLine(ex.ToString, "NetClient " & _Id)
    Finally
      'if still connected... then fetch some more data
      SyncLock _ClientConnLock
        ' The same identity check as above keeps a completion from an old connection from starting
        ' reads on the new one.
        If _ClientConn IsNot Nothing AndAlso _ClientConn Is ar.AsyncState AndAlso _ClientConn.IsConnected Then
          _ClientConn.GetStream.BeginRead(_ReadBuffer, 0, READ_BUFFER_SIZE, _NetworkStreamDelegate, _ClientConn)
        End If
      End SyncLock
    End Try
  End Sub
  ''' <summary>
  ''' Works in two modes. While a body is streaming, new bytes are counted against _TotalDataBytes.
  ''' Otherwise they are appended to _DataStream, and the loop below cuts whole frames from its
  ''' front and hands each to ProcessCommand until too few bytes remain.
  ''' </summary>
  Protected Sub ParseReceivedData(ByVal bytesRead As Long)
    Dim doProcess As Boolean = True
    Dim intLength As Integer
    Dim intCommandName As String

    Try
      If _ReceivingData Then
        ' A negative value means the read runs past the body. With total 100000, position 60000
        ' and 8192 new bytes, 31808 remain. At position 95000 the value is -3192, so 5000 bytes
        ' finish the body and the last 3192 begin the next frame.
        Dim remainingBytes As Int64 = _TotalDataBytes - _DataPosition - bytesRead

        If remainingBytes > 0 Then ' not done receiving....keep going..
          If _TempFileStream IsNot Nothing Then
            _TempFileStream.Write(_ReadBuffer, 0, CInt(bytesRead))
          Else
            EnsureDataCapacity(_DataPosition + bytesRead)
            Array.Copy(_ReadBuffer, 0, _Data, _DataPosition, bytesRead)
          End If
          _DataPosition += bytesRead
          doProcess = False

          ' Position over elapsed time: 60000 bytes after 1500 ms gives 40000 bytes per second.
          ' The / operator works in Double, so 0 ms gives infinity rather than an exception.
          Dim bytesPerSecond As Double = CDbl(_DataPosition / _MessageSpeedTimer.ElapsedMilliseconds * 1000)
          Dim e As New ReceivingEventArgs With {.TotalBytes = _TotalDataBytes, .CurrentBytes = _DataPosition, .BytesPerSecond = bytesPerSecond}
          RaiseEvent Receiving(Me, e)
        End If

        If remainingBytes = 0 Then 'done receiving this command
          _MessageSpeedTimer.Stop()
          _ReceivingData = False

          If _TempFileStream IsNot Nothing Then
            _TempFileStream.Write(_ReadBuffer, 0, CInt(bytesRead))
          Else
            EnsureDataCapacity(_DataPosition + bytesRead)
            Array.Copy(_ReadBuffer, 0, _Data, _DataPosition, bytesRead)
          End If
          ' Reset before ProcessCommand, which also clears _Data, the name and the parameters.
          _DataPosition = 0

          ProcessCommand()
          doProcess = False

          Dim bytesPerSecond As Double = CDbl(_TotalDataBytes / _MessageSpeedTimer.ElapsedMilliseconds * 1000)
          Dim e As New ReceivedEventArgs With {.BytesPerSecond = bytesPerSecond}
          RaiseEvent Received(Me, e)
        End If

        If remainingBytes < 0 Then
          _MessageSpeedTimer.Stop()
          _ReceivingData = False

          remainingBytes = remainingBytes * -1

          If _TempFileStream IsNot Nothing Then
            ' The upper bound bytesRead - remainingBytes - 1 gives exactly the length of the
            ' body's tail, so only body bytes reach the file.
            Dim TempData(CInt(bytesRead - remainingBytes - 1)) As Byte
            Array.Copy(_ReadBuffer, 0, TempData, 0, bytesRead - remainingBytes)
            _TempFileStream.Write(TempData, 0, TempData.Length)
          Else
            EnsureDataCapacity(_DataPosition + bytesRead - remainingBytes)
            Array.Copy(_ReadBuffer, 0, _Data, _DataPosition, bytesRead - remainingBytes)
          End If

          _DataPosition = 0

          ProcessCommand()

          'any data beyond the stream link appears to be extra data (for next command?)
          ReDim Preserve _DataStream(CInt(remainingBytes - 1))
          Array.Copy(_ReadBuffer, bytesRead - remainingBytes, _DataStream, 0, remainingBytes)
          doProcess = True
          _ReceivingCommand = True

          Dim bytesPerSecond As Double = CDbl(_TotalDataBytes / _MessageSpeedTimer.ElapsedMilliseconds * 1000)
          Dim e As New ReceivedEventArgs With {.BytesPerSecond = bytesPerSecond}
          RaiseEvent Received(Me, e)
        End If
      Else
        Dim prevDataStreamLength As Long
        If _DataStream Is Nothing Then
          ' The one-element placeholder is resized to exactly bytesRead elements on the next line,
          ' so it never survives as data.
          ReDim _DataStream(0)
          prevDataStreamLength = 0
        Else
          prevDataStreamLength = _DataStream.Length
        End If
        ReDim Preserve _DataStream(CInt(prevDataStreamLength + bytesRead - 1))
        Array.Copy(_ReadBuffer, 0, _DataStream, prevDataStreamLength, bytesRead)
        _ReceivingCommand = True
      End If
      'exit when there is no longer enough data to read
      While doProcess
        ' More than eight bytes are needed before the prefix is read, so a frame that so far holds
        ' only its prefix waits for more data.
        If _ReceivingCommand And _DataStream.Length > 8 Then
          ' The &H prefix makes CInt read the eight characters as hex, so 0000012C gives 300.
          intLength = CInt("&H" & Text.Encoding.Default.GetString(_DataStream, 0, 8))
          If intLength <= _DataStream.Length - 8 Then
            Dim prevDataStreamLength As Long
            _ReceivingCommand = False
            ' Returns the T type and sets _TotalDataBytes through the ByRef argument, along with
            ' _CommandName and _CommandParameters.
            intCommandName = ExtractCommandDataAndType(Text.Encoding.Default.GetString(_DataStream, 8, intLength), _TotalDataBytes)

            ' A non-zero size converts to True. A zero-size frame takes the Else branch and is
            ' complete as soon as its header is.
            If _TotalDataBytes Then
              Select Case intCommandName
                Case "C"
                  ' The whole body is already buffered, so it is copied out and the frame finishes
                  ' in this pass.
                  If _TotalDataBytes <= _DataStream.Length - 8 - intLength Then
                    ReDim _Data(CInt(_TotalDataBytes - 1))
                    Array.Copy(_DataStream, 8 + intLength, _Data, 0, _TotalDataBytes)
                    _ReceivingCommand = True
                    _ReceivingData = False
                  Else
                    ' Only part of the body is here. What is present is copied, _Data grows
                    ' through EnsureDataCapacity as reads arrive, and later reads go through the
                    ' streaming branch above. If no body bytes are present yet, ReDim with upper
                    ' bound -1 gives an empty array.
                    prevDataStreamLength = _DataStream.Length - 8 - intLength
                    'the buffer grows as the data actually arrives
                    ReDim _Data(CInt(prevDataStreamLength - 1))
                    If (prevDataStreamLength > 0) Then
                      Array.Copy(_DataStream, 8 + intLength, _Data, 0, prevDataStreamLength)
                    End If
                    _DataPosition = prevDataStreamLength
                    _ReceivingData = True
                    'attempt to free some memory
                    _DataStream = Nothing

                    _MessageSpeedTimer.Reset()
                    _MessageSpeedTimer.Start()

                    Dim e As New StartReceivingCommandEventArgs With {.TotalBytes = _TotalDataBytes}
                    RaiseEvent StartReceivingCommand(Me, e)
                  End If
                Case "F"
                  ' The temp file is created as soon as a file header is seen. Its presence later
                  ' makes ProcessCommand save a file instead of raising ReceivedCommand.
                  _TempFileStream = CreateTemporaryFileStream()
                  If _TotalDataBytes <= _DataStream.Length - 8 - intLength Then
                    _TempFileStream.Write(_DataStream, 8 + intLength, CInt(_TotalDataBytes))
                    _ReceivingCommand = True
                    _ReceivingData = False
                  Else
                    prevDataStreamLength = _DataStream.Length - 8 - intLength
                    If prevDataStreamLength > 0 Then
                      _TempFileStream.Write(_DataStream, 8 + intLength, CInt(prevDataStreamLength))
                    End If
                    _DataPosition = prevDataStreamLength
                    _ReceivingData = True

                    'attempt to free some memory
                    _DataStream = Nothing

                    _MessageSpeedTimer.Reset()
                    _MessageSpeedTimer.Start()

                    'load the file heading data
                    Dim dataDoc As New Xml.XmlDocument
                    ' The Name from the header's D element is reported as sent; only the later
                    ' save strips it to a bare file name.
                    dataDoc.LoadXml(_CommandParameters)
                    Dim element As Xml.XmlElement = dataDoc.DocumentElement().Item("Name")
                    Dim filePath As String = element.InnerText

                    Dim e As New StartReceivingFileEventArgs With {.Name = filePath, .TotalBytes = _TotalDataBytes}
                    RaiseEvent StartReceivingFile(Me, e)
                  End If
              End Select
            Else
              ' An empty file still gets a temp file, so ProcessCommand saves it as an empty file.
              If intCommandName = "F" Then
                _TempFileStream = CreateTemporaryFileStream()
              End If
              'all data is sent with a command. If there is no data on the command then the command is complete
              _ReceivingCommand = True
            End If
            If _ReceivingCommand Then
              ProcessCommand()

              ' Bytes this frame used: prefix, header and body. With a 500-byte _DataStream, a
              ' 120-byte header and a 300-byte body, the frame uses 428 bytes, and the remaining
              ' 72 become the new _DataStream for another pass.
              prevDataStreamLength = (_TotalDataBytes + 8 + intLength)
              If _DataStream.Length > prevDataStreamLength Then
                'there is extra data, start another command
                Dim ExtraData(CInt(_DataStream.Length - prevDataStreamLength - 1)) As Byte
                Array.Copy(_DataStream, prevDataStreamLength, ExtraData, 0, _DataStream.Length - prevDataStreamLength)
                _DataStream = ExtraData
              Else
                doProcess = False
                If _DataStream.Length = prevDataStreamLength Then
                  'no extra data. attempt to free some memory
                  _DataStream = Nothing
                End If
              End If
            Else
              ' Streaming has begun, so the rest of the body arrives through the _ReceivingData
              ' branch on later reads.
              doProcess = False
            End If
          Else
            ' The header is not complete yet; the bytes stay in _DataStream until a later read.
            doProcess = False
          End If
        Else
          doProcess = False
        End If
      End While
    Catch ex As Exception
      ' Pending bytes are dropped so the next read starts a fresh _DataStream. The error goes up
      ' to StreamReceiver, which logs it.
      _ReceivingCommand = False
      _DataStream = Nothing
      Throw
    End Try
  End Sub

  ''' <summary>
  ''' Grows _Data by at least doubling, but never beyond _TotalDataBytes. With a total of 100000:
  ''' 3000 elements needing 11192 grow to max(11192, 6000) = 11192; 20000 elements needing 28192
  ''' grow to 40000.
  ''' </summary>
  Private Sub EnsureDataCapacity(ByVal requiredLength As Int64)
    If _Data.Length < requiredLength Then
      ReDim Preserve _Data(CInt(Math.Min(Math.Max(requiredLength, CLng(_Data.Length) * 2), _TotalDataBytes) - 1))
    End If
  End Sub

#Region " Extract Command Function "
  ''' <summary>
  ''' Reads the header's F into _CommandName, S into dataSize and D into _CommandParameters, and
  ''' returns T, or Nothing when T is absent. A D element holding only text still has a text child
  ''' node, so InnerXml is used for any non-empty D and escaped characters stay escaped; the
  ''' InnerText branch runs only for an empty D. A missing F, S or D element throws.
  ''' </summary>
  Private Function ExtractCommandDataAndType(ByVal commands As String, ByRef dataSize As Int64) As String
    Dim cmdBase As Xml.XmlNode
    Dim buffer As String = Nothing

    _CommandXmlDoc.LoadXml(commands)
    cmdBase = _CommandXmlDoc("H")
    _CommandName = cmdBase("F").InnerText
    dataSize = CLng(cmdBase("S").InnerText)
    If cmdBase("T") IsNot Nothing Then buffer = cmdBase("T").InnerText
    If cmdBase("D").HasChildNodes Then
      _CommandParameters = cmdBase("D").InnerXml
    Else
      _CommandParameters = cmdBase("D").InnerText
    End If
    Return buffer
  End Function
#End Region

#Region " Create Temporary Stream "
  Private Function CreateTemporaryFileStream() As IO.Stream
    ' GetTempFileName creates a new empty file with a unique name, which is then opened for
    ' writing, so each received file gets its own temp file.
    Dim tempFileName As String = IO.Path.GetTempFileName()
    Dim resultStream As IO.FileStream = IO.File.Open(tempFileName, IO.FileMode.OpenOrCreate, IO.FileAccess.Write, IO.FileShare.ReadWrite)
    Return resultStream
  End Function
#End Region

#Region " Process File Function "
  ''' <summary>
  ''' With FilePath empty, the temp file is left where it is and the event reports an empty name.
  ''' Otherwise only the last part of the sent name is kept, so no directories from the sender reach
  ''' the target path, and the stored times are restored on the saved file.
  ''' </summary>
  Private Sub CloseFileStreamAndSaveFile()
    Dim filePath As String = String.Empty
    Try
      Dim fileStreamFileName As String = _TempFileStream.Name

      _TempFileStream.Close()
      If _FilePath <> String.Empty Then
        If _FilePath.Substring(_FilePath.Length - 1) <> IO.Path.DirectorySeparatorChar Then
          _FilePath = _FilePath & IO.Path.DirectorySeparatorChar
        End If

        Dim dataDoc As New Xml.XmlDocument
        dataDoc.LoadXml(_CommandParameters)
        Dim element As Xml.XmlElement = dataDoc.DocumentElement().Item("Name")
        Dim fileName As String = IO.Path.GetFileName(element.InnerText)

        filePath = IO.Path.Combine(_FilePath, fileName)

        ' An existing target is overwritten by copy and delete, because File.Move fails when the
        ' destination exists.
        If IO.File.Exists(filePath) Then
          IO.File.Copy(fileStreamFileName, filePath, True)
          IO.File.Delete(fileStreamFileName)
        Else
          IO.File.Move(fileStreamFileName, filePath)
        End If
        element = dataDoc.DocumentElement().Item("CreationTime")
        Dim creationTime As DateTime = Date.Parse(element.InnerText, Globalization.CultureInfo.InvariantCulture)
        element = dataDoc.DocumentElement().Item("LastWriteTime")
        Dim lastWriteTime As DateTime = Date.Parse(element.InnerText, Globalization.CultureInfo.InvariantCulture)

        Dim fileInfo As New IO.FileInfo(filePath)
        fileInfo.CreationTime = creationTime
        fileInfo.LastWriteTime = lastWriteTime
      End If

      Dim e As New ReceivedFileEventArgs With {.Name = filePath}
      RaiseEvent ReceivedFile(Me, e)

    Finally
      ' Cleared even when saving fails, so the next frame is not mistaken for a file.
      _TempFileStream = Nothing
    End Try
  End Sub
#End Region

#Region " Process Command Function "
  ''' <summary>
  ''' Hands the finished frame either to the file save or, when PreProcessCommand does not claim it,
  ''' to ReceivedCommand handlers. Exceptions, including those from handlers, are only logged. The
  ''' name, parameters and data are always cleared afterwards, so they do not carry over into the
  ''' next frame.
  ''' </summary>
  Private Sub ProcessCommand()
    Try
      Debug.WriteLine("Process data received: " & _CommandName, "NetClient " & _Id)
      If Not _TempFileStream Is Nothing Then
        CloseFileStreamAndSaveFile()
      ElseIf Not PreProcessCommand(_CommandName, _CommandParameters, _Data) Then
        'only if i do not want to preprocess the command do I throw the receivedcommand event
        Dim e As New ReceivedCommandEventArgs With {.CommandName = _CommandName, .Parameters = _CommandParameters, .Data = _Data}
        RaiseEvent ReceivedCommand(Me, e)
      End If
    Catch ex As Exception
      Debug.WriteLine(ex.ToString, "NetClient " & _Id)
    End Try
    _CommandName = String.Empty
    _CommandParameters = String.Empty
    _Data = Nothing
  End Sub
#End Region

#Region " Receive Events to Process Here "
  Public Class ConnectedEventArgs
    Inherits EventArgs
  End Class

  Public Class DisconnectedEventArgs
    Inherits EventArgs
  End Class

  ''' <summary>
  ''' TotalBytes and CurrentBytes count only body bytes, not the prefix or the header.
  ''' </summary>
  Public Class ReceivingEventArgs
    Inherits EventArgs
    Public TotalBytes As Int64
    Public CurrentBytes As Int64
    Public BytesPerSecond As Double
  End Class

  Public Class ReceivedEventArgs
    Inherits EventArgs
    Public BytesPerSecond As Double
  End Class

  Public Class StartReceivingCommandEventArgs
    Inherits EventArgs
    Public TotalBytes As Int64
  End Class

  Public Class ReceivedCommandEventArgs
    Inherits EventArgs
    Public CommandName As String
    Public Parameters As String
    Public Data() As Byte
  End Class

  Public Class StartReceivingFileEventArgs
    Inherits EventArgs
    Public TotalBytes As Int64
    Public Name As String
  End Class

  Public Class ReceivedFileEventArgs
    Inherits EventArgs
    Public Name As String
  End Class

#End Region

#Region " Bandwidth Command "
  ''' <summary>
  ''' The test runs as a handshake. One side sends BEGINBANDWIDTHTEST; the other replies
  ''' BANDWIDTHTESTSTARTED, and both sides snapshot their interface counters and send a block of
  ''' random data. Each side, on receiving that data, computes its receive rate and sends
  ''' ENDBANDWIDTHTEST. On receiving that, a side computes its send rate and raises
  ''' FinishedBandwidthTest.
  ''' </summary>
  Public Const CommandBeginBandwidthTest As String = "BEGINBANDWIDTHTEST"
  Public Const CommandBandwidthTestStarted As String = "BANDWIDTHTESTSTARTED"
  Public Const CommandBandwidthTestData As String = "BANDWIDTHTESTDATA"
  Public Const CommandBandwidthTestDataReceived As String = "BANDWIDTHTESTDATARECEIVED"
  Public Const CommandEndBandwidthTest As String = "ENDBANDWIDTHTEST"

  Public Class StartedBandwidthTestEventArgs
    Inherits EventArgs
  End Class
  Public Event StartedBandwidthTest(ByVal sender As NetClient, ByVal e As StartedBandwidthTestEventArgs)

  Public Class FinishedBandwidthTestEventArgs
    Inherits EventArgs
    Public SentBytesPerSecond As Long
    Public ReceivedBytesPerSecond As Long
  End Class
  Public Event FinishedBandwidthTest(ByVal sender As NetClient, ByVal e As FinishedBandwidthTestEventArgs)

  ''' <summary>
  ''' Baseline taken at the start of a test; the later rate calculations subtract these values.
  ''' </summary>
  Private _BandwidthTestBeginMs As Long
  Private _BandwidthTestBeginSendBytes As Long
  Private _BandwidthTestBeginReceiveBytes As Long

  Public Sub BeginBandwidthTest()
    SendCommand(CommandBeginBandwidthTest)
  End Sub

  Private Sub SendBandwidthTestData()
    ' An upper bound of 80000 gives 80001 random bytes.
    Dim randomData(80000) As Byte
    Dim Random As New System.Random
    Random.NextBytes(randomData)
    SendCommand(CommandBandwidthTestData, , randomData)
  End Sub
#End Region

  ''' <summary>
  ''' Returns True for the four test commands, so ProcessCommand does not raise ReceivedCommand for
  ''' them, and False for anything else. Incoming names arrive upper-cased from SendCommand, which
  ''' matches these constants.
  ''' </summary>
  Public Function PreProcessCommand(ByVal commandName As String, ByVal parameters As String, ByVal data() As Byte) As Boolean 'for debugging a remote client
    Select Case commandName

      Case CommandBeginBandwidthTest
        Trace.WriteLine("PreProcessCommand: " & commandName, "NetClient " & _Id)
        Dim e As New StartedBandwidthTestEventArgs
        RaiseEvent StartedBandwidthTest(Me, e)
        SendCommand(CommandBandwidthTestStarted)
        ' The counters are interface-wide, so any other traffic on the same interface during the
        ' test is counted too.
        Dim beginSnapshot As System.Net.NetworkInformation.IPv4InterfaceStatistics = GetIPv4InterfaceStatistics()
        _BandwidthTestBeginMs = NetManager.Instance.Statistics.StatisticsStopwatch.ElapsedMilliseconds
        _BandwidthTestBeginSendBytes = beginSnapshot.BytesSent
        _BandwidthTestBeginReceiveBytes = beginSnapshot.BytesReceived
        SendBandwidthTestData()
        Return True

      Case CommandBandwidthTestStarted
        Trace.WriteLine("PreProcessCommand: " & commandName, "NetClient " & _Id)
        Dim e As New StartedBandwidthTestEventArgs
        RaiseEvent StartedBandwidthTest(Me, e)
        Dim beginSnapshot As System.Net.NetworkInformation.IPv4InterfaceStatistics = GetIPv4InterfaceStatistics()
        _BandwidthTestBeginMs = NetManager.Instance.Statistics.StatisticsStopwatch.ElapsedMilliseconds
        _BandwidthTestBeginSendBytes = beginSnapshot.BytesSent
        _BandwidthTestBeginReceiveBytes = beginSnapshot.BytesReceived
        SendBandwidthTestData()
        Return True

      Case CommandBandwidthTestData
        Trace.WriteLine("PreProcessCommand: " & commandName, "NetClient " & _Id)
        Dim endSnapshot As System.Net.NetworkInformation.IPv4InterfaceStatistics = GetIPv4InterfaceStatistics()
        Dim elapsedMs As Long = NetManager.Instance.Statistics.StatisticsStopwatch.ElapsedMilliseconds - _BandwidthTestBeginMs
        Dim receivedBytes As Long = endSnapshot.BytesReceived - _BandwidthTestBeginReceiveBytes
        ' 80000 bytes received over 400 ms gives 200000 bytes per second; an elapsed time of 0
        ' makes the Double division yield infinity. If InterfaceStatistics is Nothing this line
        ' throws, and ProcessCommand logs the error.
        InterfaceStatistics.MeasuredReceiveBytesPerSecond = CDbl(receivedBytes) / CDbl(elapsedMs) * 1000
        Debug.WriteLine("Received " & receivedBytes & " bytes in " & elapsedMs & " milliseconds.", "NetClient " & _Id)
        SendCommand(CommandEndBandwidthTest)
        Return True

      Case CommandEndBandwidthTest
        Trace.WriteLine("PreProcessCommand: " & commandName, "NetClient " & _Id)
        Dim endSnapshot As System.Net.NetworkInformation.IPv4InterfaceStatistics = GetIPv4InterfaceStatistics()
        Dim elapsedMs As Long = NetManager.Instance.Statistics.StatisticsStopwatch.ElapsedMilliseconds - _BandwidthTestBeginMs
        Dim sentBytes As Long = endSnapshot.BytesSent - _BandwidthTestBeginSendBytes
        InterfaceStatistics.MeasuredSendBytesPerSecond = CDbl(sentBytes) / CDbl(elapsedMs) * 1000
        Debug.WriteLine("Sent " & sentBytes & " bytes in " & elapsedMs & " milliseconds.", "NetClient " & _Id)
        ' CLng rounds the measured Double rates to whole bytes per second.
        Dim e2 As New FinishedBandwidthTestEventArgs With {.SentBytesPerSecond = CLng(InterfaceStatistics.MeasuredSendBytesPerSecond), .ReceivedBytesPerSecond = CLng(InterfaceStatistics.MeasuredReceiveBytesPerSecond)}
        RaiseEvent FinishedBandwidthTest(Me, e2)
        Return True
    End Select
    Return False
  End Function

End Class
