''' <summary>
''' Edits the dial-up settings held in mdlMain. On load it fills the fields and the available
''' connection list from them; OK copies the edits back into mdlMain, persists them under the
''' "connection" keys of the shared config file, and closes the dialog.
''' </summary>
Public Class frmPhone

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Save it
        mdlMain.PhoneNumber = Me.tbPhone.Text
        mdlMain.Rasuid = tbuid.Text
        mdlMain.Raspwd = tbpwd.Text
        mdlMain.RasName = Me.lstConnections.Text

        ' The config object is declared As Object, so these calls are late-bound and resolved only
        ' at run time.
        Dim config As Object = SoConfigFile.ConfigFile.Instance()
        config.SetString("connection/phoneNumber", mdlMain.PhoneNumber)
        config.SetString("connection/ras/userId", mdlMain.Rasuid)
        config.SetString("connection/ras/password", mdlMain.Raspwd)
        config.SetString("connection/ras/name", mdlMain.RasName)
        config.Save(Nothing)

        ' Setting DialogResult on a modal dialog closes it and reports the choice to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmPhone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set TB Info
        Me.tbPhone.Text = mdlMain.PhoneNumber
        Me.tbuid.Text = mdlMain.Rasuid
        Me.tbpwd.Text = mdlMain.Raspwd
        Dim connectionList As ArrayList = mdlMain.dialupcon.GetAvailableConnectionList()
        lstConnections.DataSource = connectionList
        ' Text is set after DataSource because binding resets the selection; the saved name then
        ' selects its matching entry.
        lstConnections.Text = mdlMain.RasName

    End Sub

End Class
