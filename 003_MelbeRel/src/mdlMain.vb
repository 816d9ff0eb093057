Imports System.Runtime.CompilerServices
Imports HR = MelbeRel.My.Resources.HealthResorce

<Assembly: InternalsVisibleTo("MelbeRel.Tests")>

''' <summary>
''' The Home Unit's shared state: its settings (configHomeUnit.xml), the connection to the central
''' station and the message queue. Any thread may post a message; a 50 ms timer on the UI thread
''' handles one per tick, so what touches the window runs there. The central station's commands
''' arrive as messages of the same name, but PING, which is answered at once.
''' </summary>
Module mdlMain
    Public Const ApplicationTitle As String = "Home Unit"
    Public frMain As frmMain
    Public Net_Client As QuaraFen.NetClient
    Private ReadOnly Messages As New Queue

    Public HOST_ADDRESS As String
    Public HOST_PORT As Short
    Public AUTOCONNECT As Boolean
    ''' <summary>The configuration tool's "Enable WiFi Configuration": the toolbar offers the WiFi/dial-up choice.</summary>
    Public WIFICONFIG As Boolean
    Public PATIENT_ID, SiteID, SiteName, PhoneNumber, Language As String
    ''' <summary>Serial ports of the devices: 0 none, 999 entered by hand.</summary>
    Public VPB_PORT, BP_PORT, SPO2_PORT, GL_PORT, SCALE_PORT, TEMPERATURE_PORT As Integer
    Public SCALE_MODE, BP_MODE As String
    Public NIBPIMAGELOCATION, SPO2IMAGELOCATION, VPBIMAGELOCATION, SCALEIMAGELOCATION, GLUCOSEIMAGELOCATION, TEMPERATUREIMAGELOCATION As String
    Public PatientUploadPath As String
    Public gvar_Quit As Boolean
    Public MeasuredSendBytesPerSecond As Long
    Public crypt As New VitalsCrypt
    ''' <summary>The stethoscope's type (steth/type) in the stethoscope style with a stethoscope set up, else "".</summary>
    Public STETH_TYPE As String
    ''' <summary>The stethoscope that streams to the central station.</summary>
    Public Steth As SoSteth.SoSteth
    ''' <summary>The dial-up link, used in place of the network once dial-up is chosen.</summary>
    Public dialupcon As New DialUpClient.DialUp
    Public UseDialUp As Boolean

    Public Sub AddMessage(ByVal Name As String, Optional ByVal Value As String = "")
        SyncLock Messages
            Messages.Enqueue(New ListValue(Name, Value))
        End SyncLock
    End Sub

    ''' <summary>Loads configHomeUnit.xml (the file the configuration tool writes), reads it and
    ''' starts the message loop; connects at once unless AUTOCONNECT is off.</summary>
    Public Sub Appl()
        SoConfigFile.ConfigFile.Instance.LoadCommon("", "configHomeUnit.xml", True)
        ReadSettings()
        SetCurrentThreadCulture()
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, AddressOf MessageLoop
        tmr.Enabled = True
        If AUTOCONNECT Then AddMessage("CONNECT")
    End Sub

    Public Sub ReadSettings()
        Dim config = SoConfigFile.ConfigFile.Instance
        HOST_ADDRESS = config.GetString("connection/hostAddress", "127.0.0.1")
        HOST_PORT = config.GetInteger("connection/hostPort", 5555)
        AUTOCONNECT = config.GetBoolean("AUTOCONNECT", True)
        WIFICONFIG = config.GetBoolean("WIFICONFIG", False)
        PATIENT_ID = config.GetString("patients/defaultPatient/patientId", "")
        SiteID = config.GetString("connection/siteId", "")
        PhoneNumber = config.GetString("connection/phoneNumber", "")
        Language = config.GetString("language", "en-US")
        VPB_PORT = config.GetInteger("homeUnit/devices/vpb/port", 0)
        BP_PORT = config.GetInteger("homeUnit/devices/bp/port", 0)
        SPO2_PORT = config.GetInteger("homeUnit/devices/spo2/port", 0)
        GL_PORT = config.GetInteger("homeUnit/devices/gl/port", 0)
        SCALE_PORT = config.GetInteger("homeUnit/devices/scale/port", 0)
        TEMPERATURE_PORT = config.GetInteger("homeUnit/devices/temperature/port", 0)
        BP_MODE = config.GetString("homeUnit/devices/bp/mode", "A")
        SCALE_MODE = config.GetString("homeUnit/devices/scale/mode", "A")
        VPBIMAGELOCATION = config.GetString("homeUnit/devices/vpb/image", "")
        NIBPIMAGELOCATION = config.GetString("homeUnit/devices/bp/image", "")
        SPO2IMAGELOCATION = config.GetString("homeUnit/devices/spo2/image", "")
        GLUCOSEIMAGELOCATION = config.GetString("homeUnit/devices/gl/image", "")
        SCALEIMAGELOCATION = config.GetString("homeUnit/devices/scale/image", "")
        TEMPERATUREIMAGELOCATION = config.GetString("homeUnit/devices/temperature/image", "")
        STETH_TYPE = If(config.GetString("homeUnit/style", "WINDOWSTETH") = "WINDOWSTETH" AndAlso config.GetString("steth/port", "0") <> "0", config.GetString("steth/type", "COM"), "")
        PatientUploadPath = config.GetString("homeUnit/uploadPath", IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Northwind Health", "Home Unit", "Upload"))
    End Sub

    ''' <summary>Gives the calling thread the configured language (en-US until read).</summary>
    Public Sub SetCurrentThreadCulture()
        Dim culture As New Globalization.CultureInfo(If(Language, "en-US"))
        Threading.Thread.CurrentThread.CurrentCulture = culture
        Threading.Thread.CurrentThread.CurrentUICulture = culture
    End Sub

    Public Function IsConnected() As Boolean
        Return Net_Client IsNot Nothing AndAlso Net_Client.IsConnected
    End Function

    Sub MessageLoop(ByVal sender As Object, ByVal e As EventArgs)
        Dim msg As ListValue
        SyncLock Messages
            If Messages.Count = 0 Then Return
            msg = Messages.Dequeue
        End SyncLock
        Trace.WriteLine("MessageLoop: " & msg.Text, "MelbeRel.mdlMain")
        Try
            Select Case msg.Text
                Case "CONNECT"
                    Connect()
                Case "DISCONNECT"
                    Disconnect(HR.TSS_DisconnectedFromCentralStation)
                Case "DISCONNECTED"
                    Disconnect(HR.TSS_CentralStationIsOffLine)
                    Call New frmrConnection().Show(frMain)
                Case "NETWORK"
                    frMain.UpdateButtons()
                Case "CONNECTED"
                    Dim site As New Xml.XmlDocument
                    site.LoadXml(msg.Value)
                    SiteID = site.DocumentElement("SITEID").InnerText
                    SiteName = site.DocumentElement("SITENAME").InnerText
                    frMain.SetToolStripStatus(HR.TSS_ConnectedToCentralStation & ", " & String.Format(HR.SiteNameAndId, SiteName, SiteID))
                    frMain.UpdateButtons()
                    frMain.UpdateECGStream()
                Case "SENDVITALS"
                    If IsConnected() Then Net_Client.SendCommand("SENDVITALS", "", Text.Encoding.Default.GetBytes(msg.Value))
                Case "ECGFREEZE"
                    ' The drawing thread has kept a column of values per pixel: they become the still.
                    With frMain.crvECGView
                        .DrawGrid(Nothing)
                        .DrawGraph(.pbView.BackgroundImage, ._FreezeLeadValues)
                        ._ShowingStill = True
                        .updateFreezeButtons()
                        .pbView.Invalidate()
                    End With
                Case "VITALSESSION", "STARTVITALS"
                    frMain.StartVitals()
                Case "STOPVITALS"
                    frMain.StopVitals()
                Case "UPLOADDATA"
                    UploadFiles()
                Case "EVENTSESSION", "RELOADEVENTS"
                    frMain.ShowEvents(msg.Value)
                Case "STARTVIDEO"
                    frMain.StartVideo(msg.Value)
                Case "STOPVIDEO"
                    frMain.StopVideo()
                Case "STARTAUDIO"
                    frMain.StartAudio(If(msg.Value = "", HOST_ADDRESS, msg.Value))
                Case "STOPAUDIO"
                    frMain.StopAudio()
                Case "CALLBACK"
                    frMain.ShowWork(New cntrlWaitDial)
                Case "ALARM"
                    frMain.SetAlarm(msg.Value)
            End Select
        Catch ex As Exception
            Trace.WriteLine(ex.ToString, "MelbeRel.mdlMain")
        End Try
    End Sub

    ''' <summary>Connects to the central station and names the patient this unit serves.</summary>
    Private Sub Connect()
        If IsConnected() Then Return
        ' Over dial-up, a link that is down waits and dials again (the wait-dial countdown, shown
        ' after a last countdown's HideWaitForDial).
        If UseDialUp AndAlso dialupcon.GetConnStatus <> DialUpClient.ConnectionStatus.WM_RAS_CONNECTED Then
            frMain.SetToolStripStatus(HR.RASStatus_Disconnected)
            frMain.BeginInvoke(New MethodInvoker(Sub() frMain.ShowWork(New cntrlWaitDial)))
            Return
        End If
        frMain.SetToolStripStatus(HR.TSS_ConnectingToCentralStation)
        Try
            Net_Client = New QuaraFen.NetClient
            AddHandler Net_Client.Disconnected, AddressOf Net_Client_Disconnected
            AddHandler Net_Client.ReceivedCommand, AddressOf Net_Client_ReceivedCommand
            AddHandler Net_Client.FinishedBandwidthTest, AddressOf Net_Client_FinishedBandwidthTest
            Net_Client.Connect(HOST_ADDRESS, HOST_PORT)
            If Not Net_Client.IsConnected Then Throw New Net.Sockets.SocketException(10060)
            If PATIENT_ID = "" Then
                frMain.SetToolStripStatus(HR.Error_NoPatientAssigned)
            Else
                Net_Client.SendCommand("PATIENT", PATIENT_ID)
                ' What was saved while off line goes up now.
                AddMessage("UPLOADDATA")
                frMain.SetToolStripStatus(HR.TSS_ConnectedToCentralStation)
            End If
            Net_Client.BeginBandwidthTest()
            OpenSteth()
        Catch ex As Exception
            Trace.WriteLine(ex.ToString, "MelbeRel.mdlMain")
            Disconnect(HR.Error_UnableToConnectToCentralStation)
        End Try
        frMain.UpdateButtons()
    End Sub

    Private Sub Disconnect(ByVal status As String)
        CloseSteth()
        If Net_Client IsNot Nothing Then
            RemoveHandler Net_Client.Disconnected, AddressOf Net_Client_Disconnected
            RemoveHandler Net_Client.ReceivedCommand, AddressOf Net_Client_ReceivedCommand
            RemoveHandler Net_Client.FinishedBandwidthTest, AddressOf Net_Client_FinishedBandwidthTest
            Net_Client.Dispose()
            Net_Client = Nothing
        End If
        frMain.SetToolStripStatus(status)
        frMain.UpdateButtons()
        frMain.UpdateECGStream()
    End Sub

    Public Sub Net_Client_Disconnected(ByVal sender As QuaraFen.NetClient, ByVal e As QuaraFen.NetClient.DisconnectedEventArgs)
        AddMessage("DISCONNECTED")
    End Sub

    Private Sub Net_Client_ReceivedCommand(ByVal sender As QuaraFen.NetClient, ByVal e As QuaraFen.NetClient.ReceivedCommandEventArgs)
        If e.CommandName = "PING" Then
            sender.SendCommand("PING", e.Parameters)
        ElseIf Not CBool(If(Steth?.Check_ReceivedCommand(sender, e), False)) Then
            ' The stethoscope plays STETHSTREAM itself.
            AddMessage(e.CommandName, e.Parameters)
        End If
    End Sub

    ''' <summary>The measured upload speed limits what the video conference sends.</summary>
    Private Sub Net_Client_FinishedBandwidthTest(ByVal sender As QuaraFen.NetClient, ByVal e As QuaraFen.NetClient.FinishedBandwidthTestEventArgs)
        MeasuredSendBytesPerSecond = e.SentBytesPerSecond
    End Sub

    ''' <summary>In the stethoscope style the stethoscope streams to the central station while
    ''' connected. On the UI thread: a Bluetooth stethoscope shows its connect dialog.</summary>
    Public Sub OpenSteth()
        If STETH_TYPE = "" OrElse Not IsConnected() OrElse Steth IsNot Nothing Then Return
        Try
            Steth = New SoSteth.SoSteth
            Steth.Initialize()
            Steth.OpenSerialPort(Net_Client, SoSteth.SoSteth.BluetoothStethChannelInfo.Transmitter)
            ' A cancelled Bluetooth connect leaves it closed; IsOpen is never True for a microphone.
            If Steth.IsOpen OrElse STETH_TYPE = "Microphone" Then frMain.SetToolStripStatus(HR.TSS_StethoscopeStarted) Else CloseSteth()
        Catch ex As Exception
            Trace.WriteLine(ex.ToString, "MelbeRel.mdlMain")
            CloseSteth()
        End Try
        frMain.UpdateButtons()
    End Sub

    Public Sub CloseSteth()
        If Steth Is Nothing Then Return
        Steth.Dispose()
        Steth = Nothing
        frMain.SetToolStripStatus(HR.TSS_StethoscopeStopped)
        frMain.UpdateButtons()
    End Sub

    ''' <summary>Tells the central station how many files wait in the upload folder.</summary>
    Public Sub SendUploadFilesCount()
        If IsConnected() Then
            Dim count As Integer = If(IO.Directory.Exists(PatientUploadPath), IO.Directory.GetFiles(PatientUploadPath).Length, 0)
            Net_Client.SendCommand("UPLOADFILESCOUNT", count.ToString)
            If count > 0 Then AddMessage("UPLOADDATA")
        End If
    End Sub

    ''' <summary>Sends the files waiting in the upload folder (vitals, ECG recordings) to the central
    ''' station, its progress shown; each one sent leaves the folder.</summary>
    Private Sub UploadFiles()
        If Not IsConnected() OrElse Not IO.Directory.Exists(PatientUploadPath) Then Return
        Dim files As String() = IO.Directory.GetFiles(PatientUploadPath)
        If files.Length = 0 Then Return
        For i As Integer = 0 To files.Length - 1
            frMain.SetSendProgress(i, files.Length)
            If Net_Client.SendFile(files(i)) Then IO.File.Delete(files(i))
        Next
        frMain.SetSendProgress(files.Length, files.Length)
    End Sub

    ''' <summary>The full name of a new ECG document in the upload folder.</summary>
    Public Function CreateDocECG(ByVal FileName As String) As String
        IO.Directory.CreateDirectory(PatientUploadPath)
        Return IO.Path.Combine(PatientUploadPath, FileName)
    End Function

    Public Function Gen_UID() As String
        Return Guid.NewGuid.ToString("N")
    End Function

    ''' <summary>The site id right-aligned in 8 characters, yyyyMMdd and the milliseconds since
    ''' midnight in 8 digits (at least 1), as the configuration tool makes it.</summary>
    Public Function CreateNewGlobalUniqueId(ByVal SiteId As String) As String
        Dim now As Date = Date.Now
        Return String.Format("{0,8}{1:yyyyMMdd}{2:00000000}", SiteId, now, Math.Max(1L, CLng(Math.Floor(now.TimeOfDay.TotalMilliseconds))))
    End Function

    ''' <summary>The WiFi choice: the connection goes over the network.</summary>
    Public Sub startWiFi()
        UseDialUp = False
        frMain.CloseWork()
        AddMessage("CONNECT")
    End Sub

    ''' <summary>The dial-up choice: the connection waits for the dial-up link.</summary>
    Public Sub startDialup()
        UseDialUp = True
        frMain.CloseWork()
        AddMessage("CONNECT")
    End Sub
End Module

''' <summary>Encrypts a file in place with the project's encryption library.</summary>
Public Class VitalsCrypt
    Public Sub EncryptFile(ByVal path As String)
        IO.File.WriteAllText(path, New S3DSEncDec.S3DS().EncryptData(IO.File.ReadAllText(path)))
    End Sub
End Class
