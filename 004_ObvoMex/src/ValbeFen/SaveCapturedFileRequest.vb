' Carries captured file content as text, together with the patient, referral and user IDs and a
' creation time, for one XML save request. Each property is a plain accessor with no checks.
#Region "Captured file requests"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class SaveCapturedFileRequest
    ''' <summary>
    ''' The content travels as a string, and nothing here encodes or decodes it.
    ''' </summary>
    Private dataAsStringField As String

    Private patientIdField As Integer

    Private referralIdField As Integer

    ''' <summary>
    ''' Held as a Long count, not a Date, and the class never converts it. A millisecond count, as
    ''' the name reads, passes Integer's 2,147,483,647 after about 24.8 days, which is why a Long is
    ''' needed.
    ''' </summary>
    Private createdDatetTimeMSField As Long

    ''' <summary>
    ''' Defaults to 0 and is always written, like the other ID fields.
    ''' </summary>
    Private currentUserIdField As Integer

    Public Property DataAsString() As String
        Get
            Return Me.dataAsStringField
        End Get
        Set(ByVal value As String)
            Me.dataAsStringField = value
        End Set
    End Property

    Public Property PatientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set(ByVal value As Integer)
            Me.patientIdField = value
        End Set
    End Property

    Public Property ReferralId() As Integer
        Get
            Return Me.referralIdField
        End Get
        Set(ByVal value As Integer)
            Me.referralIdField = value
        End Set
    End Property

    Public Property CreatedDatetTimeMS() As Long
        Get
            Return Me.createdDatetTimeMSField
        End Get
        Set(ByVal value As Long)
            Me.createdDatetTimeMSField = value
        End Set
    End Property

    Public Property CurrentUserId() As Integer
        Get
            Return Me.currentUserIdField
        End Get
        Set(ByVal value As Integer)
            Me.currentUserIdField = value
        End Set
    End Property

End Class
End Namespace

#End Region
