' Hosts a video conference window. On load it places a preview control and sends VIDEOCONFSTARTED
' through Net_Client. Start then creates a SoVideoConf2.VideoConference the first time, binds it
' to that preview, sets the bandwidth cap and remote address, and connects. Load must therefore
' run before Start. Connection events update the main form's status strip, and uploaded frames
' trigger SendUploadFilesCount. Disposing the window disposes the conference and sends
' VIDEOCONFSTOPPED.
Partial Public Class VidConf
    Private Sub tWait_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Declared WithEvents so the Handles SVC handlers below attach to whichever instance is
    ''' assigned. It stays Nothing until Start runs.
    ''' </summary>
    Public WithEvents SVC As SoVideoConf2.VideoConference
    Private _CtrlVideoPreview As SoVideoConf2.CtrlVideoPreview
    Private _IPAddress As String

    Private Sub VidConf_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Trace.WriteLine("VidConf_Disposed", "MelbeRel.VidConf")
        If SVC IsNot Nothing Then
            SVC.Dispose()
        End If
        SVC = Nothing
        ' The stop notice is skipped when no network client exists.
        If Not Net_Client Is Nothing Then
            Net_Client.SendCommand("VIDEOCONFSTOPPED", "", Nothing)
        End If
    End Sub

    Private Sub VidConf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Trace.WriteLine("VidConf_Load", "MelbeRel.VidConf")
            _CtrlVideoPreview = New SoVideoConf2.CtrlVideoPreview()
            ' No docking keeps the preview at its own size, so the Resize handler can center it.
            _CtrlVideoPreview.Dock = DockStyle.None
            Me.Controls.Add(_CtrlVideoPreview)
            _CtrlVideoPreview.Visible = True

            ' This runs after the preview is added. If the send throws, a message box appears and
            ' the preview stays in place.
            Net_Client.SendCommand("VIDEOCONFSTARTED", "", Nothing)

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Try
    End Sub

    Private Sub VideoConference_Connected(ByVal sender As SoVideoConf2.VideoConference, ByVal e As SoVideoConf2.VideoConference.ConnectedEventArgs) Handles SVC.Connected
        Trace.WriteLine("VideoConference_Connected", "MelbeRel.VidConf")
        frMain.SetToolStripStatus(My.Resources.HealthResorce.TSS_VideoConferenceOn)
    End Sub

    Private Sub VideoConference_Disconnected(ByVal sender As SoVideoConf2.VideoConference, ByVal e As SoVideoConf2.VideoConference.DisconnectedEventArgs) Handles SVC.Disconnected
        Trace.WriteLine("VideoConference_Disconnected", "MelbeRel.VidConf")
        frMain.SetToolStripStatus(String.Empty)
    End Sub

    Private Sub VideoConference_FrameReadyForUpload(ByVal sender As SoVideoConf2.VideoConference, ByVal e As SoVideoConf2.VideoConference.FrameReadyForUploadEventArgs) Handles SVC.FrameReadyForUpload
        Trace.WriteLine("VideoConference_FrameReadyForUpload", "MelbeRel.VidConf")
        Call SendUploadFilesCount()
    End Sub

    Public Sub New()
        Trace.WriteLine("New", "MelbeRel.VidConf")
        InitializeComponent()
    End Sub

    Private Sub VidConf_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' The product is zero when either dimension is zero, as when minimized, so centering
            ' is skipped.
            If Me.Width * Me.Height = 0 Then
                Exit Sub
            End If
            If _CtrlVideoPreview Is Nothing Then Exit Sub
            ' For example, a parent height of 480 with a preview height of 240 gives Top = 120.
            ' The "/" yields a Double, which is implicitly rounded to Integer.
            _CtrlVideoPreview.Top = (_CtrlVideoPreview.Parent.Height - _CtrlVideoPreview.Size.Height) / 2
            _CtrlVideoPreview.Left = (_CtrlVideoPreview.Parent.Width - _CtrlVideoPreview.Size.Width) / 2
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Try
    End Sub

    Public Sub Start(ByVal IPAddress As String)
        Trace.WriteLine("Start", "MelbeRel.VidConf")
        _IPAddress = IPAddress
        Me.Update()
        ' The conference is created and initialized only on the first Start. Later calls reuse it
        ' and only reset the address and reconnect.
        If SVC Is Nothing Then
            Trace.WriteLine("Start creating Video Conference control", "MelbeRel.VidConf")
            SVC = New SoVideoConf2.VideoConference()
            SVC.FldId = PATIENT_ID
            Trace.WriteLine("Start initializing Video Conference control", "MelbeRel.VidConf")
            ' This relies on Load having already created _CtrlVideoPreview.
            SVC.Initialize(_CtrlVideoPreview, Nothing, Nothing)
        End If
        ' The cap is applied only when a positive measurement exists. Otherwise the control keeps
        ' its current limit.
        If MeasuredSendBytesPerSecond > 0 Then
            SVC.MaxConferencingBytesPerSecond = MeasuredSendBytesPerSecond
        End If
        SVC.RemoteAddress = _IPAddress
        SVC.Connect()
    End Sub

End Class
