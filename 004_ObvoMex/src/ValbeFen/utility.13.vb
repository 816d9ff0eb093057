' Client-side proxy methods that call SOAP operations on a remote web service through the
' SoapHttpClientProtocol base class, each operation offered as a blocking call and as an
' event-based asynchronous call. A blocking call boxes its single argument into an Object array,
' hands it to Invoke under the operation's name and casts element 0 of the reply to the declared
' type. An asynchronous call lazily stores a completion delegate in a per-operation field and
' starts InvokeAsync with the caller's userState. When the reply arrives, the matching private
' handler turns the base class's InvokeCompletedEventArgs into a typed Completed event, raised
' only if a subscriber is attached.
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
        ''' Completion callback for the asynchronous signalRforToggleConsultationCompleteExposed
        ''' call; InvokeAsync hands it the outcome as a plain Object, which it turns into the public
        ''' Completed event.
        ''' </summary>
        Private Sub OnsignalRforToggleConsultationCompleteExposedOperationCompleted(ByVal arg As Object)
            ' The hidden event field is Nothing while no handler is attached, so the completion is
            ' dropped silently, including any Error it carries; subscribe before starting the call
            ' or failures go unseen.
            If (Not (Me.signalRforToggleConsultationCompleteExposedCompletedEvent) Is Nothing) Then
                ' The cast throws InvalidCastException if this callback is ever given anything
                ' other than InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses the base AsyncCompletedEventArgs and passes no Results, so subscribers
                ' receive only Error, Cancelled and the original userState; a handler must check
                ' Error before assuming the call succeeded.
                RaiseEvent signalRforToggleConsultationCompleteExposedCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/cornerStoneAudit", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function cornerStoneAudit(ByVal request As AuditParams) As Boolean
            ' Blocks until the service replies. The string must equal this method's own name,
            ' because Invoke finds the SOAP metadata through the attribute on the method of that
            ' name; renaming the method without the string breaks the call at run time. A SOAP
            ' fault surfaces as an exception, not as a False result.
            Dim results() As Object = Me.Invoke("cornerStoneAudit", New Object() {request})
            ' With the wrapped parameter style the return value is element 0 of the results array;
            ' CType converts it to Boolean and throws if the reply holds something that cannot be
            ' converted.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub cornerStoneAuditAsync(ByVal request As AuditParams)
            ' Passing Nothing as userState means the completion handler cannot tell this call
            ' apart from other cornerStoneAudit calls by their state.
            Me.cornerStoneAuditAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cornerStoneAuditAsync(ByVal request As AuditParams, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in a field, so later calls
            ' reuse one instance instead of allocating a new delegate each time.
            If (Me.cornerStoneAuditOperationCompleted Is Nothing) Then
                Me.cornerStoneAuditOperationCompleted = AddressOf Me.OncornerStoneAuditOperationCompleted
            End If
            ' Returns at once; the outcome arrives later through
            ' OncornerStoneAuditOperationCompleted, with userState carried unchanged into the
            ' event's UserState.
            Me.InvokeAsync("cornerStoneAudit", New Object() {request}, Me.cornerStoneAuditOperationCompleted, userState)
        End Sub
        
        Private Sub OncornerStoneAuditOperationCompleted(ByVal arg As Object)
            ' Same guard as the other handlers: with no subscriber, the result and any error are
            ' discarded.
            If (Not (Me.cornerStoneAuditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the signalR handler, this passes invokeArgs.Results, so the typed event
                ' args can expose the service's reply alongside Error, Cancelled and UserState.
                RaiseEvent cornerStoneAuditCompleted(Me, New cornerStoneAuditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UnassignCUFromReferral", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnassignCUFromReferral(ByVal ReferralID As Integer) As Boolean
            ' ReferralID is boxed as an Integer and serialized under an element named after the
            ' parameter, so renaming the parameter changes the request the service receives.
            Dim results() As Object = Me.Invoke("UnassignCUFromReferral", New Object() {ReferralID})
            ' Element 0 holds the reply; the conversion to Boolean throws if the service sends
            ' back a value that does not convert.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnassignCUFromReferralAsync(ByVal ReferralID As Integer)
            ' Convenience overload that forwards with a Nothing state, so several outstanding
            ' calls of this operation are indistinguishable in the completion event.
            Me.UnassignCUFromReferralAsync(ReferralID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnassignCUFromReferralAsync(ByVal ReferralID As Integer, ByVal userState As Object)
            ' The delegate field is filled once per proxy instance; every later
            ' UnassignCUFromReferralAsync call reuses it.
            If (Me.UnassignCUFromReferralOperationCompleted Is Nothing) Then
                Me.UnassignCUFromReferralOperationCompleted = AddressOf Me.OnUnassignCUFromReferralOperationCompleted
            End If
            ' The operation name passed here is the blocking method's name, not the Async one,
            ' because the SOAP metadata lives on UnassignCUFromReferral.
            Me.InvokeAsync("UnassignCUFromReferral", New Object() {ReferralID}, Me.UnassignCUFromReferralOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the UnassignCUFromReferral request finishes, successfully or not, and forwards
        ''' the outcome to subscribers.
        ''' </summary>
        Private Sub OnUnassignCUFromReferralOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnassignCUFromReferralCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied straight from the base args,
                ' so a failed call still raises the event, with Error set.
                RaiseEvent UnassignCUFromReferralCompleted(Me, New UnassignCUFromReferralCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UnassignPublicFromReferral", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnassignPublicFromReferral(ByVal ReferralID As String) As Boolean
            ' ReferralID is a String here, unlike the Integer ID taken by UnassignCUFromReferral,
            ' so a caller holding a numeric ID must convert it before the call.
            Dim results() As Object = Me.Invoke("UnassignPublicFromReferral", New Object() {ReferralID})
            ' Returns the Boolean taken from element 0; a conversion failure throws instead of
            ' returning False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnassignPublicFromReferralAsync(ByVal ReferralID As String)
            ' Forwards with Nothing as userState; callers needing to match replies to requests
            ' should use the two-argument overload.
            Me.UnassignPublicFromReferralAsync(ReferralID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnassignPublicFromReferralAsync(ByVal ReferralID As String, ByVal userState As Object)
            ' Lazily creates the delegate that InvokeAsync calls on completion; later calls on
            ' this instance skip the allocation.
            If (Me.UnassignPublicFromReferralOperationCompleted Is Nothing) Then
                Me.UnassignPublicFromReferralOperationCompleted = AddressOf Me.OnUnassignPublicFromReferralOperationCompleted
            End If
            ' The String argument travels in a one-element Object array, matching the single
            ' parameter declared on UnassignPublicFromReferral.
            Me.InvokeAsync("UnassignPublicFromReferral", New Object() {ReferralID}, Me.UnassignPublicFromReferralOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnassignPublicFromReferralOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completed request, including any exception, is ignored.
            If (Not (Me.UnassignPublicFromReferralCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed args from the raw InvokeCompletedEventArgs so handlers get the
                ' reply together with the original userState.
                RaiseEvent UnassignPublicFromReferralCompleted(Me, New UnassignPublicFromReferralCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UnMarkReferralReady", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnMarkReferralReady(ByVal ReferralID As Integer) As Boolean
            ' Sends only the Integer ReferralID; whatever state change the operation performs
            ' happens on the service side.
            Dim results() As Object = Me.Invoke("UnMarkReferralReady", New Object() {ReferralID})
            ' Casts element 0 of the reply to Boolean; an unconvertible value raises an exception
            ' at this line.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnMarkReferralReadyAsync(ByVal ReferralID As Integer)
            ' Delegates to the userState overload with Nothing, so this overload adds no behavior
            ' of its own.
            Me.UnMarkReferralReadyAsync(ReferralID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnMarkReferralReadyAsync(ByVal ReferralID As Integer, ByVal userState As Object)
            ' The completion delegate is cached in a field so each UnMarkReferralReadyAsync call
            ' does not create a new one.
            If (Me.UnMarkReferralReadyOperationCompleted Is Nothing) Then
                Me.UnMarkReferralReadyOperationCompleted = AddressOf Me.OnUnMarkReferralReadyOperationCompleted
            End If
            ' Starts the request without waiting; completion is reported through
            ' OnUnMarkReferralReadyOperationCompleted.
            Me.InvokeAsync("UnMarkReferralReady", New Object() {ReferralID}, Me.UnMarkReferralReadyOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnMarkReferralReadyOperationCompleted(ByVal arg As Object)
            ' The event fires only if at least one handler is attached; otherwise the completion
            ' is dropped.
            If (Not (Me.UnMarkReferralReadyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args carry the Results array, so handlers read the outcome from them
                ' rather than from a return value.
                RaiseEvent UnMarkReferralReadyCompleted(Me, New UnMarkReferralReadyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/AddNewSpecialty", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddNewSpecialty(ByVal specialtyTitle As String) As Boolean
            ' specialtyTitle is sent as a String under an element of the same name; the Boolean
            ' reply comes from the service, not from any check made here.
            Dim results() As Object = Me.Invoke("AddNewSpecialty", New Object() {specialtyTitle})
            ' Element 0 of the reply is converted to Boolean; the conversion throws if that
            ' element holds something else.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddNewSpecialtyAsync(ByVal specialtyTitle As String)
            ' Forwards with a Nothing state, so handlers cannot link the completion back to a
            ' particular title by state.
            Me.AddNewSpecialtyAsync(specialtyTitle, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddNewSpecialtyAsync(ByVal specialtyTitle As String, ByVal userState As Object)
            ' Creates the completion delegate only on the first asynchronous call and reuses it
            ' afterwards.
            If (Me.AddNewSpecialtyOperationCompleted Is Nothing) Then
                Me.AddNewSpecialtyOperationCompleted = AddressOf Me.OnAddNewSpecialtyOperationCompleted
            End If
            ' The title is wrapped in a one-element array, matching the single declared parameter
            ' of AddNewSpecialty.
            Me.InvokeAsync("AddNewSpecialty", New Object() {specialtyTitle}, Me.AddNewSpecialtyOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddNewSpecialtyOperationCompleted(ByVal arg As Object)
            ' If nothing is subscribed to AddNewSpecialtyCompleted, the result and any error
            ' disappear here.
            If (Not (Me.AddNewSpecialtyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the reply, error, cancellation flag and userState into
                ' AddNewSpecialtyCompletedEventArgs for subscribers.
                RaiseEvent AddNewSpecialtyCompleted(Me, New AddNewSpecialtyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleESSDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleESSDraft(ByVal ESSId As Integer) As Boolean
            ' Each call sends only ESSId; any flipping of state happens on the service, so two
            ' calls are two independent requests.
            Dim results() As Object = Me.Invoke("ToggleESSDraft", New Object() {ESSId})
            ' The service's Boolean reply is element 0 of the results array.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleESSDraftAsync(ByVal ESSId As Integer)
            ' Overload without state; it passes Nothing to the two-argument version.
            Me.ToggleESSDraftAsync(ESSId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleESSDraftAsync(ByVal ESSId As Integer, ByVal userState As Object)
            ' Lazily creates the delegate for OnToggleESSDraftOperationCompleted and keeps it for
            ' later calls on this instance.
            If (Me.ToggleESSDraftOperationCompleted Is Nothing) Then
                Me.ToggleESSDraftOperationCompleted = AddressOf Me.OnToggleESSDraftOperationCompleted
            End If
            ' Returns immediately; the outcome arrives through the Completed event, with userState
            ' passed back unchanged.
            Me.InvokeAsync("ToggleESSDraft", New Object() {ESSId}, Me.ToggleESSDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleESSDraftOperationCompleted(ByVal arg As Object)
            ' No subscriber means the completion is ignored, errors included.
            If (Not (Me.ToggleESSDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion data in ToggleESSDraftCompletedEventArgs so handlers
                ' can read the reply.
                RaiseEvent ToggleESSDraftCompleted(Me, New ToggleESSDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleESSLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleESSLock(ByVal ESSId As Integer) As ToggleLockReturn
            ' Unlike the Draft operations, the Lock operations return a ToggleLockReturn object
            ' rather than a Boolean.
            Dim results() As Object = Me.Invoke("ToggleESSLock", New Object() {ESSId})
            ' Casts the deserialized element 0 to ToggleLockReturn; the declared type must match
            ' what the serializer produced for this reply.
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleESSLockAsync(ByVal ESSId As Integer)
            ' Forwards with Nothing as userState, matching the other single-argument Async
            ' overloads.
            Me.ToggleESSLockAsync(ESSId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleESSLockAsync(ByVal ESSId As Integer, ByVal userState As Object)
            ' The completion delegate is created once per proxy instance and reused on later
            ' calls.
            If (Me.ToggleESSLockOperationCompleted Is Nothing) Then
                Me.ToggleESSLockOperationCompleted = AddressOf Me.OnToggleESSLockOperationCompleted
            End If
            ' Starts the lock request without blocking; the ToggleLockReturn arrives later through
            ' ToggleESSLockCompleted.
            Me.InvokeAsync("ToggleESSLock", New Object() {ESSId}, Me.ToggleESSLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleESSLockOperationCompleted(ByVal arg As Object)
            ' Drops the completion when no handler is attached to ToggleESSLockCompleted.
            If (Not (Me.ToggleESSLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results through so the event args can expose the ToggleLockReturn reply.
                RaiseEvent ToggleESSLockCompleted(Me, New ToggleESSLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleSWQDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleSWQDraft(ByVal Id As Integer) As Boolean
            ' Id is boxed and sent as the only argument; the Boolean reply is decided by the
            ' service.
            Dim results() As Object = Me.Invoke("ToggleSWQDraft", New Object() {Id})
            ' Returns element 0 converted to Boolean, throwing if the conversion fails.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleSWQDraftAsync(ByVal Id As Integer)
            ' Forwards with a Nothing state to the two-argument overload.
            Me.ToggleSWQDraftAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleSWQDraftAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Delegate caching works as for the other operations: created on first use, then
            ' reused.
            If (Me.ToggleSWQDraftOperationCompleted Is Nothing) Then
                Me.ToggleSWQDraftOperationCompleted = AddressOf Me.OnToggleSWQDraftOperationCompleted
            End If
            ' Uses the name of the blocking method, whose attribute supplies the SOAP action and
            ' namespaces.
            Me.InvokeAsync("ToggleSWQDraft", New Object() {Id}, Me.ToggleSWQDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleSWQDraftOperationCompleted(ByVal arg As Object)
            ' Completion is discarded when ToggleSWQDraftCompleted has no handlers.
            If (Not (Me.ToggleSWQDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive Results, Error, Cancelled and UserState copied from the base
                ' completion args.
                RaiseEvent ToggleSWQDraftCompleted(Me, New ToggleSWQDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleSWQLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleSWQLock(ByVal Id As Integer) As ToggleLockReturn
            ' Returns a ToggleLockReturn, like the other Lock operations, instead of a Boolean.
            Dim results() As Object = Me.Invoke("ToggleSWQLock", New Object() {Id})
            ' Element 0 of the reply is cast to ToggleLockReturn.
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleSWQLockAsync(ByVal Id As Integer)
            ' No-state overload; it passes Nothing for userState.
            Me.ToggleSWQLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleSWQLockAsync(ByVal Id As Integer, ByVal userState As Object)
            ' The delegate field is initialized lazily on the first asynchronous call.
            If (Me.ToggleSWQLockOperationCompleted Is Nothing) Then
                Me.ToggleSWQLockOperationCompleted = AddressOf Me.OnToggleSWQLockOperationCompleted
            End If
            ' Starts the request and returns; the result comes through
            ' OnToggleSWQLockOperationCompleted.
            Me.InvokeAsync("ToggleSWQLock", New Object() {Id}, Me.ToggleSWQLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleSWQLockOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the lock result and any error are lost.
            If (Not (Me.ToggleSWQLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds ToggleSWQLockCompletedEventArgs from the raw results so handlers can read
                ' the ToggleLockReturn.
                RaiseEvent ToggleSWQLockCompleted(Me, New ToggleSWQLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleSRDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleSRDraft(ByVal Id As Integer) As Boolean
            ' Sends the Id and waits for the service's Boolean answer; a SOAP fault throws instead
            ' of returning.
            Dim results() As Object = Me.Invoke("ToggleSRDraft", New Object() {Id})
            ' Element 0 is converted to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleSRDraftAsync(ByVal Id As Integer)
            ' Forwards with Nothing as userState.
            Me.ToggleSRDraftAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleSRDraftAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Reuses one completion delegate per proxy instance after the first call.
            If (Me.ToggleSRDraftOperationCompleted Is Nothing) Then
                Me.ToggleSRDraftOperationCompleted = AddressOf Me.OnToggleSRDraftOperationCompleted
            End If
            ' Non-blocking start; completion is reported through ToggleSRDraftCompleted.
            Me.InvokeAsync("ToggleSRDraft", New Object() {Id}, Me.ToggleSRDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleSRDraftOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.ToggleSRDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion data into ToggleSRDraftCompletedEventArgs.
                RaiseEvent ToggleSRDraftCompleted(Me, New ToggleSRDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleSRLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleSRLock(ByVal Id As Integer) As ToggleLockReturn
            ' Lock variant for the same Id space as ToggleSRDraft, returning a ToggleLockReturn.
            Dim results() As Object = Me.Invoke("ToggleSRLock", New Object() {Id})
            ' Casts element 0 of the reply to ToggleLockReturn.
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleSRLockAsync(ByVal Id As Integer)
            ' Convenience overload with a Nothing state.
            Me.ToggleSRLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleSRLockAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Creates the completion delegate on first use only.
            If (Me.ToggleSRLockOperationCompleted Is Nothing) Then
                Me.ToggleSRLockOperationCompleted = AddressOf Me.OnToggleSRLockOperationCompleted
            End If
            ' Returns immediately; the ToggleLockReturn is delivered through the Completed event.
            Me.InvokeAsync("ToggleSRLock", New Object() {Id}, Me.ToggleSRLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleSRLockOperationCompleted(ByVal arg As Object)
            ' Skips raising the event, and so hides any error, when nobody is subscribed.
            If (Not (Me.ToggleSRLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results on so handlers can read the reply from the typed args.
                RaiseEvent ToggleSRLockCompleted(Me, New ToggleSRLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/TogglePreOpQDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TogglePreOpQDraft(ByVal Id As Integer) As Boolean
            ' Sends Id as the only argument; the reply is a Boolean decided on the service side.
            Dim results() As Object = Me.Invoke("TogglePreOpQDraft", New Object() {Id})
            ' Converts element 0 of the results array to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TogglePreOpQDraftAsync(ByVal Id As Integer)
            ' Forwards with Nothing as userState.
            Me.TogglePreOpQDraftAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TogglePreOpQDraftAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Delegate is cached after the first call so repeated calls reuse it.
            If (Me.TogglePreOpQDraftOperationCompleted Is Nothing) Then
                Me.TogglePreOpQDraftOperationCompleted = AddressOf Me.OnTogglePreOpQDraftOperationCompleted
            End If
            ' Starts the request asynchronously; OnTogglePreOpQDraftOperationCompleted receives
            ' the outcome.
            Me.InvokeAsync("TogglePreOpQDraft", New Object() {Id}, Me.TogglePreOpQDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnTogglePreOpQDraftOperationCompleted(ByVal arg As Object)
            ' No handler attached means the completion is ignored.
            If (Not (Me.TogglePreOpQDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps Results, Error, Cancelled and UserState for TogglePreOpQDraftCompleted
                ' subscribers.
                RaiseEvent TogglePreOpQDraftCompleted(Me, New TogglePreOpQDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/TogglePreOpQLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TogglePreOpQLock(ByVal Id As Integer) As ToggleLockReturn
            ' Returns a ToggleLockReturn, as the other Lock operations do.
            Dim results() As Object = Me.Invoke("TogglePreOpQLock", New Object() {Id})
            ' Casts element 0 of the reply to ToggleLockReturn.
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TogglePreOpQLockAsync(ByVal Id As Integer)
            ' Overload without state that forwards Nothing.
            Me.TogglePreOpQLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TogglePreOpQLockAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Completion delegate created lazily and reused afterwards.
            If (Me.TogglePreOpQLockOperationCompleted Is Nothing) Then
                Me.TogglePreOpQLockOperationCompleted = AddressOf Me.OnTogglePreOpQLockOperationCompleted
            End If
            ' Non-blocking call; the result arrives through TogglePreOpQLockCompleted.
            Me.InvokeAsync("TogglePreOpQLock", New Object() {Id}, Me.TogglePreOpQLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnTogglePreOpQLockOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when there is no subscriber.
            If (Not (Me.TogglePreOpQLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw Results to TogglePreOpQLockCompletedEventArgs so handlers can read
                ' the reply.
                RaiseEvent TogglePreOpQLockCompleted(Me, New TogglePreOpQLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleNBISAECFollowUpFormDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleNBISAECFollowUpFormDraft(ByVal Id As Integer) As Boolean
            ' Sends Id and waits for a Boolean reply from the service.
            Dim results() As Object = Me.Invoke("ToggleNBISAECFollowUpFormDraft", New Object() {Id})
            ' Element 0 is converted to Boolean; a non-convertible reply throws here.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECFollowUpFormDraftAsync(ByVal Id As Integer)
            ' Forwards with a Nothing state.
            Me.ToggleNBISAECFollowUpFormDraftAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECFollowUpFormDraftAsync(ByVal Id As Integer, ByVal userState As Object)
            ' The delegate for OnToggleNBISAECFollowUpFormDraftOperationCompleted is created once
            ' and reused.
            If (Me.ToggleNBISAECFollowUpFormDraftOperationCompleted Is Nothing) Then
                Me.ToggleNBISAECFollowUpFormDraftOperationCompleted = AddressOf Me.OnToggleNBISAECFollowUpFormDraftOperationCompleted
            End If
            ' Starts the request and returns at once; completion is reported through the Completed
            ' event.
            Me.InvokeAsync("ToggleNBISAECFollowUpFormDraft", New Object() {Id}, Me.ToggleNBISAECFollowUpFormDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleNBISAECFollowUpFormDraftOperationCompleted(ByVal arg As Object)
            ' Completion is ignored when no handler is attached.
            If (Not (Me.ToggleNBISAECFollowUpFormDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion data into ToggleNBISAECFollowUpFormDraftCompletedEventArgs
                ' for subscribers.
                RaiseEvent ToggleNBISAECFollowUpFormDraftCompleted(Me, New ToggleNBISAECFollowUpFormDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleMAIDChecklistForPrescribedMedicationLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleMAIDChecklistForPrescribedMedicationLock(ByVal Id As Integer) As ToggleLockReturn
            ' Lock operation returning a ToggleLockReturn for the given Id.
            Dim results() As Object = Me.Invoke("ToggleMAIDChecklistForPrescribedMedicationLock", New Object() {Id})
            ' Casts element 0 of the reply to ToggleLockReturn.
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleMAIDChecklistForPrescribedMedicationLockAsync(ByVal Id As Integer)
            ' Forwards with Nothing as userState to the two-argument overload.
            Me.ToggleMAIDChecklistForPrescribedMedicationLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleMAIDChecklistForPrescribedMedicationLockAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Lazily stores the delegate pointing at
            ' OnToggleMAIDChecklistForPrescribedMedicationLockOperationCompleted so later calls
            ' reuse it.
            If (Me.ToggleMAIDChecklistForPrescribedMedicationLockOperationCompleted Is Nothing) Then
                Me.ToggleMAIDChecklistForPrescribedMedicationLockOperationCompleted = AddressOf Me.OnToggleMAIDChecklistForPrescribedMedicationLockOperationCompleted
            End If
            ' Starts the request without blocking; the stored delegate receives the outcome, along
            ' with the unchanged userState, when the service replies.
            Me.InvokeAsync("ToggleMAIDChecklistForPrescribedMedicationLock", New Object() {Id}, Me.ToggleMAIDChecklistForPrescribedMedicationLockOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
