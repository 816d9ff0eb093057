Imports QuaraFen
Imports SoConfigFile


Imports SoAudioConf
Imports System.Windows.Forms

Module mdlMain


    ''' <summary>
    ''' The crash handlers close this form only when it is not Nothing.
    ''' </summary>
    Public frMain As frmMain

End Module
