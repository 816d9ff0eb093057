Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class MAIDSendFaxRequestClass
        
        ''' <summary>
        ''' This class does not derive from MAIDRequestBaseClass, so it has no IsFinal and no
        ''' XmlInclude. The four ids must be set on it separately, and any left unset are sent as 0.
        ''' </summary>
        Private patientIdField As Integer
        
        ''' <summary>
        ''' DocumentId is a plain Int32 with no range check. Any value a caller sets, negative
        ''' numbers included, is written as its decimal text, so setting -5 sends the element text
        ''' -5 and the receiver reads back -5.
        ''' </summary>
        Private documentIdField As Integer
        
        ''' <summary>
        ''' When a message is read, this element's text must parse as an Int32. Text such as 12a, or
        ''' a number above 2147483647, makes deserialization of the whole object fail; the member is
        ''' not left at 0.
        ''' </summary>
        Private referralIdField As Integer
        
        ''' <summary>
        ''' The element is written on every serialization because there is no companion Specified
        ''' property or default-value attribute to suppress it.
        ''' </summary>
        Private siteIdField As Integer
        
        ''' <summary>
        ''' Nothing and an empty string differ on the wire. Nothing writes no element, while an
        ''' empty string writes an empty element that reads back as an empty string, so a receiver
        ''' can tell the two apart.
        ''' </summary>
        Private recipientNameField As String
        
        ''' <summary>
        ''' The fax number is plain text with no format check here, so whatever characters it holds
        ''' are sent unchanged.
        ''' </summary>
        Private recipientFaxNumberField As String
        
        '''<remarks/>
        Public Property PatientId() As Integer
            Get
                ' Each getter in this class returns its backing field unchanged, and each setter
                ' stores the value with no check or side effect. A property read right after a set
                ' therefore yields exactly what was set.
                Return Me.patientIdField
            End Get
            Set
                ' With Option Strict Off, a caller may assign a String or Double to this property.
                ' Visual Basic converts it at the call, before the setter runs, so 3.5 becomes 4
                ' and 2.5 becomes 2 under banker's rounding, and non-numeric text throws
                ' InvalidCastException.
                Me.patientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                ' Assigning an id twice just overwrites the field. There is no change tracking, so
                ' the last value set before serialization is the one written.
                Me.documentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SiteId() As Integer
            Get
                ' The Serializable attribute lets runtime serializers copy this object through its
                ' private fields by their declared names, while XML serialization goes by the
                ' public property names. Renaming a backing field therefore affects only the
                ' former.
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RecipientName() As String
            Get
                Return Me.recipientNameField
            End Get
            Set
                ' The setter keeps the caller's string reference. Strings are immutable in .NET,
                ' so later assignments to the caller's variable cannot change what is stored here.
                Me.recipientNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RecipientFaxNumber() As String
            Get
                Return Me.recipientFaxNumberField
            End Get
            Set
                ' The writer escapes characters that XML reserves, such as an ampersand or a
                ' less-than sign, and reading restores them. A number typed with punctuation
                ' therefore round-trips exactly as entered.
                Me.recipientFaxNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class SummaryDataClass
        
        ''' <summary>
        ''' Every member is a String, the dates included. Nothing here parses or checks them, so
        ''' their text passes through exactly as given. A member left Nothing writes no element.
        ''' </summary>
        Private lblDateCompletedField As String
        
        ''' <summary>
        ''' The XML serializer writes these members' elements in the order the public properties are
        ''' declared. Moving a property changes the sequence of elements in every message built from
        ''' this class.
        ''' </summary>
        Private lblQuestionnaireCompletedByField As String
        
        Private lblSurgicalConsultationDateField As String
        
        ''' <summary>
        ''' Comparing these dates as strings orders them character by character. For example, 10/01
        ''' sorts before 9/30 because 1 precedes 9, so convert the text to a date before comparing
        ''' or sorting.
        ''' </summary>
        Private lblPlannedSurgeryDateField As String
        
        Private lblSurgicalConsultationSurgeonField As String
        
        Private lblTypeOfSurgeryField As String
        
        Private lblGenHealthHistoryDetailsField As String
        
        Private lblResidentForRecoveryField As String
        
        Private lblSupportsInPlaceForRecoveryField As String
        
        Private lblStayingOnOneLevelAfterDischargeField As String
        
        Private lblTORTypeOfResidenceField As String
        
        Private lblTORHowPatientEntersField As String
        
        ''' <summary>
        ''' The value is text even though the name asks how many. The values 2, two and an empty
        ''' string are all accepted and written as they are, so any arithmetic on it needs a
        ''' conversion that can fail.
        ''' </summary>
        Private lblTORHowManyLevelsToAccessField As String
        
        ''' <summary>
        ''' Element names are taken from property names exactly, casing included, so this member is
        ''' written and read as lblTorHowManyStairs. Changing its casing to match the nearby lblTOR
        ''' members changes the element name, and an existing value would no longer bind to it.
        ''' </summary>
        Private lblTorHowManyStairsField As String
        
        Private lblHHECurrentMobilityAidesField As String
        
        Private lblHHETypeOfBathtubOrShowerField As String
        
        Private lblHHETypeOfEquipmentForToiletingField As String
        
        Private lblHHEReqAddtnlToolsInfoField As String
        
        ''' <summary>
        ''' The parking-permit pair is carried as text here.
        ''' PreOpQuestionnaireSummaryAndRecommendationsResponseClass carries its own pair as
        ''' Booleans, so values cannot be copied between the two without conversion.
        ''' </summary>
        Private rbRequestParkingPermitYesField As String
        
        ''' <summary>
        ''' The Yes and No strings are separate members with no link between them. Setting one
        ''' leaves the other as it was, so both may hold text, or neither may.
        ''' </summary>
        Private rbRequestParkingPermitNoField As String
        
        Private lblPatientConcernsField As String
        
        ''' <summary>
        ''' This identifier and the hospital number below are strings, so leading zeros survive the
        ''' round trip. The value 00123 is written and read back as 00123, where an Integer member
        ''' would have yielded 123.
        ''' </summary>
        Private txtMedicareNumberField As String
        
        Private txtPatientNameField As String
        
        ''' <summary>
        ''' The birth date is free text like the other dates in this class. Two values for the same
        ''' day written in different formats compare as unequal strings.
        ''' </summary>
        Private txtPatientDOBField As String
        
        Private txtHospitalIdentificationNumberField As String
        
        Private lblPrimaryCareProviderField As String
        
        Private lblPrimaryHealthInsuranceField As String
        
        '''<remarks/>
        Public Property lblDateCompleted() As String
            Get
                ' Each accessor in this class is a bare read or write of its backing field.
                ' Nothing trims, normalizes or validates the text, so whitespace and casing are
                ' kept exactly as set.
                Return Me.lblDateCompletedField
            End Get
            Set
                Me.lblDateCompletedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblQuestionnaireCompletedBy() As String
            Get
                Return Me.lblQuestionnaireCompletedByField
            End Get
            Set
                Me.lblQuestionnaireCompletedByField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblSurgicalConsultationDate() As String
            Get
                Return Me.lblSurgicalConsultationDateField
            End Get
            Set
                Me.lblSurgicalConsultationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblPlannedSurgeryDate() As String
            Get
                Return Me.lblPlannedSurgeryDateField
            End Get
            Set
                Me.lblPlannedSurgeryDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblSurgicalConsultationSurgeon() As String
            Get
                Return Me.lblSurgicalConsultationSurgeonField
            End Get
            Set
                Me.lblSurgicalConsultationSurgeonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblTypeOfSurgery() As String
            Get
                Return Me.lblTypeOfSurgeryField
            End Get
            Set
                Me.lblTypeOfSurgeryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblGenHealthHistoryDetails() As String
            Get
                Return Me.lblGenHealthHistoryDetailsField
            End Get
            Set
                Me.lblGenHealthHistoryDetailsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblResidentForRecovery() As String
            Get
                Return Me.lblResidentForRecoveryField
            End Get
            Set
                Me.lblResidentForRecoveryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblSupportsInPlaceForRecovery() As String
            Get
                Return Me.lblSupportsInPlaceForRecoveryField
            End Get
            Set
                Me.lblSupportsInPlaceForRecoveryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblStayingOnOneLevelAfterDischarge() As String
            Get
                Return Me.lblStayingOnOneLevelAfterDischargeField
            End Get
            Set
                Me.lblStayingOnOneLevelAfterDischargeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblTORTypeOfResidence() As String
            Get
                Return Me.lblTORTypeOfResidenceField
            End Get
            Set
                Me.lblTORTypeOfResidenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblTORHowPatientEnters() As String
            Get
                Return Me.lblTORHowPatientEntersField
            End Get
            Set
                Me.lblTORHowPatientEntersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblTORHowManyLevelsToAccess() As String
            Get
                Return Me.lblTORHowManyLevelsToAccessField
            End Get
            Set
                Me.lblTORHowManyLevelsToAccessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblTorHowManyStairs() As String
            Get
                ' Reading matches element names exactly, casing included. An incoming element
                ' spelled lblTORHowManyStairs is therefore treated as unknown and skipped without
                ' error, and this member stays Nothing.
                Return Me.lblTorHowManyStairsField
            End Get
            Set
                Me.lblTorHowManyStairsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblHHECurrentMobilityAides() As String
            Get
                Return Me.lblHHECurrentMobilityAidesField
            End Get
            Set
                Me.lblHHECurrentMobilityAidesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblHHETypeOfBathtubOrShower() As String
            Get
                Return Me.lblHHETypeOfBathtubOrShowerField
            End Get
            Set
                Me.lblHHETypeOfBathtubOrShowerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblHHETypeOfEquipmentForToileting() As String
            Get
                Return Me.lblHHETypeOfEquipmentForToiletingField
            End Get
            Set
                Me.lblHHETypeOfEquipmentForToiletingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblHHEReqAddtnlToolsInfo() As String
            Get
                Return Me.lblHHEReqAddtnlToolsInfoField
            End Get
            Set
                Me.lblHHEReqAddtnlToolsInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbRequestParkingPermitYes() As String
            Get
                Return Me.rbRequestParkingPermitYesField
            End Get
            Set
                Me.rbRequestParkingPermitYesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbRequestParkingPermitNo() As String
            Get
                Return Me.rbRequestParkingPermitNoField
            End Get
            Set
                Me.rbRequestParkingPermitNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblPatientConcerns() As String
            Get
                Return Me.lblPatientConcernsField
            End Get
            Set
                Me.lblPatientConcernsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtMedicareNumber() As String
            Get
                Return Me.txtMedicareNumberField
            End Get
            Set
                Me.txtMedicareNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtPatientName() As String
            Get
                Return Me.txtPatientNameField
            End Get
            Set
                Me.txtPatientNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtPatientDOB() As String
            Get
                Return Me.txtPatientDOBField
            End Get
            Set
                Me.txtPatientDOBField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtHospitalIdentificationNumber() As String
            Get
                Return Me.txtHospitalIdentificationNumberField
            End Get
            Set
                Me.txtHospitalIdentificationNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblPrimaryCareProvider() As String
            Get
                Return Me.lblPrimaryCareProviderField
            End Get
            Set
                Me.lblPrimaryCareProviderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lblPrimaryHealthInsurance() As String
            Get
                Return Me.lblPrimaryHealthInsuranceField
            End Get
            Set
                Me.lblPrimaryHealthInsuranceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class PreOpQuestionnaireSummaryAndRecommendationsResponseClass
        
        ''' <summary>
        ''' A missing element in a response leaves its member at the default: False for the Booleans
        ''' and Nothing for the strings. An absent flag therefore reads the same as an explicit
        ''' False, and this class gives no way to tell the two apart.
        ''' </summary>
        Private cbNCIResourcesToSupportRecoveryField As Boolean
        
        ''' <summary>
        ''' Booleans are written as the text true or false. On reading, 1 and 0 are also accepted,
        ''' while any other text, such as yes or True with a capital, makes deserialization fail.
        ''' </summary>
        Private cbNCITypeOfResidenceField As Boolean
        
        Private cbNCIHomeHealthEquipmentField As Boolean
        
        Private cbNCIPatientConcernsField As Boolean
        
        ''' <summary>
        ''' The four alternative-recommendation strings are independent of the four NCI flags above.
        ''' Nothing sets, clears or requires one when the other changes.
        ''' </summary>
        Private spantxtAltRecommendationsResourcesToSupportRecoveryField As String
        
        Private spantxtAltRecommendationsTypeOfResidenceField As String
        
        Private spantxtAltRecommendationsHomeHealthEquipmentField As String
        
        Private spantxtAltRecommendationsPatientConcernsField As String
        
        ''' <summary>
        ''' These two Booleans are independent, and nothing here keeps them exclusive. Both start
        ''' False and both are always written, so either or both may be True.
        ''' </summary>
        Private requestParkingPermitYesField As Boolean
        
        ''' <summary>
        ''' To copy this pair into the text members of SummaryDataClass, a caller must choose the
        ''' text. For example, CStr(True) gives True, while the XML form of the same value is true,
        ''' and nothing here does the conversion.
        ''' </summary>
        Private requestParkingPermitNoField As Boolean
        
        ''' <summary>
        ''' Held as text, and no date parsing happens here. The same applies to the appointment and
        ''' consent dates below.
        ''' </summary>
        Private txtDateField As String
        
        ''' <summary>
        ''' Every Boolean in this class is written on each serialization. A response that sets only
        ''' one intervention flag still carries all the others as false.
        ''' </summary>
        Private cbInterventionSelfReviewField As Boolean
        
        Private cbInterventionOEducationGroupField As Boolean
        
        ''' <summary>
        ''' Nothing ties this text to cbInterventionOEducationGroup. The text is kept and written
        ''' while that flag is False, and the flag can be True with this text still Nothing.
        ''' </summary>
        Private txtInterventionOEducationGroupField As String
        
        ''' <summary>
        ''' The Virtual, FaceToFace and Telephone flags are separate Booleans. Nothing in this class
        ''' limits them to one True value, and all three are False by default.
        ''' </summary>
        Private rbInterventionOEducationGroupVirtualField As Boolean
        
        Private rbInterventionOEducationGroupFaceToFaceField As Boolean
        
        Private rbInterventionOEducationGroupTelephoneField As Boolean
        
        ''' <summary>
        ''' Clearing this flag leaves the appointment dates, the consent text, and the delivery and
        ''' consent flags below unchanged. They keep their values and are still written.
        ''' </summary>
        Private cbInterventionOTCAppointmentField As Boolean
        
        Private txtInterventionOTCAppointmentDateField As String
        
        ''' <summary>
        ''' Like the other dates here, this consent date is text. It may precede or follow the
        ''' appointment date, or be empty, and nothing in this class objects.
        ''' </summary>
        Private txtInterventionOTCAppointmentConsentDateField As String
        
        Private txtInterventionOTCAppointmentConsentFromField As String
        
        ''' <summary>
        ''' As with the education group, these three delivery flags are independent. All may be
        ''' False, or more than one may be True.
        ''' </summary>
        Private rbInterventionOTCAppointmentVirtualField As Boolean
        
        Private rbInterventionOTCAppointmentFaceToFaceField As Boolean
        
        Private rbInterventionOTCAppointmentTelephoneField As Boolean
        
        ''' <summary>
        ''' Verbal and Written are independent Booleans. A consent with neither set is sent as two
        ''' False values.
        ''' </summary>
        Private rbInterventionOTCAppointmentConsentVerbalField As Boolean
        
        Private rbInterventionOTCAppointmentConsentWrittenField As Boolean
        
        ''' <summary>
        ''' The completed-intervention flags, from here down to the disabled parking permit flag,
        ''' are separate Booleans. Setting one sets or clears none of the others.
        ''' </summary>
        Private cbInterventionCompletedRentPurchaseInfoField As Boolean
        
        Private cbInterventionCompletedPrescriptionInsuranceField As Boolean
        
        ''' <summary>
        ''' This member is serialized under its exact spelling. Any renaming changes the element
        ''' name and breaks the match with existing messages.
        ''' </summary>
        Private cbInterventionCompletedPrescriptionLoanEgencyField As Boolean
        
        Private cbInterventionCompletedPrescriptionInsuranceRedCrossField As Boolean
        
        ''' <summary>
        ''' This free-text entry sits beside the prescription-insurance flags without affecting
        ''' them. Filling it in leaves every one of those flags as it was.
        ''' </summary>
        Private spantxtInterventionCompletedPrescriptionInsuranceOtherField As String
        
        Private cbInterventionCompletedAppForDisabledParkingPermitField As Boolean
        
        Private spantxtInterventionCompletedOtherField As String
        
        ''' <summary>
        ''' None and Required are independent Booleans. Both False is a possible state, and it reads
        ''' the same as both elements being absent from a response.
        ''' </summary>
        Private rbFollowUpNoneField As Boolean
        
        Private rbFollowUpRequiredField As Boolean
        
        ''' <summary>
        ''' Nothing ties this text to rbFollowUpRequired. It is written whenever it is not Nothing,
        ''' whatever the follow-up flags say.
        ''' </summary>
        Private spantxtFollowUpReasonField As String
        
        ''' <summary>
        ''' A SummaryData left Nothing writes no element. A response that lacks it leaves this
        ''' property Nothing after reading, so check it before using its members.
        ''' </summary>
        Private summaryDataField As SummaryDataClass
        
        '''<remarks/>
        Public Property cbNCIResourcesToSupportRecovery() As Boolean
            Get
                Return Me.cbNCIResourcesToSupportRecoveryField
            End Get
            Set
                Me.cbNCIResourcesToSupportRecoveryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbNCITypeOfResidence() As Boolean
            Get
                Return Me.cbNCITypeOfResidenceField
            End Get
            Set
                Me.cbNCITypeOfResidenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbNCIHomeHealthEquipment() As Boolean
            Get
                Return Me.cbNCIHomeHealthEquipmentField
            End Get
            Set
                Me.cbNCIHomeHealthEquipmentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbNCIPatientConcerns() As Boolean
            Get
                Return Me.cbNCIPatientConcernsField
            End Get
            Set
                Me.cbNCIPatientConcernsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spantxtAltRecommendationsResourcesToSupportRecovery() As String
            Get
                Return Me.spantxtAltRecommendationsResourcesToSupportRecoveryField
            End Get
            Set
                Me.spantxtAltRecommendationsResourcesToSupportRecoveryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spantxtAltRecommendationsTypeOfResidence() As String
            Get
                Return Me.spantxtAltRecommendationsTypeOfResidenceField
            End Get
            Set
                Me.spantxtAltRecommendationsTypeOfResidenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spantxtAltRecommendationsHomeHealthEquipment() As String
            Get
                Return Me.spantxtAltRecommendationsHomeHealthEquipmentField
            End Get
            Set
                Me.spantxtAltRecommendationsHomeHealthEquipmentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spantxtAltRecommendationsPatientConcerns() As String
            Get
                Return Me.spantxtAltRecommendationsPatientConcernsField
            End Get
            Set
                Me.spantxtAltRecommendationsPatientConcernsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RequestParkingPermitYes() As Boolean
            Get
                Return Me.requestParkingPermitYesField
            End Get
            Set
                ' Setting Yes to True does not clear No. A caller recording a single answer must
                ' set both, for example Yes True and No False; otherwise a stale True on the other
                ' flag is sent as well.
                Me.requestParkingPermitYesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RequestParkingPermitNo() As Boolean
            Get
                Return Me.requestParkingPermitNoField
            End Get
            Set
                Me.requestParkingPermitNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtDate() As String
            Get
                Return Me.txtDateField
            End Get
            Set
                Me.txtDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionSelfReview() As Boolean
            Get
                Return Me.cbInterventionSelfReviewField
            End Get
            Set
                Me.cbInterventionSelfReviewField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionOEducationGroup() As Boolean
            Get
                Return Me.cbInterventionOEducationGroupField
            End Get
            Set
                Me.cbInterventionOEducationGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtInterventionOEducationGroup() As String
            Get
                Return Me.txtInterventionOEducationGroupField
            End Get
            Set
                Me.txtInterventionOEducationGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOEducationGroupVirtual() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupVirtualField
            End Get
            Set
                Me.rbInterventionOEducationGroupVirtualField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOEducationGroupFaceToFace() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupFaceToFaceField
            End Get
            Set
                Me.rbInterventionOEducationGroupFaceToFaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOEducationGroupTelephone() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupTelephoneField
            End Get
            Set
                Me.rbInterventionOEducationGroupTelephoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionOTCAppointment() As Boolean
            Get
                Return Me.cbInterventionOTCAppointmentField
            End Get
            Set
                Me.cbInterventionOTCAppointmentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtInterventionOTCAppointmentDate() As String
            Get
                Return Me.txtInterventionOTCAppointmentDateField
            End Get
            Set
                Me.txtInterventionOTCAppointmentDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtInterventionOTCAppointmentConsentDate() As String
            Get
                Return Me.txtInterventionOTCAppointmentConsentDateField
            End Get
            Set
                Me.txtInterventionOTCAppointmentConsentDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property txtInterventionOTCAppointmentConsentFrom() As String
            Get
                Return Me.txtInterventionOTCAppointmentConsentFromField
            End Get
            Set
                Me.txtInterventionOTCAppointmentConsentFromField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOTCAppointmentVirtual() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentVirtualField
            End Get
            Set
                Me.rbInterventionOTCAppointmentVirtualField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOTCAppointmentFaceToFace() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentFaceToFaceField
            End Get
            Set
                Me.rbInterventionOTCAppointmentFaceToFaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOTCAppointmentTelephone() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentTelephoneField
            End Get
            Set
                Me.rbInterventionOTCAppointmentTelephoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOTCAppointmentConsentVerbal() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentConsentVerbalField
            End Get
            Set
                ' Setting Verbal does not touch Written. To switch from written to verbal consent,
                ' set Verbal to True and Written to False, or both end up True in the message.
                Me.rbInterventionOTCAppointmentConsentVerbalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbInterventionOTCAppointmentConsentWritten() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentConsentWrittenField
            End Get
            Set
                Me.rbInterventionOTCAppointmentConsentWrittenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionCompletedRentPurchaseInfo() As Boolean
            Get
                Return Me.cbInterventionCompletedRentPurchaseInfoField
            End Get
            Set
                Me.cbInterventionCompletedRentPurchaseInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionCompletedPrescriptionInsurance() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionInsuranceField
            End Get
            Set
                Me.cbInterventionCompletedPrescriptionInsuranceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionCompletedPrescriptionLoanEgency() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionLoanEgencyField
            End Get
            Set
                Me.cbInterventionCompletedPrescriptionLoanEgencyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionCompletedPrescriptionInsuranceRedCross() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionInsuranceRedCrossField
            End Get
            Set
                Me.cbInterventionCompletedPrescriptionInsuranceRedCrossField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spantxtInterventionCompletedPrescriptionInsuranceOther() As String
            Get
                Return Me.spantxtInterventionCompletedPrescriptionInsuranceOtherField
            End Get
            Set
                Me.spantxtInterventionCompletedPrescriptionInsuranceOtherField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cbInterventionCompletedAppForDisabledParkingPermit() As Boolean
            Get
                Return Me.cbInterventionCompletedAppForDisabledParkingPermitField
            End Get
            Set
                Me.cbInterventionCompletedAppForDisabledParkingPermitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spantxtInterventionCompletedOther() As String
            Get
                Return Me.spantxtInterventionCompletedOtherField
            End Get
            Set
                Me.spantxtInterventionCompletedOtherField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbFollowUpNone() As Boolean
            Get
                Return Me.rbFollowUpNoneField
            End Get
            Set
                ' Setting None does not reset rbFollowUpRequired. If a caller changes one and
                ' forgets the other, both can end up True and both are written that way.
                Me.rbFollowUpNoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property rbFollowUpRequired() As Boolean
            Get
                Return Me.rbFollowUpRequiredField
            End Get
            Set
                Me.rbFollowUpRequiredField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spantxtFollowUpReason() As String
            Get
                Return Me.spantxtFollowUpReasonField
            End Get
            Set
                Me.spantxtFollowUpReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SummaryData() As SummaryDataClass
            Get
                ' The getter returns the stored instance itself, so changes made through it alter
                ' this response's summary directly.
                Return Me.summaryDataField
            End Get
            Set
                ' The setter stores the reference, not a copy. An instance assigned here and then
                ' changed by the caller shows those changes here, and two responses given the same
                ' instance share one summary.
                Me.summaryDataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class PreOpQuestionnaireSummaryAndRecommendationsRequestClass
        
        ''' <summary>
        ''' Only three ids are carried, with no SiteId or IsFinal. Each is always written and is 0
        ''' if never set.
        ''' </summary>
        Private patientIdField As Integer
        
        ''' <summary>
        ''' This class does not inherit PreOpQuestionnaireRequestBaseClass. An instance cannot be
        ''' used where that base is expected, even though its three ids share names and element
        ''' names with it.
        ''' </summary>
        Private documentIdField As Integer
        
        Private referralIdField As Integer
        
        '''<remarks/>
        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                ' The setter stores whatever Int32 it receives, zero and negative values included.
                ' Nothing here checks that the id refers to anything.
                Me.patientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class PreOpQAnswers
        
        ''' <summary>
        ''' Unlike the other answer classes there is no SectionId. Each answer here carries no
        ''' section and is distinguished only by DbFieldId.
        ''' </summary>
        Private dbFieldIdField As String
        
        ''' <summary>
        ''' Value is text whatever kind of answer it holds, so numbers, dates and flags all arrive
        ''' as strings. Nothing in this class stops two answers from sharing the same DbFieldId.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        Public Property DbFieldId() As String
            Get
                ' The namespace in this class's XmlType attribute is applied when its members are
                ' written and matched when they are read. Changing it stops existing messages from
                ' binding to the type.
                Return Me.dbFieldIdField
            End Get
            Set
                ' DbFieldId is a String rather than an Integer, so 07 and 7 are different keys.
                ' Code that matches answers to fields must compare the text exactly or normalize
                ' it first.
                Me.dbFieldIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' A Value left Nothing writes no element. An answer read back may therefore carry
                ' a DbFieldId with a Nothing Value, and code using it should check for that.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreOpQuestionnaireRequestClass))>  _
    Partial Public Class PreOpQuestionnaireRequestBaseClass
        
        ''' <summary>
        ''' PreOpId takes the place of the SiteId found on the other request bases, and this class
        ''' has no SiteId. The XmlInclude registers PreOpQuestionnaireRequestClass for members typed
        ''' as this base.
        ''' </summary>
        Private patientIdField As Integer
        
        ''' <summary>
        ''' When a PreOpQuestionnaireRequestClass instance is written through a member typed as this
        ''' base, the serializer adds an xsi:type attribute naming the derived type. On reading,
        ''' that attribute decides which class is created.
        ''' </summary>
        Private documentIdField As Integer
        
        Private referralIdField As Integer
        
        ''' <summary>
        ''' PreOpId is an Int32 that starts at 0 and is always written, so a request built without
        ''' setting it is sent with PreOpId 0.
        ''' </summary>
        Private preOpIdField As Integer
        
        ''' <summary>
        ''' IsFinal starts False and is always written, so a request is sent as not final unless a
        ''' caller sets it to True. A reader cannot tell that default from an explicit False.
        ''' </summary>
        Private isFinalField As Boolean
        
        '''<remarks/>
        Public Property PatientId() As Integer
            Get
                ' Each accessor in this base is a plain field read or write. Derived classes
                ' inherit these members and their element names unchanged.
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                ' ReferralId, like PatientId and DocumentId, is stored as given. The base enforces
                ' no relationship among the ids; for example, DocumentId may stay 0 while PreOpId
                ' is set.
                Me.referralIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PreOpId() As Integer
            Get
                Return Me.preOpIdField
            End Get
            Set
                Me.preOpIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsFinal() As Boolean
            Get
                Return Me.isFinalField
            End Get
            Set
                ' The setter accepts any Boolean at any time, so IsFinal can be set back to False
                ' after it was True; nothing here records or blocks that change.
                Me.isFinalField = value
            End Set
        End Property
    End Class
    
End Namespace
