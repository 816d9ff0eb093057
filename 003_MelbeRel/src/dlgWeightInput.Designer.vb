<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgWeightInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgWeightInput))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.lblLBSUnits = New System.Windows.Forms.Label
        Me.txtLBS = New System.Windows.Forms.TextBox
        Me.lblKGSUnits = New System.Windows.Forms.Label
        Me.txtKGS = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(78, 93)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblLBSUnits
        '
        Me.lblLBSUnits.AutoSize = True
        Me.lblLBSUnits.BackColor = System.Drawing.Color.Transparent
        Me.lblLBSUnits.Location = New System.Drawing.Point(98, 29)
        Me.lblLBSUnits.Name = "lblLBSUnits"
        Me.lblLBSUnits.Size = New System.Drawing.Size(27, 13)
        Me.lblLBSUnits.TabIndex = 21
        Me.lblLBSUnits.Text = "LBS"
        '
        'txtLBS
        '
        Me.txtLBS.ForeColor = System.Drawing.Color.Gray
        Me.txtLBS.Location = New System.Drawing.Point(35, 26)
        Me.txtLBS.MaxLength = 6
        Me.txtLBS.Name = "txtLBS"
        Me.txtLBS.Size = New System.Drawing.Size(57, 20)
        Me.txtLBS.TabIndex = 0
        Me.txtLBS.Text = "Pounds"
        Me.txtLBS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblKGSUnits
        '
        Me.lblKGSUnits.AutoSize = True
        Me.lblKGSUnits.BackColor = System.Drawing.Color.Transparent
        Me.lblKGSUnits.Location = New System.Drawing.Point(98, 55)
        Me.lblKGSUnits.Name = "lblKGSUnits"
        Me.lblKGSUnits.Size = New System.Drawing.Size(29, 13)
        Me.lblKGSUnits.TabIndex = 23
        Me.lblKGSUnits.Text = "KGS"
        '
        'txtKGS
        '
        Me.txtKGS.ForeColor = System.Drawing.Color.Gray
        Me.txtKGS.Location = New System.Drawing.Point(35, 52)
        Me.txtKGS.MaxLength = 8
        Me.txtKGS.Name = "txtKGS"
        Me.txtKGS.Size = New System.Drawing.Size(57, 20)
        Me.txtKGS.TabIndex = 1
        Me.txtKGS.Text = "Kilograms"
        Me.txtKGS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dlgWeightInput
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(236, 134)
        Me.Controls.Add(Me.lblKGSUnits)
        Me.Controls.Add(Me.txtKGS)
        Me.Controls.Add(Me.lblLBSUnits)
        Me.Controls.Add(Me.txtLBS)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgWeightInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Weight Value"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblLBSUnits As System.Windows.Forms.Label
    Friend WithEvents txtLBS As System.Windows.Forms.TextBox
    Friend WithEvents lblKGSUnits As System.Windows.Forms.Label
    Friend WithEvents txtKGS As System.Windows.Forms.TextBox

End Class
