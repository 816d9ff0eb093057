''' <summary>
''' A login dialog that offers two login types, Enterprise and Professional, and fills its fields
''' from shared values such as HOST_ADDRESS, userid and LoginType. LoginView picks which group boxes
''' show, and the form is resized to fit. On login it writes the chosen type and credentials back to
''' the shared values. For Enterprise, when only one view is shown, it first asks the web service
''' for a server address to put in the Professional server box. The dialog closes through
''' DialogResult, OK on login or Cancel.
''' </summary>
Public Class frmLogin

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPROServer.Text = HOST_ADDRESS
        txtPROUsername.Text = userid
        txtNETWebAddress.Text = WEB_ADDRESS
        txtNETUsername.Text = enterpriseuserid

        ' An empty or unknown LoginType leaves both radio buttons as the designer set them.
        If Not String.IsNullOrEmpty(LoginType) Then
            Select Case LoginType
                Case "Enterprise" : rbEnterprise.Checked = True
                Case "Professional" : rbProfessional.Checked = True
            End Select
        End If

        ' Called directly because setting Checked to the value it already holds raises no event,
        ' and the enabled state of the boxes must still match the selection.
        rbEnterprise_CheckedChanged(sender, e)

        determineView()
    End Sub

    ''' <summary>
    ''' Gaps are measured before anything moves, so the moved layout keeps the same spacing. If the
    ''' cancel button sits 10 below the Enterprise box and the form's bottom is 40 below it, the
    ''' buttons land 10 below the visible box and the form ends 40 below them. Any LoginView other
    ''' than the three cases leaves the layout unchanged.
    ''' </summary>
    Private Sub determineView()
        ' Get the space between btn and gbox
        Dim spaceTop As Integer = (btnCancel.Top - gbLTEnterprise.Bottom)
        ' Get the space between btn and bottom
        Dim spaceBot As Integer = (Me.Height - btnCancel.Bottom)

        Select Case LoginView
            Case "All"
                gbLoginType.Visible = True
                gbLTProfessional.Visible = True
                gbLTEnterprise.Visible = True
            Case "Professional"
                gbLoginType.Visible = False
                gbLTProfessional.Visible = True
                gbLTEnterprise.Visible = False

                gbLTProfessional.Top = gbLoginType.Top
                btnCancel.Top = gbLTProfessional.Bottom + spaceTop
                btnLogin.Top = gbLTProfessional.Bottom + spaceTop
                Me.Height = btnCancel.Bottom + spaceBot
            Case "Enterprise"
                gbLoginType.Visible = False
                gbLTProfessional.Visible = False
                gbLTEnterprise.Visible = True

                gbLTEnterprise.Top = gbLoginType.Top
                btnCancel.Top = gbLTEnterprise.Bottom + spaceTop
                btnLogin.Top = gbLTEnterprise.Bottom + spaceTop
                Me.Height = btnCancel.Bottom + spaceBot
        End Select
    End Sub
    ''' <summary>
    ''' Focus is set on Shown rather than Load because controls can only take focus once the form is
    ''' visible.
    ''' </summary>
    Private Sub frmLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Call doFocus()
    End Sub


    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If rbEnterprise.Checked Then
            LoginType = "Enterprise"
        Else
            LoginType = "Professional"
        End If

        enterpriseuserid = txtNETUsername.Text
        enterprisepassword = txtNETPassword.Text

        ' Only the Professional username is stored here; its password box is not copied to a
        ' shared value.
        userid = txtPROUsername.Text

        ' Removing trailing slashes keeps the appended path from doubling them, so "site/" becomes
        ' "site/ws/utility.asmx".
        txtNETWebAddress.Text = txtNETWebAddress.Text.TrimEnd("/"c)

        If LoginType = "Enterprise" And LoginView <> "All" Then
            Try
                Dim net As New ValbeFen.utility
                net.Url = txtNETWebAddress.Text & "/ws/utility.asmx"
                ' A cookie container on the proxy lets cookies from the auth call go out with the
                ' later GetVital_ComServer call.
                net.CookieContainer = New System.Net.CookieContainer()
                Dim auth As ValbeFen.AndroidAuthClassResponse = net.AndroidAuth(txtNETUsername.Text, txtNETPassword.Text)
                ' A failed authentication or an empty server name leaves the server box as typed,
                ' and the dialog still closes with OK.
                If auth.Authenticated Then
                    Dim ComServer As String = net.GetVital_ComServer
                    If Not String.IsNullOrEmpty(ComServer) Then
                        txtPROServer.Text = ComServer
                    End If
                End If
            Catch ex As Exception
                ' DialogResult is not set on an error, so the dialog stays open for another try.
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Focuses the first empty field in the active mode's order. If every field is filled, focus
    ''' does not move.
    ''' </summary>
    Private Sub doFocus()
        If rbProfessional.Checked Then
            If txtPROServer.Text = String.Empty Then
                txtPROServer.Focus()
            ElseIf txtPROUsername.Text = String.Empty Then
                txtPROUsername.Focus()
            ElseIf txtPROPassword.Text = String.Empty Then
                txtPROPassword.Focus()
            End If
        ElseIf rbEnterprise.Checked Then
            If txtPROServer.Text = String.Empty Then
                txtPROServer.Focus()
            ElseIf txtNETWebAddress.Text = String.Empty Then
                txtNETWebAddress.Focus()
            ElseIf txtNETUsername.Text = String.Empty Then
                txtNETUsername.Focus()
            ElseIf txtNETPassword.Text = String.Empty Then
                txtNETPassword.Focus()
            End If
        End If
    End Sub

    Private Sub tabConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        doFocus()
    End Sub

    ''' <summary>
    ''' Swaps which credential boxes can be edited. The Professional server box is never disabled
    ''' here.
    ''' </summary>
    Private Sub rbEnterprise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEnterprise.CheckedChanged
        If rbEnterprise.Checked = True Then
            txtNETPassword.Enabled = True
            txtNETUsername.Enabled = True
            txtNETWebAddress.Enabled = True

            txtPROPassword.Enabled = False
            txtPROUsername.Enabled = False
        Else
            txtNETPassword.Enabled = False
            txtNETUsername.Enabled = False
            txtNETWebAddress.Enabled = False

            txtPROPassword.Enabled = True
            txtPROUsername.Enabled = True
        End If

        doFocus()
    End Sub
End Class
