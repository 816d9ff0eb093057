Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports QuaraFen

''' <summary>What the Home Unit's tests share: the program's message loop run until a condition
''' holds, a loopback listener on a free port below 32768 (Connect takes the port As Short), the
''' station's side of the unit's connection and the device stand-ins.</summary>
Module TestSupport

    ''' <summary>Runs the message loop and the window's queued calls until done holds (done is asked once a turn:
    ''' it may act, e.g. click).</summary>
    Function Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            If done() Then Return True
            MessageLoop(Nothing, Nothing)
            Application.DoEvents()
            Thread.Sleep(10)
        Loop Until Date.Now > until
        Return False
    End Function

    ''' <summary>The listener that start (else a plain one) gets on the first free port from port on.</summary>
    Function FreeListener(ByVal port As Integer, Optional ByVal start As Func(Of Integer, TcpListener) = Nothing) As TcpListener
        Do
            Try
                If start IsNot Nothing Then Return start(port)
                Dim listener As New TcpListener(IPAddress.Loopback, port)
                listener.Start()
                Return listener
            Catch ex As SocketException
                port += 1
            End Try
        Loop
    End Function

    ''' <summary>Posts CONNECT and takes the unit's connection on listener as the station: what
    ''' the unit sends goes to received.</summary>
    Function AcceptStation(ByVal listener As TcpListener, ByVal received As BlockingCollection(Of NetClient.ReceivedCommandEventArgs)) As NetClient
        Dim accepted = listener.AcceptSocketAsync()
        AddMessage("CONNECT")
        Assert.True(Pump(Function() accepted.IsCompleted))
        Dim station As New NetClient
        AddHandler station.ReceivedCommand, Sub(s, e) received.Add(e)
        station.AttachAndMonitor(New TCPClientEX With {.Client = accepted.Result})
        Return station
    End Function

    ''' <summary>Starts a device stand-in of stubs/devices (its arguments name it and its COMn) and waits until it is ready.</summary>
    Function Device(ByVal arguments As String) As Process
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "stubs/devices/devices.py"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim started = Process.Start(New ProcessStartInfo("python3", Path.Combine(root, "stubs/devices/devices.py") & " " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        started.StandardOutput.ReadLine()
        Return started
    End Function
End Module
