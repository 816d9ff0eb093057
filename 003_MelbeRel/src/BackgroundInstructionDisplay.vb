' Shows a local file inside the session window in place of its text labels, using a single
' WebBrowser that is added to the window on demand. ChangeContent chooses between showing content
' and showing the labels. NavigateBrowserByFileType loads PDFs directly, or wraps images and
' videos in a temporary HTML page. PerformWebbrowserSizing then fits and centres the browser, and
' PageWaiter runs it again once each document finishes loading. The same browser is reused across
' calls, so each change replaces the previous content.
Imports System.IO

''' <summary>
''' Used to display general text and images as a portion of the session window
''' </summary>
''' <remarks></remarks>
Public Class BackgroundInstructionDisplay
    Private sessionWindow As cntrlVsession
    Private webBrowser As New WebBrowser

    Public Sub New(ByVal sessionWindow As cntrlVsession)
        Me.sessionWindow = sessionWindow

        ' The handler is attached once per instance, so every completed navigation triggers a
        ' resize.
        AddHandler webBrowser.DocumentCompleted, AddressOf PageWaiter
    End Sub

    Public Sub ChangeContent(ByVal contentLocation As String)
        ' A null, empty or nonexistent path restores the labels and removes the browser; only
        ' PerformWebbrowserSizing adds the browser back.
        If Not String.IsNullOrEmpty(contentLocation) AndAlso File.Exists(contentLocation) Then
            sessionWindow.lblInfo.Visible = False
            sessionWindow.lblMessage.Visible = False
            sessionWindow.lblInstructions.Visible = False
            sessionWindow.Label1.Visible = False

            ' Scrollbars start off, and sizing turns them on only when the content must be
            ' clipped.
            webBrowser.ScrollBarsEnabled = False

            NavigateBrowserByFileType(contentLocation)
        Else
            'hide them if they exist
            Try
                sessionWindow.Controls.Remove(webBrowser)
            Catch ex As Exception

            End Try
            sessionWindow.lblInfo.Visible = True
            sessionWindow.lblMessage.Visible = True
            sessionWindow.lblInstructions.Visible = True
            sessionWindow.Label1.Visible = True
        End If
    End Sub

    Private Sub NavigateBrowserByFileType(ByVal contentLocation As String)
        Dim fileOb As New FileInfo(contentLocation)
        Dim fileExtension As String = fileOb.Extension

        If Not String.IsNullOrEmpty(fileExtension) Then
            fileExtension = fileExtension.ToLower
        End If

        Dim getUrl As String = ""
        Dim finalText As String = ""
        Dim finalTextFile As String = Path.Combine(Path.GetTempPath, "tempfile.html")

        ' Extensions are compared lowercased, so .PNG matches; any other extension navigates
        ' nowhere, leaving the labels hidden and any previous page in place.
        Select Case fileExtension
            Case ".pdf"
                ' The fragment after # carries PDF viewer options that hide the toolbar, status
                ' bar, messages, navigation panes and scrollbar, and fit the page to the view.
                getUrl = "#toolbar=0&statusbar=0&messages=0&navpanes=0&scrollbar=0&view=Fit"
                webBrowser.Navigate(contentLocation & getUrl)
                PerformWebbrowserSizing()
            Case ".jpg", ".jpeg", ".png", ".bmp", ".gif"
                'put image into text file
                finalText = "<center><img src='" & contentLocation.Replace("&", "&amp;").Replace("'", "&#39;") & "' height='100%' /></center>"
                ' The same temp file is overwritten on every call.
                File.WriteAllText(finalTextFile, finalText)
                webBrowser.Navigate(finalTextFile)
            Case ".avi", ".mpg", ".mpeg", ".3gp", ".mp4"
                'use ActiveX's begetting of windows media player to play these video types
                'put media into text file
                finalText = "<center><embed src='" & contentLocation.Replace("&", "&amp;").Replace("'", "&#39;") & "' height='100%' width='100%' /></center>"
                File.WriteAllText(finalTextFile, finalText)
                webBrowser.Navigate(finalTextFile)
        End Select
    End Sub

    Private Sub PageWaiter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        If webBrowser.ReadyState = WebBrowserReadyState.Complete Then
            PerformWebbrowserSizing()
        End If
    End Sub

    Private Sub PerformWebbrowserSizing()
        ' Any failure, such as a document or body not yet present, ends sizing silently after
        ' whatever steps already ran.
        Try
            If sessionWindow.Controls.Contains(webBrowser) Then
                'do nuttin'
            Else
                sessionWindow.Controls.Add(webBrowser)
            End If
            webBrowser.Height = sessionWindow.Height - 15
            webBrowser.Width = sessionWindow.Width

            'size the webbrowser based on content so it is not too big
            If webBrowser.Document.Body.ScrollRectangle.Height > webBrowser.Height - 15 Then
                webBrowser.Height = webBrowser.Document.Body.ScrollRectangle.Height - 15
                webBrowser.Width = webBrowser.Document.Body.ScrollRectangle.Width
            End If

            ' Height is capped at the window height minus PB, pbWait and a 15 margin, and
            ' scrollbars are enabled only then; for example, a window of 600 with PB 40 and pbWait
            ' 30 caps the height at 515.
            If webBrowser.Height > sessionWindow.Height - sessionWindow.PB.Height - sessionWindow.pbWait.Height - 15 Then
                webBrowser.Height = sessionWindow.Height - sessionWindow.PB.Height - sessionWindow.pbWait.Height - 15
                webBrowser.ScrollBarsEnabled = True
            End If

            ' The centre is half the window size, and the browser's corner sits half its own size
            ' before that point; for example, a window width of 800 and a browser width of 500
            ' give Left 150.
            Dim leftPoint As Object = sessionWindow.Width / 2
            Dim topPoint As Object = sessionWindow.Height / 2

            'center web page
            webBrowser.Left = leftPoint - (webBrowser.Width / 2)
            webBrowser.Top = topPoint - (webBrowser.Height / 2)

            webBrowser.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
End Class
