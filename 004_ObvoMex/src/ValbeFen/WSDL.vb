' Defines the XML message shapes a web-service client exchanges: request classes that callers fill
' and send, response classes that report an error flag and, in most cases, a message, and nested
' data types such as ResourceInfo, AvailabilityInfo and iCal. Each public property reads and
' writes one private backing field, with no validation, defaults or conversion, so values pass
' through unchanged. XmlSerializer reads the public properties by reflection and maps each one to
' an element of the same name, in the namespace set by each class's XmlTypeAttribute. Nesting uses
' typed properties and arrays, so a NotificationsRequest can carry an iCal object and a
' ResourceInfo can hold child ResourceInfo items.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ValbeFen
''' <summary>
''' Request holding a specialist identifier and a time-zone offset. Property names, not private
''' field names, become XML element names, so renaming a property changes the wire format. Field
''' names only matter to formatters that honour SerializableAttribute, which store private fields by
''' name. DebuggerStepThroughAttribute makes the debugger step over these accessors rather than into
''' them. DesignerCategoryAttribute("code") makes the class open as code, not in a designer.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class schedulerSpecialistsAvailRequest

    ''' <summary>
    ''' Held as a String, so any identifier format passes through. When the value is Nothing,
    ''' XmlSerializer leaves the element out entirely rather than writing an empty one.
    ''' </summary>
    Private specialistIdField As String

    ''' <summary>
    ''' A Double allows fractional offsets. XmlConvert formats it, so 330.0 goes out as 330 and
    ''' -90.5 as -90.5. An unset offset is 0 and is still written, so a receiver cannot tell it
    ''' apart from a real zero offset.
    ''' </summary>
    Private timeZoneOffsetMinutesField As Double

    '''<remarks/>
    Public Property specialistId() As String
        Get
            Return Me.specialistIdField
        End Get
        Set(ByVal value As String)
            Me.specialistIdField = value
        End Set
    End Property

    '''<remarks/>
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
''' Node of a tree: children holds further ResourceInfo items, and XmlSerializer nests them
''' recursively, so one object can describe a whole hierarchy. The serializer does not track shared
''' references. The same instance placed twice is written twice, and an object placed among its own
''' descendants makes serialization fail with a circular-reference error.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class ResourceInfo

    ''' <summary>
    ''' id and title are independent strings. Nothing here checks that ids are unique across a tree
    ''' of children.
    ''' </summary>
    Private idField As String

    Private titleField As String

    ''' <summary>
    ''' Backs the property declared as [type]. The brackets only escape the VB keyword, so the XML
    ''' element is named type.
    ''' </summary>
    Private typeField As String

    ''' <summary>
    ''' A single string. These classes do no splitting or joining, so whatever separator convention
    ''' the value follows is kept entirely by whoever produces and reads it.
    ''' </summary>
    Private csvSitesField As String

    ''' <summary>
    ''' When Nothing, the children element is omitted. An empty array writes an empty wrapper
    ''' element. On reading, XmlSerializer builds a new array from child elements named
    ''' ResourceInfo; if the wrapper is absent, the property stays Nothing.
    ''' </summary>
    Private childrenField() As ResourceInfo

    '''<remarks/>
    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property title() As String
        Get
            Return Me.titleField
        End Get
        Set(ByVal value As String)
            Me.titleField = value
        End Set
    End Property

    '''<remarks/>
    Public Property [type]() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property csvSites() As String
        Get
            Return Me.csvSitesField
        End Get
        Set(ByVal value As String)
            Me.csvSitesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property children() As ResourceInfo()
        Get
            ' Returns the stored array itself, not a copy, so changes to its items are visible
            ' through every reference to this node.
            Return Me.childrenField
        End Get
        Set(ByVal value As ResourceInfo())
            Me.childrenField = value
        End Set
    End Property
End Class

''' <summary>
''' Flat record of three strings. Any string left as Nothing is omitted from the XML. Unlike
''' ResourceInfo it has no nested collection, so any link between records must be carried in these
''' string values.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class SitesInfo

    Private idField As String

    Private nameField As String

    Private parentIdField As String

    '''<remarks/>
    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    '''<remarks/>
    Public Property parentId() As String
        Get
            Return Me.parentIdField
        End Get
        Set(ByVal value As String)
            Me.parentIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Two-value request. The Boolean is a value type, so it is always serialized, as false by default;
''' only MeetingId can be absent from the XML. The elements are named Status and MeetingId,
''' following the capitalised property names rather than the fields.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class DashboardWVMReadyToggleRequestClass

    ''' <summary>
    ''' Default false. A receiver sees false both when the caller chose it and when the caller never
    ''' set it.
    ''' </summary>
    Private statusField As Boolean

    Private meetingIdField As String

    '''<remarks/>
    Public Property Status() As Boolean
        Get
            Return Me.statusField
        End Get
        Set(ByVal value As Boolean)
            Me.statusField = value
        End Set
    End Property

    '''<remarks/>
    Public Property MeetingId() As String
        Get
            Return Me.meetingIdField
        End Get
        Set(ByVal value As String)
            Me.meetingIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Outcome of an appointment creation call. The four values are independent: SchedApptID stays 0
