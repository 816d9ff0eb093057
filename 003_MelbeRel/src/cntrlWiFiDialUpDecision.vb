''' <summary>
''' Lets the user choose between Wi-Fi and dial-up with two image buttons, keeps their panel
''' centred, and passes the choice on by calling startWiFi or startDialup. Each button swaps its
''' background image through normal, hover and pressed states as the pointer enters, presses and
''' leaves.
''' </summary>
Public Class cntrlWiFiDialUpDecision

    Private Sub cntrlWiFiDialUpDecision_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        'center the panel
        Panel1.Left = CInt((Me.Width / 2) - (Panel1.Width / 2))
        Panel1.Top = CInt((Me.Height / 2) - (Panel1.Height / 2))
    End Sub

    Private Sub btnWiFi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWiFi.Click
        startWiFi()
    End Sub

    Private Sub btnDialup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDialup.Click
        startDialup()
    End Sub

    Private Sub cntrlWiFiDialUpDecision_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnWiFi_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnWiFi.MouseDown
        ' The pressed image stays after the button is released and only returns to normal when the
        ' pointer leaves, since no release handler restores the hover image.
        btnWiFi.BackgroundImage = My.Resources.HealthResorce.WiFiChoiceClicked102x62
    End Sub

    Private Sub btnWiFi_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWiFi.MouseEnter
        btnWiFi.BackgroundImage = My.Resources.HealthResorce.WiFiChoiceHover102x62
    End Sub

    Private Sub btnWiFi_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWiFi.MouseLeave
        btnWiFi.BackgroundImage = My.Resources.HealthResorce.WiFiChoiceNormal102x62
    End Sub

    Private Sub btnDialup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDialup.MouseDown
        btnDialup.BackgroundImage = My.Resources.HealthResorce.DialChoiceClicked102x62
    End Sub

    Private Sub btnDialup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDialup.MouseEnter
        btnDialup.BackgroundImage = My.Resources.HealthResorce.DialChoiceHover102x62
    End Sub

    Private Sub btnDialup_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDialup.MouseLeave
        btnDialup.BackgroundImage = My.Resources.HealthResorce.DialChoiceNormal102x62
    End Sub
End Class
