Imports GALROBEX
Public Class dlgGlucoseInput
    Private dateFormat As String
    Public GLData As New GALROBEX.GLData

    Public Sub Abort()
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' An empty glucose box (or its hint) keeps the dialog open, its units red as the date's
        ' and time's labels are for theirs.
        Dim validValue As Boolean = Short.TryParse(txtGlucose.Text, GLData.Value)
        lblGlucoseUnits.ForeColor = If(validValue, Color.Black, Color.Red)
        If isValidDateTime() And validValue Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgGlucoseInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dateFormat = frMain.ComputerCulureInfo.DateTimeFormat.ShortDatePattern

        ' Single M and d are padded so the pattern fills the ten-place mask, e.g. "M/d/yyyy"
        ' becomes "MM/dd/yyyy"; a double one stays, e.g. "d/MM/yyyy" becomes "dd/MM/yyyy".
        If dateFormat.Length < 10 Then
            dateFormat = System.Text.RegularExpressions.Regex.Replace(dateFormat, "M+", "MM")
            dateFormat = System.Text.RegularExpressions.Regex.Replace(dateFormat, "d+", "dd")
        End If

        lblDate.Text = dateFormat

        txtDate.Text = Date.Now().ToString(dateFormat)


    End Sub

    Private Function isValidDateTime() As Boolean
      
        Dim dateTxt As String = txtDate.Text
        Dim convertedDate As Boolean = False
        Dim selectedDateFormat As String = frMain.ComputerCulureInfo.DateTimeFormat.ShortDatePattern.ToString()
        Dim defaultDateformat As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToString()

        ' Patterns equal to the current culture's or month first ("M/d/yyyy", or "MM/dd/yyyy" of
        ' the invariant culture) keep the text as typed; any other is read as day first and
        ' reordered to month/day/year, e.g. "25/12/2024" becomes "12/25/2024".
        Select Case selectedDateFormat
            Case defaultDateformat
            Case "M/d/yyyy", "MM/dd/yyyy"
            Case Else 'dd/MM/yyyy
                convertedDate = True
                ' Positions 0-1, 3-4 and 6-9 follow the fixed "00/00/0000" mask on txtDate; a
                ' cleared or partly filled date is left empty, so it shows as invalid.
                If txtDate.MaskCompleted Then
                    Dim dStr As String = txtDate.Text.Substring(0, 2)
                    Dim mStr As String = txtDate.Text.Substring(3, 2)
                    Dim yStr As String = txtDate.Text.Substring(6, 4)
                    dateTxt = mStr & "/" & dStr & "/" & yStr
                Else
                    dateTxt = ""
                End If
        End Select

        lblDate.ForeColor = Color.Black
        If IsDate(dateTxt) = False Then
            lblDate.ForeColor = Color.Red
        End If

        lblTime.ForeColor = Color.Black
        ' Only a full "HH:mm" entry is checked; hours must be 0-23 and minutes 0-59.
        If txtTime.Text.Length = 5 Then
            Dim tStr As Integer = txtTime.Text.Substring(0, 2)
            Dim mStr As Integer = txtTime.Text.Substring(3, 2)
            If tStr > 23 Then
                lblTime.ForeColor = Color.Red
            End If
            If mStr > 59 Then
                lblTime.ForeColor = Color.Red
            End If
        Else
            lblTime.ForeColor = Color.Red
        End If

        ' The red labels act as the error flags; returning False leaves the dialog open.
        If lblDate.ForeColor = Color.Red Or lblTime.ForeColor = Color.Red Then
            Return False
        End If

        GLData.Time = txtTime.Text
        If convertedDate Then
            GLData.Date = dateTxt
        Else
            GLData.Date = txtDate.Text
        End If
        Return True
    End Function

    Private Sub txtGlucose_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlucose.GotFocus
        If txtGlucose.Text = "Glucose" Then
            txtGlucose.Text = ""
            txtGlucose.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtGlucose_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlucose.LostFocus
        If txtGlucose.Text = "" Then
            txtGlucose.Text = "Glucose"
            txtGlucose.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub txtGlucose_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlucose.TextChanged
        If txtGlucose.Text = "Glucose" Then Return
        If txtGlucose.Text = "" Then Return
        ' The whole text is checked, since a paste or an edit can put a non-digit anywhere.
        Dim mMatch As System.Text.RegularExpressions.Match

        Dim objPat As New System.Text.RegularExpressions.Regex("\D") ''not a number
        mMatch = objPat.Match(txtGlucose.Text)

        If mMatch.Success Then
            txtGlucose.Text = objPat.Replace(txtGlucose.Text, "")
            ' Setting Text moves the caret, so it is put back at the end.
            txtGlucose.Select(txtGlucose.Text.Length, 0)
        End If
        Return
    End Sub
End Class
