' Event data of the proxy's finished asynchronous calls: Result is the operation's return value.
Namespace ValbeFen

    ''' <summary>
    ''' Generic base for every completion class below. Each subclass only fixes T to its operation's
    ''' return type and passes its four constructor values through, so the unwrap logic lives here
    ''' once. Because the class is MustInherit and its constructor is Protected, it is never created
    ''' directly.
    ''' </summary>
    Public MustInherit Class CompletedEventArgs(Of T)
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The call's raw output array. Result reads only element 0, and nothing else here looks at
        ''' the array.
        ''' </summary>
        Private results() As Object

        Protected Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Must run first: the base keeps the error, cancel flag and state that
            ' RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept as passed, not copied, so a later change to the caller's
            ' array changes what Result returns.
            Me.results = results
        End Sub

        ''' <summary>
        ''' Computed on each read and never cached, so every access repeats the guard and the cast.
        ''' </summary>
        Public ReadOnly Property Result() As T
            Get
                ' Guards the read. A cancelled call throws InvalidOperationException here, and a
                ' failed one throws TargetInvocationException wrapping Error, so a failed call's
                ' array is never read. Handlers should check Error and Cancelled before touching
                ' Result.
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to T, and a Nothing or empty results array throws at this point.
                ' If element 0 holds Nothing, a value-type T reads as its default (False, 0) and a
                ' reference or array T reads as Nothing. An object of an unrelated type throws
                ' InvalidCastException, while an object of a class derived from T passes and is
                ' seen as T.
                Return CType(Me.results(0), T)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' With a Boolean T, a Nothing in element 0 reads as False, so False alone does not prove the
    ''' operation returned a value.
    ''' </summary>
    Public Class SendMAIDFaxCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        ''' <summary>
        ''' Friend, so only code in this assembly builds these. r is the output array with the
        ''' return value first, e is the error or Nothing, c is the cancel flag and s is the state
        ''' the caller supplied when starting the call.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            ' Passes all four values on unchanged; the subclasses add no state of their own, so
            ' everything they carry sits in the base.
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetPatientMAIDInfoByVisibleIdCompletedEventArgs : Inherits CompletedEventArgs(Of GetPatientMAIDInfoByVisibleIdResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' Submit_MAIDChecklistForPrescribedMedication and Submit_MAIDForm (585) share
    ''' MAIDRequestBaseClass as their result type. The Get_ classes at 575 and 580 share
    ''' MAIDRequestClass. They stay separate types, so each operation's completed event has its own
    ''' argument class, and a handler written for one does not accept another.
    ''' </summary>
    Public Class Submit_MAIDChecklistForPrescribedMedicationCompletedEventArgs : Inherits CompletedEventArgs(Of MAIDRequestBaseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetSigningInfoForMAIDChecklistForPrescribedMedicationCompletedEventArgs : Inherits CompletedEventArgs(Of FormSigningInfo)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_MAIDChecklistForPrescribedMedicationDataCompletedEventArgs : Inherits CompletedEventArgs(Of MAIDRequestClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_MAIDFormDataCompletedEventArgs : Inherits CompletedEventArgs(Of MAIDRequestClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Submit_MAIDFormCompletedEventArgs : Inherits CompletedEventArgs(Of MAIDRequestBaseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_NBSANEFormDataCompletedEventArgs : Inherits CompletedEventArgs(Of SANEFormDataRequestClass)
        ''' <summary>
        ''' r may be Nothing for a failed call: the guard in Result throws before results(0) is
        ''' touched, so the caller sees the call's error rather than a NullReferenceException.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Submit_NBSANEFormCompletedEventArgs : Inherits CompletedEventArgs(Of SANEFormDataRequestBaseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_NBISAECFollowUpFormDataCompletedEventArgs : Inherits CompletedEventArgs(Of NBISAECFollowUpFormDataRequestClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Submit_NBISAECFollowUpFormCompletedEventArgs : Inherits CompletedEventArgs(Of NBISAECFollowUpFormDataRequestBaseClass)
        ''' <summary>
        ''' If e is not Nothing, Result throws even when r holds a value, so a result and an error
        ''' are never both readable.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetPatientNBISAECInfoByVisibleIdCompletedEventArgs : Inherits CompletedEventArgs(Of GetPatientNBISAECInfoByVisibleIdResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_NBISAECIntakeFormDataCompletedEventArgs : Inherits CompletedEventArgs(Of NBISAECIntakeFormDataRequestClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Submit_NBISAECIntakeFormCompletedEventArgs : Inherits CompletedEventArgs(Of NBISAECIntakeFormDataRequestBaseClass)
        ''' <summary>
        ''' c set to True alone makes Result throw, even with no exception and a filled array.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_PreOpQuestionnaireCompletedEventArgs : Inherits CompletedEventArgs(Of PreOpQuestionnaireRequestClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' Submit_PreOpQuestionnaireSummaryAndRecommendations (960) also uses
    ''' PreOpQuestionnaireRequestBaseClass, so its Result has the same shape as this one's.
    ''' </summary>
    Public Class Submit_PreOpQuestionnaireCompletedEventArgs : Inherits CompletedEventArgs(Of PreOpQuestionnaireRequestBaseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' Result hands back the array object held in element 0, not a copy, so a handler that edits
    ''' its items changes what later reads of Result return. A Nothing in element 0 gives Nothing,
    ''' not an empty array.
    ''' </summary>
    Public Class GetUserAlertsCompletedEventArgs : Inherits CompletedEventArgs(Of UserAlertsResponseClass())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' With an Integer T, a Nothing in element 0 reads as 0. The same holds for SaveSleepRecord
    ''' (650), SaveSleepWakeQ (660), SaveCRTIntakeQ (675) and the other Integer results (745, 765,
    ''' 895, 1070).
    ''' </summary>
    Public Class SaveSleepWitnessQCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class LoadSleepWitnessQCompletedEventArgs : Inherits CompletedEventArgs(Of SleepWitnessQClass)
        ''' <summary>
        ''' s comes back untouched as UserState whether the call succeeded, failed or was cancelled,
        ''' so a handler can always match the event to its start.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SaveSleepRecordCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class LoadSleepRecordCompletedEventArgs : Inherits CompletedEventArgs(Of SleepRecordClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SaveSleepWakeQCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class LoadSleepWakeQCompletedEventArgs : Inherits CompletedEventArgs(Of SleepWakeQClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class LoadCRTIntakeQCompletedEventArgs : Inherits CompletedEventArgs(Of CRTIntakeQClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SaveCRTIntakeQCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' String results such as this one read as Nothing when element 0 holds Nothing; no conversion
    ''' to an empty string takes place.
    ''' </summary>
    Public Class GetCategoryAllowOtherCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SetCategoryAllowOtherCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetCategoryCompletedEventArgs : Inherits CompletedEventArgs(Of CategoriesResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class getDOMReferralImagesCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class CommitDocCSToolStateCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetDocCSToolStateCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetVital_ComServerCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetUserDefaultSiteCompletedEventArgs : Inherits CompletedEventArgs(Of DefaultSiteInfo)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' Element 0 must already be a String array: an Object array fails the cast with
    ''' InvalidCastException even if every item is a String.
    ''' </summary>
    Public Class GetUserSitesCompletedEventArgs : Inherits CompletedEventArgs(Of String())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SetCorvid19TestedCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SaveCapturedFileCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetPatientNameByIdCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' GetOuraRingEmailedAuthRequestCount (760) shares VitalLinkEmailedAuthResponse with this
    ''' class, and the Send…AuthorizationRequest pair (745, 765) both return Integer.
    ''' </summary>
    Public Class GetFitbitEmailedAuthRequestCountCompletedEventArgs : Inherits CompletedEventArgs(Of VitalLinkEmailedAuthResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SendFitbitAuthorizationRequestCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' The four summary classes here and at 755, 770 and 775 all carry arrays, with the same
    ''' no-copy and Nothing rules as at 635.
    ''' </summary>
    Public Class GetFitbitSleepSummaryCompletedEventArgs : Inherits CompletedEventArgs(Of FitbitSleepSummarySubSet())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetFitbitActivitySummaryCompletedEventArgs : Inherits CompletedEventArgs(Of FitbitActivitySummarySubSet())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetOuraRingEmailedAuthRequestCountCompletedEventArgs : Inherits CompletedEventArgs(Of VitalLinkEmailedAuthResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SendOuraRingAuthorizationRequestCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetOuraringSleepSummaryCompletedEventArgs : Inherits CompletedEventArgs(Of OuraringSleepSummarySubSet())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetOuraringActivitySummaryCompletedEventArgs : Inherits CompletedEventArgs(Of OuraringActivitySummarySubSet())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetZoomCalloutListCompletedEventArgs : Inherits CompletedEventArgs(Of CalloutInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetScheduledZoomCalloutCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class CreateAndSendZoomForPatVisitCompletedEventArgs : Inherits CompletedEventArgs(Of PatVisitInfoResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class CreateZoomMeetingCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class sendNotificationsCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' AvailabilityInfo() is shared by this class and by those at 865, 870, 880 and 885, so one
    ''' helper taking AvailabilityInfo() can serve all their handlers after each reads its own
    ''' Result.
    ''' </summary>
    Public Class schedulerGetEventByIDCompletedEventArgs : Inherits CompletedEventArgs(Of AvailabilityInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerResendAppointmentNotificationsCompletedEventArgs : Inherits CompletedEventArgs(Of ResendAppointmentClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerDeleteAppointmentCompletedEventArgs : Inherits CompletedEventArgs(Of DeleteAppointmentClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerReminderCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerCreateAppointmentCompletedEventArgs : Inherits CompletedEventArgs(Of CreateAppointmentClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SendSignalRForDashboardWVMReadyToggleCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerCUAvailabalSitesCompletedEventArgs : Inherits CompletedEventArgs(Of SitesInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' ResourceInfo() is the result of this class and of those at 845, 850, 855 and 860.
    ''' </summary>
    Public Class schedulerCUAsSpecialistCompletedEventArgs : Inherits CompletedEventArgs(Of ResourceInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerSpecialistsAvailCompletedEventArgs : Inherits CompletedEventArgs(Of ResourceInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetSingleSiteSpecialistsCompletedEventArgs : Inherits CompletedEventArgs(Of ResourceInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerCUAvailabalReferralSpecialistsCompletedEventArgs : Inherits CompletedEventArgs(Of ResourceInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerCUAvailabalSpecialistsCompletedEventArgs : Inherits CompletedEventArgs(Of ResourceInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerCUAvailabilityCompletedEventArgs : Inherits CompletedEventArgs(Of AvailabilityInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerSUAvailabilityCompletedEventArgs : Inherits CompletedEventArgs(Of AvailabilityInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerSetAppointmentStatusCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        ''' <summary>
        ''' Reading Result from inside a handler for a cancelled call throws, so code that only logs
        ''' completion should test Cancelled before reading Result.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerSUsAvailabilityCompletedEventArgs : Inherits CompletedEventArgs(Of AvailabilityInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerSUsAvailabilityMAYBEBETTERNEEDTESTCompletedEventArgs : Inherits CompletedEventArgs(Of AvailabilityInfo())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerDeleteAvailabilityCompletedEventArgs : Inherits CompletedEventArgs(Of DeleteAvailabilityClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerAddAvailabilityCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerSpecialistPatientAccessCompletedEventArgs : Inherits CompletedEventArgs(Of SpecialistPatients())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class schedulerPatientReferralsCompletedEventArgs : Inherits CompletedEventArgs(Of PatientReferrals())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class ToggleTopicStatusCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Save_TopicMessagesCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_TopicPrintInfoCompletedEventArgs : Inherits CompletedEventArgs(Of TopicPrintInfoResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_BroadcastPrintInfoCompletedEventArgs : Inherits CompletedEventArgs(Of BroadcastPrintInfoResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_TopicMessagesCompletedEventArgs : Inherits CompletedEventArgs(Of TopicMessagesResponseClass())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_BroadcastedMessagesCompletedEventArgs : Inherits CompletedEventArgs(Of BroadcastedMessagesResponseClass())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' Get_PatientTopics returns an array of TopicResponseClass, while Save_Topic (945) and
    ''' Save_BroadcastTopicMessage (950) return a single one. Code moving between these handlers
    ''' must take that difference into account.
    ''' </summary>
    Public Class Get_PatientTopicsCompletedEventArgs : Inherits CompletedEventArgs(Of TopicResponseClass())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Save_TopicCompletedEventArgs : Inherits CompletedEventArgs(Of TopicResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Save_BroadcastTopicMessageCompletedEventArgs : Inherits CompletedEventArgs(Of TopicResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SendPatientPortalUploadNotificationsCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Submit_PreOpQuestionnaireSummaryAndRecommendationsCompletedEventArgs : Inherits CompletedEventArgs(Of PreOpQuestionnaireRequestBaseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class Get_PreOpQuestionnaireSummaryAndRecommendationsCompletedEventArgs : Inherits CompletedEventArgs(Of PreOpQuestionnaireSummaryAndRecommendationsResponseClass)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class VerifyPasswordPolicyWithTokenCompletedEventArgs : Inherits CompletedEventArgs(Of EvaluationResult)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class accountRecoveryCompletedEventArgs : Inherits CompletedEventArgs(Of accountRecoveryClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class matchPatientCompletedEventArgs : Inherits CompletedEventArgs(Of matchPatientClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class MatchPatientInOtherSitesCompletedEventArgs : Inherits CompletedEventArgs(Of MatchPatientInOtherSitesClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class MatchPatientWithinSiteCompletedEventArgs : Inherits CompletedEventArgs(Of MatchPatientWithinSiteClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class RemovePatientTeamCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetPatientTeamsCompletedEventArgs : Inherits CompletedEventArgs(Of GetPatientTeamsResponseClass())
        ''' <summary>
        ''' The Result getter never runs at construction, so building one of these with a bad r does
        ''' not fail until Result is read.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class AssociatePatientWithTeamCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class loginUserCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class setTokenCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class getTokenOwnerCompletedEventArgs : Inherits CompletedEventArgs(Of getTokenOwnerClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class DeleteVitalsCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class AddVitalsCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class getPatientVitalsCompletedEventArgs : Inherits CompletedEventArgs(Of VitalValues())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class cornerStoneAuditCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class UnassignCUFromReferralCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class UnassignPublicFromReferralCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class UnMarkReferralReadyCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class getReviewBarCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetCurrentUserCompletedEventArgs : Inherits CompletedEventArgs(Of GetCurrentUserClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class getUserIDbyUsernameCompletedEventArgs : Inherits CompletedEventArgs(Of Integer)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class getSitesCountInfoCompletedEventArgs : Inherits CompletedEventArgs(Of getSitesCountInfoClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' GetAllClassResponse is shared by this class and those at 1085, 1090 and 1135.
    ''' </summary>
    Public Class GetPatientsAndUsersTreeBySitesCompletedEventArgs : Inherits CompletedEventArgs(Of GetAllClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetGroupsTreeBySitesCompletedEventArgs : Inherits CompletedEventArgs(Of GetAllClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetGroupsTreeCompletedEventArgs : Inherits CompletedEventArgs(Of GetAllClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' GetGroupList (1100) shares GoupAndSiteInfo with this class, and GetGroup (1105) and
    ''' GetSecurityGroup (1110) share GetGroupResponse.
    ''' </summary>
    Public Class GetGroupListBySitesCompletedEventArgs : Inherits CompletedEventArgs(Of GoupAndSiteInfo)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetGroupListCompletedEventArgs : Inherits CompletedEventArgs(Of GoupAndSiteInfo)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetGroupCompletedEventArgs : Inherits CompletedEventArgs(Of GetGroupResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetSecurityGroupCompletedEventArgs : Inherits CompletedEventArgs(Of GetGroupResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class DeleteGroupCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SaveGroupCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class SaveSecurityGroupCompletedEventArgs : Inherits CompletedEventArgs(Of Boolean)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetImagesForAdvImageViewerCompletedEventArgs : Inherits CompletedEventArgs(Of GetImagesForAdvImageViewerClassResponse())
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetAllCompletedEventArgs : Inherits CompletedEventArgs(Of GetAllClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    ''' <summary>
    ''' GetSites (1145) shares GetSitesClassResponse with this class.
    ''' </summary>
    Public Class GetMAIDSitesCompletedEventArgs : Inherits CompletedEventArgs(Of GetSitesClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetSitesCompletedEventArgs : Inherits CompletedEventArgs(Of GetSitesClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class ClaimShareCompletedEventArgs : Inherits CompletedEventArgs(Of ClaimShareClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class CreateShareCompletedEventArgs : Inherits CompletedEventArgs(Of String)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetAssignedReferralCountCompletedEventArgs : Inherits CompletedEventArgs(Of GetAssignedReferralCountClassResponse)
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
    Public Class GetObjectContentsCompletedEventArgs : Inherits CompletedEventArgs(Of GetObjectContentsClassResponse)
        ''' <summary>
        ''' Like every constructor here, this one adds no checks: whether r, e and c agree is left
        ''' to the caller, and Result enforces only the error and cancel rules.
        ''' </summary>
        Friend Sub New(r() As Object, e As System.Exception, c As Boolean, s As Object)
            MyBase.New(r, e, c, s)
        End Sub
    End Class
End Namespace
