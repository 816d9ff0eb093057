Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml

''' <summary>
''' The questionnaire as the Home Unit runs it: the central-station stand-in's GROUP (its data
''' file: two questions, the first with media and an answer with a note) shown in PWork, answered
''' by clicks, and its ANSWERS sent back.
''' </summary>
Public Class QuestionnaireTests
    Implements IDisposable

    ''' <summary>
    ''' CentralServer stores what it receives in a "received" folder under this directory, which the
    ''' first test reads back.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "questions-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' The station's data file sits beside the test binaries; the media test also reads its GROUP
    ''' directly.
    ''' </summary>
    Private ReadOnly _data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CentralServer.xml")
    ''' <summary>
    ''' Started only by the first test, so Dispose stops it only when it is set.
    ''' </summary>
    Private _station As TcpListener

    Public Sub New()
        Directory.CreateDirectory(_dir)
        frMain = New frmMain
        frMain.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frMain.Shutdown()
        frMain.Dispose()
        If _station IsNot Nothing Then _station.Stop()
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>Clicks the questionnaire's button of that name (an answer's text, or NextQ).</summary>
    Private Shared Function Click(ByVal name As String) As Boolean
        ' Find with True searches nested controls by Name, so answer buttons are reached by their
        ' text. A False result lets Pump keep retrying until the button appears.
        Dim b = frMain.PWork.Controls.Find(name, True).OfType(Of Button).FirstOrDefault
        If b IsNot Nothing Then b.PerformClick()
        Return b IsNot Nothing
    End Function

    <Fact>
    Public Sub TheStationsQuestionnaireIsAnsweredByClicksAndTheAnswersGoBack()
        ' CentralServer.Start is tried on each port from 22000 upward until it binds without a
        ' SocketException.
        _station = FreeListener(22000, Function(p) CentralServer.Start(p, _data, _dir))
        HOST_PORT = CType(_station.LocalEndpoint, Net.IPEndPoint).Port
        ' SiteID is cleared, so the wait below can only succeed once the station's connection sets
        ' it to "1".
        HOST_ADDRESS = "127.0.0.1" : PATIENT_ID = "101" : SiteID = ""
        AddMessage("CONNECT")
        Assert.True(Pump(Function() SiteID = "1"))
        CentralServer.SendAll("EVENTSESSION")
        ' The questionnaire arrives asynchronously after EVENTSESSION, so its first answer is
        ' clicked from inside Pump as soon as it exists.
        Assert.True(Pump(Function() Click("Short of breath")))
        Assert.Equal("Two questions about today", frMain.tssStatus.Text)
        Assert.True(Click("NextQ"))
        ' Answering the second question completes the group, and the answers reach the station as
        ' a single SENDVITALS file.
        Assert.True(Click("No"))
        Dim sent As String() = {}
        Assert.True(Pump(Function()
                             sent = Directory.GetFiles(Path.Combine(_dir, "received"), "*-SENDVITALS.dat")
                             Return sent.Length = 1
                         End Function))
        Dim answers As New XmlDocument
        answers.Load(sent(0))
        Assert.Equal("3", answers.SelectSingleNode("/ANSWERS/SCORE").InnerText)
        Assert.Equal("101", answers.SelectSingleNode("/ANSWERS/FLDID").InnerText)
        ' SESSIONID starts with 1 right-aligned in eight characters, followed by today's date as
        ' yyyyMMdd.
        Assert.StartsWith("       1" & Date.Now.ToString("yyyyMMdd"), answers.SelectSingleNode("/ANSWERS/SESSIONID").InnerText)
        Assert.Equal({"Short of breath", "No"}, answers.SelectNodes("/ANSWERS/ANSWER/ANSWERTEXT").Cast(Of XmlNode).Select(Function(n) n.InnerText))
        Assert.Empty(frMain.PWork.Controls)
    End Sub

    <Fact>
    Public Sub AMalformedQuestionnaireIsReportedAndShowsNoQuestion()
        Dim shown As New List(Of String)
        ' The timer is enabled before ShowEvents, so any modal box it opens is closed by a tick
        ' from within that box's own message loop. Each closed form's title is recorded, and the
        ' Using block stops the timer afterwards.
        Using closer As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
            AddHandler closer.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot frMain).ToList
                                            shown.Add(f.Text)
                                            f.Close()
                                        Next
                                    End Sub
            frMain.ShowEvents("<GROUP><QUESTION>")
        End Using
        Assert.Contains(ApplicationTitle, shown)
        ' PWork still holds a control after the malformed group, but no Questions is created
        ' inside it.
        Assert.Empty(frMain.PWork.Controls(0).Controls.OfType(Of Questions))
    End Sub

    <Fact>
    Public Sub AQuestionWithoutAnswersIsPassedWithNextQuestion()
        frMain.ShowEvents("<GROUP NAME=""Rest""><ALERTS/><QUESTION><TEXT>Sit down for a minute.</TEXT><ANSWERS/></QUESTION>" &
                          "<QUESTION><TEXT>Done?</TEXT><ANSWERS><ANSWER><TEXT>Yes</TEXT><BCOLOR>0</BCOLOR><FCOLOR>0</FCOLOR><RESULT><VALUE>0</VALUE></RESULT></ANSWER></ANSWERS></QUESTION></GROUP>")
        ' The first question has no answers, so NextQ is the only way on to the second.
        Assert.True(Click("NextQ"))
        ' Not answered: the answers would stay queued for the next test's station.
        Assert.Single(frMain.PWork.Controls.Find("Yes", True))
    End Sub

    <Fact>
    Public Sub AQuestionsMediaPlaysOverAndOverUntilAnswered()
        ' Media is looked up beside the running program: here the test host.
        Dim media As String = Path.Combine(Application.StartupPath, "Media", "breathing.wmv")
        ' The media file is created only when it is absent and deleted only in that case, so an
        ' existing file is left alone.
        Dim placed As Boolean = Not File.Exists(media)
        Directory.CreateDirectory(Path.GetDirectoryName(media))
        If placed Then File.WriteAllBytes(media, {})
        Dim data As New XmlDocument
        data.Load(_data)
        frMain.ShowEvents(data.SelectSingleNode("/central/GROUP").OuterXml)
        ' Removing the file right after ShowEvents shows the question keeps playing what it opened
        ' while loading.
        If placed Then File.Delete(media)
        Dim q = frMain.PWork.Controls.Find("Questions", True).OfType(Of Questions).Single
        ' The player's Owner is the question's Video control, so the media is drawn inside the
        ' question.
        Assert.Same(q.Video, q.AVP.Owner)
        Dim endings As Integer
        AddHandler q.AVP.Ending, Sub() endings += 1
        ' Two Ending events mean the media started again after its first end. The position below 1
        ' shows it was rewound.
        Assert.True(Pump(Function() endings = 2))
        Assert.True(q.AVP.CurrentPosition < 1)
        Assert.True(Click("Good"))
        ' Answering the question releases the player, leaving AVP Nothing.
        Assert.Null(q.AVP)
    End Sub
End Class
