''' <summary>
''' Lets the user edit the stored phone number: loading fills PDNumber from the shared config, and
''' OK writes it to the config and mdlMain, saves, then disposes the control. Resizing centres
''' PDNumber, and its Move handler keeps btnOK beside it.
''' </summary>
Public Class cntlPhone
    Private Sub cntlPhone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oConfig As Object = SoConfigFile.ConfigFile.Instance()
        ' An empty string is shown when no number is stored.
        PDNumber.PhoneNumber = oConfig.GetString("connection/phoneNumber", String.Empty)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim iIndex As Integer
        Dim oConfig As Object = SoConfigFile.ConfigFile.Instance()

        oConfig.SetString("connection/phoneNumber", PDNumber.PhoneNumber)
        ' mdlMain is set before saving, so it keeps the new number even if Save fails.
        mdlMain.PhoneNumber = PDNumber.PhoneNumber
        Try
            oConfig.Save()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
            ' A failed save leaves the control open.
            Exit Sub
        End Try

        iIndex = Me.Parent.Controls.IndexOf(Me)
        Me.Parent.Controls(iIndex).Dispose()
    End Sub


    Private Sub cntlPhone_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If PDNumber.Width + btnOK.Width < Me.Width Then
            ' Centres PDNumber and btnOK as one pair, e.g. width 300, PDNumber 150, btnOK 50 gives
            ' Left 50.
            PDNumber.Left = (Me.Width - PDNumber.Width - btnOK.Width) / 2
        Else
            PDNumber.Left = 0
        End If

        If PDNumber.Height < Me.Height Then
            PDNumber.Top = (Me.Height - PDNumber.Height) / 2
        Else
            PDNumber.Top = 0
        End If
    End Sub


    Private Sub PDNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDNumber.Load

    End Sub


    Private Sub PDNumber_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDNumber.Move
        ' The Left and Top changes made in SizeChanged raise Move, so btnOK follows with its
        ' bottom edge level with PDNumber's.
        btnOK.Left = PDNumber.Left + PDNumber.Width
        btnOK.Top = PDNumber.Top + PDNumber.Height - btnOK.Height
    End Sub
End Class