''' and JoinURL stays Nothing whenever those elements are absent from the reply, whatever error
''' says.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class CreateAppointmentClassResponse

    ''' <summary>
    ''' Backs [error]. The brackets escape the VB keyword Error, giving an element named error.
    ''' </summary>
    Private errorField As Boolean

    Private msgField As String

    ''' <summary>
    ''' An Integer, so an incoming value outside -2147483648 to 2147483647 makes XmlSerializer throw
    ''' instead of wrapping around.
    ''' </summary>
    Private schedApptIDField As Integer

    ''' <summary>
    ''' Stored as plain text. Nothing here checks that it is a well-formed URL.
    ''' </summary>
    Private joinURLField As String

    '''<remarks/>
    Public Property [error]() As Boolean
        Get
            Return Me.errorField
        End Get
        Set(ByVal value As Boolean)
            Me.errorField = value
        End Set
    End Property

    '''<remarks/>
    Public Property msg() As String
        Get
            Return Me.msgField
        End Get
        Set(ByVal value As String)
            Me.msgField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SchedApptID() As Integer
        Get
            Return Me.schedApptIDField
        End Get
        Set(ByVal value As Integer)
            Me.schedApptIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property JoinURL() As String
        Get
            Return Me.joinURLField
        End Get
        Set(ByVal value As String)
            Me.joinURLField = value
        End Set
    End Property
End Class

