' Configures a SOAP client proxy whose endpoint comes from application settings and tracks whether
' default credentials were assumed by the constructor or set by a caller, so later Url changes
' revoke only the assumed ones.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            Me.Url = Global.ObvoMex.My.MySettings.Default.ObvoMex_ValbeFen_utility
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' MyBase.Url still holds the old endpoint here, so credentials are switched off
                ' only when moving from an IsLocalFileSystemWebService endpoint to one that fails
                ' that check, and never after an explicit UseDefaultCredentials assignment.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
    End Class
    
End Namespace
