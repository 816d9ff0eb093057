' Lets the user connect, pick a patient or site from a sortable list view and write that choice
' into the shared configuration file, and opens the device, video, style and phone setup dialogs.
' On load it runs the licence check first and loads the configuration. It then sets frMain, calls
' Appl, makes sure the dial-up entry exists, refreshes the title and buttons and attaches the
' sorter. UpdateButtons, UpdateTitle and SetToolStripStatus re-post themselves to the UI thread
' through BeginInvoke, so other threads can call them. The nested comparer and the column-click
' handler share their sort state through the listViewSorter field.
Imports ObvoMex.mdlMain
Imports myLFLib
Imports System.IO
Imports System.Text
Imports SoDialupConfig.DialupConnection
Partial Public Class frmMain

    ''' <summary>
    ''' Stays Nothing until AttachColumnSorter runs. The ColumnClick handler reads it, but that
    ''' handler is only added in the same method after the comparer is created.
    ''' </summary>
    Public listViewSorter As ListViewItemComparer
    ''' <summary>
    ''' These delegates match the signatures of SetToolStripStatus, UpdateButtons and UpdateTitle,
    ''' so each of those methods can re-invoke itself on the UI thread.
    ''' </summary>
    Private Delegate Sub dlgSetToolStripStatus(ByVal msg As String)
    Private Delegate Sub dlgUpdateButtons()
    Private Delegate Sub dlgUpdateTitle()


    Private Sub tsbConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbConnect.Click

        ' The button toggles. While connected it posts a "DISCONNECT" message through AddMessage
        ' instead of calling Disconnect directly; otherwise it opens the login with an empty
        ' argument.
        If Not Net_Client Is Nothing Then
            If Net_Client.IsConnected Then
                AddMessage("DISCONNECT", "")
                Exit Sub
            End If
        End If
        ShowLogin("")

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The nested Ifs keep IsConnected from being called on Nothing; the client is disconnected
        ' only when it exists and reports a connection.
        If Not Net_Client Is Nothing Then
            If Net_Client.IsConnected Then
                Net_Client.Disconnect()
            End If
        End If
    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' checkLicense
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function checkLicense()

        ' Both feature flags start as True and keep that value on every path that does not
        ' overwrite them. The function has no declared return type, so it returns Object, which
        ' the Load handler compares with False.
        hasFullView = True
        hasStethView = True

        Dim licPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), Path.Combine("Northwind Health", "Home Unit")) & "\"
        ' Only when this link succeeds can the check pass. Otherwise the user sees the message
        ' below and the result is False.
        If LFFile.EstablishMelbeRelLink(licPath, "MelbeRel.lfs") Then

            LFFile.SetDemo()
            If LFFile.isAuthorized Then
                ' Bits 1 and 2 of GetAdditional set the two feature flags. hasFullView later
                ' decides whether the video and audio setup runs from the video button.
                hasFullView = LF.BitField.GetFlag(LFFile.GetAdditional, 1)
                hasStethView = LF.BitField.GetFlag(LFFile.GetAdditional, 2)
                Return True
            End If

            ' When the check is not authorized, the licence dialog gets one chance; closing it
            ' with OK reads the flags from the same value.
            Dim fLic As New frmLicense()
            If fLic.ShowDialog(frMain) = Windows.Forms.DialogResult.OK Then
                hasFullView = LF.BitField.GetFlag(LFFile.GetAdditional, 1)
                hasStethView = LF.BitField.GetFlag(LFFile.GetAdditional, 2)
                Return True
            End If

            ' As a last fallback, a positive DaysLeft grants access. Any exception from it is
            ' swallowed and the result falls through to False.
            Try
                If LFFile.DaysLeft > 0 Then
                    hasFullView = LF.BitField.GetFlag(LFFile.GetAdditional, 1)
                    hasStethView = LF.BitField.GetFlag(LFFile.GetAdditional, 2)
                    Return True
                End If
            Catch ex As Exception

            End Try

            Return False

        End If

        MsgBox("Unable to find License, please contact your system Administrator.")

        Return False

    End Function


    ''' <summary>
    ''' F2 on the list reopens the licence dialog. If that is cancelled, the flags are refreshed
    ''' while days remain, and checkLicense then runs again whatever happened. Its result is ignored
    ''' here, so the form stays open.
    ''' </summary>
    Private Sub lvPatients_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvPatients.KeyUp

        If e.KeyCode = Keys.F2 Then
            Dim fLic As New frmLicense()
            If fLic.ShowDialog(frMain) <> Windows.Forms.DialogResult.OK Then
                Try
                    If LFFile.DaysLeft > 0 Then
                        hasFullView = LF.BitField.GetFlag(LFFile.GetAdditional, 1)
                        hasStethView = LF.BitField.GetFlag(LFFile.GetAdditional, 2)
                    End If
                Catch ex As Exception
                End Try
            End If
            checkLicense()
        End If

    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'AttachColumnSorter
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub AttachColumnSorter()
        ' Create a new instance of the ListViewItemComparer class.
        listViewSorter = New ListViewItemComparer()

        ' Attach the custom sorter to the ListView.
        lvPatients.ListViewItemSorter = listViewSorter

        ' Initially sort by the first column in ascending order.
        listViewSorter.SortColumn = 0 ' Name column
        listViewSorter.Order = SortOrder.Ascending
        ' Marks the first header with the ascending arrow before the first sort, so the header
        ' matches the comparer's starting state.
        UpdateColumnHeaders(0, SortOrder.Ascending)
        lvPatients.Sort()
        ' Assign a handler to the column click event to toggle sorting.
        AddHandler lvPatients.ColumnClick, AddressOf lvPatients_ColumnClick

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'lvPatients_ColumnClick
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub lvPatients_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' Get which column is being clicked by examining its text.
        Dim clickedCol As String = lvPatients.Columns(e.Column).Text.Replace(" " & "▲", "").Replace(" " & "▼", "")

        ' If clicking on the column already being sorted by, sort by the other ordering.
        ' Otherwise, start with an ascending sort.
        If listViewSorter.SortColumn = e.Column Then
            ' A second click on the same column flips the order, and a click on a new column
            ' always starts ascending. For example, clicking Name twice gives descending.
            listViewSorter.Order = If(listViewSorter.Order = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        Else
            listViewSorter.SortColumn = e.Column
            listViewSorter.Order = SortOrder.Ascending
        End If

        ' Check if the column clicked is the "Created" column (a date column)
        listViewSorter.IsDateColumn = (clickedCol = "Created")

        ' Update the header to show the sorted column and order
        UpdateColumnHeaders(e.Column, listViewSorter.Order)

        ' Sort and update UI
        lvPatients.Sort()
    End Sub

    ''' <summary>
    ''' Every header first loses any " ▲" or " ▼" suffix, and only the sorted column gets one back,
    ''' so repeated clicks never stack arrows: "Name ▲" becomes "Name ▼". The same stripping lets
    ''' the click handler compare the bare text with "Created".
    ''' </summary>
    Public Sub UpdateColumnHeaders(ByVal sortedColumnIndex As Integer, ByVal order As SortOrder)

        For i As Integer = 0 To lvPatients.Columns.Count - 1
            Dim headerText As String = lvPatients.Columns(i).Text.Replace(" " & "▲", "").Replace(" " & "▼", "") ' Remove any existing arrows
            If i = sortedColumnIndex Then
                ' Add the appropriate arrow
                Dim arrow As String = If(order = SortOrder.Ascending, " " & "▲", " " & "▼")
                lvPatients.Columns(i).Text = headerText & arrow
            Else
                ' Reset the header text for non-sorted columns
                lvPatients.Columns(i).Text = headerText
            End If
        Next
    End Sub
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Turns off cross-thread checks for all controls. The BeginInvoke-based helpers below
            ' still marshal their updates to the UI thread.
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

            Dim lic = checkLicense()
            ' Close does not leave this method, so a failed licence check leaves it here.
            If lic = False Then
                ' A failed licence check closes the form before any configuration is loaded.
                Me.Close()
                Exit Sub
            End If

            ' The configuration singleton is loaded from configHomeUnit.xml before Appl runs.
            ' btnOK_Click and tsbVitals_Click later read and save the same Instance.
            Dim config As SoConfigFile.ConfigFile = SoConfigFile.ConfigFile.Instance()
            config.LoadCommon("", "configHomeUnit.xml", True, Nothing)

            frMain = Me

            Appl()
            Try

                ' Creates the dial-up entry named RasName only if the provider list lacks it.
                ' Errors here are shown and traced, but start-up continues.
                Dim _rasList As ArrayList = dialupcon.GetProvList()
                If _rasList.IndexOf(RasName) = -1 Then
                    dialupcon.NewRasConnection(RasName)
                End If

            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "Second Opinion Configure Home Unit")
                Trace.Write(ex.ToString)
            End Try


            ' The title and buttons are refreshed only after the connection setup, and the sorter
            ' is attached last, once the list exists.
            UpdateTitle()
            UpdateButtons()
            AttachColumnSorter()

        Catch ex As Exception

            ' Any start-up failure is reported with its message and, when present, the full inner
            ' exception, and then the form closes.
            Dim sb As New StringBuilder
            sb.Append("Unable to start application. ")
            sb.Append(vbCrLf)
            sb.Append(vbCrLf)
            sb.Append(ex.Message)
            sb.Append(vbCrLf)
            sb.Append(vbCrLf)
            If ex.InnerException IsNot Nothing Then
                sb.Append("Error details:")
                sb.Append(vbCrLf)
                sb.Append(vbCrLf)
                sb.Append(ex.InnerException.ToString)
            End If

            MsgBox(sb.ToString, MsgBoxStyle.Critical, "Second Opinion Configure Home Unit")
            Me.Close()

        End Try


    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Nothing happens without a selection, and only the first selected item is used.
        If lvPatients.SelectedItems.Count > 0 Then
            Dim _item As ListViewItem = lvPatients.SelectedItems.Item(0)

            Dim config = SoConfigFile.ConfigFile.Instance
            Dim fail As Boolean = False
            ' In stethoscope mode the list holds sites: Tag carries the site id and Name the site
            ' name. Only siteId and EnterpriseUserID are written, from enterpriseuserid, before
            ' Save.
            If IsUsingSteth() Then

                If _item Is Nothing Then
                    MsgBox("You must select a Site first", MsgBoxStyle.Exclamation, "Second Opinion Configure Home Unit")
                    Exit Sub
                Else

                    SiteID = _item.Tag
                    SiteName = _item.Name

                    config.SetString("connection/siteId", SiteID)
                    config.SetString("connection/EnterpriseUserID", enterpriseuserid)

                    config.Save()
                    MsgBox("Site " & _item.Text & " has been assigned to this Home Unit.", MsgBoxStyle.Information, "Second Opinion Configure Home Unit")

                End If
            Else
                If _item Is Nothing Then
                    MsgBox("You must select a Patient first", MsgBoxStyle.Exclamation, "Second Opinion Configure Home Unit")
                    Exit Sub
                Else

                    ' In patient mode Tag carries the patient id and Text the display name. The
                    ' enterprise user id comes from UserIDEnterprise, not from the variable the
                    ' site branch uses.
                    PATIENT_ID = _item.Tag
                    PATIENT_NAME = _item.Text

                    config.SetString("patients/defaultPatient/patientId", PATIENT_ID)
                    config.SetString("patients/defaultPatient/patientName", PATIENT_NAME)
                    config.SetString("connection/EnterpriseUserID", UserIDEnterprise)

                    'sitename is not your siteID
                    If _item.SubItems("SiteName") IsNot Nothing Then
                        ' The sub-item is looked up by its Name key, and its Tag holds the site
                        ' id. When no sub-item has that key, siteId is left unchanged.
                        SiteID = _item.SubItems("SiteName").Tag
                        config.SetString("connection/siteId", SiteID)
                    End If

                    config.Save()
                    ' The second column's text is shown as the visible ID, so every patient item
                    ' needs at least two sub-items.
                    Dim _Visible_ID = _item.SubItems.Item(1).Text
                    MsgBox("Patient " & _item.Text & " (ID# " & _Visible_ID & ") has been assigned to this Home Unit.", MsgBoxStyle.Information, "Second Opinion Configure Home Unit")

                End If
            End If

        End If
    End Sub

    Private Sub tsbVitals_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbVitals.Click
        Dim config = SoConfigFile.ConfigFile.Instance()

        ' A missing key defaults to "WINDOWSTETH", which opens the SoSteth configuration; any
        ' other style opens frmSetup.
        Dim style As String = config.GetString("homeUnit/style", "WINDOWSTETH")
        Select Case style
            Case "WINDOWSTETH"

                Dim dSS As New SoSteth.SoSteth()
                dSS.ShowConfiguration()
            Case Else
                Dim vitCon As New frmSetup()
                vitCon.ShowDialog()
        End Select

    End Sub

    Private Sub tsbUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The frmZoomConfig dialog always appears. Video and audio setup follow only with hasFullView,
    ''' and the audio conference object is shut down and disposed right after its wizard.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBVideo.Click

        Dim zc As New frmZoomConfig()
        zc.ShowDialog()
        If hasFullView Then

            Dim vc As New SoVideoConf2.VideoConference
            vc.ShowConfiguration(SoVideoConf2.VideoConference.ConfigurationModes.Video)
            Dim ac As New SoAudioConf.Conference
            ac.Wizard()
            ac.Shutdown()
            ac.Dispose()
            ac = Nothing
        End If

    End Sub

    Private Sub TSBStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBStyle.Click

        Dim _frmStyle As New frmStyle
        _frmStyle.ShowDialog(Me)
    End Sub


    Private Sub tbsPhoneLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbsPhoneLogin.Click
        Dim phoneConfig As New frmPhone()
        phoneConfig.ShowDialog(Me)
        ' The dialog is disposed once ShowDialog returns.
        phoneConfig.Dispose()
    End Sub


    Public Sub UpdateButtons()

        ' BeginInvoke posts the call and returns at once, so a caller on another thread continues
        ' before the button changes.
        If Me.InvokeRequired Then
            Dim d As New dlgUpdateButtons(AddressOf Me.UpdateButtons)
            Me.BeginInvoke(d)
        Else

            If Net_Client IsNot Nothing Then
                If Net_Client.IsConnected Then
                    Me.tsbConnect.Image = My.Resources.HealthResorce.disconnect_normal
                    Me.tsbConnect.ToolTipText = "Disconnect"
                Else
                    Me.tsbConnect.Image = My.Resources.HealthResorce.connect_normal
                    Me.tsbConnect.ToolTipText = "Connect"
                End If
            Else
                Me.tsbConnect.Image = My.Resources.HealthResorce.connect_normal
                Me.tsbConnect.ToolTipText = "Connect"
            End If

            ' Network availability alone enables the button, whatever the connection state set
            ' above.
            If My.Computer.Network.IsAvailable Then
                Me.tsbConnect.Enabled = True
            Else
                Me.tsbConnect.Enabled = False
            End If

        End If

    End Sub

    Public Sub SetToolStripStatus(ByVal msg As String)

        If Me.InvokeRequired Then
            Dim d As New dlgSetToolStripStatus(AddressOf Me.SetToolStripStatus)
            ' The message travels as the BeginInvoke argument and reaches this same method on the
            ' UI thread.
            Me.BeginInvoke(d, msg)
        Else

            Me.TSSLStatus.Text = msg

        End If

    End Sub
    Public Sub UpdateTitle()

        If Me.InvokeRequired Then
            Dim d As New dlgUpdateTitle(AddressOf Me.UpdateTitle)
            Me.BeginInvoke(d)
        Else

            If Net_Client IsNot Nothing Then
                If Net_Client.IsConnected Then
                    ' The site name and id appear in the title only while the client reports a
                    ' connection.
                    Me.Text = "Second Opinion Configure Home Unit - " & GetSiteNameAndId()
                Else
                    Me.Text = "Second Opinion Configure Home Unit"
                End If
            Else
                Me.Text = "Second Opinion Configure Home Unit"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Custom ListView Item Comparer
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Public Property SortColumn As Integer
        Public Property Order As SortOrder = SortOrder.Ascending
        Public Property IsDateColumn As Boolean = False


        ''' <summary>
        ''' Items whose sub-items do not reach SortColumn count as equal. On a date column both
        ''' texts must parse; if either fails, the pair also counts as equal. Other columns use
        ''' String.Compare, which is case-sensitive and culture-aware. Descending order negates the
        ''' result: "Anna" against "Bob" gives a negative value, which becomes positive.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Cast the objects to ListViewItems
            Dim itemX As ListViewItem = CType(x, ListViewItem)
            Dim itemY As ListViewItem = CType(y, ListViewItem)

            ' Check if the index is within range
            If SortColumn >= itemX.SubItems.Count OrElse SortColumn >= itemY.SubItems.Count Then
                Return 0
            End If

            Dim value1 As String = itemX.SubItems(SortColumn).Text
            Dim value2 As String = itemY.SubItems(SortColumn).Text

            Dim compareResult As Integer

            If IsDateColumn Then
                Dim dateX, dateY As DateTime
                If DateTime.TryParse(value1, dateX) AndAlso DateTime.TryParse(value2, dateY) Then
                    compareResult = DateTime.Compare(dateX, dateY)
                Else
                    compareResult = 0
                End If
            Else
                compareResult = String.Compare(value1, value2)
            End If

            ' Adjust for ascending/descending order
            If Order = SortOrder.Descending Then
                compareResult = compareResult * -1
            End If

            Return compareResult
        End Function
    End Class
End Class
