' Request and response shapes for specialist lookup and availability scheduling. They cover
' single-site and referral specialist requests, available specialists for a given date, setting an
' appointment's status color, and adding or deleting availability, with a small error-and-message
' response for deletion. Every class is private fields behind public read/write properties with no
' checks, and all share one XML namespace so XmlSerializer treats them as one contract. Property
' names mix casing such as siteId, specialtyID and PatientID, and since XmlSerializer uses
' property names as element names by default, that exact casing is what the XML must match.
' Several requests carry timeZoneOffsetMinutes as a Double.
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel


Namespace ValbeFen
    ''' <summary>
    ''' Request carrying only a site id as an Integer, which is 0 when unset.
    ''' </summary>
    <Serializable()> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class singleSiteSpecialistRequest
        Private siteIdField As Integer

        Public Property siteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set(ByVal value As Integer)
                Me.siteIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request for referral specialists at a site for one specialty and one patient. All three ids
    ''' are Integers and default to 0 when unset.
    ''' </summary>
    <Serializable()> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class schedulerCUAvailabalReferralSpecialistsRequest
        Private siteIdField As Integer

        Private specialtyIDField As Integer

        Private patientIDField As Integer

        Public Property siteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set(ByVal value As Integer)
                Me.siteIdField = value
            End Set
        End Property

        Public Property specialtyID() As Integer
            Get
                Return Me.specialtyIDField
            End Get
            Set(ByVal value As Integer)
                Me.specialtyIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Cased PatientID here while the other two properties start lowercase. The element name in
        ''' the XML follows this exact casing.
        ''' </summary>
        Public Property PatientID() As Integer
            Get
                Return Me.patientIDField
            End Get
            Set(ByVal value As Integer)
                Me.patientIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request for available specialists. Unlike the other requests, siteId is a String here. The
    ''' day can be given both as separate year, month and day integers and as the date string, and
    ''' nothing in this class keeps the two forms consistent.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class schedulerCUAvailabalSpecialistsRequest
        Private siteIdField As String

        Private monthField As Integer

        ''' <summary>
        ''' A Double rather than an Integer, so fractional minute offsets fit. It is 0 when the
        ''' caller does not set it.
        ''' </summary>
        Private timeZoneOffsetMinutesField As Double

        ''' <summary>
        ''' Defaults to False when never assigned.
        ''' </summary>
        Private includeSubSitesField As Boolean

        Private dateField As String

        Private dayField As Integer

        Private patientIdField As Integer

        Private referralIdField As Integer

        Private yearField As Integer

        Public Property siteId() As String
            Get
                Return Me.siteIdField
            End Get
            Set(ByVal value As String)
                Me.siteIdField = value
            End Set
        End Property

        Public Property month() As Integer
            Get
                Return Me.monthField
            End Get
            Set(ByVal value As Integer)
                Me.monthField = value
            End Set
        End Property

        Public Property timeZoneOffsetMinutes() As Double
            Get
                Return Me.timeZoneOffsetMinutesField
            End Get
            Set(ByVal value As Double)
                Me.timeZoneOffsetMinutesField = value
            End Set
        End Property

        Public Property includeSubSites() As Boolean
            Get
                Return Me.includeSubSitesField
            End Get
            Set(ByVal value As Boolean)
                Me.includeSubSitesField = value
            End Set
        End Property

        ''' <summary>
        ''' Brackets escape the keyword Date so the property can be called date; the XML element is
        ''' still named date.
        ''' </summary>
        Public Property [date]() As String
            Get
                Return Me.dateField
            End Get
            Set(ByVal value As String)
                Me.dateField = value
            End Set
        End Property

        Public Property day() As Integer
            Get
                Return Me.dayField
            End Get
            Set(ByVal value As Integer)
                Me.dayField = value
            End Set
        End Property

        Public Property patientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set(ByVal value As Integer)
                Me.patientIdField = value
            End Set
        End Property

        Public Property referralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set(ByVal value As Integer)
                Me.referralIdField = value
            End Set
        End Property

        Public Property year() As Integer
            Get
                Return Me.yearField
            End Get
            Set(ByVal value As Integer)
                Me.yearField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request carrying only the caller's time zone offset in minutes, as a Double.
    ''' </summary>
    <Serializable()> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class schedulerCUAvailabilityrequestclass
        Private timeZoneOffsetMinutesField As Double

        Public Property timeZoneOffsetMinutes() As Double
            Get
                Return Me.timeZoneOffsetMinutesField
            End Get
            Set(ByVal value As Double)
                Me.timeZoneOffsetMinutesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Sets an appointment's status through a color string. The value is free text and is not
    ''' checked against any list here.
    ''' </summary>
    <Serializable()> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class schedulerSetAppointmentStatusRequestClass
        Private appointmentIdField As Integer

        Private statusColorField As String

        Public Property AppointmentId() As Integer
            Get
                Return Me.appointmentIdField
            End Get
            Set(ByVal value As Integer)
                Me.appointmentIdField = value
            End Set
        End Property

        Public Property StatusColor() As String
            Get
                Return Me.statusColorField
            End Get
            Set(ByVal value As String)
                Me.statusColorField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Names the availability entry to delete through an appointment id, which is 0 when unset.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DeleteAvailabilityRequest
        Private editAppointmentIdField As Integer

        Public Property editAppointmentId() As Integer
            Get
                Return Me.editAppointmentIdField
            End Get
            Set(ByVal value As Integer)
                Me.editAppointmentIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Outcome of a delete: error is the failure flag and msg carries accompanying text. A response
    ''' without an error element deserializes with error False.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DeleteAvailabilityClassResponse
        Private errorField As Boolean

        Private msgField As String

        ''' <summary>
        ''' Brackets escape the keyword Error; the property and its XML element are still named
        ''' error.
        ''' </summary>
        Public Property [error]() As Boolean
            Get
                Return Me.errorField
            End Get
            Set(ByVal value As Boolean)
                Me.errorField = value
            End Set
        End Property

        Public Property msg() As String
            Get
                Return Me.msgField
            End Get
            Set(ByVal value As String)
                Me.msgField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request that adds availability. days is free text for the day selection, hourStart and
    ''' hourEnd bound the hours, and dateStart and dateEnd bound the dates. The class does not check
    ''' that starts come before ends.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AddAvailabilityRequest
        Private daysField As String

        ''' <summary>
        ''' At class level, Dim declares a private field just as Private does. DateTime and Date
        ''' name the same type in VB, so these fields match the Date properties below.
        ''' </summary>
        Dim hourStartField As DateTime
        Dim hourEndField As DateTime
        ''' <summary>
        ''' An unset DateTime stays at DateTime.MinValue and, being a value type, is still written
        ''' to the XML. A missing date therefore goes out as that minimum rather than being left
        ''' out.
        ''' </summary>
        Private dateStartField As DateTime

        Private dateEndField As DateTime

        Private timeZoneOffsetMinutesField As Double

        Public Property days() As String
            Get
                Return Me.daysField
            End Get
            Set(ByVal value As String)
                Me.daysField = value
            End Set
        End Property

        Public Property hourStart() As Date
            Get
                Return Me.hourStartField
            End Get
            Set(ByVal value As Date)
                Me.hourStartField = value
            End Set
        End Property

        Public Property hourEnd() As Date
            Get
                Return Me.hourEndField
            End Get
            Set(ByVal value As Date)
                Me.hourEndField = value
            End Set
        End Property

        Public Property dateStart() As Date
            Get
                Return Me.dateStartField
            End Get
            Set(ByVal value As Date)
                Me.dateStartField = value
            End Set
        End Property

        Public Property dateEnd() As Date
            Get
                Return Me.dateEndField
            End Get
            Set(ByVal value As Date)
                Me.dateEndField = value
            End Set
        End Property

        Public Property timeZoneOffsetMinutes() As Double
            Get
                Return Me.timeZoneOffsetMinutesField
            End Get
            Set(ByVal value As Double)
                Me.timeZoneOffsetMinutesField = value
            End Set
        End Property
    End Class
End Namespace
