' Edits the Zoom meeting settings held in shared ZOOM_* variables and persists them through the
' ConfigFile singleton under keys beginning meeting/zoom/. On load, LoadConfig reads the values
' from the config file into the shared variables, they are copied into the controls, and
' UpdateEnabled sets which auto-launch controls are usable. OK reverses the path: controls to
' shared variables, then SaveConfig writes them and saves the file. Cancel only closes, but the
' shared variables already hold what LoadConfig read when the form opened.
Imports System.Windows.Forms

Public Class frmZoomConfig

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The shared variables are assigned before saving, so they keep the edited values even when
    ''' SaveConfig throws; the error is only reported and the form closes either way. The speed text
    ''' is stored as entered, with no numeric check.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ZOOM_APISITE = txtAPISite.Text()
        ZOOM_APIKEY = txtAPIKey.Text()
        ZOOM_APISECRET = txtAPISecret.Text
        ZOOM_APIHOSTUSERID = txtAPIHostUserId.Text
        ZOOM_APIACCOUNTID = txtAccountId.Text
        ZOOM_SDKSECRET = txtSDKSecret.Text
        ZOOM_SDKKEY = txtSDKKey.Text
        ZOOM_AUTOLAUNCH = chkAutoLaunchZoom.Checked
        ZOOM_AUTOLAUNCHSPEEDCONDITION = chkAutoLaunchZoomSpeedCondition.Checked
        ZOOM_AUTOLAUNCHSPEED = txtZoomAutoLaunchSpeed.Text
        Try
            SaveConfig()
        Catch ex As Exception
            MsgBox("Unable to save the configuration information. " & ex.Message, MsgBoxStyle.Critical, "Second Opinion Configure Home Unit")
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' The speed box is usable only when both boxes are checked; for example, auto-launch on with
    ''' the speed condition off disables the speed box while leaving the condition box enabled.
    ''' Handling both CheckedChanged events keeps this in step as the user clicks.
    ''' </summary>
    Protected Sub UpdateEnabled() Handles chkAutoLaunchZoom.CheckedChanged, chkAutoLaunchZoomSpeedCondition.CheckedChanged
        If chkAutoLaunchZoom.Checked = False Then
            chkAutoLaunchZoomSpeedCondition.Enabled = False
            txtZoomAutoLaunchSpeed.Enabled = False
        Else
            chkAutoLaunchZoomSpeedCondition.Enabled = True
            txtZoomAutoLaunchSpeed.Enabled = True
            If chkAutoLaunchZoomSpeedCondition.Checked Then
                txtZoomAutoLaunchSpeed.Enabled = True
            Else
                txtZoomAutoLaunchSpeed.Enabled = False
            End If
        End If
    End Sub

    Private Sub frmZoomConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadConfig()
        txtAPISite.Text = ZOOM_APISITE
        txtAPIKey.Text = ZOOM_APIKEY
        txtAPISecret.Text = ZOOM_APISECRET
        txtAccountId.Text = ZOOM_APIACCOUNTID
        txtAPIHostUserId.Text = ZOOM_APIHOSTUSERID
        txtSDKKey.Text = ZOOM_SDKKEY
        txtSDKSecret.Text = ZOOM_SDKSECRET
        chkAutoLaunchZoom.Checked = ZOOM_AUTOLAUNCH
        chkAutoLaunchZoomSpeedCondition.Checked = ZOOM_AUTOLAUNCHSPEEDCONDITION
        txtZoomAutoLaunchSpeed.Text = ZOOM_AUTOLAUNCHSPEED
        ' Called explicitly because setting Checked to its current value raises no CheckedChanged,
        ' so the initial enabled state would otherwise not be applied.
        UpdateEnabled()
    End Sub

    ''' <summary>
    ''' Missing keys fall back to empty strings, False for both flags and "100" for the speed.
    ''' kConfig is typed Object, so GetString and GetBoolean are bound at run time.
    ''' </summary>
    Sub LoadConfig()
        Dim kConfig As Object = SoConfigFile.ConfigFile.Instance()
        ZOOM_APISITE = kConfig.GetString("meeting/zoom/APISite", String.Empty)
        ZOOM_APIKEY = kConfig.GetString("meeting/zoom/APIKey", String.Empty)
        ZOOM_APISECRET = kConfig.GetString("meeting/zoom/APISecret", String.Empty)
        ZOOM_APIHOSTUSERID = kConfig.GetString("meeting/zoom/APIHostUserId", String.Empty)
        ZOOM_APIACCOUNTID = kConfig.GetString("meeting/zoom/APIAccountId", String.Empty)
        ZOOM_SDKKEY = kConfig.GetString("meeting/zoom/SDKKey", String.Empty)
        ZOOM_SDKSECRET = kConfig.GetString("meeting/zoom/SDKSecret", String.Empty)
        ZOOM_AUTOLAUNCH = kConfig.GetBoolean("meeting/zoom/AutoLaunch", False)
        ZOOM_AUTOLAUNCHSPEEDCONDITION = kConfig.GetBoolean("meeting/zoom/AutoLaunchSpeedCondition", False)
        ZOOM_AUTOLAUNCHSPEED = kConfig.GetString("meeting/zoom/AutoLaunchSpeed", "100")
    End Sub

    Sub SaveConfig()
        Dim kConfig As Object = SoConfigFile.ConfigFile.Instance()
        kConfig.SetString("meeting/zoom/APISite", ZOOM_APISITE)
        kConfig.SetString("meeting/zoom/APIKey", ZOOM_APIKEY)
        kConfig.SetString("meeting/zoom/APISecret", ZOOM_APISECRET)
        kConfig.SetString("meeting/zoom/APIHostUserId", ZOOM_APIHOSTUSERID)
        kConfig.SetString("meeting/zoom/APIAccountId", ZOOM_APIACCOUNTID)
        kConfig.SetString("meeting/zoom/SDKKey", ZOOM_SDKKEY)
        kConfig.SetString("meeting/zoom/SDKSecret", ZOOM_SDKSECRET)
        kConfig.SetBoolean("meeting/zoom/AutoLaunch", ZOOM_AUTOLAUNCH)
        kConfig.SetBoolean("meeting/zoom/AutoLaunchSpeedCondition", ZOOM_AUTOLAUNCHSPEEDCONDITION)
        kConfig.SetString("meeting/zoom/AutoLaunchSpeed", ZOOM_AUTOLAUNCHSPEED)
        ' Called only after all ten keys are set, so an exception in any Set call skips the save
        ' and reaches the Catch in btnOK_Click.
        kConfig.Save(Nothing)
    End Sub
End Class
