' Wraps one patient ID for an XML request through a plain accessor. An unset ID goes out as 0
' rather than being left out.
#Region "Patient requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class GetPatientNameByIdRequest
    Private patientIdField As Integer

    Public Property PatientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set(ByVal value As Integer)
            Me.patientIdField = value
        End Set
    End Property

End Class
End Namespace

#End Region