''' <summary>
''' Largest request here. It carries a time window, subject text, the people and groups involved,
''' meeting link details and several Boolean switches. No member branches on any value, so every
''' field is sent as set. Value-type fields left unset go out as 0, false or 0001-01-01T00:00:00.
''' Reordering the properties can change the element order XmlSerializer writes.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class CreateAppointmentRequest

    ''' <summary>
    ''' userId and the other Integer IDs in this class are value types, so each is always written,
    ''' and 0 is what an unset one sends.
    ''' </summary>
    Private userIdField As Integer

    ''' <summary>
    ''' The day, start time and end time are kept as three separate Dates. The class neither
    ''' combines them nor checks that timeStart comes before timeEnd. XmlSerializer writes each as a
    ''' full xs:dateTime with a suffix set by the value's Kind: Z for Utc, the machine's offset for
    ''' Local, none for Unspecified.
    ''' </summary>
    Private dateField As Date

    Private timeStartField As Date

    ''' <summary>
    ''' An unset timeEnd serializes as 0001-01-01T00:00:00, the DateTime default, not as a missing
    ''' element.
    ''' </summary>
    Private timeEndField As Date

    ''' <summary>
    ''' title and description are independent strings, each omitted from the XML when Nothing.
    ''' </summary>
    Private titleField As String

    Private descriptionField As String

    Private patientIdField As Integer

    Private referralIdField As Integer

    Private editAppointmentIdField As Integer

    ''' <summary>
    ''' The property shares its name with its type, which VB resolves because the As clause is read
    ''' as a type. The element is named VMeetingType here but vMeetingType in AvailabilityInfo. XML
    ''' names are case-sensitive, so these are two distinct element names even though VB treats the
    ''' spellings alike.
    ''' </summary>
    Private vMeetingTypeField As VMeetingType

    ''' <summary>
    ''' OtherJoinURL and OtherMeetingId are stored separately. Setting one does not fill or clear
    ''' the other.
    ''' </summary>
    Private otherJoinURLField As String

    Private otherMeetingIdField As String

    ''' <summary>
    ''' Any attendee list travels packed into this one string. These classes neither split nor
    ''' validate it.
    ''' </summary>
    Private attendeesField As String

    Private isSpecialistViewField As Boolean

    ''' <summary>
    ''' Sent alongside the three Date fields. The class does not apply the offset to them, so the
    ''' Dates go out exactly as set.
    ''' </summary>
    Private timeZoneOffsetMinutesField As Double

    ''' <summary>
    ''' IncludeJoinURLPatient and IncludeJoinURLAttendee are separate flags, each false unless set,
    ''' and neither affects the other.
    ''' </summary>
    Private includeJoinURLPatientField As Boolean

    Private includeJoinURLAttendeeField As Boolean

    ''' <summary>
    ''' Both skip flags default to false, so a request that never sets them sends false for each.
    ''' </summary>
    Private skipAppointmentConflictCheckField As Boolean

    Private skipSpecialistAvailabilityCheckField As Boolean

    ''' <summary>
    ''' SendNotifications and SendNotificationsToMyself are independent. Setting one does not change
    ''' the other.
    ''' </summary>
    Private sendNotificationsField As Boolean

    Private sendNotificationsToMyselfField As Boolean

    ''' <summary>
    ''' Written as a GroupIds wrapper with one int child per entry; for example, {4, 9} becomes two
    ''' int elements holding 4 and 9. Nothing omits the wrapper, and an empty array writes it empty.
    ''' </summary>
    Private groupIdsField() As Integer

    ''' <summary>
    ''' siteId is lowercase here and in AvailabilityInfo, but SiteId in ResendAppointmentRequest,
    ''' which produces a different element name.
    ''' </summary>
    Private siteIdField As Integer

    ''' <summary>
    ''' Passed through untouched. The matching property in AvailabilityInfo is spelled ZCallout, so
    ''' the element names differ by case between the two classes.
    ''' </summary>
    Private zCalloutField As String

    '''<remarks/>
    Public Property userId() As Integer
        Get
            Return Me.userIdField
        End Get
        Set(ByVal value As Integer)
            Me.userIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property [date]() As Date
        Get
            Return Me.dateField
        End Get
        Set(ByVal value As Date)
            Me.dateField = value
        End Set
    End Property

    '''<remarks/>
    Public Property timeStart() As Date
        Get
            Return Me.timeStartField
        End Get
        Set(ByVal value As Date)
            Me.timeStartField = value
        End Set
    End Property

    '''<remarks/>
    Public Property timeEnd() As Date
        Get
            Return Me.timeEndField
        End Get
        Set(ByVal value As Date)
            Me.timeEndField = value
        End Set
    End Property

    '''<remarks/>
    Public Property title() As String
        Get
            Return Me.titleField
        End Get
        Set(ByVal value As String)
            Me.titleField = value
        End Set
    End Property

    '''<remarks/>
    Public Property description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property

    '''<remarks/>
    Public Property patientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set(ByVal value As Integer)
            Me.patientIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property referralId() As Integer
        Get
            Return Me.referralIdField
        End Get
        Set(ByVal value As Integer)
            Me.referralIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property editAppointmentId() As Integer
        Get
            Return Me.editAppointmentIdField
        End Get
        Set(ByVal value As Integer)
            Me.editAppointmentIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property VMeetingType() As VMeetingType
        Get
            Return Me.vMeetingTypeField
        End Get
        Set(ByVal value As VMeetingType)
            Me.vMeetingTypeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property OtherJoinURL() As String
        Get
            Return Me.otherJoinURLField
        End Get
        Set(ByVal value As String)
            Me.otherJoinURLField = value
        End Set
    End Property

    '''<remarks/>
    Public Property OtherMeetingId() As String
        Get
            Return Me.otherMeetingIdField
        End Get
        Set(ByVal value As String)
            Me.otherMeetingIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Attendees() As String
        Get
            Return Me.attendeesField
        End Get
        Set(ByVal value As String)
            Me.attendeesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property isSpecialistView() As Boolean
        Get
            Return Me.isSpecialistViewField
        End Get
        Set(ByVal value As Boolean)
            Me.isSpecialistViewField = value
        End Set
    End Property

    '''<remarks/>
    Public Property timeZoneOffsetMinutes() As Double
        Get
            Return Me.timeZoneOffsetMinutesField
        End Get
        Set(ByVal value As Double)
            Me.timeZoneOffsetMinutesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IncludeJoinURLPatient() As Boolean
        Get
            Return Me.includeJoinURLPatientField
        End Get
        Set(ByVal value As Boolean)
            Me.includeJoinURLPatientField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IncludeJoinURLAttendee() As Boolean
        Get
            Return Me.includeJoinURLAttendeeField
        End Get
        Set(ByVal value As Boolean)
            Me.includeJoinURLAttendeeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property skipAppointmentConflictCheck() As Boolean
        Get
            Return Me.skipAppointmentConflictCheckField
        End Get
        Set(ByVal value As Boolean)
            Me.skipAppointmentConflictCheckField = value
        End Set
    End Property

    '''<remarks/>
    Public Property skipSpecialistAvailabilityCheck() As Boolean
        Get
            Return Me.skipSpecialistAvailabilityCheckField
        End Get
        Set(ByVal value As Boolean)
            Me.skipSpecialistAvailabilityCheckField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SendNotifications() As Boolean
        Get
            Return Me.sendNotificationsField
        End Get
        Set(ByVal value As Boolean)
            Me.sendNotificationsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SendNotificationsToMyself() As Boolean
        Get
            Return Me.sendNotificationsToMyselfField
        End Get
        Set(ByVal value As Boolean)
            Me.sendNotificationsToMyselfField = value
        End Set
    End Property

    '''<remarks/>
    Public Property GroupIds() As Integer()
        Get
            ' The setter stores the caller's array reference, so changes the caller later makes to
            ' that array appear in this request when it is serialized.
            Return Me.groupIdsField
        End Get
        Set(ByVal value As Integer())
            Me.groupIdsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property siteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set(ByVal value As Integer)
            Me.siteIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property zCallout() As String
        Get
            Return Me.zCalloutField
        End Get
        Set(ByVal value As String)
            Me.zCalloutField = value
        End Set
    End Property
End Class

''' <summary>
''' Single-value request holding an appointment number. The field is an Integer, so an instance that
''' was never filled still serializes, sending ScheduleAppointmentID as 0.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class SchedulerReminderRequest

    Private scheduleAppointmentIDField As Integer

    '''<remarks/>
    Public Property ScheduleAppointmentID() As Integer
        Get
            Return Me.scheduleAppointmentIDField
        End Get
        Set(ByVal value As Integer)
            Me.scheduleAppointmentIDField = value
        End Set
    End Property
End Class

''' <summary>
''' Same elements, error and msg, as ResendAppointmentClassResponse and the first two members of
''' CreateAppointmentClassResponse, yet there is no shared base type. .NET code cannot handle them
''' through one type, and a change to one must be repeated in the others to keep them alike.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class DeleteAppointmentClassResponse

    ''' <summary>
    ''' Backs [error]. Default false, so an empty reply body reads as no error once deserialized.
    ''' </summary>
    Private errorField As Boolean

    Private msgField As String

    '''<remarks/>
    Public Property [error]() As Boolean
        Get
            Return Me.errorField
        End Get
        Set(ByVal value As Boolean)
            Me.errorField = value
        End Set
    End Property

    '''<remarks/>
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
''' Repeats several member names of CreateAppointmentRequest: editAppointmentId, userId, patientId,
''' referralId, Attendees, the two notification flags and description. The spelling and case are
''' identical, so each maps to the same element name in both messages.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class DeleteAppointmentRequest

    ''' <summary>
    ''' Unlike CreateAppointmentRequest, this class has no Date or time-zone field, so only
    ''' identifiers, text and flags are sent with this request.
    ''' </summary>
    Private editAppointmentIdField As Integer

    Private userIdField As Integer

    ''' <summary>
    ''' patientId and referralId are always written, 0 when unset, because they are value types.
    ''' </summary>
    Private patientIdField As Integer

    Private referralIdField As Integer

    Private attendeesField As String

    ''' <summary>
    ''' Default false, so both notification flags are sent as false unless the caller sets them.
    ''' </summary>
    Private sendNotificationsField As Boolean

    Private sendNotificationsToMyselfField As Boolean

    Private descriptionField As String

    '''<remarks/>
    Public Property editAppointmentId() As Integer
        Get
            Return Me.editAppointmentIdField
        End Get
        Set(ByVal value As Integer)
            Me.editAppointmentIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property userId() As Integer
        Get
            Return Me.userIdField
        End Get
        Set(ByVal value As Integer)
            Me.userIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property patientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set(ByVal value As Integer)
            Me.patientIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property referralId() As Integer
        Get
            Return Me.referralIdField
        End Get
        Set(ByVal value As Integer)
            Me.referralIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Attendees() As String
        Get
            Return Me.attendeesField
        End Get
        Set(ByVal value As String)
            Me.attendeesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SendNotifications() As Boolean
        Get
            Return Me.sendNotificationsField
        End Get
        Set(ByVal value As Boolean)
            Me.sendNotificationsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SendNotificationsToMyself() As Boolean
        Get
            Return Me.sendNotificationsToMyselfField
        End Get
        Set(ByVal value As Boolean)
            Me.sendNotificationsToMyselfField = value
        End Set
    End Property

    '''<remarks/>
    Public Property description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property
End Class

''' <summary>
''' Two-member response: error defaults to false, and msg is Nothing unless the reply contains a msg
''' element.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class ResendAppointmentClassResponse

    Private errorField As Boolean

    Private msgField As String

    '''<remarks/>
    Public Property [error]() As Boolean
        Get
            Return Me.errorField
        End Get
        Set(ByVal value As Boolean)
            Me.errorField = value
        End Set
    End Property

    '''<remarks/>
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
''' Uses SiteId with a capital S, while CreateAppointmentRequest and AvailabilityInfo use siteId.
''' XML names are case-sensitive, so these are different elements even though VB treats the names
''' alike.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class ResendAppointmentRequest

    Private siteIdField As Integer

    ''' <summary>
    ''' AppointmentId is an Integer that is always written, so an unset instance sends 0.
    ''' </summary>
    Private appointmentIdField As Integer

    '''<remarks/>
    Public Property SiteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set(ByVal value As Integer)
            Me.siteIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property AppointmentId() As Integer
        Get
            Return Me.appointmentIdField
        End Get
        Set(ByVal value As Integer)
            Me.appointmentIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Start and end of one range, kept as strings rather than Dates. XmlSerializer copies the text
''' without parsing, so the date format is whatever the sender chose, and nothing checks that start
''' comes before end. The brackets on [end] escape the VB keyword End, so the element is named end.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class AvailabilityDateRanges

    Private startField As String

    Private endField As String

    '''<remarks/>
    Public Property start() As String
        Get
            Return Me.startField
        End Get
        Set(ByVal value As String)
            Me.startField = value
        End Set
    End Property

    '''<remarks/>
    Public Property [end]() As String
        Get
            Return Me.endField
        End Get
        Set(ByVal value As String)
            Me.endField = value
        End Set
    End Property
End Class

''' <summary>
''' Broadest record here. It combines calendar placement (start, end, dow, ranges), display values
''' (rendering, className, StatusColor, title), appointment fields also found in
''' CreateAppointmentRequest, and meeting link data. start and _start, and end and _end, are
''' separate strings, and _startdatetime is a Date. No property keeps them in step, so code that
''' sets one must set the others itself.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class AvailabilityInfo

    Private idField As String

    Private resourceIdField As String

    ''' <summary>
    ''' rendering and className are free strings written as given. Nothing here restricts their
    ''' values.
    ''' </summary>
    Private renderingField As String

    Private startField As String

    Private endField As String

    ''' <summary>
    ''' dow is a string, not a number or array, so whatever form it takes is chosen by the code that
    ''' fills it.
    ''' </summary>
    Private dowField As String

    Private classNameField As String

    ''' <summary>
    ''' Written as a ranges wrapper with one AvailabilityDateRanges child per item. Nothing omits
    ''' it, and an empty array writes an empty wrapper.
    ''' </summary>
    Private rangesField() As AvailabilityDateRanges

    Private titleField As String

    Private descriptionField As String

    Private patientIdField As Integer

    Private referralIdField As Integer

    Private vMeetingTypeField As VMeetingType

    Private otherMeetingIdField As String

    Private otherJoinURLField As String

    Private attendeesField As String

    ''' <summary>
    ''' Kept apart from OtherJoinURL. Each property stores its own string, and neither falls back to
    ''' the other when empty.
    ''' </summary>
    Private zoomJoinURLField As String

    Private _startField As String

    ''' <summary>
    ''' The only Date among the time members of this class. Unset, it serializes as
    ''' 0001-01-01T00:00:00, while the string members are omitted when Nothing.
    ''' </summary>
    Private _startdatetimeField As Date

    Private _endField As String

    ''' <summary>
    ''' An Integer array, unlike the single-string lists in NotificationsRequest. Moving values
    ''' between them needs an explicit conversion.
    ''' </summary>
    Private groupIdsField() As Integer

    Private zoomHostKeyField As String

    Private zoomPasswordField As String

    Private zCalloutField As String

    ''' <summary>
    ''' authorId and authorName are stored independently. The class does not derive one from the
    ''' other.
    ''' </summary>
    Private authorIdField As Integer

    ''' <summary>
    ''' siteId is an Integer that is always written, so 0 is sent when unset.
    ''' </summary>
    Private siteIdField As Integer

    Private statusColorField As String

    Private authorNameField As String

    '''<remarks/>
    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property resourceId() As String
        Get
            Return Me.resourceIdField
        End Get
        Set(ByVal value As String)
            Me.resourceIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property rendering() As String
        Get
            Return Me.renderingField
        End Get
        Set(ByVal value As String)
            Me.renderingField = value
        End Set
    End Property

    '''<remarks/>
    Public Property start() As String
        Get
            Return Me.startField
        End Get
        Set(ByVal value As String)
            Me.startField = value
        End Set
    End Property

    '''<remarks/>
    Public Property [end]() As String
        Get
            Return Me.endField
        End Get
        Set(ByVal value As String)
            Me.endField = value
        End Set
    End Property

    '''<remarks/>
    Public Property dow() As String
        Get
            Return Me.dowField
        End Get
        Set(ByVal value As String)
            Me.dowField = value
        End Set
    End Property

    '''<remarks/>
    Public Property className() As String
        Get
            Return Me.classNameField
        End Get
        Set(ByVal value As String)
            Me.classNameField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ranges() As AvailabilityDateRanges()
        Get
            Return Me.rangesField
        End Get
        Set(ByVal value As AvailabilityDateRanges())
            Me.rangesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property title() As String
        Get
            Return Me.titleField
        End Get
        Set(ByVal value As String)
            Me.titleField = value
        End Set
    End Property

    '''<remarks/>
    Public Property description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property

    '''<remarks/>
    Public Property patientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set(ByVal value As Integer)
            Me.patientIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property referralId() As Integer
        Get
            Return Me.referralIdField
        End Get
        Set(ByVal value As Integer)
            Me.referralIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property vMeetingType() As VMeetingType
        Get
            Return Me.vMeetingTypeField
        End Get
        Set(ByVal value As VMeetingType)
            Me.vMeetingTypeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property OtherMeetingId() As String
        Get
            Return Me.otherMeetingIdField
        End Get
        Set(ByVal value As String)
            Me.otherMeetingIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property OtherJoinURL() As String
        Get
            Return Me.otherJoinURLField
        End Get
        Set(ByVal value As String)
            Me.otherJoinURLField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Attendees() As String
        Get
            Return Me.attendeesField
        End Get
        Set(ByVal value As String)
            Me.attendeesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ZoomJoinURL() As String
        Get
            Return Me.zoomJoinURLField
        End Get
        Set(ByVal value As String)
            Me.zoomJoinURLField = value
        End Set
    End Property

    '''<remarks/>
    Public Property _start() As String
        Get
            Return Me._startField
        End Get
        Set(ByVal value As String)
            Me._startField = value
        End Set
    End Property

    '''<remarks/>
    Public Property _startdatetime() As Date
        Get
            Return Me._startdatetimeField
        End Get
        Set(ByVal value As Date)
            Me._startdatetimeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property _end() As String
        Get
            Return Me._endField
        End Get
        Set(ByVal value As String)
            Me._endField = value
        End Set
    End Property

    '''<remarks/>
    Public Property groupIds() As Integer()
        Get
            Return Me.groupIdsField
        End Get
        Set(ByVal value As Integer())
            Me.groupIdsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ZoomHostKey() As String
        Get
            Return Me.zoomHostKeyField
        End Get
        Set(ByVal value As String)
            Me.zoomHostKeyField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ZoomPassword() As String
        Get
            Return Me.zoomPasswordField
        End Get
        Set(ByVal value As String)
            Me.zoomPasswordField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ZCallout() As String
        Get
            Return Me.zCalloutField
        End Get
        Set(ByVal value As String)
            Me.zCalloutField = value
        End Set
    End Property

    '''<remarks/>
    Public Property authorId() As Integer
        Get
            Return Me.authorIdField
        End Get
        Set(ByVal value As Integer)
            Me.authorIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property siteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set(ByVal value As Integer)
            Me.siteIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property StatusColor() As String
        Get
            Return Me.statusColorField
        End Get
        Set(ByVal value As String)
            Me.statusColorField = value
        End Set
    End Property

    '''<remarks/>
    Public Property authorName() As String
        Get
            Return Me.authorNameField
        End Get
        Set(ByVal value As String)
            Me.authorNameField = value
        End Set
    End Property
