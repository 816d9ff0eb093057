Imports System.Threading
Imports System.Xml

''' <summary>
''' Vital-sign sessions as the central station starts them (STARTVITALS): with the device
''' stand-ins (stubs/devices) on pseudo-terminals, with the manual dialogs filled in as a user
''' would, with a device that doesn't answer, and stopped. The saved file is decrypted here.
''' </summary>
Public Class VitalsSessionTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "vitals-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly _devices As New List(Of Process)
    Private ReadOnly _user As New Windows.Forms.Timer With {.Interval = 100}

    ''' <summary>Shows the window as the program does (it reads this machine's settings), then
    ''' sets the test's own: no devices, the upload folder here, no station.</summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("SO_COMDIR", Path.Combine(_dir, "com"))
        frMain = New frmMain
        frMain.Show()
        Language = "en-US" : SetCurrentThreadCulture()
        HOST_ADDRESS = "127.0.0.1" : HOST_PORT = 1
        PatientUploadPath = Path.Combine(_dir, "up")
        PATIENT_ID = "101"
        VPB_PORT = 0 : BP_PORT = 0 : SPO2_PORT = 0 : SCALE_PORT = 0 : GL_PORT = 0 : TEMPERATURE_PORT = 0
        BP_MODE = "A" : SCALE_MODE = "B"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _user.Dispose()
        frMain.Shutdown()
        frMain.Dispose()
        _devices.ForEach(Sub(p) p.Kill())
        If Directory.Exists(_dir) Then Directory.Delete(_dir, True)
    End Sub

    ''' <summary>Starts a session as the station does, its ECG recording cut to half a second.</summary>
    Private Function StartSession() As cntrlVsession
        AddMessage("STARTVITALS")
        Assert.True(Pump(Function() frMain.PWork.Controls.OfType(Of cntrlVsession).Any, 5))
        Dim session = frMain.PWork.Controls.OfType(Of cntrlVsession).Single
        session.TimerWaveRecord.Interval = 50
        Return session
    End Function

    ''' <summary>Runs a session to its end (its steps time out after 60 to 120 ticks) and returns
    ''' the saved VITALS, decrypted.</summary>
    Private Function RunSession(Optional ByVal tick As Integer = 1000) As XmlElement
        Dim session = StartSession()
        session.tWait.Interval = tick
        Assert.True(Pump(Function() session.IsDisposed, 60))
        Dim saved = Directory.GetFiles(PatientUploadPath).Single(Function(f) Not f.EndsWith(".SOV"))
        Return Decrypt(saved)
    End Function

    Private Shared Function Decrypt(ByVal file As String) As XmlElement
        Dim doc As New XmlDocument
        doc.LoadXml(New S3DSEncDec.S3DS().DecryptData(IO.File.ReadAllText(file)))
        Return doc.DocumentElement
    End Function

    Private Shared Function Values(ByVal vitals As XmlElement) As String
        Return String.Join(" ", vitals.ChildNodes.Cast(Of XmlElement).Skip(3).Select(Function(n) n.Name & "=" & n.InnerText))
    End Function

    Private Shared Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Focus()
        box.Text = ""
        For Each c As Char In text
            box.AppendText(c)
        Next
    End Sub

    <Fact>
    Public Sub DevicesGiveEachReadingAndTheFilesReachTheStation()
        Dim station = FreeListener(23100, Function(p) CentralServer.Start(p, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CentralServer.xml"), _dir))
        HOST_PORT = CType(station.LocalEndpoint, Net.IPEndPoint).Port
        AddMessage("CONNECT")
        Assert.True(Pump(Function() SiteName = "North Clinic", 10))
        VPB_PORT = 5 : SCALE_PORT = 6 : GL_PORT = 7
        _devices.Add(Device("vitalbox 5 --every 0.2 --hr 72 --spo2 97,71 --temp 36.9 --nibp 120/80/93/70 --ecg 400 --nibp-time 6"))
        _devices.Add(Device("scale 6 70.5 --unit kg"))
        _devices.Add(Device("glucose 7 104@12/15/26-07:30:00"))
        Dim session = StartSession()
        Assert.True(Pump(Function() session.IsDisposed AndAlso Not Directory.EnumerateFiles(PatientUploadPath).Any, 60))
        station.Stop()
        Dim received = Directory.GetFiles(Path.Combine(_dir, "received"))
        Dim ecg As New XmlDocument
        ecg.Load(received.Single(Function(f) f.EndsWith(".SOV")))
        ' Packets are a lead and 16-bit samples, so the recording has an even length: no byte added.
        Assert.Equal(0, Convert.FromBase64String(ecg.DocumentElement("ECG").InnerText).Length Mod 2)
        Dim vitals = Decrypt(received.Single(Function(f) Path.GetExtension(f) = ""))
        Assert.Equal("NIBP=120/80 PULS=70 HR=72 SPO2=97 PP=71 WEIGHT=155.43 Temp=36.9 Temp=98 GLUCOSE=104", Values(vitals))
        Assert.Equal(New Date(2026, 12, 15, 7, 30, 0), CDate(vitals("GLUCOSE").GetAttribute("TIMESTAMP")))
    End Sub

    ''' <summary>Each dialog filled in; the glucose OK'd empty first stays open, marked. This
    ''' computer writes dates day first, with a single-letter day.</summary>
    <Fact>
    Public Sub ManualEntriesAreSaved()
        BP_PORT = 999 : SPO2_PORT = 999 : SCALE_PORT = 999 : TEMPERATURE_PORT = 999 : GL_PORT = 999
        frMain.ComputerCulureInfo = CType(New Globalization.CultureInfo("en-GB").Clone(), Globalization.CultureInfo)
        frMain.ComputerCulureInfo.DateTimeFormat.ShortDatePattern = "d/MM/yyyy"
        Dim emptyKept, todayShown As Boolean
        AddHandler _user.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form).Last
                                   If TypeOf f Is dlgBPInput Then
                                       With DirectCast(f, dlgBPInput)
                                           Type(.txtSys, "120") : Type(.txtDia, "80") : Type(.txtPuls, "70") : .OK_Button.PerformClick()
                                       End With
                                   ElseIf TypeOf f Is dlgSPO2Input Then
                                       With DirectCast(f, dlgSPO2Input)
                                           Type(.txtSPO2, "97") : Type(.txtPP, "71") : .OK_Button.PerformClick()
                                       End With
                                   ElseIf TypeOf f Is dlgWeightInput Then
                                       With DirectCast(f, dlgWeightInput)
                                           Type(.txtKGS, "70") : .OK_Button.PerformClick()
                                       End With
                                   ElseIf TypeOf f Is dlgTemperatureInput Then
                                       With DirectCast(f, dlgTemperatureInput)
                                           Type(.txtTempC, "36.9") : .OK_Button.PerformClick()
                                       End With
                                   ElseIf TypeOf f Is dlgGlucoseInput Then
                                       With DirectCast(f, dlgGlucoseInput)
                                           If emptyKept Then
                                               .Cancel_Button.PerformClick()
                                               Return
                                           End If
                                           todayShown = .txtDate.Text = Date.Now.ToString("dd/MM/yyyy")
                                           .txtDate.Text = ""
                                           .txtTime.Text = "07:30"
                                           Try
                                               .OK_Button.PerformClick()
                                           Catch ex As ArgumentOutOfRangeException ' the cleared date crashed the dialog
                                               .Cancel_Button.PerformClick()
                                               Return
                                           End Try
                                           emptyKept = .Visible AndAlso .lblGlucoseUnits.ForeColor = Drawing.Color.Red AndAlso .lblDate.ForeColor = Drawing.Color.Red
                                           .txtDate.Text = "15/12/2026"
                                           Type(.txtGlucose, "104") : .OK_Button.PerformClick()
                                       End With
                                   End If
                               End Sub
        _user.Start()
        Dim vitals = RunSession()
        Assert.Equal("NIBP=120/80 PULS=70 SPO2=97 PP=71 WEIGHT=154.32 Temp=36.9 Temp=98 GLUCOSE=104", Values(vitals))
        Assert.True(emptyKept)
        Assert.True(todayShown)
        Assert.Equal(New Date(2026, 12, 15, 7, 30, 0), CDate(vitals("GLUCOSE").GetAttribute("TIMESTAMP")))
    End Sub

    ''' <summary>The cuff answers; the oximeter's port has no device, so its step times out.</summary>
    <Fact>
    Public Sub AStepWhoseDeviceDoesNotAnswerTimesOut()
        BP_PORT = 8 : SPO2_PORT = 9
        _devices.Add(Device("bp 8 128/82/71/97"))
        Assert.Equal("NIBP=128/82 PULS=71", Values(RunSession(15)))
    End Sub

    ''' <summary>The station stops the session while a dialog is open: the dialog closes, nothing is
    ''' saved and the devices end.</summary>
    <Fact>
    Public Sub StoppedSessionSavesNothing()
        BP_PORT = 999 : SPO2_PORT = 9
        AddHandler _user.Tick, Sub()
                                   Dim d = Application.OpenForms.OfType(Of dlgBPInput).SingleOrDefault
                                   If d Is Nothing Then Return
                                   Type(d.txtSys, "120")
                                   AddMessage("STOPVITALS")
                                   MessageLoop(Nothing, Nothing)
                               End Sub
        _user.Start()
        Dim session = StartSession()
        Assert.True(Pump(Function() session.IsDisposed AndAlso Not Application.OpenForms.OfType(Of dlgBPInput).Any, 10))
        Assert.Null(frMain.VitalDevs.VitSPO2)
        Assert.False(Directory.Exists(PatientUploadPath))
    End Sub

    ''' <summary>The vital box's temperature comes in tenths of a degree Celsius; a bad status
    ''' clears the reading but is passed on.</summary>
    <Fact>
    Public Sub TheVitalBoxTemperatureIsKeptOnlyWhenGood()
        Dim vitals As New Vitals
        Dim got As New List(Of String)
        AddHandler vitals.TemperatureReceived, Sub(c, f, s) got.Add(c & "/" & f & "/" & s)
        vitals.PBVital_TemperatureReceived(385, IXSARA2.TemperatureStatus.Data)
        Assert.Equal(38.5, vitals.Temp.C)
        Assert.Equal(101.0, vitals.Temp.F)
        vitals.PBVital_TemperatureReceived(0, IXSARA2.TemperatureStatus.SensoreOff)
        Assert.Equal(0.0, vitals.Temp.C)
        Assert.Equal({"38.5/101/0", "0/32/1"}, got)
    End Sub
End Class
