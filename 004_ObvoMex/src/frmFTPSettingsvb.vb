''' <summary>
''' Edits the home unit's FTP, FTPS and SFTP connection settings, which are kept under the
''' homeUnit/FTP keys of the shared config file instance. On load the form reads every key and fills
''' the controls. If the address, username and both home paths are all empty, it falls back to
''' built-in defaults instead. Submit writes the controls back and saves the file. Passwords are
''' held decrypted in private fields while their text boxes show only a fixed mask text, so an
''' untouched mask means keep the held password and anything else means the user typed a new one.
''' The Loaded flag stops change handlers from enabling Submit while values are being filled in.
''' </summary>
Public Class frmFTPSettingsvb

    ''' <summary>
    ''' Decrypted FTP password read from the config; saveValues stores this instead of the box text
    ''' whenever the box still shows the mask.
    ''' </summary>
    Private RealFTPPassword As String
    ''' <summary>
    ''' False while loadValues fills the controls, so the TextChanged and CheckedChanged handlers
    ''' only enable Submit for edits the user makes afterwards.
    ''' </summary>
    Private Loaded As Boolean

    Private Sub frmFTPSettingsvb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loaded = False
        loadValues()
        Loaded = True
    End Sub

    ''' <summary>
    ''' Plays the same role as RealFTPPassword, but for the key file passphrase.
    ''' </summary>
    Private RealSFTPPPKPassword As String

    ''' <summary>
    ''' Both passwords go through EncryptData before writing and through DecryptData after reading,
    ''' so the config never receives the raw box text.
    ''' </summary>
    Private Crypt As New S3DSEncDec.S3DS

    ''' <summary>
    ''' Fills the controls with defaults, writes them to the config, then reloads. The reload does
    ''' not come back here, because the save has just written a non-empty address and username, so
    ''' the all-empty check in loadValues fails.
    ''' </summary>
    Private Sub setDefaults()

        txtFTPAddress.Text = "ftp.example"
        txtFTPPort.Text = "18765"
        txtFTPUsername.Text = "ftpuser"
        txtFTPPassword.Text = "THISISNOTREAL9364"
        ' The box shows the mask, so saveValues below encrypts this held value rather than the box
        ' text.
        RealFTPPassword = "CHANGE_ME"

        radConSFTP.Checked = True
        radConFTP.Checked = False
        radEnableSSLYes.Checked = False
        radEnableSSLNo.Checked = True

        ' this are the defaults for the server to accept
        txtFTPHome.Text = "/public_html/FTPSend/"
        txtSFTPHome.Text = "/home/ftpuser/www/FTPSend/HomeHealth/"

        ' Default name of certificate file
        txtSFTPPPK.Text = "c:\program files (x86)\examplevendor\home unit\p.ppk"

        txtSFTPPPKPassword.Text = "THISISNOTREAL9364"
        RealSFTPPPKPassword = "CHANGE_ME"

        ' Saving then loading makes the form show what was actually stored, including any home
        ' paths that saveValues normalized.
        saveValues()
        loadValues()

    End Sub

    ' loadvalues -------------------------------------------------------------------------
    '  This sub is used to load the configuration file and populate the controls
    ' with the values found in the config file.
    ' ------------------------------------------------------------------------------------
    Private Sub loadValues()
        ' Create the instance of the Config file.
        Dim configFile As SoConfigFile.ConfigFile = SoConfigFile.ConfigFile.Instance

        Dim ftpAddress = configFile.GetString("homeUnit/FTP/Address", String.Empty)
        Dim ftpPort = configFile.GetString("homeUnit/FTP/Port", String.Empty)
        Dim ftpUsername = configFile.GetString("homeUnit/FTP/Username", String.Empty)
        Dim ftpPassword = configFile.GetString("homeUnit/FTP/Password", String.Empty)

        Dim ftpProtocol = configFile.GetString("homeUnit/FTP/Protocol", String.Empty)
        Dim ftpHome = configFile.GetString("homeUnit/FTP/FTPHome", String.Empty)
        Dim ftpsHome = configFile.GetString("homeUnit/FTP/FTPSHome", String.Empty)
        Dim sftpHome = configFile.GetString("homeUnit/FTP/SFTPHome", String.Empty)
        Dim sftpPPK = configFile.GetString("homeUnit/FTP/SFTPPPK", String.Empty)

        Dim sftpPPKPassword = configFile.GetString("homeUnit/FTP/SFTPPPKPassword", String.Empty)

        Dim EnableSSL = configFile.GetBoolean("homeUnit/FTP/EnableSSL", False)


        ' The config counts as unconfigured only when all four values are empty. For example, a
        ' file with only an address set skips the defaults and loads as it is, leaving the other
        ' boxes empty.
        If ftpAddress = String.Empty And ftpUsername = String.Empty And _
        ftpHome = String.Empty And sftpHome = String.Empty Then

            ' Set the defaults to the controls
            setDefaults()
            Exit Sub
        End If


        ' ftp address and username are at least set.
        txtFTPAddress.Text = ftpAddress
        txtFTPPort.Text = ftpPort
        txtFTPUsername.Text = ftpUsername

        ' After load the box always shows the mask, whatever was stored; the real value lives in
        ' RealFTPPassword.
        txtFTPPassword.Text = "THISISNOTREAL9364"
        RealFTPPassword = Crypt.DecryptData(ftpPassword)


        ' An empty or unrecognised protocol leaves the radio buttons in their current state. The
        ' stored SSL choice is applied only for plain FTP.
        If ftpProtocol = "FTP" Then

            radConFTP.Checked = True
            radEnableSSLYes.Checked = EnableSSL

        ElseIf ftpProtocol = "SFTP" Then

            radConSFTP.Checked = True
            radEnableSSLYes.Checked = False

        ElseIf ftpProtocol = "FTPS" Then

            radConFTPS.Checked = True
            radEnableSSLYes.Checked = False

        End If


        txtFTPHome.Text = ftpHome
        txtSFTPHome.Text = sftpHome
        txtSFTPPPK.Text = sftpPPK

        txtFTPSHome.Text = ftpsHome

        ' The PPK box shows the mask only when a value is stored, so an empty stored value leaves
        ' the box blank.
        If sftpPPKPassword <> "" Then
            txtSFTPPPKPassword.Text = "THISISNOTREAL9364"
        Else
            txtSFTPPPKPassword.Text = ""
        End If

        RealSFTPPPKPassword = Crypt.DecryptData(sftpPPKPassword)


    End Sub

    ' btnCancel_Click --------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' saveValues ----------------------------------------------------------------------
    '
    '  Save out the contents in the control texbox to the config file
    ' ------------------------------------------------------------------------------------
    Private Sub saveValues()
        ' Create the instance of the Config file.
        Dim configFile As SoConfigFile.ConfigFile = SoConfigFile.ConfigFile.Instance

        ' A blank box becomes the literal "notset", which no longer matches the mask, so that text
        ' is encrypted and stored as the password.
        If txtFTPPassword.Text.Trim = String.Empty Then txtFTPPassword.Text = "notset"
        If txtSFTPPPKPassword.Text.Trim = String.Empty Then txtSFTPPPKPassword.Text = "notset"

        ' Modify the current detials..
        configFile.SetString("homeUnit/FTP/Address", txtFTPAddress.Text)
        configFile.SetString("homeUnit/FTP/Port", txtFTPPort.Text)
        configFile.SetString("homeUnit/FTP/Username", txtFTPUsername.Text)



        ' An unchanged mask means the user did not edit the password, so the held decrypted value
        ' is encrypted again.
        If txtFTPPassword.Text = "THISISNOTREAL9364" Then
            configFile.SetString("homeUnit/FTP/Password", Crypt.EncryptData(RealFTPPassword.ToString))
        Else
            configFile.SetString("homeUnit/FTP/Password", Crypt.EncryptData(txtFTPPassword.Text))
        End If

        Dim EnableSSL As Boolean = False
        Dim ftpProtocol As String
        ' Plain FTP is the only protocol that keeps the SSL choice; FTPS and SFTP always store
        ' EnableSSL as False. Anything that is neither FTP nor FTPS, including no radio checked,
        ' is stored as SFTP.
        If radConFTP.Checked = True Then
            ftpProtocol = "FTP"
            EnableSSL = radEnableSSLYes.Checked
        ElseIf radConFTPS.Checked = True Then
            ftpProtocol = "FTPS"
        Else
            ftpProtocol = "SFTP"
        End If

        configFile.SetString("homeUnit/FTP/Protocol", ftpProtocol)
        configFile.SetBoolean("homeUnit/FTP/EnableSSL", EnableSSL)

        ' Set the FTP Home to a / in both positions, in the [SFTP] section
        If txtSFTPHome.Text.Length > 0 Then
            If txtSFTPHome.Text.Substring(0, 1) <> "/" Then
                txtSFTPHome.Text = "/" & txtSFTPHome.Text
            End If
            If txtSFTPHome.Text.Substring(txtSFTPHome.Text.Length - 1, 1) <> "/" Then
                txtSFTPHome.Text = txtSFTPHome.Text & "/"
            End If
        End If

        If txtFTPHome.Text.Length > 0 Then
            If txtFTPHome.Text.Substring(0, 1) <> "/" Then
                txtFTPHome.Text = "/" & txtFTPHome.Text
            End If
            If txtFTPHome.Text.Substring(txtFTPHome.Text.Length - 1, 1) <> "/" Then
                txtFTPHome.Text = txtFTPHome.Text & "/"
            End If
        End If

        ' Set up the FTP '

        configFile.SetString("homeUnit/FTP/FTPHome", txtFTPHome.Text)
        ' The FTPS home is stored exactly as typed, with no slash normalization.
        configFile.SetString("homeUnit/FTP/FTPSHome", txtFTPSHome.Text)
        configFile.SetString("homeUnit/FTP/SFTPHome", txtSFTPHome.Text)
        configFile.SetString("homeUnit/FTP/SFTPPPK", txtSFTPPPK.Text)

        If txtSFTPPPKPassword.Text = "THISISNOTREAL9364" Then
            configFile.SetString("homeUnit/FTP/SFTPPPKPassword", Crypt.EncryptData(RealSFTPPPKPassword.ToString))
        Else
            configFile.SetString("homeUnit/FTP/SFTPPPKPassword", Crypt.EncryptData(txtSFTPPPKPassword.Text))
        End If


        ' Save it to file
        configFile.Save(Nothing)

    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click

        saveValues()

        ' Submit is disabled once the values are saved, and the form then closes reporting OK to
        ' its caller.
        btnSubmit.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ' ftp address changed events.
    Private Sub txtFTPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFTPAddress.TextChanged
        ' Every field's change handler follows this same pattern: an edit made after loading
        ' enables Submit.
        If Loaded Then btnSubmit.Enabled = True
    End Sub
    Private Sub txtFTPPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFTPPort.TextChanged
        If Loaded Then btnSubmit.Enabled = True
    End Sub
    Private Sub txtFTPUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFTPUsername.TextChanged
        If Loaded Then btnSubmit.Enabled = True
    End Sub
    Private Sub txtFTPPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFTPPassword.TextChanged
        If Loaded Then btnSubmit.Enabled = True
    End Sub


    Private Sub txtHTTP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Loaded Then btnSubmit.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves all three protocol radios. It reads the current checked state rather than
    ''' the sender, so the uncheck and check events raised by a single switch both end in the same
    ''' layout. Only the group for the chosen protocol is shown and enabled, and plain FTP takes the
    ''' final branch.
    ''' </summary>
    Private Sub radConFTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radConFTP.CheckedChanged, radConSFTP.CheckedChanged, radConFTPS.CheckedChanged
        If radConSFTP.Checked = True Then
            grpSFTP.Enabled = True
            grpSFTP.Visible = True
            grpFTPAdv.Enabled = False
            grpFTPAdv.Visible = False
            grpFTPS.Enabled = False
            grpFTPS.Visible = False
        ElseIf radConFTPS.Checked = True Then
            grpSFTP.Enabled = False
            grpSFTP.Visible = False
            grpFTPAdv.Enabled = False
            grpFTPAdv.Visible = False
            grpFTPS.Enabled = True
            grpFTPS.Visible = True
        Else
            grpSFTP.Enabled = False
            grpSFTP.Visible = False
            grpFTPAdv.Enabled = True
            grpFTPAdv.Visible = True
            grpFTPS.Enabled = False
            grpFTPS.Visible = False
        End If
        If Loaded Then btnSubmit.Enabled = True

    End Sub
    Private Sub txtSFTPHome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSFTPHome.TextChanged
        If Loaded Then btnSubmit.Enabled = True
    End Sub
    Private Sub txtSFTPPPK_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSFTPPPK.TextChanged
        If Loaded Then btnSubmit.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only a confirmed file choice replaces the key file path; cancelling keeps the current
        ' text.
        If OpenFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtSFTPPPK.Text = OpenFD.FileName
        End If
    End Sub

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSFTPPPKPassword.TextChanged
        If Loaded Then btnSubmit.Enabled = True
    End Sub

    Private Sub txtFTPHome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFTPHome.TextChanged
        If Loaded Then btnSubmit.Enabled = True
    End Sub
End Class
