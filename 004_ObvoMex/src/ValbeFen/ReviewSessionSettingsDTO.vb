' Bundles the list of available type options with the currently selected object type and ID for
' XML transport. The selection and the options are independent fields, so nothing checks that
' CurrentObjectIDType matches any entry in TypeOptions.
#Region "Review session settings"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class ReviewSessionSettingsDTO
    ''' <summary>
    ''' Serialized as a wrapper element holding one ObjectIDTypeOptions element per entry; a Nothing
    ''' array omits the wrapper.
    ''' </summary>
    Private typeOptionsField() As ObjectIDTypeOptions

    Private currentObjectIDTypeField As String

    ''' <summary>
    ''' An unset selection sends ID 0 alongside a Nothing type.
    ''' </summary>
    Private currentObjectIDField As Integer

    Public Property TypeOptions() As ObjectIDTypeOptions()
        Get
            Return Me.typeOptionsField
        End Get
        Set(ByVal value As ObjectIDTypeOptions())
            Me.typeOptionsField = value
        End Set
    End Property

    Public Property CurrentObjectIDType() As String
        Get
            Return Me.currentObjectIDTypeField
        End Get
        Set(ByVal value As String)
            Me.currentObjectIDTypeField = value
        End Set
    End Property

    Public Property CurrentObjectID() As Integer
        Get
            Return Me.currentObjectIDField
        End Get
        Set(ByVal value As Integer)
            Me.currentObjectIDField = value
        End Set
    End Property

End Class
End Namespace

#End Region
