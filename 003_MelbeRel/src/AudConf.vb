' Hosts an audio conference client for the lifetime of this object. Loading builds the conference
' and a bandwidth reserve client and connects to the server at IPAddress. Disposing tears both of
' them down. Each of these transitions is announced to Net_Client. IPAddress must be set before
' load, because StartConnection reads it.
Imports SOAudioConf
Imports System.Diagnostics.Trace

Public Class AudConf
    Private WithEvents SAC As Conference
    Public IPAddress As String
    'bandwidth reserve used to send a broadcast command to keep other bandwidth sensitive devices from connecting to
    'the server earlier.  This client will always have a higher priority to connect by not sending out a reserve.
    Private _ReserveNetClient As QuaraFen.NetClient

    ''' <summary>
    ''' Shutdown runs before Dispose, and the field is cleared so that a later ReConnect does
    ''' nothing; the stop command is sent even if the conference was never created.
    ''' </summary>
    Private Sub AudConf_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If SAC IsNot Nothing Then
            SAC.Shutdown()
            SAC.Dispose()
            SAC = Nothing
        End If
        'clear the bandwidth reserve
        If _ReserveNetClient IsNot Nothing Then
            _ReserveNetClient.Dispose()
            _ReserveNetClient = Nothing
        End If
        If Net_Client IsNot Nothing Then
            Net_Client.SendCommand("AUDIOCONFSTOPPED", "", Nothing)
        End If
    End Sub

    Private Sub AudConf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        StartConnection()
        If Net_Client IsNot Nothing Then Net_Client.SendCommand("AUDIOCONFSTARTED", "", Nothing)
    End Sub
    Private Sub SAC_Connected() Handles SAC.Connected
        SetCurrentThreadCulture()
        ' The status text is formatted with the server address held in IPAddress.
        frMain.SetToolStripStatus(String.Format(My.Resources.HealthResorce.TSS_AudioConnectedWith, IPAddress))
    End Sub
    Private Sub SAC_Disconnected() Handles SAC.Disconnected
        SetCurrentThreadCulture()
        frMain.SetToolStripStatus(My.Resources.HealthResorce.TSS_AudioDisconnected)
    End Sub

    Private Sub StartConnection()
        Try
            ' Nothing is built when Net_Client is absent, so no conference or reserve exists and
            ' ReConnect stays a no-op.
            If Net_Client IsNot Nothing Then
                SAC = New SoAudioConf.Conference()
                SAC.InitializeClientMode(Net_Client.LocalIPAddress)
                _ReserveNetClient = New QuaraFen.NetClient()
                ' Both directions request exactly what the conference reports it needs, and both
                ' are set before the server connection starts.
                _ReserveNetClient.RequestedDownloadBandwidth = SAC.BandwidthNeeded
                _ReserveNetClient.RequestedUploadBandwidth = SAC.BandwidthNeeded
                SAC.ConnectToServer(IPAddress)
            End If

        Catch ex As Exception
            ' Any failure is shown to the user and written to trace output; objects assigned
            ' before the failure stay in place.
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
            Write(ex.ToString)
        End Try
    End Sub

    Public Sub ReConnect()
        If SAC IsNot Nothing Then
            SAC.ConnectToServer(IPAddress)
        End If
    End Sub
End Class
