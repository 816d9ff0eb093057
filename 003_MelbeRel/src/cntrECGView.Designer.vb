<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntrECGView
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
        Me.components = New System.ComponentModel.Container()
        Me.TimerWaveRecord = New System.Windows.Forms.Timer(Me.components)
        Me.btnFreeze = New System.Windows.Forms.Button()
        Me.btnRecord = New System.Windows.Forms.Button()
        Me.rbV1 = New System.Windows.Forms.RadioButton()
        Me.rbVR = New System.Windows.Forms.RadioButton()
        Me.rbVF = New System.Windows.Forms.RadioButton()
        Me.rbVL = New System.Windows.Forms.RadioButton()
        Me.rbIII = New System.Windows.Forms.RadioButton()
        Me.rbII = New System.Windows.Forms.RadioButton()
        Me.rbI = New System.Windows.Forms.RadioButton()
        Me.pbView = New System.Windows.Forms.PictureBox()
        CType(Me.pbView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerWaveRecord
        '
        Me.TimerWaveRecord.Interval = 15000
        '
        'btnFreeze
        '
        Me.btnFreeze.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFreeze.Location = New System.Drawing.Point(48, 220)
        Me.btnFreeze.Name = "btnFreeze"
        Me.btnFreeze.Size = New System.Drawing.Size(112, 24)
        Me.btnFreeze.TabIndex = 79
        Me.btnFreeze.Text = "Freeze ECG"
        Me.btnFreeze.UseVisualStyleBackColor = True
        '
        'btnRecord
        '
        Me.btnRecord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRecord.Enabled = False
        Me.btnRecord.Location = New System.Drawing.Point(182, 220)
        Me.btnRecord.Name = "btnRecord"
        Me.btnRecord.Size = New System.Drawing.Size(112, 24)
        Me.btnRecord.TabIndex = 78
        Me.btnRecord.Text = "Record  ECG"
        Me.btnRecord.UseVisualStyleBackColor = True
        '
        'rbV1
        '
        Me.rbV1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbV1.BackColor = System.Drawing.SystemColors.Control
        Me.rbV1.Enabled = False
        Me.rbV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbV1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbV1.Location = New System.Drawing.Point(6, 161)
        Me.rbV1.Name = "rbV1"
        Me.rbV1.Size = New System.Drawing.Size(36, 20)
        Me.rbV1.TabIndex = 77
        Me.rbV1.Text = "V1"
        Me.rbV1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbV1.UseVisualStyleBackColor = True
        '
        'rbVR
        '
        Me.rbVR.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbVR.BackColor = System.Drawing.SystemColors.Control
        Me.rbVR.Enabled = False
        Me.rbVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbVR.Location = New System.Drawing.Point(6, 137)
        Me.rbVR.Name = "rbVR"
        Me.rbVR.Size = New System.Drawing.Size(36, 20)
        Me.rbVR.TabIndex = 76
        Me.rbVR.Text = "VR"
        Me.rbVR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbVR.UseVisualStyleBackColor = True
        '
        'rbVF
        '
        Me.rbVF.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbVF.BackColor = System.Drawing.SystemColors.Control
        Me.rbVF.Enabled = False
        Me.rbVF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbVF.Location = New System.Drawing.Point(6, 113)
        Me.rbVF.Name = "rbVF"
        Me.rbVF.Size = New System.Drawing.Size(36, 20)
        Me.rbVF.TabIndex = 75
        Me.rbVF.Text = "VF"
        Me.rbVF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbVF.UseVisualStyleBackColor = True
        '
        'rbVL
        '
        Me.rbVL.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbVL.BackColor = System.Drawing.SystemColors.Control
        Me.rbVL.Enabled = False
        Me.rbVL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbVL.Location = New System.Drawing.Point(6, 89)
        Me.rbVL.Name = "rbVL"
        Me.rbVL.Size = New System.Drawing.Size(36, 20)
        Me.rbVL.TabIndex = 74
        Me.rbVL.Text = "VL"
        Me.rbVL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbVL.UseVisualStyleBackColor = True
        '
        'rbIII
        '
        Me.rbIII.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbIII.BackColor = System.Drawing.SystemColors.Control
        Me.rbIII.Enabled = False
        Me.rbIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbIII.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbIII.Location = New System.Drawing.Point(6, 65)
        Me.rbIII.Name = "rbIII"
        Me.rbIII.Size = New System.Drawing.Size(36, 20)
        Me.rbIII.TabIndex = 73
        Me.rbIII.Text = "III"
        Me.rbIII.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbIII.UseVisualStyleBackColor = True
        '
        'rbII
        '
        Me.rbII.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbII.BackColor = System.Drawing.SystemColors.Control
        Me.rbII.Enabled = False
        Me.rbII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbII.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbII.Location = New System.Drawing.Point(6, 41)
        Me.rbII.Name = "rbII"
        Me.rbII.Size = New System.Drawing.Size(36, 20)
        Me.rbII.TabIndex = 72
        Me.rbII.Text = "II"
        Me.rbII.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbII.UseVisualStyleBackColor = True
        '
        'rbI
        '
        Me.rbI.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbI.Enabled = False
        Me.rbI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbI.Location = New System.Drawing.Point(6, 17)
        Me.rbI.Name = "rbI"
        Me.rbI.Size = New System.Drawing.Size(36, 20)
        Me.rbI.TabIndex = 71
        Me.rbI.Text = "I"
        Me.rbI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbI.UseVisualStyleBackColor = True
        '
        'pbView
        '
        Me.pbView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbView.BackColor = System.Drawing.Color.Black
        Me.pbView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbView.Location = New System.Drawing.Point(48, 17)
        Me.pbView.Name = "pbView"
        Me.pbView.Size = New System.Drawing.Size(628, 197)
        Me.pbView.TabIndex = 81
        Me.pbView.TabStop = False
        '
        'cntrECGView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnFreeze)
        Me.Controls.Add(Me.btnRecord)
        Me.Controls.Add(Me.rbV1)
        Me.Controls.Add(Me.rbVR)
        Me.Controls.Add(Me.rbVF)
        Me.Controls.Add(Me.rbVL)
        Me.Controls.Add(Me.rbIII)
        Me.Controls.Add(Me.rbII)
        Me.Controls.Add(Me.rbI)
        Me.Controls.Add(Me.pbView)
        Me.Name = "cntrECGView"
        Me.Size = New System.Drawing.Size(682, 261)
        CType(Me.pbView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerWaveRecord As System.Windows.Forms.Timer
    Friend WithEvents btnFreeze As System.Windows.Forms.Button
    Friend WithEvents btnRecord As System.Windows.Forms.Button
    Friend WithEvents rbV1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbVR As System.Windows.Forms.RadioButton
    Friend WithEvents rbVF As System.Windows.Forms.RadioButton
    Friend WithEvents rbVL As System.Windows.Forms.RadioButton
    Friend WithEvents rbIII As System.Windows.Forms.RadioButton
    Friend WithEvents rbII As System.Windows.Forms.RadioButton
    Friend WithEvents rbI As System.Windows.Forms.RadioButton
    Friend WithEvents pbView As System.Windows.Forms.PictureBox
End Class
