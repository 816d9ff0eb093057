' Describes one node of a recursive tree for XML transport. Each node holds display text, an
' attribute object and an array of child nodes of the same type, so a whole tree nests inside a
' single root.
#Region "Jstree site data"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class JstreeSiteData
    Private dataField As String

    Private attrField As JstreeSiteDataAttr

    ''' <summary>
    ''' A Nothing array omits the children element, which gives a leaf node. Otherwise the
    ''' serializer wraps each child in an element named after the type.
    ''' </summary>
    Private childrenField() As JstreeSiteData

    Public Property data() As String
        Get
            Return Me.dataField
        End Get
        Set(ByVal value As String)
            Me.dataField = value
        End Set
    End Property

    Public Property attr() As JstreeSiteDataAttr
        Get
            Return Me.attrField
        End Get
        Set(ByVal value As JstreeSiteDataAttr)
            Me.attrField = value
        End Set
    End Property

    Public Property children() As JstreeSiteData()
        Get
            Return Me.childrenField
        End Get
        Set(ByVal value As JstreeSiteData())
            Me.childrenField = value
        End Set
    End Property

End Class
End Namespace

#End Region
