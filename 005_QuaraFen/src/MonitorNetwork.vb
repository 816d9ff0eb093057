''' <summary>The network monitor window NetManager shows: each second, the byte rates it samples
''' per interface.</summary>
Public Class MonitorNetwork
    Inherits Form

    ''' <summary>
    ''' A Windows Forms timer, so each Tick runs ShowFigures on the window's own thread every 1000
    ''' ms.
    ''' </summary>
    Private WithEvents _Timer As New Timer With {.Interval = 1000}
    Private _Figures As New Label With {.Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}

    Public Sub New()
        Text = "Network monitor"
        ClientSize = New Size(620, 220)
        Controls.Add(_Figures)
        ShowFigures()
        _Timer.Start()
    End Sub

    Private Sub ShowFigures() Handles _Timer.Tick
        ' Header and rows share widths: the name is left-aligned in 14 characters, each figure
        ' right-aligned in 12 with no decimals.
        Dim lines As String = String.Format("{0,-14}{1,12}{2,12}{3,12}{4,12}{5,12}", "interface", "send B/s", "recv B/s", "peak send", "peak recv", "tested") & vbCrLf
        For Each s As NetManager.InterfaceStatistics In NetManager.Instance.Statistics.Interfaces.Values.ToList()
            lines &= String.Format("{0,-14}{1,12:F0}{2,12:F0}{3,12:F0}{4,12:F0}{5,12:F0}", s.Name, s.SendBytesPerSecond, s.ReceiveBytesPerSecond, s.PeakSendBytesPerSecond, s.PeakReceiveBytesPerSecond, s.MeasuredSendBytesPerSecond) & vbCrLf
        Next
        _Figures.Text = lines
    End Sub

    Private Sub MonitorNetwork_FormClosed() Handles Me.FormClosed
        ' Stops the ticks once the window has closed.
        _Timer.Dispose()
    End Sub
End Class
