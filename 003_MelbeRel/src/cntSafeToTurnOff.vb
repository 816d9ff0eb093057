Public Class cntSafeToTurnOff

    Private Sub cntSafeToTurnOff_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Loading this control shuts Windows down at once; -t 0 means no delay. The setting
        ' homeUnit/shutdownCommand may name a stand-in command in place of shutdown.
        Process.Start(SoConfigFile.ConfigFile.Instance.GetString("homeUnit/shutdownCommand", "shutdown"), "-s -t 0")
    End Sub

End Class
