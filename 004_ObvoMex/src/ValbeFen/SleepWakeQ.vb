' Holds the answers of a long sleep and wake questionnaire, plus one entry type, as auto-property
' classes that XmlSerializer maps to elements in the service namespace. SleepWakeQClass carries
' the DocumentID, PatientID, ReferralID and IsDraft identifiers shared with the other form
' classes. Those are followed by answers that are mostly free-text strings, with a few yes/no
' flags. SleepRecordCharClass instances are the items of the Characteristics array in
' SleepRecordClass.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Namespace ValbeFen
''' <summary>
''' XmlSerializer writes elements in the order the properties are declared, so moving a property
''' changes the document layout even when the content is unchanged.
''' </summary>
<Serializable(), XmlType([Namespace]:="http://service.example/"), DebuggerStepThrough(), GeneratedCode("System.Xml", "4.8.3761.0"), DesignerCategory("code")> _
Public Class SleepWakeQClass
    ''' <summary>
    ''' The identifiers default to 0 and IsDraft to False, and all four are always serialized. An
    ''' unset record therefore looks the same in XML as one with zero IDs and IsDraft False.
    ''' </summary>
    Public Property DocumentID As Integer
    Public Property PatientID As Integer
    Public Property ReferralID As Integer
    Public Property IsDraft As Boolean
    ''' <summary>
    ''' Answers from here on are Strings even where they hold hours, minutes, times or counts. This
    ''' class checks no format or range for them, and a Nothing value is left out of the XML rather
    ''' than written empty.
    ''' </summary>
    Public Property SleepingPillsAndEffects As String
    Public Property OtherNighttimeBehaviors As String
    Public Property SleepProblem As String
    Public Property SleepProblemBegan As String
    Public Property JobRequiresShiftWork As String
    Public Property Occupation As String
    Public Property IdealSleepHours As String
    Public Property WeekBedTime As String
    Public Property WeekendBedTime As String
    Public Property WeekGetUpTime As String
    Public Property WeekendGetUpTime As String
    Public Property WeekActualSleepHours As String
    Public Property WeekendActualSleepHours As String
    Public Property HowLongToFallAsleepMins As String
    Public Property WakeUpPerNightAmount As String
    Public Property MinutesToSleepAgain As String
    Public Property FeelAfterNightSleep As String
    Public Property Sleep12HoursOrMore As String
    Public Property DaytimeNaps As String
    Public Property HowManyDaytimeNaps As String
    Public Property LengthOfNap As String
    Public Property WhyNoDaytimeNaps As String
    Public Property AfterNapFeel As String
    Public Property Snore As String
    Public Property HowOftenSnore As String
    Public Property SnoringDescribedAs As String
    Public Property SnoringCauses As String
    Public Property SnoreInAllSleepPositions As String
    Public Property SnoringStatedAge As String
    Public Property HoldBreathWhileSleep As String
    Public Property HaveNasalObstruction As String
    Public Property WakeUpBreathProblems As String
    Public Property WakeUpWithHeadache As String
    Public Property WakeUpWithSoreOrDryThroat As String
    Public Property SedentaryFightOrFallAsleep As String
    Public Property DrivingFightSleep As String
    Public Property DrowsinessGreatest As String
    ''' <summary>
    ''' Unlike the string answers, these Boolean flags are always written, so an item that was never
    ''' answered reads back as False, the same as an explicit no.
    ''' </summary>
    Public Property RecentProblemsConcentrating As Boolean
    Public Property RecentProblemsRememberingThigns As Boolean
    Public Property RecentProblemsMakingDescisions As Boolean
    Public Property RecentProblemsThinkingThroughThings As Boolean
    Public Property RecentProblemsStrangeThingsWithoutRealizing As Boolean
    Public Property RecentProblemsStress As Boolean
    Public Property RecentProblemsSadness As Boolean
    Public Property RecentProblemsDepression As Boolean
    Public Property RecentProblemsWorryingAboutMoney As Boolean
    Public Property RecentProblemsForgettingPeriodsOfTime As Boolean
    Public Property DepressionAnxietyOrStressInterference As String
    Public Property DepressionAnxietyOrStressInterferenceExplanation As String
    Public Property DecreaseInSexualFunctionAbility As String
    Public Property DecreaseInSexualInterest As String
    Public Property SuddenWeeknessWhenLaughingAngryOrScared As String
    Public Property FeelParalysedWhenFallingOrWakingFromSleep As String
    Public Property SeeOrHearThingsThatArntRealWhenLyingInBed As String
    Public Property DreamDuringNaps As String
    Public Property DreamImmediatelyAfterFallingAsleep As String
    Public Property FeelingOfRestlessLegs As String
    Public Property KickOrTwitchLegsWhenAsleep As String
    Public Property LegCrampsAtNight As String
    Public Property WakeUpWithMuscleOrJointPains As String
    Public Property StiffAndAchyAfterNightsSleep As String
    Public Property TossAndTurnAnExtremeAmount As String
    Public Property BehaveStrangelyNotFullyAwake As String
    Public Property Sleepwalk As String
    Public Property TalkOrScreamInSleep As String
    Public Property GrindTeethWhileAsleep As String
    Public Property WakeUpCoughing As String
    Public Property WakeUpWithStomachAcidTaste As String
    Public Property WakeUpWithHeartaBeatingFastOrIrregular As String
    Public Property Exercise As String
    Public Property ExerciseKind As String
    Public Property ExerciseTimeOfDay As String
    Public Property ExersiceHowOften As String
    Public Property TobaccoOrVapeInPast6Months As String
    ''' <summary>
    ''' The four tobacco form flags are independent Booleans, so any combination, including all or
    ''' none, can be set regardless of the TobaccoOrVapeInPast6Months answer above.
    ''' </summary>
    Public Property TobaccoFormCigarettes As Boolean
    Public Property TobaccoFormCigars As Boolean
    Public Property TobaccoFormPipes As Boolean
    Public Property TobaccoFormSmokeless As Boolean
    Public Property TobaccoPerDayOrMonth As String
    Public Property DrinkAlcohol As String
    Public Property AverageAlcoholConsumptionPerDay As String
    Public Property UseStreetDrugs As String
    Public Property StreetDrugsKind As String
    Public Property StreetDrugsHowOften As String
    Public Property DrinkCaffeinatedBeverages As String
    Public Property CaffeinatedBeveragesTimesOfDay As String
    Public Property CaffeinatedBeveragesHowMuchPerDay As String
    ''' <summary>
    ''' Weights are named in kilograms but held as text, so numeric parsing and any unit handling
    ''' fall to the consumer. CurrentHeight has no unit in its name.
    ''' </summary>
    Public Property CurrentWeightKgs As String
    Public Property FiveYearsAgoWeightKgs As String
    Public Property CurrentHeight As String
    Public Property WorkTotalHoursAWeek As String
End Class

''' <summary>
''' Each instance is serialized as a child element of SleepRecordClass.Characteristics. Every
''' property is a value type, so all seven are always written, even on an entry that was never
''' filled in.
''' </summary>
<Serializable(), DesignerCategory("code"), GeneratedCode("System.Xml", "4.8.3761.0"), DebuggerStepThrough(), XmlType([Namespace]:="http://service.example/")> _
Public Class SleepRecordCharClass
    ''' <summary>
    ''' Time is an Integer with no unit stated in the class, so how a time is encoded into it is
    ''' decided by the code that fills it.
    ''' </summary>
    Public Property Time As Integer
    ''' <summary>
    ''' The four activity flags default to False, so an entry that is created but never set reports
    ''' none of them.
    ''' </summary>
    Public Property AlcholicDrink As Boolean
    Public Property CaffeinatedDrink As Boolean
    Public Property Meal As Boolean
    Public Property Excercise As Boolean
    ''' <summary>
    ''' DownUp and SleepWake are Integers rather than Booleans, so they can hold more than two
    ''' states. The class sets no range for them, and both default to 0.
    ''' </summary>
    Public Property DownUp As Integer
    Public Property SleepWake As Integer
End Class

End Namespace
