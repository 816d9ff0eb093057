' Carries a document ID and a tool-state string together as one XML request body. Both properties
' are bare field accessors with no validation.
#Region "Document tool state requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class CommitDocToolStateRequest
    Private docIDField As Integer

    ''' <summary>
    ''' Opaque text that nothing here parses; Nothing leaves the element out entirely.
    ''' </summary>
    Private toolStateField As String

    Public Property DocID() As Integer
        Get
            Return Me.docIDField
        End Get
        Set(ByVal value As Integer)
            Me.docIDField = value
        End Set
    End Property

    Public Property ToolState() As String
        Get
            Return Me.toolStateField
        End Get
        Set(ByVal value As String)
            Me.toolStateField = value
        End Set
    End Property

End Class
End Namespace

#End Region
