<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Questions
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pButtonHolder = New System.Windows.Forms.Panel
        Me.lblMsg = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'pButtonHolder
        '
        Me.pButtonHolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pButtonHolder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pButtonHolder.Location = New System.Drawing.Point(0, 287)
        Me.pButtonHolder.Name = "pButtonHolder"
        Me.pButtonHolder.Size = New System.Drawing.Size(612, 129)
        Me.pButtonHolder.TabIndex = 1
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(0, 0)
        Me.lblMsg.Multiline = True
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblMsg.Size = New System.Drawing.Size(612, 284)
        Me.lblMsg.TabIndex = 2
        Me.lblMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Questions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.pButtonHolder)
        Me.Name = "Questions"
        Me.Size = New System.Drawing.Size(612, 416)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pButtonHolder As System.Windows.Forms.Panel
    Friend WithEvents lblMsg As System.Windows.Forms.TextBox

End Class
