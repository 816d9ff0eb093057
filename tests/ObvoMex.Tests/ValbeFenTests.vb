' The SOAP proxy (ValbeFen.utility) against the web service stand-in (stubs/WebService and its
' data file), called the way frmLogin.vb and mdlMain.vb call it.
Public Class ValbeFenTests
    Implements IDisposable

    Private ReadOnly service As HttpListener
    ''' <summary>
    ''' Field initializers run before New, so the port is chosen before the constructor starts the
    ''' service on it.
    ''' </summary>
    Private ReadOnly web As String = "http://127.0.0.1:" & FreePort()

    Public Sub New()
        service = WebService.Start(New Uri(web).Port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebService.xml"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        service.Close()
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 gets a free loopback port from the system; the listener is stopped so the caller
        ' can bind that port.
        Dim t As New Sockets.TcpListener(IPAddress.Loopback, 0)
        t.Start()
        FreePort = CType(t.LocalEndpoint, IPEndPoint).Port
        t.Stop()
    End Function

    Private Shared Function Proxy(address As String) As ValbeFen.utility
        Proxy = New ValbeFen.utility
        Proxy.Url = address & "/ws/utility.asmx"
        ' The cookie container keeps the session between calls, so calls made after AndroidAuth
        ' run as the user who logged in.
        Proxy.CookieContainer = New CookieContainer()
    End Function

    Private Shared Function Contents(net As ValbeFen.utility, view As String) As ValbeFen.ObjectInfo()
        Dim req As New ValbeFen.GetObjectContentsRequest
        req.CurrentViewMode = view
        req.IncludeAll = True
        ' Asks for everything under the root in the given view.
        req.ParentObjectIDType = "Root"
        Return net.GetObjectContents(req).ContainedObjects
    End Function

    <Fact> Sub LoginReadsTheCentralServerAddress()
        Dim net = Proxy(web)
        Assert.True(net.AndroidAuth("nurse", "nurse1").Authenticated)
        Assert.Equal("127.0.0.1", net.GetVital_ComServer())
    End Sub

    <Fact> Sub WrongPasswordIsNotAuthenticatedAndLaterCallsFail()
        Dim net = Proxy(web)
        Assert.False(net.AndroidAuth("nurse", "wrong").Authenticated)
        ' After a failed login the service answers GetCurrentUser with a SOAP fault, which the
        ' proxy throws as SoapException.
        Assert.Throws(Of Web.Services.Protocols.SoapException)(Function() net.GetCurrentUser())
    End Sub

    <Fact> Sub CurrentUserAndPatientList()
        Dim net = Proxy(web)
        net.AndroidAuth("doctor", "doctor1")
        Assert.Equal(8, net.GetCurrentUser().UserID)
        Dim p = Contents(net, "Patients")
        Assert.Equal(2, p.Length)
        ' p(1) is the second of the two patients.
        Assert.Equal({"Bob Sample", "102", "P-102", "2024-04-15", "Harbour Health Centre"},
                     {p(1).PatientName, p(1).PatientID.ToString, p(1).PatientVisibleID, p(1).CreatedDate, p(1).SiteName})
    End Sub

    <Fact> Sub ReplyWithoutResultElementGivesNothing()
        Dim other = "http://127.0.0.1:" & FreePort()
        Dim l As New HttpListener
        ' This listener answers one /ws/ request with a response element that has no result child.
        l.Prefixes.Add(other & "/ws/")
        l.Start()
        Threading.Tasks.Task.Run(Sub()
                                     Dim c = l.GetContext()
                                     Dim b = Text.Encoding.UTF8.GetBytes("<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><AndroidAuthResponse xmlns=""http://telecare.example/""/></soap:Body></soap:Envelope>")
                                     c.Response.ContentType = "text/xml; charset=utf-8"
                                     c.Response.OutputStream.Write(b, 0, b.Length)
                                     c.Response.Close()
                                 End Sub)
        ' The proxy returns Nothing for such a reply instead of throwing.
        Assert.Null(Proxy(other).AndroidAuth("nurse", "nurse1"))
        l.Close()
    End Sub
End Class
