' A WinForms user control that shows a live ECG trace from a VPBVital device, lets the user pick
' one of seven leads, colours each lead button by the device's per-lead status and starts a wave
' recording. On load, StartLocal creates an ECGGraph on the picture box handle, hands it to the
' device as ECGStream, then LeadChange checks the button that matches the device's LeadID. A
' one-second timer repaints lead status colours through StatusLoop. Checking a button runs its
' CheckedChanged handler, then LeadCheckedChanged, which writes LeadID back to the device and,
' when a network client is connected, sends an ECGLEAD command. The freeze flags _Freezing and
' _ShowingStill are turned into the freeze button's label by updateFreezeButtons.
Imports System.Math
Imports System.IO
Imports IXSARA2.VitalDevice


Public Class cntrECGView

    'VPB Leads Index
    'i,ii,iii,vl,vf,vr,v1
    Public eGraph As ECGGraph 'ecg graph
    ''' <summary>
    ''' The device this control reads lead statuses and recording state from and writes LeadID and
    ''' ECGStream to; it is set in the constructor and is needed by Load.
    ''' </summary>
    Public WithEvents PBVital As IXSARA2.VPBVital
    Private mvar_Weight As Double
    Private mvar_Spo2 As Int16
    Private mvar_HR As Int16
    Private mvar_PP As Int16
    Private mvar_BP As New NIBP(0, 0, 0, 0)
    ' Frozen lead data
    Public _FreezeImage As Image
    ''' <summary>
    ''' _FreezeLeadValueCount is reset to 0 each time a freeze is started from btnFreeze_Click.
    ''' </summary>
    Public _FreezeLeadValues() As Int16
    ''' <summary>
    ''' DrawGrid starts its vertical lines at this y and its horizontal lines at this row, so with
    ''' the value 1 the top pixel row (y = 0) gets no grid line.
    ''' </summary>
    Private yOffset As Integer = 1
    ''' <summary>
    ''' While true, updateFreezeButtons shows "Freezing..." and disables the button, and this flag
    ''' outranks _ShowingStill.
    ''' </summary>
    Public _Freezing As Boolean = False
    Public _FreezeLeadValueCount As Integer = 0

    Public Frozen As Boolean = False
    Public _ShowingStill As Boolean = False

    ''' <summary>
    ''' Holds a Boolean although typed Object; SelectLead sets it to True for its whole run and its
    ''' Finally block sets it back to False.
    ''' </summary>
    Private _InSelectLead As Object = False
    ''' <summary>
    ''' Runs on each timer tick and maps every lead's status code to its button text colour: "0"
    ''' green, "1" red, "2" rosy brown, "3" yellow, "4" orange red, and any other value black; for
    ''' example, LeadVFStatus "3" turns rbVF yellow.
    ''' </summary>
    Private Sub StatusLoop()
        ' Check lead status
        Select Case PBVital.LeadIStatus
            Case "0"
                rbI.ForeColor = Color.Green
            Case "1"
                rbI.ForeColor = Color.Red
            Case "2"
                rbI.ForeColor = Color.RosyBrown
            Case "3"
                rbI.ForeColor = Color.Yellow
            Case "4"
                rbI.ForeColor = Color.OrangeRed
            Case Else
                rbI.ForeColor = Color.Black
        End Select

        Select Case PBVital.LeadIIStatus
            Case "0"
                rbII.ForeColor = Color.Green
            Case "1"
                rbII.ForeColor = Color.Red
            Case "2"
                rbII.ForeColor = Color.RosyBrown
            Case "3"
                rbII.ForeColor = Color.Yellow
            Case "4"
                rbII.ForeColor = Color.OrangeRed
            Case Else
                rbII.ForeColor = Color.Black
        End Select

        Select Case PBVital.LeadIIIStatus
            Case "0"
                rbIII.ForeColor = Color.Green
            Case "1"
                rbIII.ForeColor = Color.Red
            Case "2"
                rbIII.ForeColor = Color.RosyBrown
            Case "3"
                rbIII.ForeColor = Color.Yellow
            Case "4"
                rbIII.ForeColor = Color.OrangeRed
            Case Else
                rbIII.ForeColor = Color.Black
        End Select

        Select Case PBVital.LeadVLStatus
            Case "0"
                rbVL.ForeColor = Color.Green
            Case "1"
                rbVL.ForeColor = Color.Red
            Case "2"
                rbVL.ForeColor = Color.RosyBrown
            Case "3"
                rbVL.ForeColor = Color.Yellow
            Case "4"
                rbVL.ForeColor = Color.OrangeRed
            Case Else
                rbVL.ForeColor = Color.Black
        End Select

        Select Case PBVital.LeadVFStatus
            Case "0"
                rbVF.ForeColor = Color.Green
            Case "1"
                rbVF.ForeColor = Color.Red
            Case "2"
                rbVF.ForeColor = Color.RosyBrown
            Case "3"
                rbVF.ForeColor = Color.Yellow
            Case "4"
                rbVF.ForeColor = Color.OrangeRed
            Case Else
                rbVF.ForeColor = Color.Black
        End Select

        Select Case PBVital.LeadVRStatus
            Case "0"
                rbVR.ForeColor = Color.Green
            Case "1"
                rbVR.ForeColor = Color.Red
            Case "2"
                rbVR.ForeColor = Color.RosyBrown
            Case "3"
                rbVR.ForeColor = Color.Yellow
            Case "4"
                rbVR.ForeColor = Color.OrangeRed
            Case Else
                rbVR.ForeColor = Color.Black
        End Select

        Select Case PBVital.LeadV1Status
            Case "0"
                rbV1.ForeColor = Color.Green
            Case "1"
                rbV1.ForeColor = Color.Red
            Case "2"
                rbV1.ForeColor = Color.RosyBrown
            Case "3"
                rbV1.ForeColor = Color.Yellow
            Case "4"
                rbV1.ForeColor = Color.OrangeRed
            Case Else
                rbV1.ForeColor = Color.Black
        End Select
    End Sub

    ''' <summary>
    ''' StartLocal runs first so eGraph and the initial lead exist before the timer begins polling.
    ''' The timer raises Tick on the UI thread, so StatusLoop can touch the buttons. The timer is
    ''' held only by its handlers, and the Disposed lambda disposes it together with the control.
    ''' </summary>
    Private Sub cntrECGView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        StartLocal()
        Dim timerGUI As New Timer()

        timerGUI.Interval = 1000
        AddHandler timerGUI.Tick, AddressOf StatusLoop
        AddHandler Me.Disposed, Sub() timerGUI.Dispose()
        timerGUI.Start()

        pbView.Enabled = True
        btnRecord.Enabled = True
        rbI.Enabled = True
        rbII.Enabled = True
        rbIII.Enabled = True
        rbVL.Enabled = True
        rbVF.Enabled = True
        rbVR.Enabled = True
        rbV1.Enabled = True
    End Sub


    ''' <summary>
    ''' PBVital must be assigned here, before Load, because StartLocal and StatusLoop read it; a
    ''' Nothing argument makes StartLocal fail on Load.
    ''' </summary>
    Sub New(ByVal PBV As IXSARA2.VPBVital)
        MyBase.New()

        InitializeComponent()
        PBVital = PBV
    End Sub

    ''' <summary>
    ''' Reading pbView.Handle forces the picture box's window handle into existence, so the graph
    ''' gets a real window. LeadChange comes last so the first lead highlight and LeadID write
    ''' happen once the stream is attached.
    ''' </summary>
    Sub StartLocal()

        eGraph = New ECGGraph(pbView.Handle)
        Me.PBVital.ECGStream = eGraph
        UpdateButtons(True)
        'Start Button Selection
        LeadChange()
    End Sub

    Sub UpdateButtons(ByVal enable As Boolean)

    End Sub

    ''' <summary>
    ''' Unchecks every lead button and then checks the given one. Unchecking raises CheckedChanged,
    ''' which the handlers ignore; checking raises it for the chosen button, so LeadCheckedChanged
    ''' runs and re-sends the lead. Any exception is swallowed, and the flag is always cleared in
    ''' Finally.
    ''' </summary>
    Private Sub SelectLead(ByVal leadButton As System.Windows.Forms.RadioButton)
        _InSelectLead = True

        Try
            ' Clear all buttons on panel.
            rbI.BackColor = System.Drawing.SystemColors.Control
            rbII.BackColor = System.Drawing.SystemColors.Control
            rbIII.BackColor = System.Drawing.SystemColors.Control
            rbVL.BackColor = System.Drawing.SystemColors.Control
            rbVF.BackColor = System.Drawing.SystemColors.Control
            rbVR.BackColor = System.Drawing.SystemColors.Control
            rbV1.BackColor = System.Drawing.SystemColors.Control

            ' Http button to shine on mouse over.
            rbI.UseVisualStyleBackColor = True
            rbII.UseVisualStyleBackColor = True
            rbIII.UseVisualStyleBackColor = True
            rbVL.UseVisualStyleBackColor = True
            rbVF.UseVisualStyleBackColor = True
            rbVR.UseVisualStyleBackColor = True
            rbV1.UseVisualStyleBackColor = True

            ' Clear radio buttons.
            rbI.Checked = False
            rbII.Checked = False
            rbIII.Checked = False
            rbVL.Checked = False
            rbVF.Checked = False
            rbVR.Checked = False
            rbV1.Checked = False

            ' Select radio button.
            leadButton.BackColor = Color.LightBlue
            ' This assignment fires the button's CheckedChanged handler, which resets the colours
            ' again and sets BackColor from the lead id.
            leadButton.Checked = True
        Catch
        Finally
            _InSelectLead = False
        End Try
    End Sub

    ''' <summary>
    ''' Lead ids "10" to "16" map to I, II, III, VL, VF, VR and V1, in the same order as the VPB
    ''' lead index comment at the top.
    ''' </summary>
    Private Sub LeadCheckedChanged(ByVal leadName As String, ByVal leadId As String)
        ' Clear all buttons on panel.
        rbI.BackColor = System.Drawing.SystemColors.Control
        rbII.BackColor = System.Drawing.SystemColors.Control
        rbIII.BackColor = System.Drawing.SystemColors.Control
        rbVL.BackColor = System.Drawing.SystemColors.Control
        rbVF.BackColor = System.Drawing.SystemColors.Control
        rbVR.BackColor = System.Drawing.SystemColors.Control
        rbV1.BackColor = System.Drawing.SystemColors.Control

        ' Http button to shine on mouse over.
        rbI.UseVisualStyleBackColor = True
        rbII.UseVisualStyleBackColor = True
        rbIII.UseVisualStyleBackColor = True
        rbVL.UseVisualStyleBackColor = True
        rbVF.UseVisualStyleBackColor = True
        rbVR.UseVisualStyleBackColor = True
        rbV1.UseVisualStyleBackColor = True

        ' The device gets the new lead before the highlight and the network command, so a failed
        ' send still leaves the local lead changed.
        PBVital.LeadID = leadId

        ' There is no Case Else, so an id outside "10" to "16" leaves every button without the
        ' highlight.
        Select Case leadId
            Case "10"
                rbI.BackColor = Color.LightBlue
            Case "11"
                rbII.BackColor = Color.LightBlue
            Case "12"
                rbIII.BackColor = Color.LightBlue
            Case "13"
                rbVL.BackColor = Color.LightBlue
            Case "14"
                rbVF.BackColor = Color.LightBlue
            Case "15"
                rbVR.BackColor = Color.LightBlue
            Case "16"
                rbV1.BackColor = Color.LightBlue
        End Select

        ' When there is no client or it is not connected, the lead change stays local and nothing
        ' is queued.
        If Net_Client IsNot Nothing Then
            If Net_Client.IsConnected Then
                Net_Client.SendCommand("ECGLEAD", leadId, Nothing)
            End If
        End If

    End Sub

    Private Sub rbI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbI.CheckedChanged
        ' Only the newly checked button acts. The button losing its check also raises
        ' CheckedChanged, and without this test it would overwrite LeadID.
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            LeadCheckedChanged("I", "10")
        End If
    End Sub

    Private Sub rbII_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbII.CheckedChanged
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            LeadCheckedChanged("II", "11")
        End If
    End Sub

    Private Sub rbIII_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIII.CheckedChanged
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            LeadCheckedChanged("III", "12")
        End If
    End Sub

    Private Sub rbVL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVL.CheckedChanged
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            LeadCheckedChanged("VL", "13")
        End If
    End Sub

    Private Sub rbVF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVF.CheckedChanged
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            LeadCheckedChanged("VF", "14")
        End If
    End Sub

    Private Sub rbVR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVR.CheckedChanged
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            LeadCheckedChanged("VR", "15")
        End If
    End Sub

    Private Sub rbV1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbV1.CheckedChanged
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            LeadCheckedChanged("V1", "16")
        End If

    End Sub

    ''' <summary>
    ''' Matches the device's current LeadID to a button, and any unknown value falls back to lead
    ''' II. Example: LeadID "13" selects rbVL, whose handler calls LeadCheckedChanged("VL", "13")
    ''' and writes "13" back.
    ''' </summary>
    Public Sub LeadChange()
        Select Case PBVital.LeadID
            Case "10"
                SelectLead(rbI)
            Case "11"
                SelectLead(rbII)
            Case "12"
                SelectLead(rbIII)
            Case "13"
                SelectLead(rbVL)
            Case "14"
                SelectLead(rbVF)
            Case "15"
                SelectLead(rbVR)
            Case "16"
                SelectLead(rbV1)
            Case Else
                SelectLead(rbII)
        End Select
    End Sub

    ''' <summary>
    ''' Uses frMain.VitalDevs.PBVital to begin recording. A second click while BRecording_Wave is
    ''' True returns at once, and an earlier RecordStream is closed before a new MemoryStream takes
    ''' its place.
    ''' </summary>
    Private Sub btnRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecord.Click
        'Start Recording ECG Wave

        If Not frMain.VitalDevs.PBVital Is Nothing Then
            Dim PBV As IXSARA2.VPBVital = frMain.VitalDevs.PBVital

            If PBV.BRecording_Wave = True Then Exit Sub

            If Not PBV.RecordStream Is Nothing Then
                PBV.RecordStream.Close()
            End If

            Dim ms As New MemoryStream

            PBV.RecordStream = ms
            PBV.BRecording_Wave = True

            ' Recording is driven by frMain's TimerWaveRecord, not by this control.
            frMain.TimerWaveRecord.Enabled = True

            'Sending Start Record
            If Not Net_Client Is Nothing Then
                If Net_Client.IsConnected Then

                    ' The payload nests the command in two ECG tags and is encoded with the system
                    ' default code page.
                    Dim strStrRecSyst As String = "<ECG><ECG>" & "STARTRECG" & "</ECG></ECG>"

                    Net_Client.SendCommand("SENDVITALS", "", System.Text.Encoding.Default.GetBytes(strStrRecSyst))
                End If
            End If


            btnRecord.BackColor = Color.FromArgb(255, 128, 128)
            ' Stays in this handler and pumps messages until BRecording_Wave turns False, so the
            ' UI keeps responding while the button stays pink. The test reads this control's
            ' PBVital field, so recording has to end through that object for the loop to exit.
            Do Until PBVital.BRecording_Wave = False
                Application.DoEvents()
            Loop
            btnRecord.BackColor = System.Drawing.SystemColors.Control
            btnRecord.UseVisualStyleBackColor = True
        End If
    End Sub

    Public Sub DrawScale()
        Dim bgColor As Brush = New SolidBrush(Color.OldLace)
        Dim gridColor As Pen = New Pen(Color.LightCoral)
        Dim scaleColor As Pen = New Pen(Color.Red)

        Try
            ' Draw the background and grid image.
            Dim imgECG As Image = New Bitmap(pbView.Width, pbView.Height)
            Dim g As Graphics = System.Drawing.Graphics.FromImage(imgECG)

            ' Draw background.
            Using blackBrush As New SolidBrush(Color.Black)
                g.FillRectangle(blackBrush, 0, 0, imgECG.Width, imgECG.Height)
            End Using


            ' Draw grid.
            Dim j As Int16
            ' The Int16 counter limits this loop to widths up to 32767 px. Wider images would
            ' overflow it.
            For j = 0 To imgECG.Width Step 5
                g.DrawLine(gridColor, j, imgECG.Height - 13, j, imgECG.Height)
            Next

            ' Draw horizontal scale
            g.DrawLine(scaleColor, 0, imgECG.Height - 10, imgECG.Width, imgECG.Height - 10)

            For j = 0 To imgECG.Width Step 25
                g.DrawLine(scaleColor, j, imgECG.Height - 15, j, imgECG.Height)
            Next


            ' Dispose of pens and brushes.
            bgColor.Dispose()
            gridColor.Dispose()
            scaleColor.Dispose()
            g.Dispose()

            ' Set new image.
            If Not (pbView.BackgroundImage Is Nothing) Then pbView.BackgroundImage.Dispose()
            pbView.BackgroundImage = imgECG


        Catch excpt As Exception

            Trace.Write("Error Source " & excpt.Source & vbCrLf & excpt.Message)

        End Try
    End Sub


    ''' <summary>
    ''' Priority is Freezing, then ShowingStill, then idle, so only one label applies even when both
    ''' flags are set.
    ''' </summary>
    Public Sub updateFreezeButtons()
        If _Freezing = True Then
            btnFreeze.Text = "Freezing..."
            btnFreeze.Enabled = False
        ElseIf _ShowingStill Then
            btnFreeze.Text = "Unfreeze ECG"
            btnFreeze.Enabled = True
        Else
            btnFreeze.Text = "Freeze ECG"
            btnFreeze.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Works as a toggle. If a still is shown, it clears it and redraws the scale background;
    ''' otherwise it starts a freeze with a zero value count. Exceptions are shown in a message box
    ''' and not rethrown.
    ''' </summary>
    Private Sub btnFreeze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreeze.Click
        Try
            If _ShowingStill Then
                _ShowingStill = False
                DrawScale()
                updateFreezeButtons()
            Else

                _FreezeLeadValueCount = 0
                _Freezing = True
                updateFreezeButtons()

            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Try
    End Sub
    'Offset is erased top point grap
    Public Sub DrawGrid(ByVal imgECG As Image)
        ' The ByVal parameter is reassigned to a new bitmap at once, so the grid reaches the
        ' caller only through pbView.BackgroundImage. The grid is a white fill with light lines
        ' every 5 px and red lines every 25 px; for height 200 and yOffset 1, red horizontal lines
        ' fall at 1, 26 … 176.
        Dim bgColor As Brush = New SolidBrush(Color.OldLace)
        Dim gridColor As Pen = New Pen(Color.LightCoral)
        Dim scaleColor As Pen = New Pen(Color.Red)

        Try
            ' Draw the background and grid image.
            imgECG = New Bitmap(pbView.Width, pbView.Height)
            Dim g As Graphics = System.Drawing.Graphics.FromImage(imgECG)

            ' Draw background.
            Using whiteBrush As New SolidBrush(Color.White)
                g.FillRectangle(whiteBrush, 0, 0, imgECG.Width, imgECG.Height)
            End Using


            ' Draw grid.
            Dim i, j As Int16
            For i = 0 To imgECG.Width Step 5
                g.DrawLine(gridColor, i, yOffset, i, imgECG.Height)
            Next
            'Draw yOffset for avoid show first point (bug draw point 0)
            For j = yOffset To imgECG.Height Step 5
                g.DrawLine(gridColor, 0, j, imgECG.Width, j)

            Next
            For i = 0 To imgECG.Width Step 25
                g.DrawLine(scaleColor, i, yOffset, i, imgECG.Height)
            Next
            'Draw yOffset for avoid show first point (bug draw point 0)
            For j = yOffset To imgECG.Height Step 25
                g.DrawLine(scaleColor, 0, j, imgECG.Width, j)
            Next

            ' Dispose of pens and brushes.
            bgColor.Dispose()
            gridColor.Dispose()
            scaleColor.Dispose()
            g.Dispose()

            ' Set new image.
            If Not (pbView.BackgroundImage Is Nothing) Then pbView.BackgroundImage.Dispose()
            pbView.BackgroundImage = imgECG


        Catch excpt As Exception

            Trace.Write("Error Source " & excpt.Source & vbCrLf & excpt.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Draws Data as a polyline across the full width of Img, with each value used directly as a y
    ''' pixel (0 is the top edge). The loop runs from 0 to Img.Width inclusive, so Data needs at
    ''' least Width + 1 elements, or Data(i) throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub DrawGraph(ByVal Img As Image, ByVal Data() As Int16)
        Dim i As Integer = 0
        Dim curVal As Integer = 0
        Dim LastVal As Integer = 0
        Dim gr As Graphics = Graphics.FromImage(Img)
        Dim tracePen As Pen = New Pen(Color.Black)
        Dim textBrush As Brush = New SolidBrush(Color.Black)
        Dim textFont As Font = New Font("Arial", 12)

        For i = 0 To Img.Width Step 1
            ' Draw Trace.
            curVal = Data(i)
            ' LastVal starts at 0, so the first segment runs from (-1, 0) to (0, Data(0)).
            gr.DrawLine(tracePen, i - 1, LastVal, i, curVal)
            LastVal = curVal
        Next
        ' The label sits 50 px from the left edge and 50 px above the bottom edge of the image.
        gr.DrawString("Speed 25 mm/sec", textFont, textBrush, 50, Img.Height - 50)

        tracePen.Dispose()
        textBrush.Dispose()
        textFont.Dispose()
        gr.Dispose()
    End Sub
End Class
