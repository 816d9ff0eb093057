' Carries one object's numeric ID, its type string and a name for XML transport. The properties
' are plain accessors with no validation.
#Region "Object path"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class ObjectPathInfo
    ''' <summary>
    ''' Defaults to 0 and is always serialized, so a missing ID arrives as 0.
    ''' </summary>
    Private objectIDField As Integer

    ''' <summary>
    ''' Free text; an unset value is Nothing and the serializer omits it.
    ''' </summary>
    Private objectIDTypeField As String

    Private nameField As String

    Public Property ObjectID() As Integer
        Get
            Return Me.objectIDField
        End Get
        Set(ByVal value As Integer)
            Me.objectIDField = value
        End Set
    End Property

    Public Property ObjectIDType() As String
        Get
            Return Me.objectIDTypeField
        End Get
        Set(ByVal value As String)
            Me.objectIDTypeField = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

End Class
End Namespace

#End Region
