' Holds the home unit's shared state and its connection workflow. Appl copies settings from the
' config file into module-level fields and starts a 50 ms timer that drains the Messages queue
' through MessageLoop on the UI thread. Network and dial-up events, NetClient callbacks and login
' code post named messages with AddMessage, and MessageLoop turns each name into a dialog, a
' connect or disconnect, or a list refresh. Login creates one NetClient and connects; the
' Connected handler then sends LOGIN, and the server's LOGGED reply saves the connection settings
' and chooses which patient or site list to load. Appl has to run first, because nothing is taken
' off the queue until its timer is running.
Imports System.Net.Sockets
Imports System.Threading
Imports System.Net
Imports System.Xml
Imports SoAudioConf
Imports QuaraFen
Imports SoConfigFile
Imports System.Windows.Forms

Module mdlMain
    ''' <summary>
    ''' Caption for the message boxes raised from this module.
    ''' </summary>
    Public Const ApplicationTitle As String = "Second Opinion Configure Home Unit"
    Public LFFile As New myLFLib.LF
    ''' <summary>
    ''' Non-generic queue of ListValue items: AddMessage fills it from any handler, and MessageLoop
    ''' removes one item per timer tick.
    ''' </summary>
    Public Messages As New Queue
    ''' <summary>
    ''' The main form; this module uses it without null checks, so it has to be assigned before any
    ''' connection or list message is processed.
    ''' </summary>
    Public frMain As frmMain

    '<Config>
    Public PATIENT_ID As String
    Public PATIENT_NAME As String

    ''' <summary>
    ''' Loaded by Appl from connection/siteId, then replaced by the SITEID in a LOGGED or CONNECTED
    ''' reply and saved back to the config.
    ''' </summary>
    Public SiteID As String
    Public SiteName As String
    '</Config>

    Public HOST_ADDRESS As String
    ''' <summary>
    ''' Port used by both the CONNECT message and Login; nothing in this module changes it.
    ''' </summary>
    Public HOST_PORT As Short = 5555


    ''' <summary>
    ''' Base address of the web service; "/ws/utility.asmx" is appended to it for the site and
    ''' patient list calls.
    ''' </summary>
    Public WEB_ADDRESS As String ' This is added for second opinion connect

    '<Config>
    Public SCALE_MODE As String
    Public SCALE_PORT As String
    Public SCALE_SHOW As Boolean
    Public SCALEIMAGELOCATION As String

    Public SPO2_MODE As String
    Public SPO2_PORT As String
    Public SPO2_SHOW As Boolean
    Public SPO2IMAGELOCATION As String

    Public BP_MODE As String
    Public BP_PORT As String
    Public BP_SHOW As Boolean
    Public NIBPIMAGELOCATION As String

    Public GL_MODE As String
    Public GL_PORT As String
    Public GL_SHOW As Boolean
    Public GLUCOSEIMAGELOCATION As String

    Public VPB_PORT As String
    Public VPB_MODE As String
    Public VPB_SHOW As Boolean
    Public VPBIMAGELOCATION As String

    Public TEMPERATURE_PORT As String
    Public TEMPERATURE_MODE As String
    Public TEMPERATURE_SHOW As Boolean
    Public TEMPERATUREIMAGELOCATION As String

    '</Config>
    Public ZOOM_APISITE As String
    Public ZOOM_APIKEY As String
    Public ZOOM_APISECRET As String
    Public ZOOM_APIHOSTUSERID As String
    Public ZOOM_APIACCOUNTID As String
    Public ZOOM_SDKKEY As String
    Public ZOOM_SDKSECRET As String
    Public ZOOM_AUTOLAUNCH As Boolean
    Public ZOOM_AUTOLAUNCHSPEEDCONDITION As Boolean

    Public ZOOM_AUTOLAUNCHSPEED As String
    ''' <summary>
    ''' Created on demand by CreateNetClient and set to Nothing by Disconnect, so the next Login or
    ''' CONNECT builds a fresh client with its handlers attached.
    ''' </summary>
    Public Net_Client As QuaraFen.NetClient
    ''' <summary>
    ''' Kept so that dial can retry Login with the same credentials and Net_Client_Connected can
    ''' send them once the socket is open.
    ''' </summary>
    Private mlgn As String 'Login name
    Private mpwd As String 'and Password
    Public userid As String
    Public enterpriseuserid As String
    Public enterprisepassword As String
    Public UserIDEnterprise As String
    ''' <summary>
    ''' Read from connection/LoginType in ShowLogin; "Professional" and "Enterprise" choose which
    ''' credential fields are passed to Login and which list a LOGGED reply loads.
    ''' </summary>
    Public LoginType As String
    Public LoginView As String
    Public PhoneNumber As String
    Public Rasuid As String
    Public Raspwd As String
    Public RasName As String
    ''' <summary>
    ''' WithEvents lets the Handles clauses further down receive the dial-up events.
    ''' </summary>
    Public WithEvents dialupcon As New DialUpClient.DialUp
    ''' <summary>
    ''' Combined with the homeUnit/style setting in IsUsingSteth to decide between the site list and
    ''' the patient list.
    ''' </summary>
    Public hasFullView As Boolean = False
    Public hasStethView As Boolean = False

    Private Const _Tls12 As System.Security.Authentication.SslProtocols = &HC00
    Private Const Tls12 As SecurityProtocolType = _Tls12



    ''' <summary>
    ''' Only enqueues; the actual work happens later on a timer tick. Name-only messages carry an
    ''' empty Value.
    ''' </summary>
    Public Sub AddMessage(ByVal Name As String, Optional ByVal Value As String = "")
        Trace.WriteLine("AddMessage: " & Name, "ObvoMex.mdlMain")
        Messages.Enqueue(New ListValue(Name, Value))
    End Sub

    ''' <summary>
    ''' Called by the timer every 50 ms and takes at most one message per tick, so a burst of four
    ''' queued messages needs about 200 ms to clear; an empty queue returns at once.
    ''' </summary>
    Private Sub MessageLoop(ByVal sender As Object, ByVal e As EventArgs)
        Dim msg As ListValue = Nothing

        If Messages.Count > 0 Then
            msg = CType(Messages.Dequeue, ListValue)
        End If

        If msg Is Nothing Then
            Return
        End If

        With msg
            ' Names whose Case has no body are taken off the queue and dropped, as are names with
            ' no Case at all.
            Select Case .Text
                Case "SHOWNAMEINPUT"
                    Dim nameInputDlg As New dlgNameInput
                    ' Only OK saves anything; Cancel leaves PATIENT_NAME and the config file as
                    ' they were.
                    If nameInputDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim config As SoConfigFile.ConfigFile = SoConfigFile.ConfigFile.Instance
                        ' configHomeUnit.xml is loaded again before the two keys are set and
                        ' saved.
                        config.LoadCommon("", "configHomeUnit.xml", True)
                        PATIENT_NAME = nameInputDlg.txtPatientName.Text
                        config.SetString("patients/defaultPatient/patientName", PATIENT_NAME)
                        config.SetBoolean("patients/nameinputbox/nevershow", nameInputDlg.chkNeverShowAgain.Checked)
                        config.Save()
                    End If
                Case "CONNECT"
                    Try
                        ' When the network is unavailable the CONNECT message is dropped without
                        ' any notice.
                        If My.Computer.Network.IsAvailable Then
                            CreateNetClient()
                            Net_Client.Connect(HOST_ADDRESS, HOST_PORT)
                            ' The PATIENT command is sent only when Connect has left the client
                            ' connected and a default patient is set.
                            If Net_Client.IsConnected Then
                                'Connect to the default patient:
                                If PATIENT_ID <> "" Then Net_Client.SendCommand("PATIENT", PATIENT_ID)
                            End If
                        End If
                    Catch EX As Sockets.SocketException
                        Select Case EX.ErrorCode
                            ' This socket error code gets a friendlier explanation; any other
                            ' socket error shows its own message text.
                            Case 10061
                                MsgBox("Unable to connect to Second Opinion Central Server." & vbNewLine & vbNewLine & "You may have entered the wrong server address, or the server may not be running.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
                            Case Else
                                MsgBox(EX.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
                        End Select
                    Catch EX As Exception
                        MsgBox(EX.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
                    End Try
                Case "DISCONNECT"
                    Try
                        ' Net_Client can already be Nothing after Disconnect; the dial-up hang-up
                        ' runs either way.
                        If Not Net_Client Is Nothing Then Net_Client.Disconnect()
                        DialUpClient.DialUp.HangUp()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
                    End Try
                Case "SHOWMESSAGE"
                    MsgBox(.Value, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
                Case "FOLDERSELECTED"
                Case "SETTINGS"
                Case "FLDCLEAN"
                    ' Posted by FLDLISTSTART, so the old rows are cleared on the UI thread before
                    ' the FLDLIST rows queued after it are added.
                    frMain.lvPatients.Items.Clear()
                Case "FLDLIST"
                    ' Each message carries one folder element: FLDDESC becomes the row caption,
                    ' FLDID the Tag, and FLDVID and CREATED the two subitems.
                    Dim xmlF As New XmlDocument
                    Dim msgID As String = .Value
                    xmlF.LoadXml(msgID)
                    Dim folder As XmlNode = xmlF.DocumentElement

                    Dim item As ListViewItem = frMain.lvPatients.Items.Add(folder("FLDDESC").InnerText)
                    item.Tag = folder("FLDID").InnerText
                    If PATIENT_ID = item.Tag Then
                        item.Selected = True
                    End If
                    item.SubItems.Add(folder("FLDVID").InnerText)
                    item.SubItems.Add(folder("CREATED").InnerText)
                    If PATIENT_ID = item.Tag.ToString Then
                        item.Selected = True
                    End If
                Case "VITALSESSION"
                Case "EVENTSESSION"
                Case "UPLOADDATA"
                Case "STARTVITALS"
                Case "STARTVIDEO"
                Case "STOPVIDEO"
                Case "ALARM"
                Case "NETWORK"
                    ' NETWORK and DICICON both do nothing but refresh the main form's buttons.
                    frMain.UpdateButtons()
                Case "CALLBACK"
                Case "RELOADEVENTS"
                Case "DICICON"
                    frMain.UpdateButtons()
                Case "GetSiteList"
                    GetSiteList()
                Case "getPatientListFromWeb"
                    getPatientListFromWeb(WEB_ADDRESS, enterpriseuserid, enterprisepassword)
            End Select
        End With
    End Sub


    ''' <summary>
    ''' Runs once Connect succeeds. Each value is escaped with SecurityElement.Escape so that markup
    ''' characters cannot break the fragment; for example a password a&lt;b is sent as a&amp;lt;b.
    ''' </summary>
    Private Sub Net_Client_Connected(ByVal sender As QuaraFen.NetClient, ByVal e As QuaraFen.NetClient.ConnectedEventArgs)
        Net_Client.SendCommand("LOGIN", "<LG>" & System.Security.SecurityElement.Escape(mlgn) & "</LG><PW>" & System.Security.SecurityElement.Escape(mpwd) & "</PW><LOGINTYPE>" & System.Security.SecurityElement.Escape(LoginType) & "</LOGINTYPE><WEBADDRESS>" & System.Security.SecurityElement.Escape(WEB_ADDRESS) & "</WEBADDRESS>")
        AddMessage("UPLOADDATA")
    End Sub

    ''' <summary>
    ''' Dispatches server commands by name. Any exception, including malformed XML in the
    ''' parameters, is shown in full in a message box and that command is dropped.
    ''' </summary>
    Private Sub Net_Client_ReceivedCommand(ByVal sender As QuaraFen.NetClient, ByVal e As QuaraFen.NetClient.ReceivedCommandEventArgs)
        Try
            Select Case e.CommandName
                ' Parameters have a SITE root with an optional REASON child; Disconnect shows the
                ' reason only when it is not empty.
                Case "DISCONNECT"
                    Dim xmlMsg As New XmlDocument
                    Dim Reason As String = ""
                    xmlMsg.LoadXml(e.Parameters)
                    Dim xmlSite As XmlNode = xmlMsg("SITE")
                    Dim xmlReason As XmlElement = xmlSite("REASON")
                    If Not xmlReason Is Nothing Then Reason = xmlReason.InnerText
                    Disconnect(Reason)
                Case "WRONGUSER"
                    AddMessage("SHOWMESSAGE", "Unable to connect. Access denied")
                    frMain.SetToolStripStatus("Access denied")
                    frMain.UpdateButtons()
                    ' DISCONNECT is queued rather than called, so the client is closed later by
                    ' MessageLoop.
                    AddMessage("DISCONNECT")
                Case "LOGGED"
                    Dim xmlMsg As New XmlDocument
                    xmlMsg.LoadXml(e.Parameters)
                    Dim xmlSite As XmlNode = xmlMsg("SITE")
                    ' The site fields and title are updated only when SITEID is present; SITENAME
                    ' is then read without a null check.
                    Dim xmlReason As XmlElement = xmlSite("SITEID")
                    If Not xmlReason Is Nothing Then
                        SiteID = xmlReason.InnerText
                        xmlReason = xmlSite("SITENAME")
                        SiteName = xmlReason.InnerText
                        frMain.UpdateTitle()
                        frMain.SetToolStripStatus("Connected to " & GetSiteNameAndId())
                    End If


                    '<Config>
                    Dim config = SoConfigFile.ConfigFile.Instance
                    ' After a successful login the connection settings are saved so that the next
                    ' Appl and ShowLogin start from them; the enterprise password is written only
                    ' in its S3DS-encrypted form.
                    config.SetString("connection/hostAddress", HOST_ADDRESS)
                    config.SetString("connection/LoginType", LoginType)
                    config.SetString("connection/LoginView", LoginView)
                    config.SetString("connection/WebAddress", WEB_ADDRESS)
                    config.SetString("connection/enterpriseUser", enterpriseuserid)
                    config.setstring("connection/UserId", userid)
                    Dim encryptedPass As New S3DSEncDec.S3DS
                    config.SetString("connection/enterprisePass", encryptedPass.EncryptData(enterprisepassword))
                    config.SetString("connection/siteId", SiteID)
                    config.Save()
                    '</Config>
                    frMain.UpdateButtons()
                    ' In stethoscope mode, the name prompt (unless it is never to show) and the site list are queued.
                    ' Otherwise, a Professional login asks the server for folders and an
                    ' Enterprise login queues the web patient list. Any other LoginType leaves the
                    ' list untouched.
                    Dim isSite As Boolean = False
                    If IsUsingSteth() Then
                        If Not config.GetBoolean("patients/nameinputbox/nevershow", False) Then AddMessage("SHOWNAMEINPUT")
                        AddMessage("GetSiteList") ' the list's controls are filled on the window's thread
                    Else
                        isSite = True
                    End If

                    If isSite Then

                        If LoginType = "Professional" Then
                            GetFolderList()
                        ElseIf LoginType = "Enterprise" Then
                            AddMessage("getPatientListFromWeb")
                        End If


                    End If

                    ' The queue is first in, first out, so the button refresh runs after the name
                    ' prompt and list messages queued above.
                    AddMessage("DICICON")


                Case "CONNECTED"
                    Dim xmlMsg As New XmlDocument
                    xmlMsg.LoadXml(e.Parameters)
                    ' Here SITEID and SITENAME are each optional children of the root element, and
                    ' only siteId is saved, unlike in LOGGED.
                    Dim xmlReason As XmlNode = xmlMsg.DocumentElement("SITEID")
                    If Not xmlReason Is Nothing Then
                        SiteID = xmlReason.InnerText
                    End If
                    xmlReason = xmlMsg.DocumentElement("SITENAME")

                    If Not xmlReason Is Nothing Then
                        SiteName = xmlReason.InnerText
                    End If
                    frMain.UpdateTitle()
                    frMain.SetToolStripStatus("Connected to " & GetSiteNameAndId())
                    '<Config>
                    Dim config = SoConfigFile.ConfigFile.Instance
                    config.SetString("connection/siteId", SiteID)
                    config.Save()
                    '</Config>
                    frMain.UpdateButtons()
                Case "FLDLIST"
                    ' The folder payload is decoded from bytes with the system's default code
                    ' page.
                    Dim msgID As String = System.Text.Encoding.Default.GetString(e.Data)
                    AddMessage("FLDLIST", msgID)
                    ' Advances the bar once per folder but stops at the Maximum set by
                    ' FLDLISTSTART, so extra folders cannot push Value out of range.
                    If frMain.tspbMain.Value < frMain.tspbMain.Maximum Then
                        frMain.tspbMain.Value += 1
                    End If
                Case "FLDLISTSTART"
                    AddMessage("FLDCLEAN")
                    ' Parameters are converted implicitly to the folder count; for example "25"
                    ' gives a 0 to 25 bar, and non-numeric text throws into the catch below.
                    Dim max As Integer = e.Parameters
                    frMain.tspbMain.Maximum = max
                    frMain.tspbMain.Minimum = 0
                    frMain.tspbMain.Value = 0

                Case "FLDLISTSTOP"
                    frMain.tspbMain.Value = 0
                Case "DOCRECIVED"
                    Dim xmlDocRecived As New XmlDocument
                    xmlDocRecived.LoadXml(e.Parameters)
                Case "STARTVITALS"
                Case "STOPVITALS"
                Case "STARTVIDEO"
                    AddMessage("STARTVIDEO", e.Parameters)
                Case "STOPVIDEO"
                    AddMessage("STOPVIDEO", e.Parameters)
                Case "PING"
                    ' Answers a PING with the same parameters it carried.
                    sender.SendCommand("PING", e.Parameters)
                Case "FILE"
            End Select
        Catch EX As Exception
            MsgBox(EX.ToString, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
        End Try
    End Sub

    ''' <summary>
    ''' With both views enabled, homeUnit/style decides, and its default WINDOWSTETH means
    ''' stethoscope mode. With only the stethoscope view the result is True. With only the full
    ''' view, or with neither, it is False whatever the style is.
    ''' </summary>
    Public Function IsUsingSteth() As Boolean
        Dim config = SoConfigFile.ConfigFile.Instance
        Dim style As String = config.GetString("homeUnit/style", "WINDOWSTETH")
        If hasStethView And hasFullView Then
            If style = "WINDOWSTETH" Then
                Return True
            Else
                Return False
            End If
        ElseIf hasStethView Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Authenticates with the enterprise credentials, reads the Sites view from the root, and
    ''' rebuilds the list as a single Site Name column sorted ascending. A failed authentication
    ''' leaves the list untouched, and there is no Try block, so web service errors propagate to
    ''' MessageLoop's caller.
    ''' </summary>
    Private Sub GetSiteList()
        Dim Client As New ValbeFen.utility
        Client.Url = WEB_ADDRESS & "/ws/utility.asmx"
        ' A fresh cookie container keeps any session cookie set by AndroidAuth for the
        ' GetObjectContents call that follows.
        Client.CookieContainer = New Net.CookieContainer()
        Dim authenticateresult As ValbeFen.AndroidAuthClassResponse = Client.AndroidAuth(enterpriseuserid, enterprisepassword)

        If authenticateresult.Authenticated = True Then
            Dim req As New ValbeFen.GetObjectContentsRequest
            req.CurrentViewMode = "Sites"
            req.IncludeAll = True
            req.isShare = False
            req.ParentObjectID = 0
            req.ParentObjectIDType = "Root"
            req.shareID = 0
            Dim r As ValbeFen.GetObjectContentsClassResponse = Client.GetObjectContents(req)

            frMain.lvPatients.View = View.Details
            frMain.lvPatients.Columns.Clear()

            frMain.lvPatients.Columns.Add("Site Name", 400)
            frMain.lvPatients.Items.Clear()
            For Each ob As ValbeFen.ObjectInfo In r.ContainedObjects
                Dim item As New ListViewItem(ob.Name)
                item.Tag = ob.ObjectID
                frMain.lvPatients.Items.Add(item)
            Next

            ' The sorter is configured for column 0, ascending, with text comparison before Sort
            ' is called; UpdateColumnHeaders shows that state on the headers.
            frMain.listViewSorter.SortColumn = 0
            frMain.listViewSorter.Order = SortOrder.Ascending
            frMain.listViewSorter.IsDateColumn = False
            frMain.UpdateColumnHeaders(0, SortOrder.Ascending)
            frMain.lvPatients.Sort()
        End If


    End Sub


    ''' <summary>
    ''' Stores the credentials and connects only when the network is up and the client is not
    ''' already connected; the LOGIN command itself is sent later by Net_Client_Connected.
    ''' </summary>
    Public Function Login(ByVal Lgn As String, ByVal Pwd As String) As Boolean
        Try
            mlgn = Lgn
            mpwd = Pwd
            If My.Computer.Network.IsAvailable Then
                CreateNetClient()
                If Net_Client.IsConnected = False Then
                    Net_Client.Connect(HOST_ADDRESS, HOST_PORT)
                End If
            End If
        Catch EX As SocketException
            Select Case EX.ErrorCode
                Case 10061
                    MsgBox("Unable to connect to Second Opinion Central Server." & vbNewLine & vbNewLine & "You may have entered the wrong server address, or the server may not be running.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
                Case Else

                    MsgBox(EX.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds four columns and clears the rows before authenticating, so a failed authentication
    ''' leaves an empty list with headers. On success it saves the trimmed web address, records the
    ''' current user's ID and lists the Patients view with an empty text filter.
    ''' </summary>
    Public Function getPatientListFromWeb(ByVal webAddress As String, ByVal username As String, ByVal password As String) As Boolean
        '<Config>
        Try
            Dim authenticateresult As ValbeFen.AndroidAuthClassResponse


            frMain.lvPatients.View = View.Details
            frMain.lvPatients.Columns.Clear()
            frMain.lvPatients.Columns.Add("Name", 200)
            frMain.lvPatients.Columns.Add("Visible ID", 100)
            frMain.lvPatients.Columns.Add("Created", 107)
            frMain.lvPatients.Columns.Add("Site Name", 200)
            frMain.lvPatients.Items.Clear()

            Dim Client As New ValbeFen.utility
            ' Removes every trailing slash, so an address ending in "//" still gets exactly one
            ' slash before ws/utility.asmx.
            webAddress = webAddress.TrimEnd("/")
            Client.Url = webAddress & "/ws/utility.asmx"
            Client.CookieContainer = New Net.CookieContainer()
            authenticateresult = Client.AndroidAuth(username, password)
            If authenticateresult.Authenticated = True Then

                Dim reqpat As ValbeFen.GetCurrentUserClassResponse = Client.GetCurrentUser()
                UserIDEnterprise = reqpat.UserID.ToString
                Dim config = SoConfigFile.ConfigFile.Instance
                config.SetString("connection/WebAddress", webAddress)
                config.Save()

                Dim req As New ValbeFen.GetObjectContentsRequest
                req.CurrentViewMode = "Patients"
                req.IncludeAll = True
                req.isShare = False
                req.ParentObjectID = 0
                req.ParentObjectIDType = "Root"
                req.shareID = 0
                req.Filter = New ValbeFen.ObjectFilter
                req.Filter.ContainsText = ""

                Dim r As ValbeFen.GetObjectContentsClassResponse = Client.GetObjectContents(req)
                For Each ob As ValbeFen.ObjectInfo In r.ContainedObjects
                    Dim item As ListViewItem = frMain.lvPatients.Items.Add(ob.PatientName)

                    item.Tag = ob.PatientID.ToString
                    item.SubItems.Add(ob.PatientVisibleID)
                    item.SubItems.Add(ob.CreatedDate)
                    ' The site subitem gets the key "SiteName" and carries the SiteID as its Tag,
                    ' so it can be looked up by name rather than by position.
                    item.SubItems.Add(New ListViewItem.ListViewSubItem(item, ob.SiteName) With {.Name = "SiteName", .Tag = ob.SiteID})
                    ' The row for the default patient is selected as it is added.
                    If PATIENT_ID = item.Tag.ToString Then
                        item.Selected = True
                    End If
                Next

                frMain.listViewSorter.SortColumn = 0
                frMain.listViewSorter.Order = SortOrder.Ascending
                frMain.listViewSorter.IsDateColumn = False
                frMain.UpdateColumnHeaders(0, SortOrder.Ascending)
                frMain.lvPatients.Sort()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' When the RAS link reports connected, the control that raised the event is disabled through
    ''' late binding and Login is retried with the stored credentials; otherwise the status bar
    ''' shows the current RAS state.
    ''' </summary>
    Public Sub dial(sender As Object, e As EventArgs)
        Try
            If dialupcon.GetConnStatus = DialUpClient.ConnectionStatus.WM_RAS_CONNECTED Then
                sender.Enabled = False
                Login(mlgn, mpwd)
            Else
                frMain.SetToolStripStatus(dialupcon.GetConnStatus.ToString())

            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, ApplicationTitle)
        End Try
    End Sub

    Public Sub ShowLogin(ByVal Msg As String)
        Dim LoginForm As New frmLogin
        LoginForm.lblMsg.Text = Msg
        '<Config>
        Dim config = SoConfigFile.ConfigFile.Instance

        ' LoginType and LoginView are read before the dialog is shown. A type other than
        ' Enterprise or Professional still sets HOST_ADDRESS on OK but starts no login.
        LoginType = config.GetString("connection/LoginType", "Professional")  'Use a export variable to perform the workflow
        LoginView = config.GetString("connection/LoginView", "All")
        '</Config>
        If LoginForm.ShowDialog(frMain) = Windows.Forms.DialogResult.OK Then
            HOST_ADDRESS = LoginForm.txtPROServer.Text
            If LoginType = "Enterprise" Then 'Navigate to the enterprise section
                WEB_ADDRESS = LoginForm.txtNETWebAddress.Text
                Login(LoginForm.txtNETUsername.Text, LoginForm.txtNETPassword.Text)
            ElseIf LoginType = "Professional" Then 'Navigate to the professional section
                Login(LoginForm.txtPROUsername.Text, LoginForm.txtPROPassword.Text)
            End If
            ' The form is disposed only on the OK path.
            LoginForm.Dispose()
        End If


    End Sub

    Public Function Gen_UID() As String
        ' The "N" format gives 32 hexadecimal digits with no hyphens.
        Return Guid.NewGuid.ToString("N")
    End Function

    ''' <summary>
    ''' Builds the site ID right-aligned in 8 characters (longer IDs are not cut), then the date as
    ''' yyyyMMdd, then eight digits of milliseconds since midnight. For site "42" at 01:02:03.004,
    ''' Millisecs is 3600000+120000+3000+4 = 3723004, giving "      42", the date and "03723004".
    ''' </summary>
    Public Function CreateNewGlobalUniqueId(ByVal SiteId As String) As String
        Dim Counter As Long
        Dim Millisecs As Long
        Dim TimeStamp As String
        Dim sDate As Date = Date.Now()
        Counter = 0
        Millisecs = sDate.Hour * 3600000 + sDate.Minute * 60000 + sDate.Second * 1000 + sDate.Millisecond

        ' Counter is always 0 here, so only a time of exactly midnight takes the Else branch,
        ' which uses 1 in place of 0.
        If Millisecs > Counter Then
            Counter = Millisecs
        Else
            Counter = 1
            Millisecs = Counter
        End If

        TimeStamp = String.Format("{0,8}", SiteId) & String.Format("{0:0000}", sDate.Year) & String.Format("{0:00}", sDate.Month) & String.Format("{0:00}", sDate.Day) & String.Format("{0:00000000}", Millisecs)

        Return TimeStamp
    End Function

    Public Function CreateVisibleId() As String
        Return Nothing
    End Function


    Public Sub GetFolderList()
        ' The replies come back as FLDLISTSTART, FLDLIST and FLDLISTSTOP and are handled in
        ' Net_Client_ReceivedCommand.
        Net_Client.SendCommand("FLDLIST")
    End Sub

    Public Sub Disconnect(ByVal Msg As String)
        Try

            ' If Net_Client is already Nothing, this line throws and the empty catch skips the
            ' status and button updates.
            Net_Client.Dispose()
            Net_Client = Nothing
            frMain.SetToolStripStatus("Disconnected")
            frMain.UpdateTitle()
            If Msg <> "" Then MsgBox(Msg, MsgBoxStyle.OkOnly, ApplicationTitle)
            frMain.UpdateButtons()
        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Must run before anything is queued, because it starts the timer that drains the queue. The
    ''' TLS setting is process-wide and applies to the later web service calls.
    ''' </summary>
    Public Sub Appl()
        '<Config>
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Dim config = SoConfigFile.ConfigFile.Instance
        HOST_ADDRESS = config.GetString("connection/hostAddress", String.Empty)
        WEB_ADDRESS = config.GetString("connection/WebAddress", String.Empty)
        PATIENT_ID = config.GetString("patients/defaultPatient/patientId", String.Empty)
        PATIENT_NAME = config.GetString("patients/defaultPatient/patientName", String.Empty)
        SiteID = config.GetString("connection/siteId", String.Empty)
        PhoneNumber = config.GetString("connection/phoneNumber", String.Empty)
        Rasuid = config.GetString("connection/ras/userId", String.Empty)
        Raspwd = config.GetString("connection/ras/password", String.Empty)
        RasName = config.GetString("connection/ras/name", "CentralStation")
        enterpriseuserid = config.getString("connection/enterpriseUser", String.Empty)
        userid = config.getString("connection/UserId", String.Empty)
        '</Config>

        Dim tmrs As New Windows.Forms.Timer
        ' A Windows Forms timer raises Tick on the UI thread, which is what lets MessageLoop touch
        ' the form directly.
        tmrs.Interval = 50
        AddHandler tmrs.Tick, AddressOf MessageLoop
        tmrs.Enabled = True

        ' A change in network availability only queues NETWORK, so the button refresh happens on
        ' the UI thread.
        AddHandler My.Computer.Network.NetworkAvailabilityChanged, AddressOf MyComputerNetwork_NetworkAvailabilityChanged

    End Sub

    Public Sub MyComputerNetwork_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs)
        AddMessage("NETWORK")
    End Sub

    Private Sub Net_Client_Disconnected(ByVal sender As QuaraFen.NetClient, ByVal e As QuaraFen.NetClient.DisconnectedEventArgs)
        ' Cleans up at once, then queues DISCONNECT, which also hangs up the dial-up link.
        Disconnect(String.Empty)
        AddMessage("DISCONNECT")
    End Sub

    Private Sub dialupcon_OnConnected() Handles dialupcon.OnConnected
        ' A dial-up connection only queues CONNECT, so the socket connect runs from MessageLoop.
        AddMessage("CONNECT")
    End Sub

    Private Sub dialupcon_OnDisconnect() Handles dialupcon.OnDisconnect

    End Sub

    Private Sub dialupcon_OnStatus(ByVal Status As [Enum]) Handles dialupcon.OnStatus

    End Sub

    Private Sub CreateNetClient()
        ' Handlers are attached only when a new client is created, so each client instance gets
        ' exactly one set of handlers.
        If Net_Client Is Nothing Then
            Net_Client = New QuaraFen.NetClient
            AddHandler Net_Client.Connected, AddressOf Net_Client_Connected
            AddHandler Net_Client.Disconnected, AddressOf Net_Client_Disconnected
            AddHandler Net_Client.ReceivedCommand, AddressOf Net_Client_ReceivedCommand
        End If
    End Sub

    Public Function GetSiteNameAndId() As String
        ' For example, SiteName "North" and SiteID "7" give "Site: North (ID# 7)".
        Return "Site: " & SiteName & " (ID# " & SiteID & ")"
    End Function
End Module
