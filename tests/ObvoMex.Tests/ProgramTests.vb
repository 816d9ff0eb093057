' ObvoMex's start behind its licence check and its configuration screens.
<Collection("ObvoMex program")>
Public Class ProgramTests

    <Fact> Sub WithoutLicenceFileTheStartEnds()
        ' Without the licence file the start ends, so the window StartMain returns is already
        ' disposed.
        File.Delete(Path.Combine(HomeUnit, "MelbeRel.lfs"))
        Assert.True(StartMain().IsDisposed)
    End Sub

    <Fact> Sub FirstStartBeginsTheDemoAndOpensTheMainWindow()
        ' The defaults write no demo record (daysAgo is -1), which makes this a first start.
        WriteLicence()
        NewConfig()
        Shown.Clear()
        Dim f = StartMain()
        Assert.True(f.Visible)
        ' The licence dialog is the only modal window; Answering closed it and the main window
        ' still opened.
        Assert.Equal({"frmLicense"}, Shown)
        ' The first start records today's date in yyyy-MM-dd, the same format WriteLicence writes.
        Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), File.ReadAllText(DemoRecord))
        f.Close()
    End Sub

    <Fact> Sub AfterTheDemoPeriodTheStartEndsWhateverTheLicenceFileSays()
        ' A demo begun 30 days ago has run out (one begun today shows 30 days left). The licence
        ' file is then rewritten with DemoDays=9999 and an empty DemoStart, and the start must
        ' still end.
        WriteLicence(30)
        File.WriteAllLines(Path.Combine(HomeUnit, "MelbeRel.lfs"), {"DemoDays=9999", "DemoStart=", "Additional=3"})
        Assert.True(StartMain().IsDisposed)
    End Sub

    <Fact> Sub AuthorisationCodesAreRefused()
        WriteLicence(0)
        ' The handler runs on Answering's timer, so the label text and result are copied into
        ' locals and checked after the dialog has gone.
        Dim shownText = "", result = DialogResult.None
        Answering(Sub() Call New frmLicense().ShowDialog(),
                  Sub(d)
                      Dim l = DirectCast(d, frmLicense)
                      Assert.Equal("30 Days left on DEMO", l.lblLicenseInfo.Text)
                      l.txtSiteCode.Text = "NORTH1"
                      l.txtSiteName.Text = "North Clinic"
                      l.txtAuthorizationCode.Text = "1234"
                      l.txtAuthorizationCode2.Text = "5678"
                      l.txtAuthorizationCode3.Text = "9012"
                      l.btnAuthorize.PerformClick()
                      shownText = l.lblLicenseInfo.Text
                      result = l.DialogResult
                  End Sub)
        Assert.Equal("Authorization failed, Please try again.", shownText)
        ' On failure the dialog keeps DialogResult None, so it stays open for another try, and the
        ' program remains unauthorised.
        Assert.Equal(DialogResult.None, result)
        Assert.False(LFFile.isAuthorized)
    End Sub

    <Fact> Sub StyleScreenSavesItsSettingsAndStandaloneFtpPasswordsEncrypted()
        ' With Additional=1 in the licence file, the steth style option must be disabled.
        WriteLicence(0, 1)
        NewConfig()
        Dim s As New frmStyle
        s.Show()
        Assert.False(s.rbWindowSteth.Enabled)
        s.rbKiosk.Checked = True
        ' Language index 1 is saved as "fr-CA", as the assertion below expects.
        s.lstLanguage.SelectedIndex = 1
        s.chkAutoConnect.Checked = True
        s.txtWebPopoutURL.Text = "http://popout.example/"
        ' Ticking Standalone opens the FTP settings modally, so it runs inside Answering, which
        ' types the password and submits.
        Answering(Sub() s.chkStandalone.Checked = True,
                  Sub(d)
                      Dim ftp = DirectCast(d, frmFTPSettingsvb)
                      ftp.txtFTPPassword.Text = "s3cret"
                      ftp.btnSubmit.PerformClick()
                  End Sub)
        s.OK_Button.PerformClick()
        Assert.Equal({"KIOSK", "fr-CA", "True", "True", "False", "http://popout.example/"},
                     {Saved("homeUnit/style"), Saved("language"), Saved("AUTOCONNECT"), Saved("STANDALONE"), Saved("WIFICONFIG"), Saved("customPopoutURL")})
        Dim stored = Saved("homeUnit/FTP/Password")
        ' The stored text differs from the typed password but decrypts back to it with S3DS, so
        ' the password was saved encrypted.
        Assert.NotEqual("s3cret", stored)
        Assert.Equal("s3cret", New S3DSEncDec.S3DS().DecryptData(stored))
    End Sub

    <Fact> Sub FtpPasswordShownMaskedAndKeptWhenNotRetyped()
        NewConfig().SetString("homeUnit/FTP/Address", "ftp.example")
        ' The password goes through ConfigFile.Instance(), the same call NewConfig used, so it
        ' lands in the settings NewConfig just created.
        SoConfigFile.ConfigFile.Instance().SetString("homeUnit/FTP/Password", New S3DSEncDec.S3DS().EncryptData("old"))
        Dim ftp As New frmFTPSettingsvb
        ftp.Show()
        ' The dialog shows this fixed mask text instead of the stored password.
        Assert.Equal("THISISNOTREAL9364", ftp.txtFTPPassword.Text)
        ftp.txtFTPPort.Text = "2121"
        ftp.btnSubmit.PerformClick()
        ' Submitting with the mask untouched saves the new port but keeps the old encrypted
        ' password.
        Assert.Equal("2121", Saved("homeUnit/FTP/Port"))
        Assert.Equal("old", New S3DSEncDec.S3DS().DecryptData(Saved("homeUnit/FTP/Password")))
    End Sub

    <Fact> Sub VideoSetupSavesTheZoomSettings()
        NewConfig()
        ' The main window is never shown; its video button opens the setup dialog modally, and
        ' dialogs of other types are only closed.
        Answering(Sub() Call New frmMain().TSBVideo.PerformClick(),
                  Sub(d)
                      Dim z = TryCast(d, frmZoomConfig)
                      If z Is Nothing Then Return
                      z.txtAPIKey.Text = "key1"
                      z.chkAutoLaunchZoom.Checked = True
                      z.txtZoomAutoLaunchSpeed.Text = "250"
                      z.btnOK.PerformClick()
                  End Sub)
        Assert.Equal({"key1", "True", "250"}, {Saved("meeting/zoom/APIKey"), Saved("meeting/zoom/AutoLaunch"), Saved("meeting/zoom/AutoLaunchSpeed")})
    End Sub

    <Fact> Sub VitalsSetupOutsideStethStyleSavesDevicesAndEcgSettings()
        NewConfig("KIOSK")
        Shown.Clear()
        Answering(Sub() Call New frmMain().tsbVitals.PerformClick(),
                  Sub(d)
                      Dim s = DirectCast(d, frmSetup)
                      ' Ports(1), Modes(4) and Shows(2) end up as the bp port, the scale mode and
                      ' the spo2 show flag, as the assertions read them.
                      s.Ports(1).Text = "3"
                      s.Modes(4).Text = "C"
                      s.Shows(2).Checked = False
                      s.btnOK.PerformClick()
                  End Sub)
        Dim setup As New frmSetup
        setup.Show()
        Answering(Sub() setup.btnVPB.PerformClick(),
                  Sub(d)
                      ' NF50 is saved as homeUnit/ecg/nf "0".
                      DirectCast(d, frmVPBSettings).rbNF50.Checked = True
                      DirectCast(d, frmVPBSettings).btnClose.PerformClick()
                  End Sub)
        ' Shown holds each modal dialog once, in the order they opened.
        Assert.Equal({"frmSetup", "frmVPBSettings"}, Shown)
        Assert.Equal({"3", "C", "False", "0"},
                     {Saved("homeUnit/devices/bp/port"), Saved("homeUnit/devices/scale/mode"), Saved("homeUnit/devices/spo2/show"), Saved("homeUnit/ecg/nf")})
    End Sub

    <Fact> Sub PhoneSettingsListTheDialUpEntriesAndSave()
        NewConfig()
        dialupcon.NewRasConnection("CentralStation")
        Dim p As New frmPhone
        p.Show()
        Assert.Contains("CentralStation", p.lstConnections.Items.Cast(Of String))
        p.lstConnections.SelectedItem = "CentralStation"
        p.tbPhone.Text = "5551234"
        p.btnOK.PerformClick()
        Assert.Equal({"5551234", "CentralStation"}, {Saved("connection/phoneNumber"), Saved("connection/ras/name")})
    End Sub

    <Fact> Sub CreatedColumnSortsByDate()
        ' Column 1 is compared as dates, in descending order: 2024-12-01 (b), then 2024-03-01 (a),
        ' then 2023-01-05 (c), giving "bac".
        Dim sorter As New frmMain.ListViewItemComparer With {.SortColumn = 1, .IsDateColumn = True, .Order = SortOrder.Descending}
        Dim items = {New ListViewItem({"a", "2024-03-01"}), New ListViewItem({"b", "2024-12-01"}), New ListViewItem({"c", "2023-01-05"})}
        Array.Sort(items, sorter)
        Assert.Equal("bac", String.Concat(items.Select(Function(i) i.Text)))
    End Sub

    <Fact> Sub InstallerPlacesTheLicenceAndDefaultSettings()
        For Each f In {"MelbeRel.lfs", "configHomeUnit.xml"}
            File.Delete(Path.Combine(HomeUnit, f))
        Next
        Dim i As New Installer1, state As New Hashtable
        ' Install and Commit share one state Hashtable, as an installer's steps do.
        i.Install(state)
        i.Commit(state)
        Assert.True(File.Exists(Path.Combine(HomeUnit, "configHomeUnit.xml")))
        ' The installer placed a licence file the program can link to, but it does not authorise
        ' the program.
        Assert.True(LFFile.EstablishMelbeRelLink(HomeUnit & "\", "MelbeRel.lfs"))
        Assert.False(LFFile.isAuthorized)
    End Sub
End Class
