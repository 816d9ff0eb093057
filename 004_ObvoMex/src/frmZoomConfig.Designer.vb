<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZoomConfig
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
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblAPIKey = New System.Windows.Forms.Label
        Me.lblAPISecret = New System.Windows.Forms.Label
        Me.lblAPISite = New System.Windows.Forms.Label
        Me.lblAPIHostUserId = New System.Windows.Forms.Label
        Me.txtAPISite = New System.Windows.Forms.TextBox
        Me.txtAPIKey = New System.Windows.Forms.TextBox
        Me.txtAPISecret = New System.Windows.Forms.TextBox
        Me.txtAPIHostUserId = New System.Windows.Forms.TextBox
        Me.txtSDKSecret = New System.Windows.Forms.TextBox
        Me.txtSDKKey = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkAutoLaunchZoom = New System.Windows.Forms.CheckBox
        Me.chkAutoLaunchZoomSpeedCondition = New System.Windows.Forms.CheckBox
        Me.txtZoomAutoLaunchSpeed = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAccountId = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(215, 255)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(296, 255)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblAPIKey
        '
        Me.lblAPIKey.AutoSize = True
        Me.lblAPIKey.Location = New System.Drawing.Point(56, 35)
        Me.lblAPIKey.Name = "lblAPIKey"
        Me.lblAPIKey.Size = New System.Drawing.Size(48, 13)
        Me.lblAPIKey.TabIndex = 2
        Me.lblAPIKey.Text = "API Key:"
        '
        'lblAPISecret
        '
        Me.lblAPISecret.AutoSize = True
        Me.lblAPISecret.Location = New System.Drawing.Point(43, 61)
        Me.lblAPISecret.Name = "lblAPISecret"
        Me.lblAPISecret.Size = New System.Drawing.Size(61, 13)
        Me.lblAPISecret.TabIndex = 3
        Me.lblAPISecret.Text = "API Secret:"
        '
        'lblAPISite
        '
        Me.lblAPISite.AutoSize = True
        Me.lblAPISite.Location = New System.Drawing.Point(56, 9)
        Me.lblAPISite.Name = "lblAPISite"
        Me.lblAPISite.Size = New System.Drawing.Size(48, 13)
        Me.lblAPISite.TabIndex = 4
        Me.lblAPISite.Text = "API Site:"
        '
        'lblAPIHostUserId
        '
        Me.lblAPIHostUserId.AutoSize = True
        Me.lblAPIHostUserId.Location = New System.Drawing.Point(13, 87)
        Me.lblAPIHostUserId.Name = "lblAPIHostUserId"
        Me.lblAPIHostUserId.Size = New System.Drawing.Size(91, 13)
        Me.lblAPIHostUserId.TabIndex = 5
        Me.lblAPIHostUserId.Text = "API Host User ID:"
        '
        'txtAPISite
        '
        Me.txtAPISite.Location = New System.Drawing.Point(110, 6)
        Me.txtAPISite.Name = "txtAPISite"
        Me.txtAPISite.Size = New System.Drawing.Size(261, 20)
        Me.txtAPISite.TabIndex = 0
        '
        'txtAPIKey
        '
        Me.txtAPIKey.Location = New System.Drawing.Point(110, 32)
        Me.txtAPIKey.Name = "txtAPIKey"
        Me.txtAPIKey.Size = New System.Drawing.Size(261, 20)
        Me.txtAPIKey.TabIndex = 1
        '
        'txtAPISecret
        '
        Me.txtAPISecret.Location = New System.Drawing.Point(110, 58)
        Me.txtAPISecret.Name = "txtAPISecret"
        Me.txtAPISecret.Size = New System.Drawing.Size(261, 20)
        Me.txtAPISecret.TabIndex = 2
        Me.txtAPISecret.UseSystemPasswordChar = True
        '
        'txtAPIHostUserId
        '
        Me.txtAPIHostUserId.Location = New System.Drawing.Point(110, 84)
        Me.txtAPIHostUserId.Name = "txtAPIHostUserId"
        Me.txtAPIHostUserId.Size = New System.Drawing.Size(261, 20)
        Me.txtAPIHostUserId.TabIndex = 3
        '
        'txtSDKSecret
        '
        Me.txtSDKSecret.Location = New System.Drawing.Point(110, 136)
        Me.txtSDKSecret.Name = "txtSDKSecret"
        Me.txtSDKSecret.Size = New System.Drawing.Size(261, 20)
        Me.txtSDKSecret.TabIndex = 8
        Me.txtSDKSecret.UseSystemPasswordChar = True
        '
        'txtSDKKey
        '
        Me.txtSDKKey.Location = New System.Drawing.Point(110, 110)
        Me.txtSDKKey.Name = "txtSDKKey"
        Me.txtSDKKey.Size = New System.Drawing.Size(261, 20)
        Me.txtSDKKey.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "SDK Secret:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "SDK Key:"
        '
        'chkAutoLaunchZoom
        '
        Me.chkAutoLaunchZoom.AutoSize = True
        Me.chkAutoLaunchZoom.Location = New System.Drawing.Point(12, 202)
        Me.chkAutoLaunchZoom.Name = "chkAutoLaunchZoom"
        Me.chkAutoLaunchZoom.Size = New System.Drawing.Size(177, 17)
        Me.chkAutoLaunchZoom.TabIndex = 10
        Me.chkAutoLaunchZoom.Text = "Auto Launch Zoom On Connect"
        Me.chkAutoLaunchZoom.UseVisualStyleBackColor = True
        '
        'chkAutoLaunchZoomSpeedCondition
        '
        Me.chkAutoLaunchZoomSpeedCondition.AutoSize = True
        Me.chkAutoLaunchZoomSpeedCondition.Location = New System.Drawing.Point(12, 225)
        Me.chkAutoLaunchZoomSpeedCondition.Name = "chkAutoLaunchZoomSpeedCondition"
        Me.chkAutoLaunchZoomSpeedCondition.Size = New System.Drawing.Size(174, 17)
        Me.chkAutoLaunchZoomSpeedCondition.TabIndex = 11
        Me.chkAutoLaunchZoomSpeedCondition.Text = "Auto Launch ONLY if speed >="
        Me.chkAutoLaunchZoomSpeedCondition.UseVisualStyleBackColor = True
        '
        'txtZoomAutoLaunchSpeed
        '
        Me.txtZoomAutoLaunchSpeed.Location = New System.Drawing.Point(181, 223)
        Me.txtZoomAutoLaunchSpeed.Name = "txtZoomAutoLaunchSpeed"
        Me.txtZoomAutoLaunchSpeed.Size = New System.Drawing.Size(43, 20)
        Me.txtZoomAutoLaunchSpeed.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(224, 226)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "KB"
        '
        'txtAccountId
        '
        Me.txtAccountId.Location = New System.Drawing.Point(110, 162)
        Me.txtAccountId.Name = "txtAccountId"
        Me.txtAccountId.Size = New System.Drawing.Size(261, 20)
        Me.txtAccountId.TabIndex = 14
        Me.txtAccountId.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Account ID:"
        '
        'frmZoomConfig
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(378, 286)
        Me.Controls.Add(Me.txtAccountId)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtZoomAutoLaunchSpeed)
        Me.Controls.Add(Me.chkAutoLaunchZoomSpeedCondition)
        Me.Controls.Add(Me.chkAutoLaunchZoom)
        Me.Controls.Add(Me.txtSDKSecret)
        Me.Controls.Add(Me.txtSDKKey)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAPIHostUserId)
        Me.Controls.Add(Me.txtAPISecret)
        Me.Controls.Add(Me.txtAPIKey)
        Me.Controls.Add(Me.txtAPISite)
        Me.Controls.Add(Me.lblAPIHostUserId)
        Me.Controls.Add(Me.lblAPISite)
        Me.Controls.Add(Me.lblAPISecret)
        Me.Controls.Add(Me.lblAPIKey)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZoomConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zoom Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblAPIKey As System.Windows.Forms.Label
    Friend WithEvents lblAPISecret As System.Windows.Forms.Label
    Friend WithEvents lblAPISite As System.Windows.Forms.Label
    Friend WithEvents lblAPIHostUserId As System.Windows.Forms.Label
    Friend WithEvents txtAPISite As System.Windows.Forms.TextBox
    Friend WithEvents txtAPIKey As System.Windows.Forms.TextBox
    Friend WithEvents txtAPISecret As System.Windows.Forms.TextBox
    Friend WithEvents txtAPIHostUserId As System.Windows.Forms.TextBox
    Friend WithEvents txtSDKSecret As System.Windows.Forms.TextBox
    Friend WithEvents txtSDKKey As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkAutoLaunchZoom As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLaunchZoomSpeedCondition As System.Windows.Forms.CheckBox
    Friend WithEvents txtZoomAutoLaunchSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAccountId As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
