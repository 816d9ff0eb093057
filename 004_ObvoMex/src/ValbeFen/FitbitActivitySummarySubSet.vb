' Holds one activity summary row as a flat XML-serializable record. Every property is a direct
' accessor over a private field, and nothing is computed or validated. The serializer writes each
' property as an element named exactly like it, in the namespace set on the type. Whole-number
' counts use Integer, while heart-rate-zone calories and all distances use Double, and that choice
' decides what text each element accepts when read back.
Imports System.Web.Services
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Web.Services.Protocols
Imports ObvoMex.ValbeFen
Imports System.Runtime.InteropServices
Imports System.Management

#Region "Fitbit ActivityLog subsets"


Namespace ValbeFen
''' <summary>
''' Serializable makes binary formatting copy the private fields, while XmlSerializer uses the
''' public properties. Both the field names and the property names are therefore part of a stored
''' form.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class FitbitActivitySummarySubSet
    ''' <summary>
    ''' Value types such as this ID default to 0 and are always written. A record built without
    ''' setting them serializes zeros rather than leaving elements out.
    ''' </summary>
    Private fitbitActivitySummaryIDField As Integer

    ''' <summary>
    ''' The day is held as a string, so no date format is enforced and any text round-trips
    ''' unchanged. Left unset it is Nothing and its element is omitted.
    ''' </summary>
    Private dateField As String

    Private minutesVeryActiveField As Integer

    Private minutesSedentaryField As Integer

    Private minutesLightlyActiveField As Integer

    Private minutesFairlyActiveField As Integer

    Private totalStepsField As Integer

    Private restingHeartRateField As Integer

    ''' <summary>
    ''' These calorie counts are Integer, so an incoming element holding a fractional value such as
    ''' 12.5 fails to parse on deserialization. The zone calorie fields below would accept it.
    ''' </summary>
    Private marginalCaloriesField As Integer

    Private activityCaloriesField As Integer

    Private caloriesOutField As Integer

    Private caloriesBMRField As Integer

    Private minutesHRZoneOutOfRangeField As Integer

    ''' <summary>
    ''' Double, unlike the Integer calorie fields above. Each zone pairs an Integer minute count
    ''' with a Double calorie total.
    ''' </summary>
    Private caloriesOutHRZoneOutOfRangeField As Double

    Private minutesHRZoneFatBurnField As Integer

    Private caloriesOutHRZoneFatBurnField As Double

    Private minutesHRZoneCardioField As Integer

    Private caloriesOutHRZoneCardioField As Double

    Private minutesHRZonePeakField As Integer

    Private caloriesOutHRZonePeakField As Double

    ''' <summary>
    ''' All distance fields are Double. This class does not check that the per-intensity distances
    ''' add up to TotalDistance.
    ''' </summary>
    Private totalDistanceField As Double

    Private trackerDistanceField As Double

    Private loggedActivitiesDistanceField As Double

    Private veryActiveDistanceField As Double

    Private moderatelyActiveDistanceField As Double

    Private lightlyActiveDistanceField As Double

    Private sedentaryActiveDistanceField As Double

    ''' <summary>
    ''' Setters accept any value, negatives included; nothing here enforces non-negative counts or
    ''' distances.
    ''' </summary>
    Public Property FitbitActivitySummaryID() As Integer
        Get
            Return Me.fitbitActivitySummaryIDField
        End Get
        Set(ByVal value As Integer)
            Me.fitbitActivitySummaryIDField = value
        End Set
    End Property

    ''' <summary>
    ''' Bracketed because Date is a Visual Basic keyword; the XML element is still named Date.
    ''' </summary>
    Public Property [Date]() As String
        Get
            Return Me.dateField
        End Get
        Set(ByVal value As String)
            Me.dateField = value
        End Set
    End Property

    ''' <summary>
    ''' The four minute properties are independent; no total is kept or checked against the length
    ''' of a day.
    ''' </summary>
    Public Property MinutesVeryActive() As Integer
        Get
            Return Me.minutesVeryActiveField
        End Get
        Set(ByVal value As Integer)
            Me.minutesVeryActiveField = value
        End Set
    End Property

    Public Property MinutesSedentary() As Integer
        Get
            Return Me.minutesSedentaryField
        End Get
        Set(ByVal value As Integer)
            Me.minutesSedentaryField = value
        End Set
    End Property

    Public Property MinutesLightlyActive() As Integer
        Get
            Return Me.minutesLightlyActiveField
        End Get
        Set(ByVal value As Integer)
            Me.minutesLightlyActiveField = value
        End Set
    End Property

    Public Property MinutesFairlyActive() As Integer
        Get
            Return Me.minutesFairlyActiveField
        End Get
        Set(ByVal value As Integer)
            Me.minutesFairlyActiveField = value
        End Set
    End Property

    ''' <summary>
    ''' A step count above 2,147,483,647 cannot be held, and such text fails Integer parsing when
    ''' read.
    ''' </summary>
    Public Property TotalSteps() As Integer
        Get
            Return Me.totalStepsField
        End Get
        Set(ByVal value As Integer)
            Me.totalStepsField = value
        End Set
    End Property

    ''' <summary>
    ''' Integer, so a missing resting rate cannot be told from 0 once read back: an absent element
    ''' leaves the field at 0.
    ''' </summary>
    Public Property RestingHeartRate() As Integer
        Get
            Return Me.restingHeartRateField
        End Get
        Set(ByVal value As Integer)
            Me.restingHeartRateField = value
        End Set
    End Property

    Public Property MarginalCalories() As Integer
        Get
            Return Me.marginalCaloriesField
        End Get
        Set(ByVal value As Integer)
            Me.marginalCaloriesField = value
        End Set
    End Property

    Public Property ActivityCalories() As Integer
        Get
            Return Me.activityCaloriesField
        End Get
        Set(ByVal value As Integer)
            Me.activityCaloriesField = value
        End Set
    End Property

    Public Property CaloriesOut() As Integer
        Get
            Return Me.caloriesOutField
        End Get
        Set(ByVal value As Integer)
            Me.caloriesOutField = value
        End Set
    End Property

    Public Property CaloriesBMR() As Integer
        Get
            Return Me.caloriesBMRField
        End Get
        Set(ByVal value As Integer)
            Me.caloriesBMRField = value
        End Set
    End Property

    ''' <summary>
    ''' Each zone has an Integer minutes property followed by a Double calories property. A
    ''' fractional minute value would fail to deserialize.
    ''' </summary>
    Public Property MinutesHRZoneOutOfRange() As Integer
        Get
            Return Me.minutesHRZoneOutOfRangeField
        End Get
        Set(ByVal value As Integer)
            Me.minutesHRZoneOutOfRangeField = value
        End Set
    End Property

    Public Property CaloriesOutHRZoneOutOfRange() As Double
        Get
            Return Me.caloriesOutHRZoneOutOfRangeField
        End Get
        Set(ByVal value As Double)
            Me.caloriesOutHRZoneOutOfRangeField = value
        End Set
    End Property

    Public Property MinutesHRZoneFatBurn() As Integer
        Get
            Return Me.minutesHRZoneFatBurnField
        End Get
        Set(ByVal value As Integer)
            Me.minutesHRZoneFatBurnField = value
        End Set
    End Property

    Public Property CaloriesOutHRZoneFatBurn() As Double
        Get
            Return Me.caloriesOutHRZoneFatBurnField
        End Get
        Set(ByVal value As Double)
            Me.caloriesOutHRZoneFatBurnField = value
        End Set
    End Property

    Public Property MinutesHRZoneCardio() As Integer
        Get
            Return Me.minutesHRZoneCardioField
        End Get
        Set(ByVal value As Integer)
            Me.minutesHRZoneCardioField = value
        End Set
    End Property

    Public Property CaloriesOutHRZoneCardio() As Double
        Get
            Return Me.caloriesOutHRZoneCardioField
        End Get
        Set(ByVal value As Double)
            Me.caloriesOutHRZoneCardioField = value
        End Set
    End Property

    Public Property MinutesHRZonePeak() As Integer
        Get
            Return Me.minutesHRZonePeakField
        End Get
        Set(ByVal value As Integer)
            Me.minutesHRZonePeakField = value
        End Set
    End Property

    Public Property CaloriesOutHRZonePeak() As Double
        Get
            Return Me.caloriesOutHRZonePeakField
        End Get
        Set(ByVal value As Double)
            Me.caloriesOutHRZonePeakField = value
        End Set
    End Property

    ''' <summary>
    ''' TotalDistance, TrackerDistance and LoggedActivitiesDistance are stored side by side with no
    ''' arithmetic between them.
    ''' </summary>
    Public Property TotalDistance() As Double
        Get
            Return Me.totalDistanceField
        End Get
        Set(ByVal value As Double)
            Me.totalDistanceField = value
        End Set
    End Property

    Public Property TrackerDistance() As Double
        Get
            Return Me.trackerDistanceField
        End Get
        Set(ByVal value As Double)
            Me.trackerDistanceField = value
        End Set
    End Property

    Public Property LoggedActivitiesDistance() As Double
        Get
            Return Me.loggedActivitiesDistanceField
        End Get
        Set(ByVal value As Double)
            Me.loggedActivitiesDistanceField = value
        End Set
    End Property

    Public Property VeryActiveDistance() As Double
        Get
            Return Me.veryActiveDistanceField
        End Get
        Set(ByVal value As Double)
            Me.veryActiveDistanceField = value
        End Set
    End Property

    Public Property ModeratelyActiveDistance() As Double
        Get
            Return Me.moderatelyActiveDistanceField
        End Get
        Set(ByVal value As Double)
            Me.moderatelyActiveDistanceField = value
        End Set
    End Property

    Public Property LightlyActiveDistance() As Double
        Get
            Return Me.lightlyActiveDistanceField
        End Get
        Set(ByVal value As Double)
            Me.lightlyActiveDistanceField = value
        End Set
    End Property

    ''' <summary>
    ''' Its element carries the exact name SedentaryActiveDistance, so renaming the property changes
    ''' what readers must expect.
    ''' </summary>
    Public Property SedentaryActiveDistance() As Double
        Get
            Return Me.sedentaryActiveDistanceField
        End Get
        Set(ByVal value As Double)
            Me.sedentaryActiveDistanceField = value
        End Set
    End Property

End Class
End Namespace

#End Region
