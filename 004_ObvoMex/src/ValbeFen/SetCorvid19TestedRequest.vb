' Carries a record ID, a tested answer and free text for one XML update request. Tested is a
' string rather than a Boolean, so any text is accepted.
#Region "Covid19 requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class SetCorvid19TestedRequest
    Private covid19IdField As Integer

    Private testedField As String

    ''' <summary>
    ''' When Nothing the element is left out; an empty string is written as an empty element
    ''' instead.
    ''' </summary>
    Private additionalInfoField As String

    Public Property Covid19Id() As Integer
        Get
            Return Me.covid19IdField
        End Get
        Set(ByVal value As Integer)
            Me.covid19IdField = value
        End Set
    End Property

    Public Property Tested() As String
        Get
            Return Me.testedField
        End Get
        Set(ByVal value As String)
            Me.testedField = value
        End Set
    End Property

    Public Property AdditionalInfo() As String
        Get
            Return Me.additionalInfoField
        End Get
        Set(ByVal value As String)
            Me.additionalInfoField = value
        End Set
    End Property

End Class
End Namespace

#End Region
