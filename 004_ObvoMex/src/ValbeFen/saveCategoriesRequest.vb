' Describes one category and its parent category, each as a name string and a value string, plus
' free metadata, for one XML save request. All properties are plain accessors.
#Region "Category requests"


Namespace ValbeFen
''' <summary>
''' The lowercase class name becomes the XML type name exactly as written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class saveCategoriesRequest
    Private categoryNameField As String

    Private categoryValueField As String

    ''' <summary>
    ''' The parent is named by strings rather than an object reference. Nothing here checks that it
    ''' exists or differs from the category itself.
    ''' </summary>
    Private parentCategoryNameField As String

    Private parentCategoryValueField As String

    ''' <summary>
    ''' Metadata is a single string, unlike the array used by the tree attributes, so any structure
    ''' inside it is left to the caller.
    ''' </summary>
    Private metaDataField As String

    Public Property CategoryName() As String
        Get
            Return Me.categoryNameField
        End Get
        Set(ByVal value As String)
            Me.categoryNameField = value
        End Set
    End Property

    Public Property CategoryValue() As String
        Get
            Return Me.categoryValueField
        End Get
        Set(ByVal value As String)
            Me.categoryValueField = value
        End Set
    End Property

    Public Property ParentCategoryName() As String
        Get
            Return Me.parentCategoryNameField
        End Get
        Set(ByVal value As String)
            Me.parentCategoryNameField = value
        End Set
    End Property

    Public Property ParentCategoryValue() As String
        Get
            Return Me.parentCategoryValueField
        End Get
        Set(ByVal value As String)
            Me.parentCategoryValueField = value
        End Set
    End Property

    Public Property MetaData() As String
        Get
            Return Me.metaDataField
        End Get
        Set(ByVal value As String)
            Me.metaDataField = value
        End Set
    End Property

End Class
End Namespace

#End Region
