Imports System.Xml.Serialization

Namespace ValbeFen
    ''' <summary>
    ''' Pre-operative summary submission. Each checkbox and radio button is its own Boolean, so the
    ''' one-of-many rule a radio group gives on screen is not kept here. Both members of a Yes/No
    ''' pair can be True, or both False. Booleans default to False and are always written, so an
    ''' untouched pair goes out as two False values.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PreOpQuestionnaireSummaryAndRecommendationsSubmitRequestClass
        ''' <summary>
        ''' PatientId, DocumentId and ReferralId are sent as 0 when unset. Nothing in this class
        ''' rejects 0.
        ''' </summary>
        Private patientIdField As Integer

        ''' <summary>
        ''' DocumentId, PatientId and ReferralId are stored separately and never compared here, so a
        ''' document id from another patient or referral would be sent as given.
        ''' </summary>
        Private documentIdField As Integer

        ''' <summary>
        ''' An Integer, so any Int32 value, including a negative one, is stored and sent; only 0
        ''' comes from an untouched field.
        ''' </summary>
        Private referralIdField As Integer

        ''' <summary>
        ''' The four NCI flags match the txtAltRecommendations texts below by name only. Nothing
        ''' links a flag to its text, so text can be sent while its flag is False.
        ''' </summary>
        Private cbNCIResourcesToSupportRecoveryField As Boolean

        ''' <summary>
        ''' XmlSerializer writes each Boolean as its own element holding true or false, so every NCI
        ''' flag appears in the request whether or not it was ticked.
        ''' </summary>
        Private cbNCITypeOfResidenceField As Boolean

        Private cbNCIHomeHealthEquipmentField As Boolean

        Private cbNCIPatientConcernsField As Boolean

        ''' <summary>
        ''' String fields start as Nothing. An unassigned text is left out of the XML, while a text
        ''' set to an empty value is written as an empty element, so the service can tell the two
        ''' apart.
        ''' </summary>
        Private txtAltRecommendationsResourcesToSupportRecoveryField As String

        Private txtAltRecommendationsTypeOfResidenceField As String

        Private txtAltRecommendationsHomeHealthEquipmentField As String

        Private txtAltRecommendationsPatientConcernsField As String

        ''' <summary>
        ''' Two flags give a third state, both False, that a single Boolean could not carry.
        ''' </summary>
        Private rbRequestParkingPermitYesField As Boolean

        ''' <summary>
        ''' Read this together with rbRequestParkingPermitYes: True/False is yes, False/True is no
        ''' and False/False is unanswered. Neither setter clears the other, so True/True can also be
        ''' sent.
        ''' </summary>
        Private rbRequestParkingPermitNoField As Boolean

        ''' <summary>
        ''' A lone flag with no text, mode or date member alongside it, so the service receives only
        ''' ticked or not.
        ''' </summary>
        Private cbInterventionSelfReviewField As Boolean

        ''' <summary>
        ''' Member names, including spellings such as OEducation and LoanEgency, are the XML element
        ''' names. Correcting a spelling changes the element the service receives.
        ''' </summary>
        Private cbInterventionOEducationGroupField As Boolean

        ''' <summary>
        ''' Sent alongside cbInterventionOEducationGroup but not gated by it: text set while the
        ''' flag is False still reaches the service.
        ''' </summary>
        Private txtInterventionOEducationGroupField As String

        ''' <summary>
        ''' Virtual, FaceToFace and Telephone form one choice on screen but are three independent
        ''' flags here, and more than one may be True.
        ''' </summary>
        Private rbInterventionOEducationGroupVirtualField As Boolean

        ''' <summary>
        ''' One of the three education-group mode flags; setting it does not reset Virtual or
        ''' Telephone.
        ''' </summary>
        Private rbInterventionOEducationGroupFaceToFaceField As Boolean

        ''' <summary>
        ''' Same as FaceToFace: independent of the other two mode flags, so all three may be False
        ''' and the mode is then unanswered.
        ''' </summary>
        Private rbInterventionOEducationGroupTelephoneField As Boolean

        ''' <summary>
        ''' This flag gates nothing in the class. The date, consent and mode members that follow are
        ''' sent whatever it holds.
        ''' </summary>
        Private cbInterventionOTCAppointmentField As Boolean

        ''' <summary>
        ''' Appointment and consent dates are strings. No parsing or format check happens here, so
        ''' an empty or malformed date passes through unchanged.
        ''' </summary>
        Private txtInterventionOTCAppointmentDateField As String

        ''' <summary>
        ''' Held apart from txtInterventionOTCAppointmentDate, and the two strings are never
        ''' compared, so a consent date later than the appointment date is accepted.
        ''' </summary>
        Private txtInterventionOTCAppointmentConsentDateField As String

        ''' <summary>
        ''' Free text naming where the consent came from; like the other strings it goes out as
        ''' given, with no trimming.
        ''' </summary>
        Private txtInterventionOTCAppointmentConsentFromField As String

        ''' <summary>
        ''' The OTC appointment mode flags repeat the pattern of the education group: three separate
        ''' Booleans, none of which clears another.
        ''' </summary>
        Private rbInterventionOTCAppointmentVirtualField As Boolean

        ''' <summary>
        ''' Independent of the Virtual and Telephone flags beside it.
        ''' </summary>
        Private rbInterventionOTCAppointmentFaceToFaceField As Boolean

        ''' <summary>
        ''' Last of the three OTC mode flags; False on all three means no mode chosen.
        ''' </summary>
        Private rbInterventionOTCAppointmentTelephoneField As Boolean

        ''' <summary>
        ''' Verbal and Written consent are independent flags. These consent members are still sent
        ''' when cbInterventionOTCAppointment is False.
        ''' </summary>
        Private rbInterventionOTCAppointmentConsentVerbalField As Boolean

        ''' <summary>
        ''' Read with rbInterventionOTCAppointmentConsentVerbal: False/False means no consent form
        ''' recorded, and True/True can be sent because neither setter resets the other.
        ''' </summary>
        Private rbInterventionOTCAppointmentConsentWrittenField As Boolean

        ''' <summary>
        ''' The cbInterventionCompleted flags each stand alone, so any number of them, or none, may
        ''' be True in one request.
        ''' </summary>
        Private cbInterventionCompletedRentPurchaseInfoField As Boolean

        ''' <summary>
        ''' Independent of the LoanEgency and RedCross flags below; ticking one leaves the others
        ''' unchanged.
        ''' </summary>
        Private cbInterventionCompletedPrescriptionInsuranceField As Boolean

        ''' <summary>
        ''' Sent under this spelling; a client or service that expects another spelling will not
        ''' match this element.
        ''' </summary>
        Private cbInterventionCompletedPrescriptionLoanEgencyField As Boolean

        ''' <summary>
        ''' A separate flag from cbInterventionCompletedPrescriptionInsurance, so either can be True
        ''' without the other.
        ''' </summary>
        Private cbInterventionCompletedPrescriptionInsuranceRedCrossField As Boolean

        ''' <summary>
        ''' Free text for another insurance. It is sent whatever the checkboxes above hold, and a
        ''' null value is left out of the XML.
        ''' </summary>
        Private txtInterventionCompletedPrescriptionInsuranceOtherField As String

        ''' <summary>
        ''' Stored apart from the rbRequestParkingPermit pair, and nothing here checks that the two
        ''' agree.
        ''' </summary>
        Private cbInterventionCompletedAppForDisabledParkingPermitField As Boolean

        ''' <summary>
        ''' Free text for any other completed intervention. It is not tied to a flag, and a null
        ''' value is omitted from the XML.
        ''' </summary>
        Private txtInterventionCompletedOtherField As String

        ''' <summary>
        ''' FollowUpNone and FollowUpRequired are independent flags. txtFollowUpReason is sent
        ''' whether or not Required is True.
        ''' </summary>
        Private rbFollowUpNoneField As Boolean

        ''' <summary>
        ''' Read with rbFollowUpNone: True/False means none, False/True means required, and
        ''' False/False means unanswered.
        ''' </summary>
        Private rbFollowUpRequiredField As Boolean

        ''' <summary>
        ''' A reason may be sent with rbFollowUpNone True, or left null with rbFollowUpRequired
        ''' True; nothing here rejects either case.
        ''' </summary>
        Private txtFollowUpReasonField As String

        ''' <summary>
        ''' XmlSerializer writes a property only when it has a public getter and setter; it reads
        ''' the getter when writing XML and calls the setter when reading it back.
        ''' </summary>
        Public Property PatientId() As Integer
            Get
                ' DebuggerStepThrough on the class makes the debugger step over these accessors,
                ' so a breakpoint placed inside one is normally passed over.
                Return Me.patientIdField
            End Get
            Set(ByVal value As Integer)
                ' Stores the value exactly as given, with no range check, so setting 0 cannot be
                ' told apart from never setting it.
                Me.patientIdField = value
            End Set
        End Property

        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set(ByVal value As Integer)
                Me.documentIdField = value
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

        ''' <summary>
        ''' Like every property below, this pair of accessors only reads and writes its backing
        ''' field, with no validation, events or links to other members.
        ''' </summary>
        Public Property cbNCIResourcesToSupportRecovery() As Boolean
            Get
                Return Me.cbNCIResourcesToSupportRecoveryField
            End Get
            Set(ByVal value As Boolean)
                Me.cbNCIResourcesToSupportRecoveryField = value
            End Set
        End Property

        Public Property cbNCITypeOfResidence() As Boolean
            Get
                Return Me.cbNCITypeOfResidenceField
            End Get
            Set(ByVal value As Boolean)
                Me.cbNCITypeOfResidenceField = value
            End Set
        End Property

        Public Property cbNCIHomeHealthEquipment() As Boolean
            Get
                Return Me.cbNCIHomeHealthEquipmentField
            End Get
            Set(ByVal value As Boolean)
                Me.cbNCIHomeHealthEquipmentField = value
            End Set
        End Property

        Public Property cbNCIPatientConcerns() As Boolean
            Get
                Return Me.cbNCIPatientConcernsField
            End Get
            Set(ByVal value As Boolean)
                Me.cbNCIPatientConcernsField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored reference as is, so a getter call on an untouched request yields
        ''' Nothing.
        ''' </summary>
        Public Property txtAltRecommendationsResourcesToSupportRecovery() As String
            Get
                Return Me.txtAltRecommendationsResourcesToSupportRecoveryField
            End Get
            Set(ByVal value As String)
                Me.txtAltRecommendationsResourcesToSupportRecoveryField = value
            End Set
        End Property

        Public Property txtAltRecommendationsTypeOfResidence() As String
            Get
                Return Me.txtAltRecommendationsTypeOfResidenceField
            End Get
            Set(ByVal value As String)
                Me.txtAltRecommendationsTypeOfResidenceField = value
            End Set
        End Property

        Public Property txtAltRecommendationsHomeHealthEquipment() As String
            Get
                Return Me.txtAltRecommendationsHomeHealthEquipmentField
            End Get
            Set(ByVal value As String)
                Me.txtAltRecommendationsHomeHealthEquipmentField = value
            End Set
        End Property

        Public Property txtAltRecommendationsPatientConcerns() As String
            Get
                Return Me.txtAltRecommendationsPatientConcernsField
            End Get
            Set(ByVal value As String)
                Me.txtAltRecommendationsPatientConcernsField = value
            End Set
        End Property

        ''' <summary>
        ''' Setting this property does not touch rbRequestParkingPermitNo; a caller that wants
        ''' one-of-two behaviour has to set both.
        ''' </summary>
        Public Property rbRequestParkingPermitYes() As Boolean
            Get
                Return Me.rbRequestParkingPermitYesField
            End Get
            Set(ByVal value As Boolean)
                Me.rbRequestParkingPermitYesField = value
            End Set
        End Property

        Public Property rbRequestParkingPermitNo() As Boolean
            Get
                Return Me.rbRequestParkingPermitNoField
            End Get
            Set(ByVal value As Boolean)
                Me.rbRequestParkingPermitNoField = value
            End Set
        End Property

        Public Property cbInterventionSelfReview() As Boolean
            Get
                Return Me.cbInterventionSelfReviewField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionSelfReviewField = value
            End Set
        End Property

        Public Property cbInterventionOEducationGroup() As Boolean
            Get
                Return Me.cbInterventionOEducationGroupField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionOEducationGroupField = value
            End Set
        End Property

        Public Property txtInterventionOEducationGroup() As String
            Get
                Return Me.txtInterventionOEducationGroupField
            End Get
            Set(ByVal value As String)
                Me.txtInterventionOEducationGroupField = value
            End Set
        End Property

        Public Property rbInterventionOEducationGroupVirtual() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupVirtualField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOEducationGroupVirtualField = value
            End Set
        End Property

        Public Property rbInterventionOEducationGroupFaceToFace() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupFaceToFaceField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOEducationGroupFaceToFaceField = value
            End Set
        End Property

        Public Property rbInterventionOEducationGroupTelephone() As Boolean
            Get
                Return Me.rbInterventionOEducationGroupTelephoneField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOEducationGroupTelephoneField = value
            End Set
        End Property

        ''' <summary>
        ''' Turning this property to False leaves the appointment date, consent and mode values in
        ''' place, and they are still serialized.
        ''' </summary>
        Public Property cbInterventionOTCAppointment() As Boolean
            Get
                Return Me.cbInterventionOTCAppointmentField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionOTCAppointmentField = value
            End Set
        End Property

        Public Property txtInterventionOTCAppointmentDate() As String
            Get
                Return Me.txtInterventionOTCAppointmentDateField
            End Get
            Set(ByVal value As String)
                Me.txtInterventionOTCAppointmentDateField = value
            End Set
        End Property

        Public Property txtInterventionOTCAppointmentConsentDate() As String
            Get
                Return Me.txtInterventionOTCAppointmentConsentDateField
            End Get
            Set(ByVal value As String)
                Me.txtInterventionOTCAppointmentConsentDateField = value
            End Set
        End Property

        Public Property txtInterventionOTCAppointmentConsentFrom() As String
            Get
                Return Me.txtInterventionOTCAppointmentConsentFromField
            End Get
            Set(ByVal value As String)
                Me.txtInterventionOTCAppointmentConsentFromField = value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentVirtual() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentVirtualField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOTCAppointmentVirtualField = value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentFaceToFace() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentFaceToFaceField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOTCAppointmentFaceToFaceField = value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentTelephone() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentTelephoneField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOTCAppointmentTelephoneField = value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentConsentVerbal() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentConsentVerbalField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOTCAppointmentConsentVerbalField = value
            End Set
        End Property

        Public Property rbInterventionOTCAppointmentConsentWritten() As Boolean
            Get
                Return Me.rbInterventionOTCAppointmentConsentWrittenField
            End Get
            Set(ByVal value As Boolean)
                Me.rbInterventionOTCAppointmentConsentWrittenField = value
            End Set
        End Property

        Public Property cbInterventionCompletedRentPurchaseInfo() As Boolean
            Get
                Return Me.cbInterventionCompletedRentPurchaseInfoField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionCompletedRentPurchaseInfoField = value
            End Set
        End Property

        Public Property cbInterventionCompletedPrescriptionInsurance() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionInsuranceField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionCompletedPrescriptionInsuranceField = value
            End Set
        End Property

        Public Property cbInterventionCompletedPrescriptionLoanEgency() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionLoanEgencyField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionCompletedPrescriptionLoanEgencyField = value
            End Set
        End Property

        Public Property cbInterventionCompletedPrescriptionInsuranceRedCross() As Boolean
            Get
                Return Me.cbInterventionCompletedPrescriptionInsuranceRedCrossField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionCompletedPrescriptionInsuranceRedCrossField = value
            End Set
        End Property

        Public Property txtInterventionCompletedPrescriptionInsuranceOther() As String
            Get
                Return Me.txtInterventionCompletedPrescriptionInsuranceOtherField
            End Get
            Set(ByVal value As String)
                Me.txtInterventionCompletedPrescriptionInsuranceOtherField = value
            End Set
        End Property

        Public Property cbInterventionCompletedAppForDisabledParkingPermit() As Boolean
            Get
                Return Me.cbInterventionCompletedAppForDisabledParkingPermitField
            End Get
            Set(ByVal value As Boolean)
                Me.cbInterventionCompletedAppForDisabledParkingPermitField = value
            End Set
        End Property

        Public Property txtInterventionCompletedOther() As String
            Get
                Return Me.txtInterventionCompletedOtherField
            End Get
            Set(ByVal value As String)
                Me.txtInterventionCompletedOtherField = value
            End Set
        End Property

        ''' <summary>
        ''' Setting this property leaves rbFollowUpRequired unchanged; a caller has to clear the
        ''' other flag itself.
        ''' </summary>
        Public Property rbFollowUpNone() As Boolean
            Get
                Return Me.rbFollowUpNoneField
            End Get
            Set(ByVal value As Boolean)
                Me.rbFollowUpNoneField = value
            End Set
        End Property

        Public Property rbFollowUpRequired() As Boolean
            Get
                Return Me.rbFollowUpRequiredField
            End Get
            Set(ByVal value As Boolean)
                Me.rbFollowUpRequiredField = value
            End Set
        End Property

        Public Property txtFollowUpReason() As String
            Get
                Return Me.txtFollowUpReasonField
            End Get
            Set(ByVal value As String)
                Me.txtFollowUpReasonField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries only the patient id. No file name or file id travels with it, so this request alone
    ''' cannot say which file was uploaded.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SendMessageAboutFileUploadedRequestClass
        ''' <summary>
        ''' Separate from the patientIdField of the submit request; the two classes share no state,
        ''' so the same id has to be copied into each.
        ''' </summary>
        Private patientIdField As Integer

        ''' <summary>
        ''' The only serialized member of this class; an unset id goes out as 0 and the class never
        ''' checks it.
        ''' </summary>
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
