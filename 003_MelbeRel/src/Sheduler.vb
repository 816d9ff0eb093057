Public Class Sheduler

    Private ShedTimer As System.Timers.Timer
    Private DTList() As Date
    Private DList() As DayOfWeek
    Private mvar_Variebles As String


    ''' <summary>
    ''' Trigered when a excdule event accours
    ''' </summary>
    ''' <param name="Variebles"></param>
    Public Event OnSheduler(ByVal Variebles As String)

    ''' <summary>
    ''' A schedule: on each of Days, at the hour and minute of each of Times, OnSheduler is raised
    ''' with Variebles.
    ''' </summary>
    Public Sub New(ByVal Variebles As String, ByVal Days() As DayOfWeek, ByVal Times() As Date)
        mvar_Variebles = Variebles
        DList = Days
        DTList = Times
        ShedTimer = New System.Timers.Timer
        AddHandler ShedTimer.Elapsed, AddressOf OnTimedEvent
    End Sub

    Public Sub Dispose()
        If ShedTimer IsNot Nothing Then
            ShedTimer.Enabled = False
            ShedTimer.Dispose()
        End If
        ShedTimer = Nothing
    End Sub


    ''' <summary>
    ''' start the sheduler
    ''' </summary>
    Public Sub Start()
        ' After Dispose the timer is Nothing, so Start does nothing.
        If ShedTimer IsNot Nothing Then
            ShedTimer.Interval = 2000
            ShedTimer.Enabled = True
        End If
    End Sub


    Private Sub OnTimedEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        For Each item As DayOfWeek In DList
            Dim CurrentDay As Short = item
            If DateTime.Now.DayOfWeek = CurrentDay Then
                For aHour As Short = 0 To DTList.Length - 1
                    Dim aDateTime As Date = DTList(aHour)
                    ' Now is cut to the minute, so entries match only if stored with zero seconds.
                    Dim CurrentDate As New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, Date.Now.Hour, Date.Now.Minute, 0)
                    If aDateTime <= CurrentDate AndAlso aDateTime.TimeOfDay = CurrentDate.TimeOfDay Then
                        ' Moves the matched entry to tomorrow so later ticks in the same minute do
                        ' not fire again, and it matches on the next scheduled day. At 2000 ms,
                        ' about 30 ticks fall within each minute.
                        DTList(aHour) = CurrentDate.AddDays(1)
                        ' Handlers run on this new thread, not the timer's or the UI thread.
                        Dim TmpThred As New System.Threading.Thread(AddressOf sEvent)
                        TmpThred.Name = "Timed event handler"
                        TmpThred.Start()
                    End If
                Next
            End If
        Next
    End Sub

    Public Sub sEvent()
        mdlMain.SetCurrentThreadCulture()
        RaiseEvent OnSheduler(mvar_Variebles)
    End Sub

End Class
