Namespace Global.Dialer
    ''' <summary>
    ''' A telephone keypad: the number box above twelve keys (1-9, *, 0, #) and a Delete key
    ''' that removes the last character.
    ''' </summary>
    Public Class PhoneDialer
        Inherits UserControl

        ''' <summary>
        ''' The only store of the number: PhoneNumber reads and writes its Text, so typed keys and
        ''' code see one value.
        ''' </summary>
        Private WithEvents txtNumber As New TextBox

        Public Sub New()
            Size = New Size(336, 325)
            txtNumber.SetBounds(8, 8, 320, 30)
            txtNumber.Font = New Font(Font.FontFamily, 16)
            Controls.Add(txtNumber)
            Dim keys As String = "123456789*0#"
            ' Thirteen passes: i = 0 to 11 take keys(i), and i = 12 becomes the Delete key.
            For i As Integer = 0 To 12
                Dim key As New Button
                key.Text = If(i < 12, keys(i).ToString, "Delete")
                ' Three columns 108 apart and rows 54 apart: i = 10 ('0') lands at x 116, y 210,
                ' and Delete (i = 12) starts a fifth row at y 264.
                key.SetBounds(8 + (i Mod 3) * 108, 48 + (i \ 3) * 54, 104, 50)
                AddHandler key.Click, AddressOf Key_Click
                Controls.Add(key)
            Next
        End Sub

        Public Property PhoneNumber() As String
            Get
                Return txtNumber.Text
            End Get
            Set(ByVal value As String)
                txtNumber.Text = value
            End Set
        End Property

        Private Sub Key_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The caption is what gets typed, so the Delete test depends on that exact text.
            Dim key As String = DirectCast(sender, Button).Text
            If key <> "Delete" Then
                txtNumber.AppendText(key)
            ElseIf txtNumber.TextLength > 0 Then
                ' Reached only when text is present, so Substring never gets a length of -1.
                txtNumber.Text = txtNumber.Text.Substring(0, txtNumber.TextLength - 1)
            End If
        End Sub
    End Class
End Namespace