End Class

''' <summary>
''' Pairs an id string with the same Double offset used by schedulerSpecialistsAvailRequest and
''' CreateAppointmentRequest. The element name timeZoneOffsetMinutes matches theirs in spelling and
''' case.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class geteventidrequestclass

    ''' <summary>
    ''' A string id, omitted from the XML when Nothing. Any numeric form must be parsed outside this
    ''' class.
    ''' </summary>
    Private idField As String

    Private timeZoneOffsetMinutesField As Double

    '''<remarks/>
    Public Property id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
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
''' Calendar entry data carried inside NotificationsRequest through its iCal property. StartDate and
''' EndDate are Dates, so they serialize as xs:dateTime with their Kind suffix. Location,
''' Description, Subject, ID and Organizer are strings and are omitted when Nothing.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class iCal

    Private startDateField As Date

    ''' <summary>
    ''' EndDate is not checked against StartDate. An unset value goes out as 0001-01-01T00:00:00.
    ''' </summary>
    Private endDateField As Date

    Private locationField As String

    Private descriptionField As String

    Private subjectField As String

    Private idField As String

    Private organizerField As String

    ''' <summary>
    ''' An Integer sent as given. The class never increments it, so any counting across updates must
    ''' be done by the caller.
    ''' </summary>
    Private sequenceField As Integer

    ''' <summary>
    ''' NotificationsRequest also has its own IsCancel field. The two values are stored separately
    ''' and can disagree.
    ''' </summary>
    Private isCancelField As Boolean

    '''<remarks/>
    Public Property StartDate() As Date
        Get
            Return Me.startDateField
        End Get
        Set(ByVal value As Date)
            Me.startDateField = value
        End Set
    End Property

    '''<remarks/>
    Public Property EndDate() As Date
        Get
            Return Me.endDateField
        End Get
        Set(ByVal value As Date)
            Me.endDateField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Location() As String
        Get
            Return Me.locationField
        End Get
        Set(ByVal value As String)
            Me.locationField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Subject() As String
        Get
            Return Me.subjectField
        End Get
        Set(ByVal value As String)
            Me.subjectField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ID() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Organizer() As String
        Get
            Return Me.organizerField
        End Get
        Set(ByVal value As String)
            Me.organizerField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Sequence() As Integer
        Get
            Return Me.sequenceField
        End Get
        Set(ByVal value As Integer)
            Me.sequenceField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsCancel() As Boolean
        Get
            Return Me.isCancelField
        End Get
        Set(ByVal value As Boolean)
            Me.isCancelField = value
        End Set
    End Property
End Class

''' <summary>
''' Notification request that bundles recipient data (Phone, Specialists, addtlEmails and the csv
''' strings), message text in altMessage through altMessage5, several flags, and an optional nested
''' iCal. The nested object is held by reference, so changing that iCal instance after assigning it
''' changes what is serialized later.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class NotificationsRequest

    Private objectIDField As Integer

    Private phoneField As String

    ''' <summary>
    ''' Backs [Type]. The brackets escape the keyword, and the element is named Type with a capital
    ''' T.
    ''' </summary>
    Private typeField As String

    Private authTokenField As String

    Private specialistsField As String

    ''' <summary>
    ''' Five separate strings rather than an array. Each has its own element, altMessage through
    ''' altMessage5, and any left Nothing is left out of the XML.
    ''' </summary>
    Private altMessageField As String

    Private altMessage2Field As String

    Private altMessage3Field As String

    Private altMessage4Field As String

    Private altMessage5Field As String

    Private addtlEmailsField As String

    Private conIDField As String

    ''' <summary>
    ''' forceReferralComplete, isCancel, isReminder and the two send flags are all Booleans that
    ''' default to false and are always written.
    ''' </summary>
    Private forceReferralCompleteField As Boolean

    ''' <summary>
    ''' The field type and the property share the name iCal, and VB resolves the As clause to the
    ''' class. Nothing omits the nested element; an instance writes an iCal element with the class's
    ''' members as children.
    ''' </summary>
    Private iCalField As iCal

    Private isCancelField As Boolean

    Private isReminderField As Boolean

    Private meetingIDField As String

    ''' <summary>
    ''' These four lists travel as single strings, unlike the Integer array GroupIds in
    ''' CreateAppointmentRequest. Code moving data between the two must convert between array and
    ''' string form itself.
    ''' </summary>
    Private csvSpecialistIdsField As String

    Private csvPatientIdsField As String

    Private csvGroupIdsField As String

    Private csvAttendeesField As String

    ''' <summary>
    ''' aReferralId is an Integer, so 0 is sent when it is never set.
    ''' </summary>
    Private aReferralIdField As Integer

    Private sendNotificationsToMyselfField As Boolean

    Private sendNotificationsField As Boolean

    '''<remarks/>
    Public Property ObjectID() As Integer
        Get
            Return Me.objectIDField
        End Get
        Set(ByVal value As Integer)
            Me.objectIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Phone() As String
        Get
            Return Me.phoneField
        End Get
        Set(ByVal value As String)
            Me.phoneField = value
        End Set
    End Property

    '''<remarks/>
    Public Property [Type]() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property AuthToken() As String
        Get
            Return Me.authTokenField
        End Get
        Set(ByVal value As String)
            Me.authTokenField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Specialists() As String
        Get
            Return Me.specialistsField
        End Get
        Set(ByVal value As String)
            Me.specialistsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property altMessage() As String
        Get
            Return Me.altMessageField
        End Get
        Set(ByVal value As String)
            Me.altMessageField = value
        End Set
    End Property

    '''<remarks/>
    Public Property altMessage2() As String
        Get
            Return Me.altMessage2Field
        End Get
        Set(ByVal value As String)
            Me.altMessage2Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property altMessage3() As String
        Get
            Return Me.altMessage3Field
        End Get
        Set(ByVal value As String)
            Me.altMessage3Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property altMessage4() As String
        Get
            Return Me.altMessage4Field
        End Get
        Set(ByVal value As String)
            Me.altMessage4Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property altMessage5() As String
        Get
            Return Me.altMessage5Field
        End Get
        Set(ByVal value As String)
            Me.altMessage5Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property addtlEmails() As String
        Get
            Return Me.addtlEmailsField
        End Get
        Set(ByVal value As String)
            Me.addtlEmailsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ConID() As String
        Get
            Return Me.conIDField
        End Get
        Set(ByVal value As String)
            Me.conIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ForceReferralComplete() As Boolean
        Get
            Return Me.forceReferralCompleteField
        End Get
        Set(ByVal value As Boolean)
            Me.forceReferralCompleteField = value
        End Set
    End Property

    '''<remarks/>
    Public Property iCal() As iCal
        Get
            Return Me.iCalField
        End Get
        Set(ByVal value As iCal)
            Me.iCalField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsCancel() As Boolean
        Get
            Return Me.isCancelField
        End Get
        Set(ByVal value As Boolean)
            Me.isCancelField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsReminder() As Boolean
        Get
            Return Me.isReminderField
        End Get
        Set(ByVal value As Boolean)
            Me.isReminderField = value
        End Set
    End Property

    '''<remarks/>
    Public Property MeetingID() As String
        Get
            Return Me.meetingIDField
        End Get
        Set(ByVal value As String)
            Me.meetingIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property csvSpecialistIds() As String
        Get
            Return Me.csvSpecialistIdsField
        End Get
        Set(ByVal value As String)
            Me.csvSpecialistIdsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property csvPatientIds() As String
        Get
            Return Me.csvPatientIdsField
        End Get
        Set(ByVal value As String)
            Me.csvPatientIdsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property csvGroupIds() As String
        Get
            Return Me.csvGroupIdsField
        End Get
        Set(ByVal value As String)
            Me.csvGroupIdsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property csvAttendees() As String
        Get
            Return Me.csvAttendeesField
        End Get
        Set(ByVal value As String)
            Me.csvAttendeesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property aReferralId() As Integer
        Get
            Return Me.aReferralIdField
        End Get
        Set(ByVal value As Integer)
            Me.aReferralIdField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SendNotificationsToMyself() As Boolean
        Get
            Return Me.sendNotificationsToMyselfField
        End Get
        Set(ByVal value As Boolean)
            Me.sendNotificationsToMyselfField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SendNotifications() As Boolean
        Get
            Return Me.sendNotificationsField
        End Get
        Set(ByVal value As Boolean)
            Me.sendNotificationsField = value
        End Set
    End Property
