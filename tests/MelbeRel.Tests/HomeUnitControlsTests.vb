Imports System.Runtime.InteropServices
Imports System.Threading
Imports HR = MelbeRel.My.Resources.HealthResorce

''' <summary>
''' The Home Unit's own controls as its window reaches them: the phone pad, the WiFi or dial-up
''' choice with wait-and-redial, volume, the station's ALARM, upload progress and status, turning
''' off (a stand-in command of the test's own in place of shutdown).
''' </summary>
Public Class HomeUnitControlsTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own folder under the temp directory (a new GUID in "N" form), so the
    ''' config file, the script and its output file never clash between tests; Dispose deletes it
    ''' recursively.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "melberel-c-" & Guid.NewGuid.ToString("N"))

    <DllImport("libsonative.so")>
    Private Shared Function VolumeState(ByRef muted As Integer) As Integer
    End Function

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Dim off As String = Path.Combine(_dir, "off.sh")
        ' The script writes the arguments it is run with into off.txt, and echo ends them with a
        ' line feed, so the Off test can compare the file with the exact arguments plus vbLf.
        File.WriteAllText(off, "#!/bin/sh" & vbLf & "echo ""$@"" > " & Path.Combine(_dir, "off.txt") & vbLf)
        ' The script must be executable before the program runs it as the shutdown command, and
        ' WaitForExit makes sure the mode is set before the window starts.
        Process.Start("chmod", "+x " & off).WaitForExit()
        ' WIFICONFIG true makes the Network button visible, and the WiFi test expects a connection
        ' to host port 1 to end in "unable to connect".
        File.WriteAllText(Path.Combine(_dir, "configHomeUnit.xml"), "<configuration><WIFICONFIG>true</WIFICONFIG><connection><hostPort>1</hostPort></connection><homeUnit><shutdownCommand>" &
            off & "</shutdownCommand></homeUnit></configuration>")
        ' gvar_Quit is shared state that the Off test leaves True, so each instance resets it
        ' before the window starts.
        gvar_Quit = False
        frMain = New frmMain
        frMain.Show()
        ' The window's start loads the unit's own settings: the test's take their place.
        SoConfigFile.ConfigFile.Instance.LoadCommon(_dir, "configHomeUnit.xml", False)
        ' The file loaded above is applied to the program's globals only through ReadSettings, and
        ' UpdateButtons then shows or hides toolbar items such as Network to match.
        ReadSettings()
        frMain.UpdateButtons()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frMain.Shutdown()
        frMain.Dispose()
        ' These globals outlive the window: the dial-up choice sets UseDialUp, and the countdown
        ' test shortens WaitTime. Both are put back so later tests start from the program's
        ' values.
        UseDialUp = False
        cntrlWaitDial.WaitTime = TimeSpan.FromMinutes(2)
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' Reads phoneNumber from the file on disk, which shows the number was written out and not only
    ''' kept in PhoneNumber; the call throws if the node is absent.
    ''' </summary>
    Private Function Saved() As String
        Dim config As New Xml.XmlDocument
        config.Load(Path.Combine(_dir, "configHomeUnit.xml"))
        Return config.SelectSingleNode("//phoneNumber").InnerText
    End Function

    Private Shared Sub Click(ByVal button As String)
        frMain.tsMain.Items(button).PerformClick()
    End Sub

    ''' <summary>
    ''' Returns Nothing when PWork holds no control of type T, which the tests use to check that a
    ''' panel has closed; SingleOrDefault throws if two are present.
    ''' </summary>
    Private Shared Function Work(Of T As Control)() As T
        Return frMain.PWork.Controls.OfType(Of T).SingleOrDefault
    End Function

    <Fact>
    Public Sub ThePhonePadSavesTheNumberAndAnEmptyOne()
        Click("Phone")
        Dim pad As Control = Work(Of cntlPhone).PDNumber
        For Each key As String In {"5", "5", "1"}
            ' Pad keys are found by their caption, so "5", "5", "1" enters 551.
            pad.Controls.OfType(Of Button).First(Function(b) b.Text = key).PerformClick()
        Next
        Work(Of cntlPhone).btnOK.PerformClick()
        Assert.Null(Work(Of cntlPhone))
        Assert.Equal("551", PhoneNumber)
        Assert.Equal("551", Saved())
        Click("Phone")
        Assert.Equal("551", Work(Of cntlPhone).PDNumber.PhoneNumber)
        ' Setting the pad's number directly, without keys, checks that an empty number is saved as
        ' "" and not skipped.
        Work(Of cntlPhone).PDNumber.PhoneNumber = ""
        Work(Of cntlPhone).btnOK.PerformClick()
        Assert.Equal("", PhoneNumber)
        Assert.Equal("", Saved())
    End Sub

    <Fact>
    Public Sub TheWiFiChoiceConnectsOverTheNetwork()
        Click("Network")
        Work(Of cntrlWiFiDialUpDecision).btnWiFi.PerformClick()
        ' PWork is emptied as soon as WiFi is chosen; the connection result arrives later, so the
        ' status is waited for with Pump.
        Assert.Equal(0, frMain.PWork.Controls.Count)
        Pump(Function() frMain.tssStatus.Text = HR.Error_UnableToConnectToCentralStation)
        Assert.Equal(HR.Error_UnableToConnectToCentralStation, frMain.tssStatus.Text)
        Assert.False(UseDialUp)
        WIFICONFIG = False
        frMain.UpdateButtons()
        Assert.False(frMain.tsMain.Items("Network").Visible)
    End Sub

    <Fact>
    Public Sub TheDialUpChoiceWaitsAndTheCountdownDialsAgainUntilCancelled()
        ' Two seconds keeps the countdown, and the redial it triggers, well inside Pump's
        ' ten-second limit.
        cntrlWaitDial.WaitTime = TimeSpan.FromSeconds(2)
        Click("Network")
        Work(Of cntrlWiFiDialUpDecision).btnDialup.PerformClick()
        Assert.True(Pump(Function() Work(Of cntrlWaitDial)() IsNot Nothing))
        Dim first As cntrlWaitDial = Work(Of cntrlWaitDial)()
        Assert.Equal(HR.RASStatus_Disconnected, frMain.tssStatus.Text)
        ' With a two-second wait the remaining time is below one minute from the start, so the
        ' label reads "0 min".
        Assert.True(Pump(Function() first.lblMsg.Text.StartsWith("Next dial in 0 min")))
        ' The countdown posts CONNECT: the dial-up link is still down, so a new wait begins.
        Assert.True(Pump(Function() first.IsDisposed AndAlso Work(Of cntrlWaitDial)() IsNot Nothing))
        Work(Of cntrlWaitDial).btnCancel.PerformClick()
        Assert.True(Pump(Function() frMain.PWork.Controls.Count = 0))
        ' Pump is given three seconds, longer than the two-second wait, and must return False:
        ' after Cancel no new wait appears, so the redial cycle has stopped.
        Assert.False(Pump(Function() frMain.PWork.Controls.Count > 0, 3))
    End Sub

    <Fact>
    Public Sub TheVolumeButtonsStepAndMute()
        ' VolumeState returns the current level and sets muted through ByRef; start is the level
        ' before any click.
        Dim muted As Integer, start As Integer = VolumeState(muted)
        Click("Louder")
        ' Each Louder or Softer click moves the level by 2: one Louder gives start + 2, and two
        ' Softer clicks from there give start - 2.
        Assert.Equal(start + 2, VolumeState(muted))
        Click("Softer")
        Click("Softer")
        Assert.Equal(start - 2, VolumeState(muted))
        Click("Mute")
        VolumeState(muted)
        ' Mute toggles, so the first click sets muted to 1 and the second sets it back to 0.
        Assert.Equal(1, muted)
        Click("Mute")
        VolumeState(muted)
        Assert.Equal(0, muted)
    End Sub

    <Fact>
    Public Sub TheStationsAlarmPostsItsMessageAtItsMinute()
        ' The alarm's TIME is the current HH:mm, so the minute must not change before the program
        ' checks it. At second 57, for example, the test sleeps (61 - 57) * 1000 = 4000 ms and
        ' lands at second 1 of the next minute.
        If Date.Now.Second > 54 Then Thread.Sleep((61 - Date.Now.Second) * 1000)
        ' Today's day name is always in DAYS, so the alarm matches on whatever day the test runs.
        AddMessage("ALARM", String.Format("<ALARM TIME=""{0:HH:mm}"" DAYS=""Sunday,{1}"">CALLBACK</ALARM>", Date.Now, Date.Now.DayOfWeek))
        Assert.True(Pump(Function() Work(Of cntrlWaitDial)() IsNot Nothing))
    End Sub

    <Fact>
    Public Sub ProgressAndStatusComeFromAnotherThread()
        Dim worker As New Thread(Sub()
                                     frMain.SetSendProgress(0, 2)
                                     frMain.SetSendProgress(1, 2)
                                     frMain.SetToolStripStatus("Sending")
                                 End Sub)
        worker.Start()
        worker.Join()
        ' The setters are called off the window thread, so their effect appears only after Pump
        ' has run the window's queued calls.
        Assert.True(Pump(Function() frMain.SendProgress.pb.Value = 1 AndAlso frMain.Status.lblInfo.Text = "Sending"))
        Assert.True(frMain.SendProgress.Visible AndAlso frMain.Status.Visible)
        Assert.Equal(HR.Progress_SendingDataToCentralStation, frMain.SendProgress.lblMsg.Text)
        ' A count equal to the total (2 of 2) hides both the progress bar and the status panel.
        Call New Thread(Sub() frMain.SetSendProgress(2, 2)).Start()
        Assert.True(Pump(Function() Not frMain.SendProgress.Visible))
        Assert.True(Pump(Function() Not frMain.Status.Visible))
    End Sub

    <Fact>
    Public Sub TheOffButtonShowsSafeToTurnOffAndRunsTheShutdownCommand()
        Click("Off")
        Assert.NotNull(Work(Of cntSafeToTurnOff))
        ' The file appears only once the shutdown command has actually run, so the test waits for
        ' it before reading it.
        Assert.True(Pump(Function() File.Exists(Path.Combine(_dir, "off.txt"))))
        Assert.True(Pump(Function() File.ReadAllText(Path.Combine(_dir, "off.txt")) = "-s -t 0" & vbLf))
        Assert.True(gvar_Quit)
    End Sub
End Class
