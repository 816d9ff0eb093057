' Declares plain data classes that XmlSerializer maps to and from XML in the service namespace.
' They hold only auto-implemented properties and have no behaviour. SleepRecordClass nests an
' array of SleepRecordCharClass entries. SleepWitnessQClass nests an array of
' SleepWitnessQBehavior items, each holding one Characteristic, so a whole form travels as one
' object graph. Several of these classes repeat the same DocumentID, PatientID, ReferralID and
' IsDraft set of identifiers.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Namespace ValbeFen
''' <summary>
''' Each public read/write property becomes an XML element named after the property, so renaming one
''' changes the wire format. The Integer and Boolean properties are always written, as 0 and False
''' when never set.
''' </summary>
<Serializable(), XmlType([Namespace]:="http://service.example/"), DebuggerStepThrough(), GeneratedCode("System.Xml", "4.8.3761.0"), DesignerCategory("code")> _
Public Class SleepRecordClass
    Public Property DocumentID As Integer
    Public Property PatientID As Integer
    Public Property ReferralID As Integer
    Public Property IsDraft As Boolean
    Public Property TotalSleepTime As String
    ''' <summary>
    ''' XmlSerializer leaves a Nothing array out of the XML but writes an empty array as an empty
    ''' element, so readers should allow for both.
    ''' </summary>
    Public Property Characteristics() As SleepRecordCharClass()
End Class

''' <summary>
''' Unlike the other classes here, this type is bound to its own XML namespace string, so its
''' elements must carry that namespace for the serializer to match them.
''' </summary>
<Serializable(), XmlType([Namespace]:="SleepWitnessQBehaviorCharacteristic"), DesignerCategory("code"), DebuggerStepThrough(), GeneratedCode("System.Xml", "4.8.3761.0")> _
Public Class Characteristic
    Public Property HowOften As String
    Public Property Times As String
    Public Property IsSevere As Boolean
End Class
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), GeneratedCode("System.Xml", "4.8.3761.0"), XmlType([Namespace]:="http://service.example/")> _
Public Class SleepWitnessQBehavior
    Public Property Name As String
    Public Property IsChecked As Boolean
    ''' <summary>
    ''' Holds a single Characteristic rather than an array, so each behaviour carries at most one
    ''' set of details; it stays Nothing when the element is absent.
    ''' </summary>
    Public Property Characteristics As ValbeFen.Characteristic
End Class
<Serializable(), DesignerCategory("code"), XmlType([Namespace]:="http://service.example/"), DebuggerStepThrough(), GeneratedCode("System.Xml", "4.8.3761.0")> _
Public Class SleepWitnessQClass
    Public Property DocumentID As Integer
    Public Property PatientID As Integer
    Public Property ReferralID As Integer
    Public Property IsDraft As Boolean
    Public Property ObservedSleep As String
    Public Property SWBack As Boolean
    Public Property SWSide As Boolean
    Public Property SWAlcohol As Boolean
    Public Property SWFatigue As Boolean
    Public Property FSDaytime As String
    Public Property FSExplain As String
    Public Property SleepPills As String
    Public Property SleepPillsPerWeek As String
    Public Property SleepPillsProblem As String
    Public Property SleepPillsProblemComment As String
    Public Property Alcohol As String
    Public Property AlcoholConsumption As String
    Public Property AlcoholBeforeBed As String
    Public Property AlcoholProb As String
    Public Property Drugs As String
    Public Property ShareUnderstanding As String
    Public Property Comments As String
    Public Property BEHOther As String
    Public Property Behaviors() As SleepWitnessQBehavior()
End Class

<Serializable(), XmlType([Namespace]:="http://service.example/"), DesignerCategory("code"), DebuggerStepThrough(), GeneratedCode("System.Xml", "4.8.3761.0")> _
Public Class UserAlertsResponseClass
    Public Property Body As String
    Public Property Id As Integer
    ''' <summary>
    ''' Updated is a 64-bit Long while Id and CurrentUserId are 32-bit Integers, so keep that width
    ''' when mapping it to other types.
    ''' </summary>
    Public Property Updated As Long
    Public Property CurrentUserId As Integer
End Class
<Serializable(), DesignerCategory("code"), GeneratedCode("System.Xml", "4.8.3761.0"), XmlType([Namespace]:="http://service.example/"), DebuggerStepThrough()> _
Public Class PreOpQAnswers
    ''' <summary>
    ''' Each answer is a string key paired with a string value, so any typing or parsing of the
    ''' value is left to whoever reads it.
    ''' </summary>
    Public Property DbFieldId As String
    Public Property Value As String
End Class
''' <summary>
''' XmlInclude names PreOpQuestionnaireRequestClass as a known type, so a serializer built for this
''' class can also write and read instances of that type held through this type, marking them with
''' xsi:type.
''' </summary>
<Serializable(), XmlInclude(GetType(PreOpQuestionnaireRequestClass)), DesignerCategory("code"), GeneratedCode("System.Xml", "4.8.3761.0"), XmlType([Namespace]:="http://service.example/"), DebuggerStepThrough()> _
Public Class PreOpQuestionnaireRequestBaseClass
    Public Property PatientId As Integer
    Public Property DocumentId As Integer
    Public Property ReferralId As Integer
    Public Property PreOpId As Integer
    Public Property IsFinal As Boolean
End Class
End Namespace
