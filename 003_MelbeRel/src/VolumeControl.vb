' Changes the system volume or mute state by sending WM_APPCOMMAND messages to the frMain window's
' handle, which Windows passes on for handling.
Imports System.Runtime.InteropServices

Public Class VolumeControl

    ''' <summary>
    ''' SendMessage waits until the target window has processed the message.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" (
        ByVal hWnd As IntPtr,
        ByVal Msg As UInteger,
        ByVal wParam As IntPtr,
        ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' WM_APPCOMMAND expects the command id in the upper 16 bits of lParam.
    ''' </summary>
    Private Const WM_APPCOMMAND As UInteger = &H319UI
    Private Const APPCOMMAND_VOLUME_UP As UInteger = 10UI
    Private Const APPCOMMAND_VOLUME_DOWN As UInteger = 9UI
    Private Const APPCOMMAND_VOLUME_MUTE As UInteger = 8UI

    Public Sub Increase()
        ' 655360 is APPCOMMAND_VOLUME_UP shifted into the high word: 10 × 65536.
        SendMessage(frMain.Handle, _
                    WM_APPCOMMAND, _
                    New IntPtr(197266), _
                    New IntPtr(655360L))
    End Sub

    Public Sub Decrease()
        ' 589824 is APPCOMMAND_VOLUME_DOWN in the high word: 9 × 65536.
        SendMessage(frMain.Handle, _
                    WM_APPCOMMAND, _
                    New IntPtr(197266), _
                    New IntPtr(589824L))
    End Sub

    Public Sub ToggleMute()
        ' 524288 is APPCOMMAND_VOLUME_MUTE in the high word: 8 × 65536.
        SendMessage(frMain.Handle, _
                    WM_APPCOMMAND, _
                    New IntPtr(2100912), _
                    New IntPtr(524288L))
    End Sub

End Class
