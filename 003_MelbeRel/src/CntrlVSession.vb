''' <summary>
''' Runs one vital-signs session as an ordered queue of measurement steps, gathering each accepted
''' reading as an element of an in-memory XML document that is saved when the control is disposed.
''' Load fills vQueue and starts a 50 ms timer whose MessageLoop takes "NEXT" messages one at a
''' time; NextVital only posts such a message, so every step begins from a timer tick rather than
''' from inside a device event or dialog. VitalQueue takes the next step, sets the prompt,
''' background and wait bar, and then waits for a device event, opens a manual-entry dialog, or
''' skips. Each device handler ignores events whose step does not match VitalID, appends its
''' elements and posts NEXT, and tWait posts NEXT when the wait bar fills. When the queue runs out
''' or StopSession is called the control disposes itself, and the Disposed handler writes and
''' encrypts the document unless the session was aborted or no reading was taken.
''' </summary>
Public Class cntrlVsession
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Gate for weight events: VitalQueue sets it to 0 when the Weight step begins, and the handler
    ''' counts it up on every event, accepting one only while it is still 0.
    ''' </summary>
    Private WeightStatus As Object = 0
    ''' <summary>
    ''' Run length of stable oximeter samples; the SpO2 handler records a reading only once this
    ''' exceeds 8, and Prompt_SPO2 presets it to 9 so a single manual value can clear the threshold.
    ''' </summary>
    Private SPO2Count As Object = 0
    ''' <summary>
    ''' Previous SpO2 and pulse samples, kept across events and steps; 0 means no sample yet, and
    ''' the handler seeds them with the first sample it sees.
    ''' </summary>
    Private lastSPO As Object = 0
    Private lastPP As Object = 0
    ''' <summary>
    ''' Step names in run order, filled once by Load and drained one per NEXT by VitalQueue; once it
    ''' is empty the next NEXT disposes the control.
    ''' </summary>
    Private vQueue As New Collections.Queue
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to the device object; the Disposed handler
    ''' sets it to Nothing, which unhooks them and also ends the NIBPManage loop.
    ''' </summary>
    Dim WithEvents mvar_VitalDevs As Vitals
    ''' <summary>
    ''' Name of the step being run; every device handler compares against it, so readings that
    ''' arrive during another step are dropped.
    ''' </summary>
    Dim VitalID As String
    ''' <summary>
    ''' Also the base name of the upload file written on dispose.
    ''' </summary>
    Dim SessionID As String
    ''' <summary>
    ''' Root is VITALS; the three header elements from Load are always present, so the Disposed
    ''' handler looks for named reading elements instead of counting children.
    ''' </summary>
    Dim xmVitalDoc As Xml.XmlDocument
    ''' <summary>
    ''' Closed is raised on every dispose; FinishVitals only after the document has been saved.
    ''' </summary>
    Public Event Closed()
    Public Event FinishVitals()
    Dim SessionQuestion As String = ""
    ''' <summary>
    ''' Last accepted SpO2, HR and blood pressure, read by StopRecECG for the ECG header; a step
    ''' that gave no reading leaves its value at zero, so the header shows "0/0" for a missing BP.
    ''' </summary>
    Dim mvar_Spo2 As Short
    Dim mvar_HR As Short
    Dim mvar_PP As Short
    Dim mvar_BP As New __BP(0, 0, 0, 0)
    ''' <summary>
    ''' A vital-box ReadingGood is recorded only after a ReadyToRead status has cleared this flag.
    ''' </summary>
    Dim newBPSession As Boolean = True

    ''' <summary>
    ''' NEXT messages waiting for MessageLoop, which takes at most one per tick.
    ''' </summary>
    Dim Messages As New Collections.Queue
    Dim _SessionAborted As Boolean
    ''' <summary>
    ''' Open manual-entry dialog, held as Object so CloseLastPrompt can call Abort late-bound on any
    ''' dialog type; set back to Nothing once the dialog returns OK.
    ''' </summary>
    Dim lastPrompt As Object
    Dim bid As New BackgroundInstructionDisplay(Me)
    ''' <summary>
    ''' Last NIBP status from the vital box, which NIBPManage polls; VitalQueue sets 0 before
    ''' starting NIBPManage and 99 on the BP_PORT path, which sends BPReceived into its first
    ''' branch.
    ''' </summary>
    Dim NIBPStatus As Integer
    Dim bpflag As Boolean
    ''' <summary>
    ''' Ticks of TimerWaveRecord counted during one ECG recording.
    ''' </summary>
    Dim EcgDuration As Short = 0

    ''' <summary>
    ''' The device object is stored before Load runs; the Weight and GLUCOSE steps use it without a
    ''' null check, so it must be set by then.
    ''' </summary>
    Public Sub New(ByVal VitDevice As Vitals)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            Me.mvar_VitalDevs = VitDevice
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Try
    End Sub
    ''' <summary>
    ''' Handles one message per 50 ms tick; Messages holds Object items, so Dequeue is cast to
    ''' ListValue on assignment, and any text other than "NEXT" is only logged.
    ''' </summary>
    Private Sub MessageLoop(ByVal sender As Object, ByVal e As EventArgs)
        Dim currentMessage As ListValue = Nothing
        If Messages.Count > 0 Then
            currentMessage = Messages.Dequeue
        End If

        ' An empty queue leaves currentMessage Nothing, and the tick ends here.
        If currentMessage Is Nothing Then
            Exit Sub
        End If

        Trace.WriteLine("MessageLoop: " & currentMessage.Text, "MelbeRel.cntrlVsession")

        Select Case currentMessage.Text
            Case "NEXT"
                VitalQueue()
        End Select

    End Sub
    ''' <summary>
    ''' Order matters: the ECG recording is stopped before mvar_VitalDevs is cleared, because
    ''' StopRecECG reads PBVital through that field.
    ''' </summary>
    Private Sub cntrVsession_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not mvar_VitalDevs Is Nothing AndAlso Not mvar_VitalDevs.PBVital Is Nothing Then
            If mvar_VitalDevs.PBVital.BRecording_Wave = True Then
                Me.StopRecECG()
            End If
        End If

        If Not mvar_VitalDevs Is Nothing AndAlso Not mvar_VitalDevs.PBVital Is Nothing Then
            If mvar_VitalDevs.PBVital.N_NIBP_DIA.Status = 3 Then
                mvar_VitalDevs.PBVital.ResetPB()
            End If
        End If
        ' Clearing the field unhooks the device events, and NIBPManage reads it on each pass and
        ' exits when it finds Nothing.
        mvar_VitalDevs = Nothing
        ' And evaluates all six lookups; when none of these reading elements exists the document
        ' is dropped, so only Closed is raised and no file is written.
        If xmVitalDoc.DocumentElement.SelectSingleNode("NIBP") Is Nothing And
        xmVitalDoc.DocumentElement.SelectSingleNode("HR") Is Nothing And
        xmVitalDoc.DocumentElement.SelectSingleNode("SPO2") Is Nothing And
        xmVitalDoc.DocumentElement.SelectSingleNode("WEIGHT") Is Nothing And
        xmVitalDoc.DocumentElement.SelectSingleNode("GLUCOSE") Is Nothing And
        xmVitalDoc.DocumentElement.SelectSingleNode("Temp") Is Nothing Then
            xmVitalDoc = Nothing
        End If

        ' Saved only when readings exist and StopSession was not called.
        If xmVitalDoc IsNot Nothing And _SessionAborted = False Then

            If Not IO.Directory.Exists(PatientUploadPath) Then
                IO.Directory.CreateDirectory(PatientUploadPath)
            End If
            ' Names collide by appending a growing counter: with SessionID "S", an existing "S"
            ' gives "S1", then "S12", then "S123".
            Dim upPath As String = SessionID
            Dim c As Integer = 0

            Do While IO.File.Exists(IO.Path.Combine(PatientUploadPath, upPath))
                c = c + 1
                upPath = upPath & c.ToString
            Loop
            ' Written unencrypted first and then handed by path to crypt.EncryptFile.
            xmVitalDoc.Save(IO.Path.Combine(PatientUploadPath, upPath))

            crypt.EncryptFile(IO.Path.Combine(PatientUploadPath, upPath))

            ' Closed is raised before FinishVitals.
            RaiseEvent Closed()

            RaiseEvent FinishVitals()
        Else
            RaiseEvent Closed()
        End If
    End Sub

    ''' <summary>
    ''' The abort flag is set first, so VitalQueue stops taking steps and the Disposed handler skips
    ''' saving; without a parent the control is not disposed here.
    ''' </summary>
    Public Sub StopSession()

        _SessionAborted = True
        ' A manual-entry dialog still open goes with the session.
        CloseLastPrompt()

        If Not Me.Parent Is Nothing Then
            Dim myindex As Integer = Parent.Controls.IndexOf(Me)
            Me.Parent.Controls(myindex).Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Any open dialog is closed before the step advances; the NEXT is acted on at the next
    ''' MessageLoop tick.
    ''' </summary>
    Public Sub NextVital()
        CloseLastPrompt()
        Messages.Enqueue(New ListValue("NEXT", "NEXT", "NEXT"))
    End Sub

    ''' <summary>
    ''' Abort is resolved at run time on whatever dialog type is stored.
    ''' </summary>
    Public Sub CloseLastPrompt()
        If Not lastPrompt Is Nothing Then
            lastPrompt.Abort()
            lastPrompt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes; OK feeds the values to this control's handler
    ''' with status 0 and then to the main form.
    ''' </summary>
    Public Sub Prompt_BP()

        Dim dlgNIBP As New dlgBPInput
        lastPrompt = dlgNIBP

        Dim DResult = dlgNIBP.ShowDialog

        'This session will use a dialog as an input
        If DResult = DialogResult.OK Then
            lastPrompt = Nothing

            Call mvar_VitalDevs_BPReceived(dlgNIBP.SysValue, dlgNIBP.DiaValue, dlgNIBP.MeanValue, dlgNIBP.Puls, 0)
            Call frMain.mvar_VitalDevs_BPReceived(dlgNIBP.SysValue, dlgNIBP.DiaValue, dlgNIBP.MeanValue, dlgNIBP.Puls, 0)
            'since this is a Frombox entry, then we need to push the values
        ElseIf DResult <> DialogResult.Abort Then
            Call NextVital()
        End If
    End Sub

    ''' <summary>
    ''' Same result handling as Prompt_BP; the count is preset to 9 so the handler's stability test
    ''' can pass on this single event.
    ''' </summary>
    Public Sub Prompt_SPO2()

        Dim dlgOxi As New dlgSPO2Input
        lastPrompt = dlgOxi
        Dim DResult = dlgOxi.ShowDialog

        If DResult = DialogResult.OK Then
            lastPrompt = Nothing
            SPO2Count = 9
            Call mvar_VitalDevs_SPOO2(dlgOxi.SPO2Value, dlgOxi.PPValue, 0)
            Call frMain.mvar_VitalDevs_SPOO2(dlgOxi.SPO2Value, dlgOxi.PPValue, 0)
        ElseIf DResult <> DialogResult.Abort Then
            Call NextVital()
        End If
    End Sub
    ''' <summary>
    ''' Same result handling as Prompt_BP.
    ''' </summary>
    Public Sub Prompt_Weight()
        'Prompt Weight
        Dim dlgwgt As New dlgWeightInput
        lastPrompt = dlgwgt
        Dim DResult = dlgwgt.ShowDialog
        If DResult = DialogResult.OK Then
            lastPrompt = Nothing
            ' WeightStatus is still 0 here, which is the value the handler needs to accept the
            ' entry; the handler counts it up, so the main form is given the good status itself.
            Call mvar_VitalDevs_WeightReceived(dlgwgt.LBSValue, dlgwgt.KGSValue, WeightStatus)
            Call frMain.mvar_VitalDevs_WeightReceived(dlgwgt.LBSValue, dlgwgt.KGSValue, 0)
        ElseIf DResult <> DialogResult.Abort Then
            Call NextVital()
        End If
    End Sub
    ''' <summary>
    ''' Repeats the glucose dialog until any result other than OK; each OK appends to GLAr and sends
    ''' the whole growing list to the main form, for example two entries then Cancel send lists of
    ''' one and then two readings there, and this control's handler gets both once the loop ends.
    ''' </summary>
    Public Sub Prompt_Glucose()
        Dim GLAr As New ArrayList
        Dim CloseLoop = False
        Dim DResult As DialogResult = DialogResult.Abort
        Do While CloseLoop = False
            ' The wait bar restarts before each entry, so the tWait timeout counts from the start
            ' of each reading.
            pbWait.Value = 0

            'Prompt Glucose
            Dim dlgGL As New dlgGlucoseInput
            lastPrompt = dlgGL
            DResult = dlgGL.ShowDialog
            If DResult = DialogResult.OK Then
                lastPrompt = Nothing
                GLAr.Add(dlgGL.GLData)
                Call frMain.mvar_VitalDevs_GLReceived(GLAr)
            Else
                CloseLoop = True
            End If
        Loop

        ' The handler posts NEXT itself; with no readings, Cancel skips the step and Abort posts
        ' nothing.
        If GLAr.Count > 0 Then
            Call mvar_VitalDevs_GLReceived(GLAr)
        ElseIf DResult <> DialogResult.Abort Then
            Call NextVital()
        End If
    End Sub
    ''' <summary>
    ''' Same result handling as Prompt_BP; the main form's handler has a different name from this
    ''' control's.
    ''' </summary>
    Public Sub Prompt_Temperature()
        'Prompt temp
        Dim dlgTemp As New dlgTemperatureInput
        lastPrompt = dlgTemp
        Dim DResult = dlgTemp.ShowDialog
        If DResult = DialogResult.OK Then
            lastPrompt = Nothing
            Call mvar_VitalDevs_TemperatureReceived(dlgTemp.CValue, dlgTemp.FValue, 0)
            Call frMain.mvar_VitalDevs_TempRecive(dlgTemp.CValue, dlgTemp.FValue, 0)
        ElseIf DResult <> DialogResult.Abort Then
            Call NextVital()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the two-character token "/n" with Environment.NewLine, so "A/nB" becomes two lines;
    ''' further pairs added to d are applied in the same pass.
    ''' </summary>
    Public Function FixResourceStringControlChars(ByVal wholeString As String) As String
        Dim d As New Dictionary(Of String, String)
        d.Add("/n", Environment.NewLine)

        For Each pair As KeyValuePair(Of String, String) In d
            wholeString = wholeString.Replace(pair.Key, pair.Value)
        Next

        Return wholeString
    End Function

    Public Sub SetBackgroundImage(ByVal imagelocation As String)
        bid.ChangeContent(imagelocation)
    End Sub

    ''' <summary>
    ''' The guard matters because NEXT can still be posted after disposal, for example by StopRecECG
    ''' called from the Disposed handler.
    ''' </summary>
    Public Sub VitalQueue()
        If Disposing OrElse IsDisposed Then Exit Sub



        ' Each step starts from a cleared prompt and an empty, stopped wait bar.
        SessionQuestion = ""
        lblInfo.Text = ""
        tWait.Enabled = False
        pbWait.Value = pbWait.Minimum
        pbWait.Style = ProgressBarStyle.Continuous

        Try

            If _SessionAborted = False And vQueue.Count > 0 Then

                ' The Object from the queue is converted to String here.
                VitalID = vQueue.Dequeue

                ' tWait runs for every dequeued step, so even a step that waits forever on its
                ' device ends when the bar reaches the Maximum set below, 120 or 60 ticks.
                tWait.Enabled = True

                Select Case VitalID
                    Case "NIBP"

                        ' Vital-box path: NIBPManage runs on its own thread, so its 5 s sleeps do
                        ' not block the UI, and the reading arrives through BPReceived.
                        If VPB_PORT > 0 Then
                            SetBackgroundImage(NIBPIMAGELOCATION)
                            SessionQuestion = FixResourceStringControlChars(My.Resources.HealthResorce.VitalSession_RecordingBloodPressure)
                            Me.lblInfo.Text = SessionQuestion
                            pbWait.Maximum = 120
                            NIBPStatus = 0
                            Dim tNIBP As New Threading.Thread(AddressOf NIBPManage)
                            tNIBP.Name = "NIBPManage"
                            tNIBP.Start()

                        ElseIf BP_PORT > 0 Then
                            SetBackgroundImage(NIBPIMAGELOCATION)
                            SessionQuestion = FixResourceStringControlChars(My.Resources.HealthResorce.VitalSession_RecordingBloodPressure)
                            Me.lblInfo.Text = SessionQuestion
                            pbWait.Maximum = 120
                            NIBPStatus = 99
                            If BP_PORT = 999 Then
                                Call Prompt_BP()
                            End If
                        Else
                            NextVital()
                        End If


                    Case "SPO2"
                        ' Either the vital box or a separate oximeter port allows the step; the
                        ' run counter is reset so the stability test starts over.
                        If VPB_PORT > 0 Or SPO2_PORT > 0 Then
                            SetBackgroundImage(SPO2IMAGELOCATION)
                            SPO2Count = 0
                            SessionQuestion = FixResourceStringControlChars(My.Resources.HealthResorce.VitalSession_RecordingSPO2)
                            Me.lblInfo.Text = SessionQuestion
                            pbWait.Maximum = 60
                            If SPO2_PORT = 999 Then
                                Call Prompt_SPO2()
                            End If
                        Else
                            NextVital()
                        End If
                    Case "HR"
                        If VPB_PORT > 0 Then
                            SetBackgroundImage(VPBIMAGELOCATION)
                            SessionQuestion = FixResourceStringControlChars(My.Resources.HealthResorce.VitalSession_RecordingHeartRate)
                            Me.lblInfo.Text = SessionQuestion
                            pbWait.Maximum = 60
                        Else
                            NextVital()
                        End If


                    ' ECG runs only if the HR step stored an HR element; because HR comes before
                    ' ECG in the queue, a failed HR reading skips the ECG.
                    Case "ECG"
                        If VPB_PORT > 0 Then
                            If xmVitalDoc.DocumentElement.SelectSingleNode("HR") Is Nothing Then
                                NextVital()
                                Exit Sub
                            End If

                            SetBackgroundImage(VPBIMAGELOCATION)
                            SessionQuestion = FixResourceStringControlChars(My.Resources.HealthResorce.VitalSession_RecordingECG)
                            Me.lblInfo.Text = SessionQuestion
                            pbWait.Maximum = 120
                            ' The recording ends through TimerWaveRecord, which calls StopRecECG,
                            ' and that posts NEXT.
                            StartRecECG()
                        Else
                            NextVital()
                        End If


                    Case "Weight"

                        ' Skipped only when no scale object exists and the port is not 999; And
                        ' evaluates both sides.
                        If mvar_VitalDevs.VitScale Is Nothing And SCALE_PORT <> 999 Then
                            NextVital()
                            Exit Sub
                        End If
                        SetBackgroundImage(SCALEIMAGELOCATION)
                        SessionQuestion = FixResourceStringControlChars(My.Resources.HealthResorce.VitalSession_RecordingWeight)
                        Me.lblInfo.Text = SessionQuestion
                        WeightStatus = 0
                        pbWait.Maximum = 60
                        If SCALE_PORT = 999 Then
                            Call Prompt_Weight()

                        Else
                            ' A reading already held by the scale is recorded at once and then
                            ' cleared to zero so it is not used again; with none, the main form
                            ' shows red dashes while the step waits for an event or the timeout.
                            If mvar_VitalDevs.Weight.US > 0 Or mvar_VitalDevs.Weight.Metric > 0 Then
                                Call mvar_VitalDevs_WeightReceived(mvar_VitalDevs.Weight.US, mvar_VitalDevs.Weight.Metric, 0)
                                Call frMain.mvar_VitalDevs_WeightReceived(mvar_VitalDevs.Weight.US, mvar_VitalDevs.Weight.Metric, 0)
                                mvar_VitalDevs.Weight = New __Weight(0, 0)
                            Else
                                frMain.lblWeightKgs.Text = "-"
                                frMain.lblWeightKgs.ForeColor = Color.Red
                                frMain.lblWeightLbs.Text = "-"
                                frMain.lblWeightLbs.ForeColor = Color.Red
                            End If
                        End If
                    Case "GLUCOSE"
                        ' The meter is opened here, so it exists for the check when its port is set.
                        mvar_VitalDevs.resetVitGL()
                        ' Skipped only when no meter was opened and the port is not 999.
                        If mvar_VitalDevs.VitGL Is Nothing And GL_PORT <> 999 Then
                            NextVital()
                            Exit Sub
                        End If
                        SetBackgroundImage(GLUCOSEIMAGELOCATION)
                        ' This prompt is a fixed English string, not a resource.
                        lblInfo.Text = "Retrieving Glucose Readings..."
                        pbWait.Maximum = 60
                        If GL_PORT = 999 Then
                            Call Prompt_Glucose()

                        End If

                    Case "Temperature"
                        ' Temperature comes from the vital box, as HR does, or from the manual
                        ' entry where the port is 999; otherwise the step is skipped.
                        If TEMPERATURE_PORT <> 999 And VPB_PORT <= 0 Then
                            NextVital()
                        Else
                            SetBackgroundImage(TEMPERATUREIMAGELOCATION)
                            SessionQuestion = FixResourceStringControlChars(My.Resources.HealthResorce.VitalSession_RecordingTemperature)
                            lblInfo.Text = SessionQuestion
                            pbWait.Maximum = 60

                            If TEMPERATURE_PORT = 999 Then
                                Call Prompt_Temperature()
                            End If
                        End If
                End Select
            ElseIf Not Me.Parent Is Nothing Then
                Dim myindex As Integer = Parent.Controls.IndexOf(Me)
                Me.Parent.Controls(myindex).Dispose()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
            Trace.Write(ex.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Makes at most 3 attempts. Each one calls StartStopNIBP while the SYS status is not Measuring
    ''' and then waits 5 s, so this runs about 15 s at most. It stops early when NIBPStatus becomes
    ''' Measuring at the top of the loop, or when the devices are released.
    ''' </summary>
    Private Sub NIBPManage()
        ' Culture is set for this worker thread.
        SetCurrentThreadCulture()
        If Not mvar_VitalDevs.PBVital Is Nothing Then
            Dim maxNIBPAttempts As Short = 3
            ' NIBPStatus is written by BPReceived from the device events; reaching Measuring ends
            ' the loop at its next check.
            Do While NIBPStatus <> IXSARA2.NIBPStatus.Measuring
                ' The field is read once into devs so the null check and the calls below use the
                ' same object even if the Disposed handler clears the field meanwhile.
                Dim devs As Vitals = mvar_VitalDevs
                If devs Is Nothing Then Exit Do

                If devs.PBVital.N_NIBP_SYS.Status <> IXSARA2.NIBPStatus.Measuring Then
                    devs.PBVital.StartStopNIBP()
                    System.Threading.Thread.Sleep(5000)

                End If
                ' An attempt is counted even when the cuff was already measuring and no restart
                ' was sent.
                maxNIBPAttempts -= 1
                If maxNIBPAttempts = 0 Then Exit Do
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Queue order matters: HR must precede ECG, which checks for an HR element.
    ''' </summary>
    Private Sub cntrlVsession_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        _SessionAborted = False

        Call vQueue.Enqueue("NIBP")
        Call vQueue.Enqueue("HR")
        Call vQueue.Enqueue("SPO2")
        Call vQueue.Enqueue("ECG")
        Call vQueue.Enqueue("Weight")
        Call vQueue.Enqueue("Temperature")
        Call vQueue.Enqueue("GLUCOSE")
        Try
            ' Header elements FLDID, SESSIONID and TIMESTAMP are always written, so they never
            ' count as readings.
            xmVitalDoc = New Xml.XmlDocument
            xmVitalDoc.LoadXml("<VITALS></VITALS>")
            Dim xmVitalNode As Xml.XmlElement
            xmVitalNode = xmVitalDoc.CreateElement("FLDID")
            xmVitalNode.InnerText = PATIENT_ID
            xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)

            'Session GUID
            SessionID = CreateNewGlobalUniqueId(SiteID)
            xmVitalNode = xmVitalDoc.CreateElement("SESSIONID")
            xmVitalNode.InnerText = SessionID
            xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
            'Datetime
            xmVitalNode = xmVitalDoc.CreateElement("TIMESTAMP")
            ' Date.Now.ToString uses the current culture's format here and in every reading's
            ' TIMESTAMP.
            xmVitalNode.InnerText = Date.Now.ToString
            xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)

            ' This Timer raises Tick with EventArgs on the UI thread, and the lambda below is what
            ' disposes it with the control.
            Dim msgLoopTimer As New Timer
            msgLoopTimer.Interval = 50
            AddHandler msgLoopTimer.Tick, AddressOf MessageLoop
            AddHandler Me.Disposed, Sub() msgLoopTimer.Dispose()
            msgLoopTimer.Enabled = True

            ' The first NEXT starts the NIBP step.
            Call NextVital()


        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Try
    End Sub
    ''' <summary>
    ''' Two paths: NIBPStatus 99 (BP_PORT source) accepts only ReadingGood; otherwise the vital-box
    ''' status is stored for NIBPManage and several statuses are acted on.
    ''' </summary>
    Private Sub mvar_VitalDevs_BPReceived(ByVal Systolic As Short, ByVal Diastolic As Short, ByVal Mean As Short, ByVal Puls As Short, ByVal Status As IXSARA2.NIBPStatus) Handles mvar_VitalDevs.BPReceived
        Try
            If VitalID = "NIBP" Then
                ' Any status other than ReadingGood, or a Systolic of 0, is ignored here and the
                ' step waits for another event or the timeout.
                If NIBPStatus = 99 Then
                    Select Case Status

                        Case IXSARA2.NIBPStatus.ReadingGood

                            If Systolic > 0 Then
                                ' Kept for the ECG header in StopRecECG.
                                mvar_BP = New __BP(Systolic, Diastolic, Mean, Puls)
                                Dim xmVitalNode As Xml.XmlElement = xmVitalDoc.CreateElement("NIBP")
                                Dim xmVitalAtt As Xml.XmlAttribute = xmVitalDoc.CreateAttribute("UNITS")
                                xmVitalAtt.Value = "mmHg"
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                                xmVitalAtt.Value = Gen_UID()
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                                xmVitalAtt.Value = Date.Now.ToString
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                ' Systolic and diastolic go into one element as text, for example
                                ' 120 and 80 give "120/80"; pulse gets its own PULS element.
                                xmVitalNode.InnerText = CStr(Systolic) & "/" & CStr(Diastolic)
                                xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                                '-------
                                xmVitalNode = xmVitalDoc.CreateElement("PULS")
                                xmVitalAtt = xmVitalDoc.CreateAttribute("UNITS")
                                xmVitalAtt.Value = "bpm"
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                                xmVitalAtt.Value = Gen_UID()
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                                xmVitalAtt.Value = Date.Now.ToString
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalNode.InnerText = CStr(Puls)
                                xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                                Call NextVital()
                            End If
                    End Select
                Else
                    ' Stored before the Select, so NIBPManage sees every status, including ones
                    ' this handler ignores.
                    NIBPStatus = Status
                    Select Case Status
                        Case IXSARA2.NIBPStatus.ReadingGood
                            ' Recorded only after ReadyToRead has cleared newBPSession; otherwise
                            ' the event is ignored.
                            If Systolic > 0 And newBPSession = False Then
                                mvar_BP = New __BP(Systolic, Diastolic, Mean, Puls)
                                Dim xmVitalNode As Xml.XmlElement = xmVitalDoc.CreateElement("NIBP")
                                Dim xmVitalAtt As Xml.XmlAttribute = xmVitalDoc.CreateAttribute("UNITS")
                                xmVitalAtt.Value = "mmHg"
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                                xmVitalAtt.Value = Gen_UID()
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                                xmVitalAtt.Value = Date.Now.ToString
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalNode.InnerText = CStr(Systolic) & "/" & CStr(Diastolic)
                                xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                                '-------
                                xmVitalNode = xmVitalDoc.CreateElement("PULS")
                                xmVitalAtt = xmVitalDoc.CreateAttribute("UNITS")
                                xmVitalAtt.Value = "bpm"
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                                xmVitalAtt.Value = Gen_UID()
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                                xmVitalAtt.Value = Date.Now.ToString
                                xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                                xmVitalNode.InnerText = CStr(Puls)
                                xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                                Call NextVital()
                            End If
                        Case IXSARA2.NIBPStatus.ReadyToRead
                            'using the status bar to cycle NIBP where the last result is given to the user 
                            'if readytoread then change the newBPSession flag to false
                            newBPSession = False
                        ' Progress and reading-error statuses leave the step waiting.
                        Case IXSARA2.NIBPStatus.ReadingError,
                             IXSARA2.NIBPStatus.ReadInProgress,
                             IXSARA2.NIBPStatus.DeflationInProgress,
                             IXSARA2.NIBPStatus.InflationInProgress
                            Exit Sub
                        ' These failures move on to the next step without recording; statuses not
                        ' listed do nothing.
                        Case IXSARA2.NIBPStatus.PulseNotDetected,
                             IXSARA2.NIBPStatus.MovementArtifactDetected,
                             IXSARA2.NIBPStatus.ErrorBPNotEstablished,
                             IXSARA2.NIBPStatus.ErrorPRG_ReadingNotComplete
                            Call NextVital()
                    End Select
                End If
            End If
        Catch ex As Exception
            Trace.Write(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A ReadingGood with a value of 0 is ignored and waits; the two error statuses skip the step
    ''' without recording.
    ''' </summary>
    Private Sub mvar_VitalDevs_HRRecive(ByVal Value As Short, ByVal Status As IXSARA2.HRStatus) Handles mvar_VitalDevs.HRReceived
        If VitalID = "HR" Then
            Select Case Status
                Case IXSARA2.HRStatus.ReadingGood
                    If Value > 0 Then
                        mvar_HR = Value
                        Dim xmVitalNode As Xml.XmlElement = xmVitalDoc.CreateElement("HR")
                        Dim xmVitalAtt As Xml.XmlAttribute = xmVitalDoc.CreateAttribute("UNITS")
                        xmVitalAtt.Value = "bpm"
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                        xmVitalAtt.Value = Gen_UID()
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                        xmVitalAtt.Value = Date.Now.ToString
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalNode.InnerText = CStr(Value)
                        xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                        Call NextVital()
                    End If
                Case IXSARA2.HRStatus.ErrorNoSignal, IXSARA2.HRStatus.ErrorReadingError
                    Call NextVital()
            End Select
        End If

    End Sub
    ''' <summary>
    ''' The counter goes up before the step check, so events in other steps use it up too until
    ''' VitalQueue resets it for the Weight step; a first event with a nonzero status leaves no
    ''' element and no NEXT, and the step then ends at the timeout.
    ''' </summary>
    Private Sub mvar_VitalDevs_WeightReceived(ByVal WeightLB As Double, ByVal WeightKG As Double, ByVal Status As Short) Handles mvar_VitalDevs.WeightReceived
        If WeightStatus = 0 Then
            WeightStatus += 1
            If VitalID = "Weight" Then
                Select Case Status
                    Case 0 'cweightok
                        Dim xmVitalNode As Xml.XmlElement = xmVitalDoc.CreateElement("WEIGHT")
                        Dim xmVitalAtt As Xml.XmlAttribute = xmVitalDoc.CreateAttribute("UNITS")
                        xmVitalAtt.Value = "lbs"
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                        xmVitalAtt.Value = Gen_UID()
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                        xmVitalAtt.Value = Date.Now.ToString
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)

                        ' Only the pound value is stored; WeightKG is not written.
                        xmVitalNode.InnerText = CStr(WeightLB)
                        xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                        Call NextVital()


                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every reading above 0 becomes its own GLUCOSE element; NEXT is posted even when the list is
    ''' empty or none were above 0.
    ''' </summary>
    Private Sub mvar_VitalDevs_GLReceived(ByVal Values As ArrayList) Handles mvar_VitalDevs.GLReceived

        If VitalID = "GLUCOSE" Then
            For Each gl As GALROBEX.GLData In Values
                If gl.Value > 0 Then
                    Dim xmVitalNode As Xml.XmlElement = xmVitalDoc.CreateElement("GLUCOSE")
                    Dim xmVitalAtt As Xml.XmlAttribute = xmVitalDoc.CreateAttribute("UNITS")
                    xmVitalAtt.Value = "mg/dl"
                    xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                    xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                    xmVitalAtt.Value = Gen_UID()
                    xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                    xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                    ' The meter's date and time are joined by adding Time's ticks to Date, which
                    ' gives the time of day only when Time's date part is the first day of
                    ' DateTime.
                    Dim d As Date = gl.Date
                    Dim t As Date = gl.Time
                    d = d.AddTicks(t.Ticks)
                    xmVitalAtt.Value = d.ToString
                    xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)


                    xmVitalNode.InnerText = CStr(gl.Value)
                    xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)

                End If
            Next
            Call NextVital()

        End If

    End Sub
    ''' <summary>
    ''' A good status with either value above 0 writes two Temp elements, Celsius and Fahrenheit,
    ''' with separate IDs; statuses 4 and 9 skip the step, and others leave it waiting.
    ''' </summary>
    Private Sub mvar_VitalDevs_TemperatureReceived(ByVal C As Double, ByVal F As Short, ByVal Status As Short) Handles mvar_VitalDevs.TemperatureReceived
        If VitalID = "Temperature" Then
            Select Case Status
                Case 0 'CTEMPREADINGGOOD
                    If C > 0 Or F > 0 Then
                        Dim xmVitalNode As Xml.XmlElement = xmVitalDoc.CreateElement("Temp")
                        Dim xmVitalAtt As Xml.XmlAttribute = xmVitalDoc.CreateAttribute("UNITS")
                        xmVitalAtt.Value = "°C"
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                        xmVitalAtt.Value = Gen_UID()
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                        xmVitalAtt.Value = Date.Now.ToString
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)

                        xmVitalNode.InnerText = C.ToString
                        xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)

                        xmVitalNode = xmVitalDoc.CreateElement("Temp")
                        xmVitalAtt = xmVitalDoc.CreateAttribute("UNITS")
                        xmVitalAtt.Value = "°F"
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)

                        xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                        xmVitalAtt.Value = Gen_UID()
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)

                        xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                        xmVitalAtt.Value = Date.Now.ToString
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)

                        xmVitalNode.InnerText = F.ToString
                        xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                        Call NextVital()
                    End If
                Case 4, 9
                    Call NextVital()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Each good sample can add up to 2 to SPO2Count: pulse and SpO2 each add 1 unless they dropped
    ''' by more than 1 since the last sample, which resets the count to 0; rises never reset it.
    ''' Five steady samples give 2, 4, 6, 8, 10, so the fifth is recorded.
    ''' </summary>
    Private Sub mvar_VitalDevs_SPOO2(ByVal SPO As Short, ByVal PP As Short, ByVal Status As IXSARA2.SPO2Status) Handles mvar_VitalDevs.SPOO2
        If VitalID = "SPO2" Then
            Select Case Status
                Case IXSARA2.SPO2Status.ReadingGood
                    If PP > 0 Or SPO > 0 Then

                        If lastPP = 0 Then lastPP = PP
                        If lastSPO = 0 Then lastSPO = SPO

                        If lastPP - PP <= 1 Then
                            SPO2Count = SPO2Count + 1
                        Else
                            SPO2Count = 0
                        End If
                        ' This check runs after the pulse check, so an SpO2 drop also wipes the
                        ' pulse's increment.
                        If lastSPO - SPO <= 1 Then
                            SPO2Count = SPO2Count + 1
                        Else
                            SPO2Count = 0
                        End If
                        lastPP = PP
                        lastSPO = SPO
                        ' Counts up to 8 keep waiting for more samples.
                        If SPO2Count <= 8 Then Exit Sub


                        mvar_Spo2 = SPO
                        mvar_PP = PP
                        Dim xmVitalNode As Xml.XmlElement = xmVitalDoc.CreateElement("SPO2")
                        Dim xmVitalAtt As Xml.XmlAttribute = xmVitalDoc.CreateAttribute("UNITS")
                        xmVitalAtt.Value = "%"
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                        xmVitalAtt.Value = Gen_UID()
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                        xmVitalAtt.Value = Date.Now.ToString
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)

                        xmVitalNode.InnerText = CStr(SPO)
                        xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                        '-----
                        xmVitalNode = xmVitalDoc.CreateElement("PP")
                        xmVitalAtt = xmVitalDoc.CreateAttribute("UNITS")
                        xmVitalAtt.Value = "bpm"
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("DOCID")
                        xmVitalAtt.Value = Gen_UID()
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)
                        xmVitalAtt = xmVitalDoc.CreateAttribute("TIMESTAMP")
                        xmVitalAtt.Value = Date.Now.ToString
                        xmVitalNode.Attributes.SetNamedItem(xmVitalAtt)


                        xmVitalNode.InnerText = CStr(PP)
                        xmVitalDoc.DocumentElement.AppendChild(xmVitalNode)
                        Call NextVital()
                    End If
                Case IXSARA2.SPO2Status.NoSignal, IXSARA2.SPO2Status.ErrorOxiSpotError
                    Call NextVital()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when the vital box is missing or already recording; in that case
    ''' TimerWaveRecord is not started and the step ends at the tWait timeout.
    ''' </summary>
    Public Sub StartRecECG()
        Try

            If Not mvar_VitalDevs.PBVital Is Nothing Then
                EcgDuration = 0
                Me.PB.Value = 0
                ' TimerWaveRecord stops at 10 ticks, so the bar never passes its maximum of 11.
                PB.Maximum = 11

                If mvar_VitalDevs.PBVital.BRecording_Wave = False Then
                    If Not mvar_VitalDevs.PBVital.RecordStream Is Nothing Then
                        mvar_VitalDevs.PBVital.RecordStream.Close()
                    End If

                    ' A fresh MemoryStream replaces any earlier one, which is closed first; the
                    ' device writes the wave into it while BRecording_Wave is true.
                    Dim MS = New System.IO.MemoryStream
                    mvar_VitalDevs.PBVital.RecordStream = MS
                    mvar_VitalDevs.PBVital.BRecording_Wave = True

                    Me.TimerWaveRecord.Enabled = True
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
            Trace.Write(ex.ToString)
        End Try
    End Sub




    ''' <summary>
    ''' Turns recording off before reading so the stream is read whole, then writes the ECG and the
    ''' session's latest vitals as one XML file.
    ''' </summary>
    Public Sub StopRecECG()
        Try
            mvar_VitalDevs.PBVital.BRecording_Wave = False

            mvar_VitalDevs.PBVital.RecordStream.Seek(0, System.IO.SeekOrigin.Begin)
            ' VB array bounds are inclusive, so the upper bound is Length - 1 and ByteBuf holds
            ' exactly the stream's bytes, all of which are base64-encoded.
            Dim ByteBuf(mvar_VitalDevs.PBVital.RecordStream.Length - 1) As Byte
            mvar_VitalDevs.PBVital.RecordStream.Read(ByteBuf, 0, mvar_VitalDevs.PBVital.RecordStream.Length)


            ' "/" and ":" are written as-is, whatever the current culture.
            Dim ts As String = String.Format("{0} {1}", Date.Now.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture), Date.Now.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
            Dim BP As String = CStr(mvar_BP.Sys) & "/" & CStr(mvar_BP.Dia)
            Dim sxml = String.Format("<KEY>{0}</KEY><DT>{1}</DT>", PATIENT_ID, ts)
            ' mvar_Spo2 and mvar_HR are the latest accepted values, 0 when their step gave no
            ' reading.
            sxml = sxml + String.Format("<BP>{0}</BP><SPO2>{1}</SPO2><HR>{2}</HR>", BP, mvar_Spo2, mvar_HR)
            Dim NF, MG, BL, CableType As String
            NF = ""
            MG = ""
            BL = ""
            ' Each device code maps to a label; any other code leaves its label empty.
            Select Case mvar_VitalDevs.PBVital.GetECG_NF
                Case 0
                    NF = "Notch Filter 50Hz"
                Case 1
                    NF = "Notch Filter 60Hz"
                Case Is = 2
                    NF = "Notch Filter OFF"
            End Select

            Select Case mvar_VitalDevs.PBVital.GetECG_MG
                Case 0
                    MG = "Myogramm Filter 25Hz"
                Case 1
                    MG = "Myogramm Filter 35Hz"
                Case Is = 2
                    MG = "Myogramm Filter OFF"
            End Select

            Select Case mvar_VitalDevs.PBVital.GetECG_BL
                Case 0
                    BL = "Baseline Filter 15Hz"
                Case 1
                    BL = "Baseline Filter 30Hz"
                Case 2
                    BL = "Baseline Filter 60Hz"
                Case Is = 3
                    BL = "Baseline Filter OFF"
            End Select
            CableType = ""
            Select Case mvar_VitalDevs.PBVital.GetECG_CableType
                Case 0
                    CableType = "NoCable"
                Case 1
                    CableType = "3LeadCable"
                Case 2
                    CableType = "5LeadCable"
                Case Is = 3
                    CableType = "10LeadCable"
            End Select

            sxml = sxml + String.Format("<NF>{0}</NF><MG>{1}</MG><BL>{2}</BL><CableType>{3}</CableType>", NF, MG, BL, CableType)

            ' The recorded bytes are stored base64-encoded inside the ECG element.
            Dim outxml = "<ECGSESION>" & sxml & String.Format("<ECG>{0}</ECG>", System.Convert.ToBase64String(ByteBuf)) & "</ECGSESION>"

            If Not mvar_VitalDevs.PBVital.RecordStream Is Nothing Then
                mvar_VitalDevs.PBVital.RecordStream.Close()
            End If
            Dim destdoc As IO.Stream = CreateECGFile()
            If Not destdoc Is Nothing Then
                ' Encoding.Default is the system's active code page, so the labels are written
                ' with that encoding.
                ByteBuf = System.Text.Encoding.Default.GetBytes(outxml)
                destdoc.Write(ByteBuf, 0, ByteBuf.Length)
                destdoc.Close()

                'Try to upload it.
                SendUploadFilesCount()
            End If
            ' An exception anywhere above skips this NextVital, so the step then ends at the tWait
            ' timeout.
            Call NextVital()
        Catch ex As Exception
            Trace.Write(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Counts ticks and calls StopRecECG on the tenth, when EcgDuration reaches 10; the timer is
    ''' disabled first so it does not fire again during the stop.
    ''' </summary>
    Private Sub TimerWaveRecord_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerWaveRecord.Tick
        EcgDuration += 1
        PB.Value = EcgDuration
        If EcgDuration > 9 Then
            EcgDuration = 0
            PB.Value = EcgDuration
            TimerWaveRecord.Enabled = False
            StopRecECG()
        End If


    End Sub
    ''' <summary>
    ''' The date and time parts are zero-padded and include milliseconds, so 9:05:07.003
    ''' contributes "090507003".
    ''' FileMode.CreateNew throws an IOException when the file already exists.
    ''' </summary>
    Public Function CreateECGFile() As IO.Stream

        Dim T As Date = Date.Now
        Dim d As String
        Dim full_file_name As String
        Dim yshort As Integer = T.Year
        Dim mshort As Integer = T.Month
        Dim mday As Integer = T.Day
        Dim hour As Integer = T.Hour
        Dim min As Integer = T.Minute
        Dim sec As Integer = T.Second
        Dim msec As Integer = T.Millisecond

        ' Year, month and day give 8 digits and the time 9 more, so the name is "VIG", 17 digits
        ' and ".SOV".
        d = String.Format("{0:0000}{1:00}{2:00}", yshort, mshort, mday)
        d = d + String.Format("{0:00}{1:00}{2:00}{3:000}", hour, min, sec, msec)

        Dim FileName = String.Format("VIG{0}.SOV", d)

        ' CreateDocECG gives the full path the stream is opened on.
        full_file_name = CreateDocECG(FileName)

        ' ReadWrite sharing lets other readers open the file while it is written; the caller
        ' writes and closes the stream.
        Dim OutStream As IO.Stream = IO.File.Open(full_file_name, IO.FileMode.CreateNew, IO.FileAccess.Write, IO.FileShare.ReadWrite)
        Return OutStream

    End Function

    ''' <summary>
    ''' Timeout for every step: one tick adds 1, and reaching the Maximum set by VitalQueue resets
    ''' the bar and posts NEXT.
    ''' </summary>
    Private Sub tWait_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tWait.Tick
        pbWait.Value = pbWait.Value + 1
        If pbWait.Value = pbWait.Maximum Then
            pbWait.Value = pbWait.Minimum
            Me.NextVital()
        End If
    End Sub
    Private Sub lblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click

    End Sub
End Class
