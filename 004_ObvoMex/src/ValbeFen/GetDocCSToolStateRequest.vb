' Wraps a single document ID as an XML request body. The ID defaults to 0 and is always
' serialized, so an unset request still sends a zero.
#Region "Document tool state requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class GetDocCSToolStateRequest
    Private docIDField As Integer

    Public Property DocID() As Integer
        Get
            Return Me.docIDField
        End Get
        Set(ByVal value As Integer)
            Me.docIDField = value
        End Set
    End Property

End Class
End Namespace

#End Region
