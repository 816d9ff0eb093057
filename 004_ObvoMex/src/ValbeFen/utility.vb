Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="utilitySoap", [Namespace]:="http://clinicservice.example/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MarshalByRefObject))>  _
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Every remote operation is represented here by a private SendOrPostCallback field named
        ''' after the operation plus "OperationCompleted" and a public event named after the
        ''' operation plus "Completed". Adding or removing an operation means keeping both members
        ''' and the matching handler type in step.
        ''' </summary>
        Private SendMAIDFaxOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A SendOrPostCallback takes one Object argument and returns nothing. The base class's
        ''' InvokeAsync accepts a callback of this shape. Once the SOAP exchange has finished,
        ''' InvokeAsync hands it an InvokeCompletedEventArgs carrying the results array, Error,
        ''' Cancelled and UserState. Code that receives that argument must cast it from Object
        ''' before reading any of those members.
        ''' </summary>
        Private GetPatientMAIDInfoByVisibleIdOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Because this callback is Private, only code inside utility can read or assign it. Code
        ''' elsewhere learns that Submit_MAIDChecklistForPrescribedMedication has finished only by
        ''' handling the matching public Completed event, never by touching this field.
        ''' </summary>
        Private Submit_MAIDChecklistForPrescribedMedicationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like every reference-type field, this reads Nothing until something assigns it. Invoking
        ''' a delegate variable that holds Nothing throws NullReferenceException. Any code that
        ''' calls it directly must assign it first or test it with IsNot Nothing.
        ''' </summary>
        Private GetSigningInfoForMAIDChecklistForPrescribedMedicationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' These callbacks are instance fields, so each utility object keeps its own set. A handler
        ''' attached to one proxy object is not raised for
        ''' Get_MAIDChecklistForPrescribedMedicationData calls started on another object, even when
        ''' both objects have the same Url.
        ''' </summary>
        Private Get_MAIDChecklistForPrescribedMedicationDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' One field serves every outstanding Get_MAIDFormData call on this object. For example,
        ''' two calls started with user states A and B share this one callback, which runs twice,
        ''' once per call. The UserState on each argument is the only thing that tells the two
        ''' completions apart. The completions arrive in the order the server answers, not the order
        ''' the calls were started.
        ''' </summary>
        Private Get_MAIDFormDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The base class keys its pending asynchronous calls by their userState object. Starting
        ''' Submit_MAIDForm with a userState that is still pending on the same instance throws
        ''' ArgumentException rather than queuing the call. Concurrent submits therefore each need a
        ''' distinct state object, for example a New Object().
        ''' </summary>
        Private Submit_MAIDFormOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' InvokeAsync captures the synchronization context that is current when the call starts
        ''' and posts the completion callback to it. If Get_NBSANEFormData is started from a Windows
        ''' Forms or WPF UI thread, its completion runs back on that UI thread. If it is started
        ''' from a thread-pool thread that has no context, the completion runs on a pool thread
        ''' instead.
        ''' </summary>
        Private Get_NBSANEFormDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion is posted to the captured context. So if a UI thread starts Submit_NBSANEForm
        ''' and then blocks waiting for it to complete, the posted callback never gets to run and
        ''' the wait never ends. Continue the follow-up work inside the Completed handler instead of
        ''' waiting on the starting thread.
        ''' </summary>
        Private Submit_NBSANEFormOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The base class's CancelAsync(userState) asks that the pending call started with that
        ''' same userState object be stopped. A handler for Get_NBISAECFollowUpFormData should
        ''' therefore test Cancelled on the completion argument before it relies on any result.
        ''' </summary>
        Private Get_NBISAECFollowUpFormDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Failures during an asynchronous exchange are not thrown to the code that started the
        ''' call. They reach the completion through the Error property that InvokeCompletedEventArgs
        ''' inherits from AsyncCompletedEventArgs. A Submit_NBISAECFollowUpForm handler that never
        ''' reads Error will treat a failed submit as if it had finished normally.
        ''' </summary>
        Private Submit_NBISAECFollowUpFormOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A fault returned by the server reaches Error as a SoapException. A transport problem,
        ''' such as a refused connection, reaches it as a WebException. A
        ''' GetPatientNBISAECInfoByVisibleId handler can branch on the exception type to tell the
        ''' two apart.
        ''' </summary>
        Private GetPatientNBISAECInfoByVisibleIdOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Get_NBISAECIntakeFormData and Submit_NBISAECIntakeForm complete through separate
        ''' callbacks, and this class does not order them. Suppose a read is started and a submit
        ''' follows a moment later. If the server answers the submit first, its completion arrives
        ''' first, so code must not assume the read finishes before the submit.
        ''' </summary>
        Private Get_NBISAECIntakeFormDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Submit_NBISAECIntakeFormOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Get_PreOpQuestionnaire and Get_PreOpQuestionnaireSummaryAndRecommendations are distinct
        ''' operations, even though one name begins with the other. A handler attached for one is
        ''' never raised for the other.
        ''' </summary>
        Private Get_PreOpQuestionnaireOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' In the InvokeCompletedEventArgs a callback receives, Results is an Object array. When
        ''' the operation has a return value, Results(0) holds it, and any ByRef values follow in
        ''' parameter order. For example, with a return value and one ByRef parameter, Results(0) is
        ''' the return value and Results(1) is the ByRef value.
        ''' </summary>
        Private Submit_PreOpQuestionnaireOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A timer that starts GetUserAlerts repeatedly with the same userState object runs into
        ''' the pending-call rule when a response is slow. For example, with a 5 second interval and
        ''' a 7 second response, the second start happens while the first call is still pending, and
        ''' it throws ArgumentException. Either use a fresh state object for each call or skip the
        ''' tick while a call is outstanding.
        ''' </summary>
        Private GetUserAlertsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The order in which these callback fields are declared has no effect on how or when
        ''' operations complete. The Save and Load pairs below could be regrouped without changing
        ''' behaviour, as long as every reference keeps using the same names.
        ''' </summary>
        Private SaveSleepWitnessQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadSleepWitnessQOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Option Strict Off at the top of the file allows late binding and implicit narrowing
        ''' conversions throughout this class. An assignment of a wrongly typed value to a callback
        ''' field such as this one is therefore not rejected at compile time. It fails only when it
        ''' runs.
        ''' </summary>
        Private SaveSleepRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadSleepRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveSleepWakeQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadSleepWakeQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadCRTIntakeQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveCRTIntakeQOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCategoryAllowOtherOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' If a handler is attached to SetCategoryAllowOther's event as a lambda, keep that
        ''' delegate in a variable. RemoveHandler given a second lambda with the same body creates a
        ''' new delegate instance, so it does not remove the first one.
        ''' </summary>
        Private SetCategoryAllowOtherOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' VB identifiers ignore letter case, so removeCategoriesOperationCompleted would clash
        ''' with any other member of this class spelled the same apart from case, such as one
        ''' beginning with a capital R. The lower-case first letter must be kept exactly wherever
        ''' names are matched as strings.
        ''' </summary>
        Private removeCategoriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private saveCategoriesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' PHAHeightWeightSubmit, PHAPregnancyTestSubmit and PHAReviewedSubmit have three separate
        ''' callbacks. To act once all three have finished, set a counter to 3 and decrement it in
        ''' each of the three handlers. It reaches 0 only after the last completion, whichever order
        ''' they arrive in.
        ''' </summary>
        Private PHAHeightWeightSubmitOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PHAPregnancyTestSubmitOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PHAReviewedSubmitOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' By the time getDOMReferralImages's callback runs, the whole SOAP response has already
        ''' been read and deserialized by XmlSerializer. A large result therefore arrives all at
        ''' once rather than piece by piece, and all of it is held in memory.
        ''' </summary>
        Private getDOMReferralImagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CommitDocCSToolStateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDocCSToolStateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The underscore is part of the identifier, so GetVital_ComServer and a name without the
        ''' underscore are different members.
        ''' </summary>
        Private GetVital_ComServerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserDefaultSiteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetCorvid19TestedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' If a SaveCapturedFile parameter is a Byte array, XmlSerializer writes it into the SOAP
        ''' body as base64 text, which takes four characters for every three bytes. For example, a
        ''' capture of 3,000,000 bytes becomes 4,000,000 characters on the wire, before the envelope
        ''' is added.
        ''' </summary>
        Private SaveCapturedFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPatientNameByIdOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetFitbitEmailedAuthRequestCount, SendFitbitAuthorizationRequest, GetFitbitSleepSummary
        ''' and GetFitbitActivitySummary each have their own callback. Nothing in this class links
        ''' them or makes one wait for another.
        ''' </summary>
        Private GetFitbitEmailedAuthRequestCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendFitbitAuthorizationRequestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFitbitSleepSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFitbitActivitySummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOuraRingEmailedAuthRequestCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendOuraRingAuthorizationRequestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOuraringSleepSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOuraringActivitySummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The register and unregister operations for a group each get their own callback and
        ''' event. Completion of one says nothing about the other, so code that pairs them must wait
        ''' for each event separately.
        ''' </summary>
        Private unregisterFormGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private unregisterChatTopicGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private registerChatTopicGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetZoomCalloutListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Suppose TryZoomCallout is started for three list entries with user states 1, 2 and 3.
        ''' This one callback then runs three times, and each run's UserState names the entry it
        ''' belongs to, whatever order the three answers come back in.
        ''' </summary>
        Private TryZoomCalloutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetScheduledZoomCalloutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveAssignedDoctorChangesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateAndSendZoomForPatVisitOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateZoomMeetingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sendNotificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each scheduler operation completes independently. When one call depends on another's
        ''' result, start the second one from inside the first one's Completed handler, not straight
        ''' after starting the first.
        ''' </summary>
        Private schedulerGetEventByIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerResendAppointmentNotificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerDeleteAppointmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerReminderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerCreateAppointmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendSignalRForDashboardWVMReadyToggleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Names such as schedulerCUAvailabalSites, schedulerCUAvailabalSpecialists and
        ''' schedulerCUAvailabalReferralSpecialists must be written exactly as they appear here in
        ''' any code that refers to them, because VB matches identifiers letter for letter apart
        ''' from case.
        ''' </summary>
        Private schedulerCUAvailabalSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerCUAsSpecialistOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerSpecialistsAvailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSingleSiteSpecialistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerCUAvailabalReferralSpecialistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerCUAvailabalSpecialistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerCUAvailabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerSUAvailabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerSetAppointmentStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' schedulerSUAvailability and schedulerSUsAvailability differ by a single letter, yet they
        ''' are separate members with separate callbacks. A handler meant for one never fires for
        ''' the other.
        ''' </summary>
        Private schedulerSUsAvailabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerSUsAvailabilityMAYBEBETTERNEEDTESTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerDeleteAvailabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerAddAvailabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerSpecialistPatientAccessOperationCompleted As System.Threading.SendOrPostCallback
        
        Private schedulerPatientReferralsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleTopicStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Save_TopicMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_TopicPrintInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_BroadcastPrintInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_TopicMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_BroadcastedMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_PatientTopicsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Save_TopicOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Save_BroadcastTopicMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendPatientPortalUploadNotificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Submit_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VerifyPasswordPolicyWithTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private accountRecoveryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private matchPatientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MatchPatientInOtherSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MatchPatientWithinSiteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemovePatientTeamOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPatientTeamsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AssociatePatientWithTeamOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The base class's CookieContainer property is Nothing unless it is assigned. While it is
        ''' Nothing, any cookies the service sets in its loginUser response are not sent back on
        ''' later calls from this object. If the service tracks a session by cookie, assign a
        ''' CookieContainer before calling loginUser and keep using the same utility instance.
        ''' </summary>
        Private loginUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getTokenOwnerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteVitalsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddVitalsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPatientVitalsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private signalRforToggleConsultationCompleteExposedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cornerStoneAuditOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnassignCUFromReferralOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnassignPublicFromReferralOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnMarkReferralReadyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddNewSpecialtyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Draft and Lock toggles are separate operations with separate callbacks. Two of them
        ''' started together can complete in either order.
        ''' </summary>
        Private ToggleESSDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleESSLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleSWQDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleSWQLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleSRDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleSRLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TogglePreOpQDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TogglePreOpQLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleNBISAECFollowUpFormDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleMAIDChecklistForPrescribedMedicationLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleNBISAECFollowUpFormLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleSANEFormLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleNBISAECIntakeFormDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleNBISAECIntakeFormLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleSWakeQDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleSWakeQLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleCRTIntakeQQDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleCRTIntakeQQLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TogglePatientLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleReferralLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleReferralReadyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ForceReferralCompleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleReferralCompleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleConsultationCompleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToggleShareActiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private testingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteShareOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteMyShareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' deleteObj, RenameObj, UnQuarantineObj, moveObj and copyObj each complete independently.
        ''' CancelAsync affects only the pending call whose userState it is given. For example,
        ''' cancelling a move does nothing to a copy of the same object started with a different
        ''' state object.
        ''' </summary>
        Private deleteObjOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RenameObjOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnQuarantineObjOperationCompleted As System.Threading.SendOrPostCallback
        
        Private moveObjOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDocumentLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private copyObjOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PreviewDocumentAuditEntryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private registerDashGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateConnectionMetaDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private registerFormGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReviewBarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCurrentUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUserIDbyUsernameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSitesCountInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNewDocumentTypesWOmissionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetObjectInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchForPatientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetReviewSessionSettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetReviewSessionSettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetCommunityFormOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserIsAuthenticatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private uploadRemovedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Numbered names such as addDICOM2, UploadCompleteNew2 and UploadFile2 are distinct
        ''' operations, not overloads. Each has its own callback field and event, and a handler
        ''' attached to one is never raised for the other.
        ''' </summary>
        Private addDICOM2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private addDICOMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The suffix rule is applied literally, so uploadComplete gets
        ''' uploadCompleteOperationCompleted here and uploadCompleteCompleted among the events.
        ''' </summary>
        Private uploadCompleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private uploadCompleteNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUploadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadCompleteNew2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUploadPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadFile2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updatePatientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private XSLTransformOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createOEMRReferralOperationCompleted As System.Threading.SendOrPostCallback
        
        Private resetSessionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveUserAccessFromPatientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DenyComplianceFormOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SignComplianceFormOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetComplianceFormEncryptedURLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetComplianceFormTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVitalDeviceModelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isVitalDeviceInUseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetLanguages, GetReligions and GetSpecialities are each fetched by their own operation.
        ''' A form that needs all three lists can start them together with distinct userState
        ''' objects and fill each list from its own handler, in whatever order they return.
        ''' </summary>
        Private GetLanguagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetReligionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSpecialitiesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateUserViewStyleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPixelSpacingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetPixelSpacingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SyncPatientsDownOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateSOMobileAppOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AndroidAuthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setAuthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPatientTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetSpecialities and GetSpecialtyTree spell their stems differently. Code that names
        ''' either member must use that member's own spelling.
        ''' </summary>
        Private GetSpecialtyTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSpecialistTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUsersTreeByCurrentUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUsersTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllCommunityFilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPatientsAndUsersTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPatientsAndUsersTreeBySitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupsTreeBySitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupsTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupListBySitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecurityGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveSecurityGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetImagesForAdvImageViewerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMAIDSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ClaimShareOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateShareOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedReferralCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetObjectContentsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A form that closes while a TogglePublicPrivate call is still pending should first detach
        ''' its handlers from this object. Otherwise, if the completion is raised later, handler
        ''' code can still run against the closed form.
        ''' </summary>
        Private TogglePublicPrivateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Visual Basic initialises Boolean fields to False, so this flag reads False until
        ''' something assigns it. The base UseDefaultCredentials property, when True, sends the
        ''' running process's Windows credentials with each request.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Each event's delegate type fixes the signature every handler must have. Changing the
        ''' type breaks every AddHandler and Handles clause that names the event.
        ''' </summary>
        Public Event SendMAIDFaxCompleted As SendMAIDFaxCompletedEventHandler
        
        ''' <summary>
        ''' Attach handlers to GetPatientMAIDInfoByVisibleIdCompleted before starting the call. In
        ''' VB, RaiseEvent on an event with no handlers does nothing, so a completion raised before
        ''' any handler is attached is not reported again later.
        ''' </summary>
        Public Event GetPatientMAIDInfoByVisibleIdCompleted As GetPatientMAIDInfoByVisibleIdCompletedEventHandler
        
        ''' <summary>
        ''' Adding the same handler twice with AddHandler makes it run twice for every completion.
        ''' For example, two AddHandler calls followed by one RemoveHandler leave one copy, so the
        ''' handler then runs once. A second RemoveHandler leaves none.
        ''' </summary>
        Public Event Submit_MAIDChecklistForPrescribedMedicationCompleted As Submit_MAIDChecklistForPrescribedMedicationCompletedEventHandler
        
        ''' <summary>
        ''' Handlers run one after another in the order they were added, on the thread that raises
        ''' the event. If the first handler throws, the later ones do not run for that completion,
        ''' and the exception goes to the code that raised the event.
        ''' </summary>
        Public Event GetSigningInfoForMAIDChecklistForPrescribedMedicationCompleted As GetSigningInfoForMAIDChecklistForPrescribedMedicationCompletedEventHandler
        
        ''' <summary>
        ''' The event keeps a strong reference to each handler's target object. A form that attaches
        ''' a handler to a long-lived utility instance stays reachable, and is not collected, until
        ''' it calls RemoveHandler.
        ''' </summary>
        Public Event Get_MAIDChecklistForPrescribedMedicationDataCompleted As Get_MAIDChecklistForPrescribedMedicationDataCompletedEventHandler
        
        ''' <summary>
        ''' A Handles clause can name Get_MAIDFormDataCompleted only when the utility variable is
        ''' declared WithEvents; with a plain variable, handlers must be attached with AddHandler.
        ''' Assigning a different object to a WithEvents variable moves the Handles-clause handlers
        ''' from the old object to the new one, and assigning Nothing detaches them.
        ''' </summary>
        Public Event Get_MAIDFormDataCompleted As Get_MAIDFormDataCompletedEventHandler
        
        ''' <summary>
        ''' For each event, VB declares a hidden private field named after the event plus Event,
        ''' here Submit_MAIDFormCompletedEvent. Declaring another member with that name in this
        ''' class is a compile error.
        ''' </summary>
        Public Event Submit_MAIDFormCompleted As Submit_MAIDFormCompletedEventHandler
        
        ''' <summary>
        ''' This event is declared As a named delegate type rather than with its own parameter list.
        ''' VB therefore creates no nested handler type for it, and
        ''' Get_NBSANEFormDataCompletedEventHandler must exist as a separate type.
        ''' </summary>
        Public Event Get_NBSANEFormDataCompleted As Get_NBSANEFormDataCompletedEventHandler
        
        ''' <summary>
        ''' VB's relaxed delegate conversion lets AddHandler attach a method with an empty parameter
        ''' list, or with wider parameter types such as Object, to Submit_NBSANEFormCompleted. A
        ''' handler that takes no parameters still runs on each completion, but it cannot read the
        ''' completion argument.
        ''' </summary>
        Public Event Submit_NBSANEFormCompleted As Submit_NBSANEFormCompletedEventHandler
        
        Public Event Get_NBISAECFollowUpFormDataCompleted As Get_NBISAECFollowUpFormDataCompletedEventHandler
        
        Public Event Submit_NBISAECFollowUpFormCompleted As Submit_NBISAECFollowUpFormCompletedEventHandler
        
        Public Event GetPatientNBISAECInfoByVisibleIdCompleted As GetPatientNBISAECInfoByVisibleIdCompletedEventHandler
        
        Public Event Get_NBISAECIntakeFormDataCompleted As Get_NBISAECIntakeFormDataCompletedEventHandler
        
        Public Event Submit_NBISAECIntakeFormCompleted As Submit_NBISAECIntakeFormCompletedEventHandler
        
        Public Event Get_PreOpQuestionnaireCompleted As Get_PreOpQuestionnaireCompletedEventHandler
        
        Public Event Submit_PreOpQuestionnaireCompleted As Submit_PreOpQuestionnaireCompletedEventHandler
        
        ''' <summary>
        ''' A GetUserAlertsCompleted handler that updates controls depends on the completion
        ''' arriving on the UI thread. If the event is raised from the completion callback, that
        ''' happens only when the call was started on the UI thread. A call started from a
        ''' background thread runs its handlers off the UI thread, where controls must not be
        ''' touched directly.
        ''' </summary>
        Public Event GetUserAlertsCompleted As GetUserAlertsCompletedEventHandler
        
        Public Event SaveSleepWitnessQCompleted As SaveSleepWitnessQCompletedEventHandler
        
        Public Event LoadSleepWitnessQCompleted As LoadSleepWitnessQCompletedEventHandler
        
        Public Event SaveSleepRecordCompleted As SaveSleepRecordCompletedEventHandler
        
        Public Event LoadSleepRecordCompleted As LoadSleepRecordCompletedEventHandler
        
        Public Event SaveSleepWakeQCompleted As SaveSleepWakeQCompletedEventHandler
        
        Public Event LoadSleepWakeQCompleted As LoadSleepWakeQCompletedEventHandler
        
        Public Event LoadCRTIntakeQCompleted As LoadCRTIntakeQCompletedEventHandler
        
        Public Event SaveCRTIntakeQCompleted As SaveCRTIntakeQCompletedEventHandler
        
        Public Event GetCategoryAllowOtherCompleted As GetCategoryAllowOtherCompletedEventHandler
        
        Public Event SetCategoryAllowOtherCompleted As SetCategoryAllowOtherCompletedEventHandler
        
        Public Event GetCategoryCompleted As GetCategoryCompletedEventHandler
        
        Public Event removeCategoriesCompleted As removeCategoriesCompletedEventHandler
        
        ''' <summary>
        ''' Attaching a handler to saveCategoriesCompleted each time just before starting
        ''' saveCategories, and never removing it, makes the handlers pile up. After three such
        ''' calls, one completion runs the handler three times, so attach it once or remove it
        ''' inside the handler.
        ''' </summary>
        Public Event saveCategoriesCompleted As saveCategoriesCompletedEventHandler
        
        Public Event PHAHeightWeightSubmitCompleted As PHAHeightWeightSubmitCompletedEventHandler
        
        Public Event PHAPregnancyTestSubmitCompleted As PHAPregnancyTestSubmitCompletedEventHandler
        
        Public Event PHAReviewedSubmitCompleted As PHAReviewedSubmitCompletedEventHandler
        
        Public Event getDOMReferralImagesCompleted As getDOMReferralImagesCompletedEventHandler
        
        Public Event CommitDocCSToolStateCompleted As CommitDocCSToolStateCompletedEventHandler
        
        Public Event GetDocCSToolStateCompleted As GetDocCSToolStateCompletedEventHandler
        
        Public Event GetVital_ComServerCompleted As GetVital_ComServerCompletedEventHandler
        
        Public Event GetUserDefaultSiteCompleted As GetUserDefaultSiteCompletedEventHandler
        
        Public Event GetUserSitesCompleted As GetUserSitesCompletedEventHandler
        
        Public Event SetCorvid19TestedCompleted As SetCorvid19TestedCompletedEventHandler
        
        Public Event SaveCapturedFileCompleted As SaveCapturedFileCompletedEventHandler
        
        Public Event GetPatientNameByIdCompleted As GetPatientNameByIdCompletedEventHandler
        
        Public Event GetFitbitEmailedAuthRequestCountCompleted As GetFitbitEmailedAuthRequestCountCompletedEventHandler
        
        Public Event SendFitbitAuthorizationRequestCompleted As SendFitbitAuthorizationRequestCompletedEventHandler
        
        Public Event GetFitbitSleepSummaryCompleted As GetFitbitSleepSummaryCompletedEventHandler
        
        Public Event GetFitbitActivitySummaryCompleted As GetFitbitActivitySummaryCompletedEventHandler
        
        ''' <summary>
        ''' VB binds GetOuraRingEmailedAuthRequestCountCompleted and
        ''' GetOuraringSleepSummaryCompleted without regard to letter case. Lookups by string, such
        ''' as reflection by name, are case-sensitive by default and must match the casing written
        ''' here.
        ''' </summary>
        Public Event GetOuraRingEmailedAuthRequestCountCompleted As GetOuraRingEmailedAuthRequestCountCompletedEventHandler
        
        Public Event SendOuraRingAuthorizationRequestCompleted As SendOuraRingAuthorizationRequestCompletedEventHandler
        
        Public Event GetOuraringSleepSummaryCompleted As GetOuraringSleepSummaryCompletedEventHandler
        
        Public Event GetOuraringActivitySummaryCompleted As GetOuraringActivitySummaryCompletedEventHandler
        
        Public Event unregisterFormGroupCompleted As unregisterFormGroupCompletedEventHandler
        
        Public Event unregisterChatTopicGroupCompleted As unregisterChatTopicGroupCompletedEventHandler
        
        Public Event registerChatTopicGroupCompleted As registerChatTopicGroupCompletedEventHandler
        
        Public Event GetZoomCalloutListCompleted As GetZoomCalloutListCompletedEventHandler
        
        Public Event TryZoomCalloutCompleted As TryZoomCalloutCompletedEventHandler
        
        Public Event GetScheduledZoomCalloutCompleted As GetScheduledZoomCalloutCompletedEventHandler
        
        Public Event SaveAssignedDoctorChangesCompleted As SaveAssignedDoctorChangesCompletedEventHandler
        
        Public Event CreateAndSendZoomForPatVisitCompleted As CreateAndSendZoomForPatVisitCompletedEventHandler
        
        Public Event CreateZoomMeetingCompleted As CreateZoomMeetingCompletedEventHandler
        
        Public Event sendNotificationsCompleted As sendNotificationsCompletedEventHandler
        
        Public Event schedulerGetEventByIDCompleted As schedulerGetEventByIDCompletedEventHandler
        
        Public Event schedulerResendAppointmentNotificationsCompleted As schedulerResendAppointmentNotificationsCompletedEventHandler
        
        Public Event schedulerDeleteAppointmentCompleted As schedulerDeleteAppointmentCompletedEventHandler
        
        Public Event schedulerReminderCompleted As schedulerReminderCompletedEventHandler
        
        Public Event schedulerCreateAppointmentCompleted As schedulerCreateAppointmentCompletedEventHandler
        
        Public Event SendSignalRForDashboardWVMReadyToggleCompleted As SendSignalRForDashboardWVMReadyToggleCompletedEventHandler
        
        Public Event schedulerCUAvailabalSitesCompleted As schedulerCUAvailabalSitesCompletedEventHandler
        
        Public Event schedulerCUAsSpecialistCompleted As schedulerCUAsSpecialistCompletedEventHandler
        
        Public Event schedulerSpecialistsAvailCompleted As schedulerSpecialistsAvailCompletedEventHandler
        
        Public Event GetSingleSiteSpecialistsCompleted As GetSingleSiteSpecialistsCompletedEventHandler
        
        Public Event schedulerCUAvailabalReferralSpecialistsCompleted As schedulerCUAvailabalReferralSpecialistsCompletedEventHandler
        
        Public Event schedulerCUAvailabalSpecialistsCompleted As schedulerCUAvailabalSpecialistsCompletedEventHandler
        
        Public Event schedulerCUAvailabilityCompleted As schedulerCUAvailabilityCompletedEventHandler
        
        Public Event schedulerSUAvailabilityCompleted As schedulerSUAvailabilityCompletedEventHandler
        
        Public Event schedulerSetAppointmentStatusCompleted As schedulerSetAppointmentStatusCompletedEventHandler
        
        Public Event schedulerSUsAvailabilityCompleted As schedulerSUsAvailabilityCompletedEventHandler
        
        ''' <summary>
        ''' A handler added to this event is raised only for this operation, never for
        ''' schedulerSUsAvailability. Both must be subscribed if both calls are used.
        ''' </summary>
        Public Event schedulerSUsAvailabilityMAYBEBETTERNEEDTESTCompleted As schedulerSUsAvailabilityMAYBEBETTERNEEDTESTCompletedEventHandler
        
        Public Event schedulerDeleteAvailabilityCompleted As schedulerDeleteAvailabilityCompletedEventHandler
        
        Public Event schedulerAddAvailabilityCompleted As schedulerAddAvailabilityCompletedEventHandler
        
        Public Event schedulerSpecialistPatientAccessCompleted As schedulerSpecialistPatientAccessCompletedEventHandler
        
        Public Event schedulerPatientReferralsCompleted As schedulerPatientReferralsCompletedEventHandler
        
        Public Event ToggleTopicStatusCompleted As ToggleTopicStatusCompletedEventHandler
        
        Public Event Save_TopicMessagesCompleted As Save_TopicMessagesCompletedEventHandler
        
        Public Event Get_TopicPrintInfoCompleted As Get_TopicPrintInfoCompletedEventHandler
        
        Public Event Get_BroadcastPrintInfoCompleted As Get_BroadcastPrintInfoCompletedEventHandler
        
        Public Event Get_TopicMessagesCompleted As Get_TopicMessagesCompletedEventHandler
        
        Public Event Get_BroadcastedMessagesCompleted As Get_BroadcastedMessagesCompletedEventHandler
        
        Public Event Get_PatientTopicsCompleted As Get_PatientTopicsCompletedEventHandler
        
        Public Event Save_TopicCompleted As Save_TopicCompletedEventHandler
        
        Public Event Save_BroadcastTopicMessageCompleted As Save_BroadcastTopicMessageCompletedEventHandler
        
        Public Event SendPatientPortalUploadNotificationsCompleted As SendPatientPortalUploadNotificationsCompletedEventHandler
        
        Public Event Submit_PreOpQuestionnaireSummaryAndRecommendationsCompleted As Submit_PreOpQuestionnaireSummaryAndRecommendationsCompletedEventHandler
        
        Public Event Get_PreOpQuestionnaireSummaryAndRecommendationsCompleted As Get_PreOpQuestionnaireSummaryAndRecommendationsCompletedEventHandler
        
        Public Event VerifyPasswordPolicyWithTokenCompleted As VerifyPasswordPolicyWithTokenCompletedEventHandler
        
        Public Event accountRecoveryCompleted As accountRecoveryCompletedEventHandler
        
        Public Event matchPatientCompleted As matchPatientCompletedEventHandler
        
        Public Event MatchPatientInOtherSitesCompleted As MatchPatientInOtherSitesCompletedEventHandler
        
        Public Event MatchPatientWithinSiteCompleted As MatchPatientWithinSiteCompletedEventHandler
        
        Public Event RemovePatientTeamCompleted As RemovePatientTeamCompletedEventHandler
        
        Public Event GetPatientTeamsCompleted As GetPatientTeamsCompletedEventHandler
        
        Public Event AssociatePatientWithTeamCompleted As AssociatePatientWithTeamCompletedEventHandler
        
        ''' <summary>
        ''' Code that must make further calls after loginUser should start them from
        ''' loginUserCompleted, after checking Error. That way, any session cookie from the login
        ''' response is already in the assigned CookieContainer when the next request is sent.
        ''' </summary>
        Public Event loginUserCompleted As loginUserCompletedEventHandler
        
        Public Event setTokenCompleted As setTokenCompletedEventHandler
        
        Public Event getTokenOwnerCompleted As getTokenOwnerCompletedEventHandler
        
        Public Event DeleteVitalsCompleted As DeleteVitalsCompletedEventHandler
        
        Public Event AddVitalsCompleted As AddVitalsCompletedEventHandler
        
        Public Event getPatientVitalsCompleted As getPatientVitalsCompletedEventHandler
        
        Public Event signalRforToggleConsultationCompleteExposedCompleted As signalRforToggleConsultationCompleteExposedCompletedEventHandler
        
        Public Event cornerStoneAuditCompleted As cornerStoneAuditCompletedEventHandler
        
        Public Event UnassignCUFromReferralCompleted As UnassignCUFromReferralCompletedEventHandler
        
        Public Event UnassignPublicFromReferralCompleted As UnassignPublicFromReferralCompletedEventHandler
        
        Public Event UnMarkReferralReadyCompleted As UnMarkReferralReadyCompletedEventHandler
        
        Public Event AddNewSpecialtyCompleted As AddNewSpecialtyCompletedEventHandler
        
        Public Event ToggleESSDraftCompleted As ToggleESSDraftCompletedEventHandler
        
        Public Event ToggleESSLockCompleted As ToggleESSLockCompletedEventHandler
        
        Public Event ToggleSWQDraftCompleted As ToggleSWQDraftCompletedEventHandler
        
        Public Event ToggleSWQLockCompleted As ToggleSWQLockCompletedEventHandler
        
        Public Event ToggleSRDraftCompleted As ToggleSRDraftCompletedEventHandler
        
        Public Event ToggleSRLockCompleted As ToggleSRLockCompletedEventHandler
        
        Public Event TogglePreOpQDraftCompleted As TogglePreOpQDraftCompletedEventHandler
        
        Public Event TogglePreOpQLockCompleted As TogglePreOpQLockCompletedEventHandler
        
        Public Event ToggleNBISAECFollowUpFormDraftCompleted As ToggleNBISAECFollowUpFormDraftCompletedEventHandler
        
        Public Event ToggleMAIDChecklistForPrescribedMedicationLockCompleted As ToggleMAIDChecklistForPrescribedMedicationLockCompletedEventHandler
        
        Public Event ToggleNBISAECFollowUpFormLockCompleted As ToggleNBISAECFollowUpFormLockCompletedEventHandler
        
        Public Event ToggleSANEFormLockCompleted As ToggleSANEFormLockCompletedEventHandler
        
        Public Event ToggleNBISAECIntakeFormDraftCompleted As ToggleNBISAECIntakeFormDraftCompletedEventHandler
        
        Public Event ToggleNBISAECIntakeFormLockCompleted As ToggleNBISAECIntakeFormLockCompletedEventHandler
        
        Public Event ToggleSWakeQDraftCompleted As ToggleSWakeQDraftCompletedEventHandler
        
        Public Event ToggleSWakeQLockCompleted As ToggleSWakeQLockCompletedEventHandler
        
        Public Event ToggleCRTIntakeQQDraftCompleted As ToggleCRTIntakeQQDraftCompletedEventHandler
        
        Public Event ToggleCRTIntakeQQLockCompleted As ToggleCRTIntakeQQLockCompletedEventHandler
        
        Public Event TogglePatientLockCompleted As TogglePatientLockCompletedEventHandler
        
        Public Event ToggleReferralLockCompleted As ToggleReferralLockCompletedEventHandler
        
        Public Event ToggleReferralReadyCompleted As ToggleReferralReadyCompletedEventHandler
        
        ''' <summary>
        ''' The name rule makes ForceReferralCompleteCompleted, ToggleReferralCompleteCompleted and
        ''' ToggleConsultationCompleteCompleted. The doubled word is the operation name followed by
        ''' the standard suffix.
        ''' </summary>
        Public Event ForceReferralCompleteCompleted As ForceReferralCompleteCompletedEventHandler
        
        Public Event ToggleReferralCompleteCompleted As ToggleReferralCompleteCompletedEventHandler
        
        Public Event ToggleConsultationCompleteCompleted As ToggleConsultationCompleteCompletedEventHandler
        
        Public Event ToggleShareActiveCompleted As ToggleShareActiveCompletedEventHandler
        
        Public Event testingCompleted As testingCompletedEventHandler
        
        Public Event DeleteShareCompleted As DeleteShareCompletedEventHandler
        
        Public Event DeleteMyShareCompleted As DeleteMyShareCompletedEventHandler
        
        Public Event deleteObjCompleted As deleteObjCompletedEventHandler
        
        Public Event RenameObjCompleted As RenameObjCompletedEventHandler
        
        Public Event UnQuarantineObjCompleted As UnQuarantineObjCompletedEventHandler
        
        Public Event moveObjCompleted As moveObjCompletedEventHandler
        
        Public Event UploadDocumentLinkCompleted As UploadDocumentLinkCompletedEventHandler
        
        Public Event copyObjCompleted As copyObjCompletedEventHandler
        
        Public Event PreviewDocumentAuditEntryCompleted As PreviewDocumentAuditEntryCompletedEventHandler
        
        Public Event registerDashGroupCompleted As registerDashGroupCompletedEventHandler
        
        Public Event updateConnectionMetaDataCompleted As updateConnectionMetaDataCompletedEventHandler
        
        Public Event registerFormGroupCompleted As registerFormGroupCompletedEventHandler
        
        Public Event getReviewBarCompleted As getReviewBarCompletedEventHandler
        
        Public Event GetCurrentUserCompleted As GetCurrentUserCompletedEventHandler
        
        Public Event getUserIDbyUsernameCompleted As getUserIDbyUsernameCompletedEventHandler
        
        Public Event getSitesCountInfoCompleted As getSitesCountInfoCompletedEventHandler
        
        Public Event GetNewDocumentTypesWOmissionsCompleted As GetNewDocumentTypesWOmissionsCompletedEventHandler
        
        Public Event GetObjectInfoCompleted As GetObjectInfoCompletedEventHandler
        
        ''' <summary>
        ''' Overlapping SearchForPatient calls can return out of order. For example, if the search
        ''' text changes from "sm" to "smi", two calls are pending. If the answer for "sm" arrives
        ''' last, showing every completion leaves stale results on screen. Keep the latest userState
        ''' and ignore completions whose UserState differs from it.
        ''' </summary>
        Public Event SearchForPatientCompleted As SearchForPatientCompletedEventHandler
        
        Public Event GetReviewSessionSettingsCompleted As GetReviewSessionSettingsCompletedEventHandler
        
        Public Event SetReviewSessionSettingsCompleted As SetReviewSessionSettingsCompletedEventHandler
        
        Public Event SetCommunityFormCompleted As SetCommunityFormCompletedEventHandler
        
        Public Event UserIsAuthenticatedCompleted As UserIsAuthenticatedCompletedEventHandler
        
        Public Event uploadRemovedCompleted As uploadRemovedCompletedEventHandler
        
        Public Event addDICOM2Completed As addDICOM2CompletedEventHandler
        
        Public Event addDICOMCompleted As addDICOMCompletedEventHandler
        
        ''' <summary>
        ''' uploadCompleteCompleted is the upload-complete operation's event.
        ''' uploadCompleteNewCompleted and UploadCompleteNew2Completed belong to separate operations
        ''' and are raised independently.
        ''' </summary>
        Public Event uploadCompleteCompleted As uploadCompleteCompletedEventHandler
        
        Public Event uploadCompleteNewCompleted As uploadCompleteNewCompletedEventHandler
        
        Public Event GetUploadCompleted As GetUploadCompletedEventHandler
        
        Public Event UploadCompleteNew2Completed As UploadCompleteNew2CompletedEventHandler
        
        Public Event getUploadPathCompleted As getUploadPathCompletedEventHandler
        
        Public Event UploadFile2Completed As UploadFile2CompletedEventHandler
        
        Public Event UploadFileCompleted As UploadFileCompletedEventHandler
        
        Public Event updatePatientCompleted As updatePatientCompletedEventHandler
        
        Public Event XSLTransformCompleted As XSLTransformCompletedEventHandler
        
        Public Event createOEMRReferralCompleted As createOEMRReferralCompletedEventHandler
        
        Public Event resetSessionCompleted As resetSessionCompletedEventHandler
        
        Public Event RemoveUserAccessFromPatientCompleted As RemoveUserAccessFromPatientCompletedEventHandler
        
        Public Event DenyComplianceFormCompleted As DenyComplianceFormCompletedEventHandler
        
        Public Event SignComplianceFormCompleted As SignComplianceFormCompletedEventHandler
        
        Public Event GetComplianceFormEncryptedURLCompleted As GetComplianceFormEncryptedURLCompletedEventHandler
        
        Public Event GetComplianceFormTypesCompleted As GetComplianceFormTypesCompletedEventHandler
        
        Public Event GetVitalDeviceModelCompleted As GetVitalDeviceModelCompletedEventHandler
        
        Public Event isVitalDeviceInUseCompleted As isVitalDeviceInUseCompletedEventHandler
        
        Public Event GetLanguagesCompleted As GetLanguagesCompletedEventHandler
        
        Public Event GetReligionsCompleted As GetReligionsCompletedEventHandler
        
        Public Event GetSpecialitiesCompleted As GetSpecialitiesCompletedEventHandler
        
        Public Event updateUserViewStyleCompleted As updateUserViewStyleCompletedEventHandler
        
        Public Event GetPixelSpacingCompleted As GetPixelSpacingCompletedEventHandler
        
        Public Event SetPixelSpacingCompleted As SetPixelSpacingCompletedEventHandler
        
        Public Event SyncPatientsDownCompleted As SyncPatientsDownCompletedEventHandler
        
        Public Event updateSOMobileAppCompleted As updateSOMobileAppCompletedEventHandler
        
        Public Event AndroidAuthCompleted As AndroidAuthCompletedEventHandler
        
        Public Event setAuthCompleted As setAuthCompletedEventHandler
        
        Public Event GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesCompleted As GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesCompletedEventHandler
        
        Public Event GetPatientTreeCompleted As GetPatientTreeCompletedEventHandler
        
        Public Event GetSpecialtyTreeCompleted As GetSpecialtyTreeCompletedEventHandler
        
        Public Event GetSpecialistTreeCompleted As GetSpecialistTreeCompletedEventHandler
        
        Public Event GetUsersTreeByCurrentUserCompleted As GetUsersTreeByCurrentUserCompletedEventHandler
        
        Public Event GetUsersTreeCompleted As GetUsersTreeCompletedEventHandler
        
        Public Event GetAllCommunityFilesCompleted As GetAllCommunityFilesCompletedEventHandler
        
        Public Event GetPatientsAndUsersTreeCompleted As GetPatientsAndUsersTreeCompletedEventHandler
        
        Public Event GetPatientsAndUsersTreeBySitesCompleted As GetPatientsAndUsersTreeBySitesCompletedEventHandler
        
        Public Event GetGroupsTreeBySitesCompleted As GetGroupsTreeBySitesCompletedEventHandler
        
        Public Event GetGroupsTreeCompleted As GetGroupsTreeCompletedEventHandler
        
        Public Event GetGroupListBySitesCompleted As GetGroupListBySitesCompletedEventHandler
        
        Public Event GetGroupListCompleted As GetGroupListCompletedEventHandler
        
        Public Event GetGroupCompleted As GetGroupCompletedEventHandler
        
        Public Event GetSecurityGroupCompleted As GetSecurityGroupCompletedEventHandler
        
        Public Event DeleteGroupCompleted As DeleteGroupCompletedEventHandler
        
        Public Event SaveGroupCompleted As SaveGroupCompletedEventHandler
        
        Public Event SaveSecurityGroupCompleted As SaveSecurityGroupCompletedEventHandler
        
        ''' <summary>
        ''' Handlers for GetImagesForAdvImageViewerCompleted that run on the UI thread block that
        ''' thread until they return. Keep heavy work such as decoding images out of the handler, or
        ''' hand it to a background thread and post back only the finished display step.
        ''' </summary>
        Public Event GetImagesForAdvImageViewerCompleted As GetImagesForAdvImageViewerCompletedEventHandler
        
        ''' <summary>
        ''' GetAllCompleted is raised only for the GetAll operation. It is not a catch-all, and it
        ''' does not fire when other operations complete.
        ''' </summary>
        Public Event GetAllCompleted As GetAllCompletedEventHandler
        
        Public Event GetMAIDSitesCompleted As GetMAIDSitesCompletedEventHandler
        
        Public Event GetSitesCompleted As GetSitesCompletedEventHandler
        
        Public Event ClaimShareCompleted As ClaimShareCompletedEventHandler
        
        Public Event CreateShareCompleted As CreateShareCompletedEventHandler
        
        Public Event GetAssignedReferralCountCompleted As GetAssignedReferralCountCompletedEventHandler
        
        Public Event GetObjectContentsCompleted As GetObjectContentsCompletedEventHandler
        
        ''' <summary>
        ''' No single event reports every completion. Code that must know when a batch of different
        ''' calls has finished has to count the individual Completed events itself.
        ''' </summary>
        Public Event TogglePublicPrivateCompleted As TogglePublicPrivateCompletedEventHandler
        
    End Class
    
End Namespace
