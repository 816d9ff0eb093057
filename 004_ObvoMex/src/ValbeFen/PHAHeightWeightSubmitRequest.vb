' Sends a patient ID with a new weight and a new height as one XML submission. The properties are
' plain accessors.
#Region "PHA requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class PHAHeightWeightSubmitRequest
    Private patientIDField As Integer

    ''' <summary>
    ''' Weight is an Integer but height is a string. A fractional weight such as 70.5 fails to
    ''' deserialize, while any height text passes through unparsed.
    ''' </summary>
    Private newWeightField As Integer

    Private newHeightField As String

    Public Property PatientID() As Integer
        Get
            Return Me.patientIDField
        End Get
        Set(ByVal value As Integer)
            Me.patientIDField = value
        End Set
    End Property

    Public Property newWeight() As Integer
        Get
            Return Me.newWeightField
        End Get
        Set(ByVal value As Integer)
            Me.newWeightField = value
        End Set
    End Property

    Public Property newHeight() As String
        Get
            Return Me.newHeightField
        End Get
        Set(ByVal value As String)
            Me.newHeightField = value
        End Set
    End Property

End Class
End Namespace

#End Region
