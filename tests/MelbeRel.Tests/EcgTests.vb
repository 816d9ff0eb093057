Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports QuaraFen

''' <summary>
''' The ECG view as the Home Unit shows it, with the vital box stand-in (stubs/devices, port 41,
''' beats of 400 at 240 a minute on lead II) and a central station of the test's own on loopback.
''' </summary>
Public Class EcgTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "melberel-ecg-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly _listener As TcpListener
    Private ReadOnly _box As Process
    Private _station As NetClient
    ''' <summary>
    ''' AcceptStation fills this with the commands the station receives, and Take removes them, so
    ''' each command can be consumed only once.
    ''' </summary>
    Private ReadOnly _received As New BlockingCollection(Of NetClient.ReceivedCommandEventArgs)

    Public Sub New()
        _listener = FreeListener(23000)
        Dim port As Integer = CType(_listener.LocalEndpoint, IPEndPoint).Port
        Directory.CreateDirectory(_dir)
        ' The variable is set before the box process starts at 535 and before the window opens.
        Environment.SetEnvironmentVariable("SO_COMDIR", _dir)
        _box = Device("vitalbox 41 --hr 240 --ecg 400")
        ' The settings point the unit at this test's loopback listener, patient 101, an upload
        ' folder inside _dir, and the box on port 41.
        File.WriteAllText(Path.Combine(_dir, "configHomeUnit.xml"), "<configuration><connection><hostAddress>127.0.0.1</hostAddress><hostPort>" & port &
            "</hostPort></connection><patients><defaultPatient><patientId>101</patientId></defaultPatient></patients><homeUnit><uploadPath>" & Path.Combine(_dir, "up") &
            "</uploadPath><devices><vpb><port>41</port></vpb></devices></homeUnit></configuration>")
        frMain = New frmMain
        ' The window's Load reads the installed settings and asks to connect: the test's are read again.
        AddHandler frMain.Load, Sub()
                                    SoConfigFile.ConfigFile.Instance.LoadCommon(_dir, "configHomeUnit.xml", False)
                                    ReadSettings()
                                End Sub
        frMain.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frMain.Shutdown()
        frMain.Dispose()
        ' _station exists only when ShowEcg ran with a station.
        If _station IsNot Nothing Then _station.Dispose()
        _listener.Stop()
        ' The box process is killed and waited for before the folder is deleted.
        _box.Kill()
        _box.WaitForExit()
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>Shows the ECG view once the unit has connected to the station and it has taken
    ''' the patient (or once no station was found), and waits for the box's first ECG in it.</summary>
    Private Sub ShowEcg(ByVal withStation As Boolean)
        If Not withStation Then
            AddMessage("CONNECT")
            ' With the listener stopped, the connect attempt finds no station, and the test waits
            ' for the unable-to-connect status.
            _listener.Stop()
            Assert.True(Pump(Function() frMain.tssStatus.Text = Global.MelbeRel.My.Resources.HealthResorce.Error_UnableToConnectToCentralStation))
        Else
            _station = AcceptStation(_listener, _received)
            ' The first command the unit sends must be PATIENT. The station then answers CONNECTED
            ' with the site, and the test waits until SiteName shows it.
            Assert.Equal("PATIENT", Take("PATIENT").CommandName)
            _station.SendCommand("CONNECTED", "<SITE><SITEID>1</SITEID><SITENAME>North Clinic</SITENAME></SITE>")
            Assert.True(Pump(Function() SiteName = "North Clinic"))
        End If
        frMain.ShowECG(True)
        ' The test waits until the view has lead values, meaning the box's ECG has reached it.
        Assert.True(Pump(Function() frMain.crvECGView._FreezeLeadValueCount > 0))
    End Sub

    ''' <summary>The station's next command of that name (others are passed over).</summary>
    Private Function Take(ByVal name As String) As NetClient.ReceivedCommandEventArgs
        Dim got As NetClient.ReceivedCommandEventArgs = Nothing
        Dim found As Boolean
        Assert.True(Pump(Function()
                             ' OrElse stops further takes once the command is found. TryTake does
                             ' not block, and each non-matching command it takes is dropped, so
                             ' got ends as the matching one.
                             found = found OrElse (_received.TryTake(got) AndAlso got.CommandName = name)
                             Return found
                         End Function))
        Return got
    End Function

    <Fact>
    Public Sub ALeadButtonSelectsTheLeadAndTellsTheStation()
        ShowEcg(True)
        ' Showing the view sends ECGLEAD 11, then checking V1 sends 16 and sets the box's LeadID
        ' to V1.
        Assert.Equal("11", Take("ECGLEAD").Parameters)
        frMain.crvECGView.rbV1.Checked = True
        Assert.Equal("16", Take("ECGLEAD").Parameters)
        Assert.Equal(IXSARA2.LEADS.V1, frMain.VitalDevs.PBVital.LeadID)
    End Sub

    <Fact>
    Public Sub TheBoxsEcgStreamsToTheStationWhileTheViewDrawsIt()
        ShowEcg(True)
        Dim frame = Take("ECGSTREAM")
        Assert.Equal(New Byte() {11, 0}, frame.Data.Take(2).ToArray)
        ' Hiding the view keeps the ECGStream while the station is connected. Only DISCONNECT
        ' clears it.
        frMain.ShowECG(False)
        Assert.IsType(Of ECGStream)(frMain.VitalDevs.PBVital.ECGStream)
        AddMessage("DISCONNECT")
        Assert.True(Pump(Function() frMain.VitalDevs.PBVital.ECGStream Is Nothing))
    End Sub

    <Fact>
    Public Sub ARecordingEndedByTheTimerIsSavedWithTheBoxsSamples()
        ShowEcg(False)
        frMain.TimerWaveRecord.Interval = 1000
        frMain.crvECGView.btnRecord.PerformClick()
        Dim saved As New Xml.XmlDocument
        ' The file is read right after the click with no wait, and Single requires exactly one
        ' VIG*.SOV.
        saved.Load(Directory.GetFiles(PatientUploadPath, "VIG*.SOV").Single)
        Assert.Equal("101", saved.DocumentElement("KEY").InnerText)
        Dim ecg As String = BitConverter.ToString(Convert.FromBase64String(saved.DocumentElement("ECG").InnerText))
        Assert.StartsWith("0B-00-", ecg)
        ' 90-01 is 400 (0x0190) as little-endian bytes, the --ecg value given to the box at 535.
        Assert.Contains("-90-01-", ecg)
        Assert.False(frMain.VitalDevs.PBVital.BRecording_Wave)
    End Sub

    <Fact>
    Public Sub FreezeShowsTheStillUntilUnfrozen()
        ShowEcg(False)
        Dim view As cntrECGView = frMain.crvECGView
        view.btnFreeze.PerformClick()
        ' The text changes at once, but the still arrives later, so _ShowingStill is waited for.
        ' Unfreezing at 629 takes effect without a wait.
        Assert.Equal("Freezing...", view.btnFreeze.Text)
        Assert.True(Pump(Function() view._ShowingStill))
        Assert.Equal("Unfreeze ECG", view.btnFreeze.Text)
        Assert.NotNull(view.pbView.BackgroundImage)
        view.btnFreeze.PerformClick()
        Assert.False(view._ShowingStill)
        Assert.Equal("Freeze ECG", view.btnFreeze.Text)
    End Sub
End Class
