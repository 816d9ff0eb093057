Imports System.Web.Services
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Web.Services.Protocols
Imports ObvoMex.ValbeFen
Imports System.Runtime.InteropServices
Imports System.Management


#Region "Fitbit SleepLog subsets"


Namespace ValbeFen
''' <summary>
''' One night of Fitbit sleep data, as sent to and received from the service. Property names are the
''' XML element names, so a rename breaks the exchange. A missing numeric element reads back as 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class FitbitSleepSummarySubSet
    ''' <summary>
    ''' Each backing field holds its value exactly as set, and no property checks, clamps or derives
    ''' anything. An absent element and an explicit 0 both leave this at 0, so a FitbitSleepLogID of
    ''' 0 cannot be told apart from a record that never had one.
    ''' </summary>
    Private fitbitSleepLogIDField As Integer

    ''' <summary>
    ''' The sleep date and the start and end times are strings, passed through without parsing or
    ''' checks.
    ''' </summary>
    Private dateOfSleepField As String

    ''' <summary>
    ''' The stage minutes are independent of one another. Nothing makes MinutesDeep + MinutesLight +
    ''' MinutesRem equal TotalMinutesAsleep, so 60 + 200 + 90 = 350 may sit beside a
    ''' TotalMinutesAsleep of 340, and both are kept.
    ''' </summary>
    Private minutesDeepField As Integer

    Private minutesLightField As Integer

    Private minutesRemField As Integer

    Private minutesWakeField As Integer

    Private minutesAfterWakeupField As Integer

    ''' <summary>
    ''' MinutesAfterWakeup and MinutesToFallAsleep are stored apart from TimeInBedMinutes and are
    ''' never subtracted from it here.
    ''' </summary>
    Private minutesToFallAsleepField As Integer

    Private totalMinutesAsleepField As Integer

    Private totalMinutesAwakeField As Integer

    ''' <summary>
    ''' TimeInBedMinutes and DurationMinutes are separate fields. If they disagree, both values are
    ''' serialized unchanged.
    ''' </summary>
    Private timeInBedMinutesField As Integer

    ''' <summary>
    ''' XmlSerializer leaves a Nothing string out of the XML, and a missing element reads back as
    ''' Nothing. Code that parses StartTime or EndTime must therefore handle Nothing.
    ''' </summary>
    Private startTimeField As String

    Private endTimeField As String

    Private durationMinutesField As Integer

    ''' <summary>
    ''' LogId is a String, while FitbitSleepLogID is an Integer. The string carries values of any
    ''' length, but converting it to Integer fails for anything above 2,147,483,647.
    ''' </summary>
    Private logIdField As String

    ''' <summary>
    ''' Efficiency is a plain Integer with no range check, so values outside 0 to 100 are kept as
    ''' given.
    ''' </summary>
    Private efficiencyField As Integer

    Private minutesRestlessField As Integer

    ''' <summary>
    ''' The percentage fields are only stored and are never recomputed when a minute field changes.
    ''' After MinutesRem is edited, PercentRemOfTotalAsleep stays stale until the caller sets it
    ''' again.
    ''' </summary>
    Private percentAwakeOfMinutesDurationField As Integer

    Private percentTAsleepOfMinutesDurationField As Integer

    Private percentRemOfTotalAsleepField As Integer

    Private percentLightOfTotalAsleepField As Integer

    Private percentDeepOfTotalAsleepField As Integer

    Private percentRestlessOfTotalAsleepField As Integer

    ''' <summary>
    ''' FetchedDateTime keeps the DateTimeKind the caller gave it. XmlSerializer writes a Z suffix
    ''' for Utc values and an offset for Local ones, so the kind changes the text that is sent.
    ''' </summary>
    Private fetchedDateTimeField As Date

    ''' <summary>
    ''' Each property is a direct pass-through to its backing field, and XmlSerializer reads and
    ''' writes through it. The setters have no side effects, so setting properties in any order
    ''' gives the same object.
    ''' </summary>
    Public Property FitbitSleepLogID() As Integer
        Get
            Return Me.fitbitSleepLogIDField
        End Get
        Set(ByVal value As Integer)
            Me.fitbitSleepLogIDField = value
        End Set
    End Property

    ''' <summary>
    ''' DateOfSleep is never compared with StartTime or EndTime, so a date that differs from the
    ''' start time's date is accepted.
    ''' </summary>
    Public Property DateOfSleep() As String
        Get
            Return Me.dateOfSleepField
        End Get
        Set(ByVal value As String)
            Me.dateOfSleepField = value
        End Set
    End Property

    Public Property MinutesDeep() As Integer
        Get
            Return Me.minutesDeepField
        End Get
        Set(ByVal value As Integer)
            Me.minutesDeepField = value
        End Set
    End Property

    Public Property MinutesLight() As Integer
        Get
            Return Me.minutesLightField
        End Get
        Set(ByVal value As Integer)
            Me.minutesLightField = value
        End Set
    End Property

    Public Property MinutesRem() As Integer
        Get
            Return Me.minutesRemField
        End Get
        Set(ByVal value As Integer)
            Me.minutesRemField = value
        End Set
    End Property

    Public Property MinutesWake() As Integer
        Get
            Return Me.minutesWakeField
        End Get
        Set(ByVal value As Integer)
            Me.minutesWakeField = value
        End Set
    End Property

    Public Property MinutesAfterWakeup() As Integer
        Get
            Return Me.minutesAfterWakeupField
        End Get
        Set(ByVal value As Integer)
            Me.minutesAfterWakeupField = value
        End Set
    End Property

    Public Property MinutesToFallAsleep() As Integer
        Get
            Return Me.minutesToFallAsleepField
        End Get
        Set(ByVal value As Integer)
            Me.minutesToFallAsleepField = value
        End Set
    End Property

    Public Property TotalMinutesAsleep() As Integer
        Get
            Return Me.totalMinutesAsleepField
        End Get
        Set(ByVal value As Integer)
            Me.totalMinutesAsleepField = value
        End Set
    End Property

    Public Property TotalMinutesAwake() As Integer
        Get
            Return Me.totalMinutesAwakeField
        End Get
        Set(ByVal value As Integer)
            Me.totalMinutesAwakeField = value
        End Set
    End Property

    Public Property TimeInBedMinutes() As Integer
        Get
            Return Me.timeInBedMinutesField
        End Get
        Set(ByVal value As Integer)
            Me.timeInBedMinutesField = value
        End Set
    End Property

    Public Property StartTime() As String
        Get
            Return Me.startTimeField
        End Get
        Set(ByVal value As String)
            Me.startTimeField = value
        End Set
    End Property

    Public Property EndTime() As String
        Get
            Return Me.endTimeField
        End Get
        Set(ByVal value As String)
            Me.endTimeField = value
        End Set
    End Property

    Public Property DurationMinutes() As Integer
        Get
            Return Me.durationMinutesField
        End Get
        Set(ByVal value As Integer)
            Me.durationMinutesField = value
        End Set
    End Property

    ''' <summary>
    ''' LogId and FitbitSleepLogID are not kept in step, and setting one leaves the other unchanged.
    ''' </summary>
    Public Property LogId() As String
        Get
            Return Me.logIdField
        End Get
        Set(ByVal value As String)
            Me.logIdField = value
        End Set
    End Property

    Public Property Efficiency() As Integer
        Get
            Return Me.efficiencyField
        End Get
        Set(ByVal value As Integer)
            Me.efficiencyField = value
        End Set
    End Property

    Public Property MinutesRestless() As Integer
        Get
            Return Me.minutesRestlessField
        End Get
        Set(ByVal value As Integer)
            Me.minutesRestlessField = value
        End Set
    End Property

    ''' <summary>
    ''' The percentages are whole numbers, so fractional shares are lost. Nothing here ties them to
    ''' the minute fields. PercentRestlessOfTotalAsleep has no counterpart in the ring sleep record.
    ''' </summary>
    Public Property PercentAwakeOfMinutesDuration() As Integer
        Get
            Return Me.percentAwakeOfMinutesDurationField
        End Get
        Set(ByVal value As Integer)
            Me.percentAwakeOfMinutesDurationField = value
        End Set
    End Property

    Public Property PercentTAsleepOfMinutesDuration() As Integer
        Get
            Return Me.percentTAsleepOfMinutesDurationField
        End Get
        Set(ByVal value As Integer)
            Me.percentTAsleepOfMinutesDurationField = value
        End Set
    End Property

    ''' <summary>
    ''' A caller that converts a computed share with CInt gets .NET rounding, with halves going to
    ''' even. For example, 90 REM minutes of 455 asleep is 19.78 and stores 20, while 18.5 stores
    ''' 18.
    ''' </summary>
    Public Property PercentRemOfTotalAsleep() As Integer
        Get
            Return Me.percentRemOfTotalAsleepField
        End Get
        Set(ByVal value As Integer)
            Me.percentRemOfTotalAsleepField = value
        End Set
    End Property

    Public Property PercentLightOfTotalAsleep() As Integer
        Get
            Return Me.percentLightOfTotalAsleepField
        End Get
        Set(ByVal value As Integer)
            Me.percentLightOfTotalAsleepField = value
        End Set
    End Property

    Public Property PercentDeepOfTotalAsleep() As Integer
        Get
            Return Me.percentDeepOfTotalAsleepField
        End Get
        Set(ByVal value As Integer)
            Me.percentDeepOfTotalAsleepField = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other percentages, this value is not derived from MinutesRestless and
    ''' TotalMinutesAsleep. It holds whatever the caller or the received XML supplied.
    ''' </summary>
    Public Property PercentRestlessOfTotalAsleep() As Integer
        Get
            Return Me.percentRestlessOfTotalAsleepField
        End Get
        Set(ByVal value As Integer)
            Me.percentRestlessOfTotalAsleepField = value
        End Set
    End Property

    ''' <summary>
    ''' An unset value is Date.MinValue, and it is still serialized, because Date is a value type.
    ''' </summary>
    Public Property FetchedDateTime() As Date
        Get
            ' A Date.MinValue read here can mean either that the property was never set or that
            ' the element was missing from the received XML. Once deserialized, the two cases look
            ' the same.
            Return Me.fetchedDateTimeField
        End Get
        Set(ByVal value As Date)
            Me.fetchedDateTimeField = value
        End Set
    End Property
End Class
End Namespace


#End Region
