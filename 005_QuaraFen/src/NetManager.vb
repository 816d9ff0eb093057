' Keeps one application-wide object that tracks registered network clients and samples the IPv4
' byte counters of every network interface once per second. StartMonitoring creates a timer whose
' callback, OnStatisticsTimedEvent, reads each interface's counters under _NetStatisticsLock and
' turns the change since the previous sample into send and receive rates, with a peak for each.
' StopMonitoring disposes the timer and closes the monitor window. The client list has its own
' lock, and the bandwidth totals add up a snapshot of it. All sample state lives in one
' NetStatistics object that the Statistics property hands out, and its stopwatch gives the time
' between samples.
Imports System.Net.NetworkInformation
Imports System.Threading

''' <summary>
''' Monitors the network (Client and server)
''' Singleton, Has life as application 
''' </summary>
''' <remarks></remarks>
Public Class NetManager

#Region "Singleton methods"

    ''' <summary>
    ''' Returns the instance held in the nested class's shared field, which the runtime creates the
    ''' first time SingletonCreator is used, so this path builds only one NetManager per application
    ''' domain.
    ''' </summary>
    Public Shared Function Instance() As NetManager
        Return SingletonCreator.instance
    End Function

    Friend Class SingletonCreator
        Public Shared instance As New NetManager()
    End Class

    ''' <summary>
    ''' The stopwatch started here runs for the life of the object and is the millisecond clock for
    ''' every sample, with LastUpdatedMs starting at 0.
    ''' </summary>
    Public Sub New()
        ' Called only once!
        _NetClients = New List(Of NetClient)
        _NetStatistics = New NetStatistics()
        _NetStatistics.LastUpdatedMs = 0
        _NetStatistics.Interfaces = New Dictionary(Of String, InterfaceStatistics)
        _NetStatistics.StatisticsStopwatch = Stopwatch.StartNew
    End Sub

    ''' <summary>
    ''' Starts the statistics timer
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartMonitoring()

        ' While monitoring runs a timer already exists, so a second call skips setup and only
        ' takes the extra sample below.
        If _StatisticsTimer Is Nothing Then
            _StopRunning = False
            _IsRunning = True
            SyncLock _NetStatisticsLock
                ' Samples from before a stop are dropped so the next sample is a fresh baseline.
                For Each interfaceStats As InterfaceStatistics In _NetStatistics.Interfaces.Values
                    interfaceStats.Statistics = Nothing
                Next
                ' Resetting the timestamp keeps the time spent stopped out of the next interval.
                _NetStatistics.LastUpdatedMs = _NetStatistics.StatisticsStopwatch.ElapsedMilliseconds
            End SyncLock
            ' The first tick comes one 1000 ms interval after this call and then repeats at that
            ' period.
            _StatisticsTimer = New System.Threading.Timer(AddressOf OnStatisticsTimedEvent, Nothing, _SamplingInterval, _SamplingInterval)
        End If
        ' Sampling at once stores the baseline counters, so rates can appear on the first tick
        ' instead of the second.
        OnStatisticsTimedEvent()

    End Sub

    ''' <summary>
    ''' Stops the statistics timer and closes the monitor window
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StopMonitoring()
        If _StatisticsTimer IsNot Nothing Then
            _StopRunning = True
            ' Disposing the timer and clearing the reference lets a later StartMonitoring build a
            ' fresh one; the window below is closed whether or not monitoring was running.
            _StatisticsTimer.Dispose()
            _StatisticsTimer = Nothing
        End If
        HideMonitorWindow()
    End Sub
#End Region

