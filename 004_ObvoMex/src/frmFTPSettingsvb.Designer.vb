<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFTPSettingsvb
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.grpFTPAdv = New System.Windows.Forms.GroupBox
        Me.txtFTPHome = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpFTP = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.radConFTPS = New System.Windows.Forms.RadioButton
        Me.radConSFTP = New System.Windows.Forms.RadioButton
        Me.radConFTP = New System.Windows.Forms.RadioButton
        Me.txtFTPPort = New System.Windows.Forms.TextBox
        Me.lblFTPPort = New System.Windows.Forms.Label
        Me.txtFTPPassword = New System.Windows.Forms.TextBox
        Me.lblFTPPassword = New System.Windows.Forms.Label
        Me.txtFTPUsername = New System.Windows.Forms.TextBox
        Me.lblFTPUsername = New System.Windows.Forms.Label
        Me.txtFTPAddress = New System.Windows.Forms.TextBox
        Me.lblFTPAddress = New System.Windows.Forms.Label
        Me.grpSFTP = New System.Windows.Forms.GroupBox
        Me.txtSFTPPPKPassword = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtSFTPPPK = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSFTPHome = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog
        Me.grpFTPS = New System.Windows.Forms.GroupBox
        Me.txtFTPSHome = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.radEnableSSLYes = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.radEnableSSLNo = New System.Windows.Forms.RadioButton
        Me.grpFTPAdv.SuspendLayout()
        Me.grpFTP.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpSFTP.SuspendLayout()
        Me.grpFTPS.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(273, 357)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSubmit
        '
        Me.btnSubmit.Enabled = False
        Me.btnSubmit.Location = New System.Drawing.Point(177, 357)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.btnSubmit.TabIndex = 6
        Me.btnSubmit.Text = "Save"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'grpFTPAdv
        '
        Me.grpFTPAdv.Controls.Add(Me.radEnableSSLNo)
        Me.grpFTPAdv.Controls.Add(Me.Label4)
        Me.grpFTPAdv.Controls.Add(Me.radEnableSSLYes)
        Me.grpFTPAdv.Controls.Add(Me.txtFTPHome)
        Me.grpFTPAdv.Controls.Add(Me.Label6)
        Me.grpFTPAdv.Location = New System.Drawing.Point(12, 250)
        Me.grpFTPAdv.Name = "grpFTPAdv"
        Me.grpFTPAdv.Size = New System.Drawing.Size(336, 101)
        Me.grpFTPAdv.TabIndex = 10
        Me.grpFTPAdv.TabStop = False
        Me.grpFTPAdv.Text = "FTP Advanced Settings: (Leave Blank If None)"
        Me.grpFTPAdv.Visible = False
        '
        'txtFTPHome
        '
        Me.txtFTPHome.Location = New System.Drawing.Point(96, 19)
        Me.txtFTPHome.Name = "txtFTPHome"
        Me.txtFTPHome.Size = New System.Drawing.Size(214, 20)
        Me.txtFTPHome.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Home Address:"
        '
        'grpFTP
        '
        Me.grpFTP.Controls.Add(Me.GroupBox2)
        Me.grpFTP.Controls.Add(Me.txtFTPPort)
        Me.grpFTP.Controls.Add(Me.lblFTPPort)
        Me.grpFTP.Controls.Add(Me.txtFTPPassword)
        Me.grpFTP.Controls.Add(Me.lblFTPPassword)
        Me.grpFTP.Controls.Add(Me.txtFTPUsername)
        Me.grpFTP.Controls.Add(Me.lblFTPUsername)
        Me.grpFTP.Controls.Add(Me.txtFTPAddress)
        Me.grpFTP.Controls.Add(Me.lblFTPAddress)
        Me.grpFTP.Location = New System.Drawing.Point(12, 12)
        Me.grpFTP.Name = "grpFTP"
        Me.grpFTP.Size = New System.Drawing.Size(336, 232)
        Me.grpFTP.TabIndex = 8
        Me.grpFTP.TabStop = False
        Me.grpFTP.Text = "FTP Upload Settings:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radConFTPS)
        Me.GroupBox2.Controls.Add(Me.radConSFTP)
        Me.GroupBox2.Controls.Add(Me.radConFTP)
        Me.GroupBox2.Location = New System.Drawing.Point(100, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(166, 88)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Connecting Protocol"
        '
        'radConFTPS
        '
        Me.radConFTPS.AutoSize = True
        Me.radConFTPS.Location = New System.Drawing.Point(18, 65)
        Me.radConFTPS.Name = "radConFTPS"
        Me.radConFTPS.Size = New System.Drawing.Size(81, 17)
        Me.radConFTPS.TabIndex = 11
        Me.radConFTPS.TabStop = True
        Me.radConFTPS.Text = "FTPS (SSL)"
        Me.radConFTPS.UseVisualStyleBackColor = True
        '
        'radConSFTP
        '
        Me.radConSFTP.AutoSize = True
        Me.radConSFTP.Location = New System.Drawing.Point(18, 42)
        Me.radConSFTP.Name = "radConSFTP"
        Me.radConSFTP.Size = New System.Drawing.Size(83, 17)
        Me.radConSFTP.TabIndex = 10
        Me.radConSFTP.TabStop = True
        Me.radConSFTP.Text = "SFTP (SSH)"
        Me.radConSFTP.UseVisualStyleBackColor = True
        '
        'radConFTP
        '
        Me.radConFTP.AutoSize = True
        Me.radConFTP.Location = New System.Drawing.Point(18, 19)
        Me.radConFTP.Name = "radConFTP"
        Me.radConFTP.Size = New System.Drawing.Size(45, 17)
        Me.radConFTP.TabIndex = 9
        Me.radConFTP.TabStop = True
        Me.radConFTP.Text = "FTP"
        Me.radConFTP.UseVisualStyleBackColor = True
        '
        'txtFTPPort
        '
        Me.txtFTPPort.Location = New System.Drawing.Point(96, 44)
        Me.txtFTPPort.Name = "txtFTPPort"
        Me.txtFTPPort.Size = New System.Drawing.Size(46, 20)
        Me.txtFTPPort.TabIndex = 1
        '
        'lblFTPPort
        '
        Me.lblFTPPort.AutoSize = True
        Me.lblFTPPort.Location = New System.Drawing.Point(43, 47)
        Me.lblFTPPort.Name = "lblFTPPort"
        Me.lblFTPPort.Size = New System.Drawing.Size(52, 13)
        Me.lblFTPPort.TabIndex = 6
        Me.lblFTPPort.Text = "FTP Port:"
        '
        'txtFTPPassword
        '
        Me.txtFTPPassword.Location = New System.Drawing.Point(96, 103)
        Me.txtFTPPassword.Name = "txtFTPPassword"
        Me.txtFTPPassword.Size = New System.Drawing.Size(184, 20)
        Me.txtFTPPassword.TabIndex = 3
        Me.txtFTPPassword.UseSystemPasswordChar = True
        '
        'lblFTPPassword
        '
        Me.lblFTPPassword.AutoSize = True
        Me.lblFTPPassword.Location = New System.Drawing.Point(16, 106)
        Me.lblFTPPassword.Name = "lblFTPPassword"
        Me.lblFTPPassword.Size = New System.Drawing.Size(79, 13)
        Me.lblFTPPassword.TabIndex = 4
        Me.lblFTPPassword.Text = "FTP Password:"
        '
        'txtFTPUsername
        '
        Me.txtFTPUsername.Location = New System.Drawing.Point(96, 79)
        Me.txtFTPUsername.Name = "txtFTPUsername"
        Me.txtFTPUsername.Size = New System.Drawing.Size(184, 20)
        Me.txtFTPUsername.TabIndex = 2
        '
        'lblFTPUsername
        '
        Me.lblFTPUsername.AutoSize = True
        Me.lblFTPUsername.Location = New System.Drawing.Point(14, 82)
        Me.lblFTPUsername.Name = "lblFTPUsername"
        Me.lblFTPUsername.Size = New System.Drawing.Size(81, 13)
        Me.lblFTPUsername.TabIndex = 2
        Me.lblFTPUsername.Text = "FTP Username:"
        '
        'txtFTPAddress
        '
        Me.txtFTPAddress.Location = New System.Drawing.Point(96, 19)
        Me.txtFTPAddress.Name = "txtFTPAddress"
        Me.txtFTPAddress.Size = New System.Drawing.Size(214, 20)
        Me.txtFTPAddress.TabIndex = 0
        '
        'lblFTPAddress
        '
        Me.lblFTPAddress.AutoSize = True
        Me.lblFTPAddress.Location = New System.Drawing.Point(24, 22)
        Me.lblFTPAddress.Name = "lblFTPAddress"
        Me.lblFTPAddress.Size = New System.Drawing.Size(71, 13)
        Me.lblFTPAddress.TabIndex = 0
        Me.lblFTPAddress.Text = "FTP Address:"
        '
        'grpSFTP
        '
        Me.grpSFTP.Controls.Add(Me.txtSFTPPPKPassword)
        Me.grpSFTP.Controls.Add(Me.Label1)
        Me.grpSFTP.Controls.Add(Me.Button2)
        Me.grpSFTP.Controls.Add(Me.txtSFTPPPK)
        Me.grpSFTP.Controls.Add(Me.Label2)
        Me.grpSFTP.Controls.Add(Me.txtSFTPHome)
        Me.grpSFTP.Controls.Add(Me.Label3)
        Me.grpSFTP.Location = New System.Drawing.Point(12, 250)
        Me.grpSFTP.Name = "grpSFTP"
        Me.grpSFTP.Size = New System.Drawing.Size(336, 101)
        Me.grpSFTP.TabIndex = 11
        Me.grpSFTP.TabStop = False
        Me.grpSFTP.Text = "SFTP Advanced Settings: (Leave Blank If None)"
        '
        'txtSFTPPPKPassword
        '
        Me.txtSFTPPPKPassword.Location = New System.Drawing.Point(96, 70)
        Me.txtSFTPPPKPassword.Name = "txtSFTPPPKPassword"
        Me.txtSFTPPPKPassword.Size = New System.Drawing.Size(184, 20)
        Me.txtSFTPPPKPassword.TabIndex = 10
        Me.txtSFTPPPKPassword.UseSystemPasswordChar = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "PPK Password:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(270, 42)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(57, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Browse"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtSFTPPPK
        '
        Me.txtSFTPPPK.Location = New System.Drawing.Point(96, 44)
        Me.txtSFTPPPK.Name = "txtSFTPPPK"
        Me.txtSFTPPPK.Size = New System.Drawing.Size(163, 20)
        Me.txtSFTPPPK.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Private Key File:"
        '
        'txtSFTPHome
        '
        Me.txtSFTPHome.Location = New System.Drawing.Point(96, 19)
        Me.txtSFTPHome.Name = "txtSFTPHome"
        Me.txtSFTPHome.Size = New System.Drawing.Size(214, 20)
        Me.txtSFTPHome.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Home Address:"
        '
        'OpenFD
        '
        Me.OpenFD.DefaultExt = "SSH"
        Me.OpenFD.Filter = "Private Key File (*.PPK)|*.PPK"
        Me.OpenFD.Title = "Select your Private Key File"
        '
        'grpFTPS
        '
        Me.grpFTPS.Controls.Add(Me.txtFTPSHome)
        Me.grpFTPS.Controls.Add(Me.Label7)
        Me.grpFTPS.Location = New System.Drawing.Point(12, 250)
        Me.grpFTPS.Name = "grpFTPS"
        Me.grpFTPS.Size = New System.Drawing.Size(336, 101)
        Me.grpFTPS.TabIndex = 12
        Me.grpFTPS.TabStop = False
        Me.grpFTPS.Text = "FTPS Advanced Settings: (Leave Blank If None)"
        '
        'txtFTPSHome
        '
        Me.txtFTPSHome.Location = New System.Drawing.Point(96, 19)
        Me.txtFTPSHome.Name = "txtFTPSHome"
        Me.txtFTPSHome.Size = New System.Drawing.Size(214, 20)
        Me.txtFTPSHome.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Home Address:"
        '
        'radEnableSSLYes
        '
        Me.radEnableSSLYes.AutoSize = True
        Me.radEnableSSLYes.Location = New System.Drawing.Point(96, 45)
        Me.radEnableSSLYes.Name = "radEnableSSLYes"
        Me.radEnableSSLYes.Size = New System.Drawing.Size(43, 17)
        Me.radEnableSSLYes.TabIndex = 10
        Me.radEnableSSLYes.TabStop = True
        Me.radEnableSSLYes.Text = "Yes"
        Me.radEnableSSLYes.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Enable SSL:"
        '
        'radEnableSSLNo
        '
        Me.radEnableSSLNo.AutoSize = True
        Me.radEnableSSLNo.Location = New System.Drawing.Point(154, 45)
        Me.radEnableSSLNo.Name = "radEnableSSLNo"
        Me.radEnableSSLNo.Size = New System.Drawing.Size(39, 17)
        Me.radEnableSSLNo.TabIndex = 12
        Me.radEnableSSLNo.TabStop = True
        Me.radEnableSSLNo.Text = "No"
        Me.radEnableSSLNo.UseVisualStyleBackColor = True
        '
        'frmFTPSettingsvb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 395)
        Me.Controls.Add(Me.grpFTPS)
        Me.Controls.Add(Me.grpSFTP)
        Me.Controls.Add(Me.grpFTPAdv)
        Me.Controls.Add(Me.grpFTP)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSubmit)
        Me.Name = "frmFTPSettingsvb"
        Me.Text = "Standalone FTP Settings"
        Me.grpFTPAdv.ResumeLayout(False)
        Me.grpFTPAdv.PerformLayout()
        Me.grpFTP.ResumeLayout(False)
        Me.grpFTP.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpSFTP.ResumeLayout(False)
        Me.grpSFTP.PerformLayout()
        Me.grpFTPS.ResumeLayout(False)
        Me.grpFTPS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents grpFTPAdv As System.Windows.Forms.GroupBox
    Friend WithEvents txtFTPHome As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpFTP As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radConSFTP As System.Windows.Forms.RadioButton
    Friend WithEvents radConFTP As System.Windows.Forms.RadioButton
    Friend WithEvents txtFTPPort As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPPort As System.Windows.Forms.Label
    Friend WithEvents txtFTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPPassword As System.Windows.Forms.Label
    Friend WithEvents txtFTPUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPUsername As System.Windows.Forms.Label
    Friend WithEvents txtFTPAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPAddress As System.Windows.Forms.Label
    Friend WithEvents grpSFTP As System.Windows.Forms.GroupBox
    Friend WithEvents txtSFTPPPKPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtSFTPPPK As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSFTPHome As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents radConFTPS As System.Windows.Forms.RadioButton
    Friend WithEvents grpFTPS As System.Windows.Forms.GroupBox
    Friend WithEvents txtFTPSHome As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents radEnableSSLNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents radEnableSSLYes As System.Windows.Forms.RadioButton
End Class
