' Client-side proxy that exposes remote SOAP web service operations as ordinary methods,
' inheriting all transport, serialization and fault handling from SoapHttpClientProtocol. Each
' operation has a blocking form and an asynchronous form. The blocking form calls Invoke with the
' operation name and an argument array, then casts the first result element to the declared type.
' The asynchronous form forwards to an overload taking userState, lazily caches a completion
' callback in a field, and hands it to InvokeAsync. When the exchange ends, the base class calls
' that callback, which repackages results, error, cancellation flag and userState into a
' per-operation Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the isVitalDeviceInUse asynchronous call; it takes Object
        ''' because it is used as a SendOrPostCallback, and InvokeAsync passes it an
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnisVitalDeviceInUseOperationCompleted(ByVal arg As Object)
            ' Is binds tighter than Not, so this reads Not (field Is Nothing): with no subscriber
            ' the backing field is Nothing, the test is False, and the result is silently dropped
            ' rather than raising into an empty invocation list.
            If (Not (Me.isVitalDeviceInUseCompletedEvent) Is Nothing) Then
                ' The cast is expected to succeed because InvokeAsync hands this callback an
                ' InvokeCompletedEventArgs; any other argument type would throw
                ' InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied in that order into the
                ' operation-specific args, so a handler must check Error and Cancelled before
                ' trusting the result.
                RaiseEvent isVitalDeviceInUseCompleted(Me, New isVitalDeviceInUseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetLanguages", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLanguages(ByVal prefixText As String) As String()
            ' The first argument must equal the name of this attributed method, because the base
            ' class finds the SOAP action, namespaces and wrapped literal style by that name; the
            ' object array must list parameters in declared order.
            Dim results() As Object = Me.Invoke("GetLanguages", New Object() {prefixText})
            ' results(0) holds the deserialized return value; a SOAP fault throws from Invoke
            ' above, so this cast is reached only on a successful reply.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLanguagesAsync(ByVal prefixText As String)
            ' Convenience overload; passing Nothing as userState means handlers cannot tell
            ' overlapping GetLanguages calls apart.
            Me.GetLanguagesAsync(prefixText, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLanguagesAsync(ByVal prefixText As String, ByVal userState As Object)
            ' The callback delegate is created once and reused for every later call on this
            ' instance instead of allocating a new delegate per call.
            If (Me.GetLanguagesOperationCompleted Is Nothing) Then
                ' Binding the private handler here is what turns the base class completion
                ' notification into the public GetLanguagesCompleted event.
                Me.GetLanguagesOperationCompleted = AddressOf Me.OnGetLanguagesOperationCompleted
            End If
            ' Returns immediately; the reply arrives later through the cached callback, posted to
            ' the synchronization context that was current when this call was made.
            Me.InvokeAsync("GetLanguages", New Object() {prefixText}, Me.GetLanguagesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other completion callbacks: raise GetLanguagesCompleted only when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnGetLanguagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLanguagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetLanguagesCompletedEventArgs receives the whole Results array, not just the
                ' first element, so it is responsible for picking out the string array.
                RaiseEvent GetLanguagesCompleted(Me, New GetLanguagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetReligions", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReligions(ByVal prefixText As String) As String()
            ' Same shape as GetLanguages: one prefix string is sent and a string array comes back
            ' in the first result slot.
            Dim results() As Object = Me.Invoke("GetReligions", New Object() {prefixText})
            ' If the service returns no element, the cast of Nothing to String() yields Nothing
            ' rather than an empty array, so callers must test for it.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetReligionsAsync(ByVal prefixText As String)
            ' Forwards with userState Nothing; use the two-argument overload when several lookups
            ' may be outstanding at once.
            Me.GetReligionsAsync(prefixText, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetReligionsAsync(ByVal prefixText As String, ByVal userState As Object)
            ' Lazy initialization of the shared callback; the check avoids re-binding on every
            ' call.
            If (Me.GetReligionsOperationCompleted Is Nothing) Then
                Me.GetReligionsOperationCompleted = AddressOf Me.OnGetReligionsOperationCompleted
            End If
            ' The prefix text travels as the only element of the wrapped request, matching the
            ' blocking form above.
            Me.InvokeAsync("GetReligions", New Object() {prefixText}, Me.GetReligionsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the completion silently when GetReligionsCompleted has no subscribers.
        ''' </summary>
        Private Sub OnGetReligionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetReligionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged so the event args can report a
                ' failed or cancelled call.
                RaiseEvent GetReligionsCompleted(Me, New GetReligionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetSpecialities", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSpecialities(ByVal parentSpecialityID As Integer) As GetSpecialtiesResponse
            ' An Integer argument is boxed into the Object array; the serializer writes it as the
            ' parentSpecialityID element of the wrapped request.
            Dim results() As Object = Me.Invoke("GetSpecialities", New Object() {parentSpecialityID})
            ' The reply object is cast to GetSpecialtiesResponse; a Nothing reply stays Nothing
            ' because this is a reference type.
            Return CType(results(0),GetSpecialtiesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSpecialitiesAsync(ByVal parentSpecialityID As Integer)
            ' Delegates to the stateful overload with Nothing, so every completion for this
            ' operation arrives with the same UserState.
            Me.GetSpecialitiesAsync(parentSpecialityID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSpecialitiesAsync(ByVal parentSpecialityID As Integer, ByVal userState As Object)
            ' The same delegate instance is reused by all later GetSpecialities calls on this
            ' proxy.
            If (Me.GetSpecialitiesOperationCompleted Is Nothing) Then
                Me.GetSpecialitiesOperationCompleted = AddressOf Me.OnGetSpecialitiesOperationCompleted
            End If
            ' Starts the request without blocking; completion is reported through
            ' OnGetSpecialitiesOperationCompleted.
            Me.InvokeAsync("GetSpecialities", New Object() {parentSpecialityID}, Me.GetSpecialitiesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class completion into GetSpecialitiesCompleted when at least one
        ''' handler is attached.
        ''' </summary>
        Private Sub OnGetSpecialitiesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSpecialitiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSpecialitiesCompleted(Me, New GetSpecialitiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/updateUserViewStyle", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub updateUserViewStyle(ByVal isViewDetailsType As Boolean)
            ' The operation returns no value, so the Object array that Invoke returns is
            ' discarded; only a thrown exception signals failure.
            Me.Invoke("updateUserViewStyle", New Object() {isViewDetailsType})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateUserViewStyleAsync(ByVal isViewDetailsType As Boolean)
            ' The Boolean flag is forwarded unchanged with a Nothing userState.
            Me.updateUserViewStyleAsync(isViewDetailsType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateUserViewStyleAsync(ByVal isViewDetailsType As Boolean, ByVal userState As Object)
            ' First asynchronous call creates and stores the callback; subsequent calls reuse it.
            If (Me.updateUserViewStyleOperationCompleted Is Nothing) Then
                Me.updateUserViewStyleOperationCompleted = AddressOf Me.OnupdateUserViewStyleOperationCompleted
            End If
            ' The call is queued asynchronously; the Boolean is boxed into the single-element
            ' argument array.
            Me.InvokeAsync("updateUserViewStyle", New Object() {isViewDetailsType}, Me.updateUserViewStyleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unlike value-returning operations, this completion uses the plain
        ''' AsyncCompletedEventArgs, which carries no Results.
        ''' </summary>
        Private Sub OnupdateUserViewStyleOperationCompleted(ByVal arg As Object)
            If (Not (Me.updateUserViewStyleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error, Cancelled and UserState reach the handler because the operation has
                ' no return value.
                RaiseEvent updateUserViewStyleCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetPixelSpacing", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPixelSpacing(ByVal request As GetPixelSpacingRequestClass) As Double
            ' The request object is serialized as a single wrapped parameter named request.
            Dim results() As Object = Me.Invoke("GetPixelSpacing", New Object() {request})
            ' Casting with CType under Option Strict Off: a Nothing result converts to 0.0 rather
            ' than throwing, so a missing value is indistinguishable from a real zero spacing.
            Return CType(results(0),Double)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPixelSpacingAsync(ByVal request As GetPixelSpacingRequestClass)
            ' Forwards with userState Nothing so callers that need no correlation can use one
            ' argument.
            Me.GetPixelSpacingAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPixelSpacingAsync(ByVal request As GetPixelSpacingRequestClass, ByVal userState As Object)
            ' Caches the callback on first use to avoid allocating a delegate per call.
            If (Me.GetPixelSpacingOperationCompleted Is Nothing) Then
                Me.GetPixelSpacingOperationCompleted = AddressOf Me.OnGetPixelSpacingOperationCompleted
            End If
            ' Sends the request object asynchronously; the reply is routed to
            ' OnGetPixelSpacingOperationCompleted.
            Me.InvokeAsync("GetPixelSpacing", New Object() {request}, Me.GetPixelSpacingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetPixelSpacingCompleted only when someone is listening, passing the raw Results
        ''' array to the typed args.
        ''' </summary>
        Private Sub OnGetPixelSpacingOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPixelSpacingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPixelSpacingCompleted(Me, New GetPixelSpacingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/SetPixelSpacing", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetPixelSpacing(ByVal request As SetPixelSpacingRequestClass) As Boolean
            ' The request object is the only element of the argument array, so the wire message
            ' has exactly one child under the wrapper.
            Dim results() As Object = Me.Invoke("SetPixelSpacing", New Object() {request})
            ' A Nothing result converts to False under VB conversion rules, so a missing reply
            ' reads the same as an explicit failure.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetPixelSpacingAsync(ByVal request As SetPixelSpacingRequestClass)
            ' Convenience overload passing Nothing as the correlation state.
            Me.SetPixelSpacingAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetPixelSpacingAsync(ByVal request As SetPixelSpacingRequestClass, ByVal userState As Object)
            ' One-time binding of the completion handler for SetPixelSpacing.
            If (Me.SetPixelSpacingOperationCompleted Is Nothing) Then
                Me.SetPixelSpacingOperationCompleted = AddressOf Me.OnSetPixelSpacingOperationCompleted
            End If
            ' Non-blocking counterpart of SetPixelSpacing; the Boolean outcome arrives later in
            ' SetPixelSpacingCompletedEventArgs.
            Me.InvokeAsync("SetPixelSpacing", New Object() {request}, Me.SetPixelSpacingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler; skipped entirely when SetPixelSpacingCompleted has no subscribers.
        ''' </summary>
        Private Sub OnSetPixelSpacingOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetPixelSpacingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetPixelSpacingCompleted(Me, New SetPixelSpacingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/SyncPatientsDown", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SyncPatientsDown(ByVal DeviceID As String) As SyncPatientsDownClassResponse
            ' The device identifier string is sent as the single DeviceID element of the request.
            Dim results() As Object = Me.Invoke("SyncPatientsDown", New Object() {DeviceID})
            ' Casts the reply to SyncPatientsDownClassResponse; Nothing passes through unchanged.
            Return CType(results(0),SyncPatientsDownClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SyncPatientsDownAsync(ByVal DeviceID As String)
            ' Forwards with userState Nothing; a caller that cancels via CancelAsync needs the
            ' overload with a distinct userState.
            Me.SyncPatientsDownAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SyncPatientsDownAsync(ByVal DeviceID As String, ByVal userState As Object)
            ' Stores the completion delegate on first use and reuses it afterwards.
            If (Me.SyncPatientsDownOperationCompleted Is Nothing) Then
                Me.SyncPatientsDownOperationCompleted = AddressOf Me.OnSyncPatientsDownOperationCompleted
            End If
            ' Queues the sync request; the result arrives through
            ' OnSyncPatientsDownOperationCompleted.
            Me.InvokeAsync("SyncPatientsDown", New Object() {DeviceID}, Me.SyncPatientsDownOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Translates the base completion into SyncPatientsDownCompleted when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnSyncPatientsDownOperationCompleted(ByVal arg As Object)
            If (Not (Me.SyncPatientsDownCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SyncPatientsDownCompleted(Me, New SyncPatientsDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/updateSOMobileApp", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateSOMobileApp(ByVal DeviceID As String) As AndroidAuthClassResponse
            ' Sends only DeviceID yet expects the same response type as AndroidAuth below, so both
            ' calls can be handled by the same response-processing code.
            Dim results() As Object = Me.Invoke("updateSOMobileApp", New Object() {DeviceID})
            ' Cast to AndroidAuthClassResponse; the types of this and AndroidAuth's result must
            ' stay identical for that sharing to compile.
            Return CType(results(0),AndroidAuthClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updateSOMobileAppAsync(ByVal DeviceID As String)
            ' Forwards the device identifier with userState Nothing.
            Me.updateSOMobileAppAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateSOMobileAppAsync(ByVal DeviceID As String, ByVal userState As Object)
            ' Lazy one-time creation of the updateSOMobileApp completion callback.
            If (Me.updateSOMobileAppOperationCompleted Is Nothing) Then
                Me.updateSOMobileAppOperationCompleted = AddressOf Me.OnupdateSOMobileAppOperationCompleted
            End If
            ' Non-blocking call; the reply is delivered to OnupdateSOMobileAppOperationCompleted.
            Me.InvokeAsync("updateSOMobileApp", New Object() {DeviceID}, Me.updateSOMobileAppOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises updateSOMobileAppCompleted only when at least one handler exists.
        ''' </summary>
        Private Sub OnupdateSOMobileAppOperationCompleted(ByVal arg As Object)
            If (Not (Me.updateSOMobileAppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateSOMobileAppCompleted(Me, New updateSOMobileAppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/AndroidAuth", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AndroidAuth(ByVal username As String, ByVal password As String) As AndroidAuthClassResponse
            ' The two credentials are sent in parameter order, username first then password, as
            ' sibling elements of the wrapped request.
            Dim results() As Object = Me.Invoke("AndroidAuth", New Object() {username, password})
            ' The authentication reply is cast to AndroidAuthClassResponse; a SOAP fault throws
            ' before this line.
            Return CType(results(0),AndroidAuthClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AndroidAuthAsync(ByVal username As String, ByVal password As String)
            ' Three-argument overload is reached with Nothing as userState; argument order is
            ' preserved.
            Me.AndroidAuthAsync(username, password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AndroidAuthAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
            ' Creates the AndroidAuth completion delegate once per proxy instance.
            If (Me.AndroidAuthOperationCompleted Is Nothing) Then
                Me.AndroidAuthOperationCompleted = AddressOf Me.OnAndroidAuthOperationCompleted
            End If
            ' The argument array must keep username before password to match the order the
            ' blocking form uses.
            Me.InvokeAsync("AndroidAuth", New Object() {username, password}, Me.AndroidAuthOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AndroidAuth; results are forwarded only when a handler is
        ''' subscribed.
        ''' </summary>
        Private Sub OnAndroidAuthOperationCompleted(ByVal arg As Object)
            If (Not (Me.AndroidAuthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AndroidAuthCompleted(Me, New AndroidAuthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/setAuth", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub setAuth(ByVal ContextInfo As HttpContextInfo)
            ' Void operation: the returned results array is ignored and failures surface only as
            ' exceptions from Invoke.
            Me.Invoke("setAuth", New Object() {ContextInfo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub setAuthAsync(ByVal ContextInfo As HttpContextInfo)
            ' Forwards the context object with userState Nothing.
            Me.setAuthAsync(ContextInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub setAuthAsync(ByVal ContextInfo As HttpContextInfo, ByVal userState As Object)
            ' One-time binding of the setAuth completion handler.
            If (Me.setAuthOperationCompleted Is Nothing) Then
                Me.setAuthOperationCompleted = AddressOf Me.OnsetAuthOperationCompleted
            End If
            ' The HttpContextInfo object is serialized as the only request parameter.
            Me.InvokeAsync("setAuth", New Object() {ContextInfo}, Me.setAuthOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Because setAuth returns nothing, completion is reported with the plain
        ''' AsyncCompletedEventArgs.
        ''' </summary>
        Private Sub OnsetAuthOperationCompleted(ByVal arg As Object)
            If (Not (Me.setAuthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No Results are passed since the operation has no return value; only Error,
                ' Cancelled and UserState are reported.
                RaiseEvent setAuthCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetPatientUserTreeByCurrentuserAccessForBroadcastMessa"& _ 
            "ges", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPatientUserTreeByCurrentuserAccessForBroadcastMessages() As JSTreeClassResponse
            ' New Object(-1) {} has upper bound -1 and therefore zero elements, matching an
            ' operation that takes no parameters; passing Nothing instead of an empty array would
            ' not describe a parameterless call.
            Dim results() As Object = Me.Invoke("GetPatientUserTreeByCurrentuserAccessForBroadcastMessages", New Object(-1) {})
            ' The first and only result slot is cast to JSTreeClassResponse.
            Return CType(results(0),JSTreeClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesAsync()
            ' The parameterless asynchronous overload forwards only a Nothing userState.
            Me.GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesAsync(ByVal userState As Object)
            ' Caches the completion callback for this long-named operation the first time it is
            ' used.
            If (Me.GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesOperationCompleted Is Nothing) Then
                Me.GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesOperationCompleted = AddressOf Me.OnGetPatientUserTreeByCurrentuserAccessForBroadcastMessagesOperationCompleted
            End If
            ' Uses the same zero-length argument array as the blocking form; the operation name
            ' string must match the method name exactly, including its casing.
            Me.InvokeAsync("GetPatientUserTreeByCurrentuserAccessForBroadcastMessages", New Object(-1) {}, Me.GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the Completed event for the broadcast-message tree only when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnGetPatientUserTreeByCurrentuserAccessForBroadcastMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesCompleted(Me, New GetPatientUserTreeByCurrentuserAccessForBroadcastMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetPatientTree", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPatientTree(ByVal request As GetPatientTreeRequest) As JSTreeClassResponse
            ' The GetPatientTreeRequest object is the single wrapped parameter.
            Dim results() As Object = Me.Invoke("GetPatientTree", New Object() {request})
            ' Shares JSTreeClassResponse with the broadcast-message tree call above, so both
            ' replies can be consumed the same way.
            Return CType(results(0),JSTreeClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPatientTreeAsync(ByVal request As GetPatientTreeRequest)
            ' Forwards the request with a Nothing userState.
            Me.GetPatientTreeAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPatientTreeAsync(ByVal request As GetPatientTreeRequest, ByVal userState As Object)
            ' First call binds and stores the GetPatientTree completion delegate.
            If (Me.GetPatientTreeOperationCompleted Is Nothing) Then
                Me.GetPatientTreeOperationCompleted = AddressOf Me.OnGetPatientTreeOperationCompleted
            End If
            ' Starts the patient tree request asynchronously.
            Me.InvokeAsync("GetPatientTree", New Object() {request}, Me.GetPatientTreeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler; the raw Results array is handed to GetPatientTreeCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetPatientTreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPatientTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPatientTreeCompleted(Me, New GetPatientTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetSpecialtyTree", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSpecialtyTree(ByVal Variation As String) As GetSpecialtyTreeClassResponse
            ' The Variation string is sent as the sole parameter of the wrapped request.
            Dim results() As Object = Me.Invoke("GetSpecialtyTree", New Object() {Variation})
            ' Result is cast to GetSpecialtyTreeClassResponse; a missing element yields Nothing.
            Return CType(results(0),GetSpecialtyTreeClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSpecialtyTreeAsync(ByVal Variation As String)
            ' Forwards Variation with userState Nothing.
            Me.GetSpecialtyTreeAsync(Variation, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSpecialtyTreeAsync(ByVal Variation As String, ByVal userState As Object)
            ' Lazily creates the GetSpecialtyTree completion callback.
            If (Me.GetSpecialtyTreeOperationCompleted Is Nothing) Then
                Me.GetSpecialtyTreeOperationCompleted = AddressOf Me.OnGetSpecialtyTreeOperationCompleted
            End If
            ' Non-blocking request; completion is routed through
            ' OnGetSpecialtyTreeOperationCompleted.
            Me.InvokeAsync("GetSpecialtyTree", New Object() {Variation}, Me.GetSpecialtyTreeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Fires GetSpecialtyTreeCompleted only when subscribed.
        ''' </summary>
        Private Sub OnGetSpecialtyTreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSpecialtyTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSpecialtyTreeCompleted(Me, New GetSpecialtyTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetSpecialistTree", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSpecialistTree(ByVal PatientID As Integer) As GetUsersClassResponse
            ' The Integer PatientID is boxed into the argument array.
            Dim results() As Object = Me.Invoke("GetSpecialistTree", New Object() {PatientID})
            ' Returns GetUsersClassResponse, the same type as the two user-tree operations below.
            Return CType(results(0),GetUsersClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSpecialistTreeAsync(ByVal PatientID As Integer)
            ' Forwards PatientID with a Nothing userState.
            Me.GetSpecialistTreeAsync(PatientID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSpecialistTreeAsync(ByVal PatientID As Integer, ByVal userState As Object)
            ' One-time creation of the GetSpecialistTree completion callback.
            If (Me.GetSpecialistTreeOperationCompleted Is Nothing) Then
                Me.GetSpecialistTreeOperationCompleted = AddressOf Me.OnGetSpecialistTreeOperationCompleted
            End If
            ' Sends the patient identifier asynchronously.
            Me.InvokeAsync("GetSpecialistTree", New Object() {PatientID}, Me.GetSpecialistTreeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Translates completion into GetSpecialistTreeCompleted when handlers exist.
        ''' </summary>
        Private Sub OnGetSpecialistTreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSpecialistTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSpecialistTreeCompleted(Me, New GetSpecialistTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetUsersTreeByCurrentUser", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsersTreeByCurrentUser() As GetUsersClassResponse
            ' Parameterless call, so a zero-length argument array is passed.
            Dim results() As Object = Me.Invoke("GetUsersTreeByCurrentUser", New Object(-1) {})
            ' Cast to GetUsersClassResponse, shared with GetSpecialistTree and GetUsersTree.
            Return CType(results(0),GetUsersClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUsersTreeByCurrentUserAsync()
            ' Forwards with userState Nothing to the stateful overload.
            Me.GetUsersTreeByCurrentUserAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUsersTreeByCurrentUserAsync(ByVal userState As Object)
            ' Caches the completion callback on first asynchronous call.
            If (Me.GetUsersTreeByCurrentUserOperationCompleted Is Nothing) Then
                Me.GetUsersTreeByCurrentUserOperationCompleted = AddressOf Me.OnGetUsersTreeByCurrentUserOperationCompleted
            End If
            ' Zero-length argument array matches the blocking form.
            Me.InvokeAsync("GetUsersTreeByCurrentUser", New Object(-1) {}, Me.GetUsersTreeByCurrentUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetUsersTreeByCurrentUserCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnGetUsersTreeByCurrentUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUsersTreeByCurrentUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUsersTreeByCurrentUserCompleted(Me, New GetUsersTreeByCurrentUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecare.example/GetUsersTree", RequestNamespace:="http://telecare.example/", ResponseNamespace:="http://telecare.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsersTree() As GetUsersClassResponse
            ' Another parameterless operation; the empty array carries no request elements.
            Dim results() As Object = Me.Invoke("GetUsersTree", New Object(-1) {})
            ' Result slot zero is cast to GetUsersClassResponse.
            Return CType(results(0),GetUsersClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUsersTreeAsync()
            ' Forwards to the one-argument overload with Nothing, following the same pattern as
            ' the other parameterless operations.
            Me.GetUsersTreeAsync(Nothing)
        End Sub
        
    End Class
    
End Namespace
