Namespace My.Resources

    ''' <summary>The toolbar images of the main window (HealthResorce.resx).</summary>
    Friend Module HealthResorce
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("ObvoMex.HealthResorce", GetType(HealthResorce).Assembly)
                Return resourceMan
            End Get
        End Property

        Private Function Image(ByVal name As String) As System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property connect_normal() As System.Drawing.Bitmap
            Get
                Return Image("connect_normal")
            End Get
        End Property
        Friend ReadOnly Property disconnect_normal() As System.Drawing.Bitmap
            Get
                Return Image("disconnect_normal")
            End Get
        End Property
        Friend ReadOnly Property config_vitals_normal() As System.Drawing.Bitmap
            Get
                Return Image("config_vitals_normal")
            End Get
        End Property
        Friend ReadOnly Property config_videoaudio_normal() As System.Drawing.Bitmap
            Get
                Return Image("config_videoaudio_normal")
            End Get
        End Property
        Friend ReadOnly Property style_normal() As System.Drawing.Bitmap
            Get
                Return Image("style_normal")
            End Get
        End Property
        Friend ReadOnly Property config_access_normal() As System.Drawing.Bitmap
            Get
                Return Image("config_access_normal")
            End Get
        End Property
    End Module
End Namespace
