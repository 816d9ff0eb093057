' Gives the program typed client methods for calling operations of a SOAP web service over HTTP,
' each sent in document-literal wrapped form with its request object, token, identifier or
' argument list as the body. Most operations come as a set: a blocking method that calls the base
' class Invoke and casts element 0 of the returned Object array to the declared type, an async
' overload that forwards Nothing as user state, and an async overload that starts InvokeAsync. On
' the async path, a delegate to a private completion handler is stored lazily in a per-operation
' field. When the call ends, that handler wraps the InvokeCompletedEventArgs in an
' operation-specific args object and raises the matching Completed event if anyone has subscribed.
' Results, errors, cancellation and the caller's user state all reach the caller through that args
' object rather than through return values.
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
        Public Overloads Sub Get_PreOpQuestionnaireSummaryAndRecommendationsAsync(ByVal request As PreOpQuestionnaireSummaryAndRecommendationsRequestClass, ByVal userState As Object)
            ' The completion delegate is built on the first async call for this operation and kept
            ' in the field afterwards, so later calls reuse it instead of creating a new one each
            ' time.
            If (Me.Get_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted Is Nothing) Then
                ' AddressOf binds the handler to this instance, so the event is raised on the same
                ' proxy that started the call.
                Me.Get_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted = AddressOf Me.OnGet_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted
            End If
            ' The operation name must match a proxy method carrying the SoapDocumentMethod
            ' attribute, because the base class finds the serialization metadata by that name;
            ' renaming one without the other fails at run time. userState comes back unchanged in
            ' the completion args and is the key that CancelAsync takes to cancel this call.
            Me.InvokeAsync("Get_PreOpQuestionnaireSummaryAndRecommendations", New Object() {request}, Me.Get_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives control once InvokeAsync finishes, whether the call succeeded, faulted or was
        ''' cancelled. The event-based pattern posts it through the synchronization context that was
        ''' current when the call started, so in a UI application it runs on that thread.
        ''' </summary>
        Private Sub OnGet_PreOpQuestionnaireSummaryAndRecommendationsOperationCompleted(ByVal arg As Object)
            ' Tests the backing field that Visual Basic generates for the Completed event; when
            ' nobody has subscribed, the results and any error are simply discarded.
            If (Not (Me.Get_PreOpQuestionnaireSummaryAndRecommendationsCompletedEvent) Is Nothing) Then
                ' The base class hands this callback an InvokeCompletedEventArgs inside an Object
                ' parameter, so the cast restores the type needed to read its four properties.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values pass through unchanged: Results is the deserialized Object array, and
                ' a SOAP fault or transport failure arrives in Error instead of being thrown, so
                ' handlers must check Error and Cancelled before reading a result.
                RaiseEvent Get_PreOpQuestionnaireSummaryAndRecommendationsCompleted(Me, New Get_PreOpQuestionnaireSummaryAndRecommendationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/VerifyPasswordPolicyWithToken", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyPasswordPolicyWithToken(ByVal request As VerifyPasswordPolicyRequestClass) As EvaluationResult
            ' Invoke blocks the calling thread until the response is received and deserialized; a
            ' SOAP fault is thrown here as a SoapException and a network failure as a
            ' WebException.
            Dim results() As Object = Me.Invoke("VerifyPasswordPolicyWithToken", New Object() {request})
            ' Index 0 holds the operation's return value; ByRef or out parameters would follow it,
            ' and this signature has none.
            Return CType(results(0),EvaluationResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VerifyPasswordPolicyWithTokenAsync(ByVal request As VerifyPasswordPolicyRequestClass)
            ' Supplies Nothing as the user state, so the completion args report Nothing in
            ' UserState and a handler cannot tell overlapping calls of this operation apart by
            ' that value.
            Me.VerifyPasswordPolicyWithTokenAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VerifyPasswordPolicyWithTokenAsync(ByVal request As VerifyPasswordPolicyRequestClass, ByVal userState As Object)
            ' The field is Nothing only before the first asynchronous call of this operation on
            ' this proxy instance; afterwards the stored delegate is reused.
            If (Me.VerifyPasswordPolicyWithTokenOperationCompleted Is Nothing) Then
                Me.VerifyPasswordPolicyWithTokenOperationCompleted = AddressOf Me.OnVerifyPasswordPolicyWithTokenOperationCompleted
            End If
            ' Both the blocking and the asynchronous path send the same wrapped message; only the
            ' delivery of the EvaluationResult differs, arriving later through the Completed event
            ' rather than as a return value.
            Me.InvokeAsync("VerifyPasswordPolicyWithToken", New Object() {request}, Me.VerifyPasswordPolicyWithTokenOperationCompleted, userState)
        End Sub
        
        Private Sub OnVerifyPasswordPolicyWithTokenOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the EvaluationResult of an async check is never looked at;
            ' attach a VerifyPasswordPolicyWithTokenCompleted handler before starting the call,
            ' since the event is raised once per completion.
            If (Not (Me.VerifyPasswordPolicyWithTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers read the EvaluationResult from the typed args object; when the call
                ' failed, Results carries no usable value and Error holds the exception.
                RaiseEvent VerifyPasswordPolicyWithTokenCompleted(Me, New VerifyPasswordPolicyWithTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/accountRecovery", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function accountRecovery(ByVal request As accountRecoveryClassRequest) As accountRecoveryClassResponse
            ' With Wrapped parameter style the request object becomes one child element of the
            ' operation's wrapper element, named after the parameter, in the request namespace
            ' given in the attribute.
            Dim results() As Object = Me.Invoke("accountRecovery", New Object() {request})
            ' CType to a reference type passes Nothing through unchanged, so a Nothing value at
            ' index 0 reaches the caller as Nothing rather than raising an error here.
            Return CType(results(0),accountRecoveryClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub accountRecoveryAsync(ByVal request As accountRecoveryClassRequest)
            ' Forwards to the two-argument overload with Nothing as state; both overloads end in
            ' the same InvokeAsync call.
            Me.accountRecoveryAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub accountRecoveryAsync(ByVal request As accountRecoveryClassRequest, ByVal userState As Object)
            If (Me.accountRecoveryOperationCompleted Is Nothing) Then
                Me.accountRecoveryOperationCompleted = AddressOf Me.OnaccountRecoveryOperationCompleted
            End If
            ' The operation name string is the same one the blocking accountRecovery passes to
            ' Invoke, so both paths build an identical SOAP message.
            Me.InvokeAsync("accountRecovery", New Object() {request}, Me.accountRecoveryOperationCompleted, userState)
        End Sub
        
        Private Sub OnaccountRecoveryOperationCompleted(ByVal arg As Object)
            If (Not (Me.accountRecoveryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Me is passed as sender, so one handler shared among several proxy instances can
                ' tell which proxy finished.
                RaiseEvent accountRecoveryCompleted(Me, New accountRecoveryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/matchPatient", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function matchPatient(ByVal request As matchPatientClassRequest) As matchPatientClassResponse
            ' Invoke serializes the request, posts it to the proxy's Url and waits; the Timeout
            ' property inherited from the base class limits how long this blocks.
            Dim results() As Object = Me.Invoke("matchPatient", New Object() {request})
            Return CType(results(0),matchPatientClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub matchPatientAsync(ByVal request As matchPatientClassRequest)
            Me.matchPatientAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub matchPatientAsync(ByVal request As matchPatientClassRequest, ByVal userState As Object)
            If (Me.matchPatientOperationCompleted Is Nothing) Then
                Me.matchPatientOperationCompleted = AddressOf Me.OnmatchPatientOperationCompleted
            End If
            ' Each call to this method starts a separate request; overlapping calls all complete
            ' through the same handler and are told apart only by userState.
            Me.InvokeAsync("matchPatient", New Object() {request}, Me.matchPatientOperationCompleted, userState)
        End Sub
        
        Private Sub OnmatchPatientOperationCompleted(ByVal arg As Object)
            ' The same handler serves every asynchronous matchPatient call on this proxy; it reads
            ' no instance state besides the event, so results of overlapping calls do not
            ' interfere.
            If (Not (Me.matchPatientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent matchPatientCompleted(Me, New matchPatientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/MatchPatientInOtherSites", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MatchPatientInOtherSites(ByVal request As MatchPatientWithinSiteClassRequest) As MatchPatientInOtherSitesClassResponse
            ' Takes the same request type as MatchPatientWithinSite, so one request object can be
            ' sent to either operation, but the response is deserialized into a different type.
            Dim results() As Object = Me.Invoke("MatchPatientInOtherSites", New Object() {request})
            Return CType(results(0),MatchPatientInOtherSitesClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MatchPatientInOtherSitesAsync(ByVal request As MatchPatientWithinSiteClassRequest)
            Me.MatchPatientInOtherSitesAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MatchPatientInOtherSitesAsync(ByVal request As MatchPatientWithinSiteClassRequest, ByVal userState As Object)
            If (Me.MatchPatientInOtherSitesOperationCompleted Is Nothing) Then
                Me.MatchPatientInOtherSitesOperationCompleted = AddressOf Me.OnMatchPatientInOtherSitesOperationCompleted
            End If
            ' The request type is the within-site one even here; only the operation name passed
            ' decides which service method receives it.
            Me.InvokeAsync("MatchPatientInOtherSites", New Object() {request}, Me.MatchPatientInOtherSitesOperationCompleted, userState)
        End Sub
        
        Private Sub OnMatchPatientInOtherSitesOperationCompleted(ByVal arg As Object)
            If (Not (Me.MatchPatientInOtherSitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised even when invokeArgs.Error is set, so a handler for
                ' MatchPatientInOtherSitesCompleted receives failures as well as matches.
                RaiseEvent MatchPatientInOtherSitesCompleted(Me, New MatchPatientInOtherSitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/MatchPatientWithinSite", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MatchPatientWithinSite(ByVal request As MatchPatientWithinSiteClassRequest) As MatchPatientWithinSiteClassResponse
            Dim results() As Object = Me.Invoke("MatchPatientWithinSite", New Object() {request})
            ' Shares its request type with MatchPatientInOtherSites, but the response is cast to
            ' MatchPatientWithinSiteClassResponse, so the two results are not interchangeable.
            Return CType(results(0),MatchPatientWithinSiteClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MatchPatientWithinSiteAsync(ByVal request As MatchPatientWithinSiteClassRequest)
            Me.MatchPatientWithinSiteAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MatchPatientWithinSiteAsync(ByVal request As MatchPatientWithinSiteClassRequest, ByVal userState As Object)
            If (Me.MatchPatientWithinSiteOperationCompleted Is Nothing) Then
                Me.MatchPatientWithinSiteOperationCompleted = AddressOf Me.OnMatchPatientWithinSiteOperationCompleted
            End If
            Me.InvokeAsync("MatchPatientWithinSite", New Object() {request}, Me.MatchPatientWithinSiteOperationCompleted, userState)
        End Sub
        
        Private Sub OnMatchPatientWithinSiteOperationCompleted(ByVal arg As Object)
            If (Not (Me.MatchPatientWithinSiteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MatchPatientWithinSiteCompleted(Me, New MatchPatientWithinSiteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/RemovePatientTeam", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemovePatientTeam(ByVal request As RemovePatientTeamRequestClass) As Boolean
            Dim results() As Object = Me.Invoke("RemovePatientTeam", New Object() {request})
            ' CType unboxes the Object result, and Visual Basic converts Nothing to False, so a
            ' Nothing at index 0 cannot be told apart from a service that answered False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RemovePatientTeamAsync(ByVal request As RemovePatientTeamRequestClass)
            Me.RemovePatientTeamAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RemovePatientTeamAsync(ByVal request As RemovePatientTeamRequestClass, ByVal userState As Object)
            If (Me.RemovePatientTeamOperationCompleted Is Nothing) Then
                Me.RemovePatientTeamOperationCompleted = AddressOf Me.OnRemovePatientTeamOperationCompleted
            End If
            ' The Boolean outcome of an asynchronous removal comes back boxed in the Results array
            ' rather than converted here.
            Me.InvokeAsync("RemovePatientTeam", New Object() {request}, Me.RemovePatientTeamOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemovePatientTeamOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemovePatientTeamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemovePatientTeamCompleted(Me, New RemovePatientTeamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetPatientTeams", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPatientTeams(ByVal request As GetPatientTeamsRequestClass) As GetPatientTeamsResponseClass()
            Dim results() As Object = Me.Invoke("GetPatientTeams", New Object() {request})
            ' The cast to an array type is a reference conversion, so a Nothing result stays
            ' Nothing; callers should test for it as well as for a zero-length array before
            ' looping.
            Return CType(results(0),GetPatientTeamsResponseClass())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPatientTeamsAsync(ByVal request As GetPatientTeamsRequestClass)
            Me.GetPatientTeamsAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPatientTeamsAsync(ByVal request As GetPatientTeamsRequestClass, ByVal userState As Object)
            If (Me.GetPatientTeamsOperationCompleted Is Nothing) Then
                Me.GetPatientTeamsOperationCompleted = AddressOf Me.OnGetPatientTeamsOperationCompleted
            End If
            Me.InvokeAsync("GetPatientTeams", New Object() {request}, Me.GetPatientTeamsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPatientTeamsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPatientTeamsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPatientTeamsCompleted(Me, New GetPatientTeamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/AssociatePatientWithTeam", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssociatePatientWithTeam(ByVal request As AssociatePatientWithTeamClassRequest) As Boolean
            Dim results() As Object = Me.Invoke("AssociatePatientWithTeam", New Object() {request})
            ' Converted the same way as RemovePatientTeam: a False result and a Nothing element
            ' both read as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AssociatePatientWithTeamAsync(ByVal request As AssociatePatientWithTeamClassRequest)
            Me.AssociatePatientWithTeamAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AssociatePatientWithTeamAsync(ByVal request As AssociatePatientWithTeamClassRequest, ByVal userState As Object)
            If (Me.AssociatePatientWithTeamOperationCompleted Is Nothing) Then
                Me.AssociatePatientWithTeamOperationCompleted = AddressOf Me.OnAssociatePatientWithTeamOperationCompleted
            End If
            ' Returns at once; the Boolean association result is delivered only through
            ' AssociatePatientWithTeamCompleted.
            Me.InvokeAsync("AssociatePatientWithTeam", New Object() {request}, Me.AssociatePatientWithTeamOperationCompleted, userState)
        End Sub
        
        Private Sub OnAssociatePatientWithTeamOperationCompleted(ByVal arg As Object)
            If (Not (Me.AssociatePatientWithTeamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AssociatePatientWithTeamCompleted(Me, New AssociatePatientWithTeamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/loginUser", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function loginUser(ByVal request As loginUserClassRequest) As String
            Dim results() As Object = Me.Invoke("loginUser", New Object() {request})
            ' CType to String leaves Nothing as Nothing rather than turning it into an empty
            ' string, so callers comparing the result must handle both.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub loginUserAsync(ByVal request As loginUserClassRequest)
            Me.loginUserAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub loginUserAsync(ByVal request As loginUserClassRequest, ByVal userState As Object)
            If (Me.loginUserOperationCompleted Is Nothing) Then
                Me.loginUserOperationCompleted = AddressOf Me.OnloginUserOperationCompleted
            End If
            ' userState here is the caller's own object; the proxy hands it back in
            ' loginUserCompletedEventArgs and uses it to match a CancelAsync request.
            Me.InvokeAsync("loginUser", New Object() {request}, Me.loginUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnloginUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.loginUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent loginUserCompleted(Me, New loginUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/setToken", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setToken() As String
            ' An Object array declared with upper bound -1 has zero elements, matching an
            ' operation with no parameters, so the wrapper element is sent empty.
            Dim results() As Object = Me.Invoke("setToken", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub setTokenAsync()
            Me.setTokenAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub setTokenAsync(ByVal userState As Object)
            If (Me.setTokenOperationCompleted Is Nothing) Then
                Me.setTokenOperationCompleted = AddressOf Me.OnsetTokenOperationCompleted
            End If
            ' The empty array must stay in step with the blocking setToken; a parameter added to
            ' the service operation needs adding to both calls and to their signatures.
            Me.InvokeAsync("setToken", New Object(-1) {}, Me.setTokenOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetTokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.setTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' On success, the token string from an asynchronous setToken call sits at index 0
                ' of invokeArgs.Results, when Error is Nothing and Cancelled is False.
                RaiseEvent setTokenCompleted(Me, New setTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/getTokenOwner", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getTokenOwner(ByVal token As String) As getTokenOwnerClassResponse
            ' The token string is passed directly instead of inside a request class; in the
            ' wrapped message it becomes a child element named token, so renaming the parameter
            ' changes the element name the service sees.
            Dim results() As Object = Me.Invoke("getTokenOwner", New Object() {token})
            Return CType(results(0),getTokenOwnerClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getTokenOwnerAsync(ByVal token As String)
            Me.getTokenOwnerAsync(token, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getTokenOwnerAsync(ByVal token As String, ByVal userState As Object)
            If (Me.getTokenOwnerOperationCompleted Is Nothing) Then
                Me.getTokenOwnerOperationCompleted = AddressOf Me.OngetTokenOwnerOperationCompleted
            End If
            ' The same single-string parameter array as the blocking getTokenOwner, so the element
            ' name token applies here too.
            Me.InvokeAsync("getTokenOwner", New Object() {token}, Me.getTokenOwnerOperationCompleted, userState)
        End Sub
        
        Private Sub OngetTokenOwnerOperationCompleted(ByVal arg As Object)
            If (Not (Me.getTokenOwnerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getTokenOwnerCompleted(Me, New getTokenOwnerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/DeleteVitals", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteVitals(ByVal vitalID As Integer) As Boolean
            ' The Integer is boxed into the Object array; with literal use it is serialized as an
            ' int element named vitalID.
            Dim results() As Object = Me.Invoke("DeleteVitals", New Object() {vitalID})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteVitalsAsync(ByVal vitalID As Integer)
            Me.DeleteVitalsAsync(vitalID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteVitalsAsync(ByVal vitalID As Integer, ByVal userState As Object)
            If (Me.DeleteVitalsOperationCompleted Is Nothing) Then
                Me.DeleteVitalsOperationCompleted = AddressOf Me.OnDeleteVitalsOperationCompleted
            End If
            ' vitalID is boxed at this point, so the value sent is the one passed in, even if the
            ' caller's variable changes before the request goes out.
            Me.InvokeAsync("DeleteVitals", New Object() {vitalID}, Me.DeleteVitalsOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteVitalsOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteVitalsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteVitalsCompleted(Me, New DeleteVitalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/AddVitals", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddVitals(ByVal VitalData As AddVitalsRequest) As Boolean
            ' The parameter name VitalData, not its type name, becomes the element name in the
            ' wrapped request, so renaming it changes the message.
            Dim results() As Object = Me.Invoke("AddVitals", New Object() {VitalData})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddVitalsAsync(ByVal VitalData As AddVitalsRequest)
            Me.AddVitalsAsync(VitalData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddVitalsAsync(ByVal VitalData As AddVitalsRequest, ByVal userState As Object)
            If (Me.AddVitalsOperationCompleted Is Nothing) Then
                Me.AddVitalsOperationCompleted = AddressOf Me.OnAddVitalsOperationCompleted
            End If
            Me.InvokeAsync("AddVitals", New Object() {VitalData}, Me.AddVitalsOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddVitalsOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddVitalsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddVitalsCompleted(Me, New AddVitalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/getPatientVitals", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPatientVitals(ByVal request As PatientVitalsRequest) As VitalValues()
            Dim results() As Object = Me.Invoke("getPatientVitals", New Object() {request})
            ' As with GetPatientTeams, the array cast passes a Nothing element through, so test
            ' for Nothing as well as for zero length.
            Return CType(results(0),VitalValues())
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPatientVitalsAsync(ByVal request As PatientVitalsRequest)
            Me.getPatientVitalsAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPatientVitalsAsync(ByVal request As PatientVitalsRequest, ByVal userState As Object)
            If (Me.getPatientVitalsOperationCompleted Is Nothing) Then
                Me.getPatientVitalsOperationCompleted = AddressOf Me.OngetPatientVitalsOperationCompleted
            End If
            Me.InvokeAsync("getPatientVitals", New Object() {request}, Me.getPatientVitalsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetPatientVitalsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getPatientVitalsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getPatientVitalsCompleted(Me, New getPatientVitalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/signalRforToggleConsultationCompleteExposed", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub signalRforToggleConsultationCompleteExposed(ByVal target As String, ByVal isComplete As Boolean, ByVal ConsultationID As Integer)
            ' The Sub discards the Object array that Invoke returns, since the operation declares
            ' no return value; the call still blocks until the service answers, and a fault still
            ' throws.
            Me.Invoke("signalRforToggleConsultationCompleteExposed", New Object() {target, isComplete, ConsultationID})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub signalRforToggleConsultationCompleteExposedAsync(ByVal target As String, ByVal isComplete As Boolean, ByVal ConsultationID As Integer)
            ' All three arguments, plus Nothing as state, are forwarded; their values are captured
            ' into the parameter array when the four-argument overload runs.
            Me.signalRforToggleConsultationCompleteExposedAsync(target, isComplete, ConsultationID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub signalRforToggleConsultationCompleteExposedAsync(ByVal target As String, ByVal isComplete As Boolean, ByVal ConsultationID As Integer, ByVal userState As Object)
            If (Me.signalRforToggleConsultationCompleteExposedOperationCompleted Is Nothing) Then
                Me.signalRforToggleConsultationCompleteExposedOperationCompleted = AddressOf Me.OnsignalRforToggleConsultationCompleteExposedOperationCompleted
            End If
            ' The three values must stay in the same order as the method's parameters, because the
            ' base class maps array positions onto the parameters to build the wrapped message.
            Me.InvokeAsync("signalRforToggleConsultationCompleteExposed", New Object() {target, isComplete, ConsultationID}, Me.signalRforToggleConsultationCompleteExposedOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
