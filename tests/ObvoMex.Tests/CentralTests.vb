' ObvoMex's login, patient and site lists against the central server and web service stand-ins.
<Collection("ObvoMex program")>
Public Class CentralTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder as the central server's working folder;
    ''' PingIsEchoed looks in its "received" subfolder for the frames the server got.
    ''' </summary>
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), "central-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Sockets.TcpListener
    Private ReadOnly web As HttpListener
    Private ReadOnly webAddress As String
    Private ReadOnly main As frmMain

    Public Sub New()
        Dim r As New Random
        Do
            ' CShort limits the port: the random value stays between 20000 and 31999, inside
            ' Short's range. When the port is taken, Start throws SocketException, server stays
            ' Nothing and the loop tries another port.
            HOST_PORT = CShort(r.Next(20000, 32000))
            Try
                server = CentralServer.Start(HOST_PORT, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CentralServer.xml"), work)
            Catch ex As Sockets.SocketException
            End Try
        Loop While server Is Nothing
        ' Binding to port 0 lets the system pick a free loopback port; the listener is stopped at
        ' once so the web service can bind that same port.
        Dim t As New Sockets.TcpListener(IPAddress.Loopback, 0)
        t.Start()
        Dim webPort = CType(t.LocalEndpoint, IPEndPoint).Port
        t.Stop()
        web = WebService.Start(webPort, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebService.xml"))
        webAddress = "http://127.0.0.1:" & webPort
        ' A licence file plus a demo begun today (0 days ago), so every program start in these
        ' tests gets past the licence check.
        WriteLicence(0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main?.Close()
        ' Stopping both listeners frees their ports before the next test's constructor picks new
        ' ones.
        server.Stop()
        web.Close()
    End Sub

    ''' <summary>Starts the program in the style, logs in through the login dialog, and pumps until cond.</summary>
    Private Function LogIn(style As String, user As String, password As String, cond As Func(Of Boolean), Optional loginType As String = "Professional", Optional neverShow As Boolean = False) As frmMain
        ' NewConfig deletes the saved settings and starts again from the defaults, so each login
        ' sees the same settings apart from the keys set here.
        Dim config = NewConfig(style)
        config.SetBoolean("patients/nameinputbox/nevershow", neverShow)
        config.SetString("connection/LoginType", loginType)
        config.SetString("connection/LoginView", If(loginType = "Enterprise", "Enterprise", "All"))
        config.Save()
        ' Connect and pumping run as Answering's job, so the login dialog, and any name dialog the
        ' login opens, are answered below while PumpUntil keeps the message loop going.
        Dim m = StartMain()
        Answering(Sub()
                      m.tsbConnect.PerformClick()
                      PumpUntil(cond)
                  End Sub,
                  Sub(d)
                      Dim l = TryCast(d, frmLogin)
                      If l IsNot Nothing Then
                          ' For Enterprise the server field stays empty and the address must come
                          ' from the web service. Both the server and web fields are filled, so
                          ' one handler serves either login type.
                          l.txtPROServer.Text = If(loginType = "Enterprise", "", "127.0.0.1")
                          l.txtPROUsername.Text = user
                          l.txtPROPassword.Text = password
                          l.txtNETWebAddress.Text = webAddress
                          l.txtNETUsername.Text = user
                          l.txtNETPassword.Text = password
                          l.btnLogin.PerformClick()
                      ElseIf TypeOf d Is dlgNameInput Then
                          DirectCast(d, dlgNameInput).txtPatientName.Text = "Kim Home"
                          ' Ticking this box is what makes nevershow saved as "True", which the
                          ' steth-style condition waits for.
                          DirectCast(d, dlgNameInput).chkNeverShowAgain.Checked = True
                          DirectCast(d, dlgNameInput).OK_Button.PerformClick()
                      End If
                  End Sub)
        Return m
    End Function

    ''' <summary>Selects the list row with the text and presses Select.</summary>
    Private Sub SelectRow(m As frmMain, text As String)
        ' First throws when no row has the text, which fails the test; Select's modal dialogs are
        ' closed without an answer.
        m.lvPatients.Items.Cast(Of ListViewItem).First(Function(i) i.Text = text).Selected = True
        Answering(Sub() m.btnOK.PerformClick())
    End Sub

    <Fact> Sub ProfessionalLoginListsTheSitesPatientsAndSelectSavesOne()
        Dim m = LogIn("WINDOWNORMAL", "nurse", "nurse1", Function() frMain.lvPatients.Items.Count = 3)
        Assert.Equal(3, m.tspbMain.Maximum)
        Assert.Equal("Connected to Site: North Clinic (ID# 1)", m.TSSLStatus.Text)
        SelectRow(m, "Carl Demo")
        ' Saved reads the file on disk, so this proves that Select wrote the patient id, name and
        ' site id, not just that it held them in memory.
        Assert.Equal({"103", "Carl Demo", "1"}, {Saved("patients/defaultPatient/patientId"), Saved("patients/defaultPatient/patientName"), Saved("connection/siteId")})
        ' A second connect click disconnects; the pump waits until Net_Client is Nothing before
        ' the window closes.
        m.tsbConnect.PerformClick()
        PumpUntil(Function() Net_Client Is Nothing)
        m.Close()
    End Sub

    <Fact> Sub WrongPasswordIsDenied()
        ' The status shows "Access denied" until the disconnect that follows: every text it shows is watched.
        Dim seen As String = Nothing
        LogIn("WINDOWNORMAL", "nurse", "wrong", Function()
                                                    ' seen is Nothing only on the first call, so the
                                                    ' handler is added once. Adding the current text
                                                    ' covers a status that was set before the handler
                                                    ' existed.
                                                    If seen Is Nothing Then seen = "" : AddHandler frMain.TSSLStatus.TextChanged, Sub() seen &= frMain.TSSLStatus.Text & "|"
                                                    Return (seen & frMain.TSSLStatus.Text).Contains("Access denied")
                                                End Function).Close()
    End Sub

    <Fact> Sub PingIsEchoed()
        Dim m = LogIn("WINDOWNORMAL", "doctor", "doctor1", Function() frMain.lvPatients.Items.Count = 1)
        ' The PING parameters must come back unchanged: the test waits for a received PING file
        ' whose whole content is "<N>42</N>".
        CentralServer.SendAll("PING <N>42</N>")
        PumpUntil(Function() Directory.GetFiles(Path.Combine(work, "received"), "*-PING.xml").Any(Function(f) File.ReadAllText(f) = "<N>42</N>"))
        m.Close()
    End Sub

    <Fact> Sub EnterpriseLoginTakesTheServerFromTheWebAndListsItsPatients()
        Dim m = LogIn("WINDOWNORMAL", "nurse", "nurse1", Function() frMain.lvPatients.Items.Count = 2, "Enterprise")
        ' The login dialog's server field was empty, so this address came from the web service.
        Assert.Equal("127.0.0.1", HOST_ADDRESS)
        SelectRow(m, "Bob Sample")
        ' An Enterprise selection also saves EnterpriseUserID, 7 for this user.
        Assert.Equal({"102", "Bob Sample", "2", "7"},
                     {Saved("patients/defaultPatient/patientId"), Saved("patients/defaultPatient/patientName"), Saved("connection/siteId"), Saved("connection/EnterpriseUserID")})
        m.Close()
    End Sub

    <Fact> Sub StethStyleAsksThePatientNameAndListsTheSites()
        Dim m = LogIn("WINDOWSTETH", "nurse", "nurse1", Function() frMain.lvPatients.Items.Count = 2 AndAlso Saved("patients/nameinputbox/nevershow") = "True", "Enterprise")
        Assert.Equal("Kim Home", Saved("patients/defaultPatient/patientName"))
        ' In steth style the rows are sites, so the row text is a site name, and Select saves the
        ' site id and the user name as EnterpriseUserID.
        SelectRow(m, "Harbour Health Centre")
        Assert.Equal({"2", "nurse"}, {Saved("connection/siteId"), Saved("connection/EnterpriseUserID")})
        m.Close()
    End Sub

    <Fact> Sub StethStyleAsksNoNameOnceDontAskAgainIsSaved()
        ' Shown is shared and only appended to by Answering, so it is cleared first; with
        ' nevershow already True the login must open no name dialog.
        Shown.Clear()
        LogIn("WINDOWSTETH", "nurse", "nurse1", Function() frMain.lvPatients.Items.Count = 2, "Enterprise", True).Close()
        Assert.DoesNotContain("dlgNameInput", Shown)
    End Sub

    <Fact> Sub ListReloadedAfterADateSortIsInNameOrder()
        Dim m = LogIn("WINDOWNORMAL", "nurse", "nurse1", Function() frMain.lvPatients.Items.Count = 2, "Enterprise")
        ' OnColumnClick is protected, so reflection raises the click on column 2 as a user's click
        ' would, leaving the list sorted by that column.
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.lvPatients, {New ColumnClickEventArgs(2)})
        AddMessage("GetSiteList")
        ' After the reload, the first header must carry the ascending mark and the rows must be
        ' back in name order, not in the earlier date order.
        PumpUntil(Function() m.lvPatients.Columns(0).Text = "Site Name ▲")
        Assert.Equal({"Harbour Health Centre", "North Clinic"}, m.lvPatients.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        m.Close()
    End Sub
End Class
