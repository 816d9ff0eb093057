' A full-size panel steps through the QUESTION children of an event node, showing each question's
' text, an optional looping video and one coloured button per answer, and builds an answers XML
' document with a running score. Assigning QEvents starts a run: CreateQueue fills Queue, the
' answers document is seeded with SCORE 0 and a copy of ALERTS, and ShowNextQuestion shows the
' head of the queue. Clicking an answer goes through Answer, which records it and adds its VALUE
' to SCORE, then either shows the result's NOTE behind a Next Question button or moves straight
' on. Once the queue is empty, ID, session and timestamp elements are added, Done is raised with
' the document, and the control disposes itself.
Option Strict Off
Imports System.Xml

Imports Microsoft.DirectX
Imports Microsoft.DirectX.AudioVideoPlayback
Public Class Questions

    ''' <summary>
    ''' Source node for NAME, DESCRIPT, ALERTS and every QUESTION read during a run.
    ''' </summary>
    Private mvarQEvents As XmlNode
    Private Title As String
    ''' <summary>
    ''' Built fresh by StartQuestions and set to Nothing after Done is raised.
    ''' </summary>
    Private xmDocAns As XmlDocument
    Public Video As Control
    ''' <summary>
    ''' Question nodes not yet displayed, in document order; ShowNextQuestion reads index 0 and then
    ''' removes it.
    ''' </summary>
    Public Queue As New ArrayList
    ''' <summary>
    ''' Declared WithEvents so the Stopping and Ending handlers below can keep the clip looping.
    ''' </summary>
    Public WithEvents AVP As Microsoft.DirectX.AudioVideoPlayback.Video

    Public Event Start()
    Public Event [Done](ByVal Result As XmlDocument)
    Public Event Description(ByVal Value As String)

    ''' <summary>
    ''' Adds itself to Parent and fills it, so creating the control is enough to show it.
    ''' </summary>
    Public Sub New(ByVal Parent As Control)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Parent.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
    End Sub


    Private Sub Events_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Events_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' The label takes the top 70% and the buttons the bottom 30%; at height 400 the label is
        ' 280 high and the panel starts at 280 with height 120.
        lblMsg.Height = Me.Height * 0.7
        pButtonHolder.Top = lblMsg.Height
        pButtonHolder.Height = Me.Height * 0.3

    End Sub

#Region "Trials variables"

    Property QEvents() As XmlNode
        Get
            Return mvarQEvents
        End Get
        Set(ByVal Value As XmlNode)

            ' Setting the node starts the run at once, so it must already contain an ALERTS child;
            ' StartQuestions has no Try, and a missing ALERTS throws out of this setter.
            mvarQEvents = Value
            StartQuestions()

        End Set
    End Property

#End Region

