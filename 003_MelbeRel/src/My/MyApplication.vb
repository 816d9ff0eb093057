' Installs two fatal-error paths: the framework's UnhandledException event and an AppDomain
' handler registered at startup, captioned as UI and non-UI errors respectively. Both paths log
' through LogError, which ensures an event log source exists, writes the error and informs the
' user. Each path then shuts down the main form if it exists and exits the application. Network
' availability changes are forwarded to mdlMain as a NETWORK message.
Imports System.Security.Permissions

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            ' The availability flag in e is not passed on; only the message name is sent, with an
            ' empty payload.
            mdlMain.AddMessage("NETWORK", "")
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            SetUpExceptionHandling()
        End Sub

        ''' <summary>
        ''' The attribute demands permission to control the application domain before the handler is
        ''' added.
        ''' </summary>
        <SecurityPermission(SecurityAction.Demand, Flags:=SecurityPermissionFlag.ControlAppDomain)> _
        Public Shared Sub SetUpExceptionHandling()
            Dim e As AppDomain = AppDomain.CurrentDomain
            AddHandler e.UnhandledException, AddressOf MyApplication_UnhandledException2
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim m As Exception = e.Exception
            LogError(m, "Fatal UI Error in Home Unit")
            If mdlMain.frMain IsNot Nothing Then
                mdlMain.frMain.Shutdown()
            End If
            ' ExitApplication tells the framework to end the application after this handler
            ' instead of continuing.
            e.ExitApplication = True
            System.Windows.Forms.Application.Exit()
        End Sub

        ''' <summary>
        ''' Unlike the framework handler, this one has no ExitApplication flag, so exit is requested
        ''' only through Application.Exit.
        ''' </summary>
        Public Shared Sub MyApplication_UnhandledException2(ByVal sender As Object, ByVal args As System.UnhandledExceptionEventArgs)
            Dim e As Exception = DirectCast(args.ExceptionObject, Exception)
            LogError(e, "Fatal Non-UI Error in Home Unit")
            If mdlMain.frMain IsNot Nothing Then
                mdlMain.frMain.Shutdown()
            End If
            System.Windows.Forms.Application.Exit()
        End Sub

        Private Shared Sub LogError(ByVal ex As Exception, ByVal caption As String)
            ' The outer Try swallows errors from the dialogs themselves so that logging cannot
            ' throw back into an exception handler.
            Try
                Try
                    ' If creating the source fails, both errors are shown to the user and event
                    ' logging is skipped entirely.
                    If Not EventLog.SourceExists("MelbeRel") Then
                        EventLog.CreateEventSource("MelbeRel", "Application")
                    End If
                Catch e As Exception
                    MessageBox.Show("Our apologies, but an application error occurred and the application must terminate. If this happens again, please contact the administrator." & vbCrLf & vbCrLf & "Could not create event log source: " & vbCrLf & e.ToString() & vbCrLf & vbCrLf & "Original error: " & vbCrLf & ex.ToString(), caption, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return
                End Try

                Try
                    Dim m As String = "An application error occurred. Please contact the adminstrator with the following information:" & vbLf & vbLf & caption & vbLf
                    Dim o As New EventLog()
                    o.Source = "MelbeRel"
                    ' The log entry holds the caption, message and stack trace, while the user
                    ' sees only the generic apology.
                    o.WriteEntry(m & ex.Message & vbLf & vbLf & "Stack Trace:" & vbLf & ex.StackTrace, EventLogEntryType.Error)
                    MessageBox.Show("Our apologies, but an application error occurred and the application must terminate. If this happens again, please contact the administrator.", caption, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return
                Catch s As Exception
                    ' A failure while writing reuses the source-creation wording but reports the
                    ' write error together with the original error.
                    MessageBox.Show("Our apologies, but an application error occurred and the application must terminate. If this happens again, please contact the administrator." & vbCrLf & vbCrLf & "Could not create event log source: " & vbCrLf & s.ToString() & vbCrLf & vbCrLf & "Original error: " & vbCrLf & ex.ToString(), caption, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return
                End Try
            Catch v As Exception
            End Try
        End Sub
    End Class
End Namespace
