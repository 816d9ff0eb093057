' XML data shapes for referrals and specialist access to patients. There is a referral row with
' id, name and update time, a request keyed by patient id, a patient row carrying a site id, and a
' request keyed by site and user id. Each class is private fields behind public read/write
' properties in one shared XML namespace, with no validation, and none refers to another.
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel

Namespace ValbeFen
    ''' <summary>
    ''' One referral row. updatedDt is a real DateTime here, unlike the string dates in the topic
    ''' classes, so XmlSerializer writes it as an xs:dateTime value, and an unset one goes out as
    ''' DateTime.MinValue.
    ''' </summary>
    <GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <Serializable()> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <DesignerCategoryAttribute("code")> _
    Public Class PatientReferrals
        Private idField As Integer

        Private nameField As String

        Private updatedDtField As DateTime

        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set(ByVal value As Integer)
                Me.idField = value
            End Set
        End Property

        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        Public Property updatedDt() As DateTime
            Get
                Return Me.updatedDtField
            End Get
            Set(ByVal value As DateTime)
                Me.updatedDtField = value
            End Set
        End Property
    End Class

    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <DesignerCategoryAttribute("code")> _
    Public Class PatientReferralsRequest
        Private patientIdField As Integer

        Public Property patientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set(ByVal value As Integer)
                Me.patientIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Patient row tied to a site. The siteID property uses the shorter form without ByVal, which
    ''' behaves the same as the other setters.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <DesignerCategoryAttribute("code")> _
    Public Class SpecialistPatients
        Private idField As Integer

        Private nameField As String

        Private siteIDField As Integer

        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set(ByVal value As Integer)
                Me.idField = value
            End Set
        End Property

        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        Public Property siteID As Integer
            Get
                Return Me.siteIDField
            End Get
            Set(value As Integer)
                Me.siteIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request keyed by both a site id and a user id; either one is 0 if not assigned.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <DesignerCategoryAttribute("code")> _
    Public Class SpecialistPatientAccessRequest
        Private siteIdField As Integer

        Private userIdField As Integer

        Public Property siteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set(ByVal value As Integer)
                Me.siteIdField = value
            End Set
        End Property

        Public Property userId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set(ByVal value As Integer)
                Me.userIdField = value
            End Set
        End Property
    End Class
End Namespace
