Imports SoConfigFile

''' <summary>The video configuration: the camera (saved as video/camera) and its preview.</summary>
Friend Class FrmVideoConfiguration
    Inherits Form

    Private WithEvents cboCamera As New ComboBox With {.Name = "cboCamera", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(8, 8), .Width = 320}
    Private ReadOnly preview As New CtrlVideoPreview With {.Location = New Point(8, 36)}
    Private WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(172, 284), .DialogResult = DialogResult.OK}
    Private ReadOnly btnCancel As New Button With {.Text = "Cancel", .Location = New Point(254, 284), .DialogResult = DialogResult.Cancel}
    ''' <summary>
    ''' 1000 \ 10 gives a 100 ms tick, the same rate the conference's own frame timer uses. A Forms
    ''' timer ticks on the UI thread, so ShowFrame draws directly without BeginInvoke.
    ''' </summary>
    Private WithEvents tmrPreview As New Timer With {.Interval = 1000 \ VideoConference.FramesPerSecond}
    Private _camera As Object

    Public Sub New()
        Text = "Video configuration"
        ClientSize = New Size(336, 316)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.AddRange(New Control() {cboCamera, preview, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
        ' OpenCamera already opens the saved camera, so the preview works even if the selection
        ' below does not change.
        _camera = VideoConference.OpenCamera()
        cboCamera.Items.AddRange(_camera.DeviceNames())
        ' Setting SelectedItem to a name that is not in the list leaves SelectedIndex at -1. For
        ' example, a saved camera that is now unplugged makes 228 pick the first camera instead.
        cboCamera.SelectedItem = ConfigFile.Instance().GetString("video/camera", "")
        If cboCamera.SelectedIndex < 0 Then cboCamera.SelectedIndex = 0
        tmrPreview.Start()
    End Sub

    Private Sub cboCamera_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCamera.SelectedIndexChanged
        ' Each selection reopens the camera under that name, so the preview shows the chosen
        ' device before it is saved.
        _camera.Open(cboCamera.SelectedItem)
    End Sub

    Private Sub tmrPreview_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPreview.Tick
        preview.ShowFrame(_camera.GrabFrame())
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The name saved here is what VideoConference.OpenCamera reads from video/camera the next
        ' time a conference or this dialog opens.
        ConfigFile.Instance().SetString("video/camera", cboCamera.SelectedItem)
        ConfigFile.Instance().Save()
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' The timer is stopped first, so no tick grabs a frame into a preview that is closing.
        tmrPreview.Stop()
        MyBase.OnFormClosed(e)
    End Sub
End Class
