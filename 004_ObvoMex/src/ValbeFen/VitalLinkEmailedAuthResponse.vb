' Returns a count and a linked flag as one XML reply. Both are value types, so both are always
' written, as 0 and false when unset. Nothing here ties the flag to the count.
Imports System.Web.Services
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Web.Services.Protocols
Imports ObvoMex.ValbeFen
Imports System.Runtime.InteropServices
Imports System.Management


#Region "VitalLink eMailed Replies"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class VitalLinkEmailedAuthResponse
    Private countField As Integer

    ''' <summary>
    ''' Boolean, so the XML text must be true, false, 1 or 0; other text such as yes fails to
    ''' deserialize.
    ''' </summary>
    Private isLinkedField As Boolean

    Public Property Count() As Integer
        Get
            Return Me.countField
        End Get
        Set(ByVal value As Integer)
            Me.countField = value
        End Set
    End Property

    Public Property IsLinked() As Boolean
        Get
            Return Me.isLinkedField
        End Get
        Set(ByVal value As Boolean)
            Me.isLinkedField = value
        End Set
    End Property

End Class
End Namespace

#End Region
