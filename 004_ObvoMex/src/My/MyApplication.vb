' Sets up fatal-error handling for the application. At startup a handler is added to the current
' AppDomain for exceptions raised on non-UI threads, while the framework's own UnhandledException
' event covers the UI thread. Both handlers pass the exception to LogError, close the shared main
' form when one exists, and then exit the Windows Forms application. LogError makes sure an event
' log source exists, writes the error to the Application log and then tells the user. If either
' step fails, a single message box shows both the logging error and the original error instead.
Imports System
Imports System.Diagnostics

Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Runs before the main form is shown, so the AppDomain handler is in place for any thread
        ''' started afterwards.
        ''' </summary>
        Private Sub MyApplication_Startup( _
            ByVal sender As Object, _
            ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) _
            Handles Me.Startup
            SetUpExceptionHandling()
 
        End Sub

        ''
        '' Non-UI thread exceptions are routed to MyApplication_UnhandledException2.
        ''
        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.ControlAppDomain)> _
        Public Shared Sub SetUpExceptionHandling()
            Dim CurrentDomain As AppDomain = AppDomain.CurrentDomain
            ' The handler is Shared, so it needs no instance and stays attached for the life of
            ' the domain because nothing here removes it.
            AddHandler CurrentDomain.UnhandledException, AddressOf MyApplication_UnhandledException2
        End Sub


        ''
        '' UI thread
        ''
        Private Sub MyApplication_UnhandledException( _
            ByVal sender As Object, _
            ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs _
        ) Handles Me.UnhandledException

            Dim ex As Exception = e.Exception
            LogError(ex, "Fatal UI Error in Second Opinion Home Unit Configuration")
            ' Close the main form if it exists
            If Not (frMain Is Nothing) Then
                frMain.Close()
            End If
            ' ExitApplication tells the framework to end the application once this handler
            ' returns; Application.Exit is also called so the message loops stop.
            e.ExitApplication = True
            System.Windows.Forms.Application.Exit()
        End Sub

        ''
        '' Non-UI thread
        ''
        Public Shared Sub MyApplication_UnhandledException2( _
            ByVal sender As Object, _
            ByVal args As System.UnhandledExceptionEventArgs)

            Dim ex As Exception = DirectCast(args.ExceptionObject, Exception)
            LogError(ex, "Fatal Non-UI Error in Second Opinion Home Unit Configuration")
            ' Close the main form if it exists
            If Not (frMain Is Nothing) Then
                frMain.Close()
            End If
            ' The AppDomain event arguments have no ExitApplication flag, so only Application.Exit
            ' ends the application here.
            System.Windows.Forms.Application.Exit()
        End Sub

        Private Shared Sub LogError(ByVal ex As Exception, ByVal caption As String)
            ' Don't let simple logging failure kill the app
            Try
                Try
                    ' Checking for or creating an event source can fail without sufficient rights;
                    ' the user then sees both errors in one box, and the Return skips the write
                    ' because there is no source to write to.
                    If Not EventLog.SourceExists("MelbeRel") Then
                        EventLog.CreateEventSource("MelbeRel", "Application")
                    End If
                Catch es As Exception
                    MessageBox.Show("Our apologies, but an application error occurred and the application must terminate. If this happens again, please contact the administrator." & vbCrLf & vbCrLf & _
                                    "Could not create event log source: " & vbCrLf & es.ToString() & vbCrLf & vbCrLf & _
                                    "Original error: " & vbCrLf & ex.ToString(), caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                Try
                    Dim msg As String = "An application error occurred. Please contact the adminstrator with the following information:" + ControlChars.Lf + ControlChars.Lf + caption + ControlChars.Lf
                    Dim log As New EventLog()
                    log.Source = "MelbeRel"
                    ' The entry holds the fixed notice, the caption, the exception message and its
                    ' stack trace, separated by line feeds; after a successful write the user sees
                    ' only the short apology.
                    log.WriteEntry(msg + ex.Message + ControlChars.Lf + ControlChars.Lf + "Stack Trace:" + ControlChars.Lf + ex.StackTrace, EventLogEntryType.Error)
                    MessageBox.Show("Our apologies, but an application error occurred and the application must terminate. If this happens again, please contact the administrator.", caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Catch ew As Exception
                    MessageBox.Show("Our apologies, but an application error occurred and the application must terminate. If this happens again, please contact the administrator." & vbCrLf & vbCrLf & _
                                    "Could not create event log source: " & vbCrLf & ew.ToString() & vbCrLf & vbCrLf & _
                                    "Original error: " & vbCrLf & ex.ToString(), caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

            Catch Xe As Exception
                ''If the logging itself is failing, there's not much we can do.
            End Try
        End Sub

    End Class
End Namespace
