' Loads display style, language, feature checkboxes and a popout URL from the shared ConfigFile
' instance when the form loads, lets the user edit them, and writes them back and calls Save when
' OK is pressed. Which style radio buttons can be used depends on two bit flags from
' mdlMain.LFFile.GetAdditional(): flag 1 enables the home-unit styles and flag 2 enables the steth
' style. The CheckedChanged handlers keep the steth style apart from the local ECG view and
' standalone options. The three button-visibility checkboxes are different: their properties write
' to the config as soon as they change, not only on OK.
Imports SoConfigFile
Imports myLFLib.LF
Public Class frmStyle
    ''' <summary>
    ''' True while frmStyle_Load fills the controls, so chkStandalone_CheckedChanged does not open
    ''' the FTP dialog when the value comes from the config.
    ''' </summary>
    Private loading As Boolean = True
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim cfg As ConfigFile
        cfg = ConfigFile.Instance()

        ' The first checked radio button decides the style. If none is checked, for example
        ' because all are disabled, WINDOWFULLSCREEN is stored.
        If rbKiosk.Checked = True Then
            cfg.SetString("homeUnit/style", "KIOSK")
        ElseIf rbWindowNormal.Checked = True Then
            cfg.SetString("homeUnit/style", "WINDOWNORMAL")
        ElseIf rbWindowSteth.Checked = True Then
            cfg.SetString("homeUnit/style", "WINDOWSTETH")
        Else
            cfg.SetString("homeUnit/style", "WINDOWFULLSCREEN")
        End If

        Dim selectedLanguage As ListValue
        ' frmStyle_Load always sets SelectedIndex to 0 or 1, so an item is selected when OK is
        ' pressed.
        selectedLanguage = CType(lstLanguage.SelectedItem, ListValue)
        cfg.SetString("language", CStr(selectedLanguage.Value))
        cfg.SetBoolean("LOCALECGVIEW", chkEnECGView.Checked)
        cfg.SetBoolean("AUTOCONNECT", chkAutoConnect.Checked)
        cfg.SetBoolean("STANDALONE", chkStandalone.Checked)
        cfg.SetBoolean("WIFICONFIG", chkEnWiFi.Checked)
        cfg.SetString("customPopoutURL", txtWebPopoutURL.Text)
        ' Save runs once, after every value above has been set.
        cfg.Save(Nothing)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing does not undo the button flags, because their handlers already wrote them to the
    ''' config.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads and writes homeUnit/showVitalSessionButton. Any exception from ConfigFile is
    ''' swallowed, so the getter returns False on failure and the setter silently does nothing.
    ''' </summary>
    Public Property VSessionBtn() As Boolean
        Get
            Dim Result As Boolean = False
            Try
                Dim cfg As ConfigFile
                cfg = ConfigFile.Instance()
                Result = cfg.GetBoolean("homeUnit/showVitalSessionButton", False)
            Catch ex As Exception

            End Try
            Return Result
        End Get
        Set(ByVal value As Boolean)
            Try
                Dim cfg As ConfigFile
                cfg = ConfigFile.Instance()
                cfg.SetBoolean("homeUnit/showVitalSessionButton", value)
            Catch ex As Exception

            End Try

        End Set
    End Property

    ''' <summary>
    ''' Same pattern as VSessionBtn, for homeUnit/showQuestionButton.
    ''' </summary>
    Public Property VQuestionBtn() As Boolean
        Get
            Dim Result As Boolean = False
            Try
                Dim cfg As ConfigFile
                cfg = ConfigFile.Instance()
                Result = cfg.GetBoolean("homeUnit/showQuestionButton", False)
            Catch ex As Exception

            End Try
            Return Result
        End Get
        Set(ByVal value As Boolean)
            Try
                Dim cfg As ConfigFile
                cfg = ConfigFile.Instance()
                cfg.SetBoolean("homeUnit/showQuestionButton", value)
            Catch ex As Exception

            End Try

        End Set
    End Property

    ''' <summary>
    ''' Same pattern as VSessionBtn, for homeUnit/showAlarmButton.
    ''' </summary>
    Public Property VAlarmBtn() As Boolean
        Get
            Dim Result As Boolean = False
            Try
                Dim cfg As ConfigFile
                cfg = ConfigFile.Instance()
                Result = cfg.GetBoolean("homeUnit/showAlarmButton", False)
            Catch ex As Exception

            End Try
            Return Result
        End Get
        Set(ByVal value As Boolean)
            Try
                Dim cfg As ConfigFile
                cfg = ConfigFile.Instance()
                cfg.SetBoolean("homeUnit/showAlarmButton", value)
            Catch ex As Exception

            End Try

        End Set
    End Property

    Private Sub frmStyle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        loading = True
        Dim cfg As Object = ConfigFile.Instance()
        Dim langstring As String
        ' Bit 1 of the additional value enables the home-unit styles and bit 2 enables the steth
        ' style.
        Dim EnableHomeUnit As Object = BitField.GetFlag(mdlMain.LFFile.GetAdditional(), 1)
        Dim stethFlag As Object = BitField.GetFlag(mdlMain.LFFile.GetAdditional(), 2)


        ' rbWindowNormal is only a default here; the stored style below may replace it.
        If CBool(EnableHomeUnit) Then
            rbKiosk.Enabled = True
            rbWindowFullScreen.Enabled = True
            rbWindowNormal.Enabled = True
            rbWindowNormal.Checked = True
            chkEnECGView.Enabled = True
        Else
            rbKiosk.Enabled = False
            rbWindowFullScreen.Enabled = False
            rbWindowNormal.Enabled = False
            chkEnECGView.Enabled = False
            chkStandalone.Enabled = False
        End If

        ' This runs after the home-unit block, so when both flags are set the steth style becomes
        ' the default. Checking rbWindowSteth also fires its handler, which clears and disables
        ' the ECG and standalone boxes.
        If CBool(stethFlag) Then
            rbWindowSteth.Enabled = True
            rbWindowSteth.Checked = True
            chkEnECGView.Enabled = False
            chkEnECGView.Checked = False
            chkStandalone.Enabled = False
            chkStandalone.Checked = False
        Else
            rbWindowSteth.Enabled = False
            chkEnECGView.Enabled = True
            chkStandalone.Enabled = True
        End If

        ' Each case applies the saved style only if its flag allows it. For example, a stored
        ' KIOSK with flag 1 clear sets rbKiosk.Checked to False and leaves the earlier default in
        ' place. An empty or unknown style maps to full screen.
        Select Case cfg.GetString("homeUnit/style", String.Empty)

            Case "KIOSK"
                rbKiosk.Checked = CBool(EnableHomeUnit)
            Case "WINDOWNORMAL"
                rbWindowNormal.Checked = CBool(EnableHomeUnit)
            Case "WINDOWSTETH"
                rbWindowSteth.Checked = CBool(stethFlag)
            Case Else
                rbWindowFullScreen.Checked = CBool(EnableHomeUnit)
        End Select

        ' Setting each checkbox fires its CheckedChanged handler, which writes the same value
        ' straight back through the property.
        cbVitalSession.Checked = VSessionBtn
        cbQuestion.Checked = VQuestionBtn
        cbAlarm.Checked = VAlarmBtn

        langstring = CStr(cfg.GetString("language", "en-US"))
        lstLanguage.Items.Add(New ListValue("English", "en-US"))
        lstLanguage.Items.Add(New ListValue("French Canadian", "fr-CA"))

        ' Only fr-CA selects French. Any other stored code shows English, and OK would then save
        ' en-US.
        If langstring = "fr-CA" Then
            lstLanguage.SelectedIndex = 1
        Else
            lstLanguage.SelectedIndex = 0
        End If
        ' These are set after the radio logic. A True value fires the matching handler, which
        ' disables steth and moves a checked steth to normal. Because loading is still True,
        ' standalone does not open the FTP dialog here.
        chkEnECGView.Checked = CBool(cfg.GetBoolean("LOCALECGVIEW", False))
        chkAutoConnect.Checked = CBool(cfg.GetBoolean("AUTOCONNECT", False))
        chkStandalone.Checked = CBool(cfg.GetBoolean("STANDALONE", False))
        chkEnWiFi.Checked = CBool(cfg.GetBoolean("WIFICONFIG", False))
        txtWebPopoutURL.Text = CStr(cfg.GetString("customPopoutURL", String.Empty))
        ' Cleared only after every control is filled, so later changes count as user actions.
        loading = False
    End Sub

    Private Sub cbVitalSession_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVitalSession.CheckedChanged
        VSessionBtn = cbVitalSession.Checked
    End Sub

    Private Sub cbQuestion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbQuestion.CheckedChanged
        VQuestionBtn = cbQuestion.Checked
    End Sub

    Private Sub cbAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAlarm.CheckedChanged
        VAlarmBtn = cbAlarm.Checked
    End Sub

    ''' <summary>
    ''' ECG view and steth exclude each other. Steth is re-enabled only when both ECG view and
    ''' standalone are unchecked; for example, with both on, unchecking ECG view keeps steth
    ''' disabled until standalone is also unchecked.
    ''' </summary>
    Private Sub chkEnECGView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnECGView.CheckedChanged
        If chkEnECGView.Checked = True Then
            rbWindowSteth.Enabled = False
            If rbWindowSteth.Checked = True Then
                rbWindowSteth.Checked = False
                rbWindowNormal.Checked = True
            End If
        Else
            If (chkEnECGView.Checked = False) And (chkStandalone.Checked = False) Then
                rbWindowSteth.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the two checkboxes fires their handlers. With both now unchecked, those handlers
    ''' re-enable rbWindowSteth, which is already checked.
    ''' </summary>
    Private Sub rbWindowSteth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWindowSteth.CheckedChanged
        If rbWindowSteth.Checked = True Then
            chkEnECGView.Checked = False
            chkEnECGView.Enabled = False
            chkStandalone.Checked = False
            chkStandalone.Enabled = False
        Else
            chkEnECGView.Enabled = True
            chkStandalone.Enabled = True
        End If
    End Sub

    Private Sub chkStandalone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStandalone.CheckedChanged
        If chkStandalone.Checked = True Then
            rbWindowSteth.Enabled = False
            If rbWindowSteth.Checked = True Then
                rbWindowSteth.Checked = False
                rbWindowNormal.Checked = True
            End If
            ' The modal FTP settings dialog opens only when the user turns standalone on, not
            ' while the form is loading.
            If (loading = False) Then My.Forms.frmFTPSettingsvb.ShowDialog()
        Else
            If (chkEnECGView.Checked = False) And (chkStandalone.Checked = False) Then
                rbWindowSteth.Enabled = True
            End If
        End If
    End Sub

End Class
