' Wraps a SOAP web service in a client proxy and defines the XML-serializable request and response
' shapes it exchanges. Each remote operation is a blocking method that calls Invoke and casts the
' first result, plus a pair of Async overloads that start InvokeAsync with a cached completion
' callback, plus a private handler that turns the framework's completion arguments into that
' operation's Completed event. The data classes are plain property bags over private fields, and
' XmlSerializer reads and writes their public properties under the service's XML namespace.
' GetObjectContentsRequest nests an ObjectFilter, and GoupAndSiteInfo holds arrays of GroupInfo
' and DefaultSiteInfo. Option Strict Off permits implicit narrowing and late binding, while Option
' Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Runs as the callback that InvokeAsync is given for the GetSites operation, and receives
        ''' the framework's completion arguments as a plain Object.
        ''' </summary>
        Private Sub OnGetSitesOperationCompleted(ByVal arg As Object)
            ' GetSitesCompletedEvent is the backing delegate Visual Basic keeps for the
            ' GetSitesCompleted event. When no handler is attached it is Nothing, and the
            ' completion is dropped without building any event arguments.
            If (Not (Me.GetSitesCompletedEvent) Is Nothing) Then
                ' The callback signature only offers Object, so the argument is cast back to
                ' InvokeCompletedEventArgs to reach Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are handed on rather than thrown here, so a failed or
                ' cancelled call reaches the handler as event data. UserState is the object given
                ' to the Async overload, which lets a handler tell overlapping calls apart.
                RaiseEvent GetSitesCompleted(Me, New GetSitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binds ClaimShare to a document/literal SOAP operation with its action and request and
        ''' response namespaces. Wrapped style sends the arguments as child elements of one element
        ''' named after the operation, so renaming the parameters changes the XML the server
        ''' receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ClaimShare", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClaimShare(ByVal ClaimToken As String, ByVal userId As String) As ClaimShareClassResponse
            ' Invoke blocks until the response arrives. It looks up this method by the given name
            ' to read its SOAP attribute, so the string must match the method name exactly. A SOAP
            ' fault from the server surfaces here as an exception.
            Dim results() As Object = Me.Invoke("ClaimShare", New Object() {ClaimToken, userId})
            ' With a single return value, the response array holds it at index 0, and CType
            ' converts that deserialized object to the declared response type.
            Return CType(results(0),ClaimShareClassResponse)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so the ClaimShareCompleted handler receives Nothing
        ''' as UserState.
        ''' </summary>
        Public Overloads Sub ClaimShareAsync(ByVal ClaimToken As String, ByVal userId As String)
            Me.ClaimShareAsync(ClaimToken, userId, Nothing)
        End Sub
        
        Public Overloads Sub ClaimShareAsync(ByVal ClaimToken As String, ByVal userId As String, ByVal userState As Object)
            ' The completion delegate is created on first use and kept in a field, so later calls
            ' reuse the same callback instead of allocating one per call.
            If (Me.ClaimShareOperationCompleted Is Nothing) Then
                Me.ClaimShareOperationCompleted = AddressOf Me.OnClaimShareOperationCompleted
            End If
            ' Returns at once. The outcome arrives later through OnClaimShareOperationCompleted
            ' and the ClaimShareCompleted event, posted to the synchronization context that was
            ' current when this call was made.
            Me.InvokeAsync("ClaimShare", New Object() {ClaimToken, userId}, Me.ClaimShareOperationCompleted, userState)
        End Sub
        
        Private Sub OnClaimShareOperationCompleted(ByVal arg As Object)
            ' Skips the work when nobody has subscribed to ClaimShareCompleted, just as the
            ' GetSites handler does.
            If (Not (Me.ClaimShareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged into the
                ' operation-specific arguments type that handlers receive.
                RaiseEvent ClaimShareCompleted(Me, New ClaimShareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped binding for CreateShare: the whole CreateShareRequest goes out
        ''' as one child element of the operation element, and the reply is a plain string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/CreateShare", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateShare(ByVal request As CreateShareRequest) As String
            ' Only one request object is sent, so its properties, not separate method arguments,
            ' define the payload. String and array properties left as Nothing are omitted from the
            ' XML.
            Dim results() As Object = Me.Invoke("CreateShare", New Object() {request})
            ' The single string result sits at index 0 of the result array.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CreateShareAsync(ByVal request As CreateShareRequest)
            ' Passes Nothing as user state, so overlapping CreateShare calls made through this
            ' overload cannot be told apart in the Completed event.
            Me.CreateShareAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub CreateShareAsync(ByVal request As CreateShareRequest, ByVal userState As Object)
            ' The callback field is filled once per proxy instance and reused for each later
            ' CreateShare call.
            If (Me.CreateShareOperationCompleted Is Nothing) Then
                Me.CreateShareOperationCompleted = AddressOf Me.OnCreateShareOperationCompleted
            End If
            ' The request object is passed by reference and serialized later, so changing it
            ' before the call actually goes out can change what is sent.
            Me.InvokeAsync("CreateShare", New Object() {request}, Me.CreateShareOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateShareOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when CreateShareCompleted has no subscribers.
            If (Not (Me.CreateShareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateShareCompleted(Me, New CreateShareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAssignedReferralCount takes no arguments, so the wrapped request element is sent
        ''' empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetAssignedReferralCount", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedReferralCount() As GetAssignedReferralCountClassResponse
            ' New Object(-1) {} builds a zero-length array, because a Visual Basic array upper
            ' bound of -1 means no elements. It gives Invoke an empty parameter list for an
            ' operation with no inputs.
            Dim results() As Object = Me.Invoke("GetAssignedReferralCount", New Object(-1) {})
            ' The response object is at index 0 just as for operations that take arguments; the
            ' empty input list does not change the result layout.
            Return CType(results(0),GetAssignedReferralCountClassResponse)
        End Function
        
        Public Overloads Sub GetAssignedReferralCountAsync()
            ' Delegates with Nothing as user state, so the Completed event reports UserState as
            ' Nothing.
            Me.GetAssignedReferralCountAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAssignedReferralCountAsync(ByVal userState As Object)
            ' The callback delegate is created lazily and cached so every GetAssignedReferralCount
            ' call shares it.
            If (Me.GetAssignedReferralCountOperationCompleted Is Nothing) Then
                Me.GetAssignedReferralCountOperationCompleted = AddressOf Me.OnGetAssignedReferralCountOperationCompleted
            End If
            ' Uses the same zero-length argument array as the synchronous call, since the
            ' operation has no inputs.
            Me.InvokeAsync("GetAssignedReferralCount", New Object(-1) {}, Me.GetAssignedReferralCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedReferralCountOperationCompleted(ByVal arg As Object)
            ' The handler only builds event arguments when GetAssignedReferralCountCompleted has
            ' at least one subscriber.
            If (Not (Me.GetAssignedReferralCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAssignedReferralCountCompleted(Me, New GetAssignedReferralCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped binding for GetObjectContents. The GetObjectContentsRequest,
        ''' including its nested ObjectFilter when one is set, is serialized as the single argument
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetObjectContents", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetObjectContents(ByVal request As GetObjectContentsRequest) As GetObjectContentsClassResponse
            ' Blocks the calling thread for the whole round trip. Use GetObjectContentsAsync where
            ' the caller must stay responsive.
            Dim results() As Object = Me.Invoke("GetObjectContents", New Object() {request})
            ' The deserialized response is cast from results(0) to the declared response class.
            Return CType(results(0),GetObjectContentsClassResponse)
        End Function
        
        Public Overloads Sub GetObjectContentsAsync(ByVal request As GetObjectContentsRequest)
            ' Starts GetObjectContents without user state; handlers see UserState as Nothing.
            Me.GetObjectContentsAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub GetObjectContentsAsync(ByVal request As GetObjectContentsRequest, ByVal userState As Object)
            ' The completion delegate is created once per proxy and stored for reuse.
            If (Me.GetObjectContentsOperationCompleted Is Nothing) Then
                Me.GetObjectContentsOperationCompleted = AddressOf Me.OnGetObjectContentsOperationCompleted
            End If
            ' Returns before the server answers; the outcome comes back through
            ' GetObjectContentsCompleted.
            Me.InvokeAsync("GetObjectContents", New Object() {request}, Me.GetObjectContentsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetObjectContentsOperationCompleted(ByVal arg As Object)
            ' When no handler is attached to GetObjectContentsCompleted, the completion is
            ' discarded.
            If (Not (Me.GetObjectContentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetObjectContentsCompleted(Me, New GetObjectContentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' TogglePublicPrivate declares no return value, so this binding describes a call whose
        ''' response carries no result for the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/TogglePublicPrivate", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TogglePublicPrivate(ByVal request As ObjectIDAndTypeInfo)
            ' The result array from Invoke is ignored because there is nothing to return, but
            ' server faults are still thrown from here.
            Me.Invoke("TogglePublicPrivate", New Object() {request})
        End Sub
        
        Public Overloads Sub TogglePublicPrivateAsync(ByVal request As ObjectIDAndTypeInfo)
            ' Convenience overload with no user state for the fire-and-report form of
            ' TogglePublicPrivate.
            Me.TogglePublicPrivateAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub TogglePublicPrivateAsync(ByVal request As ObjectIDAndTypeInfo, ByVal userState As Object)
            ' As with the other operations, the callback delegate is created once and kept for
            ' later calls.
            If (Me.TogglePublicPrivateOperationCompleted Is Nothing) Then
                Me.TogglePublicPrivateOperationCompleted = AddressOf Me.OnTogglePublicPrivateOperationCompleted
            End If
            ' The outcome, including any fault, is reported only through
            ' TogglePublicPrivateCompleted, so callers who need to know of failures must subscribe
            ' before starting the call.
            Me.InvokeAsync("TogglePublicPrivate", New Object() {request}, Me.TogglePublicPrivateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTogglePublicPrivateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TogglePublicPrivateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no result to carry, the general AsyncCompletedEventArgs is used instead of
                ' a typed class, so handlers see only Error, Cancelled and UserState.
                RaiseEvent TogglePublicPrivateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base CancelAsync and simply forwards to it. userState must be the same
        ''' object that was passed to one of the Async overloads, so that the pending call tied to
        ''' it can be found. A cancelled call then reports Cancelled in its Completed event.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when a URL names the host localhost, compared without regard to case,
        ''' on a port of 1024 or higher. Every other URL returns False, apart from strings that the
        ''' Uri constructor rejects.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string return False before reaching the Uri constructor, which
            ' would throw on them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other string must be an absolute URI. A relative or malformed one makes the
            ' constructor throw UriFormatException, which this function does not catch.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Worked cases: a URL on host localhost with port 8080 gives 8080 >= 1024 and a
            ' matching host, so the result is True. The same host with no port uses the HTTP
            ' default of 80, which is below 1024, so the result is False. A numeric loopback
            ' address fails the textual host comparison, so the result is also False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request shape carrying four integer identifiers plus a recipient name and fax number.
    ''' XmlTypeAttribute places the type in the service namespace. Serializable lets formatters
    ''' serialize its private fields. DebuggerStepThrough makes the debugger skip these accessors
    ''' when stepping. The same attribute set recurs on every data class below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class MAIDSendFaxRequestClass
        
        ''' <summary>
        ''' The Integer backing fields are always written by XmlSerializer through their public
        ''' properties, and appear as 0 when never set.
        ''' </summary>
        Private patientIdField As Integer
        
        Private documentIdField As Integer
        
        Private referralIdField As Integer
        
        Private siteIdField As Integer
        
        ''' <summary>
        ''' String fields start as Nothing, and a Nothing value is left out of the serialized XML
        ''' rather than sent as an empty element.
        ''' </summary>
        Private recipientNameField As String
        
        Private recipientFaxNumberField As String
        
        ''' <summary>
        ''' Each property just reads or writes its backing field, with no validation, so any
        ''' integer, including 0 or a negative, is sent as given.
        ''' </summary>
        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property
        
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
        
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property
        
        Public Property SiteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
        
        Public Property RecipientName() As String
            Get
                Return Me.recipientNameField
            End Get
            Set
                Me.recipientNameField = value
            End Set
        End Property
        
        Public Property RecipientFaxNumber() As String
            Get
                Return Me.recipientFaxNumberField
            End Get
            Set
                Me.recipientFaxNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies an object by an integer id paired with a type string. TogglePublicPrivate sends
    ''' exactly this pair as its only argument.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class ObjectIDAndTypeInfo
        
        Private objectIDField As Integer
        
        ''' <summary>
        ''' The type is free text, so nothing on this side limits which values are sent.
        ''' </summary>
        Private objectIDTypeField As String
        
        Public Property ObjectID() As Integer
            Get
                Return Me.objectIDField
            End Get
            Set
                Me.objectIDField = value
            End Set
        End Property
        
        Public Property ObjectIDType() As String
            Get
                Return Me.objectIDTypeField
            End Get
            Set
                Me.objectIDTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Filter criteria carried inside GetObjectContentsRequest.Filter. When that property is
    ''' Nothing, no filter element is sent at all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class ObjectFilter
        
        ''' <summary>
        ''' Integer filter ids default to 0 when not set, and 0 is serialized like any other value.
        ''' </summary>
        Private specialtyFilterIDField As Integer
        
        Private subSpecialtyFilterIDField As Integer
        
        Private containsTextField As String
        
        ''' <summary>
        ''' The date range bounds are plain strings, so this client does no date parsing or
        ''' validation and sends whatever text is set.
        ''' </summary>
        Private dateRangeStartField As String
        
        Private dateRangeEndField As String
        
        Public Property SpecialtyFilterID() As Integer
            Get
                Return Me.specialtyFilterIDField
            End Get
            Set
                Me.specialtyFilterIDField = value
            End Set
        End Property
        
        Public Property SubSpecialtyFilterID() As Integer
            Get
                Return Me.subSpecialtyFilterIDField
            End Get
            Set
                Me.subSpecialtyFilterIDField = value
            End Set
        End Property
        
        Public Property ContainsText() As String
            Get
                Return Me.containsTextField
            End Get
            Set
                Me.containsTextField = value
            End Set
        End Property
        
        Public Property DateRangeStart() As String
            Get
                Return Me.dateRangeStartField
            End Get
            Set
                Me.dateRangeStartField = value
            End Set
        End Property
        
        Public Property DateRangeEnd() As String
            Get
                Return Me.dateRangeEndField
            End Get
            Set
                Me.dateRangeEndField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Argument of GetObjectContents: it names a parent object by id and type string, a view mode,
    ''' a share id, an optional nested ObjectFilter and several Boolean switches.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetObjectContentsRequest
        
        Private parentObjectIDField As Integer
        
        Private parentObjectIDTypeField As String
        
        Private currentViewModeField As String
        
        ''' <summary>
        ''' The Boolean switches all default to False and, being value types, are always serialized,
        ''' so the server receives an explicit False for every flag the caller leaves untouched.
        ''' </summary>
        Private includeAllField As Boolean
        
        Private isShareField As Boolean
        
        ''' <summary>
        ''' isShare and shareID are separate members, and nothing here ties one to the other.
        ''' </summary>
        Private shareIDField As Integer
        
        ''' <summary>
        ''' Holds a reference, not a copy, so changing the ObjectFilter after assigning it but
        ''' before the call is serialized changes what is sent.
        ''' </summary>
        Private filterField As ObjectFilter
        
        Private viewingPublicPrivateStatusField As Boolean
        
        ''' <summary>
        ''' OmitDrafts and OmitNonDrafts are independent flags, and each is sent exactly as set.
        ''' </summary>
        Private omitDraftsField As Boolean
        
        Private omitNonDraftsField As Boolean
        
        Private showDisabledField As Boolean
        
        Private skipLoadingContentField As Boolean
        
        Public Property ParentObjectID() As Integer
            Get
                Return Me.parentObjectIDField
            End Get
            Set
                Me.parentObjectIDField = value
            End Set
        End Property
        
        Public Property ParentObjectIDType() As String
            Get
                Return Me.parentObjectIDTypeField
            End Get
            Set
                Me.parentObjectIDTypeField = value
            End Set
        End Property
        
        Public Property CurrentViewMode() As String
            Get
                Return Me.currentViewModeField
            End Get
            Set
                Me.currentViewModeField = value
            End Set
        End Property
        
        Public Property IncludeAll() As Boolean
            Get
                Return Me.includeAllField
            End Get
            Set
                Me.includeAllField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XML element names come from the property names as written, so recasing isShare or
        ''' shareID changes the element the server receives.
        ''' </summary>
        Public Property isShare() As Boolean
            Get
                Return Me.isShareField
            End Get
            Set
                Me.isShareField = value
            End Set
        End Property
        
        Public Property shareID() As Integer
            Get
                Return Me.shareIDField
            End Get
            Set
                Me.shareIDField = value
            End Set
        End Property
        
        Public Property Filter() As ObjectFilter
            Get
                Return Me.filterField
            End Get
            Set
                Me.filterField = value
            End Set
        End Property
        
        Public Property ViewingPublicPrivateStatus() As Boolean
            Get
                Return Me.viewingPublicPrivateStatusField
            End Get
            Set
                Me.viewingPublicPrivateStatusField = value
            End Set
        End Property
        
        Public Property OmitDrafts() As Boolean
            Get
                Return Me.omitDraftsField
            End Get
            Set
                Me.omitDraftsField = value
            End Set
        End Property
        
        Public Property OmitNonDrafts() As Boolean
            Get
                Return Me.omitNonDraftsField
            End Get
            Set
                Me.omitNonDraftsField = value
            End Set
        End Property
        
        Public Property ShowDisabled() As Boolean
            Get
                Return Me.showDisabledField
            End Get
            Set
                Me.showDisabledField = value
            End Set
        End Property
        
        Public Property SkipLoadingContent() As Boolean
            Get
                Return Me.skipLoadingContentField
            End Get
            Set
                Me.skipLoadingContentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Argument of CreateShare: an array of share entries, a name, recipients given both as e-mail
    ''' strings and as selected user id strings, an expiry string and a restriction flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class CreateShareRequest
        
        ''' <summary>
        ''' String arrays serialize as a wrapper element with one child per item. An empty array
        ''' yields an empty wrapper, while Nothing leaves the element out entirely.
        ''' </summary>
        Private sharesField() As String
        
        Private nameField As String
        
        Private usersByEmailField() As String
        
        ''' <summary>
        ''' User ids travel as strings, not integers, so no numeric checking happens on this side.
        ''' </summary>
        Private userIdsBySelectionField() As String
        
        ''' <summary>
        ''' Expires is plain text, and its format is not checked here.
        ''' </summary>
        Private expiresField As String
        
        ''' <summary>
        ''' IsRestricted is always sent, as False when the caller does not set it.
        ''' </summary>
        Private isRestrictedField As Boolean
        
        Public Property Shares() As String()
            Get
                Return Me.sharesField
            End Get
            Set
                Me.sharesField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property UsersByEmail() As String()
            Get
                Return Me.usersByEmailField
            End Get
            Set
                Me.usersByEmailField = value
            End Set
        End Property
        
        Public Property UserIdsBySelection() As String()
            Get
                Return Me.userIdsBySelectionField
            End Get
            Set
                Me.userIdsBySelectionField = value
            End Set
        End Property
        
        Public Property Expires() As String
            Get
                Return Me.expiresField
            End Get
            Set
                Me.expiresField = value
            End Set
        End Property
        
        Public Property IsRestricted() As Boolean
            Get
                Return Me.isRestrictedField
            End Get
            Set
                Me.isRestrictedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Single-flag request. OnlyImages is always serialized and defaults to False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetAllClassOptionsRequest
        
        Private onlyImagesField As Boolean
        
        Public Property OnlyImages() As Boolean
            Get
                Return Me.onlyImagesField
            End Get
            Set
                Me.onlyImagesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response item carrying a document id, tooltip, url, a metadata string array, a patient id
    ''' and a toolstate string. XmlSerializer matches incoming elements to these lower-case property
    ''' names exactly, so recasing a property would leave that value at its default when the
    ''' response is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetImagesForAdvImageViewerClassResponse
        
        Private docIdField As Integer
        
        Private tooltipField As String
        
        Private urlField As String
        
        ''' <summary>
        ''' metadata is Nothing rather than empty when the response has no such element.
        ''' </summary>
        Private metadataField() As String
        
        ''' <summary>
        ''' A missing patientId element deserializes as 0, since Integer cannot be Nothing.
        ''' </summary>
        Private patientIdField As Integer
        
        Private toolstateField As String
        
        Public Property docId() As Integer
            Get
                Return Me.docIdField
            End Get
            Set
                Me.docIdField = value
            End Set
        End Property
        
        Public Property tooltip() As String
            Get
                Return Me.tooltipField
            End Get
            Set
                Me.tooltipField = value
            End Set
        End Property
        
        Public Property url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        Public Property metadata() As String()
            Get
                Return Me.metadataField
            End Get
            Set
                Me.metadataField = value
            End Set
        End Property
        
        Public Property patientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property
        
        Public Property toolstate() As String
            Get
                Return Me.toolstateField
            End Get
            Set
                Me.toolstateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request holding four integer arrays of site, patient, referral and document ids. Each array
    ''' is serialized on its own and can be left Nothing to omit it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetImagesForAdvImageViewerClassRequest
        
        Private siteIDsField() As Integer
        
        Private patientIDsField() As Integer
        
        Private referralIDsField() As Integer
        
        Private documentIDsField() As Integer
        
        Public Property SiteIDs() As Integer()
            Get
                Return Me.siteIDsField
            End Get
            Set
                Me.siteIDsField = value
            End Set
        End Property
        
        Public Property PatientIDs() As Integer()
            Get
                Return Me.patientIDsField
            End Get
            Set
                Me.patientIDsField = value
            End Set
        End Property
        
        Public Property ReferralIDs() As Integer()
            Get
                Return Me.referralIDsField
            End Get
            Set
                Me.referralIDsField = value
            End Set
        End Property
        
        Public Property DocumentIDs() As Integer()
            Get
                Return Me.documentIDsField
            End Get
            Set
                Me.documentIDsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Payload with integer group and site ids, a group name and a string array of selected groups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class SaveGroupRequest
        
        Private groupIdField As Integer
        
        Private groupSiteIdField As Integer
        
        Private groupNameField As String
        
        ''' <summary>
        ''' SelectedGroups holds strings, not integer ids, so any conversion is outside this class.
        ''' </summary>
        Private selectedGroupsField() As String
        
        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property
        
        Public Property GroupSiteId() As Integer
            Get
                Return Me.groupSiteIdField
            End Get
            Set
                Me.groupSiteIdField = value
            End Set
        End Property
        
        Public Property GroupName() As String
            Get
                Return Me.groupNameField
            End Get
            Set
                Me.groupNameField = value
            End Set
        End Property
        
        Public Property SelectedGroups() As String()
            Get
                Return Me.selectedGroupsField
            End Get
            Set
                Me.selectedGroupsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a single group id inside its own XML type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class DeleteGroupRequest
        
        Private groupIdField As Integer
        
        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response holding four integer id arrays and a default site id. The underscores in the
    ''' property names appear unchanged in the XML element names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetGroupResponse
        
        Private patient_IdsField() As Integer
        
        Private user_IdsField() As Integer
        
        Private patientsOfSite_IdsField() As Integer
        
        Private usersOfSite_IdsField() As Integer
        
        ''' <summary>
        ''' DefaultSite is a value type, so a reply without it deserializes as 0.
        ''' </summary>
        Private defaultSiteField As Integer
        
        Public Property Patient_Ids() As Integer()
            Get
                Return Me.patient_IdsField
            End Get
            Set
                Me.patient_IdsField = value
            End Set
        End Property
        
        Public Property User_Ids() As Integer()
            Get
                Return Me.user_IdsField
            End Get
            Set
                Me.user_IdsField = value
            End Set
        End Property
        
        Public Property PatientsOfSite_Ids() As Integer()
            Get
                Return Me.patientsOfSite_IdsField
            End Get
            Set
                Me.patientsOfSite_IdsField = value
            End Set
        End Property
        
        Public Property UsersOfSite_Ids() As Integer()
            Get
                Return Me.usersOfSite_IdsField
            End Get
            Set
                Me.usersOfSite_IdsField = value
            End Set
        End Property
        
        Public Property DefaultSite() As Integer
            Get
                Return Me.defaultSiteField
            End Get
            Set
                Me.defaultSiteField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same single-field shape as DeleteGroupRequest, but its XML type name differs, so the two are
    ''' not interchangeable on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetGroupRequest
        
        Private groupIdField As Integer
        
        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a group id with its name. Instances appear as the items of GoupAndSiteInfo.GroupInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GroupInfo
        
        Private idField As Integer
        
        Private groupNameField As String
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property GroupName() As String
            Get
                Return Me.groupNameField
            End Get
            Set
                Me.groupNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Combines a GroupInfo array and a DefaultSiteInfo array. The arrays are independent, and
    ''' nothing here relates an entry in one to an entry in the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GoupAndSiteInfo
        
        Private groupInfoField() As GroupInfo
        
        Private siteInfoField() As DefaultSiteInfo
        
        Public Property GroupInfo() As GroupInfo()
            Get
                Return Me.groupInfoField
            End Get
            Set
                Me.groupInfoField = value
            End Set
        End Property
        
        Public Property SiteInfo() As DefaultSiteInfo()
            Get
                Return Me.siteInfoField
            End Get
            Set
                Me.siteInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a site name with an integer id, used as the items of GoupAndSiteInfo.SiteInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class DefaultSiteInfo
        
        Private siteNameField As String
        
        Private idField As Integer
        
        Public Property SiteName() As String
            Get
                Return Me.siteNameField
            End Get
            Set
                Me.siteNameField = value
            End Set
        End Property
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Sends its sites as one string in csvSites rather than as an array, so the client does no
    ''' splitting or validation of that text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GroupsBySitesRequest
        
        Private csvSitesField As String
        
        Public Property csvSites() As String
            Get
                Return Me.csvSitesField
            End Get
            Set
                Me.csvSitesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies the current object by a type string and an integer id. This is the same pairing
    ''' ObjectIDAndTypeInfo uses, but under different property and type names, so the two serialize
    ''' to different elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetAllClassRequest
        
        Private curObjIdTypeField As String
        
        Private curObjIdField As Integer
        
        Public Property curObjIdType() As String
            Get
                Return Me.curObjIdTypeField
            End Get
            Set
                Me.curObjIdTypeField = value
            End Set
        End Property
        
        Public Property curObjId() As Integer
            Get
                Return Me.curObjIdField
            End Get
            Set
                Me.curObjIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Sites and Roles are each a single string rather than an array, so any list they hold must
    ''' already be encoded in that text by the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetPatientTreeRequest
        
        Private sitesField As String
        
        Private rolesField As String
        
        Public Property Sites() As String
            Get
                Return Me.sitesField
            End Get
            Set
                Me.sitesField = value
            End Set
        End Property
        
        Public Property Roles() As String
            Get
                Return Me.rolesField
            End Get
            Set
                Me.rolesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries an integer user id and a soauth string as ordinary serialized properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class HttpContextInfo
        
        Private userIdField As Integer
        
        Private soauthField As String
        
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        Public Property soauth() As String
            Get
                Return Me.soauthField
            End Get
            Set
                Me.soauthField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a document id with a Double spacing value. XmlSerializer writes the Double in
    ''' culture-invariant XML number form, so regional settings do not change the decimal separator.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class SetPixelSpacingRequestClass
        
        Private documentIdField As Integer
        
        Private pixelSpacingField As Double
        
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
        
        Public Property PixelSpacing() As Double
            Get
                Return Me.pixelSpacingField
            End Get
            Set
                Me.pixelSpacingField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries only the document id; the spacing value exists only in the Set request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetPixelSpacingRequestClass
        
        Private documentIdField As Integer
        
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply describing a device by serial number and model, with a Boolean in-use flag and an
    ''' InUseBy string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class IsVitalDeviceInUseResponseClass
        
        Private serialNumberField As String
        
        Private modelField As String
        
        ''' <summary>
        ''' A missing flag element deserializes as False, so False alone cannot distinguish "not in
        ''' use" from "not reported".
        ''' </summary>
        Private isVitalDeviceInUseField As Boolean
        
        Private inUseByField As String
        
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
        
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
        
        Public Property isVitalDeviceInUse() As Boolean
            Get
                Return Me.isVitalDeviceInUseField
            End Get
            Set
                Me.isVitalDeviceInUseField = value
            End Set
        End Property
        
        Public Property InUseBy() As String
            Get
                Return Me.inUseByField
            End Get
            Set
                Me.inUseByField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request pairing a device serial number string with an integer patient id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class IsVitalDeviceInUseRequestClass
        
        Private serialNumberField As String
        
        ''' <summary>
        ''' PatientID defaults to 0 and is always sent, even when only the serial number is filled
        ''' in.
        ''' </summary>
        Private patientIDField As Integer
        
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
        
        Public Property PatientID() As Integer
            Get
                Return Me.patientIDField
            End Get
            Set
                Me.patientIDField = value
            End Set
        End Property
    End Class
    
End Namespace
