Imports System.IO.Ports
Imports System.Linq
Imports System.Windows.Forms
Imports MMM.HealthCare.Scopes.Device
Imports NAudio.Wave
Imports SoConfigFile

''' <summary>
''' The stethoscope settings SoSteth.Initialize reads (steth/* in the configuration file): the
''' type, the port (a serial port, a paired stethoscope's serial number or a sound device's name,
''' offered by type), the serial line and the send sizes. OK saves them, Cancel leaves them.
''' </summary>
Public Class frmSetup
    Inherits Form

    ''' <summary>
    ''' DropDownList allows only the enum's names; cboPort stays editable so a port that is not
    ''' listed can be typed in.
    ''' </summary>
    Private ReadOnly cboType As New ComboBox With {.Name = "cboType", .DropDownStyle = ComboBoxStyle.DropDownList}
    Private ReadOnly cboPort As New ComboBox With {.Name = "cboPort"}
    ''' <summary>
    ''' Keyed by setting name, the last segment of steth/(name); Save writes every entry back under
    ''' that key.
    ''' </summary>
    Private ReadOnly _numbers As New Dictionary(Of String, NumericUpDown)
    ''' <summary>
    ''' Top of the next row; AddRow adds 28 each time. Eight rows (type, port, six numbers) leave it
    ''' at 12 + 8 × 28 = 236, where the buttons go, and the form height becomes 271.
    ''' </summary>
    Private _y As Integer = 12

    Public Sub New(ByVal steth As SoSteth)
        Dim cfg As ConfigFile = ConfigFile.Instance
        cboType.Items.AddRange([Enum].GetNames(GetType(SoSteth.StethoscopeType)))
        ' Hooked up before the stored type is selected, so that selection fills the port list.
        AddHandler cboType.SelectedIndexChanged, AddressOf ListPorts
        AddRow("type", cboType)
        AddRow("port", cboPort)
        ' These values are the defaults used when a key is missing or not a whole number.
        For Each setting In New Dictionary(Of String, Integer) From {{"speed", 19200}, {"dataBits", 8}, {"stopBits", 1}, {"minBytesToSend", 25}, {"readBufferSize", 4096}, {"writeBufferSize", 4096}}
            ' A stored value must lie in 0 to 1000000, the control's range, since Value is set
            ' directly.
            _numbers(setting.Key) = New NumericUpDown With {.Name = setting.Key, .Maximum = 1000000, .Value = cfg.GetInteger("steth/" & setting.Key, setting.Value)}
            AddRow(setting.Key, _numbers(setting.Key))
        Next
        ' Set before the type so that ListPorts finds this text and restores it after refilling
        ' the list.
        cboPort.Text = cfg.GetString("steth/port", "0")
        cboType.SelectedItem = cfg.GetString("steth/type", SoSteth.StethoscopeType.COM.ToString)

        ' A button with a DialogResult closes the form only after its Click handlers run, so Save
        ' finishes first.
        Dim btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(174, _y), .DialogResult = DialogResult.OK}
        Dim btnCancel As New Button With {.Text = "Cancel", .Location = New Point(255, _y), .DialogResult = DialogResult.Cancel}
        AddHandler btnOK.Click, AddressOf Save
        Controls.AddRange(New Control() {btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
        Text = "Stethoscope Setup"
        ClientSize = New Size(342, _y + 35)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub AddRow(ByVal name As String, ByVal input As Control)
        input.SetBounds(130, _y, 200, 21)
        Controls.AddRange(New Control() {New Label With {.Text = name, .Location = New Point(12, _y + 3), .AutoSize = True}, input})
        _y += 28
    End Sub

    Private Sub ListPorts(ByVal sender As Object, ByVal e As EventArgs)
        Dim port As String = cboPort.Text
        ' Clearing the items can clear the text, so the port saved above is put back at the end.
        cboPort.Items.Clear()
        Try
            Select Case cboType.Text
                Case SoSteth.StethoscopeType.COM.ToString
                    cboPort.Items.AddRange(SerialPort.GetPortNames())
                Case SoSteth.StethoscopeType.Bluetooth.ToString
                    cboPort.Items.AddRange(ConfigurationFactory.GetBluetoothManager().GetPairedDevices().Select(Function(s) s.SerialNumber).ToArray())
                ' BluetoothToSpeaker lists sound output devices; every type not named in a Case
                ' lists sound input devices, both by product name.
                Case SoSteth.StethoscopeType.BluetoothToSpeaker.ToString
                    For d As Integer = 0 To WaveOut.DeviceCount - 1
                        cboPort.Items.Add(WaveOut.GetCapabilities(d).ProductName)
                    Next
                Case Else
                    For d As Integer = 0 To WaveInEvent.DeviceCount - 1
                        cboPort.Items.Add(WaveInEvent.GetCapabilities(d).ProductName)
                    Next
            End Select
        Catch ex As Exception
            ' No such devices here: the port is typed in.
        End Try
        cboPort.Text = port
    End Sub

    Private Sub Save(ByVal sender As Object, ByVal e As EventArgs)
        Dim cfg As ConfigFile = ConfigFile.Instance
        ' Type and port are saved as the displayed text, and all six numbers are written even when
        ' unchanged.
        cfg.SetString("steth/type", cboType.Text)
        cfg.SetString("steth/port", cboPort.Text)
        For Each n In _numbers
            ' DecimalPlaces is left at 0, so the Decimal Value converts to the whole number shown.
            cfg.SetInteger("steth/" & n.Key, CInt(n.Value.Value))
        Next
        cfg.Save()
    End Sub
End Class
