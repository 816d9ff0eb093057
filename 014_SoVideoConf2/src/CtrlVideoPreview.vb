''' <summary>Shows the camera's latest frame (320x240).</summary>
Public Class CtrlVideoPreview
    Inherits PictureBox

    Public Sub New()
        Size = New Size(320, 240)
        SizeMode = PictureBoxSizeMode.Zoom
        BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Shows a JPEG frame; from another thread it goes through the control's thread (a frame that
    ''' comes once the window is gone isn't shown).
    ''' </summary>
    Friend Sub ShowFrame(ByVal jpeg As Byte())
        If InvokeRequired Then
            Try
                BeginInvoke(New Action(Of Byte())(AddressOf ShowFrame), jpeg)
            Catch ex As InvalidOperationException
            End Try
            Return
        End If
        Dim old As Image = Image
        ' A copy of the decoded frame: Mono's picture box left the JPEG read from its stream black.
        Using decoded As Image = Image.FromStream(New MemoryStream(jpeg))
            Image = New Bitmap(decoded)
        End Using
        If old IsNot Nothing Then old.Dispose()
    End Sub
End Class
