Imports SoConfigFile
Imports VCProX

''' <summary>The audio wizard: the recording device (saved as audio/waveInDevice) and the recording level.</summary>
Friend Class FrmAudioWizard
    Inherits Form

    Private ReadOnly lblDevice As New Label With {.Text = "Recording device", .Location = New Point(8, 8), .AutoSize = True}
    Private ReadOnly cboDevice As New ComboBox With {.Name = "cboDevice", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(8, 28), .Width = 280}
    Private ReadOnly lblVolume As New Label With {.Text = "Recording level", .Location = New Point(8, 60), .AutoSize = True}
    ''' <summary>
    ''' Maximum is 100 and Minimum stays at 0, so GetRecVolume must return a value from 0 to 100,
    ''' because the TrackBar throws when Value is set outside its range at 161.
    ''' </summary>
    Private WithEvents trkVolume As New TrackBar With {.Name = "trkVolume", .Maximum = 100, .TickFrequency = 10, .Location = New Point(8, 80), .Width = 280}
    ''' <summary>
    ''' Because DialogResult is OK, the modal dialog closes after the Click handler at 168 has saved
    ''' the device.
    ''' </summary>
    Private WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(132, 132), .DialogResult = DialogResult.OK}
    ''' <summary>
    ''' Cancel has no handler, so it saves no device. Any level already moved with the slider stays
    ''' applied, because 164 sets it on the mixer at once.
    ''' </summary>
    Private ReadOnly btnCancel As New Button With {.Text = "Cancel", .Location = New Point(214, 132), .DialogResult = DialogResult.Cancel}
    Private ReadOnly _volume As IvcproVolumeControlX

    Public Sub New(ByVal waveIn As IvcproWaveInDeviceX, ByVal volume As IvcproVolumeControlX)
        Text = "Audio wizard"
        ClientSize = New Size(296, 164)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.AddRange(New Control() {lblDevice, cboDevice, lblVolume, trkVolume, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
        ' The names are added in device-index order, so a combo index is the device id that
        ' ChosenDevice returns and Conference assigns to DeviceId.
        For i As Integer = 0 To waveIn.GetDeviceCount() - 1
            cboDevice.Items.Add(waveIn.GetDeviceName(i))
        Next
        ' ChosenDevice gives 0 when the saved name matches no device, so a first run or an
        ' unplugged device preselects the first entry.
        cboDevice.SelectedIndex = Conference.ChosenDevice(waveIn)
        _volume = volume
        trkVolume.Value = volume.GetRecVolume()
    End Sub

    Private Sub trkVolume_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trkVolume.Scroll
        _volume.SetRecVolume(trkVolume.Value)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The device is stored by name, not by index, so Conference.ChosenDevice finds it again by
        ' name even if the devices come back in a different order.
        ConfigFile.Instance().SetString("audio/waveInDevice", cboDevice.SelectedItem)
        ConfigFile.Instance().Save()
    End Sub
End Class
