' Exposes a SOAP client in which every operation comes in three forms: a blocking function, a pair
' of Async subs and a private completion handler. The blocking function calls Invoke and casts the
' first element of the returned array to the declared result type. The Async overloads share one
' path, because the shorter one passes Nothing as user state to the longer one, which starts the
' call through InvokeAsync. The completion handler turns the library's InvokeCompletedEventArgs
' into a typed event-args object and raises the matching Completed event. Each operation's
' callback delegate is created on its first async call and kept on the instance for reuse.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/CommitDocCSToolState", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CommitDocCSToolState(ByVal request As CommitDocToolStateRequest) As Boolean
            ' Invoke blocks until the response arrives. The request object is sent as the single
            ' child of a wrapped element named after the operation. The first element of the
            ' returned array is the return value, and a SOAP fault or transport failure surfaces
            ' here as an exception.
            Dim results() As Object = Me.Invoke("CommitDocCSToolState", New Object() {request})
            ' CType of Nothing to Boolean yields False, so a missing return value cannot be told
            ' apart from a real False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CommitDocCSToolStateAsync(ByVal request As CommitDocToolStateRequest)
            ' Passing Nothing as user state leaves the completion event's UserState empty. Use the
            ' two-argument overload to tag concurrent calls so that subscribers can tell them
            ' apart.
            Me.CommitDocCSToolStateAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CommitDocCSToolStateAsync(ByVal request As CommitDocToolStateRequest, ByVal userState As Object)
            ' The callback is built on the first async call and cached in this member, so every
            ' later call of this operation on the same instance reuses one delegate.
            If (Me.CommitDocCSToolStateOperationCompleted Is Nothing) Then
                Me.CommitDocCSToolStateOperationCompleted = AddressOf Me.OnCommitDocCSToolStateOperationCompleted
            End If
            ' InvokeAsync returns at once. When the response, an error or a cancellation arrives,
            ' the library calls the cached callback with an InvokeCompletedEventArgs that carries
            ' the userState given here.
            Me.InvokeAsync("CommitDocCSToolState", New Object() {request}, Me.CommitDocCSToolStateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the untyped library callback to the typed CommitDocCSToolStateCompleted event.
        ''' It is reached only through the delegate cached by the Async overload.
        ''' </summary>
        Private Sub OnCommitDocCSToolStateOperationCompleted(ByVal arg As Object)
            ' In Visual Basic, the hidden backing field of an event is Nothing while no handler is
            ' attached. In that case the outcome, including any error, is dropped without notice.
            If (Not (Me.CommitDocCSToolStateCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast holds
                ' for calls started above. Any other argument type would throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. A failure
                ' reaches subscribers through the event args rather than being thrown on this
                ' path.
                RaiseEvent CommitDocCSToolStateCompleted(Me, New CommitDocCSToolStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetDocCSToolState", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocCSToolState(ByVal request As GetDocCSToolStateRequest) As String
            ' The string passed to Invoke must match the name of a method on this class that
            ' carries the SOAP attribute. Renaming the function without changing this string
            ' breaks the call.
            Dim results() As Object = Me.Invoke("GetDocCSToolState", New Object() {request})
            ' CType of a Nothing result to String stays Nothing, so callers must handle a null
            ' string as well as an empty one.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDocCSToolStateAsync(ByVal request As GetDocCSToolStateRequest)
            ' Forwards with Nothing as user state, so several outstanding calls of this operation
            ' cannot be told apart in the completion event.
            Me.GetDocCSToolStateAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDocCSToolStateAsync(ByVal request As GetDocCSToolStateRequest, ByVal userState As Object)
            ' The completion delegate is created once per instance and shared by every later call
            ' of this operation.
            If (Me.GetDocCSToolStateOperationCompleted Is Nothing) Then
                Me.GetDocCSToolStateOperationCompleted = AddressOf Me.OnGetDocCSToolStateOperationCompleted
            End If
            ' Uses the same operation name as the blocking GetDocCSToolState, so both forms share
            ' one SOAP method description and one wire format.
            Me.InvokeAsync("GetDocCSToolState", New Object() {request}, Me.GetDocCSToolStateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous GetDocCSToolState call finishes, whether it succeeded, failed
        ''' or was cancelled.
        ''' </summary>
        Private Sub OnGetDocCSToolStateOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the string result and any error are discarded.
            If (Not (Me.GetDocCSToolStateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed whole; the typed event-args object is left to pick
                ' out the first element.
                RaiseEvent GetDocCSToolStateCompleted(Me, New GetDocCSToolStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetVital_ComServer", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVital_ComServer() As String
            ' New Object(-1) {} is a zero-length array, because this operation takes no
            ' parameters. The wrapped request element is sent with no children.
            Dim results() As Object = Me.Invoke("GetVital_ComServer", New Object(-1) {})
            ' As with other string results, a Nothing value survives the cast, so callers should
            ' check for it before use.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVital_ComServerAsync()
            ' The no-argument Async overload forwards with Nothing as user state.
            Me.GetVital_ComServerAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVital_ComServerAsync(ByVal userState As Object)
            ' Lazy initialization keeps a single callback per instance for this operation.
            ' Clearing the member would only cause it to be rebuilt on the next call.
            If (Me.GetVital_ComServerOperationCompleted Is Nothing) Then
                Me.GetVital_ComServerOperationCompleted = AddressOf Me.OnGetVital_ComServerOperationCompleted
            End If
            ' Sends the same empty parameter array as the blocking call. The delegate cached just
            ' above receives the outcome.
            Me.InvokeAsync("GetVital_ComServer", New Object(-1) {}, Me.GetVital_ComServerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the library callback into the GetVital_ComServerCompleted event.
        ''' </summary>
        Private Sub OnGetVital_ComServerOperationCompleted(ByVal arg As Object)
            ' Skips all work when nothing listens, so an async call made without a subscriber has
            ' no observable result.
            If (Not (Me.GetVital_ComServerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this client instance, so one handler can serve several clients and
                ' tell them apart by sender.
                RaiseEvent GetVital_ComServerCompleted(Me, New GetVital_ComServerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetUserDefaultSite", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserDefaultSite() As DefaultSiteInfo
            ' The operation takes no parameters and returns a complex type. XML serialization
            ' rebuilds a DefaultSiteInfo object from the response element.
            Dim results() As Object = Me.Invoke("GetUserDefaultSite", New Object(-1) {})
            ' A reference-type cast: it neither copies nor converts the deserialized object, and a
            ' Nothing result stays Nothing.
            Return CType(results(0),DefaultSiteInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUserDefaultSiteAsync()
            ' Forwards to the two-argument overload with Nothing as user state.
            Me.GetUserDefaultSiteAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUserDefaultSiteAsync(ByVal userState As Object)
            ' The callback member is checked first, so the AddressOf delegate is created only
            ' once.
            If (Me.GetUserDefaultSiteOperationCompleted Is Nothing) Then
                Me.GetUserDefaultSiteOperationCompleted = AddressOf Me.OnGetUserDefaultSiteOperationCompleted
            End If
            ' Starts the parameterless call asynchronously. The result is reported only through
            ' GetUserDefaultSiteCompleted.
            Me.InvokeAsync("GetUserDefaultSite", New Object(-1) {}, Me.GetUserDefaultSiteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the default-site call. It wraps the library arguments in the
        ''' typed event args.
        ''' </summary>
        Private Sub OnGetUserDefaultSiteOperationCompleted(ByVal arg As Object)
            ' The backing field named with the Event suffix is checked, not the event itself,
            ' because Visual Basic exposes an event's delegate only through that hidden field.
            If (Not (Me.GetUserDefaultSiteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed on unchanged, so subscribers must inspect them
                ' before relying on the result.
                RaiseEvent GetUserDefaultSiteCompleted(Me, New GetUserDefaultSiteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetUserSites", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserSites() As String()
            ' Parameterless call whose response carries a list of strings.
            Dim results() As Object = Me.Invoke("GetUserSites", New Object(-1) {})
            ' CType to String() only reinterprets the reference to the deserialized array, without
            ' copying elements. Callers should treat a Nothing result and a zero-length array as
            ' distinct cases.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUserSitesAsync()
            ' Forwards with Nothing as user state.
            Me.GetUserSitesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUserSitesAsync(ByVal userState As Object)
            ' Builds the completion delegate on first use and keeps it for every later site-list
            ' request on this instance.
            If (Me.GetUserSitesOperationCompleted Is Nothing) Then
                Me.GetUserSitesOperationCompleted = AddressOf Me.OnGetUserSitesOperationCompleted
            End If
            ' Sends an empty parameter array, matching the blocking GetUserSites.
            Me.InvokeAsync("GetUserSites", New Object(-1) {}, Me.GetUserSitesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetUserSitesCompleted from the untyped callback.
        ''' </summary>
        Private Sub OnGetUserSitesOperationCompleted(ByVal arg As Object)
            ' When nothing subscribes, the returned array is thrown away.
            If (Not (Me.GetUserSitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed to the typed args, which wrap the library
                ' arguments for subscribers.
                RaiseEvent GetUserSitesCompleted(Me, New GetUserSitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/SetCorvid19Tested", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetCorvid19Tested(ByVal request As SetCorvid19TestedRequest) As Boolean
            ' Sends one request object and expects a Boolean back. The call blocks the calling
            ' thread for the full round trip.
            Dim results() As Object = Me.Invoke("SetCorvid19Tested", New Object() {request})
            ' A missing return element converts to False through CType, the same as an explicit
            ' False from the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetCorvid19TestedAsync(ByVal request As SetCorvid19TestedRequest)
            ' Forwards with Nothing as user state.
            Me.SetCorvid19TestedAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetCorvid19TestedAsync(ByVal request As SetCorvid19TestedRequest, ByVal userState As Object)
            ' Per-instance lazy creation of the completion callback for this operation.
            If (Me.SetCorvid19TestedOperationCompleted Is Nothing) Then
                Me.SetCorvid19TestedOperationCompleted = AddressOf Me.OnSetCorvid19TestedOperationCompleted
            End If
            ' The parameter array holds the request object itself. The request is serialized when
            ' the library sends the call, not at this line.
            Me.InvokeAsync("SetCorvid19Tested", New Object() {request}, Me.SetCorvid19TestedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler that raises SetCorvid19TestedCompleted.
        ''' </summary>
        Private Sub OnSetCorvid19TestedOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the Boolean outcome and any error are lost.
            If (Not (Me.SetCorvid19TestedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState comes back exactly as it was passed to the Async overload, which lets
                ' one handler match responses to their calls.
                RaiseEvent SetCorvid19TestedCompleted(Me, New SetCorvid19TestedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/SaveCapturedFile", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveCapturedFile(ByVal request As SaveCapturedFileRequest) As Boolean
            ' Blocking upload-style call with a single request object, whose size directly sets
            ' how long this line blocks. It returns a Boolean.
            Dim results() As Object = Me.Invoke("SaveCapturedFile", New Object() {request})
            ' CType yields False for a Nothing result, so a failed save and an absent answer look
            ' the same to the caller.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveCapturedFileAsync(ByVal request As SaveCapturedFileRequest)
            ' Forwards with Nothing as user state.
            Me.SaveCapturedFileAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveCapturedFileAsync(ByVal request As SaveCapturedFileRequest, ByVal userState As Object)
            ' The cached delegate is shared by all asynchronous save calls made through this
            ' instance.
            If (Me.SaveCapturedFileOperationCompleted Is Nothing) Then
                Me.SaveCapturedFileOperationCompleted = AddressOf Me.OnSaveCapturedFileOperationCompleted
            End If
            ' Returns before the request is sent. The outcome, including any exception, is
            ' delivered only through SaveCapturedFileCompleted.
            Me.InvokeAsync("SaveCapturedFile", New Object() {request}, Me.SaveCapturedFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the library callback into the typed SaveCapturedFileCompleted event.
        ''' </summary>
        Private Sub OnSaveCapturedFileOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, nothing observes whether the save succeeded.
            If (Not (Me.SaveCapturedFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled call still raises the event, with Cancelled set, so handlers must
                ' check that flag.
                RaiseEvent SaveCapturedFileCompleted(Me, New SaveCapturedFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetPatientNameById", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPatientNameById(ByVal request As GetPatientNameByIdRequest) As String
            ' Sends one request object and expects a string back.
            Dim results() As Object = Me.Invoke("GetPatientNameById", New Object() {request})
            ' The string may be Nothing if the response carries no value, and CType does not
            ' replace it with an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPatientNameByIdAsync(ByVal request As GetPatientNameByIdRequest)
            ' Forwards with Nothing as user state.
            Me.GetPatientNameByIdAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPatientNameByIdAsync(ByVal request As GetPatientNameByIdRequest, ByVal userState As Object)
            ' Lazy one-time creation of the completion delegate for this operation.
            If (Me.GetPatientNameByIdOperationCompleted Is Nothing) Then
                Me.GetPatientNameByIdOperationCompleted = AddressOf Me.OnGetPatientNameByIdOperationCompleted
            End If
            ' The operation name string must stay in step with the blocking GetPatientNameById,
            ' since both resolve the same SOAP method by that name.
            Me.InvokeAsync("GetPatientNameById", New Object() {request}, Me.GetPatientNameByIdOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler that raises GetPatientNameByIdCompleted.
        ''' </summary>
        Private Sub OnGetPatientNameByIdOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached.
            If (Not (Me.GetPatientNameByIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the library results together with the error, cancellation flag and user
                ' state in the typed args.
                RaiseEvent GetPatientNameByIdCompleted(Me, New GetPatientNameByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetFitbitEmailedAuthRequestCount", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFitbitEmailedAuthRequestCount(ByVal patientId As Integer) As VitalLinkEmailedAuthResponse
            ' The Integer patientId is boxed into the parameter array and serialized as the only
            ' child of the wrapped request element.
            Dim results() As Object = Me.Invoke("GetFitbitEmailedAuthRequestCount", New Object() {patientId})
            ' A reference cast to VitalLinkEmailedAuthResponse. A Nothing result passes through as
            ' Nothing.
            Return CType(results(0),VitalLinkEmailedAuthResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFitbitEmailedAuthRequestCountAsync(ByVal patientId As Integer)
            ' Forwards the patient id with Nothing as user state.
            Me.GetFitbitEmailedAuthRequestCountAsync(patientId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFitbitEmailedAuthRequestCountAsync(ByVal patientId As Integer, ByVal userState As Object)
            ' Creates the callback once, on the first asynchronous call of this operation.
            If (Me.GetFitbitEmailedAuthRequestCountOperationCompleted Is Nothing) Then
                Me.GetFitbitEmailedAuthRequestCountOperationCompleted = AddressOf Me.OnGetFitbitEmailedAuthRequestCountOperationCompleted
            End If
            ' The boxed patientId goes into the same one-element parameter array as in the
            ' blocking call.
            Me.InvokeAsync("GetFitbitEmailedAuthRequestCount", New Object() {patientId}, Me.GetFitbitEmailedAuthRequestCountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetFitbitEmailedAuthRequestCountCompleted from the library callback.
        ''' </summary>
        Private Sub OnGetFitbitEmailedAuthRequestCountOperationCompleted(ByVal arg As Object)
            ' No subscriber means the response object is discarded.
            If (Not (Me.GetFitbitEmailedAuthRequestCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the library results through to the typed args without inspecting them.
                RaiseEvent GetFitbitEmailedAuthRequestCountCompleted(Me, New GetFitbitEmailedAuthRequestCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/SendFitbitAuthorizationRequest", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendFitbitAuthorizationRequest(ByVal patientId As Integer) As Integer
            ' Blocking call that takes the patient id and returns an Integer result.
            Dim results() As Object = Me.Invoke("SendFitbitAuthorizationRequest", New Object() {patientId})
            ' CType of Nothing to Integer yields 0, so an absent return element reads as zero.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendFitbitAuthorizationRequestAsync(ByVal patientId As Integer)
            ' Forwards with Nothing as user state.
            Me.SendFitbitAuthorizationRequestAsync(patientId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendFitbitAuthorizationRequestAsync(ByVal patientId As Integer, ByVal userState As Object)
            ' The delegate is built once and reused for every later authorization request from
            ' this instance.
            If (Me.SendFitbitAuthorizationRequestOperationCompleted Is Nothing) Then
                Me.SendFitbitAuthorizationRequestOperationCompleted = AddressOf Me.OnSendFitbitAuthorizationRequestOperationCompleted
            End If
            ' Queues the call with the boxed id and returns immediately.
            Me.InvokeAsync("SendFitbitAuthorizationRequest", New Object() {patientId}, Me.SendFitbitAuthorizationRequestOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler that raises SendFitbitAuthorizationRequestCompleted.
        ''' </summary>
        Private Sub OnSendFitbitAuthorizationRequestOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached, so the Integer result is lost.
            If (Not (Me.SendFitbitAuthorizationRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel with the results, so subscribers see failures here
                ' instead of as exceptions.
                RaiseEvent SendFitbitAuthorizationRequestCompleted(Me, New SendFitbitAuthorizationRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetFitbitSleepSummary", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFitbitSleepSummary(ByVal patientId As Integer) As FitbitSleepSummarySubSet()
            ' Blocking call that returns an array of summary records for one patient id.
            Dim results() As Object = Me.Invoke("GetFitbitSleepSummary", New Object() {patientId})
            ' The array is rebuilt by XML deserialization, and the cast only retypes the
            ' reference. A Nothing result stays Nothing.
            Return CType(results(0),FitbitSleepSummarySubSet())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFitbitSleepSummaryAsync(ByVal patientId As Integer)
            ' Forwards with Nothing as user state.
            Me.GetFitbitSleepSummaryAsync(patientId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFitbitSleepSummaryAsync(ByVal patientId As Integer, ByVal userState As Object)
            ' Lazy creation of the completion callback, shared by every later call on this
            ' instance.
            If (Me.GetFitbitSleepSummaryOperationCompleted Is Nothing) Then
                Me.GetFitbitSleepSummaryOperationCompleted = AddressOf Me.OnGetFitbitSleepSummaryOperationCompleted
            End If
            ' Uses the same operation name and parameter layout as GetFitbitSleepSummary.
            Me.InvokeAsync("GetFitbitSleepSummary", New Object() {patientId}, Me.GetFitbitSleepSummaryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetFitbitSleepSummaryCompleted from the library callback.
        ''' </summary>
        Private Sub OnGetFitbitSleepSummaryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFitbitSleepSummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array result stays inside Results; the typed args receive it unopened.
                RaiseEvent GetFitbitSleepSummaryCompleted(Me, New GetFitbitSleepSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetFitbitActivitySummary", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFitbitActivitySummary(ByVal patientId As Integer) As FitbitActivitySummarySubSet()
            ' Same shape as the sleep summary call, but it returns activity summary records for
            ' the patient id.
            Dim results() As Object = Me.Invoke("GetFitbitActivitySummary", New Object() {patientId})
            ' A reference cast of the deserialized array; the elements are neither copied nor
            ' checked.
            Return CType(results(0),FitbitActivitySummarySubSet())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFitbitActivitySummaryAsync(ByVal patientId As Integer)
            ' Forwards with Nothing as user state.
            Me.GetFitbitActivitySummaryAsync(patientId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFitbitActivitySummaryAsync(ByVal patientId As Integer, ByVal userState As Object)
            ' One delegate per instance handles every asynchronous activity-summary call.
            If (Me.GetFitbitActivitySummaryOperationCompleted Is Nothing) Then
                Me.GetFitbitActivitySummaryOperationCompleted = AddressOf Me.OnGetFitbitActivitySummaryOperationCompleted
            End If
            ' Returns at once; the records arrive only through GetFitbitActivitySummaryCompleted.
            Me.InvokeAsync("GetFitbitActivitySummary", New Object() {patientId}, Me.GetFitbitActivitySummaryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler that raises GetFitbitActivitySummaryCompleted.
        ''' </summary>
        Private Sub OnGetFitbitActivitySummaryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFitbitActivitySummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this client instance, and UserState is whatever the caller passed
                ' to the Async overload.
                RaiseEvent GetFitbitActivitySummaryCompleted(Me, New GetFitbitActivitySummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetOuraRingEmailedAuthRequestCount", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOuraRingEmailedAuthRequestCount(ByVal patientId As Integer) As VitalLinkEmailedAuthResponse
            ' Has the same signature and return type as GetFitbitEmailedAuthRequestCount but calls
            ' a separate SOAP operation.
            Dim results() As Object = Me.Invoke("GetOuraRingEmailedAuthRequestCount", New Object() {patientId})
            ' A Nothing response stays Nothing after the cast, so callers should check before
            ' reading its members.
            Return CType(results(0),VitalLinkEmailedAuthResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOuraRingEmailedAuthRequestCountAsync(ByVal patientId As Integer)
            ' Forwards with Nothing as user state.
            Me.GetOuraRingEmailedAuthRequestCountAsync(patientId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOuraRingEmailedAuthRequestCountAsync(ByVal patientId As Integer, ByVal userState As Object)
            ' Cached callback for this operation, kept apart from the one for the other
            ' emailed-auth count call.
            If (Me.GetOuraRingEmailedAuthRequestCountOperationCompleted Is Nothing) Then
                Me.GetOuraRingEmailedAuthRequestCountOperationCompleted = AddressOf Me.OnGetOuraRingEmailedAuthRequestCountOperationCompleted
            End If
            ' Sends the boxed id and leaves the completed callback to deliver the response object.
            Me.InvokeAsync("GetOuraRingEmailedAuthRequestCount", New Object() {patientId}, Me.GetOuraRingEmailedAuthRequestCountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOuraRingEmailedAuthRequestCountCompleted.
        ''' </summary>
        Private Sub OnGetOuraRingEmailedAuthRequestCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOuraRingEmailedAuthRequestCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards all four library values unchanged to the typed args.
                RaiseEvent GetOuraRingEmailedAuthRequestCountCompleted(Me, New GetOuraRingEmailedAuthRequestCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/SendOuraRingAuthorizationRequest", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendOuraRingAuthorizationRequest(ByVal patientId As Integer) As Integer
            ' Blocking call returning an Integer for the given patient id.
            Dim results() As Object = Me.Invoke("SendOuraRingAuthorizationRequest", New Object() {patientId})
            ' An absent return value becomes 0 through CType, so zero does not prove that the
            ' service replied with zero.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendOuraRingAuthorizationRequestAsync(ByVal patientId As Integer)
            ' Forwards with Nothing as user state.
            Me.SendOuraRingAuthorizationRequestAsync(patientId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendOuraRingAuthorizationRequestAsync(ByVal patientId As Integer, ByVal userState As Object)
            ' Lazily creates and caches the completion delegate.
            If (Me.SendOuraRingAuthorizationRequestOperationCompleted Is Nothing) Then
                Me.SendOuraRingAuthorizationRequestOperationCompleted = AddressOf Me.OnSendOuraRingAuthorizationRequestOperationCompleted
            End If
            ' Starts the authorization-request call asynchronously with the boxed patient id.
            Me.InvokeAsync("SendOuraRingAuthorizationRequest", New Object() {patientId}, Me.SendOuraRingAuthorizationRequestOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises SendOuraRingAuthorizationRequestCompleted from the library callback.
        ''' </summary>
        Private Sub OnSendOuraRingAuthorizationRequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendOuraRingAuthorizationRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed call still raises the event, with Error set, rather than throwing.
                RaiseEvent SendOuraRingAuthorizationRequestCompleted(Me, New SendOuraRingAuthorizationRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/GetOuraringSleepSummary", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOuraringSleepSummary(ByVal patientId As Integer) As OuraringSleepSummarySubSet()
            ' Blocking call whose SOAP operation name uses lowercase "ring", unlike the other ring
            ' operations. The string here must match that spelling exactly.
            Dim results() As Object = Me.Invoke("GetOuraringSleepSummary", New Object() {patientId})
            ' The cast retypes the deserialized array reference; a Nothing result remains Nothing.
            Return CType(results(0),OuraringSleepSummarySubSet())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOuraringSleepSummaryAsync(ByVal patientId As Integer)
            ' Forwards with Nothing as user state.
            Me.GetOuraringSleepSummaryAsync(patientId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOuraringSleepSummaryAsync(ByVal patientId As Integer, ByVal userState As Object)
            ' Creates the completion callback on first use and keeps it on the instance.
            If (Me.GetOuraringSleepSummaryOperationCompleted Is Nothing) Then
                Me.GetOuraringSleepSummaryOperationCompleted = AddressOf Me.OnGetOuraringSleepSummaryOperationCompleted
            End If
            ' Queues the call with the same name string and parameter array as the blocking form.
            Me.InvokeAsync("GetOuraringSleepSummary", New Object() {patientId}, Me.GetOuraringSleepSummaryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOuraringSleepSummaryCompleted from the untyped callback.
        ''' </summary>
        Private Sub OnGetOuraringSleepSummaryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOuraringSleepSummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed to the typed args, which are
                ' the only place subscribers can read the sleep records.
                RaiseEvent GetOuraringSleepSummaryCompleted(Me, New GetOuraringSleepSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
