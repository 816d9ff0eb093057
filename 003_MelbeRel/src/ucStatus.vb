''' <summary>
''' Shows a status label centered vertically on resize. The constructor turns off cross-thread call
''' checks for all controls. Close hides the control after five seconds through a timer whose first
''' tick clears the text and disposes that timer.
''' </summary>
Public Class ucStatus

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblInfo.Text = ""
        CheckForIllegalCrossThreadCalls = False

    End Sub

    Public Sub UpdateStatus(ByVal Msg As String)
        lblInfo.Text = Msg
        Me.Update()
    End Sub
    Public Sub Close()
        Dim tmr As New Timer
        tmr.Interval = 5000
        AddHandler tmr.Tick, AddressOf Destroyc
        tmr.Enabled = True
    End Sub
    Private Sub Destroyc(ByVal sender As Object, ByVal e As EventArgs)
        sender.Enabled = False
        lblInfo.Text = ""
        Me.Hide()
        sender.Dispose()
    End Sub

    Private Sub ucStatus_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim tx As ucStatus = CType(sender, ucStatus)

        If tx.Height > 0 Then lblInfo.Top = (tx.Height - lblInfo.Height) / 2
    End Sub

End Class
