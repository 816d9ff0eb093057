' Carries a patient ID and a reviewed flag for XML submission. The flag is a string rather than a
' Boolean, so any text is accepted and nothing here maps it to true or false.
#Region "PHA requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class PHAReviewedSubmitRequest
    Private patientIDField As Integer

    Private pHAReviewedField As String

    Public Property PatientID() As Integer
        Get
            Return Me.patientIDField
        End Get
        Set(ByVal value As Integer)
            Me.patientIDField = value
        End Set
    End Property

    Public Property PHAReviewed() As String
        Get
            Return Me.pHAReviewedField
        End Get
        Set(ByVal value As String)
            Me.pHAReviewedField = value
        End Set
    End Property

End Class
End Namespace

#End Region
