''' <summary>
''' Manual blood-pressure entry, like the other vital dialogs: systolic, diastolic and pulse; the
''' mean is worked out as diastolic plus a third of the pulse pressure (120/80 gives 93).
''' </summary>
Public Class dlgBPInput
    Inherits Form

    Public SysValue, DiaValue, MeanValue, Puls As Short
    Friend txtSys As New TextBox, txtDia As New TextBox, txtPuls As New TextBox
    Friend WithEvents OK_Button As New Button, Cancel_Button As New Button

    Public Sub New()
        Text = "Input Blood Pressure Values"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False : ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(236, 150)
        Dim y As Integer = 12
        For Each pair As Object() In {New Object() {txtSys, "Systolic (mmHg)"}, New Object() {txtDia, "Diastolic (mmHg)"}, New Object() {txtPuls, "Pulse (BPM)"}}
            Dim box As TextBox = pair(0)
            box.MaxLength = 3
            box.SetBounds(130, y, 60, 20)
            Dim lbl As New Label With {.Text = pair(1), .AutoSize = True, .Location = New Point(12, y + 3)}
            Controls.AddRange(New Control() {lbl, box})
            y += 28
        Next
        OK_Button.Text = "OK" : OK_Button.SetBounds(40, 110, 75, 25)
        Cancel_Button.Text = "Cancel" : Cancel_Button.SetBounds(121, 110, 75, 25)
        Cancel_Button.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {OK_Button, Cancel_Button})
        AcceptButton = OK_Button : CancelButton = Cancel_Button
    End Sub

    ''' <summary>Closes the dialog from code; the caller tells it from a cancel by the result.</summary>
    Public Sub Abort()
        DialogResult = DialogResult.Abort
        Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' An empty or non-numeric box gives 0, as in the other dialogs.
        Short.TryParse(txtSys.Text, SysValue)
        Short.TryParse(txtDia.Text, DiaValue)
        Short.TryParse(txtPuls.Text, Puls)
        MeanValue = CShort(DiaValue + (SysValue - DiaValue) / 3)
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
