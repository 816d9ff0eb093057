' Streams ECG data that arrives as byte chunks to a network connection and also draws it live as a
' sweeping trace with Direct3D. Write copies each chunk into two bounded queues. A background send
' thread drains one queue and passes its chunks to the network client, while a drawing thread
' drains the other and plots one sample per timed tick into the form's picture box. The
' constructors start both threads and request upload bandwidth. Close gives that bandwidth back,
' wakes the send thread so it can exit, and clears the flag that ends the drawing loop, after
' which the drawing thread disposes the device. Device events switch a ready flag that gates every
' draw.
Imports System.IO
Imports System.IO.Path
Imports System.Io.FileStream
Imports System.Threading

''' <summary>
''' Write-only stream: data enters only through Write, and CanRead and CanSeek are always False.
''' </summary>
Public Class ECGStream
    Inherits Stream

    ''' <summary>
    ''' True from construction until Close, and read through CanWrite. The send loop runs only while
    ''' it stays True.
    ''' </summary>
    Dim mvar_CanWrite As Boolean
    Dim g_SendData As Thread
    ''' <summary>
    ''' Chunks waiting to be sent by SendData, guarded by SyncLock on the queue itself. Write clears
    ''' it once it holds more than 10 items, so a stalled connection drops the backlog instead of
    ''' growing without limit.
    ''' </summary>
    Dim Q As Queue
    Public _NetClient As QuaraFen.NetClient

    Dim g_Drawing As Thread
    ''' <summary>
    ''' Chunks waiting to be drawn by DrawbarDX, guarded by GraphQLock and capped the same way as Q.
    ''' </summary>
    Dim GraphQ As Queue
    Dim mvar_Hwnd As IntPtr
    Dim sw As Stopwatch = Nothing
    ''' <summary>
    ''' Signalled by Write on each new chunk and by Close, so SendData sleeps between bursts instead
    ''' of polling.
    ''' </summary>
    Dim _SendNextDataWaitHandle As AutoResetEvent
    ''' <summary>
    ''' Keeps the DrawbarDX loop running. Close clears it, and DrawbarDX clears it itself when the
    ''' form is closing.
    ''' </summary>
    Private mvarShowGraph As Boolean
    Private DrawBarThread As Threading.Thread
    Private _device As Microsoft.DirectX.Direct3D.Device = Nothing
    Private _presentParameters As New Microsoft.DirectX.Direct3D.PresentParameters
    ''' <summary>
    ''' Gates drawing in DrawbarDX. CreateDX and the reset and resizing handlers set it, while
    ''' device lost, disposing and the end of the draw loop clear it.
    ''' </summary>
    Private dxReady As Boolean = False
    ''' <summary>
    ''' Serializes every use of _device between the drawing thread and the device event handlers.
    ''' </summary>
    Public _deviceLock As New Object
    ''' <summary>
    ''' Only every fourth 16-bit sample is drawn, so the 500 used in DrawbarDX gives 500 / 4 = 125
    ''' drawn points per second.
    ''' </summary>
    Private EcgSampleSkip As Short = 4
    Private ScaleCount As Short = 0
    Public GraphQLock As New Object

    Public Declare Function GetCurrentThreadId Lib "kernel32.dll" () As Integer
    Public Declare Function GetCurrentProcessorNumber Lib "kernel32.dll" () As Integer

    ''' <summary>
    ''' Finds the OS thread object for the calling thread by matching the kernel thread id, so that
    ''' a processor affinity can be set on it. Returns Nothing if there is no match.
    ''' </summary>
    Private Function CurrentThread() As ProcessThread
        Dim CurId = GetCurrentThreadId()
        For Each Thread As ProcessThread In Process.GetCurrentProcess.Threads
            If Thread IsNot Nothing AndAlso Thread.Id = CurId Then Return Thread
        Next
        Return Nothing
    End Function

    Public Overrides ReadOnly Property CanRead() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanSeek() As Boolean
        Get
            Return False
        End Get
    End Property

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
        Set(ByVal value As Long)

        End Set
    End Property

    Public Overrides Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer

    End Function

    Public Overrides Function Seek(ByVal offset As Long, ByVal origin As System.IO.SeekOrigin) As Long

    End Function

    Public Overrides Sub SetLength(ByVal value As Long)

    End Sub

    ''' <summary>
    ''' The chunk is copied out of the caller's buffer, so the caller may reuse it. The same copy is
    ''' queued for both sending and drawing. Exceptions are only traced, so a failed write never
    ''' reaches the caller.
    ''' </summary>
    Public Overloads Overrides Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        Try
            Dim bytes() As Byte = Nothing
            ReDim bytes(count - 1)
            Array.Copy(buffer, offset, bytes, 0, count)
            SyncLock Q
                If Q.Count > 10 Then Q.Clear()
                Q.Enqueue(bytes)
            End SyncLock
            SyncLock GraphQLock
                If GraphQ.Count > 10 Then GraphQ.Clear()
                GraphQ.Enqueue(bytes)
            End SyncLock
            ' Wakes SendData only if its thread exists, since the wait handle is used only by that
            ' loop.
            If g_SendData IsNot Nothing Then
                If _SendNextDataWaitHandle IsNot Nothing Then _SendNextDataWaitHandle.Set()
            End If
            If g_Drawing IsNot Nothing Then
                If g_Drawing.ThreadState = Threading.ThreadState.Suspended Then g_Drawing.Resume()
            End If
            If DrawBarThread IsNot Nothing Then
                If DrawBarThread.ThreadState = Threading.ThreadState.Suspended Then DrawBarThread.Resume()
            End If
        Catch ex As Exception
            Trace.Write(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' wasWritable makes a second Close skip the bandwidth decrement, keeping it paired with the
    ''' single += 1000 done in the constructor.
    ''' </summary>
    Public Overrides Sub Close()
        Dim wasWritable As Boolean = mvar_CanWrite
        mvar_CanWrite = False
        ' Ends the drawing loop too.
        mvarShowGraph = False
        ' The signal lets SendData leave its WaitOne, re-check CanWrite and exit. SendData copies
        ' the handle before waiting, because the next line clears this field.
        If g_SendData IsNot Nothing Then _SendNextDataWaitHandle.Set()
        If wasWritable AndAlso _NetClient IsNot Nothing Then _NetClient.RequestedUploadBandwidth -= 1000
        _SendNextDataWaitHandle = Nothing
    End Sub

    ''' <summary>
    ''' Stops DrawbarDX from drawing until a reset makes the device usable again.
    ''' </summary>
    Private Sub _device_DeviceLost(ByVal sender As Object, ByVal e As System.EventArgs)
        dxReady = False
    End Sub

    ''' <summary>
    ''' After a reset the surface is cleared to black and presented once before drawing resumes. Old
    ''' trace columns are not redrawn, so the sweep continues over a blank view.
    ''' </summary>
    Private Sub _device_DeviceReset(ByVal sender As Object, ByVal e As System.EventArgs)
        SyncLock _deviceLock
            With _device
                .BeginScene()
                .Clear(Microsoft.DirectX.Direct3D.ClearFlags.Target, System.Drawing.Color.Black, 1.0F, 0)
                .EndScene()
                .Present()
            End With
        End SyncLock
        dxReady = True

    End Sub

    Private Sub _device_DeviceResizing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        SyncLock _deviceLock
            With _device
                .BeginScene()
                .Clear(Microsoft.DirectX.Direct3D.ClearFlags.Target, System.Drawing.Color.Black, 1.0F, 0)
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
    ''' Runs on its own thread. Each tick it takes at most one sample and draws it as a one-pixel
    ''' column of the sweeping trace, then waits until the next tick. With 125 points per second
    ''' this is one tick every 8 ms.
    ''' </summary>
    Private Sub DrawbarDX()
        Trace.WriteLine("Enter", "GalroBexDoctor.DrawBarDX")
        ' With EcgSampleSkip = 4 this gives 500 / 4 = 125 samples per second.
        Dim NumPerSec As Long = 500 / EcgSampleSkip
        Try
            Try
                Dim Vertices(1) As Microsoft.DirectX.Direct3D.CustomVertex.TransformedColored
                Dim rects(0) As Rectangle
                rects(0).Height = frMain.crvECGView.pbView.Height
                rects(0).Width = 1
                rects(0).Y = 0
                rects(0).X = 0
                Dim ecgY As Integer = 0
                Dim lastY As Integer = 0
                Dim Bytes() As Byte = Nothing
                Dim i As Integer = 0
                ' Sample reading starts at byte 2 of each chunk, so the first two bytes are never
                ' drawn.
                Dim index As Integer = 2
                Dim bgColor As Color = Color.Black
                Dim wavecolor As Color = Color.LightGreen
                ' Thread affinity ties the managed thread to its current OS thread, so the
                ' processor mask set on the ProcessThread keeps applying to this loop. Mask 1
                ' allows only the first processor.
                Thread.BeginThreadAffinity()
                Dim pThread As ProcessThread = CurrentThread()
                Dim affinityMask As New IntPtr(1)
                If pThread IsNot Nothing Then pThread.ProcessorAffinity = affinityMask

                Dim ht As New HighResTimer
                ' Timer ticks per drawn sample. For example, with a Frequency of 10,000,000 this
                ' is 80,000 ticks, which is 8 ms.
                Dim sampleDelay = ht.Frequency / NumPerSec
                Dim resolutionPerMillisecond = ht.Frequency / 1000
                Dim nextCallTime As Long = ht.Value + sampleDelay

                Dim waiter As New AutoResetEvent(False)
                Do
                    If frMain.isClosing = False Then
                        Try
                            ' A chunk is drawn over many ticks. A new one is taken from GraphQ
                            ' only after the previous one is used up.
                            If Bytes Is Nothing Then
                                SyncLock GraphQLock
                                    If GraphQ.Count > 0 Then Bytes = GraphQ.Dequeue
                                End SyncLock
                            End If
                            If Bytes IsNot Nothing AndAlso Bytes.Length > 0 AndAlso frMain.crvECGView._ShowingStill = False Then
                                i += 1
                                ' When the x position passes the picture box width it wraps back
                                ' to 1, which produces the sweeping display.
                                If i > frMain.crvECGView.pbView.Width Then
                                    i = 1
                                End If
                                ' Reads a little-endian signed 16-bit sample. For example, bytes 0
                                ' then 255 give 65280, which becomes -256. Multiplied by -0.25
                                ' that is 64, and added to half of a 200-pixel height it is
                                ' plotted at y = 164. The negative scale makes larger values draw
                                ' higher.
                                ecgY = Bytes(index + 1) * 256 + Bytes(index)
                                If ecgY > 32767 Then
                                    ecgY -= 65536
                                End If
                                ecgY = ecgY * -0.25
                                ecgY = ecgY + frMain.crvECGView.pbView.Height / 2
                                ' Records the current column's y value for the view's freeze
                                ' feature. The array has width + 2 slots, so index i (1 to width)
                                ' fits, and the counter resets once it passes the width.
                                If frMain.crvECGView._FreezeLeadValueCount <= frMain.crvECGView.pbView.Width Then
                                    frMain.crvECGView._FreezeLeadValueCount += 1
                                    If frMain.crvECGView._FreezeLeadValues Is Nothing Then ReDim frMain.crvECGView._FreezeLeadValues(frMain.crvECGView.pbView.Width + 1)
                                    frMain.crvECGView._FreezeLeadValues(i) = ecgY
                                Else
                                    frMain.crvECGView._FreezeLeadValueCount = 0
                                End If
                                ' When a freeze is requested, the flag is cleared and an ECGFREEZE
                                ' message is posted exactly once.
                                If frMain.crvECGView._Freezing Then
                                    frMain.crvECGView._Freezing = False
                                    AddMessage("ECGFREEZE", "")
                                    frMain.crvECGView._FreezeLeadValues(i) = ecgY
                                End If


                                'keep old posted life draw in case the picturebox cant get the paint message to draw
                                With Vertices(0)
                                    .X = i - 1
                                    .Y = lastY
                                    .Z = 1
                                    .Rhw = 1
                                    .Color = wavecolor.ToArgb
                                End With
                                With Vertices(1)
                                    .X = i
                                    .Y = ecgY
                                    .Z = 1
                                    .Rhw = 1
                                    .Color = wavecolor.ToArgb
                                End With
                                ' Clearing this one-pixel-wide column to the background before
                                ' drawing erases the trace from the previous sweep at that x
                                ' position.
                                rects(0).X = i
                                rects(0).Height = Math.Max(frMain.crvECGView.pbView.Height, 1)

                                If dxReady Then
                                    SyncLock _deviceLock
                                        With _device
                                            .Clear(Microsoft.DirectX.Direct3D.ClearFlags.Target, bgColor, 1.0F, 0, rects)
                                            .BeginScene()
                                            .VertexFormat = Microsoft.DirectX.Direct3D.VertexFormats.Transformed Or Microsoft.DirectX.Direct3D.VertexFormats.Diffuse
                                            ' Draws one line segment from the previous column's y
                                            ' value to the current one.
                                            .DrawUserPrimitives(Microsoft.DirectX.Direct3D.PrimitiveType.LineStrip, 1, Vertices)
                                            .EndScene()
                                            If frMain.crvECGView.pbView.Disposing = False Then .Present()
                                        End With
                                    End SyncLock
                                End If
                                lastY = ecgY
                                ' Moves ahead 4 samples (8 bytes). For example, with a 1002-byte
                                ' chunk the index goes 2, 10, 18 and so on, and the chunk is
                                ' released once the index reaches 1000 or more.
                                index += 2 * EcgSampleSkip
                                If index >= Bytes.Length - 2 Then
                                    index = 2

                                    Bytes = Nothing
                                End If
                            End If
                            ' Waiting is done even when there was no data, so the timing grid
                            ' keeps running. Because nextCallTime always moves forward by a fixed
                            ' step, a late tick gets a wait of 0 and the loop catches up.
                            Dim waitTime As Long = Math.Max(nextCallTime - ht.Value, 0)
                            If waitTime > 0 Then
                                Dim ms As Integer = waitTime / (resolutionPerMillisecond)
                                ' For waits longer than 3 ms it first sleeps on an event that is
                                ' never signalled, used as a timed sleep, and wakes 2 ms early. It
                                ' then busy-waits on the timer for the rest, which gives precision
                                ' below one millisecond.
                                If ms > 3 Then
                                    Dim ct As TimeSpan = TimeSpan.FromMilliseconds(ms - 2) 'wait until -2 msec before next time
                                    waiter.WaitOne(ct)
                                End If
                                While ht.Value < nextCallTime
                                End While
                            End If
                            nextCallTime = nextCallTime + sampleDelay
                        Catch ex As Exception
                            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, frMain.crvECGView.pbView.Text)
                        End Try
                    Else
                        mvarShowGraph = False

                    End If
                Loop While mvarShowGraph
                ' Once the loop ends this thread owns the device's teardown, and it clears dxReady
                ' under the lock so that no event handler uses the disposed device.
                waiter.Close()
                SyncLock _deviceLock
                    dxReady = False
                    If _device IsNot Nothing Then _device.Dispose()
                    _device = Nothing
                End SyncLock

            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Exclamation, frMain.crvECGView.pbView.Text)

            End Try
        Finally

        End Try
        Thread.EndThreadAffinity()
        Trace.WriteLine("Exit", "GalroBexDoctor.DrawBarDX")
    End Sub

    ''' <summary>
    ''' A back buffer of width and height 0 with an Unknown format in windowed mode takes its size
    ''' and format from the picture box. Immediate presentation does not wait for vertical sync, so
    ''' each column appears as soon as it is drawn.
    ''' </summary>
    Public Sub CreateDX()
        With _presentParameters
            .EnableAutoDepthStencil = False
            .BackBufferCount = 1
            .DeviceWindow = frMain.crvECGView.pbView
            .PresentationInterval = Microsoft.DirectX.Direct3D.PresentInterval.Immediate
            .SwapEffect = Microsoft.DirectX.Direct3D.SwapEffect.Discard
            .Windowed = True
            .BackBufferHeight = 0
            .BackBufferWidth = 0
            .BackBufferFormat = Microsoft.DirectX.Direct3D.Format.Unknown
        End With
        Try
            If _device Is Nothing Then _device = New Microsoft.DirectX.Direct3D.Device(0, Microsoft.DirectX.Direct3D.DeviceType.Hardware, frMain.crvECGView.pbView, Microsoft.DirectX.Direct3D.CreateFlags.SoftwareVertexProcessing, New Microsoft.DirectX.Direct3D.PresentParameters() {_presentParameters})
            AddHandler _device.DeviceLost, New EventHandler(AddressOf _device_DeviceLost)
            AddHandler _device.DeviceReset, New EventHandler(AddressOf _device_DeviceReset)
            AddHandler _device.DeviceResizing, New System.ComponentModel.CancelEventHandler(AddressOf _device_DeviceResizing)
            AddHandler _device.Disposing, New EventHandler(AddressOf _device_Disposing)
            With _device
                .BeginScene()
                .Clear(Microsoft.DirectX.Direct3D.ClearFlags.Target, Color.Black, 1.0F, 0)
                .EndScene()
                .Present()
            End With
            ' Set only after the first clear and present succeed. The drawing thread may already
            ' be running and simply skips drawing until this flag is set.
            dxReady = True
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Try

    End Sub

    ''' <summary>
    ''' The drawing thread is started before CreateDX, and it relies on dxReady to skip drawing
    ''' until the device exists. Exceptions are only traced, so a partly built stream can be
    ''' returned.
    ''' </summary>
    Public Sub New(ByVal netClient As QuaraFen.NetClient, ByVal hwnd As IntPtr)
        Try

            Q = New Queue()

            mvar_CanWrite = True
            _NetClient = netClient
            _SendNextDataWaitHandle = New AutoResetEvent(False)
            GraphQ = New Queue()
            mvar_Hwnd = hwnd


            If frMain.crvECGView IsNot Nothing Then
                mvarShowGraph = True
                DrawBarThread = New Threading.Thread(AddressOf DrawbarDX)
                DrawBarThread.Name = "DrawBarDX"
                DrawBarThread.Start()
                If _device Is Nothing Then
                    CreateDX()

                End If
            End If

            ' Matched by the -1000 in Close.
            _NetClient.RequestedUploadBandwidth += 1000

            If g_SendData Is Nothing Then
                g_SendData = New Thread(AddressOf SendData)
                g_SendData.Name = "SendData"
                g_SendData.Start()
            End If
        Catch ex As Exception
            Trace.Write(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Identical to the other constructor except that no window handle is stored.
    ''' </summary>
    Public Sub New(ByVal netClient As QuaraFen.NetClient)
        Try

            Q = New Queue()

            mvar_CanWrite = True
            _NetClient = netClient
            _SendNextDataWaitHandle = New AutoResetEvent(False)
            GraphQ = New Queue()


            If frMain.crvECGView IsNot Nothing Then
                mvarShowGraph = True
                DrawBarThread = New Threading.Thread(AddressOf DrawbarDX)
                DrawBarThread.Name = "DrawBarDX"
                DrawBarThread.Start()
                If _device Is Nothing Then
                    CreateDX()

                End If
            End If

            _NetClient.RequestedUploadBandwidth += 1000

            If g_SendData Is Nothing Then
                g_SendData = New Thread(AddressOf SendData)
                g_SendData.Name = "SendData"
                g_SendData.Start()
            End If
        Catch ex As Exception
            Trace.Write(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Drains Q while the client is connected, sending each chunk as an ECGSTREAM command. It then
    ''' blocks until Write or Close signals. While disconnected, chunks stay in Q, which Write caps.
    ''' </summary>
    Private Sub SendData()
        SetCurrentThreadCulture()
        While CanWrite
            Try
                While Q.Count > 0 AndAlso _NetClient IsNot Nothing AndAlso _NetClient.IsConnected
                    Dim Bytes As Byte() = Nothing
                    SyncLock Q
                        If Q.Count > 0 Then Bytes = Q.Dequeue
                    End SyncLock
                    If Bytes IsNot Nothing Then
                        _NetClient.SendCommand("ECGSTREAM", "", Bytes)
                    End If
                End While
                If CanWrite = False Then Exit While
            Catch ex As Exception
                Trace.Write(ex.ToString)
            Finally
                ' The handle is copied to a local because Close can set the field to Nothing at
                ' any time. With a Nothing handle the loop re-checks CanWrite immediately.
                Dim waitHandle As AutoResetEvent = _SendNextDataWaitHandle
                If waitHandle IsNot Nothing Then waitHandle.WaitOne()
            End Try

        End While
        ' Clearing the reference lets Write stop signalling once this loop has exited.
        g_SendData = Nothing
    End Sub
End Class
