Imports System.Net
Imports System.Net.Sockets

Public Class TCPClientEX
    Inherits TcpClient

    ''' <summary>
    ''' Referenced by Server Connections as the Accept socket accepted from listener
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Used by client connections for creating the socket
    ''' </summary>
    ''' <param name="LocalEP"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal LocalEP As IPEndPoint)
        ' NoDelay turns off Nagle's algorithm so small frames go out at once. The parameterless
        ' constructor leaves both settings at their defaults.
        MyBase.New(LocalEP)
        ' Fast response not buffer for large no of frames
        MyBase.NoDelay = True
        MyBase.SendBufferSize = READ_BUFFER_SIZE
    End Sub
    Public Sub New(ByVal HostName As String, ByVal Port As Int32)
        MyBase.New(HostName, Port)
        ' Faster response not buffer for large no of frames
        MyBase.NoDelay = True
        MyBase.SendBufferSize = READ_BUFFER_SIZE
    End Sub


    Public ReadOnly Property IsActive() As Boolean
        Get
            Return MyBase.Active
        End Get
    End Property

    'needed to implement your own IsConnected() as the 
    'internal implementation of System.Sockets.TcpClient is bugged
    'https://stackoverflow.com/questions/387231/how-to-tell-if-a-tcpclient-connection-is-closed
    Public Function IsConnected() As Boolean


        ' Connected only reflects the last socket operation, so the socket is probed. If any step
        ' throws, False is returned.
        Try
            Dim socket As Socket = Me.Client 'Getting the internal Socket
            If (socket IsNot Nothing) Then
                If (socket.Connected = False) Then
                    Return False
                Else
                    ' A zero timeout makes Poll return at once. A readable socket whose peek
                    ' returns 0 bytes means the peer closed the connection.
                    If (socket.Poll(0, SelectMode.SelectRead)) Then
                        ' Peek leaves any waiting bytes in the buffer for the next read.
                        Dim buff(1) As [Byte], err As SocketError
                        socket.Blocking = False ' a pending BeginRead may take the bytes: the peek must not wait
                        Dim n As Integer = socket.Receive(buff, 0, 1, SocketFlags.Peek, err)
                        socket.Blocking = True
                        If (n = 0 AndAlso err = SocketError.Success) Then
                            ' Client disconnected
                            Return False
                        End If
                    End If
                    Return True
                End If
            End If
        Catch ex As Exception
            Debug.Write(ex.ToString)
        End Try
        ' Reached when there is no socket or when the probe threw.
        Return False
    End Function

    Public ReadOnly Property RemoteIPAddress() As String
        Get
            Dim currentSocket As Socket = Me.Client

            If currentSocket IsNot Nothing Then
                Dim remoteEndPoint As EndPoint = currentSocket.RemoteEndPoint
                Dim socketAddress As SocketAddress = remoteEndPoint.Serialize()

                ' In a serialized IPv4 address, bytes 0-1 hold the family, bytes 2-3 the port and
                ' bytes 4-7 the address. Other families do not give an address this way.
                Return ("" & socketAddress(4) & "." & socketAddress(5) & "." & socketAddress(6) & "." & socketAddress(7))
            End If

            Return String.Empty

        End Get
    End Property

    Public ReadOnly Property LocalIPAddress() As String

        Get
            Dim currentSocket As Socket = Me.Client

            If currentSocket IsNot Nothing Then
                ' This reads the local endpoint despite the variable name. The same IPv4 byte
                ' layout applies.
                Dim remoteEndPoint As EndPoint = currentSocket.LocalEndPoint
                Dim socketAddress As SocketAddress = remoteEndPoint.Serialize()

                Return ("" & socketAddress(4) & "." & socketAddress(5) & "." & socketAddress(6) & "." & socketAddress(7))
            End If

            Return String.Empty
        End Get
    End Property

End Class
