' Holds one sleep summary row as a flat XML-serializable record. Each property directly reads or
' writes its private field with no computation or checks. XmlSerializer turns each property into
' an element named exactly like it, keeping the lowercase and underscored names. Timing values are
' strings, durations, stages, scores and percentages are Integer, and the heart-rate values are
' Double. Only the fetch time is a real Date, and these types set what text each element accepts
' on deserialization.
Imports System.Web.Services
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Web.Services.Protocols
Imports ObvoMex.ValbeFen
Imports System.Runtime.InteropServices
Imports System.Management


#Region "OuringSleepLog subsets"


Namespace ValbeFen
''' <summary>
''' Serializable lets binary formatting copy the private fields, so field names matter there just as
''' property names matter to the XML form.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class OuraringSleepSummarySubSet
    Private ouraringSleepLogIDField As Integer
    ''' <summary>
    ''' The date and bedtime values are strings, so their format is whatever the sender used and is
    ''' never parsed here. Unset ones are Nothing and their elements are left out.
    ''' </summary>
    Private summary_dateField As String
    Private bedtime_startField As String
    Private bedtime_endField As String
    ''' <summary>
    ''' Durations and stage amounts are whole numbers; an element carrying a fraction such as 3.5
    ''' fails to deserialize.
    ''' </summary>
    Private durationField As Integer
    Private totalField As Integer
    Private awakeField As Integer
    Private remField As Integer
    Private deepField As Integer
    Private lightField As Integer
    Private efficiencyField As Integer
    Private restlessField As Integer
    Private onset_latencyField As Integer
    ''' <summary>
    ''' Scores are stored as given with no range check, so out-of-scale values pass through
    ''' unchanged.
    ''' </summary>
    Private scoreField As Integer
    Private score_alignmentField As Integer
    Private score_deepField As Integer
    Private score_disturbancesField As Integer
    Private score_efficiencyField As Integer
    Private score_latencyField As Integer
    Private score_remField As Integer
    Private score_totalField As Integer
    ''' <summary>
    ''' The two heart-rate values are Double, unlike the Integer fields around them, so fractional
    ''' rates survive a round trip.
    ''' </summary>
    Private hr_lowestField As Double
    Private hr_averageField As Double
    ''' <summary>
    ''' The percentage properties are stored, not derived. Nothing here computes them from duration
    ''' or the stage totals, so they go stale when those change unless they are set again.
    ''' </summary>
    Private percentAwakeOfMinutesDurationField As Integer
    Private percentTAsleepOfMinutesDurationField As Integer
    Private percentRemOfTotalAsleepField As Integer
    Private percentLightOfTotalAsleepField As Integer
    Private percentDeepOfTotalAsleepField As Integer
    ''' <summary>
    ''' A Date, so XmlSerializer writes and expects xs:dateTime text. Left unset it holds
    ''' Date.MinValue and is still written.
    ''' </summary>
    Private fetchedDateTimeField As Date

    ''' <summary>
    ''' An unset log ID is 0 and is still written, so 0 and a missing ID look the same.
    ''' </summary>
    Public Property OuraringSleepLogID() As Integer
        Get
            Return Me.ouraringSleepLogIDField
        End Get
        Set(ByVal value As Integer)
            Me.ouraringSleepLogIDField = value
        End Set
    End Property

    ''' <summary>
    ''' These lowercase and underscored names stay as they are because they are the element names in
    ''' the XML.
    ''' </summary>
    Public Property summary_date() As String
        Get
            Return Me.summary_dateField
        End Get
        Set(ByVal value As String)
            Me.summary_dateField = value
        End Set
    End Property

    Public Property bedtime_start() As String
        Get
            Return Me.bedtime_startField
        End Get
        Set(ByVal value As String)
            Me.bedtime_startField = value
        End Set
    End Property

    Public Property bedtime_end() As String
        Get
            Return Me.bedtime_endField
        End Get
        Set(ByVal value As String)
            Me.bedtime_endField = value
        End Set
    End Property

    ''' <summary>
    ''' duration and total are separate values; the class does not require total to be at most
    ''' duration.
    ''' </summary>
    Public Property duration() As Integer
        Get
            Return Me.durationField
        End Get
        Set(ByVal value As Integer)
            Me.durationField = value
        End Set
    End Property

    Public Property total() As Integer
        Get
            Return Me.totalField
        End Get
        Set(ByVal value As Integer)
            Me.totalField = value
        End Set
    End Property

    Public Property awake() As Integer
        Get
            Return Me.awakeField
        End Get
        Set(ByVal value As Integer)
            Me.awakeField = value
        End Set
    End Property

    ''' <summary>
    ''' Bracketed because Rem starts a comment in Visual Basic; the element name remains rem.
    ''' </summary>
    Public Property [rem]() As Integer
        Get
            Return Me.remField
        End Get
        Set(ByVal value As Integer)
            Me.remField = value
        End Set
    End Property

    Public Property deep() As Integer
        Get
            Return Me.deepField
        End Get
        Set(ByVal value As Integer)
            Me.deepField = value
        End Set
    End Property

    Public Property light() As Integer
        Get
            Return Me.lightField
        End Get
        Set(ByVal value As Integer)
            Me.lightField = value
        End Set
    End Property

    Public Property efficiency() As Integer
        Get
            Return Me.efficiencyField
        End Get
        Set(ByVal value As Integer)
            Me.efficiencyField = value
        End Set
    End Property

    ''' <summary>
    ''' restless and efficiency are plain Integers with no range enforced.
    ''' </summary>
    Public Property restless() As Integer
        Get
            Return Me.restlessField
        End Get
        Set(ByVal value As Integer)
            Me.restlessField = value
        End Set
    End Property

    ''' <summary>
    ''' onset_latency is an Integer, and no unit conversion happens here.
    ''' </summary>
    Public Property onset_latency() As Integer
        Get
            Return Me.onset_latencyField
        End Get
        Set(ByVal value As Integer)
            Me.onset_latencyField = value
        End Set
    End Property

    Public Property score() As Integer
        Get
            Return Me.scoreField
        End Get
        Set(ByVal value As Integer)
            Me.scoreField = value
        End Set
    End Property

    Public Property score_alignment() As Integer
        Get
            Return Me.score_alignmentField
        End Get
        Set(ByVal value As Integer)
            Me.score_alignmentField = value
        End Set
    End Property

    Public Property score_deep() As Integer
        Get
            Return Me.score_deepField
        End Get
        Set(ByVal value As Integer)
            Me.score_deepField = value
        End Set
    End Property

    Public Property score_disturbances() As Integer
        Get
            Return Me.score_disturbancesField
        End Get
        Set(ByVal value As Integer)
            Me.score_disturbancesField = value
        End Set
    End Property

    Public Property score_efficiency() As Integer
        Get
            Return Me.score_efficiencyField
        End Get
        Set(ByVal value As Integer)
            Me.score_efficiencyField = value
        End Set
    End Property

    Public Property score_latency() As Integer
        Get
            Return Me.score_latencyField
        End Get
        Set(ByVal value As Integer)
            Me.score_latencyField = value
        End Set
    End Property

    Public Property score_rem() As Integer
        Get
            Return Me.score_remField
        End Get
        Set(ByVal value As Integer)
            Me.score_remField = value
        End Set
    End Property

    Public Property score_total() As Integer
        Get
            Return Me.score_totalField
        End Get
        Set(ByVal value As Integer)
            Me.score_totalField = value
        End Set
    End Property

    Public Property hr_lowest() As Double
        Get
            Return Me.hr_lowestField
        End Get
        Set(ByVal value As Double)
            Me.hr_lowestField = value
        End Set
    End Property

    Public Property hr_average() As Double
        Get
            Return Me.hr_averageField
        End Get
        Set(ByVal value As Double)
            Me.hr_averageField = value
        End Set
    End Property

    ''' <summary>
    ''' Percent properties use Integer, so a fractional incoming value such as 33.5 fails to parse
    ''' rather than being rounded.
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

    Public Property FetchedDateTime() As Date
        Get
            Return Me.fetchedDateTimeField
        End Get
        Set(ByVal value As Date)
            Me.fetchedDateTimeField = value
        End Set
    End Property
End Class
End Namespace


#End Region
