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
        ''' Starts the create-appointment call without blocking; userState is returned unchanged in
        ''' the Completed event's arguments, so a caller that starts several calls can tell which
        ''' one finished.
        ''' </summary>
        Public Overloads Sub schedulerCreateAppointmentAsync(ByVal request As CreateAppointmentRequest, ByVal userState As Object)
            ' The completion delegate is built only on the first async call and kept in a field,
            ' so later calls reuse the same SendOrPostCallback; it must be assigned before
            ' InvokeAsync below, which takes it as the callback.
            If (Me.schedulerCreateAppointmentOperationCompleted Is Nothing) Then
                Me.schedulerCreateAppointmentOperationCompleted = AddressOf Me.OnschedulerCreateAppointmentOperationCompleted
            End If
            ' The request travels as the single element of the parameter array. InvokeAsync
            ' returns at once, and when the SOAP exchange ends the base class calls the cached
            ' callback with an InvokeCompletedEventArgs carrying the results array, any exception,
            ' the cancellation flag and this userState.
            Me.InvokeAsync("schedulerCreateAppointment", New Object() {request}, Me.schedulerCreateAppointmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous create-appointment call ends, whether it succeeded, failed or
        ''' was cancelled; through the event-based async pattern of the base class it runs in the
        ''' synchronization context that was current when the call started. It does not throw on a
        ''' failed call but passes the error on inside the event arguments.
        ''' </summary>
        Private Sub OnschedulerCreateAppointmentOperationCompleted(ByVal arg As Object)
            ' In VB, Is binds tighter than Not, so this reads as Not (field Is Nothing): the typed
            ' arguments are only built when at least one handler is attached. The field ending in
            ' Event is the hidden delegate field VB creates for the event of that name.
            If (Not (Me.schedulerCreateAppointmentCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands its callback an
                ' InvokeCompletedEventArgs; any other argument type would raise
                ' InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed arguments in
                ' that order; subscribers read the outcome from these arguments rather than from a
                ' return value.
                RaiseEvent schedulerCreateAppointmentCompleted(Me, New schedulerCreateAppointmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute sets the SOAPAction to this URI, places the request and response wrapper
        ''' elements in the service namespace, and selects literal, wrapped document style, so the
        ''' request object is serialized inside an element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/SendSignalRForDashboardWVMReadyToggle", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendSignalRForDashboardWVMReadyToggle(ByVal request As DashboardWVMReadyToggleRequestClass) As Boolean
            ' Invoke blocks the calling thread until the response arrives; a SOAP fault or a
            ' transport failure comes out of this call as an exception, not as a False result.
            Dim results() As Object = Me.Invoke("SendSignalRForDashboardWVMReadyToggle", New Object() {request})
            ' The return value is the first element of the results array; CType converts a Nothing
            ' element to False rather than throwing, so False alone does not show that the service
            ' answered.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so completions of overlapping calls started through this
        ''' overload cannot be told apart by their state.
        ''' </summary>
        Public Overloads Sub SendSignalRForDashboardWVMReadyToggleAsync(ByVal request As DashboardWVMReadyToggleRequestClass)
            Me.SendSignalRForDashboardWVMReadyToggleAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub SendSignalRForDashboardWVMReadyToggleAsync(ByVal request As DashboardWVMReadyToggleRequestClass, ByVal userState As Object)
            ' Same one-time delegate caching as the appointment call, bound to the handler for the
            ' dashboard ready-toggle operation.
            If (Me.SendSignalRForDashboardWVMReadyToggleOperationCompleted Is Nothing) Then
                Me.SendSignalRForDashboardWVMReadyToggleOperationCompleted = AddressOf Me.OnSendSignalRForDashboardWVMReadyToggleOperationCompleted
            End If
            ' The operation name here must match the synchronous function's name exactly, or the
            ' base class cannot find the attribute settings for the request.
            Me.InvokeAsync("SendSignalRForDashboardWVMReadyToggle", New Object() {request}, Me.SendSignalRForDashboardWVMReadyToggleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the finished ready-toggle call's outcome in its own typed arguments; the Boolean
        ''' result stays inside Results until a subscriber reads it.
        ''' </summary>
        Private Sub OnSendSignalRForDashboardWVMReadyToggleOperationCompleted(ByVal arg As Object)
            ' Without an attached handler the finished call's result and any error are dropped
            ' silently, since nothing else in this handler records them.
            If (Not (Me.SendSignalRForDashboardWVMReadyToggleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendSignalRForDashboardWVMReadyToggleCompleted(Me, New SendSignalRForDashboardWVMReadyToggleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation without request data: the wrapped request element for it has no child
        ''' elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerCUAvailabalSites", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerCUAvailabalSites() As SitesInfo()
            ' New Object(-1) {} is a zero-length array, because VB sizes arrays by upper bound and
            ' -1 gives a length of 0, matching the method's zero parameters.
            Dim results() As Object = Me.Invoke("schedulerCUAvailabalSites", New Object(-1) {})
            ' The response is cast to a SitesInfo array; CType passes Nothing through unchanged
            ' for array types, so callers that index the result should allow for Nothing as well
            ' as an empty array.
            Return CType(results(0),SitesInfo())
        End Function
        
        Public Overloads Sub schedulerCUAvailabalSitesAsync()
            ' Forwards with Nothing as userState; with no request there is nothing else to pass.
            Me.schedulerCUAvailabalSitesAsync(Nothing)
        End Sub
        
        Public Overloads Sub schedulerCUAvailabalSitesAsync(ByVal userState As Object)
            ' The sites delegate is cached in its own field, so each operation keeps a separate
            ' callback and completions never cross between operations.
            If (Me.schedulerCUAvailabalSitesOperationCompleted Is Nothing) Then
                Me.schedulerCUAvailabalSitesOperationCompleted = AddressOf Me.OnschedulerCUAvailabalSitesOperationCompleted
            End If
            ' An empty parameter array is sent here as in the blocking call; the same array shape
            ' is needed by both paths.
            Me.InvokeAsync("schedulerCUAvailabalSites", New Object(-1) {}, Me.schedulerCUAvailabalSitesOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerCUAvailabalSitesOperationCompleted(ByVal arg As Object)
            ' Only raises schedulerCUAvailabalSitesCompleted when a handler is attached; otherwise
            ' the site list from the finished call is discarded.
            If (Not (Me.schedulerCUAvailabalSitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The SitesInfo array is not cast here; it stays in the generic Results array
                ' handed to the typed arguments.
                RaiseEvent schedulerCUAvailabalSitesCompleted(Me, New schedulerCUAvailabalSitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another parameterless operation; its response is read as an array of ResourceInfo, the
        ''' same element type returned by the specialist-listing calls below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerCUAsSpecialist", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerCUAsSpecialist() As ResourceInfo()
            ' Zero-length parameter array, as for the sites call, because the method takes no
            ' arguments.
            Dim results() As Object = Me.Invoke("schedulerCUAsSpecialist", New Object(-1) {})
            ' CType raises InvalidCastException if the first result is not a ResourceInfo array,
            ' and yields Nothing if the element is Nothing.
            Return CType(results(0),ResourceInfo())
        End Function
        
        Public Overloads Sub schedulerCUAsSpecialistAsync()
            Me.schedulerCUAsSpecialistAsync(Nothing)
        End Sub
        
        Public Overloads Sub schedulerCUAsSpecialistAsync(ByVal userState As Object)
            ' Lazily caches the callback for this operation; a second async call while one is
            ' pending uses the same delegate instance.
            If (Me.schedulerCUAsSpecialistOperationCompleted Is Nothing) Then
                Me.schedulerCUAsSpecialistOperationCompleted = AddressOf Me.OnschedulerCUAsSpecialistOperationCompleted
            End If
            ' The call returns before the service answers; the specialist list reaches the caller
            ' only through schedulerCUAsSpecialistCompleted.
            Me.InvokeAsync("schedulerCUAsSpecialist", New Object(-1) {}, Me.schedulerCUAsSpecialistOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerCUAsSpecialistOperationCompleted(ByVal arg As Object)
            ' Handler check as above; the error of a failed call is carried in invokeArgs.Error
            ' and not thrown here.
            If (Not (Me.schedulerCUAsSpecialistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerCUAsSpecialistCompleted(Me, New schedulerCUAsSpecialistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a schedulerSpecialistsAvailRequest; schedulerSUAvailability below accepts the same
        ''' request type, so one request object can feed both calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerSpecialistsAvail", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerSpecialistsAvail(ByVal request As schedulerSpecialistsAvailRequest) As ResourceInfo()
            ' The single request object is wrapped in a one-element parameter array, matching the
            ' one parameter of this method.
            Dim results() As Object = Me.Invoke("schedulerSpecialistsAvail", New Object() {request})
            ' Returns the specialists as ResourceInfo entries; failures surface as exceptions from
            ' Invoke before this cast runs.
            Return CType(results(0),ResourceInfo())
        End Function
        
        Public Overloads Sub schedulerSpecialistsAvailAsync(ByVal request As schedulerSpecialistsAvailRequest)
            ' Forwards the request with Nothing as userState.
            Me.schedulerSpecialistsAvailAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerSpecialistsAvailAsync(ByVal request As schedulerSpecialistsAvailRequest, ByVal userState As Object)
            ' Creates the callback for the specialists-available operation on first use and keeps
            ' it for later calls.
            If (Me.schedulerSpecialistsAvailOperationCompleted Is Nothing) Then
                Me.schedulerSpecialistsAvailOperationCompleted = AddressOf Me.OnschedulerSpecialistsAvailOperationCompleted
            End If
            ' The request object is placed in the parameter array unchanged, and its fields should
            ' not be changed until the call completes.
            Me.InvokeAsync("schedulerSpecialistsAvail", New Object() {request}, Me.schedulerSpecialistsAvailOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerSpecialistsAvailOperationCompleted(ByVal arg As Object)
            ' Builds typed arguments only when a subscriber exists.
            If (Not (Me.schedulerSpecialistsAvailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerSpecialistsAvailCompleted(Me, New schedulerSpecialistsAvailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches specialists for one site from a singleSiteSpecialistRequest and returns them as
        ''' ResourceInfo entries, like the other specialist lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/GetSingleSiteSpecialists", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSingleSiteSpecialists(ByVal request As singleSiteSpecialistRequest) As ResourceInfo()
            ' Blocking call whose name must match this function's name for the base class to find
            ' its SOAP settings.
            Dim results() As Object = Me.Invoke("GetSingleSiteSpecialists", New Object() {request})
            Return CType(results(0),ResourceInfo())
        End Function
        
        Public Overloads Sub GetSingleSiteSpecialistsAsync(ByVal request As singleSiteSpecialistRequest)
            Me.GetSingleSiteSpecialistsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub GetSingleSiteSpecialistsAsync(ByVal request As singleSiteSpecialistRequest, ByVal userState As Object)
            ' One-time creation of the single-site callback; the field stays set for the life of
            ' the proxy instance.
            If (Me.GetSingleSiteSpecialistsOperationCompleted Is Nothing) Then
                Me.GetSingleSiteSpecialistsOperationCompleted = AddressOf Me.OnGetSingleSiteSpecialistsOperationCompleted
            End If
            ' Starts the single-site lookup; the outcome arrives on
            ' GetSingleSiteSpecialistsCompleted.
            Me.InvokeAsync("GetSingleSiteSpecialists", New Object() {request}, Me.GetSingleSiteSpecialistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSingleSiteSpecialistsOperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when nobody listens for the single-site result.
            If (Not (Me.GetSingleSiteSpecialistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSingleSiteSpecialistsCompleted(Me, New GetSingleSiteSpecialistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Referral specialist lookup; it has its own request type and returns ResourceInfo entries
        ''' like the other specialist calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerCUAvailabalReferralSpecialists", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerCUAvailabalReferralSpecialists(ByVal request As schedulerCUAvailabalReferralSpecialistsRequest) As ResourceInfo()
            ' Sends the referral request as the only element of the parameter array.
            Dim results() As Object = Me.Invoke("schedulerCUAvailabalReferralSpecialists", New Object() {request})
            Return CType(results(0),ResourceInfo())
        End Function
        
        Public Overloads Sub schedulerCUAvailabalReferralSpecialistsAsync(ByVal request As schedulerCUAvailabalReferralSpecialistsRequest)
            Me.schedulerCUAvailabalReferralSpecialistsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerCUAvailabalReferralSpecialistsAsync(ByVal request As schedulerCUAvailabalReferralSpecialistsRequest, ByVal userState As Object)
            ' Caches the referral callback the first time an async referral lookup starts.
            If (Me.schedulerCUAvailabalReferralSpecialistsOperationCompleted Is Nothing) Then
                Me.schedulerCUAvailabalReferralSpecialistsOperationCompleted = AddressOf Me.OnschedulerCUAvailabalReferralSpecialistsOperationCompleted
            End If
            ' The userState given here returns unchanged in the referral Completed event's
            ' arguments.
            Me.InvokeAsync("schedulerCUAvailabalReferralSpecialists", New Object() {request}, Me.schedulerCUAvailabalReferralSpecialistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerCUAvailabalReferralSpecialistsOperationCompleted(ByVal arg As Object)
            ' Raises the referral Completed event only when it has subscribers.
            If (Not (Me.schedulerCUAvailabalReferralSpecialistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerCUAvailabalReferralSpecialistsCompleted(Me, New schedulerCUAvailabalReferralSpecialistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a schedulerCUAvailabalSpecialistsRequest; the same request type is also taken by
        ''' schedulerSUsAvailability and schedulerSUsAvailabilityMAYBEBETTERNEEDTEST.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerCUAvailabalSpecialists", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerCUAvailabalSpecialists(ByVal request As schedulerCUAvailabalSpecialistsRequest) As ResourceInfo()
            ' Blocking lookup that throws on fault instead of returning an empty list.
            Dim results() As Object = Me.Invoke("schedulerCUAvailabalSpecialists", New Object() {request})
            Return CType(results(0),ResourceInfo())
        End Function
        
        Public Overloads Sub schedulerCUAvailabalSpecialistsAsync(ByVal request As schedulerCUAvailabalSpecialistsRequest)
            Me.schedulerCUAvailabalSpecialistsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerCUAvailabalSpecialistsAsync(ByVal request As schedulerCUAvailabalSpecialistsRequest, ByVal userState As Object)
            ' Delegate for this operation is created once and stored, following the same order as
            ' the other Async overloads.
            If (Me.schedulerCUAvailabalSpecialistsOperationCompleted Is Nothing) Then
                Me.schedulerCUAvailabalSpecialistsOperationCompleted = AddressOf Me.OnschedulerCUAvailabalSpecialistsOperationCompleted
            End If
            ' Non-blocking form of the lookup; its outcome comes through
            ' schedulerCUAvailabalSpecialistsCompleted.
            Me.InvokeAsync("schedulerCUAvailabalSpecialists", New Object() {request}, Me.schedulerCUAvailabalSpecialistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerCUAvailabalSpecialistsOperationCompleted(ByVal arg As Object)
            ' Handler presence test before building the typed arguments.
            If (Not (Me.schedulerCUAvailabalSpecialistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerCUAvailabalSpecialistsCompleted(Me, New schedulerCUAvailabalSpecialistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns availability as AvailabilityInfo entries for a
        ''' schedulerCUAvailabilityrequestclass request; the availability calls that follow share
        ''' this return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerCUAvailability", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerCUAvailability(ByVal request As schedulerCUAvailabilityrequestclass) As AvailabilityInfo()
            ' Wraps the availability request in a one-element array for Invoke.
            Dim results() As Object = Me.Invoke("schedulerCUAvailability", New Object() {request})
            ' The cast expects an AvailabilityInfo array; Nothing passes through unchanged.
            Return CType(results(0),AvailabilityInfo())
        End Function
        
        Public Overloads Sub schedulerCUAvailabilityAsync(ByVal request As schedulerCUAvailabilityrequestclass)
            Me.schedulerCUAvailabilityAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerCUAvailabilityAsync(ByVal request As schedulerCUAvailabilityrequestclass, ByVal userState As Object)
            ' Creates and keeps the availability callback on the first async request.
            If (Me.schedulerCUAvailabilityOperationCompleted Is Nothing) Then
                Me.schedulerCUAvailabilityOperationCompleted = AddressOf Me.OnschedulerCUAvailabilityOperationCompleted
            End If
            ' Returns at once; availability data arrives in schedulerCUAvailabilityCompleted.
            Me.InvokeAsync("schedulerCUAvailability", New Object() {request}, Me.schedulerCUAvailabilityOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerCUAvailabilityOperationCompleted(ByVal arg As Object)
            If (Not (Me.schedulerCUAvailabilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerCUAvailabilityCompleted(Me, New schedulerCUAvailabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads availability with a schedulerSpecialistsAvailRequest, the same request type the
        ''' specialists-available lookup uses.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerSUAvailability", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerSUAvailability(ByVal request As schedulerSpecialistsAvailRequest) As AvailabilityInfo()
            ' Blocking call; the operation name passed here must match this function's name.
            Dim results() As Object = Me.Invoke("schedulerSUAvailability", New Object() {request})
            Return CType(results(0),AvailabilityInfo())
        End Function
        
        Public Overloads Sub schedulerSUAvailabilityAsync(ByVal request As schedulerSpecialistsAvailRequest)
            Me.schedulerSUAvailabilityAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerSUAvailabilityAsync(ByVal request As schedulerSpecialistsAvailRequest, ByVal userState As Object)
            ' One-time delegate setup for this availability variant.
            If (Me.schedulerSUAvailabilityOperationCompleted Is Nothing) Then
                Me.schedulerSUAvailabilityOperationCompleted = AddressOf Me.OnschedulerSUAvailabilityOperationCompleted
            End If
            ' Starts the call with the shared request type and the caller's userState.
            Me.InvokeAsync("schedulerSUAvailability", New Object() {request}, Me.schedulerSUAvailabilityOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerSUAvailabilityOperationCompleted(ByVal arg As Object)
            ' Raises the typed event only when handlers exist.
            If (Not (Me.schedulerSUAvailabilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerSUAvailabilityCompleted(Me, New schedulerSUAvailabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sets an appointment's status and returns the service's Boolean answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerSetAppointmentStatus", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerSetAppointmentStatus(ByVal request As schedulerSetAppointmentStatusRequestClass) As Boolean
            ' Sends the status request; a fault arrives as an exception from Invoke.
            Dim results() As Object = Me.Invoke("schedulerSetAppointmentStatus", New Object() {request})
            ' CType turns a Nothing result into False, so a False result does not by itself show
            ' that the service replied False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub schedulerSetAppointmentStatusAsync(ByVal request As schedulerSetAppointmentStatusRequestClass)
            Me.schedulerSetAppointmentStatusAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerSetAppointmentStatusAsync(ByVal request As schedulerSetAppointmentStatusRequestClass, ByVal userState As Object)
            ' Caches the status-change callback on first use.
            If (Me.schedulerSetAppointmentStatusOperationCompleted Is Nothing) Then
                Me.schedulerSetAppointmentStatusOperationCompleted = AddressOf Me.OnschedulerSetAppointmentStatusOperationCompleted
            End If
            ' Non-blocking status change; the Boolean outcome arrives in the event arguments, not
            ' as a return value.
            Me.InvokeAsync("schedulerSetAppointmentStatus", New Object() {request}, Me.schedulerSetAppointmentStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerSetAppointmentStatusOperationCompleted(ByVal arg As Object)
            ' Typed event arguments for the status change are built only when a subscriber exists.
            If (Not (Me.schedulerSetAppointmentStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerSetAppointmentStatusCompleted(Me, New schedulerSetAppointmentStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Availability lookup that takes a schedulerCUAvailabalSpecialistsRequest rather than the
        ''' request type of schedulerSUAvailability.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerSUsAvailability", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerSUsAvailability(ByVal request As schedulerCUAvailabalSpecialistsRequest) As AvailabilityInfo()
            ' Blocking call returning the raw results array, whose first element holds the
            ' availability list.
            Dim results() As Object = Me.Invoke("schedulerSUsAvailability", New Object() {request})
            Return CType(results(0),AvailabilityInfo())
        End Function
        
        Public Overloads Sub schedulerSUsAvailabilityAsync(ByVal request As schedulerCUAvailabalSpecialistsRequest)
            Me.schedulerSUsAvailabilityAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerSUsAvailabilityAsync(ByVal request As schedulerCUAvailabalSpecialistsRequest, ByVal userState As Object)
            ' Lazy one-time delegate assignment for this operation's completion.
            If (Me.schedulerSUsAvailabilityOperationCompleted Is Nothing) Then
                Me.schedulerSUsAvailabilityOperationCompleted = AddressOf Me.OnschedulerSUsAvailabilityOperationCompleted
            End If
            ' Operation name and callback must both belong to this operation, or completions would
            ' reach the wrong event.
            Me.InvokeAsync("schedulerSUsAvailability", New Object() {request}, Me.schedulerSUsAvailabilityOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerSUsAvailabilityOperationCompleted(ByVal arg As Object)
            If (Not (Me.schedulerSUsAvailabilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerSUsAvailabilityCompleted(Me, New schedulerSUsAvailabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation with the same request and response types as schedulerSUsAvailability but its
        ''' own SOAPAction and operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerSUsAvailabilityMAYBEBETTERNEEDTEST", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerSUsAvailabilityMAYBEBETTERNEEDTEST(ByVal request As schedulerCUAvailabalSpecialistsRequest) As AvailabilityInfo()
            ' Passes its own operation name, so the base class applies this method's attribute and
            ' not that of schedulerSUsAvailability.
            Dim results() As Object = Me.Invoke("schedulerSUsAvailabilityMAYBEBETTERNEEDTEST", New Object() {request})
            Return CType(results(0),AvailabilityInfo())
        End Function
        
        Public Overloads Sub schedulerSUsAvailabilityMAYBEBETTERNEEDTESTAsync(ByVal request As schedulerCUAvailabalSpecialistsRequest)
            Me.schedulerSUsAvailabilityMAYBEBETTERNEEDTESTAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerSUsAvailabilityMAYBEBETTERNEEDTESTAsync(ByVal request As schedulerCUAvailabalSpecialistsRequest, ByVal userState As Object)
            ' Caches the completion delegate for this operation in its own field.
            If (Me.schedulerSUsAvailabilityMAYBEBETTERNEEDTESTOperationCompleted Is Nothing) Then
                Me.schedulerSUsAvailabilityMAYBEBETTERNEEDTESTOperationCompleted = AddressOf Me.OnschedulerSUsAvailabilityMAYBEBETTERNEEDTESTOperationCompleted
            End If
            ' Starts the call; the result arrives on the matching Completed event.
            Me.InvokeAsync("schedulerSUsAvailabilityMAYBEBETTERNEEDTEST", New Object() {request}, Me.schedulerSUsAvailabilityMAYBEBETTERNEEDTESTOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerSUsAvailabilityMAYBEBETTERNEEDTESTOperationCompleted(ByVal arg As Object)
            ' Handler check before the typed event arguments are built.
            If (Not (Me.schedulerSUsAvailabilityMAYBEBETTERNEEDTESTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerSUsAvailabilityMAYBEBETTERNEEDTESTCompleted(Me, New schedulerSUsAvailabilityMAYBEBETTERNEEDTESTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes availability and returns a single DeleteAvailabilityClassResponse object rather
        ''' than an array or a flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerDeleteAvailability", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerDeleteAvailability(ByVal request As DeleteAvailabilityRequest) As DeleteAvailabilityClassResponse
            ' The delete request goes out as the sole parameter; faults throw from Invoke.
            Dim results() As Object = Me.Invoke("schedulerDeleteAvailability", New Object() {request})
            ' Casts the first result to the response class; Nothing passes through if no response
            ' object was read.
            Return CType(results(0),DeleteAvailabilityClassResponse)
        End Function
        
        Public Overloads Sub schedulerDeleteAvailabilityAsync(ByVal request As DeleteAvailabilityRequest)
            Me.schedulerDeleteAvailabilityAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub schedulerDeleteAvailabilityAsync(ByVal request As DeleteAvailabilityRequest, ByVal userState As Object)
            ' One-time callback setup for the delete operation.
            If (Me.schedulerDeleteAvailabilityOperationCompleted Is Nothing) Then
                Me.schedulerDeleteAvailabilityOperationCompleted = AddressOf Me.OnschedulerDeleteAvailabilityOperationCompleted
            End If
            ' Non-blocking delete; the response object reaches callers through
            ' schedulerDeleteAvailabilityCompleted.
            Me.InvokeAsync("schedulerDeleteAvailability", New Object() {request}, Me.schedulerDeleteAvailabilityOperationCompleted, userState)
        End Sub
        
        Private Sub OnschedulerDeleteAvailabilityOperationCompleted(ByVal arg As Object)
            ' Raises the delete Completed event only when handlers are attached.
            If (Not (Me.schedulerDeleteAvailabilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent schedulerDeleteAvailabilityCompleted(Me, New schedulerDeleteAvailabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds availability and returns an Integer from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://scheduling.example/schedulerAddAvailability", RequestNamespace:="http://scheduling.example/", ResponseNamespace:="http://scheduling.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function schedulerAddAvailability(ByVal request As AddAvailabilityRequest) As Integer
            ' Blocking add; the request is wrapped in a one-element parameter array.
            Dim results() As Object = Me.Invoke("schedulerAddAvailability", New Object() {request})
            ' CType converts a Nothing result to 0, so 0 can come either from the service or from
            ' an empty result element.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub schedulerAddAvailabilityAsync(ByVal request As AddAvailabilityRequest)
            ' Forwards the add request with Nothing as userState, so overlapping add calls started
            ' this way share the same state.
            Me.schedulerAddAvailabilityAsync(request, Nothing)
        End Sub
        
    End Class
    
End Namespace
