<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntrlWiFiDialUpDecision
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMsg = New System.Windows.Forms.Label
        Me.btnDialup = New System.Windows.Forms.Button
        Me.btnWiFi = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblMsg)
        Me.Panel1.Controls.Add(Me.btnDialup)
        Me.Panel1.Controls.Add(Me.btnWiFi)
        Me.Panel1.Location = New System.Drawing.Point(19, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(370, 138)
        Me.Panel1.TabIndex = 3
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold)
        Me.lblMsg.Location = New System.Drawing.Point(26, 10)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(310, 44)
        Me.lblMsg.TabIndex = 5
        Me.lblMsg.Text = "Connect using..."
        '
        'btnDialup
        '
        Me.btnDialup.BackgroundImage = My.Resources.Resources.DialChoiceNormal102x62
        Me.btnDialup.Location = New System.Drawing.Point(216, 60)
        Me.btnDialup.Name = "btnDialup"
        Me.btnDialup.Size = New System.Drawing.Size(102, 62)
        Me.btnDialup.TabIndex = 4
        Me.btnDialup.UseVisualStyleBackColor = True
        '
        'btnWiFi
        '
        Me.btnWiFi.BackgroundImage = My.Resources.Resources.WiFiChoiceNormal102x62
        Me.btnWiFi.Location = New System.Drawing.Point(47, 60)
        Me.btnWiFi.Name = "btnWiFi"
        Me.btnWiFi.Size = New System.Drawing.Size(102, 62)
        Me.btnWiFi.TabIndex = 3
        Me.btnWiFi.UseVisualStyleBackColor = True
        '
        'cntrlWiFiDialUpDecision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "cntrlWiFiDialUpDecision"
        Me.Size = New System.Drawing.Size(410, 175)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnDialup As System.Windows.Forms.Button
    Friend WithEvents btnWiFi As System.Windows.Forms.Button

End Class
