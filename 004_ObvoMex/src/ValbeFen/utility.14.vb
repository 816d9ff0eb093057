' Acts as a client for a SOAP web service, offering each remote lock, draft, ready or complete
' toggle in three forms: a blocking function, a pair of Async overloads and a private completion
' callback. Each blocking function passes the operation name and an argument array to the
' inherited Invoke, which sends the request and returns the deserialized reply; the result is the
' reply's first element. Each Async overload stores its callback delegate in a per-operation field
' the first time it runs, then hands that delegate to InvokeAsync. When the reply arrives, the
' callback wraps it in an operation-specific event args object and raises the matching Completed
' event. Every operation uses the URL and credential settings inherited from
' SoapHttpClientProtocol, but each has its own delegate field and event.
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
        ''' Runs when an asynchronous MAID checklist lock request finishes. The argument arrives
        ''' typed as Object because the base class calls back through a SendOrPostCallback, so it
        ''' has to be cast back to InvokeCompletedEventArgs before its fields can be read.
        ''' </summary>
        Private Sub OnToggleMAIDChecklistForPrescribedMedicationLockOperationCompleted(ByVal arg As Object)
            ' ToggleMAIDChecklistForPrescribedMedicationLockCompletedEvent is the hidden field VB
            ' creates behind the event. It is Nothing while no handler is attached, and in that
            ' case the outcome, including any error, is dropped without being reported anywhere.
            If (Not (Me.ToggleMAIDChecklistForPrescribedMedicationLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged, so a handler
                ' should check Error and Cancelled before relying on the result.
                RaiseEvent ToggleMAIDChecklistForPrescribedMedicationLockCompleted(Me, New ToggleMAIDChecklistForPrescribedMedicationLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleNBISAECFollowUpFormLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleNBISAECFollowUpFormLock(ByVal Id As Integer) As ToggleLockReturn
            ' Invoke finds the SOAP metadata for the call by this method-name string, so the
            ' literal must stay identical to the function's name. The Object array supplies the
            ' parameters in declaration order. A SOAP fault or a transport failure is thrown as an
            ' exception rather than returned.
            Dim results() As Object = Me.Invoke("ToggleNBISAECFollowUpFormLock", New Object() {Id})
            ' The reply array holds the return value at index 0. With no ByRef parameters there
            ' are no further elements, so only index 0 is read and cast to ToggleLockReturn.
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECFollowUpFormLockAsync(ByVal Id As Integer)
            ' Passing Nothing as userState means that if several of these calls overlap, the
            ' Completed handler cannot tell their replies apart.
            Me.ToggleNBISAECFollowUpFormLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECFollowUpFormLockAsync(ByVal Id As Integer, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call on this proxy instance and
            ' reused for every later call, so all pending follow-up lock requests report through
            ' the same callback.
            If (Me.ToggleNBISAECFollowUpFormLockOperationCompleted Is Nothing) Then
                Me.ToggleNBISAECFollowUpFormLockOperationCompleted = AddressOf Me.OnToggleNBISAECFollowUpFormLockOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The callback is
            ' posted back through the synchronization context captured at this call, so in a UI
            ' application the Completed handler runs on the thread that started the request.
            Me.InvokeAsync("ToggleNBISAECFollowUpFormLock", New Object() {Id}, Me.ToggleNBISAECFollowUpFormLockOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the outcome of ToggleNBISAECFollowUpFormLockAsync and turns it into the typed
        ''' ToggleNBISAECFollowUpFormLockCompleted event.
        ''' </summary>
        Private Sub OnToggleNBISAECFollowUpFormLockOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleNBISAECFollowUpFormLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wrapping the results in ToggleNBISAECFollowUpFormLockCompletedEventArgs gives
                ' handlers a type specific to this operation instead of the untyped Results array.
                RaiseEvent ToggleNBISAECFollowUpFormLockCompleted(Me, New ToggleNBISAECFollowUpFormLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleSANEFormLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleSANEFormLock(ByVal Id As Integer) As ToggleLockReturn
            ' Follows the same request path as ToggleNBISAECFollowUpFormLock. The SOAP action in
            ' the attribute and this string both name ToggleSANEFormLock, and they must be changed
            ' together.
            Dim results() As Object = Me.Invoke("ToggleSANEFormLock", New Object() {Id})
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleSANEFormLockAsync(ByVal Id As Integer)
            ' Forwards to the two-argument overload so that only one place registers the callback
            ' and starts the request.
            Me.ToggleSANEFormLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleSANEFormLockAsync(ByVal Id As Integer, ByVal userState As Object)
            If (Me.ToggleSANEFormLockOperationCompleted Is Nothing) Then
                Me.ToggleSANEFormLockOperationCompleted = AddressOf Me.OnToggleSANEFormLockOperationCompleted
            End If
            ' userState is handed back unchanged in the Completed event args, which lets a caller
            ' match each reply to the request that produced it.
            Me.InvokeAsync("ToggleSANEFormLock", New Object() {Id}, Me.ToggleSANEFormLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleSANEFormLockOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to ToggleSANEFormLockCompleted, a finished or failed
            ' asynchronous SANE call leaves no trace.
            If (Not (Me.ToggleSANEFormLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToggleSANEFormLockCompleted(Me, New ToggleSANEFormLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleNBISAECIntakeFormDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleNBISAECIntakeFormDraft(ByVal Id As Integer) As Boolean
            ' The draft toggles return Boolean, not the ToggleLockReturn that the lock toggles
            ' use, so the element at index 0 is converted to Boolean instead.
            Dim results() As Object = Me.Invoke("ToggleNBISAECIntakeFormDraft", New Object() {Id})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECIntakeFormDraftAsync(ByVal Id As Integer)
            ' Like every short Async overload here, it supplies Nothing for userState and relies
            ' on the longer overload for the actual work.
            Me.ToggleNBISAECIntakeFormDraftAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECIntakeFormDraftAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Checking for Nothing before assigning keeps one delegate per proxy instance.
            ' Replacing it later would not affect requests that are already running, which hold
            ' the delegate they were started with.
            If (Me.ToggleNBISAECIntakeFormDraftOperationCompleted Is Nothing) Then
                Me.ToggleNBISAECIntakeFormDraftOperationCompleted = AddressOf Me.OnToggleNBISAECIntakeFormDraftOperationCompleted
            End If
            ' The operation name given here must match the one used by the blocking
            ' ToggleNBISAECIntakeFormDraft, because InvokeAsync resolves the same SOAP metadata by
            ' name.
            Me.InvokeAsync("ToggleNBISAECIntakeFormDraft", New Object() {Id}, Me.ToggleNBISAECIntakeFormDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleNBISAECIntakeFormDraftOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleNBISAECIntakeFormDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args type is specific to the draft operation, so a handler reads a
                ' Boolean result from it rather than a ToggleLockReturn.
                RaiseEvent ToggleNBISAECIntakeFormDraftCompleted(Me, New ToggleNBISAECIntakeFormDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleNBISAECIntakeFormLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleNBISAECIntakeFormLock(ByVal Id As Integer) As ToggleLockReturn
            ' Uses the same Id-only request as the other form-lock toggles. The element name in
            ' the wrapped request comes from the parameter name Id, so renaming the parameter
            ' changes what the service receives.
            Dim results() As Object = Me.Invoke("ToggleNBISAECIntakeFormLock", New Object() {Id})
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECIntakeFormLockAsync(ByVal Id As Integer)
            ' Pairs with the blocking ToggleNBISAECIntakeFormLock, but the result reaches the
            ' caller only through ToggleNBISAECIntakeFormLockCompleted.
            Me.ToggleNBISAECIntakeFormLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleNBISAECIntakeFormLockAsync(ByVal Id As Integer, ByVal userState As Object)
            If (Me.ToggleNBISAECIntakeFormLockOperationCompleted Is Nothing) Then
                Me.ToggleNBISAECIntakeFormLockOperationCompleted = AddressOf Me.OnToggleNBISAECIntakeFormLockOperationCompleted
            End If
            ' If no handler is attached when the reply arrives, the request still reaches the
            ' service, so the lock may change even though the caller never sees the outcome.
            Me.InvokeAsync("ToggleNBISAECIntakeFormLock", New Object() {Id}, Me.ToggleNBISAECIntakeFormLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleNBISAECIntakeFormLockOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleNBISAECIntakeFormLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender passed is Me, so a handler attached to several proxy instances can
                ' tell which instance completed the call.
                RaiseEvent ToggleNBISAECIntakeFormLockCompleted(Me, New ToggleNBISAECIntakeFormLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleSWakeQDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleSWakeQDraft(ByVal Id As Integer) As Boolean
            ' Returns the Boolean reply for ToggleSWakeQDraft. An exception from Invoke propagates
            ' to the caller, and no Boolean is produced in that case.
            Dim results() As Object = Me.Invoke("ToggleSWakeQDraft", New Object() {Id})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleSWakeQDraftAsync(ByVal Id As Integer)
            Me.ToggleSWakeQDraftAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleSWakeQDraftAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Each operation keeps its own delegate field, so the SWakeQ draft and SWakeQ lock
            ' calls never share a callback even though both run on the same proxy.
            If (Me.ToggleSWakeQDraftOperationCompleted Is Nothing) Then
                Me.ToggleSWakeQDraftOperationCompleted = AddressOf Me.OnToggleSWakeQDraftOperationCompleted
            End If
            ' Id is boxed into a one-element array, matching the single parameter that the service
            ' operation declares.
            Me.InvokeAsync("ToggleSWakeQDraft", New Object() {Id}, Me.ToggleSWakeQDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleSWakeQDraftOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleSWakeQDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The fields are read from the InvokeCompletedEventArgs in the order the
                ' ToggleSWakeQDraftCompletedEventArgs constructor expects them, so reordering them
                ' would mix up the error, cancellation and state values.
                RaiseEvent ToggleSWakeQDraftCompleted(Me, New ToggleSWakeQDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleSWakeQLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleSWakeQLock(ByVal Id As Integer) As ToggleLockReturn
            ' The lock counterpart of ToggleSWakeQDraft. It sends the same Id but expects a
            ' ToggleLockReturn in the reply.
            Dim results() As Object = Me.Invoke("ToggleSWakeQLock", New Object() {Id})
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleSWakeQLockAsync(ByVal Id As Integer)
            Me.ToggleSWakeQLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleSWakeQLockAsync(ByVal Id As Integer, ByVal userState As Object)
            ' The delegate is created here only if no earlier asynchronous call on this instance
            ' has created it already.
            If (Me.ToggleSWakeQLockOperationCompleted Is Nothing) Then
                Me.ToggleSWakeQLockOperationCompleted = AddressOf Me.OnToggleSWakeQLockOperationCompleted
            End If
            Me.InvokeAsync("ToggleSWakeQLock", New Object() {Id}, Me.ToggleSWakeQLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleSWakeQLockOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleSWakeQLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the captured synchronization context, so a handler can update UI state
                ' directly when the call was started from a UI thread.
                RaiseEvent ToggleSWakeQLockCompleted(Me, New ToggleSWakeQLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleCRTIntakeQQDraft", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleCRTIntakeQQDraft(ByVal Id As Integer) As Boolean
            ' Another Boolean draft toggle. A caller that needs to run several of them at once
            ' should use the Async overload with distinct userState values.
            Dim results() As Object = Me.Invoke("ToggleCRTIntakeQQDraft", New Object() {Id})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleCRTIntakeQQDraftAsync(ByVal Id As Integer)
            Me.ToggleCRTIntakeQQDraftAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleCRTIntakeQQDraftAsync(ByVal Id As Integer, ByVal userState As Object)
            If (Me.ToggleCRTIntakeQQDraftOperationCompleted Is Nothing) Then
                Me.ToggleCRTIntakeQQDraftOperationCompleted = AddressOf Me.OnToggleCRTIntakeQQDraftOperationCompleted
            End If
            ' The callback passed here is the field that the line above has just made sure is set,
            ' so InvokeAsync never receives a Nothing callback from this overload.
            Me.InvokeAsync("ToggleCRTIntakeQQDraft", New Object() {Id}, Me.ToggleCRTIntakeQQDraftOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleCRTIntakeQQDraftOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleCRTIntakeQQDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors from the asynchronous CRT draft call arrive only through the event args;
                ' they are not thrown back to the code that called ToggleCRTIntakeQQDraftAsync.
                RaiseEvent ToggleCRTIntakeQQDraftCompleted(Me, New ToggleCRTIntakeQQDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleCRTIntakeQQLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleCRTIntakeQQLock(ByVal Id As Integer) As ToggleLockReturn
            ' The lock toggle for the CRT intake form. Its reply is cast to ToggleLockReturn just
            ' as in the other lock operations.
            Dim results() As Object = Me.Invoke("ToggleCRTIntakeQQLock", New Object() {Id})
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleCRTIntakeQQLockAsync(ByVal Id As Integer)
            Me.ToggleCRTIntakeQQLockAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleCRTIntakeQQLockAsync(ByVal Id As Integer, ByVal userState As Object)
            If (Me.ToggleCRTIntakeQQLockOperationCompleted Is Nothing) Then
                Me.ToggleCRTIntakeQQLockOperationCompleted = AddressOf Me.OnToggleCRTIntakeQQLockOperationCompleted
            End If
            ' Starts the request and hands it the callback that later raises
            ' ToggleCRTIntakeQQLockCompleted.
            Me.InvokeAsync("ToggleCRTIntakeQQLock", New Object() {Id}, Me.ToggleCRTIntakeQQLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleCRTIntakeQQLockOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleCRTIntakeQQLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds ToggleCRTIntakeQQLockCompletedEventArgs from the base results so the
                ' handler gets an operation-specific type.
                RaiseEvent ToggleCRTIntakeQQLockCompleted(Me, New ToggleCRTIntakeQQLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/TogglePatientLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TogglePatientLock(ByVal PatientID As Integer) As ToggleLockReturn
            ' The parameter here is named PatientID rather than Id. In the wrapped request the
            ' parameter name becomes the XML element name, so it has to match what the service
            ' expects for TogglePatientLock.
            Dim results() As Object = Me.Invoke("TogglePatientLock", New Object() {PatientID})
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TogglePatientLockAsync(ByVal PatientID As Integer)
            ' Uses PatientID the same way as the blocking call, and supplies no userState.
            Me.TogglePatientLockAsync(PatientID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TogglePatientLockAsync(ByVal PatientID As Integer, ByVal userState As Object)
            If (Me.TogglePatientLockOperationCompleted Is Nothing) Then
                Me.TogglePatientLockOperationCompleted = AddressOf Me.OnTogglePatientLockOperationCompleted
            End If
            ' The array order must match the parameter list of the SOAP method, because the
            ' serializer maps values to elements by position.
            Me.InvokeAsync("TogglePatientLock", New Object() {PatientID}, Me.TogglePatientLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnTogglePatientLockOperationCompleted(ByVal arg As Object)
            If (Not (Me.TogglePatientLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports the patient lock result through TogglePatientLockCompletedEventArgs; the
                ' Results array is passed along unchanged.
                RaiseEvent TogglePatientLockCompleted(Me, New TogglePatientLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleReferralLock", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleReferralLock(ByVal ReferralID As Integer) As ToggleLockReturn
            ' The referral lock toggle identifies its target by ReferralID, which becomes that
            ' element's name in the request.
            Dim results() As Object = Me.Invoke("ToggleReferralLock", New Object() {ReferralID})
            Return CType(results(0),ToggleLockReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleReferralLockAsync(ByVal ReferralID As Integer)
            Me.ToggleReferralLockAsync(ReferralID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleReferralLockAsync(ByVal ReferralID As Integer, ByVal userState As Object)
            ' The first call to ToggleReferralLockAsync on an instance sets up the callback, and
            ' every later call reuses it.
            If (Me.ToggleReferralLockOperationCompleted Is Nothing) Then
                Me.ToggleReferralLockOperationCompleted = AddressOf Me.OnToggleReferralLockOperationCompleted
            End If
            Me.InvokeAsync("ToggleReferralLock", New Object() {ReferralID}, Me.ToggleReferralLockOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleReferralLockOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleReferralLockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Runs only when ToggleReferralLockCompleted has at least one handler attached.
                RaiseEvent ToggleReferralLockCompleted(Me, New ToggleReferralLockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleReferralReady", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleReferralReady(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String) As Boolean
            ' ReferralID, conId and target are sent in this order. Swapping the two strings would
            ' still compile, but each value would travel under the other's element name.
            Dim results() As Object = Me.Invoke("ToggleReferralReady", New Object() {ReferralID, conId, target})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleReferralReadyAsync(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String)
            ' Carries all three arguments through unchanged and adds Nothing as the userState.
            Me.ToggleReferralReadyAsync(ReferralID, conId, target, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleReferralReadyAsync(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String, ByVal userState As Object)
            If (Me.ToggleReferralReadyOperationCompleted Is Nothing) Then
                Me.ToggleReferralReadyOperationCompleted = AddressOf Me.OnToggleReferralReadyOperationCompleted
            End If
            ' The three-element array mirrors the blocking ToggleReferralReady, so both forms send
            ' identical requests.
            Me.InvokeAsync("ToggleReferralReady", New Object() {ReferralID, conId, target}, Me.ToggleReferralReadyOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleReferralReadyOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleReferralReadyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports the Boolean outcome of ToggleReferralReady to handlers through its own
                ' event args type.
                RaiseEvent ToggleReferralReadyCompleted(Me, New ToggleReferralReadyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ForceReferralComplete", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ForceReferralComplete(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String) As Boolean
            ' Has the same signature and reply type as ToggleReferralReady and
            ' ToggleReferralComplete; only the operation name sent to the service differs, so that
            ' string decides which remote action runs.
            Dim results() As Object = Me.Invoke("ForceReferralComplete", New Object() {ReferralID, conId, target})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ForceReferralCompleteAsync(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String)
            Me.ForceReferralCompleteAsync(ReferralID, conId, target, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ForceReferralCompleteAsync(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String, ByVal userState As Object)
            ' ForceReferralComplete has its own delegate field, separate from
            ' ToggleReferralComplete's, even though the two take identical arguments.
            If (Me.ForceReferralCompleteOperationCompleted Is Nothing) Then
                Me.ForceReferralCompleteOperationCompleted = AddressOf Me.OnForceReferralCompleteOperationCompleted
            End If
            Me.InvokeAsync("ForceReferralComplete", New Object() {ReferralID, conId, target}, Me.ForceReferralCompleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnForceReferralCompleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ForceReferralCompleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event name ends in CompleteCompleted because the operation name
                ' ForceReferralComplete gets the usual Completed suffix.
                RaiseEvent ForceReferralCompleteCompleted(Me, New ForceReferralCompleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleReferralComplete", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleReferralComplete(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String) As Boolean
            ' Sends ReferralID, conId and target to the ToggleReferralComplete operation and
            ' returns the Boolean at index 0 of the reply.
            Dim results() As Object = Me.Invoke("ToggleReferralComplete", New Object() {ReferralID, conId, target})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleReferralCompleteAsync(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String)
            Me.ToggleReferralCompleteAsync(ReferralID, conId, target, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleReferralCompleteAsync(ByVal ReferralID As Integer, ByVal conId As String, ByVal target As String, ByVal userState As Object)
            If (Me.ToggleReferralCompleteOperationCompleted Is Nothing) Then
                Me.ToggleReferralCompleteOperationCompleted = AddressOf Me.OnToggleReferralCompleteOperationCompleted
            End If
            ' Reuses the same argument order as the blocking call, so a maintainer who changes one
            ' form must change the other to match.
            Me.InvokeAsync("ToggleReferralComplete", New Object() {ReferralID, conId, target}, Me.ToggleReferralCompleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleReferralCompleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleReferralCompleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the same four base fields as every other completion in this class.
                RaiseEvent ToggleReferralCompleteCompleted(Me, New ToggleReferralCompleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleConsultationComplete", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleConsultationComplete(ByVal ConsultationID As Integer, ByVal conId As String, ByVal target As String) As Boolean
            ' Takes ConsultationID in place of ReferralID but otherwise matches the three-argument
            ' referral calls. The parameter name again becomes the element name in the request.
            Dim results() As Object = Me.Invoke("ToggleConsultationComplete", New Object() {ConsultationID, conId, target})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleConsultationCompleteAsync(ByVal ConsultationID As Integer, ByVal conId As String, ByVal target As String)
            Me.ToggleConsultationCompleteAsync(ConsultationID, conId, target, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleConsultationCompleteAsync(ByVal ConsultationID As Integer, ByVal conId As String, ByVal target As String, ByVal userState As Object)
            ' The callback for consultation completion is set up lazily, like those of every other
            ' operation here.
            If (Me.ToggleConsultationCompleteOperationCompleted Is Nothing) Then
                Me.ToggleConsultationCompleteOperationCompleted = AddressOf Me.OnToggleConsultationCompleteOperationCompleted
            End If
            ' The request runs in the background; the result appears only in
            ' ToggleConsultationCompleteCompleted.
            Me.InvokeAsync("ToggleConsultationComplete", New Object() {ConsultationID, conId, target}, Me.ToggleConsultationCompleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnToggleConsultationCompleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleConsultationCompleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the consultation reply, with any error or cancellation, to the attached
                ' handlers.
                RaiseEvent ToggleConsultationCompleteCompleted(Me, New ToggleConsultationCompleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
