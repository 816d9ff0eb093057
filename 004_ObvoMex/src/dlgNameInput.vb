''' <summary>
''' Modal dialog that asks for the patient name. On load it reads configHomeUnit.xml for the
''' never-show flag and the default patient name. Its OK and Cancel buttons set DialogResult and
''' close, leaving the caller to read txtPatientName and chkNeverShowAgain and save them.
''' </summary>
Public Class dlgNameInput

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgNameInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim conf As SoConfigFile.ConfigFile = SoConfigFile.ConfigFile.Instance()

        conf.LoadCommon("", "configHomeUnit.xml", True, Nothing)
        chkNeverShowAgain.Checked = conf.GetBoolean("patients/nameinputbox/nevershow", False)
        txtPatientName.Text = conf.GetString("patients/defaultPatient/patientName", "")

    End Sub
End Class
