''' <summary>Shows the camera's latest frame (320x240).</summary>
Public Class CtrlVideoPreview
    Inherits PictureBox

    Public Sub New()
        Size = New Size(320, 240)
        SizeMode = PictureBoxSizeMode.Zoom
        BackColor = Color.Black
    End Sub

    ''' <summary>Shows a JPEG frame; from another thread it goes through the control's thread.</summary>
    Friend Sub ShowFrame(ByVal jpeg As Byte())
        If InvokeRequired Then
            BeginInvoke(New Action(Of Byte())(AddressOf ShowFrame), jpeg)
            Return
        End If
        Dim old As Image = Image
        Image = Image.FromStream(New MemoryStream(jpeg))
        If old IsNot Nothing Then old.Dispose()
    End Sub
End Class
