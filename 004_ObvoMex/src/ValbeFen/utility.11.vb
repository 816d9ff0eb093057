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
        ''' Starts the add-availability call and returns before the reply arrives. The request goes
        ''' into a one-element array because InvokeAsync takes the operation's SOAP parameters as an
        ''' object array, and this operation has a single request parameter.
        ''' </summary>
        Public Overloads Sub schedulerAddAvailabilityAsync(ByVal request As AddAvailabilityRequest, ByVal userState As Object)
            If (Me.schedulerAddAvailabilityOperationCompleted Is Nothing) Then
                ' The delegate is built on the first async call and then reused by every later
                ' call on this proxy instance.
                Me.schedulerAddAvailabilityOperationCompleted = AddressOf Me.OnschedulerAddAvailabilityOperationCompleted
            End If
            ' The handler reads the hidden event backing field, so subscribe before making this
            ' call. If nobody is subscribed when the reply arrives, the result, including any
            ' error, is silently discarded.
            Me.InvokeAsync("schedulerAddAvailability", New Object() {request}, Me.schedulerAddAvailabilityOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the callback handed to InvokeAsync above. Its parameter is typed Object because
        ''' a SendOrPostCallback delegate takes one Object argument. The framework passes an
        ''' InvokeCompletedEventArgs that describes the finished call.
        ''' </summary>
        Private Sub OnschedulerAddAvailabilityOperationCompleted(ByVal arg As Object)
            ' VB applies Is before Not, so this reads as Not (field Is Nothing). It is True once
            ' at least one handler has been attached with AddHandler or Handles.
            If (Not (Me.schedulerAddAvailabilityCompletedEvent) Is Nothing) Then
                ' The cast throws InvalidCastException for any other argument type. Calling this
                ' method with anything but the InvokeAsync completion argument fails here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wrapping Results in the typed args gives handlers a strongly typed result. The
                ' raw object array is not exposed.
                RaiseEvent schedulerAddAvailabilityCompleted(Me, New schedulerAddAvailabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first attribute argument is sent as the SOAPAction header. RequestNamespace and
        ''' ResponseNamespace must match the service contract, or the service will not recognise the
        ''' body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/schedulerSpecialistPatientAccess", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerSpecialistPatientAccess(ByVal request As SpecialistPatientAccessRequest) As SpecialistPatients()
            ' Invoke looks up SOAP metadata by this string, so it must equal the VB method name
            ' that carries the attribute. Renaming one without the other makes every call by that
            ' name fail at run time. The Async overloads pass the same string, so they depend on
            ' it too.
            Dim results() As Object = Me.Invoke("schedulerSpecialistPatientAccess", New Object() {request})
            ' Invoke blocks until the reply arrives. Called from the Windows Forms UI thread, it
            ' freezes the form for the whole round trip. Use the Async overloads there.
            Return CType(results(0),SpecialistPatients())
        End Function
        
        ''' <summary>
        ''' Both async overloads end in the same two-argument method. The callback wiring and the
        ''' InvokeAsync call therefore exist in one place only, and changes to how the call is
        ''' issued belong there.
        ''' </summary>
        Public Overloads Sub schedulerSpecialistPatientAccessAsync(ByVal request As SpecialistPatientAccessRequest)
            ' Passing Nothing as userState leaves no token for CancelAsync to target this
            ' particular call.
            Me.schedulerSpecialistPatientAccessAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerSpecialistPatientAccessAsync(ByVal request As SpecialistPatientAccessRequest, ByVal userState As Object)
            ' The delegate field stays Nothing until the first asynchronous call, so a proxy that
            ' is only ever used synchronously never allocates it.
            If (Me.schedulerSpecialistPatientAccessOperationCompleted Is Nothing) Then
                Me.schedulerSpecialistPatientAccessOperationCompleted = AddressOf Me.OnschedulerSpecialistPatientAccessOperationCompleted
            End If
            ' A non-null userState identifies this call to CancelAsync, so two calls still in
            ' flight must not share the same non-null value. The framework rejects the duplicate.
            Me.InvokeAsync("schedulerSpecialistPatientAccess", New Object() {request}, Me.schedulerSpecialistPatientAccessOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerSpecialistPatientAccessOperationCompleted(ByVal arg As Object)
            ' This is the hidden backing field of the event, not a method call. The check skips
            ' building the event args when there is no subscriber.
            If (Not (Me.schedulerSpecialistPatientAccessCompletedEvent) Is Nothing) Then
                ' Errors and cancellation arrive here in invokeArgs.Error and
                ' invokeArgs.Cancelled; no exception is thrown. Handlers must check both before
                ' reading the result.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised through the synchronization context captured when the call
                ' started. When started from the UI thread, handlers can touch controls directly.
                RaiseEvent schedulerSpecialistPatientAccessCompleted(Me, New schedulerSpecialistPatientAccessCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped style. The request object is serialized as the child of an
        ''' element named after the operation, in the RequestNamespace. The reply is read from a
        ''' wrapper element in the ResponseNamespace. Literal use means plain XML schema
        ''' serialization, without SOAP encoding attributes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/schedulerPatientReferrals", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerPatientReferrals(ByVal request As PatientReferralsRequest) As PatientReferrals()
            ' Invoke returns the return value at index 0, followed by any ByRef parameters. This
            ' method has none, so only element 0 is used. A SOAP fault surfaces here as a
            ' SoapException, and a transport failure such as a timeout surfaces as a WebException.
            Dim results() As Object = Me.Invoke("schedulerPatientReferrals", New Object() {request})
            ' A null element in the response casts to Nothing rather than an empty array. Callers
            ' that loop over the result must check for Nothing first.
            Return CType(results(0),PatientReferrals())
        End Function
        
        ''' <summary>
        ''' Every call started through this overload has UserState Nothing in its completion args.
        ''' When two are pending, a handler cannot tell from the args which request a given
        ''' referrals array belongs to.
        ''' </summary>
        Public Overloads Sub schedulerPatientReferralsAsync(ByVal request As PatientReferralsRequest)
            ' Passing Nothing as userState leaves no token for CancelAsync to target this
            ' particular call.
            Me.schedulerPatientReferralsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerPatientReferralsAsync(ByVal request As PatientReferralsRequest, ByVal userState As Object)
            If (Me.schedulerPatientReferralsOperationCompleted Is Nothing) Then
                Me.schedulerPatientReferralsOperationCompleted = AddressOf Me.OnschedulerPatientReferralsOperationCompleted
            End If
            ' Several calls can be in flight at once. Give each a distinct non-null userState so
            ' completions and cancellations can be matched up.
            Me.InvokeAsync("schedulerPatientReferrals", New Object() {request}, Me.schedulerPatientReferralsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for referrals. It runs through the synchronization context captured
        ''' when the call began. Without such a context, it runs on a thread-pool thread, so
        ''' handlers must not assume the UI thread in that case.
        ''' </summary>
        Private Sub OnschedulerPatientReferralsOperationCompleted(ByVal arg As Object)
            If (Not (Me.schedulerPatientReferralsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results object array is passed on unchanged to the typed args. The
                ' referrals array sits at index 0 there, just as in the synchronous path.
                RaiseEvent schedulerPatientReferralsCompleted(Me, New schedulerPatientReferralsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/ToggleTopicStatus", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleTopicStatus(ByVal request As ToggleTopicStatusRequestClass) As Boolean
            ' The call blocks the current thread until the reply is parsed or the proxy's Timeout
            ' elapses. WebClientProtocol defaults that timeout to 100 seconds unless the caller
            ' changes it before calling.
            Dim results() As Object = Me.Invoke("ToggleTopicStatus", New Object() {request})
            ' A fault from the service is thrown here as an exception, not returned as False. A
            ' null result element casts to False, so callers cannot tell a missing value from a
            ' real False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This is the fire-and-forget form. Unless ToggleTopicStatusCompleted has a handler,
        ''' neither the returned Boolean nor a failure reaches any code.
        ''' </summary>
        Public Overloads Sub ToggleTopicStatusAsync(ByVal request As ToggleTopicStatusRequestClass)
            Me.ToggleTopicStatusAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub ToggleTopicStatusAsync(ByVal request As ToggleTopicStatusRequestClass, ByVal userState As Object)
            If (Me.ToggleTopicStatusOperationCompleted Is Nothing) Then
                Me.ToggleTopicStatusOperationCompleted = AddressOf Me.OnToggleTopicStatusOperationCompleted
            End If
            ' The completion handler receives the Boolean through the event args, not as a return
            ' value.
            Me.InvokeAsync("ToggleTopicStatus", New Object() {request}, Me.ToggleTopicStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished ToggleTopicStatus call, including failed and cancelled ones.
        ''' A call stopped with CancelAsync still completes through here, with Cancelled set to
        ''' True.
        ''' </summary>
        Private Sub OnToggleTopicStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToggleTopicStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is copied through unchanged. A handler can compare it with the value
                ' passed into ToggleTopicStatusAsync to match this completion to its request.
                RaiseEvent ToggleTopicStatusCompleted(Me, New ToggleTopicStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request and response namespaces here are the same value used by every operation in
        ''' this class. A namespace change on the service side means editing every attribute, not
        ''' just this one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Save_TopicMessages", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Save_TopicMessages(ByVal request As Save_TopicMessagesRequestClass) As Boolean
            ' The new one-element array matches this method's single parameter. Invoke serializes
            ' the array entries in parameter order, so adding a parameter means extending this
            ' array in the same order.
            Dim results() As Object = Me.Invoke("Save_TopicMessages", New Object() {request})
            ' The Boolean comes from the first element of the result array. A fault throws instead
            ' of returning False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub Save_TopicMessagesAsync(ByVal request As Save_TopicMessagesRequestClass)
            Me.Save_TopicMessagesAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Save_TopicMessagesAsync(ByVal request As Save_TopicMessagesRequestClass, ByVal userState As Object)
            ' The order matters. The delegate must exist before InvokeAsync receives it, because
            ' InvokeAsync is given the delegate value itself, not a reference to this field.
            If (Me.Save_TopicMessagesOperationCompleted Is Nothing) Then
                Me.Save_TopicMessagesOperationCompleted = AddressOf Me.OnSave_TopicMessagesOperationCompleted
            End If
            ' The save result arrives only through Save_TopicMessagesCompleted. Subscribe to that
            ' event beforehand.
            Me.InvokeAsync("Save_TopicMessages", New Object() {request}, Me.Save_TopicMessagesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for Save_TopicMessages. Its Error carries what the synchronous
        ''' Save_TopicMessages would have thrown, such as a SoapException for a service fault.
        ''' </summary>
        Private Sub OnSave_TopicMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.Save_TopicMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Save_TopicMessagesCompleted(Me, New Save_TopicMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a single TopicPrintInfoResponseClass rather than an array, although it takes the
        ''' same request type as the message-list operations below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Get_TopicPrintInfo", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_TopicPrintInfo(ByVal request As Get_TopicMessagesRequestClass) As TopicPrintInfoResponseClass
            Dim results() As Object = Me.Invoke("Get_TopicPrintInfo", New Object() {request})
            ' An absent or nil response element casts to Nothing here. Callers must allow for a
            ' Nothing result before reading its members.
            Return CType(results(0),TopicPrintInfoResponseClass)
        End Function
        
        Public Overloads Sub Get_TopicPrintInfoAsync(ByVal request As Get_TopicMessagesRequestClass)
            Me.Get_TopicPrintInfoAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Get_TopicPrintInfoAsync(ByVal request As Get_TopicMessagesRequestClass, ByVal userState As Object)
            If (Me.Get_TopicPrintInfoOperationCompleted Is Nothing) Then
                Me.Get_TopicPrintInfoOperationCompleted = AddressOf Me.OnGet_TopicPrintInfoOperationCompleted
            End If
            ' userState is also the value CancelAsync expects. Keep a reference to it if this
            ' print-info call may need to be abandoned while pending.
            Me.InvokeAsync("Get_TopicPrintInfo", New Object() {request}, Me.Get_TopicPrintInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises Get_TopicPrintInfoCompleted with Me as the sender. A handler shared by several
        ''' proxy instances can use the sender to tell which proxy finished.
        ''' </summary>
        Private Sub OnGet_TopicPrintInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_TopicPrintInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the same Error, Cancelled and UserState values passed in
                ' from invokeArgs.
                RaiseEvent Get_TopicPrintInfoCompleted(Me, New Get_TopicPrintInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same request type as Get_TopicPrintInfo, Get_TopicMessages and
        ''' Get_BroadcastedMessages, but a different SOAPAction and response type. A value of
        ''' Get_TopicMessagesRequestClass can therefore be passed to any of these four operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Get_BroadcastPrintInfo", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_BroadcastPrintInfo(ByVal request As Get_TopicMessagesRequestClass) As BroadcastPrintInfoResponseClass
            Dim results() As Object = Me.Invoke("Get_BroadcastPrintInfo", New Object() {request})
            ' The result is a single object, not an array. It is Nothing when the response carries
            ' no element.
            Return CType(results(0),BroadcastPrintInfoResponseClass)
        End Function
        
        Public Overloads Sub Get_BroadcastPrintInfoAsync(ByVal request As Get_TopicMessagesRequestClass)
            Me.Get_BroadcastPrintInfoAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Get_BroadcastPrintInfoAsync(ByVal request As Get_TopicMessagesRequestClass, ByVal userState As Object)
            If (Me.Get_BroadcastPrintInfoOperationCompleted Is Nothing) Then
                Me.Get_BroadcastPrintInfoOperationCompleted = AddressOf Me.OnGet_BroadcastPrintInfoOperationCompleted
            End If
            Me.InvokeAsync("Get_BroadcastPrintInfo", New Object() {request}, Me.Get_BroadcastPrintInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for broadcast print info. The object array in invokeArgs.Results is handed on
        ''' without unwrapping, and the typed args class reads the result from it.
        ''' </summary>
        Private Sub OnGet_BroadcastPrintInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_BroadcastPrintInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_BroadcastPrintInfoCompleted(Me, New Get_BroadcastPrintInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Message lists come back as an array of TopicMessagesResponseClass. The wrapped style
        ''' means the array is read from inside the response wrapper element, not from the body
        ''' root.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Get_TopicMessages", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_TopicMessages(ByVal request As Get_TopicMessagesRequestClass) As TopicMessagesResponseClass()
            Dim results() As Object = Me.Invoke("Get_TopicMessages", New Object() {request})
            ' The array is cast straight from results(0). A response element of an unexpected
            ' shape fails here with an InvalidCastException.
            Return CType(results(0),TopicMessagesResponseClass())
        End Function
        
        Public Overloads Sub Get_TopicMessagesAsync(ByVal request As Get_TopicMessagesRequestClass)
            Me.Get_TopicMessagesAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results from this call and from a concurrent Get_TopicPrintInfoAsync call are raised on
        ''' separate events. A handler attached to one operation receives only that operation's
        ''' completions.
        ''' </summary>
        Public Overloads Sub Get_TopicMessagesAsync(ByVal request As Get_TopicMessagesRequestClass, ByVal userState As Object)
            If (Me.Get_TopicMessagesOperationCompleted Is Nothing) Then
                Me.Get_TopicMessagesOperationCompleted = AddressOf Me.OnGet_TopicMessagesOperationCompleted
            End If
            Me.InvokeAsync("Get_TopicMessages", New Object() {request}, Me.Get_TopicMessagesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called once for each finished Get_TopicMessagesAsync call. When several are in flight,
        ''' each completion passes through here separately, in whatever order the replies arrive.
        ''' </summary>
        Private Sub OnGet_TopicMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_TopicMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_TopicMessagesCompleted(Me, New Get_TopicMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns broadcast messages as an array. The request type is shared with
        ''' Get_TopicMessages, but the element type of the result differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Get_BroadcastedMessages", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_BroadcastedMessages(ByVal request As Get_TopicMessagesRequestClass) As BroadcastedMessagesResponseClass()
            Dim results() As Object = Me.Invoke("Get_BroadcastedMessages", New Object() {request})
            ' The cast leaves a null result as Nothing, so check for it before iterating.
            Return CType(results(0),BroadcastedMessagesResponseClass())
        End Function
        
        Public Overloads Sub Get_BroadcastedMessagesAsync(ByVal request As Get_TopicMessagesRequestClass)
            Me.Get_BroadcastedMessagesAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Get_BroadcastedMessagesAsync(ByVal request As Get_TopicMessagesRequestClass, ByVal userState As Object)
            If (Me.Get_BroadcastedMessagesOperationCompleted Is Nothing) Then
                Me.Get_BroadcastedMessagesOperationCompleted = AddressOf Me.OnGet_BroadcastedMessagesOperationCompleted
            End If
            Me.InvokeAsync("Get_BroadcastedMessages", New Object() {request}, Me.Get_BroadcastedMessagesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_BroadcastedMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_BroadcastedMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_BroadcastedMessagesCompleted(Me, New Get_BroadcastedMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Patient topics take their own request type, Get_PatientTopicsRequestClass. The element
        ''' type TopicResponseClass is the same one that Save_Topic and Save_BroadcastTopicMessage
        ''' each return singly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Get_PatientTopics", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_PatientTopics(ByVal request As Get_PatientTopicsRequestClass) As TopicResponseClass()
            Dim results() As Object = Me.Invoke("Get_PatientTopics", New Object() {request})
            ' The cast leaves a null result as Nothing, so check for it before iterating.
            Return CType(results(0),TopicResponseClass())
        End Function
        
        Public Overloads Sub Get_PatientTopicsAsync(ByVal request As Get_PatientTopicsRequestClass)
            Me.Get_PatientTopicsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Get_PatientTopicsAsync(ByVal request As Get_PatientTopicsRequestClass, ByVal userState As Object)
            If (Me.Get_PatientTopicsOperationCompleted Is Nothing) Then
                Me.Get_PatientTopicsOperationCompleted = AddressOf Me.OnGet_PatientTopicsOperationCompleted
            End If
            Me.InvokeAsync("Get_PatientTopics", New Object() {request}, Me.Get_PatientTopicsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' For a call stopped with CancelAsync, Cancelled is True and there are no topics to read.
        ''' Handlers must check it before touching the result.
        ''' </summary>
        Private Sub OnGet_PatientTopicsOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_PatientTopicsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_PatientTopicsCompleted(Me, New Get_PatientTopicsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Save_Topic returns the saved topic as a single TopicResponseClass, unlike
        ''' Save_TopicMessages, which returns only a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Save_Topic", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Save_Topic(ByVal request As Save_TopicRequestClass) As TopicResponseClass
            Dim results() As Object = Me.Invoke("Save_Topic", New Object() {request})
            ' The result is Nothing when the response element is absent. Callers that read
            ' properties from the returned topic must check for Nothing first.
            Return CType(results(0),TopicResponseClass)
        End Function
        
        Public Overloads Sub Save_TopicAsync(ByVal request As Save_TopicRequestClass)
            Me.Save_TopicAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Save_TopicAsync(ByVal request As Save_TopicRequestClass, ByVal userState As Object)
            If (Me.Save_TopicOperationCompleted Is Nothing) Then
                Me.Save_TopicOperationCompleted = AddressOf Me.OnSave_TopicOperationCompleted
            End If
            Me.InvokeAsync("Save_Topic", New Object() {request}, Me.Save_TopicOperationCompleted, userState)
        End Sub
        
        Private Sub OnSave_TopicOperationCompleted(ByVal arg As Object)
            If (Not (Me.Save_TopicCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Save_TopicCompleted(Me, New Save_TopicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes its own request type, Save_BroadcastTopicMessageRequestClass. Like Save_Topic, it
        ''' returns one TopicResponseClass.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Save_BroadcastTopicMessage", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Save_BroadcastTopicMessage(ByVal request As Save_BroadcastTopicMessageRequestClass) As TopicResponseClass
            Dim results() As Object = Me.Invoke("Save_BroadcastTopicMessage", New Object() {request})
            Return CType(results(0),TopicResponseClass)
        End Function
        
        Public Overloads Sub Save_BroadcastTopicMessageAsync(ByVal request As Save_BroadcastTopicMessageRequestClass)
            Me.Save_BroadcastTopicMessageAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Save_BroadcastTopicMessageAsync(ByVal request As Save_BroadcastTopicMessageRequestClass, ByVal userState As Object)
            If (Me.Save_BroadcastTopicMessageOperationCompleted Is Nothing) Then
                Me.Save_BroadcastTopicMessageOperationCompleted = AddressOf Me.OnSave_BroadcastTopicMessageOperationCompleted
            End If
            ' The completion for this call is raised on Save_BroadcastTopicMessageCompleted, not
            ' on Save_TopicCompleted, even though both return the same TopicResponseClass.
            Me.InvokeAsync("Save_BroadcastTopicMessage", New Object() {request}, Me.Save_BroadcastTopicMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnSave_BroadcastTopicMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.Save_BroadcastTopicMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Save_BroadcastTopicMessageCompleted(Me, New Save_BroadcastTopicMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reports the outcome of sending upload notifications as a Boolean. The request type,
        ''' SendMessageAboutFileUploadedRequestClass, does not share the operation's name, so trace
        ''' callers by the type as well as the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/SendPatientPortalUploadNotifications", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendPatientPortalUploadNotifications(ByVal request As SendMessageAboutFileUploadedRequestClass) As Boolean
            Dim results() As Object = Me.Invoke("SendPatientPortalUploadNotifications", New Object() {request})
            ' False can mean either the service refused or the response element was empty. Both
            ' cast to False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendPatientPortalUploadNotificationsAsync(ByVal request As SendMessageAboutFileUploadedRequestClass)
            Me.SendPatientPortalUploadNotificationsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub SendPatientPortalUploadNotificationsAsync(ByVal request As SendMessageAboutFileUploadedRequestClass, ByVal userState As Object)
            If (Me.SendPatientPortalUploadNotificationsOperationCompleted Is Nothing) Then
                Me.SendPatientPortalUploadNotificationsOperationCompleted = AddressOf Me.OnSendPatientPortalUploadNotificationsOperationCompleted
            End If
            ' The notification outcome is delivered only through
            ' SendPatientPortalUploadNotificationsCompleted. Subscribe to that event before
            ' calling.
            Me.InvokeAsync("SendPatientPortalUploadNotifications", New Object() {request}, Me.SendPatientPortalUploadNotificationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendPatientPortalUploadNotificationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendPatientPortalUploadNotificationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendPatientPortalUploadNotificationsCompleted(Me, New SendPatientPortalUploadNotificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return type, PreOpQuestionnaireRequestBaseClass, differs from the submit request
        ''' class. The reply is deserialized into that type's shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Submit_PreOpQuestionnaireSummaryAndRecommendations", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Submit_PreOpQuestionnaireSummaryAndRecommendations(ByVal request As PreOpQuestionnaireSummaryAndRecommendationsSubmitRequestClass) As PreOpQuestionnaireRequestBaseClass
            ' Blocks until the submission reply is read. The returned object is a new instance
            ' built from the response XML, separate from the request object passed in.
            Dim results() As Object = Me.Invoke("Submit_PreOpQuestionnaireSummaryAndRecommendations", New Object() {request})
            Return CType(results(0),PreOpQuestionnaireRequestBaseClass)
        End Function
        
        Public Overloads Sub Submit_PreOpQuestionnaireSummaryAndRecommendationsAsync(ByVal request As PreOpQuestionnaireSummaryAndRecommendationsSubmitRequestClass)
            Me.Submit_PreOpQuestionnaireSummaryAndRecommendationsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Submit_PreOpQuestionnaireSummaryAndRecommendationsAsync(ByVal request As PreOpQuestionnaireSummaryAndRecommendationsSubmitRequestClass, ByVal userState As Object)
            If (Me.Submit_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted Is Nothing) Then
                ' The delegate is created once per proxy instance and shared by all later
                ' submissions.
                Me.Submit_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted = AddressOf Me.OnSubmit_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted
            End If
            ' Each call is sent independently. Two submissions started for the same questionnaire
            ' can both reach the service, because nothing here checks for a pending duplicate.
            Me.InvokeAsync("Submit_PreOpQuestionnaireSummaryAndRecommendations", New Object() {request}, Me.Submit_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmit_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.Submit_PreOpQuestionnaireSummaryAndRecommendationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only if a handler was attached when the reply arrived. Otherwise the
                ' submission's returned object is lost.
                RaiseEvent Submit_PreOpQuestionnaireSummaryAndRecommendationsCompleted(Me, New Submit_PreOpQuestionnaireSummaryAndRecommendationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads back the summary and recommendations using its own request class,
        ''' PreOpQuestionnaireSummaryAndRecommendationsRequestClass, which is distinct from the
        ''' submit request class above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.example/Get_PreOpQuestionnaireSummaryAndRecommendations", RequestNamespace:="http://miteren.example/", ResponseNamespace:="http://miteren.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_PreOpQuestionnaireSummaryAndRecommendations(ByVal request As PreOpQuestionnaireSummaryAndRecommendationsRequestClass) As PreOpQuestionnaireSummaryAndRecommendationsResponseClass
            Dim results() As Object = Me.Invoke("Get_PreOpQuestionnaireSummaryAndRecommendations", New Object() {request})
            ' The result is Nothing when the response holds no element. Callers should not assume
            ' a summary exists before checking.
            Return CType(results(0),PreOpQuestionnaireSummaryAndRecommendationsResponseClass)
        End Function
        
        ''' <summary>
        ''' Delegates to the overload that also takes a userState.
        ''' </summary>
        Public Overloads Sub Get_PreOpQuestionnaireSummaryAndRecommendationsAsync(ByVal request As PreOpQuestionnaireSummaryAndRecommendationsRequestClass)
            ' Passing Nothing as userState leaves no token for CancelAsync to target this
            ' particular call.
            Me.Get_PreOpQuestionnaireSummaryAndRecommendationsAsync(request, Nothing)
        End Sub
        
    End Class
    
End Namespace
