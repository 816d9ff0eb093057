' Pairs an object ID type string with a filter type string, forming one entry in the options list
' carried by the review session settings. Both are free text, with no check that they match known
' values.
#Region "Review session settings"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class ObjectIDTypeOptions
    Private objectIDTypeField As String

    Private filterTypeField As String

    Public Property ObjectIDType() As String
        Get
            Return Me.objectIDTypeField
        End Get
        Set(ByVal value As String)
            Me.objectIDTypeField = value
        End Set
    End Property

    Public Property FilterType() As String
        Get
            Return Me.filterTypeField
        End Get
        Set(ByVal value As String)
            Me.filterTypeField = value
        End Set
    End Property

End Class
End Namespace

#End Region
