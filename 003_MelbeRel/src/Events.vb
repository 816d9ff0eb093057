' Loads an event definition from the XML string in QEvents and hands its GROUP element to a new
' Questions object, then relays that object's Description and Done events to its own listeners.
' Start expects QEvents to be set beforehand; it reads the root's NAME and EVENTID attributes and
' walks the ALERTS children. An error stops the rest of Start and is shown in a message box and
' traced.
Imports System.Security.Cryptography
Imports System.Net.Sockets
Imports System.Net.Dns
Imports System.Diagnostics.Debug
Imports System.Object
Imports System.Environment
Imports System.Threading.Thread
Imports System.Web.HttpUtility
Imports System.Collections.Queue
Imports System.Math
Imports System.Text.Encoding
Imports Microsoft.Win32
Imports System.Xml
Imports System.Xml.XPath
Imports VB = Microsoft.VisualBasic
Public Class Events
    Public QEvents As String
    Public Video As Control
    Private ParentControl As Control
    Public Event Description(ByVal Value As String)
    Public Event Done(ByVal Result As XmlDocument)
    Public WithEvents userQuestion As Questions
    Private dxEvets As New XmlDocument
    Public Sub New(ByVal Parent As Control, ByVal VideoControll As Control)
        MyBase.New()
        ParentControl = Parent
        Video = VideoControll
    End Sub
    Public Sub Start()
        Dim eventName As String
        Dim eventID As String
        Dim email As String
        Dim targetName As String
        Try
            Dim EventNode As XmlNode
            Dim x As XmlAttribute

            ' LoadXml replaces any previous content of dxEvets, so each Start works only on the
            ' current QEvents.
            dxEvets.LoadXml(QEvents)
            x = dxEvets.DocumentElement.Attributes.GetNamedItem("NAME")
            If Not x Is Nothing Then
                eventName = x.Value
            End If
            x = dxEvets.DocumentElement.Attributes.GetNamedItem("EVENTID")
            If Not x Is Nothing Then
                eventID = x.Value
            End If

            ' The document indexer returns its child element named GROUP, which can only be the
            ' root, so GROUP must be the root element for a Questions object to be made.
            EventNode = dxEvets("GROUP")
            If Not EventNode Is Nothing Then
                Dim wa As XmlNode
                Dim q As XmlNode
                wa = EventNode("ALERTS")
                If Not wa Is Nothing Then
                    x = wa.Attributes.GetNamedItem("SCORE")

                    q = wa.FirstChild
                    ' Each ALERTS child must contain EMAIL and NAME elements; a missing one yields
                    ' Nothing and the InnerText access throws into the Catch below.
                    Do Until q Is Nothing
                        email = q("EMAIL").InnerText
                        targetName = q("NAME").InnerText
                        q = q.NextSibling
                    Loop
                End If
                ' Assigning the WithEvents field moves the Handles bindings to the new instance,
                ' so only the latest Questions object's events are forwarded.
                userQuestion = New Questions(ParentControl)
                userQuestion.Video = Video
                userQuestion.QEvents = EventNode
                EventNode = EventNode.NextSibling

            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
            Trace.Write(ex.Message + vbNewLine)
        End Try

    End Sub

    Private Sub userQuestion_Description(ByVal Value As String) Handles userQuestion.Description
        RaiseEvent Description(Value)
    End Sub

    Private Sub userQuestion_Done(ByVal Result As XmlDocument) Handles userQuestion.Done
        RaiseEvent Done(Result)
    End Sub
End Class
