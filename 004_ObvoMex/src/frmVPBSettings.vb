' A settings form for a home unit's ECG and NIBP options that keeps no state of its own. Each
' property reads or writes one "homeUnit/..." integer key on the shared ConfigFile.Instance(). On
' Load, the stored codes are mapped to radio buttons and to the pressure trackbar. Each
' CheckedChanged or Scroll handler then writes its code back through the matching property. Save
' is called only from the close button. The codes are small integers whose meaning is fixed only
' by how Load and the handlers pair them with buttons.
Imports System.Windows.Forms
Imports SoConfigFile

Public Class frmVPBSettings

    ''' <summary>
    ''' Saves the whole configuration and then closes. Every choice has already been pushed into the
    ''' ConfigFile instance by the handlers, so nothing is read from the controls here.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim ConfigFile As ConfigFile = ConfigFile.Instance()
        ConfigFile.Save(Nothing)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Notch Filter Type
    ''' </summary>
    Public Property ECG_NF() As Short
        Get
            ' The getter returns this starting value if anything in the Try throws. Here it is 0,
            ' but 1 is passed to GetInteger, so a thrown exception and a normal read can yield
            ' different codes.
            Dim ecgNF As Short = 0
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ' CShort throws OverflowException for a value outside -32768 to 32767, such as a
                ' stored 40000. The empty Catch swallows it, and the getter returns the local 0.
                ecgNF = CShort(ConfigFile.GetInteger("homeUnit/ecg/nf", 1))
            Catch ex As Exception

            End Try
            Return ecgNF
        End Get
        Set(ByVal Value As Short)
            ' Any exception from SetInteger is ignored, so neither the caller nor the form learns
            ' that the write failed.
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ConfigFile.SetInteger("homeUnit/ecg/nf", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Myogramm Filter Type
    ''' </summary>
    Public Property ECG_MG() As Short
        Get
            Dim ecgMG As Short = 0
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ' Follows the same pattern as ECG_NF, except that the local fallback 0 matches the
                ' value passed to GetInteger.
                ecgMG = CShort(ConfigFile.GetInteger("homeUnit/ecg/mg", 0))
            Catch ex As Exception

            End Try
            Return ecgMG
        End Get
        Set(ByVal Value As Short)
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ConfigFile.SetInteger("homeUnit/ecg/mg", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Baseline Filter Type
    ''' </summary>
    Public Property ECG_BL() As Short
        Get
            Dim ecgBL As Short = 0
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ' Unlike the other ECG groups, this key uses code 3, because Load maps four
                ' baseline buttons (0 to 3).
                ecgBL = CShort(ConfigFile.GetInteger("homeUnit/ecg/bl", 0))
            Catch ex As Exception

            End Try
            Return ecgBL
        End Get
        Set(ByVal Value As Short)
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ConfigFile.SetInteger("homeUnit/ecg/bl", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Artefact Level Detection
    ''' </summary>
    Public Property ECG_ARTF() As Short
        Get
            Dim ecgArtf As Short = 0
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ecgArtf = CShort(ConfigFile.GetInteger("homeUnit/ecg/artf", 0))
            Catch ex As Exception

            End Try
            Return ecgArtf
        End Get
        Set(ByVal Value As Short)
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ConfigFile.SetInteger("homeUnit/ecg/artf", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Neonatal or Adult ECG
    ''' </summary>
    Public Property ECGType() As Short
        Get
            ' Only codes 0 and 1 are mapped to buttons in Load. Any other stored value leaves both
            ' ECG type buttons unchecked.
            Dim ecgTypeValue As Short = 0
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ecgTypeValue = CShort(ConfigFile.GetInteger("homeUnit/ecg/type", 0))
            Catch ex As Exception

            End Try
            Return ecgTypeValue
        End Get
        Set(ByVal Value As Short)
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ConfigFile.SetInteger("homeUnit/ecg/type", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Nibp Start Pressure
    ''' </summary>
    Public Property NIBPPress() As Short
        Get
            ' Both the local fallback and the value passed to GetInteger are 150, which lies
            ' inside the 50 to 300 range that Load accepts.
            Dim pressValue As Short = 150
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                pressValue = CShort(ConfigFile.GetInteger("homeUnit/nibp/press", 150))
            Catch ex As Exception

            End Try
            Return pressValue
        End Get
        Set(ByVal Value As Short)
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ConfigFile.SetInteger("homeUnit/nibp/press", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Nibp Adult, Child or Neonatal
    ''' </summary>
    Public Property NIBPType() As Short
        Get
            Dim nibpTypeValue As Short = 0
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                nibpTypeValue = CShort(ConfigFile.GetInteger("homeUnit/nibp/type", 0))
            Catch ex As Exception

            End Try
            Return nibpTypeValue
        End Get
        Set(ByVal Value As Short)
            Try
                Dim ConfigFile As ConfigFile = ConfigFile.Instance()
                ConfigFile.SetInteger("homeUnit/nibp/type", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Maps each stored code to a checked radio button. A code with no matching Case, for example
    ''' an ECG_NF of 5, leaves its group with nothing checked. Setting Checked to True raises that
    ''' button's CheckedChanged, so loading also runs the setters and writes codes back into the
    ''' ConfigFile instance.
    ''' </summary>
    Private Sub frmVPBSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'LOAD ECG
        Select Case ECG_NF
            Case 0
                rbNF50.Checked = True
            Case 1
                rbNF60.Checked = True
            Case 2
                rbNFOFF.Checked = True
        End Select

        Select Case ECG_MG
            Case 0
                rbMG25.Checked = True
            Case 1
                rbMG35.Checked = True
            Case 2
                rbMGOFF.Checked = True
        End Select

        ' Here rbBLOFF is code 3, not 2 as for the other OFF buttons.
        Select Case ECG_BL
            Case 0
                rbBL15.Checked = True
            Case 1
                rbBL30.Checked = True
            Case 2
                rbBL60.Checked = True
            Case 3
                rbBLOFF.Checked = True
        End Select

        ' NIBP type uses three codes: 0 is adult, 1 is child and 2 is neonatal.
        Select Case NIBPType
            Case 0
                rbNIBPAdult.Checked = True
            Case 1
                rbNIBPChild.Checked = True
            Case 2
                rbNIBPNeonatal.Checked = True
        End Select

        ' Values outside 50 to 300 are shown as 50, not as the getter's 150: a stored 20 or 400
        ' puts the trackbar and label at 50. The config keeps the out-of-range value until the
        ' user moves the trackbar, because setting Value in code does not raise Scroll.
        Dim press As Integer = NIBPPress()
        If press >= 50 And press <= 300 Then
            tbPress.Value = press
        Else
            tbPress.Value = 50
        End If
        ' The label is built from the trackbar value, not the stored one, so it shows the clamped
        ' 50 in the out-of-range case.
        lblNIBPPr.Text() = tbPress.Value & " mmHg"

        Select Case ECGType
            Case 0
                rbECGAdult.Checked = True
            Case 1
                rbECGNeonatal.Checked = True
        End Select

        ' Artefact codes 0, 1 and 2 map to normal, sensitive and off. Any other value checks
        ' nothing.
        Select Case ECG_ARTF
            Case 0
                rbARTFNormal.Checked = True
            Case 1
                rbARTFSensitiv.Checked = True
            Case 2
                rbARTFOFF.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Each radio handler writes a fixed code through its property. That code must match the Case
    ''' that checks this button in Load, or the choice will not be shown the next time the form
    ''' opens.
    ''' </summary>
    Private Sub rbNF50_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNF50.CheckedChanged
        ECG_NF = 0
    End Sub

    Private Sub rbNF60_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNF60.CheckedChanged
        ECG_NF = 1
    End Sub

    Private Sub rbNFOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNFOFF.CheckedChanged
        ECG_NF = 2
    End Sub

    Private Sub rbMG25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMG25.CheckedChanged
        ECG_MG = 0
    End Sub

    Private Sub rbMG35_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMG35.CheckedChanged
        ECG_MG = 1
    End Sub

    Private Sub rbMGOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMGOFF.CheckedChanged
        ECG_MG = 2
    End Sub

    Private Sub rbBL15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBL15.CheckedChanged
        ECG_BL = 0
    End Sub

    Private Sub rbBL30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBL30.CheckedChanged
        ECG_BL = 1
    End Sub

    Private Sub rbBL60_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBL60.CheckedChanged
        ECG_BL = 2
    End Sub

    ''' <summary>
    ''' This code must stay 3 to match the fourth Case of the baseline Select in Load.
    ''' </summary>
    Private Sub rbBLOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBLOFF.CheckedChanged
        ECG_BL = 3
    End Sub

    ''' <summary>
    ''' The NIBP codes 0, 1 and 2 follow the same order as the Select Case NIBPType in Load.
    ''' </summary>
    Private Sub rbNIBPAdult_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNIBPAdult.CheckedChanged
        NIBPType = 0
    End Sub

    Private Sub rbNIBPChild_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNIBPChild.CheckedChanged
        NIBPType = 1
    End Sub

    Private Sub rbNIBPNeonatal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNIBPNeonatal.CheckedChanged
        NIBPType = 2
    End Sub

    ''' <summary>
    ''' Scroll fires only on user movement. The value is stored in the ConfigFile instance right
    ''' away and the label is kept in step, but Save runs only from btnClose_Click.
    ''' </summary>
    Private Sub tbPress_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPress.Scroll
        NIBPPress = CShort(tbPress.Value)
        lblNIBPPr.Text() = tbPress.Value & " mmHg"
    End Sub

    ''' <summary>
    ''' The ECG type handlers write 0 for adult and 1 for neonatal, the only two codes Load
    ''' recognises for ECGType.
    ''' </summary>
    Private Sub rbECGAdult_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbECGAdult.CheckedChanged
        ECGType = 0
    End Sub

    Private Sub rbECGNeonatal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbECGNeonatal.CheckedChanged
        ECGType = 1
    End Sub

    Private Sub rbARTFNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbARTFNormal.CheckedChanged
        ECG_ARTF = 0
    End Sub

    ''' <summary>
    ''' rbARTFSensitiv writes 1 and rbARTFOFF writes 2, matching the last Select in Load.
    ''' </summary>
    Private Sub rbARTFSensitiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbARTFSensitiv.CheckedChanged
        ECG_ARTF = 1
    End Sub

    Private Sub rbARTFOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbARTFOFF.CheckedChanged
        ECG_ARTF = 2
    End Sub
End Class
