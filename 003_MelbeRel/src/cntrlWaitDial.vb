Public Class cntrlWaitDial
    Private Delegate Sub dlgSetMessage(ByVal msg As String)

    Private _StopRequested As Boolean
    Private _WaitForDialogThread As System.Threading.Thread
    ''' <summary>The wait before the next dial.</summary>
    Friend Shared WaitTime As TimeSpan = TimeSpan.FromMinutes(2)

    Public Sub WaitForDialing()
        SetCurrentThreadCulture()

        ' Each pass shows the time left until WaitTime from now, e.g. 95 seconds left shows 1
        ' minute and 35 seconds.
        Dim TimeToNext As DateTime = DateTime.Now.Add(WaitTime)
        Dim msg As String
        ' Cancel or application quit is noticed within about a second, since the loop sleeps one
        ' second per pass.
        While Not _StopRequested AndAlso TimeToNext > DateTime.Now AndAlso Not gvar_Quit
            msg = String.Format(My.Resources.HealthResorce.TimeToNextDial, TimeToNext.Subtract(DateTime.Now).Minutes, _
                        TimeToNext.Subtract(DateTime.Now).Seconds)
            SetMessage(msg)
            Threading.Thread.Sleep(1000)
        End While

        ' Only a countdown that ran out queues the connect; cancel or quit ends the wait without
        ' connecting. The wait is hidden first, so a new wait that the connect shows stays.
        If Not gvar_Quit AndAlso Not _StopRequested Then
            frMain.HideWaitForDial()
            AddMessage("CONNECT", "")
        End If

        _WaitForDialogThread = Nothing
    End Sub

    ''' <summary>
    ''' The countdown thread calls this, so BeginInvoke posts the label update to the UI thread
    ''' without waiting for it.
    ''' </summary>
    Public Sub SetMessage(ByVal msg As String)
        If InvokeRequired Then
            Me.BeginInvoke(New dlgSetMessage(AddressOf SetMessage), New Object() {msg})
        Else
            lblMsg.Text = msg
        End If
    End Sub

    Private Sub StopWaiting()
        _StopRequested = True

        'spin until the thread goes away
        Do
        Loop While _WaitForDialogThread IsNot Nothing
    End Sub

    Private Sub cntrlWaitDial_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        StopWaiting()
    End Sub

    Private Sub cntrlWaitDial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Cleared before the thread starts so a reloaded control counts down again.
        _StopRequested = False
        Dim waitThread As System.Threading.Thread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf WaitForDialing))
        waitThread.Name = "WaitForDialing"
        _WaitForDialogThread = waitThread
        waitThread.Start()
    End Sub

    Private Sub cntrlWaitDial_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim c As cntrlWaitDial = DirectCast(sender, cntrlWaitDial)
        'center the label vertically
        If c.Height > 0 Then
            lblMsg.Top = CInt((c.Height - lblMsg.Height) / 2)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'stop the wait for dialog thread
        StopWaiting()
        'go back to selection screen
        frMain.HideWaitForDial()
    End Sub
End Class