#Region "Member variables above this region"

    Private _IsRunning As Boolean = False

    Private _InTimerCallback As Boolean = False ' for guarding re-entrances

    'Clean up
    Private _StopRunning As Boolean = False

    'Clients
    Private _NetClientsLock As New Object
    Private _NetClients As List(Of NetClient)
    Public ReadOnly Property NetClientCount() As Integer
        Get
            Return _NetClients.Count
        End Get
    End Property
    Public ReadOnly Property TotalRequestedUploadBandwidth() As Integer
        Get
            ' New dict to avoid thread locks
            Dim TotalBandwidth As Integer = 0
            ' The list is copied under the lock and the copy is summed outside it, so the clients'
            ' properties are read without holding _NetClientsLock; an empty list gives 0.
            Dim _TempDict As New List(Of NetClient)
            SyncLock (_NetClientsLock)
                _TempDict.AddRange(_NetClients)
            End SyncLock
            For Each client As NetClient In _TempDict
                TotalBandwidth += client.RequestedUploadBandwidth
            Next

            Return TotalBandwidth
        End Get
    End Property
    Public ReadOnly Property TotalRequestedDownloadBandwidth() As Integer
        Get
            ' New dict to avoid thread locks
            Dim TotalBandwidth As Integer = 0
            ' Same copy-then-sum pattern as the upload total.
            Dim _TempDict As New List(Of NetClient)
            SyncLock (_NetClientsLock)
                _TempDict.AddRange(_NetClients)
            End SyncLock
            For Each client As NetClient In _TempDict
                TotalBandwidth += client.RequestedDownloadBandwidth
            Next

            Return TotalBandwidth
        End Get
    End Property

    ''' <summary>
    ''' Sampling interval for Timer
    ''' </summary>
    ''' <remarks></remarks>
    Private Const _SamplingInterval As Long = 1000

    'Statistics
    Private _NetStatistics As NetStatistics
    Private _NetStatisticsLock As New Object
    Private _StatisticsTimer As System.Threading.Timer
    Public ReadOnly Property Statistics() As NetStatistics
        Get
            ' Returns the live object that the timer callback updates; the lock covers only the
            ' read of the reference.
            SyncLock _NetStatisticsLock
                Return _NetStatistics
            End SyncLock
        End Get
    End Property

    'Monitor Window
    Private _MonitorNetworkWindow As MonitorNetwork

#End Region

