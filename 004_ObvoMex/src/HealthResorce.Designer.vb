Namespace My.Resources

    ''' <summary>The toolbar images of the main window (HealthResorce.resx).</summary>
    Friend Module HealthResorce
        Friend ReadOnly ResourceManager As New Global.System.Resources.ResourceManager("ObvoMex.HealthResorce", GetType(HealthResorce).Assembly)

        Private Function Image(ByVal name As String) As System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), System.Drawing.Bitmap)
        End Function

        Friend ReadOnly connect_normal As System.Drawing.Bitmap = Image("connect_normal")
        Friend ReadOnly disconnect_normal As System.Drawing.Bitmap = Image("disconnect_normal")
        Friend ReadOnly config_vitals_normal As System.Drawing.Bitmap = Image("config_vitals_normal")
        Friend ReadOnly config_videoaudio_normal As System.Drawing.Bitmap = Image("config_videoaudio_normal")
        Friend ReadOnly style_normal As System.Drawing.Bitmap = Image("style_normal")
        Friend ReadOnly config_access_normal As System.Drawing.Bitmap = Image("config_access_normal")
    End Module
End Namespace
