''' <summary>
''' Shows the licence state and takes authorization codes. On load it fills the session code, server
''' id and site fields from LFFile and builds a status line from the demo days left and two licence
''' flags. On Authorize it checks the site fields and passes the session code saved at load, plus
''' three parsed codes, to LFFile.doAuthorize. On success it writes a window style and the site
''' details into configHomeUnit.xml through the shared ConfigFile instance.
''' </summary>
Public Class frmLicense
    ''' <summary>
    ''' Set once in Load and reused by btnAuthorize_Click, so the codes the user types are checked
    ''' against the same session code that is on screen.
    ''' </summary>
    Dim SessionCode As Integer

    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SessionCode = LFFile.EncryptSessionCode()
        txtSessionCode.Text = SessionCode.ToString
        txtServerId.Text = LFFile.GetCmpID.ToString()
        Dim siteinfo As myLFLib.LF.SiteInfo = LFFile.GetSiteInfo()
        txtSiteCode.Text = siteinfo.SiteCode
        txtSiteName.Text = siteinfo.SiteName

        If (LFFile.isDemoExpired) Then
            lblLicenseInfo.Text = "DEMO period has ended"
        Else
            lblLicenseInfo.Text = LFFile.DaysLeft.ToString + " Days left on DEMO"
        End If

        If (LFFile.isAuthorized) Then
            Dim nFullView As Boolean = myLFLib.LF.BitField.GetFlag(LFFile.GetAdditional(), 1)
            Dim nStethOnly As Boolean = myLFLib.LF.BitField.GetFlag(LFFile.GetAdditional(), 2)
            Dim s As String = "Authorized for "
            If (nFullView) Then s += "FullView "
            If (nStethOnly) Then
                If (nFullView) Then s += "and "
                s += "StethOnly"
            End If


            ' The authorized text replaces the demo text only when no demo days remain; with both
            ' flags set it reads "Authorized for FullView and StethOnly".
            If (LFFile.DaysLeft() = 0) Then
                lblLicenseInfo.Text = s
            End If


            ' An empty site code overrides the message above, even for an authorized licence.
            If (String.IsNullOrEmpty(siteinfo.SiteCode)) Then
                lblLicenseInfo.Text = "DEMO period has ended"
            End If
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnAuthorize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthorize.Click
        ' Preset so that every early exit (bad site code, empty name, rejected codes) leaves this
        ' message on screen; it is cleared further down only after the settings are saved.
        lblLicenseInfo.Text = "Authorization failed, Please try again."
        Dim pursetingsConf As SoConfigFile.ConfigFile
        If (myLFLib.SiteCodeValidator.IsValidSiteCode(txtSiteCode.Text) And (Not String.IsNullOrEmpty(txtSiteName.Text))) Then

            Dim nAuthCode1, nAuthCode2, nAuthCode3 As Integer

            ' A field that does not parse leaves its code at 0, which is still passed to
            ' doAuthorize.
            Int32.TryParse(txtAuthorizationCode.Text, nAuthCode1)
            Int32.TryParse(txtAuthorizationCode2.Text, nAuthCode2)
            Int32.TryParse(txtAuthorizationCode3.Text, nAuthCode3)

            If (LFFile.doAuthorize(SessionCode, _
                                  nAuthCode1, _
                                  nAuthCode2, _
                                  nAuthCode3)) Then
                ' Closes a modally shown form once the handler returns.
                DialogResult = Windows.Forms.DialogResult.OK
                If (LFFile.isAuthorized()) Then

                    ' Reset style according to license 
                    'here we need numbers as it stores in bitfield format

                    Dim nFullView As Boolean = myLFLib.LF.BitField.GetFlag(LFFile.GetAdditional(), 1)
                    Dim nStethOnly As Boolean = myLFLib.LF.BitField.GetFlag(LFFile.GetAdditional(), 2)

                    pursetingsConf = SoConfigFile.ConfigFile.Instance()
                    pursetingsConf.LoadCommon("", "configHomeUnit.xml", True, Nothing)
                    ' FullView wins when both flags are set, so LOCALECGVIEW is then left
                    ' unchanged; with neither flag set the style is not touched.
                    If (nFullView) Then
                        pursetingsConf.SetString("homeUnit/style", "WINDOWFULLSCREEN")
                    ElseIf (nStethOnly) Then

                        pursetingsConf.SetString("homeUnit/style", "WINDOWSTETH")
                        '' here we'll store affect of LOCAL ECG bit of license in config file 
                        pursetingsConf.SetBoolean("LOCALECGVIEW", False)

                    End If

                    Dim si As New myLFLib.LF.SiteInfo
                    si.SiteCode = txtSiteCode.Text
                    si.SiteName = txtSiteName.Text

                    LFFile.SetSiteInfo(si)
                    pursetingsConf.SetString("siteinfo/sitecode", txtSiteCode.Text)
                    pursetingsConf.SetString("siteinfo/sitename", txtSiteName.Text)


                    ' set site code to default patient
                    Dim name As String
                    ' An existing default patient name is kept; only an empty one is replaced by
                    ' the site code.
                    name = pursetingsConf.GetString("patients/defaultPatient/patientName", "")

                    '' check if name wasn't set and if not we set to SiteCode
                    If (String.IsNullOrEmpty(name)) Then
                        pursetingsConf.SetString("patients/defaultPatient/patientName", txtSiteCode.Text)
                    End If

                    pursetingsConf.Save(Nothing)

                    lblLicenseInfo.Text = ""

                    pursetingsConf.Save(Nothing)

                End If

            End If
        End If
    End Sub

End Class
