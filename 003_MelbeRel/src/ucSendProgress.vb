' Shows a progress bar and message that can be updated from any thread. Start and UpdateValue each
' re-post themselves to the UI thread through BeginInvoke when needed. Start resets the bar and
' hides it when max is zero or less. UpdateValue ignores values above the maximum but still
' updates the message.
Partial Public Class ucSendProgress
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Delegate Sub dlgStart(ByVal max As Short, ByVal msg As String)

    Public Sub Start(ByVal max As Short, ByVal msg As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New dlgStart(AddressOf Start), max, msg)
            Exit Sub
        End If
        pb.Visible = (max > 0)
        pb.Maximum = max
        pb.Value = 0
        lblMsg.Text = msg
        Me.Invalidate()
        Me.Update()
    End Sub
    Private Delegate Sub dlgUpdateValue(ByVal max As Short, ByVal msg As String)

    Public Sub UpdateValue(ByVal val As Short, ByVal msg As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New dlgUpdateValue(AddressOf UpdateValue), val, msg)
            Exit Sub
        End If
        If val <= pb.Maximum Then
            pb.Value = val
        End If
        lblMsg.Text = msg
        Me.Invalidate()
        Me.Update()
    End Sub


End Class
