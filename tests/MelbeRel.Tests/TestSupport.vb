Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>What the Home Unit's tests share: the program's message loop run until a condition
''' holds, and a loopback listener on a free port below 32768 (Connect takes the port As Short).</summary>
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

    Function FreeListener(ByVal port As Integer) As TcpListener
        Do
            Dim listener As New TcpListener(IPAddress.Loopback, port)
            Try
                listener.Start()
                Return listener
            Catch ex As SocketException
                port += 1
            End Try
        Loop
    End Function
End Module
