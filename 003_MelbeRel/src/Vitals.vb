' Gathers vital-sign readings from optional serial devices (scale, pulse oximeter, blood pressure,
' glucose) and from a VPBVital unit, keeps the latest value of each, and re-raises each reading as
' an event of this class. StartVital creates and opens each device whose port setting is positive,
' and StopVitals releases them all and blocks until the VPBVital unit reports Stopped. Device
' handlers store a reading only when its status is good and store zeros otherwise, so the
' properties always hold either a good reading or zeros. A form timer drains the Messages queue
' one item per tick, which defers the glucose meter's device opening until after its port is
' connected. ECG lead status changes are turned into small XML strings and passed on through
' AddMessage.
Imports System.Diagnostics

Imports IXSARA2
Imports GALROBEX

Public Class Vitals
    Public WithEvents VitScale As GALROBEX.ScaleComm
    Public WithEvents VitSPO2 As GALROBEX.SPOComm
    Public WithEvents VitNIBP As GALROBEX.BPComm
    Public WithEvents VitGL As GALROBEX.GLComm

    ''' <summary>
    ''' The timer is a Windows Forms timer, so MessageLoop runs on the thread that created this
    ''' object, every 100 ms, and each tick handles at most one queued message.
    ''' </summary>
    Public Sub New()
        Dim msgTimer As New System.Windows.Forms.Timer
        msgTimer.Interval = 100
        AddHandler msgTimer.Tick, AddressOf MessageLoop
        msgTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Shuts down any current glucose connection and opens a fresh one; assigning a new GLComm to
    ''' the WithEvents field moves the GLOnLine and GLReceived handlers to the new instance.
    ''' </summary>
    Public Sub resetVitGL()
        If VitGL Is Nothing Then
            Call startVitGL()
        Else
            VitGL.Shutdown_Port()
            VitGL = Nothing
            Call startVitGL()
        End If

    End Sub
    Private Sub startVitGL()

        If VitGL Is Nothing Then
            ' A GL_PORT of zero or below leaves glucose disabled and VitGL Nothing.
            If GL_PORT > 0 Then
                VitGL = New GLComm
                VitGL.Open_Port(GL_PORT)
                If VitGL.IsConnected Then
                    ' Opening the device is queued rather than done here, so it happens on a later
                    ' timer tick, after this call has returned.
                    Messages.Add(New ListValue("GL", "GL"))
                End If
            End If
        End If
    End Sub

    Public Property GL() As ArrayList
        Get
            Return mvar_GL
        End Get
        Set(ByVal Value As ArrayList)
            ' ArrayList.Clone makes a shallow copy, so later changes to the caller's list do not
            ' alter the stored one; a Nothing value throws here.
            mvar_GL = Value.Clone
        End Set
    End Property

    Public Property BP() As __BP
        Get
            BP = mvar_BP
        End Get
        Set(ByVal Value As __BP)
            mvar_BP = Value
        End Set
    End Property

    Public Property Weight() As __Weight
        Get
            Weight = mvar_Weight
        End Get
        Set(ByVal Value As __Weight)
            mvar_Weight = Value
        End Set
    End Property

    Public Property Temp() As __Temp
        Get
            Temp = mvar_Temp
        End Get

        Set(ByVal Value As __Temp)
            mvar_Temp = Value
        End Set
    End Property


    Public Property HR() As Short
        Get
            HR = mvar_HR
        End Get
        Set(ByVal Value As Short)
            mvar_HR = Value
        End Set
    End Property
    Public Property SPO2() As Short
        Get
            SPO2 = mvar_Spo2
        End Get
        Set(ByVal Value As Short)
            mvar_Spo2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Backing fields start at zero, which is also what the handlers store for any reading whose
    ''' status is not good.
    ''' </summary>
    Private mvar_Weight As New __Weight(0, 0)
    Private mvar_Spo2 As Short
    Private mvar_HR As Short
    Private mvar_BP As New __BP(0, 0, 0, 0)
    Private mvar_GL As ArrayList
    Private mvar_Temp As New __Temp(0, 0)


    Public Messages As New ArrayList
    ''' <summary>
    ''' Takes the oldest queued ListValue, if any. Only "GL" does work: it calls OpenDevice with
    ''' False and then True, and only when a glucose connection exists and is connected. "END" and
    ''' unknown texts are traced and dropped.
    ''' </summary>
    Private Sub MessageLoop(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim LV As ListValue = Nothing
        If Messages.Count > 0 Then
            LV = CType(Messages.Item(0), ListValue)
            Messages.RemoveAt(0)
        End If
        If LV Is Nothing Then
            Exit Sub
        End If
        Trace.WriteLine("MessageLoop: " & LV.Text, "MelbeRel.Vitals")
        Select Case LV.Text
            Case "GL"
                If Not VitGL Is Nothing Then
                    If VitGL.IsConnected Then
                        VitGL.OpenDevice(False)
                        VitGL.OpenDevice(True)
                    End If
                End If

            Case "END"
        End Select
        LV = Nothing
    End Sub


    ''' <summary>
    ''' BPReceived and SPOO2 are raised both by the serial device handlers and by the VPBVital
    ''' handlers, so subscribers receive them from whichever source is running.
    ''' </summary>
    Public Event SPOO2(ByVal SPO As Short, ByVal PP As Short, ByVal Status As IXSARA2.SPO2Status)
    Public Event WeightReceived(ByVal WeightLB As Double, ByVal WeightKG As Double, ByVal Status As Short)
    Public Event WeightReceivedUS(ByVal WeightLB As Double, ByVal WeightKG As Double, ByVal Status As Short)

    Public Event BPReceived(ByVal Systolic As Short, ByVal Diastolic As Short, ByVal Mean As Short, ByVal Puls As Short, ByVal Status As IXSARA2.NIBPStatus)
    Public Event GLReceived(ByVal Values As ArrayList)
    Public Event TemperatureReceived(ByVal C As Double, ByVal F As Short, ByVal Status As Short)
    Public Event HRReceived(ByVal Value As Short, ByVal Status As IXSARA2.HRStatus)




    Public Event Started()
    Public Event Finished()
    Public Event Stopping()

    Public Event VPBLoaded()
    Public Event LeadStatus(ByVal sender As Vitals, ByVal LeadID As Short, Status As Short)


    Public WithEvents PBVital As IXSARA2.VPBVital

    Public Event PBDisconnected()


    ''' <summary>
    ''' Each device is created only while its field is Nothing, so calling this again keeps devices
    ''' that already exist. Started is raised whatever the outcome, even when nothing connected.
    ''' </summary>
    Public Sub StartVital()

        If VitSPO2 Is Nothing Then
            If SPO2_PORT > 0 Then
                VitSPO2 = New GALROBEX.SPOComm
                VitSPO2.Open_Port(SPO2_PORT)
                If VitSPO2.IsConnected Then
                End If
            End If
        End If
        ' SCALE_MODE letters "A" to "E" each pick a scale type; any other value leaves VitScale
        ' Nothing, so no scale is opened.
        Select Case SCALE_MODE
            Case "A"
                If VitScale Is Nothing Then
                    If SCALE_PORT > 0 Then
                        VitScale = New ScaleComm(ScaleComm.ScaleType.RD_26)
                    End If
                End If
            Case "B"
                If VitScale Is Nothing Then
                    If SCALE_PORT > 0 Then
                        VitScale = New ScaleComm(ScaleComm.ScaleType.RD_54)
                    End If
                End If
            Case "C"
                If VitScale Is Nothing Then
                    If SCALE_PORT > 0 Then
                        VitScale = New ScaleComm(ScaleComm.ScaleType.Health_O_Meter)
                    End If
                End If
            Case "D"
                If VitScale Is Nothing Then
                    If SCALE_PORT > 0 Then
                        VitScale = New ScaleComm(ScaleComm.ScaleType.Cybex)
                    End If
                End If
            Case "E"
                If VitScale Is Nothing Then
                    If SCALE_PORT > 0 Then
                        VitScale = New ScaleComm(ScaleComm.ScaleType.Mobility)
                    End If
                End If
        End Select
        If Not VitScale Is Nothing Then
            VitScale.Open_Port(SCALE_PORT)
            If VitScale.IsConnected Then

            End If
        End If
        If VitNIBP Is Nothing Then
            ' A BP_PORT of 999 is treated like zero and no blood pressure device is created; a
            ' BP_MODE other than "A" or "B" also leaves VitNIBP Nothing.
            If BP_PORT > 0 And BP_PORT <> 999 Then

                Select Case BP_MODE
                    Case "A"
                        VitNIBP = New BPComm(BPComm.BPType.A_D_42)
                    Case "B"
                        VitNIBP = New BPComm(BPComm.BPType.BP506N)
                End Select
                If Not VitNIBP Is Nothing Then
                    VitNIBP.Open_Port(BP_PORT)
                    If VitNIBP.IsConnected Then

                    End If
                End If
            End If
        End If


        If PBVital Is Nothing Then
            If VPB_PORT > 0 Then
                PBVital = New VPBVital
                ' CByte throws an OverflowException if VPB_PORT is above 255.
                PBVital.SerPort = CByte(VPB_PORT)
                PBVital.StartPB()

            End If

        End If

        RaiseEvent Started()
    End Sub
    Public Enum VitalStatus
        Stopped
        Initializing
        Running
        Disconnected
        Stopping
    End Enum
    ''' <summary>
    ''' Only the VPBVital port decides this; the other device ports are not considered.
    ''' </summary>
    ReadOnly Property IsVitalConfigured() As Boolean
        Get
            Return (VPB_PORT > 0)
        End Get
    End Property
    ReadOnly Property IsVitalConnected() As Boolean
        Get
            If Not PBVital Is Nothing Then
                If PBVital.Status = PBStatus.Running Then
                    Return True
                End If
            End If
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Maps the VPBVital unit's status one to one onto VitalStatus. A status outside the five
    ''' listed falls out of the Select, and the getter returns the enum default, Stopped.
    ''' </summary>
    ReadOnly Property Status() As VitalStatus
        Get
            If PBVital Is Nothing Then
                Return VitalStatus.Stopped
            Else
                Select Case PBVital.Status
                    Case PBStatus.Disconnected
                        Return VitalStatus.Disconnected
                    Case PBStatus.Initializing
                        Return VitalStatus.Initializing
                    Case PBStatus.Running
                        Return VitalStatus.Running
                    Case PBStatus.Stopped
                        Return VitalStatus.Stopped
                    Case PBStatus.Stopping
                        Return VitalStatus.Stopping
                End Select
            End If

        End Get
    End Property

    ''' <summary>
    ''' Stopping is raised before any device is released, so listeners still see live objects. The
    ''' NIBP device gets ShutdownDevice before Dispose, and the ECG stream is closed before StopPB.
    ''' The loop polls every 200 ms with no time limit, blocking the caller (and, on the UI thread,
    ''' the message timer) until the unit reports Stopped. The result is always True.
    ''' </summary>
    Public Function StopVitals() As Boolean

        RaiseEvent Stopping()

        If Not VitScale Is Nothing Then
            VitScale.Dispose()
            VitScale = Nothing
        End If
        If Not VitSPO2 Is Nothing Then
            VitSPO2.Dispose()
            VitSPO2 = Nothing
        End If
        If Not VitNIBP Is Nothing Then
            VitNIBP.ShutdownDevice()
            VitNIBP.Dispose()
            VitNIBP = Nothing
        End If
        If Not VitGL Is Nothing Then
            VitGL.Dispose()
            VitGL = Nothing
        End If
        If Not PBVital Is Nothing Then
            If Not PBVital.ECGStream Is Nothing Then
                PBVital.ECGStream.Close()
                PBVital.ECGStream = Nothing
            End If
            PBVital.StopPB()
            While PBVital.Status <> PBStatus.Stopped
                System.Threading.Thread.Sleep(200)
            End While
            PBVital.Dispose()
            PBVital = Nothing

        End If
        Return True
    End Function
    ''' <summary>
    ''' Status 0 stores the saturation and stores PP as the heart rate; any other status zeroes
    ''' both. The raw values are passed on in either case.
    ''' </summary>
    Private Sub VitSPO2_SPOO2(ByVal sender As GALROBEX.SPOComm, ByVal SPO As Short, ByVal PP As Short, ByVal Status As Byte) Handles VitSPO2.SPOO2
        Select Case Status
            Case 0
                Me.SPO2 = SPO
                Me.HR = PP
            Case Else
                Me.SPO2 = 0
                Me.HR = 0
        End Select
        RaiseEvent SPOO2(SPO, PP, Status)

    End Sub
    Private Sub VitScale_WeightReceived(ByVal sender As Object, ByVal WeightLB As Double, ByVal WeightKG As Double, ByVal Status As Short) Handles VitScale.WeightReceived
        ' A reading with both weights zero is ignored completely: no event is raised and the
        ' stored weight is unchanged.
        If WeightLB = 0 And WeightKG = 0 Then Exit Sub
        Select Case Status
            Case 0
                ' __Weight takes kilograms first and pounds second, the reverse of the event's
                ' argument order.
                Weight = New __Weight(WeightKG, WeightLB)
            Case Else
                Weight = New __Weight(0, 0)
        End Select
        RaiseEvent WeightReceived(WeightLB, WeightKG, Status)
    End Sub


    ''' <summary>
    ''' The device status is rewritten before the event is raised: 0 stays 0, 1 becomes
    ''' NIBPStatus.Initializing, 2 and 4 both become 2, 3 becomes 7, 5 becomes 9, and any other
    ''' value passes through unchanged. Only status 0 stores the measured values.
    ''' </summary>
    Private Sub VitNIBP_BPReceived(ByVal Systolic As Short, ByVal Diastolic As Short, ByVal Mean As Short, ByVal Puls As Short, ByVal Status As Short) Handles VitNIBP.BPReceived
        Select Case Status
            Case 0
                Me.BP = New __BP(Systolic, Diastolic, Mean, Puls)
                Status = 0
            Case 1
                Me.BP = New __BP(0, 0, 0, 0)
                Status = NIBPStatus.Initializing
            Case 2
                Me.BP = New __BP(0, 0, 0, 0)
                Status = 2
            Case 3
                Me.BP = New __BP(0, 0, 0, 0)
                Status = 7
            Case 4
                Me.BP = New __BP(0, 0, 0, 0)
                Status = 2
            Case 5
                Me.BP = New __BP(0, 0, 0, 0)
                Status = 9
            Case Else
                Me.BP = New __BP(0, 0, 0, 0)
        End Select
        RaiseEvent BPReceived(Systolic, Diastolic, Mean, Puls, Status)


    End Sub
    ''' <summary>
    ''' Once the meter is online, values are requested; they come back through VitGL_GLReceived.
    ''' </summary>
    Private Sub VitGL_GLOnLine(ByVal sender As GALROBEX.GLComm) Handles VitGL.GLOnLine
        VitGL.UploadValues()
    End Sub

    Private Sub VitGL_GLReceived(ByVal sender As GALROBEX.GLComm, ByVal Values As ArrayList) Handles VitGL.GLReceived
        ' The stored list is a copy, while subscribers receive the list the device delivered.
        Me.GL = Values.Clone
        RaiseEvent GLReceived(Values)
    End Sub
    ''' <summary>
    ''' Same handling as VitScale_WeightReceived, raised as the US variant of the event.
    ''' </summary>
    Private Sub VitScale_WeightReceivedUS(ByVal sender As Object, ByVal WeightLB As Double, ByVal WeightKG As Double, ByVal Status As Short) Handles VitScale.WeightReceivedUS
        If WeightLB = 0 And WeightKG = 0 Then Exit Sub
        Select Case Status
            Case 0
                Weight = New __Weight(WeightKG, WeightLB)
            Case Else
                Weight = New __Weight(0, 0)
        End Select
        RaiseEvent WeightReceivedUS(WeightLB, WeightKG, Status)
    End Sub
End Class

#Region "PBVital"
Partial Public Class Vitals
    ''' <summary>
    ''' Starts True and is set False when the VPBVital unit first reports running; nothing here sets
    ''' it back to True.
    ''' </summary>
    Public IsFirstTimeVitalConnect As Boolean = True
#Region "PBRunning"
    ''' <summary>
    ''' Exceptions thrown by VPBLoaded subscribers are caught and traced, so they do not return into
    ''' the VPBVital component; the other PB handlers below follow the same pattern.
    ''' </summary>
    Private Sub PBVital_PBRunning() Handles PBVital.PBRunning
        Try
            IsFirstTimeVitalConnect = False
            RaiseEvent VPBLoaded()
        Catch ex As System.Exception
            System.Diagnostics.Trace.Write(ex.ToString)
        End Try
    End Sub
#End Region
#Region "PBDisconnected"
    Private Sub PBVital_PBDisconnected() Handles PBVital.PBDisconnected
        Try
            RaiseEvent PBDisconnected()
        Catch ex As System.Exception
            System.Diagnostics.Trace.Write(ex.ToString)
        End Try
    End Sub

#End Region
#Region "PBError"

    Private Sub PBVital_PBError(ByVal errorCode As IXSARA2.PBErrorCode, ByVal message As String) Handles PBVital.PBError
        Try
            ' The unit's error text goes straight to the main form's status strip; the error code
            ' is not used.
            frMain.SetToolStripStatus(message)
        Catch ex As System.Exception
            System.Diagnostics.Trace.Write(ex.ToString)
        End Try
    End Sub
#End Region
#Region "IvalueReceived"
    ''' <summary>
    ''' The unit reports saturation in tenths of a percent. Converting to Short rounds half to even:
    ''' 975 becomes 97.5 and is stored as 98, and 985 becomes 98.5 and is also stored as 98. The
    ''' heart rate property is not touched here.
    ''' </summary>
    Public Sub PBVital_SPO2Received(ByVal _SPO2 As Short, ByVal PP As Short, ByVal Status As IXSARA2.SPO2Status) Handles PBVital.SPO2Received
        Try
            Dim mmSPO2 As Double
            Select Case Status
                Case IXSARA2.SPO2Status.OK
                    mmSPO2 = _SPO2
                    mmSPO2 = mmSPO2 / 10
                    SPO2 = CType(mmSPO2, Short)

                Case Else
                    Me.SPO2 = 0

            End Select
            ' The event is raised with the scaled value, which is rounded again as it is converted
            ' to the Short parameter.
            RaiseEvent SPOO2(_SPO2 / 10, PP, Status)
        Catch ex As System.Exception
            System.Diagnostics.Trace.Write(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The heart rate is passed on whatever its status; the HR property is not updated from this
    ''' source.
    ''' </summary>
    Public Sub PBVital_HRReceived(ByVal Value As Short, ByVal Status As IXSARA2.HRStatus) Handles PBVital.HRReceived

        Try
            Dim mmHR As Double
            Select Case Status
                Case IXSARA2.HRStatus.OK
                    mmHR = Value
            End Select
            RaiseEvent HRReceived(Value, Status)

        Catch ex As System.Exception
            System.Diagnostics.Trace.Write(ex.ToString)
        End Try
    End Sub
    Public Sub PBVital_NIBPReceived(ByVal Systolic As Short, ByVal Diastolic As Short, ByVal Mean As Short, ByVal Puls As Short, ByVal Status As IXSARA2.NIBPStatus) Handles PBVital.NIBPReceived
        Try
            ' The reading is stored only for status 0, a successful measurement; every other status
            ' clears it. The event always carries the raw values.
            Select Case Status
                Case IXSARA2.NIBPStatus.ReadingGood
                    Me.BP = New __BP(Systolic, Diastolic, Mean, Puls)

                Case Else
                    Me.BP = New __BP(0, 0, 0, 0)

            End Select
            RaiseEvent BPReceived(Systolic, Diastolic, Mean, Puls, Status)
        Catch ex As System.Exception
            System.Diagnostics.Trace.Write(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The temperature event always carries the converted values, even when the status is not Data
    ''' and the stored reading is zeroed.
    ''' </summary>
    Public Sub PBVital_TemperatureReceived(ByVal Value As Short, ByVal Status As IXSARA2.TemperatureStatus) Handles PBVital.TemperatureReceived
        Try
            ' The unit sends tenths of a degree Celsius: 369 is 36.9 °C, 98 °F once rounded.
            Dim C As Double = Value / 10
            Dim F As Short = CShort(C * 9 / 5 + 32)
            Select Case Status
                Case IXSARA2.TemperatureStatus.Data
                    Me.Temp = New __Temp(C, F)
                Case Else
                    Me.Temp = New __Temp(0, 0)
            End Select
            RaiseEvent TemperatureReceived(C, F, Status)
        Catch ex As System.Exception
            System.Diagnostics.Trace.Write(ex.ToString)
        End Try
    End Sub

#End Region
#Region "IECGHub"
    ''' <summary>
    ''' Builds a fixed XML fragment: lead 2 with status 1 gives
    ''' "&lt;ECGSTATUS&gt;&lt;ID&gt;2&lt;/ID&gt;&lt;STATUS&gt;1&lt;/STATUS&gt;&lt;/ECGSTATUS&gt;",
    ''' which is handed to AddMessage under the key "SENDVITALS".
    ''' </summary>
    Private Sub SendLeadStatus(ByVal LeadID As Integer, ByVal Status As Integer)
        Dim retVal As String = "<ECGSTATUS><ID>" & LeadID & "</ID><STATUS>" & Status & "</STATUS></ECGSTATUS>"
        AddMessage("SENDVITALS", retVal)
    End Sub
    ''' <summary>
    ''' Each lead handler forwards the ID carried by the event rather than a fixed ID for its lead,
    ''' and converts the ECGStatus to its integer value.
    ''' </summary>
    Private Sub PBVital_eLeadIIIStatus(ByVal sender As Object, ByVal ID As Integer, ByVal Status As IXSARA2.ECGStatus) Handles PBVital.OnLeadIIIStatus
        SendLeadStatus(ID, Status)
    End Sub

    Private Sub PBVital_eLeadIIStatus(ByVal sender As Object, ByVal ID As Integer, ByVal Status As IXSARA2.ECGStatus) Handles PBVital.OnLeadIIStatus
        SendLeadStatus(ID, Status)
    End Sub

    Private Sub PBVital_eLeadIStatus(ByVal sender As Object, ByVal ID As Integer, ByVal Status As IXSARA2.ECGStatus) Handles PBVital.OnLeadIStatus
        SendLeadStatus(ID, Status)
    End Sub

    Private Sub PBVital_eLeadV1Status(ByVal sender As Object, ByVal ID As Integer, ByVal Status As IXSARA2.ECGStatus) Handles PBVital.OnLeadV1Status
        SendLeadStatus(ID, Status)
    End Sub

    Private Sub PBVital_eLeadVFStatus(ByVal sender As Object, ByVal ID As Integer, ByVal Status As IXSARA2.ECGStatus) Handles PBVital.OnLeadVFStatus
        SendLeadStatus(ID, Status)
    End Sub

    Private Sub PBVital_eLeadVLStatus(ByVal sender As Object, ByVal ID As Integer, ByVal Status As IXSARA2.ECGStatus) Handles PBVital.OnLeadVLStatus
        SendLeadStatus(ID, Status)
    End Sub

    Private Sub PBVital_eLeadVRStatus(ByVal sender As Object, ByVal ID As Integer, ByVal Status As IXSARA2.ECGStatus) Handles PBVital.OnLeadVRStatus
        SendLeadStatus(ID, Status)
    End Sub
    Private Sub PBVital_LeadChanged(ByVal sender As Object, ByVal LeadID As Integer) Handles PBVital.LeadChanged

    End Sub

#End Region
End Class
#End Region
