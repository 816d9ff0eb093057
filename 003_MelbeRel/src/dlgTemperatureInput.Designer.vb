<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTemperatureInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgTemperatureInput))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.lblTempCUnit = New System.Windows.Forms.Label
        Me.txtTempC = New System.Windows.Forms.TextBox
        Me.lblTempFUnit = New System.Windows.Forms.Label
        Me.txtTempF = New System.Windows.Forms.TextBox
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
        'lblTempCUnit
        '
        Me.lblTempCUnit.AutoSize = True
        Me.lblTempCUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblTempCUnit.Location = New System.Drawing.Point(89, 55)
        Me.lblTempCUnit.Name = "lblTempCUnit"
        Me.lblTempCUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblTempCUnit.TabIndex = 25
        Me.lblTempCUnit.Text = "°C"
        '
        'txtTempC
        '
        Me.txtTempC.ForeColor = System.Drawing.Color.Gray
        Me.txtTempC.Location = New System.Drawing.Point(35, 52)
        Me.txtTempC.MaxLength = 4
        Me.txtTempC.Name = "txtTempC"
        Me.txtTempC.Size = New System.Drawing.Size(49, 20)
        Me.txtTempC.TabIndex = 1
        Me.txtTempC.Text = "°C"
        Me.txtTempC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTempFUnit
        '
        Me.lblTempFUnit.AutoSize = True
        Me.lblTempFUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblTempFUnit.Location = New System.Drawing.Point(87, 29)
        Me.lblTempFUnit.Name = "lblTempFUnit"
        Me.lblTempFUnit.Size = New System.Drawing.Size(17, 13)
        Me.lblTempFUnit.TabIndex = 24
        Me.lblTempFUnit.Text = "°F"
        '
        'txtTempF
        '
        Me.txtTempF.ForeColor = System.Drawing.Color.Gray
        Me.txtTempF.Location = New System.Drawing.Point(35, 26)
        Me.txtTempF.MaxLength = 5
        Me.txtTempF.Name = "txtTempF"
        Me.txtTempF.Size = New System.Drawing.Size(49, 20)
        Me.txtTempF.TabIndex = 0
        Me.txtTempF.Text = "°F"
        Me.txtTempF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dlgTemperatureInput
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(236, 134)
        Me.Controls.Add(Me.lblTempCUnit)
        Me.Controls.Add(Me.txtTempC)
        Me.Controls.Add(Me.lblTempFUnit)
        Me.Controls.Add(Me.txtTempF)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTemperatureInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Temperature Values"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblTempCUnit As System.Windows.Forms.Label
    Friend WithEvents txtTempC As System.Windows.Forms.TextBox
    Friend WithEvents lblTempFUnit As System.Windows.Forms.Label
    Friend WithEvents txtTempF As System.Windows.Forms.TextBox

End Class
