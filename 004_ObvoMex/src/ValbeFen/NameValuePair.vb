' Holds one string name with one string value for XML exchange. Both properties simply read and
' write their fields. Duplicate, empty or Nothing names are not detected here.
Imports System.Diagnostics
Imports System.Xml
Imports S3DSEncDec.cS3DSEncDec
Imports Microsoft.Win32
Imports System.Web.Services
Imports System.Runtime.InteropServices
Imports ObvoMex.ValbeFen
Imports ObvoMex.SONativeLib
Imports System.Configuration.Assemblies
Imports Microsoft.VisualBasic


Namespace ValbeFen


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
Public Class NameValuePair

#Region "Class Member Declarations"
    Private nameField As String
    Private valueField As String
#End Region

#Region " Web Service Routines "

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    ''' <summary>
    ''' Inside the setter, value refers to the setter parameter, not this property; writing through
    ''' Me.valueField keeps the two apart.
    ''' </summary>
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set(ByVal value As String)
            Me.valueField = value
        End Set
    End Property

#End Region


End Class

End Namespace
