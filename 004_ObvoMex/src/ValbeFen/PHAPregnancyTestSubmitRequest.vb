' Carries a patient ID and a test answer for XML submission. The answer is a string, so no fixed
' set of values is enforced, and Nothing leaves its element out.
#Region "PHA requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class PHAPregnancyTestSubmitRequest
    ''' <summary>
    ''' Defaults to 0 and is always written.
    ''' </summary>
    Private patientIDField As Integer

    Private isPregField As String

    Public Property PatientID() As Integer
        Get
            Return Me.patientIDField
        End Get
        Set(ByVal value As Integer)
            Me.patientIDField = value
        End Set
    End Property

    Public Property isPreg() As String
        Get
            Return Me.isPregField
        End Get
        Set(ByVal value As String)
            Me.isPregField = value
        End Set
    End Property

End Class
End Namespace

#End Region
