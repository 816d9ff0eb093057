<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSPO2Input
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSPO2Input))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.lblUnits = New System.Windows.Forms.Label
        Me.txtSPO2 = New System.Windows.Forms.TextBox
        Me.lblPPUnits = New System.Windows.Forms.Label
        Me.txtPP = New System.Windows.Forms.TextBox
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
        'lblUnits
        '
        Me.lblUnits.AutoSize = True
        Me.lblUnits.BackColor = System.Drawing.Color.Transparent
        Me.lblUnits.Location = New System.Drawing.Point(90, 29)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(15, 13)
        Me.lblUnits.TabIndex = 19
        Me.lblUnits.Text = "%"
        '
        'txtSPO2
        '
        Me.txtSPO2.ForeColor = System.Drawing.Color.Gray
        Me.txtSPO2.Location = New System.Drawing.Point(35, 26)
        Me.txtSPO2.MaxLength = 3
        Me.txtSPO2.Name = "txtSPO2"
        Me.txtSPO2.Size = New System.Drawing.Size(49, 20)
        Me.txtSPO2.TabIndex = 0
        Me.txtSPO2.Text = "SPO2"
        Me.txtSPO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPPUnits
        '
        Me.lblPPUnits.AutoSize = True
        Me.lblPPUnits.BackColor = System.Drawing.Color.Transparent
        Me.lblPPUnits.Location = New System.Drawing.Point(90, 55)
        Me.lblPPUnits.Name = "lblPPUnits"
        Me.lblPPUnits.Size = New System.Drawing.Size(30, 13)
        Me.lblPPUnits.TabIndex = 21
        Me.lblPPUnits.Text = "BPM"
        '
        'txtPP
        '
        Me.txtPP.ForeColor = System.Drawing.Color.Gray
        Me.txtPP.Location = New System.Drawing.Point(35, 52)
        Me.txtPP.MaxLength = 3
        Me.txtPP.Name = "txtPP"
        Me.txtPP.Size = New System.Drawing.Size(49, 20)
        Me.txtPP.TabIndex = 1
        Me.txtPP.Text = "PP"
        Me.txtPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dlgSPO2Input
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(236, 134)
        Me.Controls.Add(Me.lblPPUnits)
        Me.Controls.Add(Me.txtPP)
        Me.Controls.Add(Me.lblUnits)
        Me.Controls.Add(Me.txtSPO2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSPO2Input"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input SPO2 Values"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblUnits As System.Windows.Forms.Label
    Friend WithEvents txtSPO2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPPUnits As System.Windows.Forms.Label
    Friend WithEvents txtPP As System.Windows.Forms.TextBox

End Class
