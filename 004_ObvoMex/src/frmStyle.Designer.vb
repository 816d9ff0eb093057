<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStyle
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.rbKiosk = New System.Windows.Forms.RadioButton
        Me.rbWindowFullScreen = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbAlarm = New System.Windows.Forms.CheckBox
        Me.cbQuestion = New System.Windows.Forms.CheckBox
        Me.cbVitalSession = New System.Windows.Forms.CheckBox
        Me.rbWindowNormal = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstLanguage = New System.Windows.Forms.ComboBox
        Me.chkEnECGView = New System.Windows.Forms.CheckBox
        Me.rbWindowSteth = New System.Windows.Forms.RadioButton
        Me.chkAutoConnect = New System.Windows.Forms.CheckBox
        Me.chkStandalone = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtWebPopoutURL = New System.Windows.Forms.TextBox
        Me.chkEnWiFi = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(288, 224)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'rbKiosk
        '
        Me.rbKiosk.AutoSize = True
        Me.rbKiosk.Location = New System.Drawing.Point(12, 12)
        Me.rbKiosk.Name = "rbKiosk"
        Me.rbKiosk.Size = New System.Drawing.Size(51, 17)
        Me.rbKiosk.TabIndex = 1
        Me.rbKiosk.TabStop = True
        Me.rbKiosk.Text = "Kiosk"
        Me.rbKiosk.UseVisualStyleBackColor = True
        '
        'rbWindowFullScreen
        '
        Me.rbWindowFullScreen.AutoSize = True
        Me.rbWindowFullScreen.Location = New System.Drawing.Point(12, 35)
        Me.rbWindowFullScreen.Name = "rbWindowFullScreen"
        Me.rbWindowFullScreen.Size = New System.Drawing.Size(126, 17)
        Me.rbWindowFullScreen.TabIndex = 2
        Me.rbWindowFullScreen.TabStop = True
        Me.rbWindowFullScreen.Text = "Window (Full Screen)"
        Me.rbWindowFullScreen.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbAlarm)
        Me.GroupBox1.Controls.Add(Me.cbQuestion)
        Me.GroupBox1.Controls.Add(Me.cbVitalSession)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(168, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(256, 56)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tool Bar"
        '
        'cbAlarm
        '
        Me.cbAlarm.AutoSize = True
        Me.cbAlarm.Location = New System.Drawing.Point(194, 24)
        Me.cbAlarm.Name = "cbAlarm"
        Me.cbAlarm.Size = New System.Drawing.Size(52, 17)
        Me.cbAlarm.TabIndex = 6
        Me.cbAlarm.Text = "Alarm"
        Me.cbAlarm.UseVisualStyleBackColor = True
        '
        'cbQuestion
        '
        Me.cbQuestion.AutoSize = True
        Me.cbQuestion.Location = New System.Drawing.Point(109, 24)
        Me.cbQuestion.Name = "cbQuestion"
        Me.cbQuestion.Size = New System.Drawing.Size(68, 17)
        Me.cbQuestion.TabIndex = 5
        Me.cbQuestion.Text = "Question"
        Me.cbQuestion.UseVisualStyleBackColor = True
        '
        'cbVitalSession
        '
        Me.cbVitalSession.AutoSize = True
        Me.cbVitalSession.Location = New System.Drawing.Point(6, 24)
        Me.cbVitalSession.Name = "cbVitalSession"
        Me.cbVitalSession.Size = New System.Drawing.Size(83, 17)
        Me.cbVitalSession.TabIndex = 4
        Me.cbVitalSession.Text = "VitalSession"
        Me.cbVitalSession.UseVisualStyleBackColor = True
        '
        'rbWindowNormal
        '
        Me.rbWindowNormal.AutoSize = True
        Me.rbWindowNormal.Location = New System.Drawing.Point(12, 58)
        Me.rbWindowNormal.Name = "rbWindowNormal"
        Me.rbWindowNormal.Size = New System.Drawing.Size(106, 17)
        Me.rbWindowNormal.TabIndex = 5
        Me.rbWindowNormal.TabStop = True
        Me.rbWindowNormal.Text = "Window (Normal)"
        Me.rbWindowNormal.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Language:"
        '
        'lstLanguage
        '
        Me.lstLanguage.DisplayMember = "Text"
        Me.lstLanguage.FormattingEnabled = True
        Me.lstLanguage.Location = New System.Drawing.Point(74, 141)
        Me.lstLanguage.Name = "lstLanguage"
        Me.lstLanguage.Size = New System.Drawing.Size(121, 21)
        Me.lstLanguage.TabIndex = 7
        '
        'chkEnECGView
        '
        Me.chkEnECGView.AutoSize = True
        Me.chkEnECGView.Location = New System.Drawing.Point(291, 130)
        Me.chkEnECGView.Name = "chkEnECGView"
        Me.chkEnECGView.Size = New System.Drawing.Size(139, 17)
        Me.chkEnECGView.TabIndex = 8
        Me.chkEnECGView.Text = "Enable Local ECG View"
        Me.chkEnECGView.UseVisualStyleBackColor = True
        '
        'rbWindowSteth
        '
        Me.rbWindowSteth.AutoSize = True
        Me.rbWindowSteth.Location = New System.Drawing.Point(12, 81)
        Me.rbWindowSteth.Name = "rbWindowSteth"
        Me.rbWindowSteth.Size = New System.Drawing.Size(98, 17)
        Me.rbWindowSteth.TabIndex = 9
        Me.rbWindowSteth.TabStop = True
        Me.rbWindowSteth.Text = "Window (Steth)"
        Me.rbWindowSteth.UseVisualStyleBackColor = True
        '
        'chkAutoConnect
        '
        Me.chkAutoConnect.AutoSize = True
        Me.chkAutoConnect.Location = New System.Drawing.Point(291, 107)
        Me.chkAutoConnect.Name = "chkAutoConnect"
        Me.chkAutoConnect.Size = New System.Drawing.Size(147, 17)
        Me.chkAutoConnect.TabIndex = 10
        Me.chkAutoConnect.Text = "Auto Connect On Launch"
        Me.chkAutoConnect.UseVisualStyleBackColor = True
        '
        'chkStandalone
        '
        Me.chkStandalone.AutoSize = True
        Me.chkStandalone.Location = New System.Drawing.Point(291, 84)
        Me.chkStandalone.Name = "chkStandalone"
        Me.chkStandalone.Size = New System.Drawing.Size(110, 17)
        Me.chkStandalone.TabIndex = 11
        Me.chkStandalone.Text = "Standalone Mode"
        Me.chkStandalone.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Web Popout Address:"
        '
        'txtWebPopoutURL
        '
        Me.txtWebPopoutURL.Location = New System.Drawing.Point(126, 185)
        Me.txtWebPopoutURL.Name = "txtWebPopoutURL"
        Me.txtWebPopoutURL.Size = New System.Drawing.Size(308, 20)
        Me.txtWebPopoutURL.TabIndex = 13
        '
        'chkEnWiFi
        '
        Me.chkEnWiFi.AutoSize = True
        Me.chkEnWiFi.Location = New System.Drawing.Point(291, 152)
        Me.chkEnWiFi.Name = "chkEnWiFi"
        Me.chkEnWiFi.Size = New System.Drawing.Size(148, 17)
        Me.chkEnWiFi.TabIndex = 14
        Me.chkEnWiFi.Text = "Enable WiFi Configuration"
        Me.chkEnWiFi.UseVisualStyleBackColor = True
        '
        'frmStyle
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(446, 265)
        Me.Controls.Add(Me.chkEnWiFi)
        Me.Controls.Add(Me.txtWebPopoutURL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkStandalone)
        Me.Controls.Add(Me.chkAutoConnect)
        Me.Controls.Add(Me.rbWindowSteth)
        Me.Controls.Add(Me.chkEnECGView)
        Me.Controls.Add(Me.lstLanguage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbWindowNormal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.rbWindowFullScreen)
        Me.Controls.Add(Me.rbKiosk)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStyle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Style Setup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents rbKiosk As System.Windows.Forms.RadioButton
    Friend WithEvents rbWindowFullScreen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents cbQuestion As System.Windows.Forms.CheckBox
    Friend WithEvents cbVitalSession As System.Windows.Forms.CheckBox
    Friend WithEvents rbWindowNormal As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnECGView As System.Windows.Forms.CheckBox
    Friend WithEvents rbWindowSteth As System.Windows.Forms.RadioButton
    Friend WithEvents chkAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents chkStandalone As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWebPopoutURL As System.Windows.Forms.TextBox
    Friend WithEvents chkEnWiFi As System.Windows.Forms.CheckBox

End Class
