' Turns ECG byte packets written to a Stream into a sweeping trace drawn with Direct3D on
' frMain.crvECGView.pbView. Write copies each packet into GraphQ under GraphQLock. The DrawBarDX
' thread started by the constructor takes one packet at a time, decodes 16-bit little-endian
' samples and draws one short line segment per frame, paced by HighResTimer. CreateDX builds the
' device after the thread has started; the thread draws only while dxReady is True, the device
' event handlers clear and set that flag, and device use is serialized on _deviceLock. Close ends
' the loop, after which the thread disposes the device and sets threadDone.
Imports System.Threading
Imports System.Threading.Thread
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.Diagnostics
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices


''' <summary>
''' Data enters through Write and Close stops the drawing thread; the other Stream overrides have
''' empty bodies.
''' </summary>
Public Class ECGGraph
    Inherits System.IO.Stream
    Private mvar_CanWrite As Boolean
    Private g_Drawing As Thread
    ''' <summary>
    ''' Pending packets as Byte arrays, shared by the writing caller and the drawing thread, so
    ''' every access takes GraphQLock.
    ''' </summary>
    Private GraphQ As Queue
    Private mvar_Hwnd As IntPtr
    ''' <summary>
    ''' False while DrawbarDX runs its loop and set back to True after the device is disposed, so
    ''' other code can poll it to learn the drawing thread has finished.
    ''' </summary>
    Public threadDone As Boolean = True
    ''' <summary>
    ''' Loop condition of DrawbarDX; Close clears it so the thread leaves after its current pass.
    ''' </summary>
    Private mvarShowGraph As Boolean
    Public DrawBarThread As Thread
    Private _device As Device = Nothing
    Private _presentParameters As New PresentParameters
    ''' <summary>
    ''' Gate for drawing: True after CreateDX or a reset or resize handler has presented a cleared
    ''' frame, False after device lost, disposing or thread exit.
    ''' </summary>
    Private dxReady As Boolean = False
    Public _deviceLock As New Object
    ''' <summary>
    ''' Number of 16-bit samples advanced per frame; the loop also paces itself at 500 /
    ''' EcgSampleSkip frames per second, 125 with the value 4.
    ''' </summary>
    Private EcgSampleSkip As Int16 = 4
    Private ScaleCount As Int16 = 0


    ''' <summary>
    ''' Native ID of the calling thread, used by CurrentThread to find the matching ProcessThread.
    ''' </summary>
    Public Declare Function GetCurrentThreadId Lib "kernel32.dll" Alias "GetCurrentThreadId" () As Integer
    Public Declare Function GetCurrentProcessorNumber Lib "kernel32.dll" Alias "GetCurrentProcessorNumber" () As Integer


    Public GraphQLock As New Object
    Private sw As Stopwatch = Nothing
    ''' <summary>
    ''' Returns the window handle given to the constructor.
    ''' </summary>
    Public Function getit() As IntPtr
        Return mvar_Hwnd
    End Function
    Public Overrides ReadOnly Property CanRead() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides ReadOnly Property CanSeek() As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Set True by the constructor and cleared by Close.
    ''' </summary>
    Public Overrides ReadOnly Property CanWrite() As Boolean
        Get
            Return mvar_CanWrite
        End Get
    End Property
    Public Overrides Sub Flush()
    End Sub
    Public Overrides ReadOnly Property Length() As Long
        Get
        End Get
    End Property
    Public Overrides Property Position() As Long
        Get
        End Get
        Set(ByVal Value As Long)
        End Set
    End Property
    Public Overrides Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
    End Function
    Public Overrides Function Seek(ByVal offset As Long, ByVal origin As System.IO.SeekOrigin) As Long
    End Function
    Public Overrides Sub SetLength(ByVal value As Long)
    End Sub
    ''' <summary>
    ''' Copies the caller's bytes into a new array, so the caller may reuse its buffer, and queues
    ''' that copy for the drawing thread.
    ''' </summary>
    Public Overrides Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        Try
            SyncLock GraphQLock
                ' Caps the backlog: with more than 10 packets waiting, the whole queue is dropped
                ' so the trace restarts from current data; after this Enqueue at most 11 packets
                ' are queued.
                If GraphQ.Count > 10 Then
                    GraphQ.Clear()
                End If
                Dim ecgw(count - 1) As Byte
                Array.Copy(buffer, offset, ecgw, 0, count)
                GraphQ.Enqueue(ecgw)
            End SyncLock
            ' Wakes either thread if it is suspended so the new data gets drawn.
            If Not g_Drawing Is Nothing AndAlso _
                g_Drawing.ThreadState = System.Threading.ThreadState.Suspended Then
                g_Drawing.Resume()
            End If

            If Not DrawBarThread Is Nothing Then
                If DrawBarThread.ThreadState = System.Threading.ThreadState.Suspended Then
                    DrawBarThread.Resume()
                End If
            End If
        Catch ex As Exception
            'Must catch parent writer thread from killing us...
        End Try

    End Sub
    ''' <summary>
    ''' Clears CanWrite and ends the drawing loop, then wakes suspended threads so they can see
    ''' the stream is closed.
    ''' </summary>
    Public Overrides Sub Close()
        mvar_CanWrite = False
        mvarShowGraph = False
        If Not g_Drawing Is Nothing AndAlso _
            g_Drawing.ThreadState = System.Threading.ThreadState.Suspended Then
            g_Drawing.Resume()
        End If
        If Not DrawBarThread Is Nothing Then
            If DrawBarThread.ThreadState = System.Threading.ThreadState.Suspended Then
                DrawBarThread.Resume()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans the process's thread list for the entry whose OS ID equals the calling thread's ID;
    ''' returns Nothing when none matches, which the caller checks before setting affinity.
    ''' </summary>
    Private Function CurrentThread() As ProcessThread
        Dim pt As ProcessThread
        Dim CTr As Object = GetCurrentThreadId()
        For Each pt In Process.GetCurrentProcess.Threads
            If pt IsNot Nothing AndAlso pt.Id = CTr Then Return pt
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' While the device is lost, dxReady is False, so DrawbarDX skips drawing and does not touch
    ''' the device.
    ''' </summary>
    Private Sub _device_DeviceLost(ByVal sender As Object, ByVal e As System.EventArgs)
        dxReady = False
    End Sub
    Private Sub _device_DeviceReset(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Takes _deviceLock because the drawing thread may be mid-frame, then clears the whole
        ' target to black and presents it before drawing is enabled again.
        SyncLock _deviceLock
            With _device
                .BeginScene()
                .Clear(ClearFlags.Target, Color.Black, 1.0F, 0)
                .EndScene()
                .Present()
            End With
        End SyncLock
        dxReady = True
    End Sub
    ''' <summary>
    ''' Same full black clear as after a reset; drawing is re-enabled afterwards.
    ''' </summary>
    Private Sub _device_DeviceResizing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        SyncLock _deviceLock
            With _device
                .BeginScene()
                .Clear(ClearFlags.Target, Color.Black, 1.0F, 0)
                .EndScene()
                .Present()
            End With
        End SyncLock
        dxReady = True
    End Sub
    Private Sub _device_Disposing(ByVal sender As Object, ByVal e As System.EventArgs)
        dxReady = False
    End Sub
    ''' <summary>
    ''' Starts the drawing thread before the device exists; that thread draws nothing until CreateDX
    ''' sets dxReady, so this order only delays the first segments. Any exception here is discarded.
    ''' </summary>
    Public Sub New(ByVal hwnd As IntPtr)
        Try
            GraphQ = New Queue
            mvar_Hwnd = hwnd
            mvar_CanWrite = True
            mvarShowGraph = True
            DrawBarThread = New Thread(AddressOf DrawbarDX)
            DrawBarThread.Name = "DrawBarDX"
            DrawBarThread.Start()
            If _device Is Nothing Then CreateDX()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Body of the drawing thread: each loop pass draws at most one sample and then waits until the
    ''' next frame is due.
    ''' </summary>
    Private Sub DrawbarDX()
        Trace.WriteLine("Enter", "QuaviRio.DrawBarDX")
        ' 500 / 4 gives 125; the target is a Long, so other skip values have the quotient rounded,
        ' for example 500 / 3 becomes 167.
        Dim FPS As Long = 500 / EcgSampleSkip

        Try
            Dim linePoint(1) As Microsoft.DirectX.Direct3D.CustomVertex.TransformedColored


            ' One-pixel-wide, full-height column cleared at the sweep position before each
            ' segment, erasing the previous sweep's trace there.
            Dim scoreArea(0) As Rectangle
            scoreArea(0).Height = frMain.crvECGView.pbView.Height
            scoreArea(0).Width = 1
            scoreArea(0).Y = 0
            scoreArea(0).X = 0


            Dim lv As Int32 = 0
            ' Y of the previous sample and start of the next segment; it starts at 0, so the first
            ' segment begins at the top edge.
            Dim pv As Int32 = 0
            Dim ecgw() As Byte = Nothing
            Dim impactX As Integer = 0
            ' Byte offset of the next sample in the current packet; it starts at 2 and resets to
            ' 2, so bytes 0 and 1 of every packet are never read as samples.
            Dim startBytePosition As Integer = 2

            Dim blackScreen As System.Drawing.Color = Color.Black
            Dim ecgGreen As System.Drawing.Color = Color.LightGreen

            Dim UpdateWaitHandle As AutoResetEvent
            Dim ts As HighResTimer
            Dim freqMS As Object
            Dim timerFreq As Object
            Dim NextDisplayTime As Long

            ' Binds the managed thread to its OS thread so the processor affinity set next stays
            ' with this code; EndThreadAffinity at exit pairs with it.
            Thread.BeginThreadAffinity()
            ' Mask &H1 restricts the thread to processor 0 (where the system lists its threads).
            If CurrentThread() IsNot Nothing Then CurrentThread.ProcessorAffinity = New IntPtr(&H1)

            ts = New HighResTimer
            ' Counter ticks per frame: with a 10,000,000 Hz counter and 125 frames per second this
            ' is 80,000 ticks, 8 ms.
            timerFreq = CType(ts.Frequency, Double) / FPS
            ' Counter ticks per millisecond, 10,000 in the same example, used to turn the
            ' remaining ticks into a wait time.
            freqMS = ts.Frequency / 1000

            NextDisplayTime = ts.Value + timerFreq
            ' Nothing in this code signals it, so WaitOne on it works only as a timed sleep.
            UpdateWaitHandle = New AutoResetEvent(False)
            threadDone = False

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' Main loop
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Do
                ' Ends the thread when the main form is closing, independently of Close.
                If Not frMain.isClosing Then
                    Try

                        ' Keeps the current packet until all its samples are drawn and only then
                        ' takes the next; with an empty queue the pass just waits for the next
                        ' frame.
                        If ecgw Is Nothing Then
                            SyncLock GraphQLock
                                If GraphQ.Count > 0 Then
                                    ecgw = GraphQ.Dequeue
                                End If
                            End SyncLock
                        End If

                        If Not ecgw Is Nothing AndAlso ecgw.Length > 0 Then
                            If Not frMain.crvECGView Is Nothing Then
                                ' While the view shows a still, the current packet is held and the
                                ' sweep position does not advance.
                                If frMain.crvECGView._ShowingStill = False Then
                                    ' Sweep X runs from 1 to Width and wraps, so with a 400-pixel
                                    ' view the 401st sample is drawn at X 1.
                                    impactX += 1
                                    If impactX > frMain.crvECGView.pbView.Width Then
                                        impactX = 1
                                    End If
                                    ' Little-endian 16-bit sample, low byte first: bytes 0x10 and
                                    ' 0xFF give 65296, which the next step turns into -240.
                                    lv = CInt(ecgw(startBytePosition + 1)) * 256 + CInt(ecgw(startBytePosition))
                                    If lv > 32767 Then ' convert unsigned value to signed value
                                        lv -= 65536
                                    End If
                                    ' Scales by a quarter and inverts so larger samples go up the
                                    ' screen, rounding back to Int32: -240 becomes 60, and adding
                                    ' half of a 200-pixel height gives Y 160, below the centre
                                    ' line.
                                    lv = lv * -0.25
                                    lv = lv + (frMain.crvECGView.pbView.Height / 2)
                                    ' Freeze buffer indexed by sweep X; its upper bound is Width +
                                    ' 1, so X values 1 to Width fit. Once the count passes Width,
                                    ' the next sample resets it to 0 instead of being stored.
                                    If frMain.crvECGView._FreezeLeadValueCount <= frMain.crvECGView.pbView.Width Then
                                        frMain.crvECGView._FreezeLeadValueCount += 1
                                        If frMain.crvECGView._FreezeLeadValues Is Nothing Then
                                            ReDim frMain.crvECGView._FreezeLeadValues(frMain.crvECGView.pbView.Width + 1) ' Width of PV control
                                        End If
                                        frMain.crvECGView._FreezeLeadValues(impactX) = lv
                                    Else
                                        frMain.crvECGView._FreezeLeadValueCount = 0
                                    End If
                                    ' A pending freeze request is used once: the flag is cleared,
                                    ' ECGFREEZE is posted through AddMessage and the current
                                    ' sample is stored at its X.
                                    If frMain.crvECGView._Freezing Then
                                        frMain.crvECGView._Freezing = False
                                        AddMessage("ECGFREEZE", "")
                                        frMain.crvECGView._FreezeLeadValues(impactX) = lv
                                    End If
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    '' Setup Draw info
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    With linePoint(0)
                                        ' Segment from the previous sample at X - 1 to this one at
                                        ' X; with transformed vertices and Rhw 1, X and Y are
                                        ' screen pixels.
                                        .X = impactX - 1
                                        .Y = pv
                                        .Z = 1.0F
                                        .Rhw = 1.0F
                                        .Color = ecgGreen.ToArgb
                                    End With
                                    With linePoint(1)
                                        .X = impactX
                                        .Y = lv
                                        .Z = 1.0F
                                        .Rhw = 1.0F
                                        .Color = ecgGreen.ToArgb
                                    End With
                                    ' The clear rectangle follows the sweep, and its height is
                                    ' read again each frame and kept at least 1.
                                    scoreArea(0).X = impactX
                                    scoreArea(0).Height = Math.Max(frMain.crvECGView.pbView.Height, 1)
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    '' Draw things
                                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                    If dxReady Then
                                        SyncLock _deviceLock
                                            With _device
                                                'Always clear the target before you begin drawing
                                                .Clear(ClearFlags.Target, blackScreen, 1.0F, 0, scoreArea)
                                                ' Begin the scene 
                                                .BeginScene()
                                                .VertexFormat = Microsoft.DirectX.Direct3D.CustomVertex.TransformedColored.Format
                                                ' Render a line and thus the primary impact line
                                                .DrawUserPrimitives(Direct3D.PrimitiveType.LineStrip, 1, linePoint)
                                                ' End the scene
                                                .EndScene()
                                                ' Skips Present while the target control is being
                                                ' disposed.
                                                If Not frMain.crvECGView.pbView.Disposing Then
                                                    ' Present this to the screen
                                                    .Present()
                                                End If
                                            End With
                                        End SyncLock
                                    End If
                                    pv = lv

                                    ' Moves 2 * EcgSampleSkip bytes, 8 by default, so every fourth
                                    ' sample is drawn. In a 42-byte packet offsets 2, 10, 18, 26
                                    ' and 34 are drawn; 42 then reaches Length - 2 = 40 and the
                                    ' packet is released.
                                    startBytePosition = startBytePosition + (2 * EcgSampleSkip)

                                    If startBytePosition >= ecgw.Length - 2 Then
                                        startBytePosition = 2
                                        ecgw = Nothing
                                    End If
                                End If
                            End If
                        End If
                        ' With no view and no Vitals object, the thread creates a Vitals; only
                        ' with a positive VPB_PORT does it also build a VPBVital on that port and
                        ' put a new cntrECGView into PWork, sized to fill it.
                        If frMain.crvECGView Is Nothing AndAlso _
                                frMain.VitalDevs Is Nothing Then
                            frMain.VitalDevs = New Vitals
                            If VPB_PORT > 0 Then
                                frMain.VitalDevs.PBVital = New IXSARA2.VPBVital
                                frMain.VitalDevs.PBVital.SerPort = VPB_PORT
                                frMain.PWork.Controls.Remove(frMain.crvECGView)
                                frMain.crvECGView = New cntrECGView(frMain.VitalDevs.PBVital)

                                frMain.PWork.Controls.Add(frMain.crvECGView)
                                frMain.crvECGView.Width = frMain.PWork.Width
                                frMain.crvECGView.Height = frMain.PWork.Height
                                frMain.UpdateButtons()
                            End If
                        End If

                        ' Ticks left until this frame is due, never negative.
                        Dim infTime As Long = Math.Max(NextDisplayTime - ts.Value, 0)


                        If infTime > 0 Then
                            Dim intTime As Integer = infTime / freqMS
                            ' Longer waits sleep for all but 2 ms and the rest is spun on the
                            ' counter for precision: 6 ms left gives a 4 ms wait and about 2 ms of
                            ' spinning, and 3 ms or less is spun entirely.
                            If intTime > 3 Then
                                Dim sleeptime As TimeSpan = TimeSpan.FromMilliseconds(intTime - 2)
                                UpdateWaitHandle.WaitOne(sleeptime)
                            End If
                            Dim itTime As Object = ts.Value
                            Do While itTime < NextDisplayTime
                                itTime = ts.Value
                            Loop
                        End If

                        ' Steps from the scheduled time rather than from now, so after a late
                        ' frame the following ones run without waiting until the schedule catches
                        ' up.
                        NextDisplayTime = NextDisplayTime + timerFreq
                    Catch ex As Exception
                        ' A failure in one pass is shown and the loop goes on with the next pass.
                        MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "")
                    End Try
                Else
                    mvarShowGraph = False
                    Exit Do
                End If
            Loop While mvarShowGraph

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' END of main loop
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


        Catch ex As Exception
            ' An exception during setup ends the loop but still reaches the cleanup below.
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "")
        Finally
        End Try
1:
        ' Clears dxReady and disposes the device under the lock, then reports completion through
        ' threadDone.
        SyncLock _deviceLock
            dxReady = False
            If Not _device Is Nothing Then _device.Dispose()
        End SyncLock
        Thread.EndThreadAffinity()
        threadDone = True
        Trace.WriteLine("Exit", "QuaviRio.DrawBarDX")
    End Sub
    ''' <summary>
    ''' Builds a windowed device on adapter 0 targeting pbView; a zero back-buffer size and
    ''' Format.Unknown let Direct3D take the window's client size and the current display format,
    ''' and Immediate presents without waiting for vertical sync.
    ''' </summary>
    Public Sub CreateDX()
        With _presentParameters
            .EnableAutoDepthStencil = False
            .BackBufferCount = 1  'No double bufferd mode
            .DeviceWindow = frMain.crvECGView.pbView
            .PresentationInterval = PresentInterval.Immediate
            .SwapEffect = SwapEffect.Discard
            .Windowed = True
            .BackBufferHeight = 0
            .BackBufferWidth = 0
            .BackBufferFormat = Format.Unknown
        End With
        Try
            If _device Is Nothing Then
                _device = New Device(0, DeviceType.Hardware, frMain.crvECGView.pbView, _
                                       CreateFlags.SoftwareVertexProcessing, _presentParameters)
            End If


            ' These handlers keep dxReady in step with the device's state.
            AddHandler _device.DeviceLost, AddressOf _device_DeviceLost
            AddHandler _device.DeviceReset, AddressOf _device_DeviceReset
            AddHandler _device.DeviceResizing, AddressOf _device_DeviceResizing
            AddHandler _device.Disposing, AddressOf _device_Disposing

            ' Presents one black frame before enabling drawing; on a failure the message is shown
            ' and dxReady is not set here.
            With _device
                .BeginScene()
                .Clear(ClearFlags.Target, Color.Black, 1.0F, 0)
                .EndScene()
                .Present()
            End With
            dxReady = True
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Try
    End Sub
    Private Sub SendData_()
        While CanWrite
            While GraphQ.Count > 0
                Dim ecgw() As Byte
                ecgw = GraphQ.Dequeue
            End While
            If CanWrite Then
                g_Drawing.Suspend()
                DrawBarThread.Suspend()
            End If
        End While
        g_Drawing = Nothing
        DrawBarThread = Nothing
    End Sub

End Class
''' <summary>
''' Counter source for frame pacing: Value in ticks and Frequency in ticks per second, from the
''' performance counter when available, otherwise Environment.TickCount with a frequency of 1000.
''' </summary>
Public Class HighResTimer

    Public Declare Function QueryPerformanceCounter Lib "Kernel32.dll" ( _
                                            ByRef count As Long) As Boolean

    Public Declare Function QueryPerformanceFrequency Lib "Kernel32.dll" ( _
                                            ByRef timerFrequency As Long) As Boolean

    Public Declare Function timeBeginPeriod Lib "winmm.dll" ( _
        ByRef period As UInt32) As UInt32

    Public Declare Function timeEndPeriod Lib "winmm.dll" ( _
        ByRef period As UInt32) As UInt32

    Dim isPerfCounterSupported As Boolean = False
    Dim timerFrequency As Long = 0

    Public Sub New()
        ' Query the high-resolution timer only if it is supported.
        ' A returned frequency of 1000 typically indicates that it is not
        ' supported and is emulated by the OS using the same value that is
        ' returned by Environment.TickCount.
        ' A return value of 0 indicates that the performance counter is
        ' not supported.
        Dim returnVal As Boolean = QueryPerformanceFrequency(Me.timerFrequency)

        If returnVal AndAlso Me.timerFrequency <> 1000 Then
            ' The performance counter is supported
            isPerfCounterSupported = True
        Else
            ' The performance counter is not supported. Use
            ' Environment.TickCount instead.
            Me.timerFrequency = 1000
        End If
    End Sub

    ''' <summary>
    ''' Ticks per second; dividing a difference of two Value readings by it gives seconds.
    ''' </summary>
    ReadOnly Property Frequency() As Long
        Get
            Return Me.timerFrequency
        End Get
    End Property

    ''' <summary>
    ''' Readings are meaningful only as differences, in the units given by Frequency.
    ''' </summary>
    ReadOnly Property Value() As Long
        Get
            Dim tickCount As Long = 0

            If isPerfCounterSupported Then
                ' Get the value here if the counter is supported.
                QueryPerformanceCounter(tickCount)
                Return CType(tickCount, Long)
            Else
                ' Otherwise, use Environment.TickCount.
                Return Environment.TickCount
            End If
        End Get
    End Property

    ''' <summary>
    ''' Times 10,000 loop passes and shows the elapsed time in tenths of a millisecond.
    ''' </summary>
    Public Sub Test()
        Dim timer As New HighResTimer

        Dim stopwatch As Long = timer.Value
        Dim i As Int32
        For i = 0 To 9999
            ' Adds and subtracts 1, leaving i unchanged, so the loop still runs exactly 10,000
            ' times.
            i += 1
            i = i - 1
        Next
        Dim stopwatch2 As Long = timer.Value
        Dim deltaStopwatch As Long = stopwatch2 - stopwatch

        'get the time in some unit ( like tenths of ms )
        Dim ms As Long = deltaStopwatch * 10000 / timer.Frequency

        ' Tenths of a millisecond are delta * 10000 / Frequency: 5,000 ticks at 10,000,000 Hz give
        ' 5.
        MessageBox.Show("Time Spent in operation (tenths of ms) " & ms.ToString & _
                            ControlChars.Lf & _
                            "Counter Value At Start: " & stopwatch.ToString & _
                            ControlChars.Lf & _
                            "Counter Value At End : " & stopwatch2.ToString & _
                            ControlChars.Lf & _
                            "Counter Frequency : " & timer.Frequency.ToString)
    End Sub

End Class
