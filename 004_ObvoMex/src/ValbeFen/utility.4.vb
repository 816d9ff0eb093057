Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen

    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    End Class

End Namespace
