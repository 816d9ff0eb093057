<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVPBSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblNIBPPr = New System.Windows.Forms.Label
        Me.tbPress = New System.Windows.Forms.TrackBar
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rbNIBPNeonatal = New System.Windows.Forms.RadioButton
        Me.rbNIBPChild = New System.Windows.Forms.RadioButton
        Me.rbNIBPAdult = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbMGOFF = New System.Windows.Forms.RadioButton
        Me.rbMG35 = New System.Windows.Forms.RadioButton
        Me.rbMG25 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbNFOFF = New System.Windows.Forms.RadioButton
        Me.rbNF60 = New System.Windows.Forms.RadioButton
        Me.rbNF50 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbBL60 = New System.Windows.Forms.RadioButton
        Me.rbBLOFF = New System.Windows.Forms.RadioButton
        Me.rbBL30 = New System.Windows.Forms.RadioButton
        Me.rbBL15 = New System.Windows.Forms.RadioButton
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.rbARTFOFF = New System.Windows.Forms.RadioButton
        Me.rbARTFSensitiv = New System.Windows.Forms.RadioButton
        Me.rbARTFNormal = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.rbECGNeonatal = New System.Windows.Forms.RadioButton
        Me.rbECGAdult = New System.Windows.Forms.RadioButton
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.tbPress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Location = New System.Drawing.Point(156, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(320, 180)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "NIBP"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblNIBPPr)
        Me.GroupBox6.Controls.Add(Me.tbPress)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 110)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(308, 64)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Initial Pressure"
        '
        'lblNIBPPr
        '
        Me.lblNIBPPr.Location = New System.Drawing.Point(15, 42)
        Me.lblNIBPPr.Name = "lblNIBPPr"
        Me.lblNIBPPr.Size = New System.Drawing.Size(81, 17)
        Me.lblNIBPPr.TabIndex = 1
        Me.lblNIBPPr.Text = "000"
        '
        'tbPress
        '
        Me.tbPress.AutoSize = False
        Me.tbPress.LargeChange = 50
        Me.tbPress.Location = New System.Drawing.Point(5, 19)
        Me.tbPress.Maximum = 300
        Me.tbPress.Minimum = 50
        Me.tbPress.Name = "tbPress"
        Me.tbPress.Size = New System.Drawing.Size(297, 19)
        Me.tbPress.SmallChange = 10
        Me.tbPress.TabIndex = 0
        Me.tbPress.TickFrequency = 50
        Me.tbPress.Value = 150
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbNIBPNeonatal)
        Me.GroupBox5.Controls.Add(Me.rbNIBPChild)
        Me.GroupBox5.Controls.Add(Me.rbNIBPAdult)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(82, 85)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Patient Type"
        '
        'rbNIBPNeonatal
        '
        Me.rbNIBPNeonatal.AutoSize = True
        Me.rbNIBPNeonatal.Location = New System.Drawing.Point(6, 62)
        Me.rbNIBPNeonatal.Name = "rbNIBPNeonatal"
        Me.rbNIBPNeonatal.Size = New System.Drawing.Size(68, 17)
        Me.rbNIBPNeonatal.TabIndex = 5
        Me.rbNIBPNeonatal.TabStop = True
        Me.rbNIBPNeonatal.Text = "Neonatal"
        Me.rbNIBPNeonatal.UseVisualStyleBackColor = True
        '
        'rbNIBPChild
        '
        Me.rbNIBPChild.AutoSize = True
        Me.rbNIBPChild.Location = New System.Drawing.Point(6, 40)
        Me.rbNIBPChild.Name = "rbNIBPChild"
        Me.rbNIBPChild.Size = New System.Drawing.Size(48, 17)
        Me.rbNIBPChild.TabIndex = 4
        Me.rbNIBPChild.TabStop = True
        Me.rbNIBPChild.Text = "Child"
        Me.rbNIBPChild.UseVisualStyleBackColor = True
        '
        'rbNIBPAdult
        '
        Me.rbNIBPAdult.AutoSize = True
        Me.rbNIBPAdult.Location = New System.Drawing.Point(6, 19)
        Me.rbNIBPAdult.Name = "rbNIBPAdult"
        Me.rbNIBPAdult.Size = New System.Drawing.Size(49, 17)
        Me.rbNIBPAdult.TabIndex = 3
        Me.rbNIBPAdult.TabStop = True
        Me.rbNIBPAdult.Text = "Adult"
        Me.rbNIBPAdult.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox2)
        Me.GroupBox7.Controls.Add(Me.GroupBox1)
        Me.GroupBox7.Controls.Add(Me.GroupBox3)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 23)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(127, 329)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "ECG Baseline Filter"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbMGOFF)
        Me.GroupBox2.Controls.Add(Me.rbMG35)
        Me.GroupBox2.Controls.Add(Me.rbMG25)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 110)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(110, 91)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Myogramm Filter"
        '
        'rbMGOFF
        '
        Me.rbMGOFF.AutoSize = True
        Me.rbMGOFF.Location = New System.Drawing.Point(6, 62)
        Me.rbMGOFF.Name = "rbMGOFF"
        Me.rbMGOFF.Size = New System.Drawing.Size(64, 17)
        Me.rbMGOFF.TabIndex = 5
        Me.rbMGOFF.TabStop = True
        Me.rbMGOFF.Text = "Filter Off"
        Me.rbMGOFF.UseVisualStyleBackColor = True
        '
        'rbMG35
        '
        Me.rbMG35.AutoSize = True
        Me.rbMG35.Location = New System.Drawing.Point(6, 40)
        Me.rbMG35.Name = "rbMG35"
        Me.rbMG35.Size = New System.Drawing.Size(78, 17)
        Me.rbMG35.TabIndex = 4
        Me.rbMG35.TabStop = True
        Me.rbMG35.Text = "Filter 35 Hz"
        Me.rbMG35.UseVisualStyleBackColor = True
        '
        'rbMG25
        '
        Me.rbMG25.AutoSize = True
        Me.rbMG25.Location = New System.Drawing.Point(6, 19)
        Me.rbMG25.Name = "rbMG25"
        Me.rbMG25.Size = New System.Drawing.Size(78, 17)
        Me.rbMG25.TabIndex = 3
        Me.rbMG25.TabStop = True
        Me.rbMG25.Text = "Filter 25 Hz"
        Me.rbMG25.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbNFOFF)
        Me.GroupBox1.Controls.Add(Me.rbNF60)
        Me.GroupBox1.Controls.Add(Me.rbNF50)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(110, 85)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Notch Filter"
        '
        'rbNFOFF
        '
        Me.rbNFOFF.AutoSize = True
        Me.rbNFOFF.Location = New System.Drawing.Point(6, 62)
        Me.rbNFOFF.Name = "rbNFOFF"
        Me.rbNFOFF.Size = New System.Drawing.Size(64, 17)
        Me.rbNFOFF.TabIndex = 2
        Me.rbNFOFF.TabStop = True
        Me.rbNFOFF.Text = "Filter Off"
        Me.rbNFOFF.UseVisualStyleBackColor = True
        '
        'rbNF60
        '
        Me.rbNF60.AutoSize = True
        Me.rbNF60.Location = New System.Drawing.Point(6, 40)
        Me.rbNF60.Name = "rbNF60"
        Me.rbNF60.Size = New System.Drawing.Size(78, 17)
        Me.rbNF60.TabIndex = 1
        Me.rbNF60.TabStop = True
        Me.rbNF60.Text = "Filter 60 Hz"
        Me.rbNF60.UseVisualStyleBackColor = True
        '
        'rbNF50
        '
        Me.rbNF50.AutoSize = True
        Me.rbNF50.Location = New System.Drawing.Point(6, 19)
        Me.rbNF50.Name = "rbNF50"
        Me.rbNF50.Size = New System.Drawing.Size(78, 17)
        Me.rbNF50.TabIndex = 0
        Me.rbNF50.TabStop = True
        Me.rbNF50.Text = "Filter 50 Hz"
        Me.rbNF50.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbBL60)
        Me.GroupBox3.Controls.Add(Me.rbBLOFF)
        Me.GroupBox3.Controls.Add(Me.rbBL30)
        Me.GroupBox3.Controls.Add(Me.rbBL15)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 207)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(110, 105)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Baseline Filter"
        '
        'rbBL60
        '
        Me.rbBL60.AutoSize = True
        Me.rbBL60.Location = New System.Drawing.Point(6, 59)
        Me.rbBL60.Name = "rbBL60"
        Me.rbBL60.Size = New System.Drawing.Size(78, 17)
        Me.rbBL60.TabIndex = 6
        Me.rbBL60.TabStop = True
        Me.rbBL60.Text = "Filter 60 Hz"
        Me.rbBL60.UseVisualStyleBackColor = True
        '
        'rbBLOFF
        '
        Me.rbBLOFF.AutoSize = True
        Me.rbBLOFF.Location = New System.Drawing.Point(6, 82)
        Me.rbBLOFF.Name = "rbBLOFF"
        Me.rbBLOFF.Size = New System.Drawing.Size(64, 17)
        Me.rbBLOFF.TabIndex = 5
        Me.rbBLOFF.TabStop = True
        Me.rbBLOFF.Text = "Filter Off"
        Me.rbBLOFF.UseVisualStyleBackColor = True
        '
        'rbBL30
        '
        Me.rbBL30.AutoSize = True
        Me.rbBL30.Location = New System.Drawing.Point(6, 40)
        Me.rbBL30.Name = "rbBL30"
        Me.rbBL30.Size = New System.Drawing.Size(78, 17)
        Me.rbBL30.TabIndex = 4
        Me.rbBL30.TabStop = True
        Me.rbBL30.Text = "Filter 30 Hz"
        Me.rbBL30.UseVisualStyleBackColor = True
        '
        'rbBL15
        '
        Me.rbBL15.AutoSize = True
        Me.rbBL15.Location = New System.Drawing.Point(6, 19)
        Me.rbBL15.Name = "rbBL15"
        Me.rbBL15.Size = New System.Drawing.Size(78, 17)
        Me.rbBL15.TabIndex = 3
        Me.rbBL15.TabStop = True
        Me.rbBL15.Text = "Filter 15 Hz"
        Me.rbBL15.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(376, 331)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(98, 33)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox10)
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Location = New System.Drawing.Point(157, 203)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(234, 125)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ECG"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rbARTFOFF)
        Me.GroupBox10.Controls.Add(Me.rbARTFSensitiv)
        Me.GroupBox10.Controls.Add(Me.rbARTFNormal)
        Me.GroupBox10.Location = New System.Drawing.Point(93, 19)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(131, 85)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Artefact level detection"
        '
        'rbARTFOFF
        '
        Me.rbARTFOFF.AutoSize = True
        Me.rbARTFOFF.Location = New System.Drawing.Point(6, 62)
        Me.rbARTFOFF.Name = "rbARTFOFF"
        Me.rbARTFOFF.Size = New System.Drawing.Size(45, 17)
        Me.rbARTFOFF.TabIndex = 5
        Me.rbARTFOFF.TabStop = True
        Me.rbARTFOFF.Text = "OFF"
        Me.rbARTFOFF.UseVisualStyleBackColor = True
        '
        'rbARTFSensitiv
        '
        Me.rbARTFSensitiv.AutoSize = True
        Me.rbARTFSensitiv.Location = New System.Drawing.Point(6, 40)
        Me.rbARTFSensitiv.Name = "rbARTFSensitiv"
        Me.rbARTFSensitiv.Size = New System.Drawing.Size(62, 17)
        Me.rbARTFSensitiv.TabIndex = 4
        Me.rbARTFSensitiv.TabStop = True
        Me.rbARTFSensitiv.Text = "Sensitiv"
        Me.rbARTFSensitiv.UseVisualStyleBackColor = True
        '
        'rbARTFNormal
        '
        Me.rbARTFNormal.AutoSize = True
        Me.rbARTFNormal.Location = New System.Drawing.Point(6, 19)
        Me.rbARTFNormal.Name = "rbARTFNormal"
        Me.rbARTFNormal.Size = New System.Drawing.Size(58, 17)
        Me.rbARTFNormal.TabIndex = 3
        Me.rbARTFNormal.TabStop = True
        Me.rbARTFNormal.Text = "Normal"
        Me.rbARTFNormal.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rbECGNeonatal)
        Me.GroupBox9.Controls.Add(Me.rbECGAdult)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(81, 65)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Patient Type"
        '
        'rbECGNeonatal
        '
        Me.rbECGNeonatal.AutoSize = True
        Me.rbECGNeonatal.Location = New System.Drawing.Point(6, 40)
        Me.rbECGNeonatal.Name = "rbECGNeonatal"
        Me.rbECGNeonatal.Size = New System.Drawing.Size(68, 17)
        Me.rbECGNeonatal.TabIndex = 5
        Me.rbECGNeonatal.TabStop = True
        Me.rbECGNeonatal.Text = "Neonatal"
        Me.rbECGNeonatal.UseVisualStyleBackColor = True
        '
        'rbECGAdult
        '
        Me.rbECGAdult.AutoSize = True
        Me.rbECGAdult.Location = New System.Drawing.Point(6, 19)
        Me.rbECGAdult.Name = "rbECGAdult"
        Me.rbECGAdult.Size = New System.Drawing.Size(49, 17)
        Me.rbECGAdult.TabIndex = 3
        Me.rbECGAdult.TabStop = True
        Me.rbECGAdult.Text = "Adult"
        Me.rbECGAdult.UseVisualStyleBackColor = True
        '
        'frmVPBSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 376)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVPBSettings"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VPB Settings"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.tbPress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbNFOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbNF60 As System.Windows.Forms.RadioButton
    Friend WithEvents rbNF50 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbPress As System.Windows.Forms.TrackBar
    Friend WithEvents rbNIBPNeonatal As System.Windows.Forms.RadioButton
    Friend WithEvents rbNIBPChild As System.Windows.Forms.RadioButton
    Friend WithEvents rbNIBPAdult As System.Windows.Forms.RadioButton
    Friend WithEvents rbMGOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbMG35 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMG25 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBL60 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBLOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbBL30 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBL15 As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblNIBPPr As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents rbARTFOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbARTFSensitiv As System.Windows.Forms.RadioButton
    Friend WithEvents rbARTFNormal As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents rbECGNeonatal As System.Windows.Forms.RadioButton
    Friend WithEvents rbECGAdult As System.Windows.Forms.RadioButton
End Class
