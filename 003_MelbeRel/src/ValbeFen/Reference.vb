' Declares plain data classes shaped for XmlSerializer, each placed in one shared XML namespace by
' its XmlType attribute. The classes hold numeric summary records (FitbitActivitySummarySubSet,
' FitbitSleepSummarySubSet), small request objects keyed by patient, referral, document or record
' IDs, a recursive tree node with its attribute record, and lookup and settings records. Every
' class pairs each private backing field with a public read/write property that stores and returns
' the value unchanged, with no validation, defaults or cross-field checks. Classes relate only by
' composition: JstreeSiteData holds a JstreeSiteDataAttr and an array of child JstreeSiteData
' nodes, and ReviewSessionSettingsDTO holds an array of ObjectIDTypeOptions.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen

    ''' <summary>
    ''' The same attribute block sits on every class in the file. XmlType puts the type in the
    ''' shared namespace, so a reader must use that namespace to match it. Serializable lets runtime
    ''' serialization copy the private fields by name, so renaming a field breaks that form even
    ''' when the property keeps its name. DebuggerStepThrough makes the debugger step over these
    ''' accessors. No class declares a constructor, so each keeps the implicit parameterless one
    ''' that XmlSerializer needs to rebuild instances.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class FitbitActivitySummarySubSet

        ''' <summary>
        ''' Integer fields start at 0, and XmlSerializer always writes value-type properties. A
        ''' receiver therefore cannot tell an ID that was never set from a real 0.
        ''' </summary>
        Private fitbitActivitySummaryIDField As Integer

        ''' <summary>
        ''' The value is kept as text, so no parsing or format check happens here. Any string the
        ''' caller sets is sent as is, and Nothing produces no element at all.
        ''' </summary>
        Private dateField As String

        Private minutesVeryActiveField As Integer

        Private minutesSedentaryField As Integer

        Private minutesLightlyActiveField As Integer

        Private minutesFairlyActiveField As Integer

        Private totalStepsField As Integer

        Private restingHeartRateField As Integer

        Private marginalCaloriesField As Integer

        Private activityCaloriesField As Integer

        Private caloriesOutField As Integer

        Private caloriesBMRField As Integer

        Private minutesHRZoneOutOfRangeField As Integer

        ''' <summary>
        ''' Per-zone calories are Double while the matching minute counts and CaloriesOut are
        ''' Integer. Fractional calories survive a round trip, but code that adds zone calories into
        ''' an Integer total must convert them explicitly.
        ''' </summary>
        Private caloriesOutHRZoneOutOfRangeField As Double

        Private minutesHRZoneFatBurnField As Integer

        Private caloriesOutHRZoneFatBurnField As Double

        Private minutesHRZoneCardioField As Integer

        Private caloriesOutHRZoneCardioField As Double

        Private minutesHRZonePeakField As Integer

        Private caloriesOutHRZonePeakField As Double

        ''' <summary>
        ''' Distances are Double with no unit fixed by this class. XmlSerializer writes NaN and
        ''' infinities as NaN and INF instead of rejecting them, so bad arithmetic upstream still
        ''' reaches the wire.
        ''' </summary>
        Private totalDistanceField As Double

        Private trackerDistanceField As Double

        Private loggedActivitiesDistanceField As Double

        Private veryActiveDistanceField As Double

        Private moderatelyActiveDistanceField As Double

        Private lightlyActiveDistanceField As Double

        Private sedentaryActiveDistanceField As Double

        Public Property FitbitActivitySummaryID() As Integer
            Get
                Return Me.fitbitActivitySummaryIDField
            End Get
            Set
                Me.fitbitActivitySummaryIDField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the Date keyword so the property can carry that name. XmlSerializer
        ''' names the element Date without brackets. Elsewhere in this class an unbracketed Date
        ''' still means the System.DateTime type.
        ''' </summary>
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property

        Public Property MinutesVeryActive() As Integer
            Get
                Return Me.minutesVeryActiveField
            End Get
            Set
                Me.minutesVeryActiveField = value
            End Set
        End Property

        Public Property MinutesSedentary() As Integer
            Get
                Return Me.minutesSedentaryField
            End Get
            Set
                Me.minutesSedentaryField = value
            End Set
        End Property

        Public Property MinutesLightlyActive() As Integer
            Get
                Return Me.minutesLightlyActiveField
            End Get
            Set
                Me.minutesLightlyActiveField = value
            End Set
        End Property

        Public Property MinutesFairlyActive() As Integer
            Get
                Return Me.minutesFairlyActiveField
            End Get
            Set
                Me.minutesFairlyActiveField = value
            End Set
        End Property

        ''' <summary>
        ''' Deserializing text that is not a whole number into this or any other Integer property
        ''' makes XmlSerializer throw InvalidOperationException rather than store 0.
        ''' </summary>
        Public Property TotalSteps() As Integer
            Get
                Return Me.totalStepsField
            End Get
            Set
                Me.totalStepsField = value
            End Set
        End Property

        ''' <summary>
        ''' There is no range check, so 0, negative or implausible values are stored and sent
        ''' unchanged. Any bounds must be enforced by the code that fills the record.
        ''' </summary>
        Public Property RestingHeartRate() As Integer
            Get
                Return Me.restingHeartRateField
            End Get
            Set
                Me.restingHeartRateField = value
            End Set
        End Property

        Public Property MarginalCalories() As Integer
            Get
                Return Me.marginalCaloriesField
            End Get
            Set
                Me.marginalCaloriesField = value
            End Set
        End Property

        Public Property ActivityCalories() As Integer
            Get
                Return Me.activityCaloriesField
            End Get
            Set
                Me.activityCaloriesField = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here keeps this total consistent with the other calorie properties. For example,
        ''' ActivityCalories 900 with CaloriesBMR 1600 does not force CaloriesOut to 2500; each
        ''' value is whatever the caller assigned.
        ''' </summary>
        Public Property CaloriesOut() As Integer
            Get
                Return Me.caloriesOutField
            End Get
            Set
                Me.caloriesOutField = value
            End Set
        End Property

        Public Property CaloriesBMR() As Integer
            Get
                Return Me.caloriesBMRField
            End Get
            Set
                Me.caloriesBMRField = value
            End Set
        End Property

        ''' <summary>
        ''' The four HRZone minute properties are independent Integers. Their sum is not checked
        ''' against any other minute total in the record.
        ''' </summary>
        Public Property MinutesHRZoneOutOfRange() As Integer
            Get
                Return Me.minutesHRZoneOutOfRangeField
            End Get
            Set
                Me.minutesHRZoneOutOfRangeField = value
            End Set
        End Property

        Public Property CaloriesOutHRZoneOutOfRange() As Double
            Get
                Return Me.caloriesOutHRZoneOutOfRangeField
            End Get
            Set
                Me.caloriesOutHRZoneOutOfRangeField = value
            End Set
        End Property

        Public Property MinutesHRZoneFatBurn() As Integer
            Get
                Return Me.minutesHRZoneFatBurnField
            End Get
            Set
                Me.minutesHRZoneFatBurnField = value
            End Set
        End Property

        Public Property CaloriesOutHRZoneFatBurn() As Double
            Get
                Return Me.caloriesOutHRZoneFatBurnField
            End Get
            Set
                Me.caloriesOutHRZoneFatBurnField = value
            End Set
        End Property

        Public Property MinutesHRZoneCardio() As Integer
            Get
                Return Me.minutesHRZoneCardioField
            End Get
            Set
                Me.minutesHRZoneCardioField = value
            End Set
        End Property

        Public Property CaloriesOutHRZoneCardio() As Double
            Get
                Return Me.caloriesOutHRZoneCardioField
            End Get
            Set
                Me.caloriesOutHRZoneCardioField = value
            End Set
        End Property

        Public Property MinutesHRZonePeak() As Integer
            Get
                Return Me.minutesHRZonePeakField
            End Get
            Set
                Me.minutesHRZonePeakField = value
            End Set
        End Property

        Public Property CaloriesOutHRZonePeak() As Double
            Get
                Return Me.caloriesOutHRZonePeakField
            End Get
            Set
                Me.caloriesOutHRZonePeakField = value
            End Set
        End Property

        Public Property TotalDistance() As Double
            Get
                Return Me.totalDistanceField
            End Get
            Set
                Me.totalDistanceField = value
            End Set
        End Property

        Public Property TrackerDistance() As Double
            Get
                Return Me.trackerDistanceField
            End Get
            Set
                Me.trackerDistanceField = value
            End Set
        End Property

        Public Property LoggedActivitiesDistance() As Double
            Get
                Return Me.loggedActivitiesDistanceField
            End Get
            Set
                Me.loggedActivitiesDistanceField = value
            End Set
        End Property

        Public Property VeryActiveDistance() As Double
            Get
                Return Me.veryActiveDistanceField
            End Get
            Set
                Me.veryActiveDistanceField = value
            End Set
        End Property

        Public Property ModeratelyActiveDistance() As Double
            Get
                Return Me.moderatelyActiveDistanceField
            End Get
            Set
                Me.moderatelyActiveDistanceField = value
            End Set
        End Property

        Public Property LightlyActiveDistance() As Double
            Get
                Return Me.lightlyActiveDistanceField
            End Get
            Set
                Me.lightlyActiveDistanceField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last member of the record. A property added after it becomes a new element
        ''' that older readers skip or lack, so changing an existing name or type is the riskier
        ''' edit.
        ''' </summary>
        Public Property SedentaryActiveDistance() As Double
            Get
                Return Me.sedentaryActiveDistanceField
            End Get
            Set
                Me.sedentaryActiveDistanceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds one sleep-log record: minute counts, whole-number percentages, start and end times
    ''' kept as strings, and a single DateTime stamp. No property is computed from another, so
    ''' totals and percentages are only as consistent as the code that sets them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class FitbitSleepSummarySubSet

        Private fitbitSleepLogIDField As Integer

        Private dateOfSleepField As String

        Private minutesDeepField As Integer

        Private minutesLightField As Integer

        Private minutesRemField As Integer

        Private minutesWakeField As Integer

        Private minutesAfterWakeupField As Integer

        Private minutesToFallAsleepField As Integer

        Private totalMinutesAsleepField As Integer

        Private totalMinutesAwakeField As Integer

        Private timeInBedMinutesField As Integer

        ''' <summary>
        ''' Start and end times are plain strings. DurationMinutes is not derived from them, so a
        ''' pair spanning 480 minutes can sit beside any DurationMinutes value without complaint.
        ''' </summary>
        Private startTimeField As String

        Private endTimeField As String

        Private durationMinutesField As Integer

        ''' <summary>
        ''' The log key is a String while FitbitSleepLogID is an Integer. The two are independent,
        ''' and nothing links or converts one to the other.
        ''' </summary>
        Private logIdField As String

        Private efficiencyField As Integer

        Private minutesRestlessField As Integer

        ''' <summary>
        ''' The percentage fields are Integer, so a value such as 37.5 must be rounded or truncated
        ''' before it is set. Nothing bounds them to 0 through 100 or makes the sleep-stage shares
        ''' add up to 100.
        ''' </summary>
        Private percentAwakeOfMinutesDurationField As Integer

        Private percentTAsleepOfMinutesDurationField As Integer

        Private percentRemOfTotalAsleepField As Integer

        Private percentLightOfTotalAsleepField As Integer

        Private percentDeepOfTotalAsleepField As Integer

        Private percentRestlessOfTotalAsleepField As Integer

        ''' <summary>
        ''' This is the only DateTime in the file. XmlSerializer writes it as an xs:dateTime, and if
        ''' never set it holds DateTime.MinValue, which is still emitted rather than omitted.
        ''' </summary>
        Private fetchedDateTimeField As Date

        Public Property FitbitSleepLogID() As Integer
            Get
                Return Me.fitbitSleepLogIDField
            End Get
            Set
                Me.fitbitSleepLogIDField = value
            End Set
        End Property

        Public Property DateOfSleep() As String
            Get
                Return Me.dateOfSleepField
            End Get
            Set
                Me.dateOfSleepField = value
            End Set
        End Property

        Public Property MinutesDeep() As Integer
            Get
                Return Me.minutesDeepField
            End Get
            Set
                Me.minutesDeepField = value
            End Set
        End Property

        Public Property MinutesLight() As Integer
            Get
                Return Me.minutesLightField
            End Get
            Set
                Me.minutesLightField = value
            End Set
        End Property

        Public Property MinutesRem() As Integer
            Get
                Return Me.minutesRemField
            End Get
            Set
                Me.minutesRemField = value
            End Set
        End Property

        Public Property MinutesWake() As Integer
            Get
                Return Me.minutesWakeField
            End Get
            Set
                Me.minutesWakeField = value
            End Set
        End Property

        Public Property MinutesAfterWakeup() As Integer
            Get
                Return Me.minutesAfterWakeupField
            End Get
            Set
                Me.minutesAfterWakeupField = value
            End Set
        End Property

        Public Property MinutesToFallAsleep() As Integer
            Get
                Return Me.minutesToFallAsleepField
            End Get
            Set
                Me.minutesToFallAsleepField = value
            End Set
        End Property

        Public Property TotalMinutesAsleep() As Integer
            Get
                Return Me.totalMinutesAsleepField
            End Get
            Set
                Me.totalMinutesAsleepField = value
            End Set
        End Property

        Public Property TotalMinutesAwake() As Integer
            Get
                Return Me.totalMinutesAwakeField
            End Get
            Set
                Me.totalMinutesAwakeField = value
            End Set
        End Property

        Public Property TimeInBedMinutes() As Integer
            Get
                Return Me.timeInBedMinutesField
            End Get
            Set
                Me.timeInBedMinutesField = value
            End Set
        End Property

        Public Property StartTime() As String
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
            End Set
        End Property

        Public Property EndTime() As String
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
            End Set
        End Property

        Public Property DurationMinutes() As Integer
            Get
                Return Me.durationMinutesField
            End Get
            Set
                Me.durationMinutesField = value
            End Set
        End Property

        Public Property LogId() As String
            Get
                Return Me.logIdField
            End Get
            Set
                Me.logIdField = value
            End Set
        End Property

        ''' <summary>
        ''' This is a bare Integer, so a value sent as a fraction or as text such as "85%" fails to
        ''' deserialize.
        ''' </summary>
        Public Property Efficiency() As Integer
            Get
                Return Me.efficiencyField
            End Get
            Set
                Me.efficiencyField = value
            End Set
        End Property

        Public Property MinutesRestless() As Integer
            Get
                Return Me.minutesRestlessField
            End Get
            Set
                Me.minutesRestlessField = value
            End Set
        End Property

        Public Property PercentAwakeOfMinutesDuration() As Integer
            Get
                Return Me.percentAwakeOfMinutesDurationField
            End Get
            Set
                Me.percentAwakeOfMinutesDurationField = value
            End Set
        End Property

        ''' <summary>
        ''' The name is kept exactly as written, because XML element matching is case-sensitive and
        ''' spelling-exact. Renaming the property would change the element a receiver looks for.
        ''' </summary>
        Public Property PercentTAsleepOfMinutesDuration() As Integer
            Get
                Return Me.percentTAsleepOfMinutesDurationField
            End Get
            Set
                Me.percentTAsleepOfMinutesDurationField = value
            End Set
        End Property

        Public Property PercentRemOfTotalAsleep() As Integer
            Get
                Return Me.percentRemOfTotalAsleepField
            End Get
            Set
                Me.percentRemOfTotalAsleepField = value
            End Set
        End Property

        Public Property PercentLightOfTotalAsleep() As Integer
            Get
                Return Me.percentLightOfTotalAsleepField
            End Get
            Set
                Me.percentLightOfTotalAsleepField = value
            End Set
        End Property

        Public Property PercentDeepOfTotalAsleep() As Integer
            Get
                Return Me.percentDeepOfTotalAsleepField
            End Get
            Set
                Me.percentDeepOfTotalAsleepField = value
            End Set
        End Property

        Public Property PercentRestlessOfTotalAsleep() As Integer
            Get
                Return Me.percentRestlessOfTotalAsleepField
            End Get
            Set
                Me.percentRestlessOfTotalAsleepField = value
            End Set
        End Property

        Public Property FetchedDateTime() As Date
            Get
                Return Me.fetchedDateTimeField
            End Get
            Set
                Me.fetchedDateTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response record with a count and a flag. Both are value types, so a fresh instance
    ''' serializes as Count 0 and IsLinked false instead of leaving the elements out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class VitalLinkEmailedAuthResponse

        Private countField As Integer

        Private isLinkedField As Boolean

        Public Property Count() As Integer
            Get
                Return Me.countField
            End Get
            Set
                Me.countField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer writes this Boolean as lowercase true or false and reads those forms back.
        ''' Other text such as "Yes" fails deserialization.
        ''' </summary>
        Public Property IsLinked() As Boolean
            Get
                Return Me.isLinkedField
            End Get
            Set
                Me.isLinkedField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Single-field request. PatientId is not checked for being positive, so 0 from an unset
    ''' instance is sent like any other ID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetPatientNameByIdRequest

        Private patientIdField As Integer

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request carrying a string payload plus the patient, referral and user IDs and a 64-bit
    ''' timestamp-like number. The class only stores these values and never reads the payload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class SaveCapturedFileRequest

        ''' <summary>
        ''' The payload is one string that this class neither encodes nor checks. XmlSerializer
        ''' writes it as element text and escapes XML-special characters such as &lt; and &amp; on
        ''' the way out.
        ''' </summary>
        Private dataAsStringField As String

        Private patientIdField As Integer

        Private referralIdField As Integer

        ''' <summary>
        ''' The field is 64-bit, so it holds values past the Integer limit: 2,147,483,648 overflows
        ''' Integer but fits here. Nothing in this class fixes its unit or starting point.
        ''' </summary>
        Private createdDatetTimeMSField As Long

        Private currentUserIdField As Integer

        Public Property DataAsString() As String
            Get
                Return Me.dataAsStringField
            End Get
            Set
                Me.dataAsStringField = value
            End Set
        End Property

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property

        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property

        Public Property CreatedDatetTimeMS() As Long
            Get
                Return Me.createdDatetTimeMSField
            End Get
            Set
                Me.createdDatetTimeMSField = value
            End Set
        End Property

        Public Property CurrentUserId() As Integer
            Get
                Return Me.currentUserIdField
            End Get
            Set
                Me.currentUserIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Tested is a String rather than a Boolean, so any text is accepted and sent. AdditionalInfo
    ''' may be left Nothing, in which case no element is written for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class SetCorvid19TestedRequest

        Private covid19IdField As Integer

        Private testedField As String

        Private additionalInfoField As String

        Public Property Covid19Id() As Integer
            Get
                Return Me.covid19IdField
            End Get
            Set
                Me.covid19IdField = value
            End Set
        End Property

        Public Property Tested() As String
            Get
                Return Me.testedField
            End Get
            Set
                Me.testedField = value
            End Set
        End Property

        Public Property AdditionalInfo() As String
            Get
                Return Me.additionalInfoField
            End Get
            Set
                Me.additionalInfoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Read-side request holding only a document ID. It shares the DocID name and Integer type with
    ''' CommitDocToolStateRequest, so the same ID value fits both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetDocCSToolStateRequest

        Private docIDField As Integer

        Public Property DocID() As Integer
            Get
                Return Me.docIDField
            End Get
            Set
                Me.docIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Write-side request pairing a document ID with a ToolState string. The state travels as an
    ''' opaque string that this class never inspects or validates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class CommitDocToolStateRequest

        Private docIDField As Integer

        Private toolStateField As String

        Public Property DocID() As Integer
            Get
                Return Me.docIDField
            End Get
            Set
                Me.docIDField = value
            End Set
        End Property

        Public Property ToolState() As String
            Get
                Return Me.toolStateField
            End Get
            Set
                Me.toolStateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' PHAReviewed is free text, not a Boolean. Whatever string is set, including an empty one, is
    ''' sent unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class PHAReviewedSubmitRequest

        Private patientIDField As Integer

        Private pHAReviewedField As String

        Public Property PatientID() As Integer
            Get
                Return Me.patientIDField
            End Get
            Set
                Me.patientIDField = value
            End Set
        End Property

        Public Property PHAReviewed() As String
            Get
                Return Me.pHAReviewedField
            End Get
            Set
                Me.pHAReviewedField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class PHAPregnancyTestSubmitRequest

        Private patientIDField As Integer

        Private isPregField As String

        Public Property PatientID() As Integer
            Get
                Return Me.patientIDField
            End Get
            Set
                Me.patientIDField = value
            End Set
        End Property

        ''' <summary>
        ''' This lowercase property name becomes the lowercase element isPreg. Changing its casing
        ''' would alter the element name that receivers match on.
        ''' </summary>
        Public Property isPreg() As String
            Get
                Return Me.isPregField
            End Get
            Set
                Me.isPregField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Weight is a whole-number Integer while height is a String. A weight such as 72.5 cannot be
    ''' stored, and height carries no enforced format.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class PHAHeightWeightSubmitRequest

        Private patientIDField As Integer

        Private newWeightField As Integer

        Private newHeightField As String

        Public Property PatientID() As Integer
            Get
                Return Me.patientIDField
            End Get
            Set
                Me.patientIDField = value
            End Set
        End Property

        Public Property newWeight() As Integer
            Get
                Return Me.newWeightField
            End Get
            Set
                Me.newWeightField = value
            End Set
        End Property

        Public Property newHeight() As String
            Get
                Return Me.newHeightField
            End Get
            Set
                Me.newHeightField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The lowercase class name is also the XML type name under the shared namespace. Parent name
    ''' and value may both stay Nothing, in which case their elements are omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class saveCategoriesRequest

        Private categoryNameField As String

        Private categoryValueField As String

        Private parentCategoryNameField As String

        Private parentCategoryValueField As String

        Private metaDataField As String

        Public Property CategoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set
                Me.categoryNameField = value
            End Set
        End Property

        Public Property CategoryValue() As String
            Get
                Return Me.categoryValueField
            End Get
            Set
                Me.categoryValueField = value
            End Set
        End Property

        Public Property ParentCategoryName() As String
            Get
                Return Me.parentCategoryNameField
            End Get
            Set
                Me.parentCategoryNameField = value
            End Set
        End Property

        Public Property ParentCategoryValue() As String
            Get
                Return Me.parentCategoryValueField
            End Get
            Set
                Me.parentCategoryValueField = value
            End Set
        End Property

        Public Property MetaData() As String
            Get
                Return Me.metaDataField
            End Get
            Set
                Me.metaDataField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Attribute record attached to each JstreeSiteData node. Every property is independent, and
    ''' nothing relates parentId to any other node's id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class JstreeSiteDataAttr

        Private idField As String

        Private idCopyField As Integer

        Private relField As String

        Private viewerField As String

        Private tooltipField As String

        Private parentIdField As String

        Private typeField As String

        ''' <summary>
        ''' XmlSerializer wraps the array in a metadata element with one string element per item. A
        ''' Nothing array writes no element, while an empty array writes an empty wrapper.
        ''' </summary>
        Private metadataField() As String

        Private patIdField As Integer

        ''' <summary>
        ''' Stored as a String alongside the Integer idCopy, and nothing keeps the two in step. For
        ''' example, id "12" with idCopy 0 is accepted and sent as is.
        ''' </summary>
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property idCopy() As Integer
            Get
                Return Me.idCopyField
            End Get
            Set
                Me.idCopyField = value
            End Set
        End Property

        Public Property rel() As String
            Get
                Return Me.relField
            End Get
            Set
                Me.relField = value
            End Set
        End Property

        Public Property viewer() As String
            Get
                Return Me.viewerField
            End Get
            Set
                Me.viewerField = value
            End Set
        End Property

        Public Property tooltip() As String
            Get
                Return Me.tooltipField
            End Get
            Set
                Me.tooltipField = value
            End Set
        End Property

        Public Property parentId() As String
            Get
                Return Me.parentIdField
            End Get
            Set
                Me.parentIdField = value
            End Set
        End Property

        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the same array instance that was set, so changes made through either
        ''' reference show up in this object.
        ''' </summary>
        Public Property metadata() As String()
            Get
                Return Me.metadataField
            End Get
            Set
                Me.metadataField = value
            End Set
        End Property

        Public Property patId() As Integer
            Get
                Return Me.patIdField
            End Get
            Set
                Me.patIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Recursive tree node made of a label, an attribute record and an array of child nodes of its
    ''' own type. A root with two leaf children serializes as one children element holding two
    ''' JstreeSiteData elements, each without a children element when its array is Nothing. A node
    ''' placed among its own descendants makes XmlSerializer throw InvalidOperationException for a
    ''' circular reference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class JstreeSiteData

        Private dataField As String

        ''' <summary>
        ''' Nothing is allowed here. In that case no attr element is written, and readers must
        ''' handle a node without an attribute record.
        ''' </summary>
        Private attrField As JstreeSiteDataAttr

        Private childrenField() As JstreeSiteData

        Public Property data() As String
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property

        Public Property attr() As JstreeSiteDataAttr
            Get
                Return Me.attrField
            End Get
            Set
                Me.attrField = value
            End Set
        End Property

        Public Property children() As JstreeSiteData()
            Get
                Return Me.childrenField
            End Get
            Set
                Me.childrenField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Patient row combining an Integer ServerPatientID with a String VisibleID and a String
    ''' Create_dt. None of these is parsed or checked here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class AndroidPatientsInfo

        Private serverPatientIDField As Integer

        Private firstnameField As String

        Private lastnameField As String

        Private visibleIDField As String

        Private create_dtField As String

        Public Property ServerPatientID() As Integer
            Get
                Return Me.serverPatientIDField
            End Get
            Set
                Me.serverPatientIDField = value
            End Set
        End Property

        Public Property Firstname() As String
            Get
                Return Me.firstnameField
            End Get
            Set
                Me.firstnameField = value
            End Set
        End Property

        Public Property Lastname() As String
            Get
                Return Me.lastnameField
            End Get
            Set
                Me.lastnameField = value
            End Set
        End Property

        Public Property VisibleID() As String
            Get
                Return Me.visibleIDField
            End Get
            Set
                Me.visibleIDField = value
            End Set
        End Property

        Public Property Create_dt() As String
            Get
                Return Me.create_dtField
            End Get
            Set
                Me.create_dtField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Lookup pair of an Integer ID and a name. Duplicate IDs or names across a list of these are
    ''' not prevented by this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class SpecialtyInfo

        Private specialtyIDField As Integer

        Private nameField As String

        Public Property SpecialtyID() As Integer
            Get
                Return Me.specialtyIDField
            End Get
            Set
                Me.specialtyIDField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Two independent strings. ObjectIDType is the value that ReviewSessionSettingsDTO and
    ''' ObjectPathInfo also carry as a string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class ObjectIDTypeOptions

        Private objectIDTypeField As String

        Private filterTypeField As String

        Public Property ObjectIDType() As String
            Get
                Return Me.objectIDTypeField
            End Get
            Set
                Me.objectIDTypeField = value
            End Set
        End Property

        Public Property FilterType() As String
            Get
                Return Me.filterTypeField
            End Get
            Set
                Me.filterTypeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a list of ObjectIDTypeOptions plus the current object type and ID. CurrentObjectIDType
    ''' is not checked against the options' ObjectIDType values, so a type missing from TypeOptions
    ''' is stored and sent unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class ReviewSessionSettingsDTO

        Private typeOptionsField() As ObjectIDTypeOptions

        Private currentObjectIDTypeField As String

        Private currentObjectIDField As Integer

        Public Property TypeOptions() As ObjectIDTypeOptions()
            Get
                Return Me.typeOptionsField
            End Get
            Set
                Me.typeOptionsField = value
            End Set
        End Property

        Public Property CurrentObjectIDType() As String
            Get
                Return Me.currentObjectIDTypeField
            End Get
            Set
                Me.currentObjectIDTypeField = value
            End Set
        End Property

        Public Property CurrentObjectID() As Integer
            Get
                Return Me.currentObjectIDField
            End Get
            Set
                Me.currentObjectIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs an Integer object ID with its type string and a name. Any comparison with
    ''' ObjectIDTypeOptions is left to callers, and plain String equality there is case-sensitive.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class ObjectPathInfo

        Private objectIDField As Integer

        Private objectIDTypeField As String

        Private nameField As String

        Public Property ObjectID() As Integer
            Get
                Return Me.objectIDField
            End Get
            Set
                Me.objectIDField = value
            End Set
        End Property

        Public Property ObjectIDType() As String
            Get
                Return Me.objectIDTypeField
            End Get
            Set
                Me.objectIDTypeField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Generic string pair. Either member may be Nothing, and XmlSerializer then omits that
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class NameValuePair

        Private nameField As String

        Private valueField As String

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' Inside this setter the implicit parameter value shadows the property of the same name,
        ''' since Visual Basic ignores case. The assignment therefore stores the incoming value
        ''' instead of calling the property recursively.
        ''' </summary>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class

End Namespace