#Region "Question Methods"

    Private Sub StartQuestions()
        CreateQueue()
        ' NAME is optional; without it the title is empty, and it is later written as the NAME
        ' attribute of ANSWERS.
        Dim tNode As XmlAttribute = CType(mvarQEvents.Attributes.GetNamedItem("NAME"), XmlAttribute)
        If tNode IsNot Nothing Then
            Title = tNode.Value
        Else
            Title = ""
        End If

        xmDocAns = New XmlDocument
        ' ALERTS is copied in as markup, so the answers document holds its own copy rather than a
        ' node of the source document.
        xmDocAns.LoadXml("<ANSWERS><SCORE>0</SCORE>" & mvarQEvents.Item("ALERTS").OuterXml & "</ANSWERS>")

        ShowNextQuestion()

    End Sub

    ''' <summary>
    ''' Handler for the Next Question button: it stops any clip and clears the panel and text before
    ''' advancing.
    ''' </summary>
    Public Sub Start_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        If AVP IsNot Nothing Then
            AVP.Dispose()
            AVP = Nothing
        End If

        ClearButtons()
        GC.Collect()
        lblMsg.Text = ""

        ShowNextQuestion()

    End Sub

    Public Sub Answer_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim oB As Button = CType(sender, Button)

        If AVP IsNot Nothing Then
            AVP.Dispose()
            AVP = Nothing
        End If
        lblMsg.Text = ""
        ClearButtons()
        GC.Collect()

        ' Answer buttons carry their answer node in Tag; an untagged button only advances.
        If oB.Tag Is Nothing Then

            ShowNextQuestion()

        Else

            Answer(CType(oB.Tag, XmlNode))

        End If

    End Sub

    ''' <summary>
    ''' Expects an answer node with TEXT and RESULT/VALUE whose grandparent (past the ANSWERS list)
    ''' is the QUESTION holding the question TEXT.
    ''' </summary>
    Public Sub Answer(ByVal Result As XmlNode)
        Dim Resp As XmlNode = Result.Item("RESULT")
        Dim tElm As XmlNode = Resp.Item("NOTE")
        Dim Vals As Integer
        Dim Ans As XmlNode

        ' A non-numeric VALUE or a missing TEXT shows a message and records nothing, but the flow
        ' below still continues.
        Try
            Vals = CInt(Resp.Item("VALUE").InnerText)
            Ans = xmDocAns.CreateElement("ANSWER")
            With Ans
                Dim Q As XmlNode
                Q = xmDocAns.CreateElement("QUESTIONTEXT")


                Q.InnerText = Result.ParentNode.ParentNode.Item("TEXT").InnerText
                .AppendChild(Q)

                Q = xmDocAns.CreateElement("ANSWERTEXT")
                Q.InnerText = Result.Item("TEXT").InnerText
                .AppendChild(Q)

                Q = xmDocAns.CreateElement("VALUE")
                Q.InnerText = Vals
                .AppendChild(Q)
            End With
            ' With SCORE 3 and VALUE 2 the stored score becomes 5; negative values lower it.
            Dim i As Integer = CInt(xmDocAns.Item("ANSWERS").Item("SCORE").InnerText)
            i += Vals
            xmDocAns.Item("ANSWERS").Item("SCORE").InnerText = i
            xmDocAns.Item("ANSWERS").AppendChild(Ans)
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Exclamation, mdlMain.ApplicationTitle)
        End Try

        ' A non-empty NOTE pauses on the result; otherwise the next question appears immediately.
        If tElm IsNot Nothing AndAlso tElm.InnerText <> "" Then

            ShowNote(Resp)

        Else

            ShowNextQuestion()

        End If
    End Sub

    ''' <summary>
    ''' Takes the RESULT node; its NOTE text and optional MEDIA clip replace the question, and the
    ''' Next Question button is the only way forward.
    ''' </summary>
    Public Sub ShowNote(ByVal Note As XmlNode)
        Try

            ClearButtons()
            GC.Collect()

            lblMsg.Text = Note.Item("NOTE").InnerText
            Dim Media As XmlElement
            Media = Note.Item("MEDIA")

            If Media IsNot Nothing Then
                ShowMedia(Media.InnerText)
            End If

            AddNextQuestionButton()


        Catch ex As Exception
            Trace.Write(ex.Message & vbNewLine)
        End Try
    End Sub

    Public Sub ShowNextQuestion()
        Dim Answers As XmlNode
        Try

            ClearButtons()
            GC.Collect()

            ' An empty queue means every question has been shown, so the document is finished and
            ' handed over.
            If Queue.Count = 0 Then 'Done

                Dim oXK As XmlElement
                oXK = xmDocAns.CreateElement("FLDID")
                oXK.InnerText = PATIENT_ID
                xmDocAns.DocumentElement.AppendChild(oXK)

                Dim EncounterID As String = CreateNewGlobalUniqueId(SiteID)
                oXK = xmDocAns.CreateElement("SESSIONID")
                oXK.InnerText = EncounterID
                xmDocAns.DocumentElement.AppendChild(oXK)

                oXK = xmDocAns.CreateElement("TIMESTAMP")
                oXK.InnerText = Date.Now.ToString
                xmDocAns.DocumentElement.AppendChild(oXK)

                Dim oAtt As XmlAttribute
                oAtt = xmDocAns.CreateAttribute("NAME")
                oAtt.Value = Title
                xmDocAns.Item("ANSWERS").Attributes.Append(oAtt)


                ' Handlers receive the document before the field is cleared and the control
                ' disposes itself.
                RaiseEvent [Done](xmDocAns)
                xmDocAns = Nothing
                Me.Dispose()
                Exit Sub

            End If

            ' The head is removed at the end of this method, even when showing it failed.
            Answers = CType(Queue.Item(0), XmlNode)

            lblMsg.Text = Answers.Item("TEXT").InnerText

            Dim Media As XmlElement
            ' Questions name their clip MEDIAFILE, while notes use MEDIA.
            Media = Answers.Item("MEDIAFILE")

            If Media IsNot Nothing Then
                ShowMedia(Media.InnerText)
            End If

            Dim Size As Size
            Dim Count As Short
            Dim i As Short

            Count = CShort(Answers.Item("ANSWERS").ChildNodes.Count)
            ' Buttons share the panel width equally. A panel 612 wide with 3 answers gives buttons
            ' 204 wide. With no answers the conversion overflows, and the catch shows a single
            ' Next Question button instead.
            Size = New Size(CInt(pButtonHolder.Width / Count), pButtonHolder.Height)
            i = 0
            Dim oButton As Button
            Dim oAns As XmlNode
            Dim Text As String
            Dim BCol As Integer
            Dim FCol As Integer

            For Each oAns In Answers.Item("ANSWERS")
                Text = oAns.Item("TEXT").InnerText
                ' Colours are Win32 COLORREF integers, low byte red: 255 gives red and 16711680
                ' gives blue.
                BCol = CInt(oAns.Item("BCOLOR").InnerText)
                FCol = CInt(oAns.Item("FCOLOR").InnerText)

                oButton = New Button
                oButton.Location = New Point(Size.Width * i, 0)
                oButton.Name = Text
                oButton.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                oButton.Size = Size
                oButton.Text = Text
                oButton.ForeColor = ColorTranslator.FromWin32(FCol)
                oButton.BackColor = ColorTranslator.FromWin32(BCol)
                oButton.Tag = CType(oAns, XmlNode)
                AddHandler oButton.Click, AddressOf Answer_Click
                pButtonHolder.Controls.Add(oButton)
                ' One answer fills the panel; several are docked left so they sit side by side.
                If Count = 1 Then
                    oButton.Dock = DockStyle.Fill
                Else
                    oButton.Dock = DockStyle.Left
                End If
                i += 1S
            Next
        Catch ex As Exception
            Trace.Write(ex.Message & vbNewLine)
            ClearButtons()
            AddNextQuestionButton()
        End Try
        ' Runs after both the normal path and the catch, so a broken question is still consumed.
        If Queue.Count > 0 Then
            Queue.RemoveAt(0)

        End If
    End Sub

    ''' <summary>
    ''' The name is resolved under the Media folder beside the executable; a missing file, or Video
    ''' not yet assigned by the owner, plays nothing and reports no error.
    ''' </summary>
    Public Sub ShowMedia(ByVal Media As String)
        Try
            If System.IO.File.Exists(Application.StartupPath & "\Media\" & Media) Then
                If AVP IsNot Nothing Then
                    AVP.Dispose()
                    AVP = Nothing
                End If
                If Video IsNot Nothing Then
                    AVP = New Microsoft.DirectX.AudioVideoPlayback.Video(Application.StartupPath & "\Media\" & Media)
                    Dim videosize As Size = Video.Size

                    ' Attaching the player to Video before sizing makes the clip render inside
                    ' that control at its current size.
                    AVP.Owner = Video

                    AVP.Size = videosize

                    Video.Size = AVP.Size
                    AVP.Play()
                End If

            End If
        Catch ex As Exception
            Trace.Write("Show Media " & ex.Message & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Raises Description once if DESCRIPT exists, then appends each QUESTION to Queue without
    ''' clearing it first.
    ''' </summary>
    Public Sub CreateQueue()
        Dim Results As XmlNode

        Try
            Results = mvarQEvents.Item("DESCRIPT")

            If Results IsNot Nothing Then
                RaiseEvent Description(Results.InnerText)
            End If

            ' SelectNodes with a bare name matches direct children only, in document order.
            For Each Results In mvarQEvents.SelectNodes("QUESTION")
                Queue.Add(Results)
            Next

        Catch ex As Exception
            Trace.Write(ex.Message & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' The single button that only moves on: it fills the panel and calls Start_Click.
    ''' </summary>
    Private Sub AddNextQuestionButton()
        Dim sButton As New Button
        sButton.Location = New Point(pButtonHolder.Width * 0.33, 0)
        sButton.Name = "NextQ"
        sButton.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        sButton.TabIndex = 1
        sButton.Dock = DockStyle.Fill
        sButton.Text = "Next Question"
        AddHandler sButton.Click, AddressOf Start_Click
        pButtonHolder.Controls.Add(sButton)
    End Sub

    ''' <summary>
    ''' Removes from index 0 until the panel is empty, disposing each button and any font that is
    ''' not the panel's own; the fonts made for answer and Next Question buttons are separate
    ''' objects.
    ''' </summary>
    Private Sub ClearButtons()
        Dim c As Control
        Dim f As Font
        Do While pButtonHolder.Controls.Count > 0
            c = pButtonHolder.Controls(0)
            f = c.Font
            pButtonHolder.Controls.RemoveAt(0)
            c.Dispose()
            If f IsNot pButtonHolder.Font Then f.Dispose()
        Loop
    End Sub

#End Region

#Region "Video Player Events"

    ''' <summary>
    ''' Stopping restarts playback and Ending rewinds first, so the clip loops until it is disposed
    ''' on the next click.
    ''' </summary>
    Private Sub AVP_Stopping(ByVal sender As Object, ByVal e As System.EventArgs) Handles AVP.Stopping
        AVP.Play()
    End Sub

    Private Sub AVP_Ending(ByVal sender As Object, ByVal e As System.EventArgs) Handles AVP.Ending
        AVP.CurrentPosition = 0
        AVP.Play()
    End Sub

#End Region

#Region "Button Holder Events"

    Private Sub pButtonHolder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pButtonHolder.Resize
        Dim i As Short, c As Control

        If pButtonHolder.Controls.Count > 1 Then
            ' Several buttons are resized to an equal share less 3: a panel 612 wide holding 3
            ' buttons gives each 201.
            i = CShort((pButtonHolder.Width / pButtonHolder.Controls.Count) - 3)
            For Each c In pButtonHolder.Controls
                c.Width = i
            Next
        End If
    End Sub

#End Region

End Class
