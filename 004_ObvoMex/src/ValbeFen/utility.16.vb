' Wraps a set of remote SOAP operations as client methods on one partial class that derives from
' SoapHttpClientProtocol, with one group of members per operation. Each group has a blocking
' method that packs its arguments into an object array, sends them through Invoke and casts the
' first returned element to the declared result type. Each group also has a pair of Async
' overloads that start the same call through InvokeAsync and return without waiting. When an
' asynchronous call finishes, the base class hands an InvokeCompletedEventArgs to a private
' completion handler, which repackages the results, error, cancellation flag and user state into a
' typed event raised on this instance. The handler delegates live in per-operation fields that are
' filled on first asynchronous use and reused for later calls of the same operation.
Option Strict On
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
        ''' Runs when an asynchronous getUserIDbyUsername call ends and turns the base class's
        ''' generic completion data into the typed event arguments that subscribers read.
        ''' </summary>
        Private Sub OngetUserIDbyUsernameOperationCompleted(ByVal arg As Object)
            ' The hidden backing field of the event is Nothing when no handler is attached, so the
            ' cast and the allocation of event arguments are skipped in that case; RaiseEvent
            ' alone would also do nothing.
            If (Not (Me.getUserIDbyUsernameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged, so a
                ' failed call reaches subscribers as a non-null Error rather than as an exception
                ' thrown here.
                RaiseEvent getUserIDbyUsernameCompleted(Me, New getUserIDbyUsernameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute tells the base class how to build the message. The first string is sent as
        ''' the SOAP action, and both namespaces qualify the request and response wrapper elements.
        ''' Literal use means plain XML serialization of the types, and Wrapped style puts each
        ''' argument as a child element of one element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/getSitesCountInfo", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSitesCountInfo() As getSitesCountInfoClassResponse
            ' Invoke finds this client method by the name string, so the string must stay
            ' identical to the name of the method that carries the attribute. New Object(-1) {} is
            ' an empty array, because an upper bound of -1 gives zero elements, which matches an
            ' operation without parameters. The call blocks until the response arrives and throws
            ' if the service answers with a fault or the transport fails.
            Dim results() As Object = Me.Invoke("getSitesCountInfo", New Object(-1) {})
            ' Only the first element of the returned array holds the return value. Under Option
            ' Strict On the CType is required, and a response of another type raises
            ' InvalidCastException here.
            Return CType(results(0),getSitesCountInfoClassResponse)
        End Function
        
        ''' <summary>
        ''' This overload starts the call with no user state, so subscribers cannot tell concurrent
        ''' calls of this operation apart by UserState.
        ''' </summary>
        Public Overloads Sub getSitesCountInfoAsync()
            Me.getSitesCountInfoAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once, and the outcome arrives only through the getSitesCountInfoCompleted
        ''' event, so a handler should be attached before calling.
        ''' </summary>
        Public Overloads Sub getSitesCountInfoAsync(ByVal userState As Object)
            ' The delegate is created once and kept in the field, so repeated asynchronous calls
            ' share one callback instance instead of allocating a new one per call.
            If (Me.getSitesCountInfoOperationCompleted Is Nothing) Then
                Me.getSitesCountInfoOperationCompleted = AddressOf Me.OngetSitesCountInfoOperationCompleted
            End If
            ' The base class runs the request in the background and later invokes the cached
            ' callback with an InvokeCompletedEventArgs that carries the user state given here.
            Me.InvokeAsync("getSitesCountInfo", New Object(-1) {}, Me.getSitesCountInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The CType below relies on arg being the InvokeCompletedEventArgs that the base class
        ''' passes to callbacks registered through InvokeAsync.
        ''' </summary>
        Private Sub OngetSitesCountInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSitesCountInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSitesCountInfoCompleted(Me, New getSitesCountInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same wrapped, literal binding as the other operations; only the action and
        ''' element names differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetNewDocumentTypesWOmissions", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNewDocumentTypesWOmissions(ByVal parentIDType As String, ByVal patientID As Integer, ByVal DocumentTypeName As String) As GetNewDocumentTypesClassResponse
            ' New Object(2) creates three slots, one per parameter. Their order (parentIDType,
            ' patientID, DocumentTypeName) must follow the method's parameter order, because
            ' Invoke serializes the array by position against this method's signature. Reordering
            ' either side without the other sends values under the wrong element names.
            Dim results() As Object = Me.Invoke("GetNewDocumentTypesWOmissions", New Object(2) {parentIDType, patientID, DocumentTypeName})
            Return CType(results(0),GetNewDocumentTypesClassResponse)
        End Function
        
        ''' <summary>
        ''' Forwards to the four-argument overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetNewDocumentTypesWOmissionsAsync(ByVal parentIDType As String, ByVal patientID As Integer, ByVal DocumentTypeName As String)
            Me.GetNewDocumentTypesWOmissionsAsync(parentIDType, patientID, DocumentTypeName, Nothing)
        End Sub
        
        ''' <summary>
        ''' The arguments go into a fresh array in the same order as in the synchronous call, so
        ''' both paths send identical requests.
        ''' </summary>
        Public Overloads Sub GetNewDocumentTypesWOmissionsAsync(ByVal parentIDType As String, ByVal patientID As Integer, ByVal DocumentTypeName As String, ByVal userState As Object)
            If (Me.GetNewDocumentTypesWOmissionsOperationCompleted Is Nothing) Then
                Me.GetNewDocumentTypesWOmissionsOperationCompleted = AddressOf Me.OnGetNewDocumentTypesWOmissionsOperationCompleted
            End If
            ' The callback passed here is the field set just above, which is why the Is Nothing
            ' check must run before InvokeAsync.
            Me.InvokeAsync("GetNewDocumentTypesWOmissions", New Object(2) {parentIDType, patientID, DocumentTypeName}, Me.GetNewDocumentTypesWOmissionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNewDocumentTypesWOmissionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNewDocumentTypesWOmissionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers receive GetNewDocumentTypesWOmissionsCompletedEventArgs, while the
                ' synchronous method returns GetNewDocumentTypesClassResponse. The result that
                ' subscribers see comes from the Results array handed over here.
                RaiseEvent GetNewDocumentTypesWOmissionsCompleted(Me, New GetNewDocumentTypesWOmissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetObjectInfo", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetObjectInfo(ByVal idType As String, ByVal id As Integer) As GetObjectInfoClassResponse
            ' idType is sent as a string and id as an integer. For example, GetObjectInfo("x", 5)
            ' packs {"x", 5} into a two-element array at indexes 0 and 1.
            Dim results() As Object = Me.Invoke("GetObjectInfo", New Object(1) {idType, id})
            Return CType(results(0),GetObjectInfoClassResponse)
        End Function
        
        Public Overloads Sub GetObjectInfoAsync(ByVal idType As String, ByVal id As Integer)
            Me.GetObjectInfoAsync(idType, id, Nothing)
        End Sub
        
        Public Overloads Sub GetObjectInfoAsync(ByVal idType As String, ByVal id As Integer, ByVal userState As Object)
            If (Me.GetObjectInfoOperationCompleted Is Nothing) Then
                Me.GetObjectInfoOperationCompleted = AddressOf Me.OnGetObjectInfoOperationCompleted
            End If
            ' This array must match the one in the synchronous GetObjectInfo element for element,
            ' or the two paths would send different messages.
            Me.InvokeAsync("GetObjectInfo", New Object(1) {idType, id}, Me.GetObjectInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetObjectInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetObjectInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetObjectInfoCompleted(Me, New GetObjectInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SearchForPatient", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchForPatient(ByVal searchText As String) As SearchForPatientClassResponse
            ' New Object(0) holds exactly one element, the search text. No check for Nothing or
            ' empty text is made before sending.
            Dim results() As Object = Me.Invoke("SearchForPatient", New Object(0) {searchText})
            Return CType(results(0),SearchForPatientClassResponse)
        End Function
        
        Public Overloads Sub SearchForPatientAsync(ByVal searchText As String)
            Me.SearchForPatientAsync(searchText, Nothing)
        End Sub
        
        Public Overloads Sub SearchForPatientAsync(ByVal searchText As String, ByVal userState As Object)
            If (Me.SearchForPatientOperationCompleted Is Nothing) Then
                Me.SearchForPatientOperationCompleted = AddressOf Me.OnSearchForPatientOperationCompleted
            End If
            ' The callback field is checked and set before each InvokeAsync, so the first
            ' asynchronous search is the one that creates it.
            Me.InvokeAsync("SearchForPatient", New Object(0) {searchText}, Me.SearchForPatientOperationCompleted, userState)
        End Sub
        
        Private Sub OnSearchForPatientOperationCompleted(ByVal arg As Object)
            If (Not (Me.SearchForPatientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel alongside Results, so subscribers need to check them
                ' before relying on the result.
                RaiseEvent SearchForPatientCompleted(Me, New SearchForPatientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An operation with no parameters, sent with the same binding as the others.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetReviewSessionSettings", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReviewSessionSettings() As GetReviewSessionSettingsClassResponse
            Dim results() As Object = Me.Invoke("GetReviewSessionSettings", New Object(-1) {})
            Return CType(results(0),GetReviewSessionSettingsClassResponse)
        End Function
        
        Public Overloads Sub GetReviewSessionSettingsAsync()
            Me.GetReviewSessionSettingsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetReviewSessionSettingsAsync(ByVal userState As Object)
            If (Me.GetReviewSessionSettingsOperationCompleted Is Nothing) Then
                Me.GetReviewSessionSettingsOperationCompleted = AddressOf Me.OnGetReviewSessionSettingsOperationCompleted
            End If
            Me.InvokeAsync("GetReviewSessionSettings", New Object(-1) {}, Me.GetReviewSessionSettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetReviewSessionSettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetReviewSessionSettingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetReviewSessionSettingsCompleted(Me, New GetReviewSessionSettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a settings object whose XML shape comes from serializing ReviewSessionSettingsDTO,
        ''' so a change to that type changes the request body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SetReviewSessionSettings", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetReviewSessionSettings(ByVal settings As ReviewSessionSettingsDTO) As WebServiceResponse
            ' The reply is cast to WebServiceResponse, and a reply of another type throws
            ' InvalidCastException here rather than later.
            Dim results() As Object = Me.Invoke("SetReviewSessionSettings", New Object(0) {settings})
            Return CType(results(0),WebServiceResponse)
        End Function
        
        Public Overloads Sub SetReviewSessionSettingsAsync(ByVal settings As ReviewSessionSettingsDTO)
            Me.SetReviewSessionSettingsAsync(settings, Nothing)
        End Sub
        
        ''' <summary>
        ''' The settings object is placed in the request array as given, so changes made to it
        ''' before the background send actually runs may reach the request.
        ''' </summary>
        Public Overloads Sub SetReviewSessionSettingsAsync(ByVal settings As ReviewSessionSettingsDTO, ByVal userState As Object)
            If (Me.SetReviewSessionSettingsOperationCompleted Is Nothing) Then
                Me.SetReviewSessionSettingsOperationCompleted = AddressOf Me.OnSetReviewSessionSettingsOperationCompleted
            End If
            Me.InvokeAsync("SetReviewSessionSettings", New Object(0) {settings}, Me.SetReviewSessionSettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetReviewSessionSettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetReviewSessionSettingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetReviewSessionSettingsCompleted(Me, New SetReviewSessionSettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request object travels as one wrapped argument named request, and its serializable
        ''' members decide the XML that the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SetCommunityForm", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetCommunityForm(ByVal request As SetCommunityFormClassRequest) As SetCommunityFormClassResponse
            Dim results() As Object = Me.Invoke("SetCommunityForm", New Object(0) {request})
            Return CType(results(0),SetCommunityFormClassResponse)
        End Function
        
        Public Overloads Sub SetCommunityFormAsync(ByVal request As SetCommunityFormClassRequest)
            Me.SetCommunityFormAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub SetCommunityFormAsync(ByVal request As SetCommunityFormClassRequest, ByVal userState As Object)
            If (Me.SetCommunityFormOperationCompleted Is Nothing) Then
                Me.SetCommunityFormOperationCompleted = AddressOf Me.OnSetCommunityFormOperationCompleted
            End If
            Me.InvokeAsync("SetCommunityForm", New Object(0) {request}, Me.SetCommunityFormOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetCommunityFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetCommunityFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetCommunityFormCompleted(Me, New SetCommunityFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the service's Boolean answer. Nothing is cached, so each call is a full round
        ''' trip.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UserIsAuthenticated", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserIsAuthenticated() As Boolean
            Dim results() As Object = Me.Invoke("UserIsAuthenticated", New Object(-1) {})
            ' CType from Object to Boolean under Option Strict goes through the VB runtime
            ' conversion, so a Nothing first element becomes False instead of raising an
            ' exception.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UserIsAuthenticatedAsync()
            Me.UserIsAuthenticatedAsync(Nothing)
        End Sub
        
        Public Overloads Sub UserIsAuthenticatedAsync(ByVal userState As Object)
            If (Me.UserIsAuthenticatedOperationCompleted Is Nothing) Then
                Me.UserIsAuthenticatedOperationCompleted = AddressOf Me.OnUserIsAuthenticatedOperationCompleted
            End If
            Me.InvokeAsync("UserIsAuthenticated", New Object(-1) {}, Me.UserIsAuthenticatedOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserIsAuthenticatedOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserIsAuthenticatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserIsAuthenticatedCompleted(Me, New UserIsAuthenticatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The service returns no value for this operation, so the array that Invoke returns is
        ''' discarded.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/uploadRemoved", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub uploadRemoved(ByVal Checksum As String)
            ' Invoke still blocks and still throws on a fault, which is the only way the caller
            ' learns that the operation failed.
            Me.Invoke("uploadRemoved", New Object(0) {Checksum})
        End Sub
        
        Public Overloads Sub uploadRemovedAsync(ByVal Checksum As String)
            Me.uploadRemovedAsync(Checksum, Nothing)
        End Sub
        
        Public Overloads Sub uploadRemovedAsync(ByVal Checksum As String, ByVal userState As Object)
            If (Me.uploadRemovedOperationCompleted Is Nothing) Then
                Me.uploadRemovedOperationCompleted = AddressOf Me.OnuploadRemovedOperationCompleted
            End If
            ' Follows the same cached-callback pattern as the operations that return a value; the
            ' completion event still reports errors even though there is no result.
            Me.InvokeAsync("uploadRemoved", New Object(0) {Checksum}, Me.uploadRemovedOperationCompleted, userState)
        End Sub
        
        Private Sub OnuploadRemovedOperationCompleted(ByVal arg As Object)
            If (Not (Me.uploadRemovedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A Sub operation has no Results, so the plain AsyncCompletedEventArgs is raised
                ' with only error, cancellation and user state.
                RaiseEvent uploadRemovedCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends seven arguments, and the two Date values are written as XML date-time values by
        ''' the XML serializer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/addDICOM2", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub addDICOM2(ByVal Filename As String, ByVal Description As String, ByVal pFirstname As String, ByVal pLastname As String, ByVal pVisibleId As String, ByVal pDOB As Date, ByVal dt As Date)
            ' New Object(6) gives seven elements, and their order (Filename, Description,
            ' pFirstname, pLastname, pVisibleId, pDOB, dt) must match the parameter list exactly.
            Me.Invoke("addDICOM2", New Object(6) {Filename, Description, pFirstname, pLastname, pVisibleId, pDOB, dt})
        End Sub
        
        Public Overloads Sub addDICOM2Async(ByVal Filename As String, ByVal Description As String, ByVal pFirstname As String, ByVal pLastname As String, ByVal pVisibleId As String, ByVal pDOB As Date, ByVal dt As Date)
            Me.addDICOM2Async(Filename, Description, pFirstname, pLastname, pVisibleId, pDOB, dt, Nothing)
        End Sub
        
        Public Overloads Sub addDICOM2Async(ByVal Filename As String, ByVal Description As String, ByVal pFirstname As String, ByVal pLastname As String, ByVal pVisibleId As String, ByVal pDOB As Date, ByVal dt As Date, ByVal userState As Object)
            If (Me.addDICOM2OperationCompleted Is Nothing) Then
                Me.addDICOM2OperationCompleted = AddressOf Me.OnaddDICOM2OperationCompleted
            End If
            ' This array must stay in step with the one in the synchronous addDICOM2, or the two
            ' paths would send different messages.
            Me.InvokeAsync("addDICOM2", New Object(6) {Filename, Description, pFirstname, pLastname, pVisibleId, pDOB, dt}, Me.addDICOM2OperationCompleted, userState)
        End Sub
        
        Private Sub OnaddDICOM2OperationCompleted(ByVal arg As Object)
            If (Not (Me.addDICOM2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with uploadRemoved, completion carries no result, only Error, Cancelled and
                ' UserState.
                RaiseEvent addDICOM2Completed(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike addDICOM2, this method identifies the target by UserID, IdType and Id instead of
        ''' by name and birth-date fields.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/addDICOM", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub addDICOM(ByVal Filename As String, ByVal Description As String, ByVal UserID As Integer, ByVal IdType As String, ByVal Id As Integer, ByVal dt As Date)
            ' New Object(5) has six slots for the six parameters, in declaration order.
            Me.Invoke("addDICOM", New Object(5) {Filename, Description, UserID, IdType, Id, dt})
        End Sub
        
        Public Overloads Sub addDICOMAsync(ByVal Filename As String, ByVal Description As String, ByVal UserID As Integer, ByVal IdType As String, ByVal Id As Integer, ByVal dt As Date)
            Me.addDICOMAsync(Filename, Description, UserID, IdType, Id, dt, Nothing)
        End Sub
        
        Public Overloads Sub addDICOMAsync(ByVal Filename As String, ByVal Description As String, ByVal UserID As Integer, ByVal IdType As String, ByVal Id As Integer, ByVal dt As Date, ByVal userState As Object)
            If (Me.addDICOMOperationCompleted Is Nothing) Then
                Me.addDICOMOperationCompleted = AddressOf Me.OnaddDICOMOperationCompleted
            End If
            Me.InvokeAsync("addDICOM", New Object(5) {Filename, Description, UserID, IdType, Id, dt}, Me.addDICOMOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddDICOMOperationCompleted(ByVal arg As Object)
            If (Not (Me.addDICOMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addDICOMCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' propagate is an Integer passed straight through. Its meaning is decided by the service
        ''' and is not checked here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/uploadComplete", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function uploadComplete(ByVal Checksum As String, ByVal filename As String, ByVal propagate As Integer) As Boolean
            Dim results() As Object = Me.Invoke("uploadComplete", New Object(2) {Checksum, filename, propagate})
            ' Uses the same Boolean conversion as UserIsAuthenticated, so a Nothing first element
            ' yields False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub uploadCompleteAsync(ByVal Checksum As String, ByVal filename As String, ByVal propagate As Integer)
            Me.uploadCompleteAsync(Checksum, filename, propagate, Nothing)
        End Sub
        
        Public Overloads Sub uploadCompleteAsync(ByVal Checksum As String, ByVal filename As String, ByVal propagate As Integer, ByVal userState As Object)
            If (Me.uploadCompleteOperationCompleted Is Nothing) Then
                Me.uploadCompleteOperationCompleted = AddressOf Me.OnuploadCompleteOperationCompleted
            End If
            Me.InvokeAsync("uploadComplete", New Object(2) {Checksum, filename, propagate}, Me.uploadCompleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnuploadCompleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.uploadCompleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Here the typed event arguments receive Results, so the Boolean answer from the
                ' service is available to subscribers, unlike in the Sub operations above.
                RaiseEvent uploadCompleteCompleted(Me, New uploadCompleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends uploadComplete with a UserID in second position. The array order must follow
        ''' this signature, not the signature of uploadComplete.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/uploadCompleteNew", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function uploadCompleteNew(ByVal Checksum As String, ByVal UserID As Integer, ByVal filename As String, ByVal propagate As Integer) As Boolean
            ' New Object(3) holds four elements (Checksum, UserID, filename and propagate) in that
            ' order.
            Dim results() As Object = Me.Invoke("uploadCompleteNew", New Object(3) {Checksum, UserID, filename, propagate})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub uploadCompleteNewAsync(ByVal Checksum As String, ByVal UserID As Integer, ByVal filename As String, ByVal propagate As Integer)
            Me.uploadCompleteNewAsync(Checksum, UserID, filename, propagate, Nothing)
        End Sub
        
        Public Overloads Sub uploadCompleteNewAsync(ByVal Checksum As String, ByVal UserID As Integer, ByVal filename As String, ByVal propagate As Integer, ByVal userState As Object)
            If (Me.uploadCompleteNewOperationCompleted Is Nothing) Then
                Me.uploadCompleteNewOperationCompleted = AddressOf Me.OnuploadCompleteNewOperationCompleted
            End If
            ' Mirrors the synchronous array exactly; adding UserID in one place and not the other
            ' would shift every later argument by one element.
            Me.InvokeAsync("uploadCompleteNew", New Object(3) {Checksum, UserID, filename, propagate}, Me.uploadCompleteNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnuploadCompleteNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.uploadCompleteNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent uploadCompleteNewCompleted(Me, New uploadCompleteNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Eight arguments go out and an UploadManagerInfo comes back. This is the longest argument
        ''' list in the class, so positional order is the easiest thing to break here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetUpload", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpload(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal Tags As String, ByVal Notes As String, ByVal Description As String, ByVal UserID As Integer) As UploadManagerInfo
            ' New Object(7) creates eight slots. For example, Filename at index 0 and UserID at
            ' index 7 mirror their positions in the parameter list.
            Dim results() As Object = Me.Invoke("GetUpload", New Object(7) {Filename, Checksum, IdType, Id, Tags, Notes, Description, UserID})
            Return CType(results(0),UploadManagerInfo)
        End Function
        
        Public Overloads Sub GetUploadAsync(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal Tags As String, ByVal Notes As String, ByVal Description As String, ByVal UserID As Integer)
            Me.GetUploadAsync(Filename, Checksum, IdType, Id, Tags, Notes, Description, UserID, Nothing)
        End Sub
        
        Public Overloads Sub GetUploadAsync(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal Tags As String, ByVal Notes As String, ByVal Description As String, ByVal UserID As Integer, ByVal userState As Object)
            If (Me.GetUploadOperationCompleted Is Nothing) Then
                Me.GetUploadOperationCompleted = AddressOf Me.OnGetUploadOperationCompleted
            End If
            ' The asynchronous path rebuilds the same eight-element array, so any edit to one
            ' array must be repeated in the other and in the signature.
            Me.InvokeAsync("GetUpload", New Object(7) {Filename, Checksum, IdType, Id, Tags, Notes, Description, UserID}, Me.GetUploadOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUploadOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUploadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUploadCompleted(Me, New GetUploadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes Filename, Checksum, IdType and Id like GetUpload, but returns only a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UploadCompleteNew2", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadCompleteNew2(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal UserID As Integer, ByVal propagate As Integer) As Boolean
            Dim results() As Object = Me.Invoke("UploadCompleteNew2", New Object(5) {Filename, Checksum, IdType, Id, UserID, propagate})
            ' The same Object-to-Boolean conversion as above applies, so a missing value yields
            ' False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards all six arguments, with Nothing appended as user state, to the overload that
        ''' takes a userState.
        ''' </summary>
        Public Overloads Sub UploadCompleteNew2Async(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal UserID As Integer, ByVal propagate As Integer)
            Me.UploadCompleteNew2Async(Filename, Checksum, IdType, Id, UserID, propagate, Nothing)
        End Sub
        
    End Class
    
End Namespace
