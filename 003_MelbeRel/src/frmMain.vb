Imports System.Globalization
Imports HR = MelbeRel.My.Resources.HealthResorce

''' <summary>
''' The Home Unit's window: a toolbar of image buttons, the work area PWork where the session,
''' questionnaire, ECG and conference controls are shown, the latest readings beside it and the
''' status strip. Members that other threads call pass their work to the UI thread.
''' </summary>
Public Class frmMain
    Inherits Form

    Public PWork As New Panel
    Public crvECGView As cntrECGView
    Public WithEvents mvar_VitalDevs As Vitals
    ''' <summary>An ECG recording started from the ECG view lasts one tick, 10 s.</summary>
    Public WithEvents TimerWaveRecord As New Timer With {.Interval = 10000}
    Public isClosing As Boolean
    ''' <summary>The machine's own culture, kept before the program sets its language.</summary>
    Public ComputerCulureInfo As CultureInfo = CultureInfo.CurrentCulture
    Friend lblBP, lblHR, lblSPO2, lblWeightKgs, lblWeightLbs, lblGlucose, lblTemp As Label
    Friend tsMain As New ToolStrip, tssStatus As New ToolStripStatusLabel
    Friend tsbConnect, tsbECG, tsbSteth As ToolStripImageButton
    Private AudioConf As AudConf
    Private WithEvents mvar_Session As cntrlVsession
    Private WithEvents mvar_Events As Events
    Private Volume As New VolumeControl
    ''' <summary>The status in large type above the status strip, and the upload's progress.</summary>
    Friend Status As New ucStatus With {.Dock = DockStyle.Bottom, .Visible = False}
    Friend SendProgress As New ucSendProgress With {.Dock = DockStyle.Bottom, .Height = 90, .Visible = False}
    Private WithEvents mvar_Sheduler As Sheduler

    Public Sub New()
        Text = ApplicationTitle
        ClientSize = New Size(800, 560)
        HR.ResourceManager.IgnoreCase = True
        PWork.Dock = DockStyle.Fill
        Dim pReadings As New FlowLayoutPanel With {.Dock = DockStyle.Right, .Width = 170, .FlowDirection = FlowDirection.TopDown}
        lblBP = NewReading(pReadings, "Blood pressure (mmHg)")
        lblHR = NewReading(pReadings, "Heart rate (bpm)")
        lblSPO2 = NewReading(pReadings, "SpO2 (%)")
        lblWeightKgs = NewReading(pReadings, "Weight (kg)")
        lblWeightLbs = NewReading(pReadings, "Weight (lbs)")
        lblGlucose = NewReading(pReadings, "Glucose (mg/dl)")
        lblTemp = NewReading(pReadings, "Temperature (°C)")
        tsMain.ImageScalingSize = New Size(32, 32)
        tsbConnect = AddButton("Connect", "connect_{0}")
        AddButton("Start", "go_{0}")
        AddButton("Stop", "stop_{0}")
        tsbECG = AddButton("ECG", "ecgshow_{0}")
        AddButton("Audio", "zoom_{0}")
        tsbSteth = AddButton("Steth", "StethOff")
        AddButton("Phone", "dial_{0}")
        AddButton("Network", "WiFi{0}62x62")
        AddButton("Louder", "volume_up_{0}")
        AddButton("Softer", "volume_down_{0}")
        AddButton("Mute", "volume_mute_{0}")
        AddButton("Off", "off_{0}")
        Dim ssMain As New StatusStrip
        ssMain.Items.Add(tssStatus)
        Controls.AddRange(New Control() {PWork, Status, SendProgress, pReadings, tsMain, ssMain})
    End Sub

    Private Function NewReading(ByVal panel As FlowLayoutPanel, ByVal caption As String) As Label
        panel.Controls.Add(New Label With {.Text = caption, .AutoSize = True})
        Dim value As New Label With {.Text = "-", .AutoSize = True, .Font = New Font(Font.FontFamily, 14, FontStyle.Bold)}
        panel.Controls.Add(value)
        Return value
    End Function

    ''' <summary>A toolbar button whose images come from HealthResorce: images names the entries
    ''' with {0} for normal, hover and clicked.</summary>
    Private Function AddButton(ByVal caption As String, ByVal images As String) As ToolStripImageButton
        Dim b As New ToolStripImageButton With {.Text = caption, .Name = caption, .TextImageRelation = TextImageRelation.ImageAboveText}
        SetImages(b, images)
        AddHandler b.Click, AddressOf ToolButton_Click
        tsMain.Items.Add(b)
        Return b
    End Function

    Private Sub SetImages(ByVal b As ToolStripImageButton, ByVal images As String)
        b.NormalImage = HR.ResourceManager.GetObject(String.Format(images, "normal"))
        b.HoverImage = HR.ResourceManager.GetObject(String.Format(images, "hover"))
        b.DownImage = HR.ResourceManager.GetObject(String.Format(images, "clicked"))
        b.Image = b.NormalImage
    End Sub

    Private Sub ToolButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Select Case DirectCast(sender, ToolStripItem).Name
            Case "Connect" : AddMessage(If(IsConnected(), "DISCONNECT", "CONNECT"))
            Case "Start" : AddMessage("STARTVITALS")
            Case "Stop" : AddMessage("STOPVITALS")
            Case "ECG" : ShowECG(crvECGView Is Nothing)
            Case "Audio" : If AudioConf Is Nothing Then StartAudio(HOST_ADDRESS) Else StopAudio()
            Case "Steth" : If Steth Is Nothing Then OpenSteth() Else CloseSteth()
            Case "Phone" : ShowWork(New cntlPhone)
            Case "Network" : ShowWork(New cntrlWiFiDialUpDecision)
            Case "Louder" : Volume.Increase()
            Case "Softer" : Volume.Decrease()
            Case "Mute" : Volume.ToggleMute()
            Case "Off" : Shutdown() : ShowWork(New cntSafeToTurnOff)
        End Select
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        frMain = Me
        Appl()
        UpdateButtons()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Shutdown()
    End Sub

    Public Property VitalDevs() As Vitals
        Get
            Return mvar_VitalDevs
        End Get
        Set(ByVal value As Vitals)
            mvar_VitalDevs = value
        End Set
    End Property

    Public Sub SetToolStripStatus(ByVal msg As String)
        If InvokeRequired Then
            BeginInvoke(New Action(Of String)(AddressOf SetToolStripStatus), msg)
        Else
            tssStatus.Text = msg
            Status.UpdateStatus(msg)
            Status.Visible = msg <> ""
            Status.Close()
        End If
    End Sub

    ''' <summary>Shows the upload's progress from any thread: sent of count files; all sent hides it.</summary>
    Public Sub SetSendProgress(ByVal sent As Short, ByVal count As Short)
        If InvokeRequired Then
            BeginInvoke(New Action(Of Short, Short)(AddressOf SetSendProgress), sent, count)
            Return
        End If
        If sent = 0 Then SendProgress.Start(count, HR.Progress_SendingDataToCentralStation)
        SendProgress.UpdateValue(sent, If(sent < count, HR.Progress_SendingDataToCentralStation, HR.TSS_DataSuccessfullyTransmitted))
        SendProgress.Visible = sent < count
    End Sub

    ''' <summary>The central station's ALARM, e.g. &lt;ALARM TIME="09:30" DAYS="Monday,Thursday"&gt;VITALSESSION&lt;/ALARM&gt;,
    ''' schedules its message to be posted at that minute on those days (it replaces the last).</summary>
    Public Sub SetAlarm(ByVal alarm As String)
        Dim x As New Xml.XmlDocument
        x.LoadXml(alarm)
        If mvar_Sheduler IsNot Nothing Then mvar_Sheduler.Dispose()
        mvar_Sheduler = New Sheduler(x.DocumentElement.InnerText, x.DocumentElement.GetAttribute("DAYS").Split(","c).Select(Function(d) CType([Enum].Parse(GetType(DayOfWeek), d), DayOfWeek)).ToArray, {Date.Parse(x.DocumentElement.GetAttribute("TIME"))})
        mvar_Sheduler.Start()
    End Sub

    Private Sub mvar_Sheduler_OnSheduler(ByVal Variebles As String) Handles mvar_Sheduler.OnSheduler
        AddMessage(Variebles)
    End Sub

    Public Sub UpdateButtons()
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf UpdateButtons))
            Return
        End If
        Dim connected As Boolean = IsConnected()
        tsbConnect.Text = If(connected, "Disconnect", "Connect")
        tsbConnect.ToolTipText = If(connected, HR.Tooltip_Disconnect, HR.Tooltip_Connect)
        SetImages(tsbConnect, If(connected, "disconnect_{0}", "connect_{0}"))
        SetImages(tsbECG, If(crvECGView Is Nothing, "ecgshow_{0}", "ecghide_{0}"))
        tsbECG.Enabled = VPB_PORT > 0
        tsMain.Items("Network").Visible = WIFICONFIG
        tsbSteth.Visible = STETH_TYPE <> ""
        SetImages(tsbSteth, If(Steth Is Nothing, "StethOff", "StethOn") & If(STETH_TYPE = "Bluetooth", "Littmann3200", ""))
        Text = ApplicationTitle & If(connected AndAlso SiteName <> "", " - " & String.Format(HR.SiteNameAndId, SiteName, SiteID), "")
    End Sub

    ''' <summary>Shows work in PWork in place of what was there (the ECG view stays).</summary>
    Public Sub ShowWork(ByVal work As Control)
        CloseWork()
        work.Dock = DockStyle.Fill
        PWork.Controls.Add(work)
        work.BringToFront()
    End Sub

    Public Sub CloseWork()
        For Each c As Control In PWork.Controls.Cast(Of Control).ToArray
            If c IsNot crvECGView Then c.Dispose()
        Next
    End Sub

    ''' <summary>Called by the wait-dial countdown from its own thread, so the control is
    ''' removed later on the UI thread and its Dispose doesn't wait for the caller.</summary>
    Public Sub HideWaitForDial()
        BeginInvoke(New MethodInvoker(Sub()
                                          For Each c As cntrlWaitDial In PWork.Controls.OfType(Of cntrlWaitDial).ToArray
                                              c.Dispose()
                                          Next
                                      End Sub))
    End Sub

    Public Sub StartVitals()
        If mvar_VitalDevs Is Nothing Then mvar_VitalDevs = New Vitals
        mvar_VitalDevs.StartVital()
        mvar_Session = New cntrlVsession(mvar_VitalDevs)
        ShowWork(mvar_Session)
    End Sub

    Public Sub StopVitals()
        If mvar_Session IsNot Nothing Then mvar_Session.StopSession()
        If mvar_VitalDevs IsNot Nothing Then mvar_VitalDevs.StopVitals()
    End Sub

    ''' <summary>Shows the station's questionnaire (a GROUP) in PWork, its media beside it.</summary>
    Public Sub ShowEvents(ByVal group As String)
        Dim work As New Panel, video As New Panel With {.Dock = DockStyle.Right, .Width = 240}
        ShowWork(work)
        work.Controls.Add(video)
        mvar_Events = New Events(work, video)
        mvar_Events.QEvents = group
        mvar_Events.Start()
        video.SendToBack()
    End Sub

    Public Sub StartVideo(ByVal address As String)
        Dim video As New VidConf
        ShowWork(video)
        video.Start(address)
    End Sub

    Public Sub StopVideo()
        For Each c As VidConf In PWork.Controls.OfType(Of VidConf).ToArray
            c.Dispose()
        Next
    End Sub

    ''' <summary>Joins the audio conference at address (a small control of the window, beside any work).</summary>
    Public Sub StartAudio(ByVal address As String)
        If AudioConf IsNot Nothing Then Return
        AudioConf = New AudConf With {.IPAddress = address}
        Controls.Add(AudioConf)
    End Sub

    Public Sub StopAudio()
        If AudioConf Is Nothing Then Return
        AudioConf.Dispose()
        AudioConf = Nothing
    End Sub

    ''' <summary>Shows (or hides) the ECG of the vital box, made for it once it is configured.</summary>
    Public Sub ShowECG(ByVal show As Boolean)
        ' What draws in the view stops before the view changes.
        SetECGStream(Nothing)
        If crvECGView IsNot Nothing Then
            crvECGView.Dispose()
            crvECGView = Nothing
        End If
        If show AndAlso VPB_PORT > 0 Then
            If mvar_VitalDevs Is Nothing Then mvar_VitalDevs = New Vitals
            If mvar_VitalDevs.PBVital Is Nothing Then mvar_VitalDevs.StartVital()
            crvECGView = New cntrECGView(mvar_VitalDevs.PBVital) With {.Dock = DockStyle.Fill}
            PWork.Controls.Add(crvECGView)
        End If
        UpdateECGStream()
        UpdateButtons()
    End Sub

    ''' <summary>Sends the vital box's ECG to the central station while both are connected
    ''' (ECGStream, which also draws in the ECG view when shown), else to the view's graph.</summary>
    Public Sub UpdateECGStream()
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf UpdateECGStream))
        ElseIf IsConnected() AndAlso mvar_VitalDevs IsNot Nothing AndAlso mvar_VitalDevs.IsVitalConnected Then
            SetECGStream(New ECGStream(Net_Client))
        ElseIf crvECGView Is Nothing Then
            SetECGStream(Nothing)
        ElseIf mvar_VitalDevs.PBVital.ECGStream IsNot crvECGView.eGraph Then
            crvECGView.eGraph = New ECGGraph(crvECGView.pbView.Handle)
            SetECGStream(crvECGView.eGraph)
        End If
    End Sub

    ''' <summary>Closes the stream the vital box writes its ECG to and gives it stream.</summary>
    Private Sub SetECGStream(ByVal stream As IO.Stream)
        If mvar_VitalDevs Is Nothing OrElse mvar_VitalDevs.PBVital Is Nothing Then Return
        If mvar_VitalDevs.PBVital.ECGStream IsNot Nothing Then mvar_VitalDevs.PBVital.ECGStream.Close()
        mvar_VitalDevs.PBVital.ECGStream = stream
    End Sub

    ''' <summary>Ends the program's work: devices, connection and the threads that check isClosing.</summary>
    Public Sub Shutdown()
        isClosing = True
        gvar_Quit = True
        Try
            If mvar_VitalDevs IsNot Nothing Then mvar_VitalDevs.StopVitals()
        Catch ex As Exception
            Trace.WriteLine(ex.ToString, "MelbeRel.frmMain")
        End Try
        ' The conferences and the stethoscope end while the station can still be told.
        StopAudio()
        StopVideo()
        CloseSteth()
        If Net_Client IsNot Nothing Then
            RemoveHandler Net_Client.Disconnected, AddressOf Net_Client_Disconnected
            Net_Client.Dispose()
        End If
        Net_Client = Nothing
    End Sub

    ''' <summary>Ends the ECG view's recording, which the view waits for: the packets the box
    ''' recorded are saved for upload, as the vital session saves its recording, and the station
    ''' is told.</summary>
    Private Sub TimerWaveRecord_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerWaveRecord.Tick
        TimerWaveRecord.Enabled = False
        If mvar_VitalDevs Is Nothing OrElse mvar_VitalDevs.PBVital Is Nothing Then Return
        Dim box As IXSARA2.VPBVital = mvar_VitalDevs.PBVital
        box.BRecording_Wave = False
        Dim xml As String = String.Format(CultureInfo.InvariantCulture, "<ECGSESION><KEY>{0}</KEY><DT>{1:MM/dd/yyyy HH:mm:ss}</DT><ECG>{2}</ECG></ECGSESION>", PATIENT_ID, Date.Now, Convert.ToBase64String(box.RecordStream.ToArray))
        IO.File.WriteAllBytes(CreateDocECG(String.Format("VIG{0:yyyyMMddHHmmssfff}.SOV", Date.Now)), System.Text.Encoding.Default.GetBytes(xml))
        SendUploadFilesCount()
    End Sub

    Private Sub SetReading(ByVal lbl As Label, ByVal value As String)
        BeginInvoke(New MethodInvoker(Sub()
                                          lbl.Text = value
                                          lbl.ForeColor = Color.Black
                                      End Sub))
    End Sub

    Public Sub mvar_VitalDevs_BPReceived(ByVal Systolic As Short, ByVal Diastolic As Short, ByVal Mean As Short, ByVal Puls As Short, ByVal Status As IXSARA2.NIBPStatus) Handles mvar_VitalDevs.BPReceived
        If Status = IXSARA2.NIBPStatus.ReadingGood AndAlso Systolic > 0 Then
            SetReading(lblBP, Systolic & "/" & Diastolic)
            SetReading(lblHR, Puls)
        End If
    End Sub

    Public Sub mvar_VitalDevs_SPOO2(ByVal SPO As Short, ByVal PP As Short, ByVal Status As IXSARA2.SPO2Status) Handles mvar_VitalDevs.SPOO2
        If Status = IXSARA2.SPO2Status.ReadingGood Then
            SetReading(lblSPO2, SPO)
            SetReading(lblHR, PP)
        End If
    End Sub

    Private Sub mvar_VitalDevs_HRReceived(ByVal Value As Short, ByVal Status As IXSARA2.HRStatus) Handles mvar_VitalDevs.HRReceived
        If Status = IXSARA2.HRStatus.ReadingGood Then SetReading(lblHR, Value)
    End Sub

    Public Sub mvar_VitalDevs_WeightReceived(ByVal LB As Double, ByVal KG As Double, ByVal Status As Short) Handles mvar_VitalDevs.WeightReceived, mvar_VitalDevs.WeightReceivedUS
        If Status = 0 Then
            SetReading(lblWeightKgs, KG.ToString("0.0"))
            SetReading(lblWeightLbs, LB.ToString("0.0"))
        End If
    End Sub

    Public Sub mvar_VitalDevs_GLReceived(ByVal Values As ArrayList) Handles mvar_VitalDevs.GLReceived
        If Values.Count > 0 Then SetReading(lblGlucose, DirectCast(Values(Values.Count - 1), GALROBEX.GLData).Value)
    End Sub

    Public Sub mvar_VitalDevs_TempRecive(ByVal C As Double, ByVal F As Short, ByVal Status As Short) Handles mvar_VitalDevs.TemperatureReceived
        If Status = 0 Then SetReading(lblTemp, C.ToString("0.0"))
    End Sub

    Private Sub mvar_VitalDevs_Started() Handles mvar_VitalDevs.Started
        If mvar_VitalDevs.IsVitalConfigured Then SetToolStripStatus(HR.LookingForConnectedVitalMonitor)
    End Sub

    Private Sub mvar_VitalDevs_VPBLoaded() Handles mvar_VitalDevs.VPBLoaded
        SetToolStripStatus(String.Empty)
        UpdateButtons()
        UpdateECGStream()
    End Sub

    Private Sub mvar_VitalDevs_PBDisconnected() Handles mvar_VitalDevs.PBDisconnected
        SetToolStripStatus(HR.LookingForDisconnectedVitalMonitor)
    End Sub

    Private Sub mvar_Session_Closed() Handles mvar_Session.Closed
        ' FinishVitals may follow: the session is let go after it.
        BeginInvoke(New MethodInvoker(Sub() mvar_Session = Nothing))
    End Sub

    Private Sub mvar_Session_FinishVitals() Handles mvar_Session.FinishVitals
        SendUploadFilesCount()
    End Sub

    Private Sub mvar_Events_Description(ByVal Value As String) Handles mvar_Events.Description
        SetToolStripStatus(Value)
    End Sub

    ''' <summary>The answers go to the central station as the unit's other records do.</summary>
    Private Sub mvar_Events_Done(ByVal Result As Xml.XmlDocument) Handles mvar_Events.Done
        AddMessage("SENDVITALS", Result.OuterXml)
        mvar_Events = Nothing
        CloseWork()
        SetToolStripStatus(String.Empty)
    End Sub
End Class
