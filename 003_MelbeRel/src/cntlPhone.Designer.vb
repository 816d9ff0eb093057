<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntlPhone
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntlPhone))
        Me.PDNumber = New Dialer.PhoneDialer()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PDNumber
        '
        Me.PDNumber.AccessibleDescription = Nothing
        Me.PDNumber.AccessibleName = Nothing
        resources.ApplyResources(Me.PDNumber, "PDNumber")
        Me.PDNumber.BackgroundImage = Nothing
        Me.PDNumber.Font = Nothing
        Me.PDNumber.MinimumSize = New System.Drawing.Size(336, 325)
        Me.PDNumber.Name = "PDNumber"
        Me.PDNumber.PhoneNumber = ""
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = Nothing
        Me.btnOK.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackgroundImage = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cntlPhone
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PDNumber)
        Me.Font = Nothing
        Me.Name = "cntlPhone"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PDNumber As Dialer.PhoneDialer
    Friend WithEvents btnOK As System.Windows.Forms.Button

End Class
