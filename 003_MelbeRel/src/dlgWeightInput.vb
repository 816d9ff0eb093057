' Lets the user enter a weight in pounds or kilograms and fills the other box with the converted
' value as they type. While empty, each box shows a gray placeholder word, which is cleared on
' focus and restored when focus leaves with nothing typed. When one box's handler writes to the
' other box, calculate is turned off, so the other box's TextChanged handler only filters its text
' and does not convert back. OK parses both boxes into LBSValue and KGSValue for the caller.
Imports System.Text.RegularExpressions

Public Class dlgWeightInput
    ''' <summary>
    ''' Shared by both TextChanged handlers. False means code is setting a box's text, so no
    ''' conversion or clearing runs.
    ''' </summary>
    Private calculate As Boolean = True
    ''' <summary>
    ''' What the two boxes drop: every character but digits, and every decimal point after the first.
    ''' </summary>
    Private invalidChars As New Regex("[^\d.]|(?<=\..*)\.")
    Public LBSValue As Double
    Public KGSValue As Double

    Public Sub Abort()
        ' Lets code outside the dialog close it with an Abort result.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A box still showing its placeholder fails to parse, so its field becomes 0.
        Double.TryParse(txtLBS.Text, LBSValue)
        Double.TryParse(txtKGS.Text, KGSValue)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtLBS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLBS.GotFocus
        If txtLBS.Text = "Pounds" Then
            txtLBS.Text = ""
            txtLBS.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtLBS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLBS.LostFocus
        If txtLBS.Text = "" Then
            txtLBS.Text = "Pounds"
            txtLBS.ForeColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' The whole text is checked, so pasted text is filtered too. All but digits and the first
    ''' decimal point is dropped; for example, "12.5." becomes "12.5".
    ''' </summary>
    Private Sub txtLBS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLBS.TextChanged
        If (txtLBS.Text <> "Pounds") And (txtLBS.Text <> "") Then

            Dim match As Match = invalidChars.Match(txtLBS.Text)

            Dim success As Boolean = match.Success

            If success = True Then
                txtLBS.Text = invalidChars.Replace(txtLBS.Text, "")
                ' Setting Text moves the caret, so it is put back at the end for further typing.
                txtLBS.Select(txtLBS.Text.Length, 0)
            End If

            If calculate = True Then LBSToKGS()

        ElseIf (txtLBS.Text = "") And (calculate = True) And (txtKGS.Text <> "Kilograms") Then
            calculate = False
            txtKGS.Text = ""
            calculate = True
        End If
    End Sub

    Private Sub txtKGS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKGS.GotFocus
        If txtKGS.Text = "Kilograms" Then
            txtKGS.Text = ""
            txtKGS.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtKGS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKGS.LostFocus
        If txtKGS.Text = "" Then
            txtKGS.Text = "Kilograms"
            txtKGS.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub txtKGS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKGS.TextChanged
        If (txtKGS.Text <> "Kilograms") And (txtKGS.Text <> "") Then

            Dim match As Match = invalidChars.Match(txtKGS.Text)

            Dim success As Boolean = match.Success

            If success = True Then
                txtKGS.Text = invalidChars.Replace(txtKGS.Text, "")
                txtKGS.Select(txtKGS.Text.Length, 0)
            End If

            If calculate = True Then KGSToLBS()

        ElseIf (txtKGS.Text = "") And (calculate = True) And (txtLBS.Text <> "Pounds") Then
            calculate = False
            txtLBS.Text = ""
            calculate = True
        End If
    End Sub

    Private Sub LBSToKGS()
        calculate = False
        Double.TryParse(txtLBS.Text, LBSValue)
        ' For example, 10 lb gives 4.5360..., formatted as "4.54 Kgs". Writing it raises
        ' txtKGS_TextChanged, whose filter strips " Kgs" and leaves "4.54". A result of 0 formats
        ' with no digits, so that box ends up empty.
        Me.KGSValue = LBSValue / 2.2046
        txtKGS.Text = String.Format("{0:###.##} Kgs", KGSValue)
        txtKGS.ForeColor = Color.Black
        calculate = True
    End Sub

    Private Sub KGSToLBS()
        calculate = False
        Double.TryParse(txtKGS.Text, KGSValue)
        ' For example, 5 kg gives 11.023, shown as "11.02 Lbs" and then filtered to "11.02" by
        ' txtLBS_TextChanged.
        LBSValue = KGSValue * 2.2046
        txtLBS.Text = String.Format("{0:###.##} Lbs", LBSValue)
        txtLBS.ForeColor = Color.Black
        calculate = True
    End Sub
End Class
