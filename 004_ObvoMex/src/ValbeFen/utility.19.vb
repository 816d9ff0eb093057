' Provides a SOAP client over HTTP for a web service that returns user, patient and group trees,
' group lists, single groups, image lists and site lists, and that deletes and saves groups. Each
' operation follows one of two paths. The blocking function passes its arguments to Invoke and
' casts the first element of the reply. The asynchronous pair stores a completion delegate in a
' field the first time it is used, then starts InvokeAsync. When the call finishes, the
' OnXxxOperationCompleted handler wraps the outcome in typed event arguments and raises the
' matching Completed event, but only if a handler is attached.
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
        Public Overloads Sub GetUsersTreeAsync(ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call and kept in a
            ' field, so later calls of this operation reuse one SendOrPostCallback instead of
            ' allocating a new one each time. The field starts as Nothing, which is why it is
            ' tested first.
            If (Me.GetUsersTreeOperationCompleted Is Nothing) Then
                Me.GetUsersTreeOperationCompleted = AddressOf Me.OnGetUsersTreeOperationCompleted
            End If
            ' InvokeAsync sends the request in the background and later calls the delegate with
            ' the outcome. New Object(-1) {} has an upper bound of -1, which makes an empty
            ' argument array, because GetUsersTree takes no parameters. userState comes back
            ' unchanged as UserState, so a caller with several calls running can tell which one
            ' finished and can pass the same object to CancelAsync.
            Me.InvokeAsync("GetUsersTree", New Object(-1) {}, Me.GetUsersTreeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the background call ends, whether it succeeded, failed or was cancelled. It
        ''' turns the untyped completion object into this operation's own event arguments.
        ''' </summary>
        Private Sub OnGetUsersTreeOperationCompleted(ByVal arg As Object)
            ' GetUsersTreeCompletedEvent is the hidden delegate field that Visual Basic creates
            ' behind the GetUsersTreeCompleted event. It is Nothing while no handler is attached,
            ' and in that case the outcome is dropped and no event is raised.
            If (Not (Me.GetUsersTreeCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs boxed as Object, so
                ' this cast only recovers the type it was given.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the decoded return values and Error holds any exception, such as a
                ' SOAP fault or a transport failure. Cancelled tells whether CancelAsync stopped
                ' the call. Handlers should check Error and Cancelled before reading any result.
                RaiseEvent GetUsersTreeCompleted(Me, New GetUsersTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetAllCommunityFiles", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllCommunityFiles(ByVal request As GetAllClassRequest) As GetAllClassResponse
            ' Invoke serializes the request as the only wrapped parameter, sends it and blocks
            ' until the reply is parsed. A SOAP fault from the server is thrown from here as a
            ' SoapException, not returned as a value.
            Dim results() As Object = Me.Invoke("GetAllCommunityFiles", New Object() {request})
            ' The reply carries one return value, so results(0) is the deserialized response. The
            ' cast only changes its static type from Object to GetAllClassResponse.
            Return CType(results(0),GetAllClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAllCommunityFilesAsync(ByVal request As GetAllClassRequest)
            ' Passing Nothing as userState means the completion event reports no caller state, so
            ' this overload suits a single outstanding call.
            Me.GetAllCommunityFilesAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAllCommunityFilesAsync(ByVal request As GetAllClassRequest, ByVal userState As Object)
            ' Same lazy setup of the per-operation completion delegate as in every asynchronous
            ' method of this class. The field is shared by all calls to this operation on one
            ' instance.
            If (Me.GetAllCommunityFilesOperationCompleted Is Nothing) Then
                Me.GetAllCommunityFilesOperationCompleted = AddressOf Me.OnGetAllCommunityFilesOperationCompleted
            End If
            ' Invoke and InvokeAsync match the argument array to the method's parameters by
            ' position, so the one-element array must hold the request and nothing else.
            Me.InvokeAsync("GetAllCommunityFiles", New Object() {request}, Me.GetAllCommunityFilesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetAllCommunityFiles. It is reached only through the delegate
        ''' stored in GetAllCommunityFilesOperationCompleted.
        ''' </summary>
        Private Sub OnGetAllCommunityFilesOperationCompleted(ByVal arg As Object)
            ' No subscribers means the response is discarded. Attach the
            ' GetAllCommunityFilesCompleted handler before starting the call, or the result is
            ' never seen.
            If (Not (Me.GetAllCommunityFilesCompletedEvent) Is Nothing) Then
                ' Recovers the typed completion data passed in by InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed on as-is. Reading the typed result is left to
                ' GetAllCommunityFilesCompletedEventArgs.
                RaiseEvent GetAllCommunityFilesCompleted(Me, New GetAllCommunityFilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetPatientsAndUsersTree", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPatientsAndUsersTree() As GetAllClassResponse
            ' This operation takes no parameters, so the empty array is sent. It returns the same
            ' GetAllClassResponse type as GetAllCommunityFiles, so callers can process both with
            ' the same code.
            Dim results() As Object = Me.Invoke("GetPatientsAndUsersTree", New Object(-1) {})
            ' The single return value is cast to GetAllClassResponse, as in the other tree
            ' operations of this class.
            Return CType(results(0),GetAllClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPatientsAndUsersTreeAsync()
            ' Forwards to the overload below with no user state.
            Me.GetPatientsAndUsersTreeAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPatientsAndUsersTreeAsync(ByVal userState As Object)
            ' Creates the completion delegate once per instance for GetPatientsAndUsersTree.
            If (Me.GetPatientsAndUsersTreeOperationCompleted Is Nothing) Then
                Me.GetPatientsAndUsersTreeOperationCompleted = AddressOf Me.OnGetPatientsAndUsersTreeOperationCompleted
            End If
            ' Parameterless asynchronous call. The empty array must stay empty to match the
            ' operation's signature.
            Me.InvokeAsync("GetPatientsAndUsersTree", New Object(-1) {}, Me.GetPatientsAndUsersTreeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the finished GetPatientsAndUsersTree call into
        ''' GetPatientsAndUsersTreeCompletedEventArgs for subscribers.
        ''' </summary>
        Private Sub OnGetPatientsAndUsersTreeOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached.
            If (Not (Me.GetPatientsAndUsersTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied through unchanged from the completion
                ' object.
                RaiseEvent GetPatientsAndUsersTreeCompleted(Me, New GetPatientsAndUsersTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetPatientsAndUsersTreeBySites", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPatientsAndUsersTreeBySites(ByVal request As GroupsBySitesRequest) As GetAllClassResponse
            ' Sends a GroupsBySitesRequest. Several operations here accept that same request type,
            ' so the operation name passed to Invoke is what selects which service method runs.
            Dim results() As Object = Me.Invoke("GetPatientsAndUsersTreeBySites", New Object() {request})
            ' Returns the same GetAllClassResponse shape as GetPatientsAndUsersTree.
            Return CType(results(0),GetAllClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPatientsAndUsersTreeBySitesAsync(ByVal request As GroupsBySitesRequest)
            ' A call without user state delegates to the two-argument overload.
            Me.GetPatientsAndUsersTreeBySitesAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPatientsAndUsersTreeBySitesAsync(ByVal request As GroupsBySitesRequest, ByVal userState As Object)
            ' Lazy creation of the completion delegate for the site-filtered tree call.
            If (Me.GetPatientsAndUsersTreeBySitesOperationCompleted Is Nothing) Then
                Me.GetPatientsAndUsersTreeBySitesOperationCompleted = AddressOf Me.OnGetPatientsAndUsersTreeBySitesOperationCompleted
            End If
            ' The request object is the single positional argument. If the request type or its
            ' layout changes, the call must still pass exactly one element.
            Me.InvokeAsync("GetPatientsAndUsersTreeBySites", New Object() {request}, Me.GetPatientsAndUsersTreeBySitesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the finished site-filtered tree call into its typed event arguments.
        ''' </summary>
        Private Sub OnGetPatientsAndUsersTreeBySitesOperationCompleted(ByVal arg As Object)
            ' Without subscribers nothing happens, even when Error is set, so failures of an
            ' unobserved call go unnoticed.
            If (Not (Me.GetPatientsAndUsersTreeBySitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised from the InvokeAsync completion callback, carrying the raw results for
                ' the typed event arguments to unpack.
                RaiseEvent GetPatientsAndUsersTreeBySitesCompleted(Me, New GetPatientsAndUsersTreeBySitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetGroupsTreeBySites", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupsTreeBySites(ByVal request As GroupsBySitesRequest) As GetAllClassResponse
            ' Uses the same GroupsBySitesRequest as GetPatientsAndUsersTreeBySites but names a
            ' different operation, so one request object can be sent to either.
            Dim results() As Object = Me.Invoke("GetGroupsTreeBySites", New Object() {request})
            ' The result is again a GetAllClassResponse, so group trees and user trees share one
            ' response type.
            Return CType(results(0),GetAllClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetGroupsTreeBySitesAsync(ByVal request As GroupsBySitesRequest)
            ' Convenience overload that passes Nothing as user state.
            Me.GetGroupsTreeBySitesAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetGroupsTreeBySitesAsync(ByVal request As GroupsBySitesRequest, ByVal userState As Object)
            ' Builds the GetGroupsTreeBySites completion delegate only on first use.
            If (Me.GetGroupsTreeBySitesOperationCompleted Is Nothing) Then
                Me.GetGroupsTreeBySitesOperationCompleted = AddressOf Me.OnGetGroupsTreeBySitesOperationCompleted
            End If
            ' Starts the background call with the request as its only argument.
            Me.InvokeAsync("GetGroupsTreeBySites", New Object() {request}, Me.GetGroupsTreeBySitesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for GetGroupsTreeBySites.
        ''' </summary>
        Private Sub OnGetGroupsTreeBySitesOperationCompleted(ByVal arg As Object)
            ' Checks the backing field of GetGroupsTreeBySitesCompleted for subscribers before
            ' doing any work.
            If (Not (Me.GetGroupsTreeBySitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive the raw outcome of the call.
                RaiseEvent GetGroupsTreeBySitesCompleted(Me, New GetGroupsTreeBySitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetGroupsTree", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupsTree() As GetAllClassResponse
            ' Parameterless counterpart of GetGroupsTreeBySites. An empty argument array is sent.
            Dim results() As Object = Me.Invoke("GetGroupsTree", New Object(-1) {})
            ' Casts the first reply value to GetAllClassResponse.
            Return CType(results(0),GetAllClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetGroupsTreeAsync()
            ' Forwards with Nothing as user state.
            Me.GetGroupsTreeAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetGroupsTreeAsync(ByVal userState As Object)
            ' Stores the GetGroupsTree completion delegate the first time it is needed.
            If (Me.GetGroupsTreeOperationCompleted Is Nothing) Then
                Me.GetGroupsTreeOperationCompleted = AddressOf Me.OnGetGroupsTreeOperationCompleted
            End If
            ' The empty array matches the operation's lack of parameters.
            Me.InvokeAsync("GetGroupsTree", New Object(-1) {}, Me.GetGroupsTreeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the GetGroupsTree outcome for its event.
        ''' </summary>
        Private Sub OnGetGroupsTreeOperationCompleted(ByVal arg As Object)
            ' Returns early in effect when no handler is attached.
            If (Not (Me.GetGroupsTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState through to
                ' GetGroupsTreeCompletedEventArgs.
                RaiseEvent GetGroupsTreeCompleted(Me, New GetGroupsTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetGroupListBySites", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupListBySites(ByVal request As GroupsBySitesRequest) As GoupAndSiteInfo
            ' Unlike the tree operations, this one returns a GoupAndSiteInfo. The same
            ' GroupsBySitesRequest therefore yields a different response type depending on the
            ' operation name.
            Dim results() As Object = Me.Invoke("GetGroupListBySites", New Object() {request})
            ' The cast must name GoupAndSiteInfo, spelled as the type is declared, or the
            ' conversion fails at run time.
            Return CType(results(0),GoupAndSiteInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetGroupListBySitesAsync(ByVal request As GroupsBySitesRequest)
            ' No-state overload that forwards with Nothing.
            Me.GetGroupListBySitesAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetGroupListBySitesAsync(ByVal request As GroupsBySitesRequest, ByVal userState As Object)
            ' Lazy delegate setup for GetGroupListBySites.
            If (Me.GetGroupListBySitesOperationCompleted Is Nothing) Then
                Me.GetGroupListBySitesOperationCompleted = AddressOf Me.OnGetGroupListBySitesOperationCompleted
            End If
            ' Sends the request as the sole argument of the background call.
            Me.InvokeAsync("GetGroupListBySites", New Object() {request}, Me.GetGroupListBySitesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler that feeds GetGroupListBySitesCompleted.
        ''' </summary>
        Private Sub OnGetGroupListBySitesOperationCompleted(ByVal arg As Object)
            ' Skips all work when the event has no handlers.
            If (Not (Me.GetGroupListBySitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive the raw outcome.
                RaiseEvent GetGroupListBySitesCompleted(Me, New GetGroupListBySitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetGroupList", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupList() As GoupAndSiteInfo
            ' Parameterless variant of GetGroupListBySites. It returns the same GoupAndSiteInfo
            ' type.
            Dim results() As Object = Me.Invoke("GetGroupList", New Object(-1) {})
            ' The first reply value is cast to GoupAndSiteInfo.
            Return CType(results(0),GoupAndSiteInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetGroupListAsync()
            ' Forwards with no user state.
            Me.GetGroupListAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetGroupListAsync(ByVal userState As Object)
            ' Creates the GetGroupList completion delegate once per instance.
            If (Me.GetGroupListOperationCompleted Is Nothing) Then
                Me.GetGroupListOperationCompleted = AddressOf Me.OnGetGroupListOperationCompleted
            End If
            ' Starts the call with an empty argument array.
            Me.InvokeAsync("GetGroupList", New Object(-1) {}, Me.GetGroupListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the GetGroupList outcome into typed event arguments.
        ''' </summary>
        Private Sub OnGetGroupListOperationCompleted(ByVal arg As Object)
            ' Raised only when a handler is attached.
            If (Not (Me.GetGroupListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes through the completion data unchanged.
                RaiseEvent GetGroupListCompleted(Me, New GetGroupListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroup(ByVal request As GetGroupRequest) As GetGroupResponse
            ' Fetches one group described by a GetGroupRequest. GetSecurityGroup takes the same
            ' request type, and only the operation name sent here chooses between them.
            Dim results() As Object = Me.Invoke("GetGroup", New Object() {request})
            ' Casts the single reply value to GetGroupResponse.
            Return CType(results(0),GetGroupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetGroupAsync(ByVal request As GetGroupRequest)
            ' Forwards with Nothing as user state.
            Me.GetGroupAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetGroupAsync(ByVal request As GetGroupRequest, ByVal userState As Object)
            ' Lazy completion delegate for GetGroup.
            If (Me.GetGroupOperationCompleted Is Nothing) Then
                Me.GetGroupOperationCompleted = AddressOf Me.OnGetGroupOperationCompleted
            End If
            ' Background call with the request as its only argument.
            Me.InvokeAsync("GetGroup", New Object() {request}, Me.GetGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetGroup.
        ''' </summary>
        Private Sub OnGetGroupOperationCompleted(ByVal arg As Object)
            ' No subscribers means the fetched group is discarded.
            If (Not (Me.GetGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds GetGroupCompletedEventArgs from the raw completion values.
                RaiseEvent GetGroupCompleted(Me, New GetGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetSecurityGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecurityGroup(ByVal request As GetGroupRequest) As GetGroupResponse
            ' Same request and response types as GetGroup, but sent under the GetSecurityGroup
            ' operation name.
            Dim results() As Object = Me.Invoke("GetSecurityGroup", New Object() {request})
            ' Returns the reply as a GetGroupResponse, just as GetGroup does.
            Return CType(results(0),GetGroupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSecurityGroupAsync(ByVal request As GetGroupRequest)
            ' Overload without state, forwarding Nothing.
            Me.GetSecurityGroupAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSecurityGroupAsync(ByVal request As GetGroupRequest, ByVal userState As Object)
            ' Delegate for GetSecurityGroup, created on first use.
            If (Me.GetSecurityGroupOperationCompleted Is Nothing) Then
                Me.GetSecurityGroupOperationCompleted = AddressOf Me.OnGetSecurityGroupOperationCompleted
            End If
            ' Starts the call with the request as the only argument.
            Me.InvokeAsync("GetSecurityGroup", New Object() {request}, Me.GetSecurityGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of GetSecurityGroup.
        ''' </summary>
        Private Sub OnGetSecurityGroupOperationCompleted(ByVal arg As Object)
            ' Checks for attached handlers first.
            If (Not (Me.GetSecurityGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome for GetSecurityGroupCompleted.
                RaiseEvent GetSecurityGroupCompleted(Me, New GetSecurityGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/DeleteGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteGroup(ByVal request As DeleteGroupRequest) As Boolean
            ' Returns the service's Boolean result for the delete. Failures that arrive as SOAP
            ' faults are thrown as exceptions rather than returned as False.
            Dim results() As Object = Me.Invoke("DeleteGroup", New Object() {request})
            ' CType unboxes the first reply value to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteGroupAsync(ByVal request As DeleteGroupRequest)
            ' Forwards with no user state.
            Me.DeleteGroupAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteGroupAsync(ByVal request As DeleteGroupRequest, ByVal userState As Object)
            ' Lazy delegate for DeleteGroup.
            If (Me.DeleteGroupOperationCompleted Is Nothing) Then
                Me.DeleteGroupOperationCompleted = AddressOf Me.OnDeleteGroupOperationCompleted
            End If
            ' Sends the delete request in the background.
            Me.InvokeAsync("DeleteGroup", New Object() {request}, Me.DeleteGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for DeleteGroup.
        ''' </summary>
        Private Sub OnDeleteGroupOperationCompleted(ByVal arg As Object)
            ' Without a handler the caller never learns whether the delete succeeded.
            If (Not (Me.DeleteGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome stays inside Results for DeleteGroupCompletedEventArgs to
                ' expose.
                RaiseEvent DeleteGroupCompleted(Me, New DeleteGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SaveGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveGroup(ByVal request As SaveGroupRequest) As Boolean
            ' Saves a group and returns the service's Boolean result. SaveSecurityGroup takes the
            ' same SaveGroupRequest under a different operation name.
            Dim results() As Object = Me.Invoke("SaveGroup", New Object() {request})
            ' Unboxes the first reply value to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveGroupAsync(ByVal request As SaveGroupRequest)
            ' Forwards with Nothing as user state.
            Me.SaveGroupAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveGroupAsync(ByVal request As SaveGroupRequest, ByVal userState As Object)
            ' Lazy delegate for SaveGroup.
            If (Me.SaveGroupOperationCompleted Is Nothing) Then
                Me.SaveGroupOperationCompleted = AddressOf Me.OnSaveGroupOperationCompleted
            End If
            ' Starts the save in the background with the request as its only argument.
            Me.InvokeAsync("SaveGroup", New Object() {request}, Me.SaveGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for SaveGroup.
        ''' </summary>
        Private Sub OnSaveGroupOperationCompleted(ByVal arg As Object)
            ' The save result is dropped when no handler is attached.
            If (Not (Me.SaveGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome for SaveGroupCompleted.
                RaiseEvent SaveGroupCompleted(Me, New SaveGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SaveSecurityGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSecurityGroup(ByVal request As SaveGroupRequest) As Boolean
            ' Sends a SaveGroupRequest under the SaveSecurityGroup operation name.
            Dim results() As Object = Me.Invoke("SaveSecurityGroup", New Object() {request})
            ' Unboxes the Boolean result from the first reply value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveSecurityGroupAsync(ByVal request As SaveGroupRequest)
            ' Overload without state.
            Me.SaveSecurityGroupAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveSecurityGroupAsync(ByVal request As SaveGroupRequest, ByVal userState As Object)
            ' Lazy delegate for SaveSecurityGroup.
            If (Me.SaveSecurityGroupOperationCompleted Is Nothing) Then
                Me.SaveSecurityGroupOperationCompleted = AddressOf Me.OnSaveSecurityGroupOperationCompleted
            End If
            ' Starts the background save.
            Me.InvokeAsync("SaveSecurityGroup", New Object() {request}, Me.SaveSecurityGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for SaveSecurityGroup.
        ''' </summary>
        Private Sub OnSaveSecurityGroupOperationCompleted(ByVal arg As Object)
            ' Raised only when a handler is attached.
            If (Not (Me.SaveSecurityGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw completion data through.
                RaiseEvent SaveSecurityGroupCompleted(Me, New SaveSecurityGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetImagesForAdvImageViewer", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetImagesForAdvImageViewer(ByVal request As GetImagesForAdvImageViewerClassRequest) As GetImagesForAdvImageViewerClassResponse()
            ' The only operation here that returns an array. Its reply element deserializes into a
            ' GetImagesForAdvImageViewerClassResponse array.
            Dim results() As Object = Me.Invoke("GetImagesForAdvImageViewer", New Object() {request})
            ' The cast targets the array type, so callers must handle an array that may hold zero
            ' or more entries.
            Return CType(results(0),GetImagesForAdvImageViewerClassResponse())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetImagesForAdvImageViewerAsync(ByVal request As GetImagesForAdvImageViewerClassRequest)
            ' Forwards with Nothing as user state.
            Me.GetImagesForAdvImageViewerAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetImagesForAdvImageViewerAsync(ByVal request As GetImagesForAdvImageViewerClassRequest, ByVal userState As Object)
            ' Lazy delegate for GetImagesForAdvImageViewer.
            If (Me.GetImagesForAdvImageViewerOperationCompleted Is Nothing) Then
                Me.GetImagesForAdvImageViewerOperationCompleted = AddressOf Me.OnGetImagesForAdvImageViewerOperationCompleted
            End If
            ' Starts the image request in the background.
            Me.InvokeAsync("GetImagesForAdvImageViewer", New Object() {request}, Me.GetImagesForAdvImageViewerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the image request.
        ''' </summary>
        Private Sub OnGetImagesForAdvImageViewerOperationCompleted(ByVal arg As Object)
            ' Skips all work when nobody listens.
            If (Not (Me.GetImagesForAdvImageViewerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array result stays in Results for the typed event arguments.
                RaiseEvent GetImagesForAdvImageViewerCompleted(Me, New GetImagesForAdvImageViewerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetAll", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAll(ByVal request As GetAllClassOptionsRequest) As GetAllClassResponse
            ' Takes a GetAllClassOptionsRequest, not the GetAllClassRequest used by
            ' GetAllCommunityFiles, yet returns the same GetAllClassResponse.
            Dim results() As Object = Me.Invoke("GetAll", New Object() {request})
            ' Casts the first reply value to GetAllClassResponse.
            Return CType(results(0),GetAllClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAllAsync(ByVal request As GetAllClassOptionsRequest)
            ' Forwards without user state.
            Me.GetAllAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAllAsync(ByVal request As GetAllClassOptionsRequest, ByVal userState As Object)
            ' Lazy delegate for GetAll.
            If (Me.GetAllOperationCompleted Is Nothing) Then
                Me.GetAllOperationCompleted = AddressOf Me.OnGetAllOperationCompleted
            End If
            ' Starts the call with the options request as its only argument.
            Me.InvokeAsync("GetAll", New Object() {request}, Me.GetAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetAll.
        ''' </summary>
        Private Sub OnGetAllOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field for subscribers.
            If (Not (Me.GetAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome for GetAllCompleted.
                RaiseEvent GetAllCompleted(Me, New GetAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetMAIDSites", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMAIDSites() As GetSitesClassResponse
            ' Parameterless site query whose reply is a GetSitesClassResponse, the same type
            ' GetSites returns.
            Dim results() As Object = Me.Invoke("GetMAIDSites", New Object(-1) {})
            ' Casts the first reply value to GetSitesClassResponse.
            Return CType(results(0),GetSitesClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMAIDSitesAsync()
            ' Forwards with Nothing as user state.
            Me.GetMAIDSitesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetMAIDSitesAsync(ByVal userState As Object)
            ' Lazy delegate for GetMAIDSites.
            If (Me.GetMAIDSitesOperationCompleted Is Nothing) Then
                Me.GetMAIDSitesOperationCompleted = AddressOf Me.OnGetMAIDSitesOperationCompleted
            End If
            ' Starts the parameterless call with an empty argument array.
            Me.InvokeAsync("GetMAIDSites", New Object(-1) {}, Me.GetMAIDSitesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetMAIDSites.
        ''' </summary>
        Private Sub OnGetMAIDSitesOperationCompleted(ByVal arg As Object)
            ' Raised only when a handler is attached.
            If (Not (Me.GetMAIDSitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState to the typed arguments.
                RaiseEvent GetMAIDSitesCompleted(Me, New GetMAIDSitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetSites", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSites(ByVal getShare As Boolean) As GetSitesClassResponse
            ' The Boolean is boxed into the argument array. In the wrapped style it is sent as a
            ' child element named after the getShare parameter, so renaming that parameter changes
            ' the message sent.
            Dim results() As Object = Me.Invoke("GetSites", New Object() {getShare})
            ' Returns the same response type as GetMAIDSites.
            Return CType(results(0),GetSitesClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSitesAsync(ByVal getShare As Boolean)
            ' Forwards the flag with Nothing as user state.
            Me.GetSitesAsync(getShare, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSitesAsync(ByVal getShare As Boolean, ByVal userState As Object)
            ' Creates the GetSites completion delegate on first use and reuses it afterwards.
            If (Me.GetSitesOperationCompleted Is Nothing) Then
                ' Binds OnGetSitesOperationCompleted as the callback that InvokeAsync runs when
                ' the call ends.
                Me.GetSitesOperationCompleted = AddressOf Me.OnGetSitesOperationCompleted
            End If
            ' Sends the boxed flag as the only argument. Its position in the array must match the
            ' operation's single parameter.
            Me.InvokeAsync("GetSites", New Object() {getShare}, Me.GetSitesOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
