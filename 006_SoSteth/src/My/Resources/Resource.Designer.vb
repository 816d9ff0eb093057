Namespace My.Resources
    ''' <summary>The resources of Resource.resx: SOLogo, the picture shown on a connected stethoscope.</summary>
    Friend Class Resource
        Private Shared ReadOnly _manager As New Global.System.Resources.ResourceManager("SoSteth.Resource", GetType(Resource).Assembly)

        Friend Shared ReadOnly Property SOLogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(_manager.GetObject("SOLogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
