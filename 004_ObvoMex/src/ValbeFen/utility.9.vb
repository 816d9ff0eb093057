' Exposes remote SOAP operations as methods of a client proxy class, and each operation appears
' three ways. The blocking method passes its arguments to the base class Invoke and casts the
' first reply value. The Async pair returns at once: it creates a private completion callback on
' first use and passes it to InvokeAsync. That callback wraps the base class's
' InvokeCompletedEventArgs into the matching Completed event. Option Strict Off permits late
' binding and implicit narrowing, but every result here is still converted explicitly with CType.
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
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetOuraringActivitySummary", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetOuraringActivitySummary(ByVal patientId As Integer) As OuraringActivitySummarySubSet()
        ' Invoke finds this method's SOAP attribute by the name string, so the string must match
        ' the method name exactly; patientId travels as the only element inside the wrapped
        ' request, and a server fault is thrown here as a SoapException.
        Dim results() As Object = Me.Invoke("GetOuraringActivitySummary", New Object() {patientId})
        ' Invoke returns the reply's values in an array whose slot 0 holds the return value; CType
        ' on an array type passes Nothing through unchanged, so callers may receive Nothing
        ' instead of an empty array.
        Return CType(results(0),OuraringActivitySummarySubSet())
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetOuraringActivitySummaryAsync(ByVal patientId As Integer)
        ' Passing Nothing as userState means the completion handler cannot tell this call apart
        ' from other pending calls, and CancelAsync cannot target it.
        Me.GetOuraringActivitySummaryAsync(patientId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetOuraringActivitySummaryAsync(ByVal patientId As Integer, ByVal userState As Object)
        ' The callback delegate is built only on the first async call and kept in the field, so
        ' later calls reuse the same instance instead of allocating a new one each time.
        If (Me.GetOuraringActivitySummaryOperationCompleted Is Nothing) Then
            Me.GetOuraringActivitySummaryOperationCompleted = AddressOf Me.OnGetOuraringActivitySummaryOperationCompleted
        End If
        ' InvokeAsync returns before the reply arrives; the base class later calls the stored
        ' callback through the synchronization context captured at this point, so a UI caller gets
        ' the event on its own thread.
        Me.InvokeAsync("GetOuraringActivitySummary", New Object() {patientId}, Me.GetOuraringActivitySummaryOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetOuraringActivitySummaryOperationCompleted(ByVal arg As Object)
        ' GetOuraringActivitySummaryCompletedEvent is the backing delegate that Visual Basic
        ' creates for the event; when no handler is attached, the cast and the allocation of event
        ' arguments are skipped and the reply is dropped.
        If (Not (Me.GetOuraringActivitySummaryCompletedEvent) Is Nothing) Then
            ' The base class always hands this callback an InvokeCompletedEventArgs, so the cast
            ' from Object cannot fail for calls started by the Async overload above.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded as they are, so a failed call
            ' reaches the handler through Error instead of being thrown, and the handler should
            ' check Error and Cancelled before it reads any result.
            RaiseEvent GetOuraringActivitySummaryCompleted(Me, New GetOuraringActivitySummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/unregisterFormGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub unregisterFormGroup(ByVal formId As String)
        ' The operation returns nothing, so the array that Invoke returns is discarded; only a
        ' thrown exception tells the caller that the call failed.
        Me.Invoke("unregisterFormGroup", New Object() {formId})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub unregisterFormGroupAsync(ByVal formId As String)
        ' Delegates to the overload that takes userState and passes Nothing, the same convention
        ' that every one-argument Async overload in this class follows.
        Me.unregisterFormGroupAsync(formId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub unregisterFormGroupAsync(ByVal formId As String, ByVal userState As Object)
        If (Me.unregisterFormGroupOperationCompleted Is Nothing) Then
            ' A second Async call made while the first is still pending finds the field already
            ' set, so both calls complete through this single callback.
            Me.unregisterFormGroupOperationCompleted = AddressOf Me.OnunregisterFormGroupOperationCompleted
        End If
        ' formId is wrapped in a one-element array, because InvokeAsync, like Invoke, maps array
        ' positions to the declared parameters in order.
        Me.InvokeAsync("unregisterFormGroup", New Object() {formId}, Me.unregisterFormGroupOperationCompleted, userState)
    End Sub
    
    Private Sub OnunregisterFormGroupOperationCompleted(ByVal arg As Object)
        ' If no handler is subscribed, the completion, including any error, is ignored without
        ' notice.
        If (Not (Me.unregisterFormGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' No Results are passed because the operation returns no value; a plain
            ' AsyncCompletedEventArgs carries only the error, the cancel flag and the caller's
            ' state.
            RaiseEvent unregisterFormGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/unregisterChatTopicGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub unregisterChatTopicGroup(ByVal topicId As String)
        ' Like unregisterFormGroup, this blocks until the server replies and reports failure only
        ' by throwing.
        Me.Invoke("unregisterChatTopicGroup", New Object() {topicId})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub unregisterChatTopicGroupAsync(ByVal topicId As String)
        Me.unregisterChatTopicGroupAsync(topicId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub unregisterChatTopicGroupAsync(ByVal topicId As String, ByVal userState As Object)
        If (Me.unregisterChatTopicGroupOperationCompleted Is Nothing) Then
            ' The delegate is bound to this instance's private handler, so events are raised on
            ' the same proxy object that started the call.
            Me.unregisterChatTopicGroupOperationCompleted = AddressOf Me.OnunregisterChatTopicGroupOperationCompleted
        End If
        ' topicId is the only value sent; the callback and userState are kept by the base class
        ' until the reply or cancellation arrives.
        Me.InvokeAsync("unregisterChatTopicGroup", New Object() {topicId}, Me.unregisterChatTopicGroupOperationCompleted, userState)
    End Sub
    
    Private Sub OnunregisterChatTopicGroupOperationCompleted(ByVal arg As Object)
        If (Not (Me.unregisterChatTopicGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised with AsyncCompletedEventArgs because there is no result; handlers receive the
            ' proxy itself as the sender.
            RaiseEvent unregisterChatTopicGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/registerChatTopicGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub registerChatTopicGroup(ByVal topicId As String, ByVal conId As String)
        ' Argument order matters: topicId then conId must match the method's parameter order,
        ' because Invoke serializes array element i as parameter i; swapping them sends each value
        ' under the other's name.
        Me.Invoke("registerChatTopicGroup", New Object() {topicId, conId})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub registerChatTopicGroupAsync(ByVal topicId As String, ByVal conId As String)
        ' Forwards both identifiers unchanged and adds a Nothing userState.
        Me.registerChatTopicGroupAsync(topicId, conId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub registerChatTopicGroupAsync(ByVal topicId As String, ByVal conId As String, ByVal userState As Object)
        ' Lazy initialization of this callback is independent of the other operations; each
        ' operation keeps its own delegate field.
        If (Me.registerChatTopicGroupOperationCompleted Is Nothing) Then
            Me.registerChatTopicGroupOperationCompleted = AddressOf Me.OnregisterChatTopicGroupOperationCompleted
        End If
        ' Both values are packed in the same order as in the blocking call, so the sync and async
        ' paths send identical requests.
        Me.InvokeAsync("registerChatTopicGroup", New Object() {topicId, conId}, Me.registerChatTopicGroupOperationCompleted, userState)
    End Sub
    
    Private Sub OnregisterChatTopicGroupOperationCompleted(ByVal arg As Object)
        ' The event field check keeps the cast and the allocation below off the path when no one
        ' is listening.
        If (Not (Me.registerChatTopicGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' As with the other operations that return no value, the handler learns only whether
            ' the call succeeded, failed or was cancelled.
            RaiseEvent registerChatTopicGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetZoomCalloutList", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetZoomCalloutList() As CalloutInfo()
        ' New Object(-1) {} declares an upper bound of -1, giving an array of length 0, which
        ' matches the operation's zero parameters; the request element is sent with no children.
        Dim results() As Object = Me.Invoke("GetZoomCalloutList", New Object(-1) {})
        ' Slot 0 of the reply is cast to a CalloutInfo array; a reply that carries no list yields
        ' Nothing, not an empty array.
        Return CType(results(0),CalloutInfo())
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetZoomCalloutListAsync()
        ' With no request arguments, the only thing this overload supplies is the Nothing
        ' userState.
        Me.GetZoomCalloutListAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetZoomCalloutListAsync(ByVal userState As Object)
        If (Me.GetZoomCalloutListOperationCompleted Is Nothing) Then
            Me.GetZoomCalloutListOperationCompleted = AddressOf Me.OnGetZoomCalloutListOperationCompleted
        End If
        ' The same empty array is used as in the blocking call, so both paths send an identical
        ' request with no parameters.
        Me.InvokeAsync("GetZoomCalloutList", New Object(-1) {}, Me.GetZoomCalloutListOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetZoomCalloutListOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the fetched list is discarded once the call completes.
        If (Not (Me.GetZoomCalloutListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed on so the typed event arguments can expose the list; when Error is
            ' set, that result is not meaningful.
            RaiseEvent GetZoomCalloutListCompleted(Me, New GetZoomCalloutListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/TryZoomCallout", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub TryZoomCallout(ByVal request As TryZoomCalloutRequestClass)
        ' The whole request object is serialized as one parameter element, so every public field
        ' the XML serializer sees in it is sent.
        Me.Invoke("TryZoomCallout", New Object() {request})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TryZoomCalloutAsync(ByVal request As TryZoomCalloutRequestClass)
        ' The request object is passed by reference to the overload and is serialized only when
        ' the call is actually sent.
        Me.TryZoomCalloutAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TryZoomCalloutAsync(ByVal request As TryZoomCalloutRequestClass, ByVal userState As Object)
        If (Me.TryZoomCalloutOperationCompleted Is Nothing) Then
            Me.TryZoomCalloutOperationCompleted = AddressOf Me.OnTryZoomCalloutOperationCompleted
        End If
        ' The request should not be changed after this returns, because it may still be serialized
        ' while the call is in progress.
        Me.InvokeAsync("TryZoomCallout", New Object() {request}, Me.TryZoomCalloutOperationCompleted, userState)
    End Sub
    
    Private Sub OnTryZoomCalloutOperationCompleted(ByVal arg As Object)
        If (Not (Me.TryZoomCalloutCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' TryZoomCallout returns no value, so completion reports only Error, Cancelled and
            ' UserState.
            RaiseEvent TryZoomCalloutCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetScheduledZoomCallout", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetScheduledZoomCallout(ByVal request As ScheduledZoomCalloutRequestClass) As String
        ' Sends the request object and blocks; the reply's return value comes back as the first
        ' array element.
        Dim results() As Object = Me.Invoke("GetScheduledZoomCallout", New Object() {request})
        ' CType to String keeps Nothing as Nothing, so an absent return value reaches the caller
        ' as Nothing, not as an empty string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetScheduledZoomCalloutAsync(ByVal request As ScheduledZoomCalloutRequestClass)
        Me.GetScheduledZoomCalloutAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetScheduledZoomCalloutAsync(ByVal request As ScheduledZoomCalloutRequestClass, ByVal userState As Object)
        ' The callback field for this operation is set once, whether the first caller passed a
        ' userState or not.
        If (Me.GetScheduledZoomCalloutOperationCompleted Is Nothing) Then
            Me.GetScheduledZoomCalloutOperationCompleted = AddressOf Me.OnGetScheduledZoomCalloutOperationCompleted
        End If
        ' userState does not go into the SOAP message; the base class keeps it only to hand back
        ' in the completion arguments.
        Me.InvokeAsync("GetScheduledZoomCallout", New Object() {request}, Me.GetScheduledZoomCalloutOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetScheduledZoomCalloutOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetScheduledZoomCalloutCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed event arguments receive the raw Results array, from which the string reply
            ' is taken.
            RaiseEvent GetScheduledZoomCalloutCompleted(Me, New GetScheduledZoomCalloutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SaveAssignedDoctorChanges", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SaveAssignedDoctorChanges(ByVal referralId As Integer, ByVal csvUsers As String)
        ' referralId and csvUsers are sent as two separate elements, in this order; the string is
        ' passed through as it is, with no parsing or checking.
        Me.Invoke("SaveAssignedDoctorChanges", New Object() {referralId, csvUsers})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SaveAssignedDoctorChangesAsync(ByVal referralId As Integer, ByVal csvUsers As String)
        ' Adds Nothing as userState and keeps the order of the two arguments.
        Me.SaveAssignedDoctorChangesAsync(referralId, csvUsers, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SaveAssignedDoctorChangesAsync(ByVal referralId As Integer, ByVal csvUsers As String, ByVal userState As Object)
        If (Me.SaveAssignedDoctorChangesOperationCompleted Is Nothing) Then
            Me.SaveAssignedDoctorChangesOperationCompleted = AddressOf Me.OnSaveAssignedDoctorChangesOperationCompleted
        End If
        ' The argument array must list the same two values in the same order as the blocking call,
        ' or the server receives them under each other's names.
        Me.InvokeAsync("SaveAssignedDoctorChanges", New Object() {referralId, csvUsers}, Me.SaveAssignedDoctorChangesOperationCompleted, userState)
    End Sub
    
    Private Sub OnSaveAssignedDoctorChangesOperationCompleted(ByVal arg As Object)
        If (Not (Me.SaveAssignedDoctorChangesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A save that fails on the server reaches the handler only through Error, because
            ' nothing is returned to inspect.
            RaiseEvent SaveAssignedDoctorChangesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/CreateAndSendZoomForPatVisit", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreateAndSendZoomForPatVisit(ByVal request As PatVisitInfoRequestClass) As PatVisitInfoResponseClass
        ' A request object goes out and a response object comes back; a SOAP fault is thrown here,
        ' not returned inside the response.
        Dim results() As Object = Me.Invoke("CreateAndSendZoomForPatVisit", New Object() {request})
        ' The cast expects the reply to deserialize as PatVisitInfoResponseClass; a reply with no
        ' return element gives Nothing.
        Return CType(results(0),PatVisitInfoResponseClass)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CreateAndSendZoomForPatVisitAsync(ByVal request As PatVisitInfoRequestClass)
        Me.CreateAndSendZoomForPatVisitAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CreateAndSendZoomForPatVisitAsync(ByVal request As PatVisitInfoRequestClass, ByVal userState As Object)
        ' Like the other operations, this checks the field before assigning it, so repeated calls
        ' neither replace nor duplicate the delegate.
        If (Me.CreateAndSendZoomForPatVisitOperationCompleted Is Nothing) Then
            Me.CreateAndSendZoomForPatVisitOperationCompleted = AddressOf Me.OnCreateAndSendZoomForPatVisitOperationCompleted
        End If
        ' The call is queued at once and the response object is delivered later through
        ' CreateAndSendZoomForPatVisitCompleted.
        Me.InvokeAsync("CreateAndSendZoomForPatVisit", New Object() {request}, Me.CreateAndSendZoomForPatVisitOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreateAndSendZoomForPatVisitOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreateAndSendZoomForPatVisitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results goes to the typed event arguments so that handlers can read the response
            ' object.
            RaiseEvent CreateAndSendZoomForPatVisitCompleted(Me, New CreateAndSendZoomForPatVisitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/CreateZoomMeeting", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreateZoomMeeting() As String
        ' Takes no arguments, so the zero-length array is all that is sent; the created value
        ' comes back as a string.
        Dim results() As Object = Me.Invoke("CreateZoomMeeting", New Object(-1) {})
        ' If the server returns no string, the caller gets Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CreateZoomMeetingAsync()
        Me.CreateZoomMeetingAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CreateZoomMeetingAsync(ByVal userState As Object)
        If (Me.CreateZoomMeetingOperationCompleted Is Nothing) Then
            Me.CreateZoomMeetingOperationCompleted = AddressOf Me.OnCreateZoomMeetingOperationCompleted
        End If
        ' The empty argument array matches the blocking CreateZoomMeeting call.
        Me.InvokeAsync("CreateZoomMeeting", New Object(-1) {}, Me.CreateZoomMeetingOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreateZoomMeetingOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreateZoomMeetingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The string result is passed on through Results, not returned from this Async method,
            ' which is a Sub.
            RaiseEvent CreateZoomMeetingCompleted(Me, New CreateZoomMeetingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/sendNotifications", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function sendNotifications(ByVal request As NotificationsRequest) As Boolean
        ' The notification request is sent as one element, and the server's Boolean is the first
        ' reply value.
        Dim results() As Object = Me.Invoke("sendNotifications", New Object() {request})
        ' CType of Nothing to Boolean gives False, so a reply with no value reads the same as an
        ' explicit False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub sendNotificationsAsync(ByVal request As NotificationsRequest)
        Me.sendNotificationsAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub sendNotificationsAsync(ByVal request As NotificationsRequest, ByVal userState As Object)
        If (Me.sendNotificationsOperationCompleted Is Nothing) Then
            Me.sendNotificationsOperationCompleted = AddressOf Me.OnsendNotificationsOperationCompleted
        End If
        ' The Boolean outcome arrives only in the completion event, never as a return value from
        ' this Sub.
        Me.InvokeAsync("sendNotifications", New Object() {request}, Me.sendNotificationsOperationCompleted, userState)
    End Sub
    
    Private Sub OnsendNotificationsOperationCompleted(ByVal arg As Object)
        If (Not (Me.sendNotificationsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers should read the Boolean only when Error is Nothing and Cancelled is False.
            RaiseEvent sendNotificationsCompleted(Me, New sendNotificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/schedulerGetEventByID", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function schedulerGetEventByID(ByVal request As geteventidrequestclass) As AvailabilityInfo()
        ' Despite the singular name, the reply is cast to an array of AvailabilityInfo, so several
        ' entries, or none, may come back.
        Dim results() As Object = Me.Invoke("schedulerGetEventByID", New Object() {request})
        ' An absent array reaches the caller as Nothing, so check for Nothing before reading
        ' Length.
        Return CType(results(0),AvailabilityInfo())
    End Function
    
    '''<remarks/>
    Public Overloads Sub schedulerGetEventByIDAsync(ByVal request As geteventidrequestclass)
        Me.schedulerGetEventByIDAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub schedulerGetEventByIDAsync(ByVal request As geteventidrequestclass, ByVal userState As Object)
        If (Me.schedulerGetEventByIDOperationCompleted Is Nothing) Then
            Me.schedulerGetEventByIDOperationCompleted = AddressOf Me.OnschedulerGetEventByIDOperationCompleted
        End If
        ' geteventidrequestclass is serialized at send time, like the other request objects.
        Me.InvokeAsync("schedulerGetEventByID", New Object() {request}, Me.schedulerGetEventByIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnschedulerGetEventByIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.schedulerGetEventByIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The array result travels through Results to the typed event arguments.
            RaiseEvent schedulerGetEventByIDCompleted(Me, New schedulerGetEventByIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/schedulerResendAppointmentNotifications", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function schedulerResendAppointmentNotifications(ByVal request As ResendAppointmentRequest) As ResendAppointmentClassResponse
        ' Sends the resend request and blocks until the response object or a fault arrives.
        Dim results() As Object = Me.Invoke("schedulerResendAppointmentNotifications", New Object() {request})
        ' Reads slot 0 only; the wrapped reply has no other values to consider.
        Return CType(results(0),ResendAppointmentClassResponse)
    End Function
    
    '''<remarks/>
    Public Overloads Sub schedulerResendAppointmentNotificationsAsync(ByVal request As ResendAppointmentRequest)
        Me.schedulerResendAppointmentNotificationsAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub schedulerResendAppointmentNotificationsAsync(ByVal request As ResendAppointmentRequest, ByVal userState As Object)
        If (Me.schedulerResendAppointmentNotificationsOperationCompleted Is Nothing) Then
            Me.schedulerResendAppointmentNotificationsOperationCompleted = AddressOf Me.OnschedulerResendAppointmentNotificationsOperationCompleted
        End If
        ' The callback set just above is used for every later resend call on this proxy.
        Me.InvokeAsync("schedulerResendAppointmentNotifications", New Object() {request}, Me.schedulerResendAppointmentNotificationsOperationCompleted, userState)
    End Sub
    
    Private Sub OnschedulerResendAppointmentNotificationsOperationCompleted(ByVal arg As Object)
        If (Not (Me.schedulerResendAppointmentNotificationsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments carry the response object, or the error if the call failed.
            RaiseEvent schedulerResendAppointmentNotificationsCompleted(Me, New schedulerResendAppointmentNotificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/schedulerDeleteAppointment", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function schedulerDeleteAppointment(ByVal request As DeleteAppointmentRequest) As DeleteAppointmentClassResponse
        ' The delete outcome comes back as a response object, not as a Boolean or an exception,
        ' unless the server sends a fault.
        Dim results() As Object = Me.Invoke("schedulerDeleteAppointment", New Object() {request})
        ' Cast to DeleteAppointmentClassResponse; Nothing if the reply has no return value.
        Return CType(results(0),DeleteAppointmentClassResponse)
    End Function
    
    '''<remarks/>
    Public Overloads Sub schedulerDeleteAppointmentAsync(ByVal request As DeleteAppointmentRequest)
        Me.schedulerDeleteAppointmentAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub schedulerDeleteAppointmentAsync(ByVal request As DeleteAppointmentRequest, ByVal userState As Object)
        If (Me.schedulerDeleteAppointmentOperationCompleted Is Nothing) Then
            Me.schedulerDeleteAppointmentOperationCompleted = AddressOf Me.OnschedulerDeleteAppointmentOperationCompleted
        End If
        ' The request and userState are passed on, and completion goes through
        ' schedulerDeleteAppointmentCompleted.
        Me.InvokeAsync("schedulerDeleteAppointment", New Object() {request}, Me.schedulerDeleteAppointmentOperationCompleted, userState)
    End Sub
    
    Private Sub OnschedulerDeleteAppointmentOperationCompleted(ByVal arg As Object)
        If (Not (Me.schedulerDeleteAppointmentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent schedulerDeleteAppointmentCompleted(Me, New schedulerDeleteAppointmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/schedulerReminder", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function schedulerReminder(ByVal request As SchedulerReminderRequest) As Boolean
        ' The reminder result is a Boolean carried in the first reply value.
        Dim results() As Object = Me.Invoke("schedulerReminder", New Object() {request})
        ' As with sendNotifications, a missing value becomes False through CType.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub schedulerReminderAsync(ByVal request As SchedulerReminderRequest)
        Me.schedulerReminderAsync(request, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub schedulerReminderAsync(ByVal request As SchedulerReminderRequest, ByVal userState As Object)
        If (Me.schedulerReminderOperationCompleted Is Nothing) Then
            Me.schedulerReminderOperationCompleted = AddressOf Me.OnschedulerReminderOperationCompleted
        End If
        ' The Boolean reaches subscribers only through the event, so a caller without a handler
        ' never sees it.
        Me.InvokeAsync("schedulerReminder", New Object() {request}, Me.schedulerReminderOperationCompleted, userState)
    End Sub
    
    Private Sub OnschedulerReminderOperationCompleted(ByVal arg As Object)
        If (Not (Me.schedulerReminderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded so that the typed arguments can expose the Boolean.
            RaiseEvent schedulerReminderCompleted(Me, New schedulerReminderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/schedulerCreateAppointment", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function schedulerCreateAppointment(ByVal request As CreateAppointmentRequest) As CreateAppointmentClassResponse
        ' Sends the appointment request and blocks; the reply is cast to
        ' CreateAppointmentClassResponse.
        Dim results() As Object = Me.Invoke("schedulerCreateAppointment", New Object() {request})
        ' Nothing comes back if the reply carries no return element.
        Return CType(results(0),CreateAppointmentClassResponse)
    End Function
    
    '''<remarks/>
    Public Overloads Sub schedulerCreateAppointmentAsync(ByVal request As CreateAppointmentRequest)
        ' Forwards the request with a Nothing userState to the overload that takes userState.
        Me.schedulerCreateAppointmentAsync(request, Nothing)
    End Sub
    
End Class
End Namespace