#Region "Private methods"

    ''' <summary>
    ''' The list accepts the same client twice, and RemoveNetClient takes out only the first match
    ''' and does nothing if the client is absent.
    ''' </summary>
    Public Sub AddNetClient(ByVal netClient As NetClient)
        SyncLock (_NetClientsLock)
            _NetClients.Add(netClient)
        End SyncLock
    End Sub

    Public Sub RemoveNetClient(ByVal netClient As NetClient)
        SyncLock (_NetClientsLock)
            _NetClients.Remove(netClient)
        End SyncLock
    End Sub

    Public Sub ShowMonitorWindow()

        ' At most one monitor window is kept; a second call while it is open does nothing, and
        ' HideMonitorWindow clears the reference so the next call opens a new one.
        If _MonitorNetworkWindow Is Nothing Then
            _MonitorNetworkWindow = New MonitorNetwork
            _MonitorNetworkWindow.Show()
        End If

    End Sub

    Public Sub HideMonitorWindow()
        If _MonitorNetworkWindow IsNot Nothing Then
            _MonitorNetworkWindow.Close()
            _MonitorNetworkWindow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Samples the IPv4 statistics of every network interface
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OnStatisticsTimedEvent(Optional ByVal state As Object = Nothing)
        ' The flag is set for the whole sample, so a tick that arrives while the previous sample
        ' is still running is skipped rather than run alongside it.
        If Not _InTimerCallback Then
            _InTimerCallback = True
            Try
                Dim netInterfaces As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
                SyncLock _NetStatisticsLock
                    Dim nowMs As Long = _NetStatistics.StatisticsStopwatch.ElapsedMilliseconds
                    ' One elapsed time per sample is applied to every interface.
                    Dim elapsedMs As Long = nowMs - _NetStatistics.LastUpdatedMs
                    _NetStatistics.LastUpdatedMs = nowMs
                    For Each netInterface As NetworkInterface In netInterfaces
                        Dim interfaceStats As InterfaceStatistics
                        ' Interfaces are keyed by name; a name seen for the first time gets a new
                        ' entry, and entries are not removed here when an interface disappears.
                        If _NetStatistics.Interfaces.ContainsKey(netInterface.Name) Then
                            interfaceStats = _NetStatistics.Interfaces(netInterface.Name)
                        Else
                            interfaceStats = New InterfaceStatistics()
                            _NetStatistics.Interfaces.Add(netInterface.Name, interfaceStats)
                        End If
                        interfaceStats.Name = netInterface.Name
                        Dim currentStats As IPv4InterfaceStatistics = netInterface.GetIPv4Statistics()
                        Dim previousStats As IPv4InterfaceStatistics = interfaceStats.Statistics
                        ' A rate needs a previous sample and a nonzero interval. On an interface's
                        ' first sample, or the first after StartMonitoring cleared Statistics,
                        ' only the counters are stored and the rates keep their earlier values.
                        ' Example: 10,000 bytes sent before and 15,000 now over 500 ms gives 5,000
                        ' / 500 * 1000 = 10,000 bytes per second.
                        If elapsedMs > 0 And previousStats IsNot Nothing Then
                            Dim deltaBytes As Long = currentStats.BytesSent - interfaceStats.BytesSent
                            ' The / operator on two Long values yields a Double, so fractional
                            ' rates are kept.
                            interfaceStats.SendBytesPerSecond = deltaBytes / elapsedMs * 1000
                            If interfaceStats.SendBytesPerSecond > interfaceStats.PeakSendBytesPerSecond Then
                                interfaceStats.PeakSendBytesPerSecond = interfaceStats.SendBytesPerSecond
                            End If
                            deltaBytes = currentStats.BytesReceived - interfaceStats.BytesReceived
                            interfaceStats.ReceiveBytesPerSecond = deltaBytes / elapsedMs * 1000
                            If interfaceStats.ReceiveBytesPerSecond > interfaceStats.PeakReceiveBytesPerSecond Then
                                interfaceStats.PeakReceiveBytesPerSecond = interfaceStats.ReceiveBytesPerSecond
                            End If
                        End If
                        ' Under Mono a statistics object reads the live counters: the counts are kept as numbers.
                        interfaceStats.BytesSent = currentStats.BytesSent
                        interfaceStats.BytesReceived = currentStats.BytesReceived
                        ' A non-Nothing Statistics marks the interface as having a baseline for
                        ' the next sample; the older object moves to LastStatistics.
                        interfaceStats.LastStatistics = interfaceStats.Statistics
                        interfaceStats.Statistics = currentStats
                    Next
                End SyncLock
            Finally
                _InTimerCallback = False
            End Try
        End If
    End Sub

#End Region

End Class
#Region "Generic data object to hold statistics"
Partial Public Class NetManager
    ''' <summary>
    ''' Record for one interface, reused across samples; rates are in bytes per second, and the
    ''' peaks only rise.
    ''' </summary>
    Public Class InterfaceStatistics
        Public Name As String
        Public Statistics As IPv4InterfaceStatistics
        Public LastStatistics As IPv4InterfaceStatistics
        Public SendBytesPerSecond As Double
        Public ReceiveBytesPerSecond As Double
        Public PeakSendBytesPerSecond As Double
        Public PeakReceiveBytesPerSecond As Double
        Public MeasuredSendBytesPerSecond As Double
        Public MeasuredReceiveBytesPerSecond As Double
        Public BytesSent, BytesReceived As Long
    End Class

    ''' <summary>
    ''' Shared sample state; LastUpdatedMs is the stopwatch reading at the most recent sample.
    ''' </summary>
    Public Class NetStatistics
        Public StatisticsStopwatch As Stopwatch
        Public LastUpdatedMs As Long
        Public Interfaces As Dictionary(Of String, InterfaceStatistics)
    End Class
End Class
#End Region
