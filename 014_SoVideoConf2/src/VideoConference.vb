Imports System.Net.Sockets
Imports SoConfigFile

''' <summary>
''' The video conference with the station at RemoteAddress. From Initialize the camera's frames
''' (FramesPerSecond) show in the preview; once connected (TCP, port from the setting video/port)
''' each frame goes to the station as a 4-byte length and the JPEG, as long as the second's
''' MaxConferencingBytesPerSecond allows; a frame that doesn't fit is left in the upload folder
''' (homeUnit/uploadPath) as FldId_time.jpg and FrameReadyForUpload is raised.
''' Events come from the frame timer's thread.
''' </summary>
Public Class VideoConference
    Implements IDisposable

    Public Enum ConfigurationModes
        Video
    End Enum

    Public Class ConnectedEventArgs
        Inherits EventArgs
    End Class

    Public Class DisconnectedEventArgs
        Inherits EventArgs
    End Class

    Public Class FrameReadyForUploadEventArgs
        Inherits EventArgs
        Public ReadOnly FileName As String
        Public Sub New(ByVal fileName As String)
            Me.FileName = fileName
        End Sub
    End Class

    Public Event Connected(ByVal sender As VideoConference, ByVal e As ConnectedEventArgs)
    Public Event Disconnected(ByVal sender As VideoConference, ByVal e As DisconnectedEventArgs)
    Public Event FrameReadyForUpload(ByVal sender As VideoConference, ByVal e As FrameReadyForUploadEventArgs)

    Friend Const FramesPerSecond As Integer = 10
    Public FldId As String = ""
    Public MaxConferencingBytesPerSecond As Long = 64000
    Public RemoteAddress As String

    Private _preview As CtrlVideoPreview
    Private _camera As Object
    Private _timer As Threading.Timer
    Private _client As TcpClient
    Private _second As Long
    Private _sentInSecond As Long

    ''' <summary>Opens the camera chosen in the configuration and starts the preview.</summary>
    Public Sub Initialize(ByVal preview As CtrlVideoPreview, ByVal remoteView As Object, ByVal reserved As Object)
        _preview = preview
        _camera = OpenCamera()
        _timer = New Threading.Timer(AddressOf OnFrame, Nothing, 0, 1000 \ FramesPerSecond)
    End Sub

    Friend Shared Function OpenCamera() As Object
        Dim camera As Object = CreateObject("VideoCapture.Camera")
        camera.Open(ConfigFile.Instance().GetString("video/camera", ""))
        Return camera
    End Function

    ''' <summary>Connects to RemoteAddress, leaving any earlier connection first.</summary>
    Public Sub Connect()
        Close()
        Dim client As New TcpClient()
        client.Connect(RemoteAddress, ConfigFile.Instance().GetInteger("video/port", 5006))
        SyncLock Me
            _client = client
        End SyncLock
        RaiseEvent Connected(Me, New ConnectedEventArgs())
    End Sub

    Private Sub OnFrame(ByVal state As Object)
        SyncLock Me
            If _camera Is Nothing Then Return
            Dim frame As Byte() = _camera.GrabFrame()
            If _preview IsNot Nothing Then _preview.ShowFrame(frame)
            If _client Is Nothing Then Return
            Dim second As Long = Date.UtcNow.Ticks \ TimeSpan.TicksPerSecond
            If second <> _second Then
                _second = second
                _sentInSecond = 0
            End If
            If _sentInSecond + frame.Length + 4 <= MaxConferencingBytesPerSecond Then
                Try
                    _client.GetStream().Write(BitConverter.GetBytes(frame.Length), 0, 4)
                    _client.GetStream().Write(frame, 0, frame.Length)
                    _sentInSecond += frame.Length + 4
                Catch ex As IOException
                    Close()
                End Try
            Else
                LeaveForUpload(frame)
            End If
        End SyncLock
    End Sub

    Private Sub LeaveForUpload(ByVal frame As Byte())
        Dim folder As String = ConfigFile.Instance().GetString("homeUnit/uploadPath", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Northwind Health", "Home Unit", "Upload"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, FldId & "_" & Date.Now.ToString("yyyyMMddHHmmssfff") & ".jpg")
        IO.File.WriteAllBytes(file, frame)
        RaiseEvent FrameReadyForUpload(Me, New FrameReadyForUploadEventArgs(file))
    End Sub

    ''' <summary>Ends the connection, if any, and raises Disconnected.</summary>
    Private Sub Close()
        Dim client As TcpClient
        SyncLock Me
            client = _client
            _client = Nothing
        End SyncLock
        If client Is Nothing Then Return
        client.Close()
        RaiseEvent Disconnected(Me, New DisconnectedEventArgs())
    End Sub

    ''' <summary>Opens the video configuration: the camera to use, with its preview.</summary>
    Public Sub ShowConfiguration(ByVal mode As ConfigurationModes)
        Using dialog As New FrmVideoConfiguration()
            dialog.ShowDialog()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _timer IsNot Nothing Then _timer.Dispose()
        SyncLock Me
            _camera = Nothing
        End SyncLock
        Close()
    End Sub
End Class