End Class

''' <summary>
''' Reports failure through HasError, not the error and msg pair used by the other response classes.
''' Code checking for a failure must use the member name that matches this type.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class PatVisitInfoResponseClass

    Private joinURLField As String

    ''' <summary>
    ''' Default false. JoinURL is Nothing whenever the reply omits it, whatever HasError holds.
    ''' </summary>
    Private hasErrorField As Boolean

    '''<remarks/>
    Public Property JoinURL() As String
        Get
            Return Me.joinURLField
        End Get
        Set(ByVal value As String)
            Me.joinURLField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HasError() As Boolean
        Get
            Return Me.hasErrorField
        End Get
        Set(ByVal value As Boolean)
            Me.hasErrorField = value
        End Set
    End Property
End Class

''' <summary>
''' ReferralID has a capital ID here, while other classes spell it referralId. XML names are
''' case-sensitive, so these are distinct elements.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class PatVisitInfoRequestClass

    Private referralIDField As Integer

    ''' <summary>
    ''' A single string. Any list of addresses is packed into it by the sender and is not split
    ''' here.
    ''' </summary>
    Private emailsField As String

    '''<remarks/>
    Public Property ReferralID() As Integer
        Get
            Return Me.referralIDField
        End Get
        Set(ByVal value As Integer)
            Me.referralIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property emails() As String
        Get
            Return Me.emailsField
        End Get
        Set(ByVal value As String)
            Me.emailsField = value
        End Set
    End Property
End Class

''' <summary>
''' Holds only a MeetingID string. When it is Nothing, the element is dropped and the message has no
''' content inside its wrapper.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class ScheduledZoomCalloutRequestClass

    Private meetingIDField As String

    '''<remarks/>
    Public Property MeetingID() As String
        Get
            Return Me.meetingIDField
        End Get
        Set(ByVal value As String)
            Me.meetingIDField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds an Endpoint string to MeetingID. Both are omitted from the XML when Nothing, and neither is
''' checked for format.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class TryZoomCalloutRequestClass

    Private meetingIDField As String

    Private endpointField As String

    '''<remarks/>
    Public Property MeetingID() As String
        Get
            Return Me.meetingIDField
        End Get
        Set(ByVal value As String)
            Me.meetingIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Endpoint() As String
        Get
            Return Me.endpointField
        End Get
        Set(ByVal value As String)
            Me.endpointField = value
        End Set
    End Property
End Class

''' <summary>
''' Name and Endpoint pair. Endpoint is spelled the same as in TryZoomCalloutRequestClass, so both
''' produce the same element name.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class CalloutInfo

    Private nameField As String

    Private endpointField As String

    '''<remarks/>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Endpoint() As String
        Get
            Return Me.endpointField
        End Get
        Set(ByVal value As String)
            Me.endpointField = value
        End Set
    End Property
End Class

''' <summary>
''' Flat record mixing three string dates, many Integer counters and scores, and one Date stamp.
''' Every Integer and the Date are always serialized, so a summary with no data still sends 0 for
''' each count. The three string members are the only ones that can be absent.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
Public Class OuraringActivitySummarySubSet

    Private ouraringActivitySummaryIDField As Integer

    ''' <summary>
    ''' Held as strings, so no parsing happens during serialization. Ordering or comparing these
    ''' values requires parsing outside these classes.
    ''' </summary>
    Private summary_dateField As String

    Private day_startField As String

    Private day_endField As String

    ''' <summary>
    ''' Underscored names such as cal_active are valid XML names and are written exactly as spelled.
    ''' They must match incoming element names character for character.
    ''' </summary>
    Private cal_activeField As Integer

    Private cal_totalField As Integer

    Private stepsField As Integer

    Private non_wearField As Integer

    Private restField As Integer

    Private inactiveField As Integer

    Private lowField As Integer

    Private mediumField As Integer

    Private highField As Integer

    Private inactivity_alertsField As Integer

    ''' <summary>
    ''' The met_min members are Integers, so fractional values in incoming XML make XmlSerializer
    ''' throw rather than round.
    ''' </summary>
    Private met_min_inactiveField As Integer

    Private met_min_lowField As Integer

    Private met_min_mediumField As Integer

    Private met_min_highField As Integer

    ''' <summary>
    ''' score and the score_ members are independent Integers. The class neither computes score from
    ''' the others nor checks any range.
    ''' </summary>
    Private scoreField As Integer

    Private score_meet_daily_targetsField As Integer

    Private score_move_every_hourField As Integer

    Private score_recovery_timeField As Integer

    Private score_stay_activeField As Integer

    Private score_training_frequencyField As Integer

    Private score_training_volumeField As Integer

    ''' <summary>
    ''' Stored as given, not derived from low, medium, high or any other member.
    ''' </summary>
    Private totalField As Integer

    ''' <summary>
    ''' The only Date in this class. Unset, it serializes as 0001-01-01T00:00:00, and its Kind
    ''' decides the zone suffix written.
    ''' </summary>
    Private fetchedDateTimeField As Date

    '''<remarks/>
    Public Property OuraringActivitySummaryID() As Integer
        Get
            Return Me.ouraringActivitySummaryIDField
        End Get
        Set(ByVal value As Integer)
            Me.ouraringActivitySummaryIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property summary_date() As String
        Get
            Return Me.summary_dateField
        End Get
        Set(ByVal value As String)
            Me.summary_dateField = value
        End Set
    End Property

    '''<remarks/>
    Public Property day_start() As String
        Get
            Return Me.day_startField
        End Get
        Set(ByVal value As String)
            Me.day_startField = value
        End Set
    End Property

    '''<remarks/>
    Public Property day_end() As String
        Get
            Return Me.day_endField
        End Get
        Set(ByVal value As String)
            Me.day_endField = value
        End Set
    End Property

    '''<remarks/>
    Public Property cal_active() As Integer
        Get
            Return Me.cal_activeField
        End Get
        Set(ByVal value As Integer)
            Me.cal_activeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property cal_total() As Integer
        Get
            Return Me.cal_totalField
        End Get
        Set(ByVal value As Integer)
            Me.cal_totalField = value
        End Set
    End Property

    '''<remarks/>
    Public Property steps() As Integer
        Get
            Return Me.stepsField
        End Get
        Set(ByVal value As Integer)
            Me.stepsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property non_wear() As Integer
        Get
            Return Me.non_wearField
        End Get
        Set(ByVal value As Integer)
            Me.non_wearField = value
        End Set
    End Property

    '''<remarks/>
    Public Property rest() As Integer
        Get
            Return Me.restField
        End Get
        Set(ByVal value As Integer)
            Me.restField = value
        End Set
    End Property

    '''<remarks/>
    Public Property inactive() As Integer
        Get
            Return Me.inactiveField
        End Get
        Set(ByVal value As Integer)
            Me.inactiveField = value
        End Set
    End Property

    '''<remarks/>
    Public Property low() As Integer
        Get
            Return Me.lowField
        End Get
        Set(ByVal value As Integer)
            Me.lowField = value
        End Set
    End Property

    '''<remarks/>
    Public Property medium() As Integer
        Get
            Return Me.mediumField
        End Get
        Set(ByVal value As Integer)
            Me.mediumField = value
        End Set
    End Property

    '''<remarks/>
    Public Property high() As Integer
        Get
            Return Me.highField
        End Get
        Set(ByVal value As Integer)
            Me.highField = value
        End Set
    End Property

    '''<remarks/>
    Public Property inactivity_alerts() As Integer
        Get
            Return Me.inactivity_alertsField
        End Get
        Set(ByVal value As Integer)
            Me.inactivity_alertsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property met_min_inactive() As Integer
        Get
            Return Me.met_min_inactiveField
        End Get
        Set(ByVal value As Integer)
            Me.met_min_inactiveField = value
        End Set
    End Property

    '''<remarks/>
    Public Property met_min_low() As Integer
        Get
            Return Me.met_min_lowField
        End Get
        Set(ByVal value As Integer)
            Me.met_min_lowField = value
        End Set
    End Property

    '''<remarks/>
    Public Property met_min_medium() As Integer
        Get
            Return Me.met_min_mediumField
        End Get
        Set(ByVal value As Integer)
            Me.met_min_mediumField = value
        End Set
    End Property

    '''<remarks/>
    Public Property met_min_high() As Integer
        Get
            Return Me.met_min_highField
        End Get
        Set(ByVal value As Integer)
            Me.met_min_highField = value
        End Set
    End Property

    '''<remarks/>
    Public Property score() As Integer
        Get
            Return Me.scoreField
        End Get
        Set(ByVal value As Integer)
            Me.scoreField = value
        End Set
    End Property

    '''<remarks/>
    Public Property score_meet_daily_targets() As Integer
        Get
            Return Me.score_meet_daily_targetsField
        End Get
        Set(ByVal value As Integer)
            Me.score_meet_daily_targetsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property score_move_every_hour() As Integer
        Get
            Return Me.score_move_every_hourField
        End Get
        Set(ByVal value As Integer)
            Me.score_move_every_hourField = value
        End Set
    End Property

    '''<remarks/>
    Public Property score_recovery_time() As Integer
        Get
            Return Me.score_recovery_timeField
        End Get
        Set(ByVal value As Integer)
            Me.score_recovery_timeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property score_stay_active() As Integer
        Get
            Return Me.score_stay_activeField
        End Get
        Set(ByVal value As Integer)
            Me.score_stay_activeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property score_training_frequency() As Integer
        Get
            Return Me.score_training_frequencyField
        End Get
        Set(ByVal value As Integer)
            Me.score_training_frequencyField = value
        End Set
    End Property

    '''<remarks/>
    Public Property score_training_volume() As Integer
        Get
            Return Me.score_training_volumeField
        End Get
        Set(ByVal value As Integer)
            Me.score_training_volumeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property total() As Integer
        Get
            Return Me.totalField
        End Get
        Set(ByVal value As Integer)
            Me.totalField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FetchedDateTime() As Date
        Get
            Return Me.fetchedDateTimeField
        End Get
        Set(ByVal value As Date)
            Me.fetchedDateTimeField = value
        End Set
    End Property
End Class
End Namespace
