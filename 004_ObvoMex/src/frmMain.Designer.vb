<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbConnect = New System.Windows.Forms.ToolStripButton
        Me.tsbVitals = New System.Windows.Forms.ToolStripButton
        Me.TSBVideo = New System.Windows.Forms.ToolStripButton
        Me.TSBStyle = New System.Windows.Forms.ToolStripButton
        Me.tbsPhoneLogin = New System.Windows.Forms.ToolStripButton
        Me.SS = New System.Windows.Forms.StatusStrip
        Me.TSSLStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tspbMain = New System.Windows.Forms.ToolStripProgressBar
        Me.btnOK = New System.Windows.Forms.Button
        Me.lvPatients = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chVisibleID = New System.Windows.Forms.ColumnHeader
        Me.chCreated = New System.Windows.Forms.ColumnHeader
        Me.tsMain.SuspendLayout()
        Me.SS.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(64, 64)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbConnect, Me.tsbVitals, Me.TSBVideo, Me.TSBStyle, Me.tbsPhoneLogin})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(586, 69)
        Me.tsMain.TabIndex = 37
        '
        'tsbConnect
        '
        Me.tsbConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbConnect.Image = My.Resources.HealthResorce.connect_normal
        Me.tsbConnect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConnect.Name = "tsbConnect"
        Me.tsbConnect.Size = New System.Drawing.Size(144, 66)
        Me.tsbConnect.Text = "Connect"
        Me.tsbConnect.ToolTipText = "Login"
        '
        'tsbVitals
        '
        Me.tsbVitals.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVitals.Image = My.Resources.HealthResorce.config_vitals_normal
        Me.tsbVitals.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbVitals.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVitals.Name = "tsbVitals"
        Me.tsbVitals.Size = New System.Drawing.Size(120, 66)
        Me.tsbVitals.Text = "Vitals Setup"
        Me.tsbVitals.ToolTipText = "Vitals Setup"
        '
        'TSBVideo
        '
        Me.TSBVideo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBVideo.Image = My.Resources.HealthResorce.config_videoaudio_normal
        Me.TSBVideo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBVideo.Name = "TSBVideo"
        Me.TSBVideo.Size = New System.Drawing.Size(189, 66)
        Me.TSBVideo.Text = "Video/Audio Setup"
        '
        'TSBStyle
        '
        Me.TSBStyle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBStyle.Image = My.Resources.HealthResorce.style_normal
        Me.TSBStyle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBStyle.Name = "TSBStyle"
        Me.TSBStyle.Size = New System.Drawing.Size(114, 66)
        Me.TSBStyle.Text = "Style Setup"
        '
        'tbsPhoneLogin
        '
        Me.tbsPhoneLogin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbsPhoneLogin.Enabled = False
        Me.tbsPhoneLogin.Image = My.Resources.HealthResorce.config_access_normal
        Me.tbsPhoneLogin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbsPhoneLogin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbsPhoneLogin.Name = "tbsPhoneLogin"
        Me.tbsPhoneLogin.Size = New System.Drawing.Size(130, 66)
        Me.tbsPhoneLogin.Text = "Network Access Setup"
        Me.tbsPhoneLogin.ToolTipText = "Network Access Setup"
        Me.tbsPhoneLogin.Visible = False
        '
        'SS
        '
        Me.SS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSLStatus, Me.tspbMain})
        Me.SS.Location = New System.Drawing.Point(0, 386)
        Me.SS.Name = "SS"
        Me.SS.Size = New System.Drawing.Size(586, 22)
        Me.SS.TabIndex = 38
        '
        'TSSLStatus
        '
        Me.TSSLStatus.Name = "TSSLStatus"
        Me.TSSLStatus.Size = New System.Drawing.Size(469, 17)
        Me.TSSLStatus.Spring = True
        Me.TSSLStatus.Text = "OFF Line"
        Me.TSSLStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspbMain
        '
        Me.tspbMain.Name = "tspbMain"
        Me.tspbMain.Size = New System.Drawing.Size(100, 16)
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(484, 353)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 22)
        Me.btnOK.TabIndex = 41
        Me.btnOK.Text = "Select"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lvPatients
        '
        Me.lvPatients.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPatients.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chVisibleID, Me.chCreated})
        Me.lvPatients.FullRowSelect = True
        Me.lvPatients.GridLines = True
        Me.lvPatients.HideSelection = False
        Me.lvPatients.Location = New System.Drawing.Point(12, 76)
        Me.lvPatients.Name = "lvPatients"
        Me.lvPatients.Size = New System.Drawing.Size(562, 271)
        Me.lvPatients.TabIndex = 39
        Me.lvPatients.UseCompatibleStateImageBehavior = False
        Me.lvPatients.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 235
        '
        'chVisibleID
        '
        Me.chVisibleID.Text = "Visible ID"
        Me.chVisibleID.Width = 170
        '
        'chCreated
        '
        Me.chCreated.Text = "Created"
        Me.chCreated.Width = 107
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 408)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lvPatients)
        Me.Controls.Add(Me.SS)
        Me.Controls.Add(Me.tsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Setup"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.SS.ResumeLayout(False)
        Me.SS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVitals As System.Windows.Forms.ToolStripButton
    Friend WithEvents SS As System.Windows.Forms.StatusStrip
    Friend WithEvents TSSLStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lvPatients As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVisibleID As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCreated As System.Windows.Forms.ColumnHeader
    Friend WithEvents tspbMain As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TSBVideo As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBStyle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbsPhoneLogin As System.Windows.Forms.ToolStripButton
End Class
