Imports SoConfigFile

''' <summary>
''' Vitals-device setup for the styles without the stethoscope: for each device of the Home Unit
''' its serial port (0 none, 999 manual entry), mode, whether it shows and its instruction image,
''' kept under homeUnit/devices/(device)/ for the Home Unit; "ECG / NIBP" opens frmVPBSettings.
''' </summary>
Public Class frmSetup
    Inherits Form

    ''' <summary>
    ''' Index i here, in Captions and in the four control arrays names the same device; each name is
    ''' a segment of the settings key, so renaming one moves where that device's settings live.
    ''' </summary>
    Friend Shared ReadOnly Devices() As String = {"vpb", "bp", "spo2", "gl", "scale", "temperature"}
    Private Shared ReadOnly Captions() As String = {"Vitals box (ECG/NIBP/SpO2)", "Blood pressure", "SpO2", "Glucose", "Scale", "Temperature"}
    ''' <summary>
    ''' Six elements each (0 to 5), as the loops below assume with fixed bounds rather than the
    ''' arrays' lengths.
    ''' </summary>
    Friend Ports(5) As NumericUpDown, Modes(5) As TextBox, Shows(5) As CheckBox, Images(5) As TextBox
    Friend WithEvents btnOK As New Button With {.Text = "OK"}
    Friend WithEvents btnVPB As New Button With {.Text = "ECG / NIBP...", .AutoSize = True}

    Public Sub New()
        Text = "Vitals Setup"
        ClientSize = New Drawing.Size(620, 250)
        Dim grid As New TableLayoutPanel With {.ColumnCount = 5, .Dock = DockStyle.Fill}
        For Each h As String In {"Device", "Port", "Mode", "Show", "Image"}
            grid.Controls.Add(New Label With {.Text = h, .AutoSize = True})
        Next
        Dim cfg As ConfigFile = ConfigFile.Instance()
        For i As Integer = 0 To 5
            Dim key As String = "homeUnit/devices/" & Devices(i) & "/"
            ' The stored port must lie in 0 to 999, the control's range; GetInteger gives 0 when
            ' the key is missing or not a whole number.
            Ports(i) = New NumericUpDown With {.Maximum = 999, .Width = 60, .Value = cfg.GetInteger(key & "port", 0)}
            Modes(i) = New TextBox With {.Width = 40, .Text = cfg.GetString(key & "mode", "A")}
            Shows(i) = New CheckBox With {.Checked = cfg.GetBoolean(key & "show", True)}
            Images(i) = New TextBox With {.Width = 200, .Text = cfg.GetString(key & "image", "")}
            ' Five columns fill row by row, so after the five header labels each device adds
            ' exactly one row in header order.
            grid.Controls.AddRange(New Control() {New Label With {.Text = Captions(i), .AutoSize = True}, Ports(i), Modes(i), Shows(i), Images(i)})
        Next
        Dim buttons As New FlowLayoutPanel With {.AutoSize = True, .Dock = DockStyle.Bottom}
        Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        buttons.Controls.AddRange(New Control() {btnVPB, btnOK, btnCancel})
        Controls.AddRange(New Control() {grid, buttons})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim cfg As ConfigFile = ConfigFile.Instance()
        For i As Integer = 0 To 5
            Dim key As String = "homeUnit/devices/" & Devices(i) & "/"
            ' Reads Text through Val, so an entry typed but not yet committed to Value still
            ' counts: "12abc" gives 12 and an empty box gives 0.
            cfg.SetInteger(key & "port", CInt(Val(Ports(i).Text)))
            cfg.SetString(key & "mode", Modes(i).Text)
            cfg.SetBoolean(key & "show", Shows(i).Checked)
            cfg.SetString(key & "image", Images(i).Text)
        Next
        ' All six devices are written before one Save, which with no name goes to the file
        ' LoadCommon loaded.
        cfg.Save()
        ' Closes the dialog with OK; Cancel closes without writing anything, as its button only
        ' sets DialogResult.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnVPB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVPB.Click
        Using f As New frmVPBSettings
            f.ShowDialog(Me)
        End Using
    End Sub
End Class
