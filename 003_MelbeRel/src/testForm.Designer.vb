<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class testForm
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
        Me.CntrlWiFiDialUpDecision1 = New MelbeRel.cntrlWiFiDialUpDecision
        Me.SuspendLayout()
        '
        'CntrlWiFiDialUpDecision1
        '
        Me.CntrlWiFiDialUpDecision1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CntrlWiFiDialUpDecision1.Location = New System.Drawing.Point(0, 0)
        Me.CntrlWiFiDialUpDecision1.Name = "CntrlWiFiDialUpDecision1"
        Me.CntrlWiFiDialUpDecision1.Size = New System.Drawing.Size(693, 381)
        Me.CntrlWiFiDialUpDecision1.TabIndex = 0
        '
        'testForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(693, 381)
        Me.Controls.Add(Me.CntrlWiFiDialUpDecision1)
        Me.Name = "testForm"
        Me.Text = "testForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CntrlWiFiDialUpDecision1 As MelbeRel.cntrlWiFiDialUpDecision
End Class
