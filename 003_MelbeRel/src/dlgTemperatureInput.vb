' Provides a two-box Celsius/Fahrenheit entry dialog. Each box shows a gray unit placeholder while
' empty and unfocused, filters its text to digits and one decimal point, and fills the other box
' with the converted value as the user types. The shared calculate flag is off while a handler
' writes the other box, so that box's TextChanged event does not convert back. OK parses both
' boxes into CValue and FValue before closing, while Cancel and Abort only set the dialog result.
Imports System.Text.RegularExpressions

Public Class dlgTemperatureInput
    ''' <summary>
    ''' Cleared while code writes a box, so the TextChanged handlers skip both conversion and
    ''' clearing.
    ''' </summary>
    Dim calculate As Boolean = True
    ''' <summary>
    ''' What the two boxes drop: every character but digits, and every decimal point after the first.
    ''' </summary>
    Dim invalidChars As New Regex("[^\d.]|(?<=\..*)\.")
    ''' <summary>
    ''' Filled by the converters and by OK; TryParse leaves 0 when the text does not parse, as with
    ''' the placeholder or a lone point.
    ''' </summary>
    Public CValue As Double
    Public FValue As Double

    Public Sub Abort()
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A box still showing its placeholder yields 0 here.
        Double.TryParse(Me.txtTempC.Text, Me.CValue)
        Double.TryParse(Me.txtTempF.Text, Me.FValue)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtTempC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempC.GotFocus
        ' Only the placeholder is cleared, so real input survives the box being focused again.
        If Me.txtTempC.Text = "°C" Then
            Me.txtTempC.Text = ""
            Me.txtTempC.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtTempC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempC.LostFocus
        If Me.txtTempC.Text = "" Then
            Me.txtTempC.Text = "°C"
            Me.txtTempC.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub txtTempC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempC.TextChanged
        If (Me.txtTempC.Text <> "°C") And (Me.txtTempC.Text <> "") Then
            ' The whole text is checked, since a paste or an edit can put a character anywhere.
            Dim chkInvalid As Match
            chkInvalid = invalidChars.Match(Me.txtTempC.Text)
            If chkInvalid.Success Then
                Me.txtTempC.Text = invalidChars.Replace(Me.txtTempC.Text, "")
                ' Setting Text moves the caret to the start, so it is put back at the end.
                Me.txtTempC.Select(Me.txtTempC.Text.Length, 0)
            End If
            ' CtoF writes the F box, whose handler would otherwise run FtoC and rewrite this box
            ' while the user is typing.
            If (Me.calculate = True) Then Me.CtoF()
        ElseIf (Me.txtTempC.Text = "") And (Me.calculate = True) And (Me.txtTempF.Text <> "°F") Then
            ' Emptying one box empties the other, with the flag off so the F handler does not act
            ' on that change.
            Me.calculate = False
            Me.txtTempF.Text = ""
            Me.calculate = True
        End If
    End Sub

    Private Sub txtTempF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempF.GotFocus
        If Me.txtTempF.Text = "°F" Then
            Me.txtTempF.Text = ""
            Me.txtTempF.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtTempF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempF.LostFocus
        If Me.txtTempF.Text = "" Then
            Me.txtTempF.Text = "°F"
            Me.txtTempF.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub txtTempF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempF.TextChanged
        If (Me.txtTempF.Text <> "°F") And (Me.txtTempF.Text <> "") Then
            Dim chkInvalid As Match
            chkInvalid = invalidChars.Match(Me.txtTempF.Text)
            If chkInvalid.Success Then
                Me.txtTempF.Text = invalidChars.Replace(Me.txtTempF.Text, "")
                Me.txtTempF.Select(Me.txtTempF.Text.Length, 0)
            End If
            ' Example: "212" gives (212 - 32) * 5/9 = 100, shown as "100".
            If (Me.calculate = True) Then Me.FtoC()
        ElseIf (Me.txtTempF.Text = "") And (Me.calculate = True) And (Me.txtTempC.Text <> "°C") Then
            Me.calculate = False
            Me.txtTempC.Text = ""
            Me.calculate = True
        End If
    End Sub

    Private Sub FtoC()
        Me.calculate = False
        Double.TryParse(Me.txtTempF.Text, Me.FValue)
        ' Example: "100" gives 68 * 5/9 = 37.77…, which the single # after the point rounds to
        ' "37.8".
        Me.txtTempC.Text = String.Format("{0:##.#}", ((Me.FValue - 32) * (5 / 9)))
        Me.txtTempC.ForeColor = Color.Black
        Me.calculate = True
    End Sub

    Private Sub CtoF()
        Me.calculate = False
        Double.TryParse(Me.txtTempC.Text, Me.CValue)
        ' Example: "37.5" gives 37.5 * 9/5 + 32 = 99.5, shown as "99.5".
        Me.txtTempF.Text = String.Format("{0:###.#}", ((Me.CValue * 9 / 5) + 32))
        Me.txtTempF.ForeColor = Color.Black
        Me.calculate = True
    End Sub
End Class
