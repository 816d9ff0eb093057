' Holds one intake questionnaire's answers as a flat set of Integer identifiers, True/False option
' flags and free-text strings, shaped so XmlSerializer can read and write it. Each public property
' only returns or stores its private backing field, with no validation, conversion or cross-field
' logic. Any rule linking one answer to another therefore has to live in the code that fills or
' reads an instance. Multiple-choice questions are spread over one Boolean per option rather than
' a single number or enum. An instance is built with the implicit parameterless constructor, and
' its properties can be set in any order.
Namespace ValbeFen
''' <summary>
''' XmlType puts the type in the XML namespace named in the attribute, so both sides of an XML
''' exchange must use that same namespace. Serializable lets runtime formatters copy the private
''' fields by their field names. DebuggerStepThrough makes the debugger step over these accessors
''' rather than into them. DesignerCategory "code" keeps Visual Studio from opening the class in a
''' designer. XmlSerializer needs a public parameterless constructor, and the class gets one
''' implicitly because it declares none.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), System.Serializable(), System.Diagnostics.DebuggerStepThrough(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), System.ComponentModel.DesignerCategoryAttribute("code")> Public Class CRTIntakeQClass
    ''' <summary>
    ''' A new instance holds 0 in each of the three identifiers. The setters accept any Integer,
    ''' including 0 and negative values, so a stored 0 looks the same as an identifier that was
    ''' never assigned.
    ''' </summary>
    Private documentIDField As Integer

    Private patientIDField As Integer

    Private referralIDField As Integer

    ''' <summary>
    ''' Starts as False. When XmlSerializer reads XML that has no IsDraft element, it leaves this
    ''' field at its default, so such a record comes back as not a draft.
    ''' </summary>
    Private isDraftField As Boolean

    ''' <summary>
    ''' Each option for other agencies gets its own independent flag, and any mix of them may be
    ''' True, including none. The free-text IsSeeingOtherAgenciesDescribeAndIncludeNames is a
    ''' separate string that no code here ties to these flags.
    ''' </summary>
    Private isSeeingOtherAgenciesFACEWField As Boolean

    Private isSeeingOtherAgenciesOtherField As Boolean

    Private isSeeingOtherAgenciesPediatricianField As Boolean

    Private isSeeingOtherAgenciesPublicHealthField As Boolean

    Private isSeeingOtherAgenciesSLPField As Boolean

    Private isSeeingOtherAgenciesSocialWorkField As Boolean

    Private isSeeingOtherAgenciesTWMField As Boolean

    ''' <summary>
    ''' The six picky-eater flags are independent checkboxes, so several may be True together.
    ''' PickyEaterOther being True does not require PickyEaterExplain to hold text, and setting that
    ''' text does not set the flag.
    ''' </summary>
    Private pickyEaterEatsLessThan20Field As Boolean

    Private pickyEaterHasMealMeltdownsField As Boolean

    Private pickyEaterOtherField As Boolean

    Private pickyEaterRefusesCertainFoodsField As Boolean

    Private pickyEaterRefusesEntireField As Boolean

    Private pickyEaterRigidlyEatsCertainFoodsField As Boolean

    ''' <summary>
    ''' The 0-to-10 concern rating is stored as eleven flags, one per point, declared in the order
    ''' 0, 1, 10, then 2 through 9. Nothing keeps exactly one of them True. If RateLevelOfConcern7
    ''' is True and the other ten are False, a reader gets the rating 7 by scanning all eleven. If
    ''' none or several are True, this class gives no single rating.
    ''' </summary>
    Private rateLevelOfConcern0Field As Boolean

    Private rateLevelOfConcern1Field As Boolean

    Private rateLevelOfConcern10Field As Boolean

    Private rateLevelOfConcern2Field As Boolean

    Private rateLevelOfConcern3Field As Boolean

    Private rateLevelOfConcern4Field As Boolean

    Private rateLevelOfConcern5Field As Boolean

    Private rateLevelOfConcern6Field As Boolean

    Private rateLevelOfConcern7Field As Boolean

    Private rateLevelOfConcern8Field As Boolean

    Private rateLevelOfConcern9Field As Boolean

    ''' <summary>
    ''' From here, most yes/no questions use a No flag and a Yes flag. Both start False, which is
    ''' how an unanswered question looks. The setters also accept True for both at once, so anything
    ''' that reads them must decide how to treat that case.
    ''' </summary>
    Private attendDaycareNoField As Boolean

    Private attendDaycareYesField As Boolean

    Private canAttendAppointmentShortNoticeNoField As Boolean

    Private canAttendAppointmentShortNoticeYesField As Boolean

    ''' <summary>
    ''' The four challendesAffect flags form one graded answer (minimal, some, many, significant),
    ''' but each is its own Boolean. No code clears the others when one is set.
    ''' </summary>
    Private challendesAffectManyField As Boolean

    Private challendesAffectMinimalField As Boolean

    Private challendesAffectSignificantField As Boolean

    Private challendesAffectSomeField As Boolean

    Private feedingNutritionOrGrowthNoField As Boolean

    Private feedingNutritionOrGrowthYesField As Boolean

    Private fineMotorSkillsNoField As Boolean

    Private fineMotorSkillsYesField As Boolean

    Private grossMotorSkillsNoField As Boolean

    Private grossMotorSkillsYesField As Boolean

    Private haveOfficialDiagnosisNoField As Boolean

    Private haveOfficialDiagnosisYesField As Boolean

    Private hearingTestNoField As Boolean

    Private hearingTestYesField As Boolean

    Private historyOfDevelOrHealthConcernsNoField As Boolean

    Private historyOfDevelOrHealthConcernsYesField As Boolean

    ''' <summary>
    ''' The three flags for how long the concern has lasted are independent as well. Any number of
    ''' them, including zero, may be True at the same time.
    ''' </summary>
    Private howLongConcern1MonthField As Boolean

    Private howLongConcern3MonthField As Boolean

    Private howLongConcern6MonthOrMoreField As Boolean

    ''' <summary>
    ''' This question has only a Yes flag. False therefore covers both a No answer and no answer,
    ''' and the two cannot be told apart from this object.
    ''' </summary>
    Private isFirstChildYesField As Boolean

    Private mealtimesStressfulNoField As Boolean

    Private mealtimesStressfulYesField As Boolean

    Private recentHospitalizationsOrAppointmentsNoField As Boolean

    Private recentHospitalizationsOrAppointmentsYesField As Boolean

    Private sensoryResponsesNoField As Boolean

    Private sensoryResponsesYesField As Boolean

    Private startedSchoolNoField As Boolean

    Private startedSchoolYesField As Boolean

    Private toiletingOrSleepNoField As Boolean

    Private toiletingOrSleepYesField As Boolean

    Private understandingTalkingSocializingHearingNoField As Boolean

    Private understandingTalkingSocializingHearingYesField As Boolean

    ''' <summary>
    ''' String answers start as Nothing, not as empty text. When writing, XmlSerializer leaves out
    ''' the element for a Nothing string by default. When reading XML without that element, it
    ''' leaves the property as Nothing. Callers should check for Nothing before calling string
    ''' methods on any of these members.
    ''' </summary>
    Private attendDaycareWhichField As String

    Private caregiverNamesField As String

    Private childStrugglesWithField As String

    Private familySupportField As String

    ''' <summary>
    ''' Each Describe or List string pairs with a Yes/No flag pair only by name. No code here clears
    ''' the text when the flag is No or requires text when it is Yes.
    ''' </summary>
    Private feedingNutritionOrGrowthDescribeField As String

    Private grossMotorSkillsDescribeField As String

    Private haveOfficialDiagnosisListField As String

    Private historyOfDevelOrHealthConcernsDescribeField As String

    Private isSeeingOtherAgenciesDescribeAndIncludeNamesField As String

    Private languageSpokenField As String

    Private mainConcernField As String

    Private otherChildAgesField As String

    ''' <summary>
    ''' Stored as free text with no format or length check, so whatever digits, spaces or
    ''' punctuation the caller supplies are kept and serialized unchanged.
    ''' </summary>
    Private phoneNumberField As String

    Private pickyEaterExplainField As String

    Private questionsHopeAnsweredField As String

    Private reasonForReferralField As String

    Private recentHospitalizationsOrAppointmentsDescribeField As String

    Private referralSourceField As String

    Private sensoryResponsesDescribeField As String

    Private toiletingOrSleepDescribeField As String

    Private understandingTalkingSocializingHearingDescribeField As String

    ''' <summary>
    ''' Declared last among the strings. Its property keeps this exact spelling, and the spelling is
    ''' carried into the XML element name and the runtime-formatter field name.
    ''' </summary>
    Private fineMorotSkillsDescribeField As String

    '''<remarks/>
    Public Property DocumentID() As Integer
        Get
            ' Each accessor pair in this class only reads or writes its backing field. By default
            ' XmlSerializer uses the property name as the element name, so renaming a property
            ' changes the XML and breaks any reader that expects the current name.
            Return Me.documentIDField
        End Get
        Set(ByVal value As Integer)
            ' No range or consistency check is done here. A caller can store a PatientID or
            ' ReferralID that matches nothing, and this class will not notice.
            Me.documentIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PatientID() As Integer
        Get
            Return Me.patientIDField
        End Get
        Set(ByVal value As Integer)
            Me.patientIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ReferralID() As Integer
        Get
            ' ReferralID is kept separately from DocumentID and PatientID. No code in this class
            ' relates the three, so each must be set on its own before the record is used.
            Return Me.referralIDField
        End Get
        Set(ByVal value As Integer)
            Me.referralIDField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsDraft() As Boolean
        Get
            Return Me.isDraftField
        End Get
        Set(ByVal value As Boolean)
            ' Changing IsDraft has no side effects. It does not lock, clear or check any other
            ' answer, so a record marked not-draft may still have empty fields.
            Me.isDraftField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesFACEW() As Boolean
        Get
            Return Me.isSeeingOtherAgenciesFACEWField
        End Get
        Set(ByVal value As Boolean)
            Me.isSeeingOtherAgenciesFACEWField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesOther() As Boolean
        Get
            Return Me.isSeeingOtherAgenciesOtherField
        End Get
        Set(ByVal value As Boolean)
            Me.isSeeingOtherAgenciesOtherField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesPediatrician() As Boolean
        Get
            Return Me.isSeeingOtherAgenciesPediatricianField
        End Get
        Set(ByVal value As Boolean)
            Me.isSeeingOtherAgenciesPediatricianField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesPublicHealth() As Boolean
        Get
            Return Me.isSeeingOtherAgenciesPublicHealthField
        End Get
        Set(ByVal value As Boolean)
            Me.isSeeingOtherAgenciesPublicHealthField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesSLP() As Boolean
        Get
            Return Me.isSeeingOtherAgenciesSLPField
        End Get
        Set(ByVal value As Boolean)
            Me.isSeeingOtherAgenciesSLPField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesSocialWork() As Boolean
        Get
            Return Me.isSeeingOtherAgenciesSocialWorkField
        End Get
        Set(ByVal value As Boolean)
            Me.isSeeingOtherAgenciesSocialWorkField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesTWM() As Boolean
        Get
            Return Me.isSeeingOtherAgenciesTWMField
        End Get
        Set(ByVal value As Boolean)
            Me.isSeeingOtherAgenciesTWMField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PickyEaterEatsLessThan20() As Boolean
        Get
            ' Runtime formatters copy the private field behind this property, such as
            ' pickyEaterEatsLessThan20Field, by name. Renaming a field therefore breaks formatter
            ' data without changing the XML, while renaming the property does the opposite.
            Return Me.pickyEaterEatsLessThan20Field
        End Get
        Set(ByVal value As Boolean)
            Me.pickyEaterEatsLessThan20Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property PickyEaterHasMealMeltdowns() As Boolean
        Get
            Return Me.pickyEaterHasMealMeltdownsField
        End Get
        Set(ByVal value As Boolean)
            Me.pickyEaterHasMealMeltdownsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PickyEaterOther() As Boolean
        Get
            Return Me.pickyEaterOtherField
        End Get
        Set(ByVal value As Boolean)
            Me.pickyEaterOtherField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PickyEaterRefusesCertainFoods() As Boolean
        Get
            Return Me.pickyEaterRefusesCertainFoodsField
        End Get
        Set(ByVal value As Boolean)
            Me.pickyEaterRefusesCertainFoodsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PickyEaterRefusesEntire() As Boolean
        Get
            Return Me.pickyEaterRefusesEntireField
        End Get
        Set(ByVal value As Boolean)
            Me.pickyEaterRefusesEntireField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PickyEaterRigidlyEatsCertainFoods() As Boolean
        Get
            Return Me.pickyEaterRigidlyEatsCertainFoodsField
        End Get
        Set(ByVal value As Boolean)
            Me.pickyEaterRigidlyEatsCertainFoodsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern0() As Boolean
        Get
            Return Me.rateLevelOfConcern0Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern0Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern1() As Boolean
        Get
            Return Me.rateLevelOfConcern1Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern1Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern10() As Boolean
        Get
            ' RateLevelOfConcern10 sits between 1 and 2 in declaration order. Code that reads the
            ' eleven flags in declared order must map each property to its point by name, not by
            ' position.
            Return Me.rateLevelOfConcern10Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern10Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern2() As Boolean
        Get
            Return Me.rateLevelOfConcern2Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern2Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern3() As Boolean
        Get
            Return Me.rateLevelOfConcern3Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern3Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern4() As Boolean
        Get
            Return Me.rateLevelOfConcern4Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern4Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern5() As Boolean
        Get
            Return Me.rateLevelOfConcern5Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern5Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern6() As Boolean
        Get
            Return Me.rateLevelOfConcern6Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern6Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern7() As Boolean
        Get
            Return Me.rateLevelOfConcern7Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern7Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern8() As Boolean
        Get
            Return Me.rateLevelOfConcern8Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern8Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property RateLevelOfConcern9() As Boolean
        Get
            Return Me.rateLevelOfConcern9Field
        End Get
        Set(ByVal value As Boolean)
            Me.rateLevelOfConcern9Field = value
        End Set
    End Property

    '''<remarks/>
    Public Property AttendDaycareNo() As Boolean
        Get
            Return Me.attendDaycareNoField
        End Get
        Set(ByVal value As Boolean)
            Me.attendDaycareNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property AttendDaycareYes() As Boolean
        Get
            Return Me.attendDaycareYesField
        End Get
        Set(ByVal value As Boolean)
            Me.attendDaycareYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property CanAttendAppointmentShortNoticeNo() As Boolean
        Get
            Return Me.canAttendAppointmentShortNoticeNoField
        End Get
        Set(ByVal value As Boolean)
            Me.canAttendAppointmentShortNoticeNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property CanAttendAppointmentShortNoticeYes() As Boolean
        Get
            Return Me.canAttendAppointmentShortNoticeYesField
        End Get
        Set(ByVal value As Boolean)
            Me.canAttendAppointmentShortNoticeYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ChallendesAffectMany() As Boolean
        Get
            ' These accessors store whichever of the four impact levels the caller sets. Setting
            ' ChallendesAffectMany to True leaves ChallendesAffectMinimal unchanged, so several
            ' levels can be True together.
            Return Me.challendesAffectManyField
        End Get
        Set(ByVal value As Boolean)
            Me.challendesAffectManyField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ChallendesAffectMinimal() As Boolean
        Get
            Return Me.challendesAffectMinimalField
        End Get
        Set(ByVal value As Boolean)
            Me.challendesAffectMinimalField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ChallendesAffectSignificant() As Boolean
        Get
            Return Me.challendesAffectSignificantField
        End Get
        Set(ByVal value As Boolean)
            Me.challendesAffectSignificantField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ChallendesAffectSome() As Boolean
        Get
            Return Me.challendesAffectSomeField
        End Get
        Set(ByVal value As Boolean)
            Me.challendesAffectSomeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FeedingNutritionOrGrowthNo() As Boolean
        Get
            Return Me.feedingNutritionOrGrowthNoField
        End Get
        Set(ByVal value As Boolean)
            Me.feedingNutritionOrGrowthNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FeedingNutritionOrGrowthYes() As Boolean
        Get
            Return Me.feedingNutritionOrGrowthYesField
        End Get
        Set(ByVal value As Boolean)
            Me.feedingNutritionOrGrowthYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FineMotorSkillsNo() As Boolean
        Get
            Return Me.fineMotorSkillsNoField
        End Get
        Set(ByVal value As Boolean)
            Me.fineMotorSkillsNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FineMotorSkillsYes() As Boolean
        Get
            Return Me.fineMotorSkillsYesField
        End Get
        Set(ByVal value As Boolean)
            Me.fineMotorSkillsYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property GrossMotorSkillsNo() As Boolean
        Get
            Return Me.grossMotorSkillsNoField
        End Get
        Set(ByVal value As Boolean)
            Me.grossMotorSkillsNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property GrossMotorSkillsYes() As Boolean
        Get
            Return Me.grossMotorSkillsYesField
        End Get
        Set(ByVal value As Boolean)
            Me.grossMotorSkillsYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HaveOfficialDiagnosisNo() As Boolean
        Get
            Return Me.haveOfficialDiagnosisNoField
        End Get
        Set(ByVal value As Boolean)
            Me.haveOfficialDiagnosisNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HaveOfficialDiagnosisYes() As Boolean
        Get
            Return Me.haveOfficialDiagnosisYesField
        End Get
        Set(ByVal value As Boolean)
            Me.haveOfficialDiagnosisYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HearingTestNo() As Boolean
        Get
            Return Me.hearingTestNoField
        End Get
        Set(ByVal value As Boolean)
            Me.hearingTestNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HearingTestYes() As Boolean
        Get
            ' HearingTestYes and HearingTestNo are independent setters. Reading only
            ' HearingTestYes treats an unanswered question the same as No, so check both flags to
            ' tell the two apart.
            Return Me.hearingTestYesField
        End Get
        Set(ByVal value As Boolean)
            Me.hearingTestYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HistoryOfDevelOrHealthConcernsNo() As Boolean
        Get
            Return Me.historyOfDevelOrHealthConcernsNoField
        End Get
        Set(ByVal value As Boolean)
            Me.historyOfDevelOrHealthConcernsNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HistoryOfDevelOrHealthConcernsYes() As Boolean
        Get
            Return Me.historyOfDevelOrHealthConcernsYesField
        End Get
        Set(ByVal value As Boolean)
            Me.historyOfDevelOrHealthConcernsYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HowLongConcern1Month() As Boolean
        Get
            Return Me.howLongConcern1MonthField
        End Get
        Set(ByVal value As Boolean)
            Me.howLongConcern1MonthField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HowLongConcern3Month() As Boolean
        Get
            Return Me.howLongConcern3MonthField
        End Get
        Set(ByVal value As Boolean)
            Me.howLongConcern3MonthField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HowLongConcern6MonthOrMore() As Boolean
        Get
            Return Me.howLongConcern6MonthOrMoreField
        End Get
        Set(ByVal value As Boolean)
            Me.howLongConcern6MonthOrMoreField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsFirstChildYes() As Boolean
        Get
            ' Reading this property returns False for a new instance, and there is no companion No
            ' property to show whether the question was asked.
            Return Me.isFirstChildYesField
        End Get
        Set(ByVal value As Boolean)
            Me.isFirstChildYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property MealtimesStressfulNo() As Boolean
        Get
            Return Me.mealtimesStressfulNoField
        End Get
        Set(ByVal value As Boolean)
            Me.mealtimesStressfulNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property MealtimesStressfulYes() As Boolean
        Get
            Return Me.mealtimesStressfulYesField
        End Get
        Set(ByVal value As Boolean)
            Me.mealtimesStressfulYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property RecentHospitalizationsOrAppointmentsNo() As Boolean
        Get
            Return Me.recentHospitalizationsOrAppointmentsNoField
        End Get
        Set(ByVal value As Boolean)
            Me.recentHospitalizationsOrAppointmentsNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property RecentHospitalizationsOrAppointmentsYes() As Boolean
        Get
            Return Me.recentHospitalizationsOrAppointmentsYesField
        End Get
        Set(ByVal value As Boolean)
            Me.recentHospitalizationsOrAppointmentsYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SensoryResponsesNo() As Boolean
        Get
            Return Me.sensoryResponsesNoField
        End Get
        Set(ByVal value As Boolean)
            Me.sensoryResponsesNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SensoryResponsesYes() As Boolean
        Get
            Return Me.sensoryResponsesYesField
        End Get
        Set(ByVal value As Boolean)
            Me.sensoryResponsesYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property StartedSchoolNo() As Boolean
        Get
            Return Me.startedSchoolNoField
        End Get
        Set(ByVal value As Boolean)
            Me.startedSchoolNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property StartedSchoolYes() As Boolean
        Get
            Return Me.startedSchoolYesField
        End Get
        Set(ByVal value As Boolean)
            Me.startedSchoolYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ToiletingOrSleepNo() As Boolean
        Get
            Return Me.toiletingOrSleepNoField
        End Get
        Set(ByVal value As Boolean)
            Me.toiletingOrSleepNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ToiletingOrSleepYes() As Boolean
        Get
            Return Me.toiletingOrSleepYesField
        End Get
        Set(ByVal value As Boolean)
            Me.toiletingOrSleepYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property UnderstandingTalkingSocializingHearingNo() As Boolean
        Get
            Return Me.understandingTalkingSocializingHearingNoField
        End Get
        Set(ByVal value As Boolean)
            Me.understandingTalkingSocializingHearingNoField = value
        End Set
    End Property

    '''<remarks/>
    Public Property UnderstandingTalkingSocializingHearingYes() As Boolean
        Get
            Return Me.understandingTalkingSocializingHearingYesField
        End Get
        Set(ByVal value As Boolean)
            Me.understandingTalkingSocializingHearingYesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property AttendDaycareWhich() As String
        Get
            Return Me.attendDaycareWhichField
        End Get
        Set(ByVal value As String)
            ' Any string or Nothing is accepted. AttendDaycareWhich is not cleared when
            ' AttendDaycareNo is set, so stale text may stay next to a No answer.
            Me.attendDaycareWhichField = value
        End Set
    End Property

    '''<remarks/>
    Public Property CaregiverNames() As String
        Get
            Return Me.caregiverNamesField
        End Get
        Set(ByVal value As String)
            Me.caregiverNamesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ChildStrugglesWith() As String
        Get
            Return Me.childStrugglesWithField
        End Get
        Set(ByVal value As String)
            Me.childStrugglesWithField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FamilySupport() As String
        Get
            Return Me.familySupportField
        End Get
        Set(ByVal value As String)
            Me.familySupportField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FeedingNutritionOrGrowthDescribe() As String
        Get
            Return Me.feedingNutritionOrGrowthDescribeField
        End Get
        Set(ByVal value As String)
            Me.feedingNutritionOrGrowthDescribeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property GrossMotorSkillsDescribe() As String
        Get
            Return Me.grossMotorSkillsDescribeField
        End Get
        Set(ByVal value As String)
            Me.grossMotorSkillsDescribeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HaveOfficialDiagnosisList() As String
        Get
            Return Me.haveOfficialDiagnosisListField
        End Get
        Set(ByVal value As String)
            Me.haveOfficialDiagnosisListField = value
        End Set
    End Property

    '''<remarks/>
    Public Property HistoryOfDevelOrHealthConcernsDescribe() As String
        Get
            Return Me.historyOfDevelOrHealthConcernsDescribeField
        End Get
        Set(ByVal value As String)
            Me.historyOfDevelOrHealthConcernsDescribeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsSeeingOtherAgenciesDescribeAndIncludeNames() As String
        Get
            Return Me.isSeeingOtherAgenciesDescribeAndIncludeNamesField
        End Get
        Set(ByVal value As String)
            Me.isSeeingOtherAgenciesDescribeAndIncludeNamesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property LanguageSpoken() As String
        Get
            Return Me.languageSpokenField
        End Get
        Set(ByVal value As String)
            Me.languageSpokenField = value
        End Set
    End Property

    '''<remarks/>
    Public Property MainConcern() As String
        Get
            Return Me.mainConcernField
        End Get
        Set(ByVal value As String)
            Me.mainConcernField = value
        End Set
    End Property

    '''<remarks/>
    Public Property OtherChildAges() As String
        Get
            Return Me.otherChildAgesField
        End Get
        Set(ByVal value As String)
            Me.otherChildAgesField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PhoneNumber() As String
        Get
            ' PhoneNumber is returned exactly as stored, so callers that dial or compare numbers
            ' must do their own normalising.
            Return Me.phoneNumberField
        End Get
        Set(ByVal value As String)
            Me.phoneNumberField = value
        End Set
    End Property

    '''<remarks/>
    Public Property PickyEaterExplain() As String
        Get
            Return Me.pickyEaterExplainField
        End Get
        Set(ByVal value As String)
            Me.pickyEaterExplainField = value
        End Set
    End Property

    '''<remarks/>
    Public Property QuestionsHopeAnswered() As String
        Get
            Return Me.questionsHopeAnsweredField
        End Get
        Set(ByVal value As String)
            Me.questionsHopeAnsweredField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ReasonForReferral() As String
        Get
            Return Me.reasonForReferralField
        End Get
        Set(ByVal value As String)
            Me.reasonForReferralField = value
        End Set
    End Property

    '''<remarks/>
    Public Property RecentHospitalizationsOrAppointmentsDescribe() As String
        Get
            Return Me.recentHospitalizationsOrAppointmentsDescribeField
        End Get
        Set(ByVal value As String)
            Me.recentHospitalizationsOrAppointmentsDescribeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ReferralSource() As String
        Get
            Return Me.referralSourceField
        End Get
        Set(ByVal value As String)
            Me.referralSourceField = value
        End Set
    End Property

    '''<remarks/>
    Public Property SensoryResponsesDescribe() As String
        Get
            Return Me.sensoryResponsesDescribeField
        End Get
        Set(ByVal value As String)
            ' SensoryResponsesDescribe is a plain pass-through. Its text may be Nothing even when
            ' SensoryResponsesYes is True.
            Me.sensoryResponsesDescribeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property ToiletingOrSleepDescribe() As String
        Get
            Return Me.toiletingOrSleepDescribeField
        End Get
        Set(ByVal value As String)
            Me.toiletingOrSleepDescribeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property UnderstandingTalkingSocializingHearingDescribe() As String
        Get
            Return Me.understandingTalkingSocializingHearingDescribeField
        End Get
        Set(ByVal value As String)
            Me.understandingTalkingSocializingHearingDescribeField = value
        End Set
    End Property

    '''<remarks/>
    Public Property FineMorotSkillsDescribe() As String
        Get
            ' The XML element takes this property's name exactly as written, so the other side of
            ' the exchange must use the identical spelling for the fine-motor text to round-trip.
            Return Me.fineMorotSkillsDescribeField
        End Get
        Set(ByVal value As String)
            ' Any string, including Nothing, is stored as given. Nothing writes no element, while
            ' a non-Nothing string becomes an element under this property's name.
            Me.fineMorotSkillsDescribeField = value
        End Set
    End Property
End Class
End Namespace
