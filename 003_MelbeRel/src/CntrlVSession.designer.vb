<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntrlVsession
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntrlVsession))
        Me.lblInfo = New System.Windows.Forms.Label
        Me.TimerWaveRecord = New System.Windows.Forms.Timer(Me.components)
        Me.PB = New System.Windows.Forms.ProgressBar
        Me.pbWait = New System.Windows.Forms.ProgressBar
        Me.tWait = New System.Windows.Forms.Timer(Me.components)
        Me.PBBackImage = New System.Windows.Forms.PictureBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.PBBackImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AccessibleDescription = Nothing
        Me.lblInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.AutoEllipsis = True
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Name = "lblInfo"
        '
        'TimerWaveRecord
        '
        Me.TimerWaveRecord.Interval = 1000
        '
        'PB
        '
        Me.PB.AccessibleDescription = Nothing
        Me.PB.AccessibleName = Nothing
        resources.ApplyResources(Me.PB, "PB")
        Me.PB.BackgroundImage = Nothing
        Me.PB.Font = Nothing
        Me.PB.Name = "PB"
        '
        'pbWait
        '
        Me.pbWait.AccessibleDescription = Nothing
        Me.pbWait.AccessibleName = Nothing
        resources.ApplyResources(Me.pbWait, "pbWait")
        Me.pbWait.BackgroundImage = Nothing
        Me.pbWait.Font = Nothing
        Me.pbWait.Maximum = 120
        Me.pbWait.Name = "pbWait"
        Me.pbWait.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'tWait
        '
        Me.tWait.Interval = 1000
        '
        'PBBackImage
        '
        Me.PBBackImage.AccessibleDescription = Nothing
        Me.PBBackImage.AccessibleName = Nothing
        resources.ApplyResources(Me.PBBackImage, "PBBackImage")
        Me.PBBackImage.BackgroundImage = Nothing
        Me.PBBackImage.Font = Nothing
        Me.PBBackImage.ImageLocation = Nothing
        Me.PBBackImage.Name = "PBBackImage"
        Me.PBBackImage.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.AccessibleDescription = Nothing
        Me.lblMessage.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'lblInstructions
        '
        Me.lblInstructions.AccessibleDescription = Nothing
        Me.lblInstructions.AccessibleName = Nothing
        resources.ApplyResources(Me.lblInstructions, "lblInstructions")
        Me.lblInstructions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblInstructions.Name = "lblInstructions"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'cntrlVsession
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.pbWait)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.PBBackImage)
        Me.Font = Nothing
        Me.Name = "cntrlVsession"
        CType(Me.PBBackImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents TimerWaveRecord As System.Windows.Forms.Timer
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
    Friend WithEvents pbWait As System.Windows.Forms.ProgressBar
    Friend WithEvents tWait As System.Windows.Forms.Timer
    Friend WithEvents PBBackImage As System.Windows.Forms.PictureBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
