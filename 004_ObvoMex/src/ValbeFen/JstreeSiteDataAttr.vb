' Holds the attributes of one tree node for XML transport. All properties are plain accessors over
' private fields, and their lowercase names become lowercase XML elements. The tree node type
' refers to one instance of this per node.
#Region "Jstree site data"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class JstreeSiteDataAttr
    ''' <summary>
    ''' id is text while idCopy is an Integer, and the two are set independently of each other.
    ''' </summary>
    Private idField As String

    Private idCopyField As Integer

    Private relField As String

    Private viewerField As String

    Private tooltipField As String

    ''' <summary>
    ''' parentId holds text only, not a node object; the class does not check that it matches any
    ''' node's id.
    ''' </summary>
    Private parentIdField As String

    Private typeField As String

    ''' <summary>
    ''' A Nothing array omits the element. Each entry is written as a child element named string.
    ''' </summary>
    Private metadataField() As String

    ''' <summary>
    ''' patId defaults to 0 and is always written, even when never set.
    ''' </summary>
    Private patIdField As Integer

    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    Public Property idCopy() As Integer
        Get
            Return Me.idCopyField
        End Get
        Set(ByVal value As Integer)
            Me.idCopyField = value
        End Set
    End Property

    Public Property rel() As String
        Get
            Return Me.relField
        End Get
        Set(ByVal value As String)
            Me.relField = value
        End Set
    End Property

    Public Property viewer() As String
        Get
            Return Me.viewerField
        End Get
        Set(ByVal value As String)
            Me.viewerField = value
        End Set
    End Property

    Public Property tooltip() As String
        Get
            Return Me.tooltipField
        End Get
        Set(ByVal value As String)
            Me.tooltipField = value
        End Set
    End Property

    Public Property parentId() As String
        Get
            Return Me.parentIdField
        End Get
        Set(ByVal value As String)
            Me.parentIdField = value
        End Set
    End Property

    ''' <summary>
    ''' Bracketed to avoid a clash with the Visual Basic keyword; the element is still named type.
    ''' </summary>
    Public Property [type]() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    Public Property metadata() As String()
        Get
            Return Me.metadataField
        End Get
        Set(ByVal value As String())
            Me.metadataField = value
        End Set
    End Property

    Public Property patId() As Integer
        Get
            Return Me.patIdField
        End Get
        Set(ByVal value As Integer)
            Me.patIdField = value
        End Set
    End Property

End Class
End Namespace

#End Region
