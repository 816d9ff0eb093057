' Asks for a patient name and returns OK or Cancel through DialogResult, with the box prefilled
' from the configured default patient.
Imports SoConfigFile

Public Class dlgNameInput
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgNameInput_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With ConfigFile.Instance()
            .LoadCommon("", "configHomeUnit.xml", True, Nothing)
            ' Shows an empty box when the setting is absent.
            txtPatientName.Text = .GetString("patients/defaultPatient/patientName", "")
        End With
    End Sub
End Class
