Imports System.Windows.Forms
Imports MMM.HealthCare.Scopes.Device

''' <summary>
''' Shown while SoSteth connects to the configured Bluetooth stethoscope: lists the paired ones and
''' connects through the SoSteth it is given as soon as it shows (Connect tries again); SoSteth
''' closes it with DialogResult OK once connected. Cancel stops the attempt.
''' </summary>
Public Class frmBluetoothConnect
    Inherits Form

    ''' <summary>
    ''' Must be set through setSoSteth before the form shows; OnShown, Connect and the Cancel
    ''' handler all use it.
    ''' </summary>
    Private _soSteth As SoSteth
    Private ReadOnly lstPaired As New ListBox With {.Name = "lstPaired", .Location = New Point(12, 30), .Size = New Size(260, 95)}
    Private ReadOnly lblStatus As New Label With {.Location = New Point(12, 130), .Size = New Size(260, 30)}

    Public Sub New()
        Dim btnConnect As New Button With {.Name = "btnConnect", .Text = "Connect", .Location = New Point(116, 165)}
        Dim btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(197, 165)}
        AddHandler btnConnect.Click, Sub() Connect()
        ' Stops the attempt first, then sets DialogResult, which closes the modal form.
        AddHandler btnCancel.Click, Sub()
                                        _soSteth.cancelConnectBluetoothSteth()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
        Controls.AddRange(New Control() {New Label With {.Text = "Paired stethoscopes:", .Location = New Point(12, 9), .AutoSize = True}, lstPaired, lblStatus, btnConnect, btnCancel})
        CancelButton = btnCancel
        Text = "Connect Stethoscope"
        ClientSize = New Size(284, 200)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
    End Sub

    Public Sub setSoSteth(ByVal soSteth As SoSteth)
        _soSteth = soSteth
    End Sub

    ''' <summary>
    ''' Runs after the form first appears, so the list and status are on screen before Connect
    ''' blocks.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Try
            For Each st As Stethoscope In ConfigurationFactory.GetBluetoothManager().GetPairedDevices()
                lstPaired.Items.Add(st.SerialNumber)
            Next
        Catch ex As Exception
            ' A failed device listing only shows its message; the connection attempt below still
            ' runs.
            lblStatus.Text = ex.Message
        End Try
        Connect()
    End Sub

    Private Sub Connect()
        ' connectBluetoothSteth runs on the UI thread and blocks it, so the wait cursor marks the
        ' attempt.
        Cursor = Cursors.WaitCursor
        _soSteth.connectBluetoothSteth()
        Cursor = Cursors.Default
        ' DialogResult is read after the call returns: if it is still not OK the attempt failed,
        ' and the status names the configured port and asks for a retry.
        If DialogResult <> DialogResult.OK Then lblStatus.Text = "Stethoscope " & _soSteth._BluetoothPort & " is not connected. Turn it on and press Connect."
    End Sub
End Class
