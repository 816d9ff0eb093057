' Collects two whole numbers, SPO2 and PP, in a dialog whose text boxes show a gray placeholder
' word while empty and unfocused. Focus handlers swap between placeholder and empty text, and
' TextChanged handlers strip non-digits as the user types. OK parses both texts into the public
' fields, which the caller reads once the dialog returns OK. Cancel and Abort close without
' touching the fields.
Imports System.Text.RegularExpressions
Public Class dlgSPO2Input

    Public SPO2Value As Int16
    Public PPValue As Int16

    ''' <summary>
    ''' Public so outside code can close the dialog with an Abort result, which the caller can tell
    ''' apart from Cancel.
    ''' </summary>
    Public Sub Abort()

        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles OK_Button.Click

        ' TryParse's result is ignored, and a failed parse leaves the field at 0. So an untouched
        ' placeholder "SPO2", or "40000" (beyond Int16's 32767), both yield 0.
        Int16.TryParse(txtSPO2.Text, SPO2Value)
        Int16.TryParse(txtPP.Text, PPValue)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txtSPO2_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtSPO2.GotFocus
        If txtSPO2.Text = "SPO2" Then
            txtSPO2.Text = ""
            txtSPO2.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtSPO2_LostFocus(sender As Object, e As System.EventArgs) Handles txtSPO2.LostFocus
        If txtSPO2.Text = "" Then
            txtSPO2.Text = "SPO2"
            txtSPO2.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub txtSPO2_TextChanged(sender As Object, e As System.EventArgs) Handles txtSPO2.TextChanged
        'allow only numbers
        If (Not txtSPO2.Text = "SPO2") And (Not txtSPO2.Text = "") Then
            ' The whole text is checked, since a paste or an edit can put a character anywhere.
            ' Replace drops every non-digit.
            Dim objAlphaPattern As New Regex("\D")
            Dim objAlphaMatcher As Match = objAlphaPattern.Match(txtSPO2.Text)
            If objAlphaMatcher.Success Then
                ' Setting Text here raises TextChanged again, but the second pass finds no
                ' non-digit and stops. Replace also resets the caret, so it is moved to the end.
                txtSPO2.Text = objAlphaPattern.Replace(txtSPO2.Text, "")
                txtSPO2.Select(txtSPO2.Text.Length, 0)
            End If
        End If
    End Sub

    Private Sub txtPP_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPP.GotFocus
        If txtPP.Text = "PP" Then
            txtPP.Text = ""
            txtPP.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtPP_LostFocus(sender As Object, e As System.EventArgs) Handles txtPP.LostFocus
        If txtPP.Text = "" Then
            txtPP.Text = "PP"
            txtPP.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub txtPP_TextChanged(sender As Object, e As System.EventArgs) Handles txtPP.TextChanged
        ' The placeholder is skipped, because stripping non-digits from "PP" would leave it empty.
        If (Not txtPP.Text = "PP") And (Not txtPP.Text = "") Then
            Dim objAlphaPattern As New Regex("\D")
            Dim objAlphaMatcher As Match = objAlphaPattern.Match(txtPP.Text)
            If objAlphaMatcher.Success Then
                txtPP.Text = objAlphaPattern.Replace(txtPP.Text, "")
                txtPP.Select(txtPP.Text.Length, 0)
            End If
        End If
    End Sub
End Class
