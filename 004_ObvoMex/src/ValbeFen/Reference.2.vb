' Defines the data shapes exchanged with a SOAP web service: request classes that a caller fills
' and sends, and response classes that XmlSerializer fills from replies. Each class is a plain
' holder whose public properties read and write one private backing field with no checks, so any
' value a caller sets is serialized exactly as given. XmlSerializer writes each public property as
' an element named exactly like the property, in the namespace set by XmlTypeAttribute, so
' property names, their casing and that namespace form the wire contract. Some types nest others:
' PhoneNumber arrays inside MatchPatientInOtherSitesClassResponse, matchPatientInfoClassResponse
' arrays inside matchPatientClassResponse, and SummaryDataClass inside the pre-op response. No
' call order is needed; every object can be used right after construction, holding default values.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen

    ''' <summary>
    ''' The same attribute set is on every class in this namespace. Serializable lets runtime
    ''' serializers copy the private fields. DebuggerStepThrough makes the debugger step over these
    ''' accessors instead of into them. XmlTypeAttribute qualifies the type's elements with the
    ''' given namespace, so editing that namespace on one class changes the names the service sees
    ''' for that class alone. The class pairs two integer IDs for a single request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class RemovePatientTeamRequestClass
        Inherits Object

        ''' <summary>
        ''' Integer is a value type, so XmlSerializer always writes this element; an ID the caller
        ''' never set goes out as 0 rather than being left out of the request.
        ''' </summary>
        Private patientIdField As Integer

        Private groupIdField As Integer

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = Value
            End Set
        End Property

        ''' <summary>
        ''' GroupId is independent of PatientId; nothing here checks that either is positive or that
        ''' the two belong together.
        ''' </summary>
        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds one patient's name, birth date text, gender text and numeric ID. DOB and Gender are
    ''' strings, so whatever text arrives is stored without parsing or validation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class MatchPatientWithinSiteClassResponse
        Inherits Object

        ''' <summary>
        ''' String fields stay Nothing when their element is absent from the XML, so readers must
        ''' allow for Nothing as well as empty text.
        ''' </summary>
        Private patientNameField As String

        ''' <summary>
        ''' DOB is a String here, unlike the Date in matchPatientClassRequest, so no date parsing or
        ''' time-zone conversion happens on read; a caller that needs a Date must parse this text
        ''' itself and handle empty or malformed values.
        ''' </summary>
        Private dOBField As String

        Private genderField As String

        ''' <summary>
        ''' PatientId keeps its default of 0 when the element is missing, so a reply without an ID
        ''' cannot be told apart from one carrying ID 0.
        ''' </summary>
        Private patientIdField As Integer

        Public Property PatientName() As String
            Get
                Return Me.patientNameField
            End Get
            Set
                Me.patientNameField = Value
            End Set
        End Property

        Public Property DOB() As String
            Get
                Return Me.dOBField
            End Get
            Set
                Me.dOBField = Value
            End Set
        End Property

        Public Property Gender() As String
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = Value
            End Set
        End Property

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One phone entry, used as the item type of
    ''' MatchPatientInOtherSitesClassResponse.PhoneNumbers; inside that array XmlSerializer names
    ''' each item element after this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class PhoneNumber
        Inherits Object

        ''' <summary>
        ''' PhoneNumberID is always serialized, so an entry built by a caller without an ID is sent
        ''' with 0.
        ''' </summary>
        Private phoneNumberIDField As Integer

        Private numberField As String

        ''' <summary>
        ''' PhoneNumberType and Domain are free text; no set of allowed values is enforced by this
        ''' class.
        ''' </summary>
        Private phoneNumberTypeField As String

        Private domainField As String

        ''' <summary>
        ''' CreatedDt and UpdatedDt are Date values written as xs:dateTime. An unset value is not
        ''' omitted but sent as Date.MinValue, and each value's Kind decides the suffix: Utc values
        ''' gain a Z, Local values gain an offset, Unspecified values get neither.
        ''' </summary>
        Private createdDtField As Date

        ''' <summary>
        ''' UpdatedDt is stored separately from CreatedDt; nothing here requires it to be the same
        ''' or later.
        ''' </summary>
        Private updatedDtField As Date

        Public Property PhoneNumberID() As Integer
            Get
                Return Me.phoneNumberIDField
            End Get
            Set
                Me.phoneNumberIDField = Value
            End Set
        End Property

        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = Value
            End Set
        End Property

        Public Property PhoneNumberType() As String
            Get
                Return Me.phoneNumberTypeField
            End Get
            Set
                Me.phoneNumberTypeField = Value
            End Set
        End Property

        Public Property Domain() As String
            Get
                Return Me.domainField
            End Get
            Set
                Me.domainField = Value
            End Set
        End Property

        Public Property CreatedDt() As Date
            Get
                Return Me.createdDtField
            End Get
            Set
                Me.createdDtField = Value
            End Set
        End Property

        Public Property UpdatedDt() As Date
            Get
                Return Me.updatedDtField
            End Get
            Set
                Me.updatedDtField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a patient's name parts, birth date text, gender, email, a language flag, any number of
    ''' phone entries and a username, all as independent values with no cross-checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class MatchPatientInOtherSitesClassResponse
        Inherits Object

        ''' <summary>
        ''' First, middle and last names are separate strings; any of them may be Nothing when the
        ''' element is missing, and nothing here joins or trims them.
        ''' </summary>
        Private firstNameField As String

        Private middleNameField As String

        Private lastNameField As String

        ''' <summary>
        ''' DOB is kept as text, the same as in MatchPatientWithinSiteClassResponse, so callers
        ''' parse it themselves.
        ''' </summary>
        Private dOBField As String

        Private genderField As String

        Private emailField As String

        ''' <summary>
        ''' UseFrench is a Boolean, so a missing element reads back as False, just like an explicit
        ''' false.
        ''' </summary>
        Private useFrenchField As Boolean

        ''' <summary>
        ''' The array stays Nothing until it is set or deserialized. XmlSerializer writes it as a
        ''' wrapper element named PhoneNumbers holding one child per item; a missing wrapper leaves
        ''' Nothing, while an empty wrapper gives a zero-length array, so readers must handle both
        ''' cases.
        ''' </summary>
        Private phoneNumbersField() As PhoneNumber

        Private usernameField As String

        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = Value
            End Set
        End Property

        Public Property MiddleName() As String
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = Value
            End Set
        End Property

        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = Value
            End Set
        End Property

        Public Property DOB() As String
            Get
                Return Me.dOBField
            End Get
            Set
                Me.dOBField = Value
            End Set
        End Property

        Public Property Gender() As String
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = Value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = Value
            End Set
        End Property

        Public Property UseFrench() As Boolean
            Get
                Return Me.useFrenchField
            End Get
            Set
                Me.useFrenchField = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands back the stored array itself, not a copy, so changing its items through
        ''' the returned reference changes this object's data too.
        ''' </summary>
        Public Property PhoneNumbers() As PhoneNumber()
            Get
                Return Me.phoneNumbersField
            End Get
            Set
                Me.phoneNumbersField = Value
            End Set
        End Property

        ''' <summary>
        ''' Username is plain text with no format or uniqueness checks in this class.
        ''' </summary>
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a text identifier with a numeric site ID for a single within-site lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class MatchPatientWithinSiteClassRequest
        Inherits Object

        ''' <summary>
        ''' VisibleId is a String, so leading zeros or letters are kept as given; a Nothing value is
        ''' left out of the XML rather than sent as an empty element.
        ''' </summary>
        Private visibleIdField As String

        ''' <summary>
        ''' SiteId is always written, so an unset site is sent as 0.
        ''' </summary>
        Private siteIdField As Integer

        Public Property VisibleId() As String
            Get
                Return Me.visibleIdField
            End Get
            Set
                Me.visibleIdField = Value
            End Set
        End Property

        Public Property SiteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one matched patient. The lower-camel property names become lower-camel element
    ''' names, and XML names are case-sensitive, so renaming firstName to FirstName would stop
    ''' matching the element the service sends.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class matchPatientInfoClassResponse
        Inherits Object

        Private firstNameField As String

        Private emailAddressField As String

        Private genderField As String

        ''' <summary>
        ''' patientUserID and patientID are two separate integers; each defaults to 0 when its
        ''' element is missing, and nothing here relates one to the other.
        ''' </summary>
        Private patientUserIDField As Integer

        ''' <summary>
        ''' visibleID is text, like VisibleId in MatchPatientWithinSiteClassRequest, but the
        ''' differing case gives a different element name.
        ''' </summary>
        Private visibleIDField As String

        Private lastNameField As String

        Private patientIDField As Integer

        ''' <summary>
        ''' sitePhoneNumber and siteName also appear on matchPatientClassResponse; the two copies
        ''' are separate fields and nothing here keeps them in step.
        ''' </summary>
        Private sitePhoneNumberField As String

        Private siteNameField As String

        ''' <summary>
        ''' Each accessor pair reads or writes only its own backing field, so setting one property
        ''' never affects another.
        ''' </summary>
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = Value
            End Set
        End Property

        Public Property emailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = Value
            End Set
        End Property

        Public Property gender() As String
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = Value
            End Set
        End Property

        Public Property patientUserID() As Integer
            Get
                Return Me.patientUserIDField
            End Get
            Set
                Me.patientUserIDField = Value
            End Set
        End Property

        Public Property visibleID() As String
            Get
                Return Me.visibleIDField
            End Get
            Set
                Me.visibleIDField = Value
            End Set
        End Property

        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = Value
            End Set
        End Property

        Public Property patientID() As Integer
            Get
                Return Me.patientIDField
            End Get
            Set
                Me.patientIDField = Value
            End Set
        End Property

        Public Property sitePhoneNumber() As String
            Get
                Return Me.sitePhoneNumberField
            End Get
            Set
                Me.sitePhoneNumberField = Value
            End Set
        End Property

        Public Property siteName() As String
            Get
                Return Me.siteNameField
            End Get
            Set
                Me.siteNameField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps a site's phone number and name with a list of matched patients. An empty match is
    ''' either a Nothing array or a zero-length one, depending on whether the matchPatients wrapper
    ''' element was present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class matchPatientClassResponse
        Inherits Object

        Private sitePhoneNumberField As String

        Private siteNameField As String

        ''' <summary>
        ''' Items are serialized under a matchPatients wrapper, each item element named
        ''' matchPatientInfoClassResponse after the item type.
        ''' </summary>
        Private matchPatientsField() As matchPatientInfoClassResponse

        Public Property sitePhoneNumber() As String
            Get
                Return Me.sitePhoneNumberField
            End Get
            Set
                Me.sitePhoneNumberField = Value
            End Set
        End Property

        Public Property siteName() As String
            Get
                Return Me.siteNameField
            End Get
            Set
                Me.siteNameField = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored array reference, so callers that sort or replace items in
        ''' place change this object.
        ''' </summary>
        Public Property matchPatients() As matchPatientInfoClassResponse()
            Get
                Return Me.matchPatientsField
            End Get
            Set
                Me.matchPatientsField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Sends a last name, birth date, gender text and site ID for a match search; only the string
    ''' fields can be left out of the XML, since DOB and siteID are value types and are always
    ''' written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class matchPatientClassRequest
        Inherits Object

        ''' <summary>
        ''' lastName is lower-camel while Gender and DOB are not, so each element name follows its
        ''' own property's casing.
        ''' </summary>
        Private lastNameField As String

        ''' <summary>
        ''' DOB is a Date here, so it is written as a full xs:dateTime with a time part; an unset
        ''' DOB goes out as Date.MinValue, and the value's Kind decides whether a Z, an offset or no
        ''' suffix is added.
        ''' </summary>
        Private dOBField As Date

        Private genderField As String

        ''' <summary>
        ''' siteID defaults to 0 and is always sent, so a caller that forgets to set it still
        ''' produces a request.
        ''' </summary>
        Private siteIDField As Integer

        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the Date exactly as given, including any time of day, which is then
        ''' serialized with it.
        ''' </summary>
        Public Property DOB() As Date
            Get
                Return Me.dOBField
            End Get
            Set
                Me.dOBField = Value
            End Set
        End Property

        Public Property Gender() As String
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = Value
            End Set
        End Property

        Public Property siteID() As Integer
            Get
                Return Me.siteIDField
            End Get
            Set
                Me.siteIDField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries a message and an error flag for an account recovery reply; the two are independent
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class accountRecoveryClassResponse
        Inherits Object

        ''' <summary>
        ''' msg is Nothing when the element is missing, so callers must not assume text is present
        ''' even when hasError is True.
        ''' </summary>
        Private msgField As String

        ''' <summary>
        ''' hasError is a Boolean, so a reply without that element reads back as False, which looks
        ''' the same as a reply that reports no error.
        ''' </summary>
        Private hasErrorField As Boolean

        Public Property msg() As String
            Get
                Return Me.msgField
            End Get
            Set
                Me.msgField = Value
            End Set
        End Property

        Public Property hasError() As Boolean
            Get
                Return Me.hasErrorField
            End Get
            Set
                Me.hasErrorField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups every input an account recovery request can carry; each is a String, so any value
    ''' left unset is Nothing and XmlSerializer omits its element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class accountRecoveryClassRequest
        Inherits Object

        ''' <summary>
        ''' Lastname uses a lower-case n, unlike LastName in other classes, so its element name
        ''' differs from theirs.
        ''' </summary>
        Private lastnameField As String

        Private emailField As String

        Private usernameField As String

        ''' <summary>
        ''' Password and Confirm are stored separately; this class does not compare them or check
        ''' them against any rule.
        ''' </summary>
        Private passwordField As String

        Private confirmField As String

        ''' <summary>
        ''' Token is stored and serialized as plain element text exactly as set.
        ''' </summary>
        Private tokenField As String

        ''' <summary>
        ''' Type is free text; no list of accepted values is enforced here.
        ''' </summary>
        Private typeField As String

        Public Property Lastname() As String
            Get
                Return Me.lastnameField
            End Get
            Set
                Me.lastnameField = Value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = Value
            End Set
        End Property

        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = Value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = Value
            End Set
        End Property

        Public Property Confirm() As String
            Get
                Return Me.confirmField
            End Get
            Set
                Me.confirmField = Value
            End Set
        End Property

        Public Property Token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = Value
            End Set
        End Property

        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a success flag and a message. IsSuccess defaults to False, so a result built without
    ''' setting it, or read from XML lacking that element, reports failure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class EvaluationResult
        Inherits Object

        Private isSuccessField As Boolean

        ''' <summary>
        ''' Message may be Nothing whether or not IsSuccess is True.
        ''' </summary>
        Private messageField As String

        Public Property IsSuccess() As Boolean
            Get
                Return Me.isSuccessField
            End Get
            Set
                Me.isSuccessField = Value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a password with a token for a policy check request; both strings are sent only when
    ''' set, since Nothing values are omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class VerifyPasswordPolicyRequestClass
        Inherits Object

        Private passwordField As String

        Private tokenField As String

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = Value
            End Set
        End Property

        Public Property Token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds text values for a questionnaire summary. Every property is a String, so dates, counts
    ''' and yes-or-no answers all arrive as unparsed text, and any missing element leaves its
    ''' property Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class SummaryDataClass
        Inherits Object

        ''' <summary>
        ''' lblDateCompleted, lblSurgicalConsultationDate and lblPlannedSurgeryDate are text, not
        ''' Date, so their format is whatever the service sends.
        ''' </summary>
        Private lblDateCompletedField As String

        Private lblQuestionnaireCompletedByField As String

        Private lblSurgicalConsultationDateField As String

        Private lblPlannedSurgeryDateField As String

        Private lblSurgicalConsultationSurgeonField As String

        Private lblTypeOfSurgeryField As String

        Private lblGenHealthHistoryDetailsField As String

        Private lblResidentForRecoveryField As String

        Private lblSupportsInPlaceForRecoveryField As String

        Private lblStayingOnOneLevelAfterDischargeField As String

        Private lblTORTypeOfResidenceField As String

        Private lblTORHowPatientEntersField As String

        Private lblTORHowManyLevelsToAccessField As String

        ''' <summary>
        ''' lblTorHowManyStairs differs in casing from the other lblTOR names, and its element name
        ''' keeps that exact casing.
        ''' </summary>
        Private lblTorHowManyStairsField As String

        Private lblHHECurrentMobilityAidesField As String

        Private lblHHETypeOfBathtubOrShowerField As String

        Private lblHHETypeOfEquipmentForToiletingField As String

        Private lblHHEReqAddtnlToolsInfoField As String

        ''' <summary>
        ''' rbRequestParkingPermitYes and rbRequestParkingPermitNo are strings here, while the
        ''' similar RequestParkingPermitYes and RequestParkingPermitNo on
        ''' PreOpQuestionnaireSummaryAndRecommendationsResponseClass are Booleans, so copying
        ''' between the two needs an explicit conversion.
        ''' </summary>
        Private rbRequestParkingPermitYesField As String

        Private rbRequestParkingPermitNoField As String

        Private lblPatientConcernsField As String

        ''' <summary>
        ''' txtMedicareNumber, txtPatientName, txtPatientDOB and txtHospitalIdentificationNumber are
        ''' stored as given, with no format checks.
        ''' </summary>
        Private txtMedicareNumberField As String

        Private txtPatientNameField As String

        Private txtPatientDOBField As String

        Private txtHospitalIdentificationNumberField As String

        Private lblPrimaryCareProviderField As String

        Private lblPrimaryHealthInsuranceField As String

        ''' <summary>
        ''' Every accessor here returns or stores its own field unchanged; there is no trimming or
        ''' default text.
        ''' </summary>
        Public Property lblDateCompleted() As String
            Get
                Return Me.lblDateCompletedField
            End Get
            Set
                Me.lblDateCompletedField = Value
            End Set
        End Property

        Public Property lblQuestionnaireCompletedBy() As String
            Get
                Return Me.lblQuestionnaireCompletedByField
            End Get
            Set
                Me.lblQuestionnaireCompletedByField = Value
            End Set
        End Property

        Public Property lblSurgicalConsultationDate() As String
            Get
                Return Me.lblSurgicalConsultationDateField
            End Get
            Set
                Me.lblSurgicalConsultationDateField = Value
            End Set
        End Property

        Public Property lblPlannedSurgeryDate() As String
            Get
                Return Me.lblPlannedSurgeryDateField
            End Get
            Set
                Me.lblPlannedSurgeryDateField = Value
            End Set
        End Property

        Public Property lblSurgicalConsultationSurgeon() As String
            Get
                Return Me.lblSurgicalConsultationSurgeonField
            End Get
            Set
                Me.lblSurgicalConsultationSurgeonField = Value
            End Set
        End Property

        Public Property lblTypeOfSurgery() As String
            Get
                Return Me.lblTypeOfSurgeryField
            End Get
            Set
                Me.lblTypeOfSurgeryField = Value
            End Set
        End Property

        Public Property lblGenHealthHistoryDetails() As String
            Get
                Return Me.lblGenHealthHistoryDetailsField
            End Get
            Set
                Me.lblGenHealthHistoryDetailsField = Value
            End Set
        End Property

        Public Property lblResidentForRecovery() As String
            Get
                Return Me.lblResidentForRecoveryField
            End Get
            Set
                Me.lblResidentForRecoveryField = Value
            End Set
        End Property

        Public Property lblSupportsInPlaceForRecovery() As String
            Get
                Return Me.lblSupportsInPlaceForRecoveryField
            End Get
            Set
                Me.lblSupportsInPlaceForRecoveryField = Value
            End Set
        End Property

        Public Property lblStayingOnOneLevelAfterDischarge() As String
            Get
                Return Me.lblStayingOnOneLevelAfterDischargeField
            End Get
            Set
                Me.lblStayingOnOneLevelAfterDischargeField = Value
            End Set
        End Property

        Public Property lblTORTypeOfResidence() As String
            Get
                Return Me.lblTORTypeOfResidenceField
            End Get
            Set
                Me.lblTORTypeOfResidenceField = Value
            End Set
        End Property

        Public Property lblTORHowPatientEnters() As String
            Get
                Return Me.lblTORHowPatientEntersField
            End Get
            Set
                Me.lblTORHowPatientEntersField = Value
            End Set
        End Property

        Public Property lblTORHowManyLevelsToAccess() As String
            Get
                Return Me.lblTORHowManyLevelsToAccessField
            End Get
            Set
                Me.lblTORHowManyLevelsToAccessField = Value
            End Set
        End Property

        Public Property lblTorHowManyStairs() As String
            Get
                Return Me.lblTorHowManyStairsField
            End Get
            Set
                Me.lblTorHowManyStairsField = Value
            End Set
        End Property

        Public Property lblHHECurrentMobilityAides() As String
            Get
                Return Me.lblHHECurrentMobilityAidesField
            End Get
            Set
                Me.lblHHECurrentMobilityAidesField = Value
            End Set
        End Property

        Public Property lblHHETypeOfBathtubOrShower() As String
            Get
                Return Me.lblHHETypeOfBathtubOrShowerField
            End Get
            Set
                Me.lblHHETypeOfBathtubOrShowerField = Value
            End Set
        End Property

        Public Property lblHHETypeOfEquipmentForToileting() As String
            Get
                Return Me.lblHHETypeOfEquipmentForToiletingField
            End Get
            Set
                Me.lblHHETypeOfEquipmentForToiletingField = Value
            End Set
        End Property

        Public Property lblHHEReqAddtnlToolsInfo() As String
            Get
                Return Me.lblHHEReqAddtnlToolsInfoField
            End Get
            Set
                Me.lblHHEReqAddtnlToolsInfoField = Value
            End Set
        End Property

        Public Property rbRequestParkingPermitYes() As String
            Get
                Return Me.rbRequestParkingPermitYesField
            End Get
            Set
                Me.rbRequestParkingPermitYesField = Value
            End Set
        End Property

        Public Property rbRequestParkingPermitNo() As String
            Get
                Return Me.rbRequestParkingPermitNoField
            End Get
            Set
                Me.rbRequestParkingPermitNoField = Value
            End Set
        End Property

        Public Property lblPatientConcerns() As String
            Get
                Return Me.lblPatientConcernsField
            End Get
            Set
                Me.lblPatientConcernsField = Value
            End Set
        End Property

        Public Property txtMedicareNumber() As String
            Get
                Return Me.txtMedicareNumberField
            End Get
            Set
                Me.txtMedicareNumberField = Value
            End Set
        End Property

        Public Property txtPatientName() As String
            Get
                Return Me.txtPatientNameField
            End Get
            Set
                Me.txtPatientNameField = Value
            End Set
        End Property

        Public Property txtPatientDOB() As String
            Get
                Return Me.txtPatientDOBField
            End Get
            Set
                Me.txtPatientDOBField = Value
            End Set
        End Property

        Public Property txtHospitalIdentificationNumber() As String
            Get
                Return Me.txtHospitalIdentificationNumberField
            End Get
            Set
                Me.txtHospitalIdentificationNumberField = Value
            End Set
        End Property

        Public Property lblPrimaryCareProvider() As String
            Get
                Return Me.lblPrimaryCareProviderField
            End Get
            Set
                Me.lblPrimaryCareProviderField = Value
            End Set
        End Property

        Public Property lblPrimaryHealthInsurance() As String
            Get
                Return Me.lblPrimaryHealthInsuranceField
            End Get
            Set
                Me.lblPrimaryHealthInsuranceField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds the recommendation and intervention answers for a pre-op questionnaire along with its
    ''' nested summary. Boolean fields default to False and string fields to Nothing, so anything
    ''' the reply omits reads as unchecked or absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class PreOpQuestionnaireSummaryAndRecommendationsResponseClass
        Inherits Object

        ''' <summary>
        ''' The four cbNCI flags are independent Booleans; any combination, including all True or
        ''' all False, can be set.
        ''' </summary>
        Private cbNCIResourcesToSupportRecoveryField As Boolean

        Private cbNCITypeOfResidenceField As Boolean

        Private cbNCIHomeHealthEquipmentField As Boolean

        Private cbNCIPatientConcernsField As Boolean

        ''' <summary>
        ''' Each spantxtAltRecommendations string is separate from its matching cbNCI flag; nothing
        ''' requires text when a flag is set or clears text when it is not.
        ''' </summary>
        Private spantxtAltRecommendationsResourcesToSupportRecoveryField As String

        Private spantxtAltRecommendationsTypeOfResidenceField As String

        Private spantxtAltRecommendationsHomeHealthEquipmentField As String

        Private spantxtAltRecommendationsPatientConcernsField As String

        ''' <summary>
        ''' RequestParkingPermitYes and RequestParkingPermitNo are two Booleans rather than one, so
        ''' both can be True, or both False, and readers must decide how to treat those cases.
        ''' </summary>
        Private requestParkingPermitYesField As Boolean

        Private requestParkingPermitNoField As Boolean

        ''' <summary>
        ''' txtDate is text rather than Date, so it is not converted or checked on read.
        ''' </summary>
        Private txtDateField As String

        Private cbInterventionSelfReviewField As Boolean

        Private cbInterventionOEducationGroupField As Boolean

        Private txtInterventionOEducationGroupField As String

        ''' <summary>
        ''' The Virtual, FaceToFace and Telephone flags for the education group are separate
        ''' Booleans; this class does not keep only one of them True.
        ''' </summary>
        Private rbInterventionOEducationGroupVirtualField As Boolean

        Private rbInterventionOEducationGroupFaceToFaceField As Boolean

        Private rbInterventionOEducationGroupTelephoneField As Boolean

        Private cbInterventionOTCAppointmentField As Boolean

        ''' <summary>
        ''' The OTC appointment date, consent date and consent source are strings, so no ordering
        ''' between the two dates is checked.
        ''' </summary>
        Private txtInterventionOTCAppointmentDateField As String

        Private txtInterventionOTCAppointmentConsentDateField As String

        Private txtInterventionOTCAppointmentConsentFromField As String

        ''' <summary>
        ''' As with the education group, the OTC appointment mode flags and the Verbal and Written
        ''' consent flags are not kept mutually exclusive here.
        ''' </summary>
        Private rbInterventionOTCAppointmentVirtualField As Boolean

        Private rbInterventionOTCAppointmentFaceToFaceField As Boolean

        Private rbInterventionOTCAppointmentTelephoneField As Boolean

        Private rbInterventionOTCAppointmentConsentVerbalField As Boolean

        Private rbInterventionOTCAppointmentConsentWrittenField As Boolean

        Private cbInterventionCompletedRentPurchaseInfoField As Boolean

        Private cbInterventionCompletedPrescriptionInsuranceField As Boolean

        ''' <summary>
        ''' The Egency spelling is part of the property and element name; correcting it would change
        ''' the element the serializer reads and writes.
        ''' </summary>
        Private cbInterventionCompletedPrescriptionLoanEgencyField As Boolean

        Private cbInterventionCompletedPrescriptionInsuranceRedCrossField As Boolean

        Private spantxtInterventionCompletedPrescriptionInsuranceOtherField As String

        Private cbInterventionCompletedAppForDisabledParkingPermitField As Boolean

        Private spantxtInterventionCompletedOtherField As String

        ''' <summary>
        ''' rbFollowUpNone and rbFollowUpRequired can both be True or both False, and
        ''' spantxtFollowUpReason is stored whatever their values.
        ''' </summary>
        Private rbFollowUpNoneField As Boolean

        Private rbFollowUpRequiredField As Boolean

        Private spantxtFollowUpReasonField As String

        ''' <summary>
        ''' The nested summary stays Nothing until set or read; when Nothing, XmlSerializer leaves
        ''' out the SummaryData element, and when set it is written as a child element holding
        ''' SummaryDataClass's own fields.
        ''' </summary>
        Private summaryDataField As SummaryDataClass

        Public Property cbNCIResourcesToSupportRecovery() As Boolean
            Get
                Return Me.cbNCIResourcesToSupportRecoveryField
            End Get
            Set
                Me.cbNCIResourcesToSupportRecoveryField = Value
            End Set
        End Property

        Public Property cbNCITypeOfResidence() As Boolean
            Get
                Return Me.cbNCITypeOfResidenceField
            End Get
            Set
                Me.cbNCITypeOfResidenceField = Value
            End Set
        End Property

        Public Property cbNCIHomeHealthEquipment() As Boolean
            Get
                Return Me.cbNCIHomeHealthEquipmentField
            End Get
            Set
                Me.cbNCIHomeHealthEquipmentField = Value
            End Set
        End Property

        Public Property cbNCIPatientConcerns() As Boolean
            Get
                Return Me.cbNCIPatientConcernsField
            End Get
            Set
                Me.cbNCIPatientConcernsField = Value
            End Set
        End Property

        Public Property spantxtAltRecommendationsResourcesToSupportRecovery() As String
            Get
                Return Me.spantxtAltRecommendationsResourcesToSupportRecoveryField
            End Get
            Set
                Me.spantxtAltRecommendationsResourcesToSupportRecoveryField = Value
            End Set
        End Property

        Public Property spantxtAltRecommendationsTypeOfResidence() As String
            Get
                Return Me.spantxtAltRecommendationsTypeOfResidenceField
            End Get
            Set
                Me.spantxtAltRecommendationsTypeOfResidenceField = Value
            End Set
        End Property

        Public Property spantxtAltRecommendationsHomeHealthEquipment() As String
            Get
                Return Me.spantxtAltRecommendationsHomeHealthEquipmentField
            End Get
            Set
                Me.spantxtAltRecommendationsHomeHealthEquipmentField = Value
            End Set
        End Property

        Public Property spantxtAltRecommendationsPatientConcerns() As String
            Get
                Return Me.spantxtAltRecommendationsPatientConcernsField
            End Get
            Set
                Me.spantxtAltRecommendationsPatientConcernsField = Value
            End Set
        End Property

        Public Property RequestParkingPermitYes() As Boolean
            Get
                Return Me.requestParkingPermitYesField
            End Get
            Set
                Me.requestParkingPermitYesField = Value
            End Set
        End Property

        Public Property RequestParkingPermitNo() As Boolean
            Get
                Return Me.requestParkingPermitNoField
            End Get
            Set
                Me.requestParkingPermitNoField = Value
            End Set
        End Property

        Public Property txtDate() As String
            Get
                Return Me.txtDateField
            End Get
            Set
                Me.txtDateField = Value
            End Set
        End Property

        Public Property cbInterventionSelfReview() As Boolean
            Get
                Return Me.cbInterventionSelfReviewField
            End Get
            Set
                Me.cbInterventionSelfReviewField = Value
            End Set
        End Property

        Public Property cbInterventionOEducationGroup() As Boolean
            Get
                Return Me.cbInterventionOEducationGroupField
            End Get
            Set
                Me.cbInterventionOEducationGroupField = Value
            End Set
        End Property

        Public Property txtInterventionOEducationGroup() As String
            Get
                Return Me.txtInterventionOEducationGroupField
            End Get
            Set
                Me.txtInterventionOEducationGroupField = Value
            End Set
        End Property

        Public Property rbInterventionOEducationGroupVirtual() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupVirtualField
            End Get
            Set
                Me.rbInterventionOEducationGroupVirtualField = Value
            End Set
        End Property

        Public Property rbInterventionOEducationGroupFaceToFace() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupFaceToFaceField
            End Get
            Set
                Me.rbInterventionOEducationGroupFaceToFaceField = Value
            End Set
        End Property

        Public Property rbInterventionOEducationGroupTelephone() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupTelephoneField
            End Get
            Set
                Me.rbInterventionOEducationGroupTelephoneField = Value
            End Set
        End Property

        Public Property cbInterventionOTCAppointment() As Boolean
            Get
                Return Me.cbInterventionOTCAppointmentField
            End Get
            Set
                Me.cbInterventionOTCAppointmentField = Value
            End Set
        End Property

        Public Property txtInterventionOTCAppointmentDate() As String
            Get
                Return Me.txtInterventionOTCAppointmentDateField
            End Get
            Set
                Me.txtInterventionOTCAppointmentDateField = Value
            End Set
        End Property

        Public Property txtInterventionOTCAppointmentConsentDate() As String
            Get
                Return Me.txtInterventionOTCAppointmentConsentDateField
            End Get
            Set
                Me.txtInterventionOTCAppointmentConsentDateField = Value
            End Set
        End Property

        Public Property txtInterventionOTCAppointmentConsentFrom() As String
            Get
                Return Me.txtInterventionOTCAppointmentConsentFromField
            End Get
            Set
                Me.txtInterventionOTCAppointmentConsentFromField = Value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentVirtual() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentVirtualField
            End Get
            Set
                Me.rbInterventionOTCAppointmentVirtualField = Value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentFaceToFace() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentFaceToFaceField
            End Get
            Set
                Me.rbInterventionOTCAppointmentFaceToFaceField = Value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentTelephone() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentTelephoneField
            End Get
            Set
                Me.rbInterventionOTCAppointmentTelephoneField = Value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentConsentVerbal() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentConsentVerbalField
            End Get
            Set
                Me.rbInterventionOTCAppointmentConsentVerbalField = Value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentConsentWritten() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentConsentWrittenField
            End Get
            Set
                Me.rbInterventionOTCAppointmentConsentWrittenField = Value
            End Set
        End Property

        Public Property cbInterventionCompletedRentPurchaseInfo() As Boolean
            Get
                Return Me.cbInterventionCompletedRentPurchaseInfoField
            End Get
            Set
                Me.cbInterventionCompletedRentPurchaseInfoField = Value
            End Set
        End Property

        Public Property cbInterventionCompletedPrescriptionInsurance() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionInsuranceField
            End Get
            Set
                Me.cbInterventionCompletedPrescriptionInsuranceField = Value
            End Set
        End Property

        Public Property cbInterventionCompletedPrescriptionLoanEgency() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionLoanEgencyField
            End Get
            Set
                Me.cbInterventionCompletedPrescriptionLoanEgencyField = Value
            End Set
        End Property

        Public Property cbInterventionCompletedPrescriptionInsuranceRedCross() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionInsuranceRedCrossField
            End Get
            Set
                Me.cbInterventionCompletedPrescriptionInsuranceRedCrossField = Value
            End Set
        End Property

        Public Property spantxtInterventionCompletedPrescriptionInsuranceOther() As String
            Get
                Return Me.spantxtInterventionCompletedPrescriptionInsuranceOtherField
            End Get
            Set
                Me.spantxtInterventionCompletedPrescriptionInsuranceOtherField = Value
            End Set
        End Property

        Public Property cbInterventionCompletedAppForDisabledParkingPermit() As Boolean
            Get
                Return Me.cbInterventionCompletedAppForDisabledParkingPermitField
            End Get
            Set
                Me.cbInterventionCompletedAppForDisabledParkingPermitField = Value
            End Set
        End Property

        Public Property spantxtInterventionCompletedOther() As String
            Get
                Return Me.spantxtInterventionCompletedOtherField
            End Get
            Set
                Me.spantxtInterventionCompletedOtherField = Value
            End Set
        End Property

        Public Property rbFollowUpNone() As Boolean
            Get
                Return Me.rbFollowUpNoneField
            End Get
            Set
                Me.rbFollowUpNoneField = Value
            End Set
        End Property

        Public Property rbFollowUpRequired() As Boolean
            Get
                Return Me.rbFollowUpRequiredField
            End Get
            Set
                Me.rbFollowUpRequiredField = Value
            End Set
        End Property

        Public Property spantxtFollowUpReason() As String
            Get
                Return Me.spantxtFollowUpReasonField
            End Get
            Set
                Me.spantxtFollowUpReasonField = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored SummaryDataClass instance, so edits made through it change
        ''' the object this response holds.
        ''' </summary>
        Public Property SummaryData() As SummaryDataClass
            Get
                Return Me.summaryDataField
            End Get
            Set
                Me.summaryDataField = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Identifies the patient, document and referral for a pre-op summary request with three
    ''' integers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class PreOpQuestionnaireSummaryAndRecommendationsRequestClass
        Inherits Object

        ''' <summary>
        ''' All three IDs are value types, so each is always written; an ID left unset is sent as 0
        ''' rather than omitted, which the caller cannot tell from a deliberate 0 once serialized.
        ''' </summary>
        Private patientIdField As Integer

        Private documentIdField As Integer

        Private referralIdField As Integer

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = Value
            End Set
        End Property

        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = Value
            End Set
        End Property

        ''' <summary>
        ''' ReferralId, like DocumentId, is independent of PatientId; nothing here checks that they
        ''' belong to the same patient.
        ''' </summary>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = Value
            End Set
        End Property
    End Class
End Namespace
