' Wraps a set of SOAP web-service operations as client methods, each offered in a blocking form
' and an event-based asynchronous form. A blocking call packs its arguments into an object array
' in parameter order. It hands that array and the operation name to the inherited Invoke, then
' converts element 0 of the returned array to the declared type; Sub operations ignore the reply.
' An asynchronous call lazily stores a completion delegate in a per-operation field and passes it
' to InvokeAsync with an optional caller token. That delegate later raises the matching Completed
' event, but only when a handler is attached.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Drawing

Namespace ValbeFen
    
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/ToggleShareActive", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToggleShareActive(ByVal ShareID As Integer) As Boolean
            ' Invoke uses the string to find this method's SOAP metadata, so the name must match
            ' the method carrying the attribute exactly. The array holds the arguments by
            ' position: ShareID 42 becomes New Object() {42}, the only child of the wrapped
            ' request. A SOAP fault from the server is thrown here as a SoapException, not turned
            ' into a False result.
            Dim results() As Object = Me.Invoke("ToggleShareActive", New Object() {ShareID})
            ' Element 0 of the reply array is the deserialized return value. CType narrows it from
            ' Object to Boolean, so the True or False comes straight from the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToggleShareActiveAsync(ByVal ShareID As Integer)
            ' Forwarding Nothing as the token means the Completed event reports Nothing in
            ' UserState. Callers cannot then tell concurrent toggles apart, so use the
            ' two-argument overload when several calls may be in flight.
            Me.ToggleShareActiveAsync(ShareID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToggleShareActiveAsync(ByVal ShareID As Integer, ByVal userState As Object)
            ' The callback delegate is built on first asynchronous use and kept in the field.
            ' Every later call for this operation reuses that one instance instead of allocating a
            ' new delegate.
            If (Me.ToggleShareActiveOperationCompleted Is Nothing) Then
                Me.ToggleShareActiveOperationCompleted = AddressOf Me.OnToggleShareActiveOperationCompleted
            End If
            ' InvokeAsync returns at once. The outcome, including any exception, arrives later
            ' through the stored delegate instead of being thrown here. userState travels
            ' unchanged into the completion arguments.
            Me.InvokeAsync("ToggleShareActive", New Object() {ShareID}, Me.ToggleShareActiveOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The callback receives its argument as Object, so it must be cast back to
        ''' InvokeCompletedEventArgs before its fields can be read.
        ''' </summary>
        Private Sub OnToggleShareActiveOperationCompleted(ByVal arg As Object)
            ' The compiler-generated ToggleShareActiveCompletedEvent field is Nothing while no
            ' handler is attached. In that case the finished call is dropped silently, along with
            ' any error it carried.
            If (Not (Me.ToggleShareActiveCompletedEvent) Is Nothing) Then
                ' CType throws InvalidCastException if arg is anything other than
                ' InvokeCompletedEventArgs, and the exception escapes into the asynchronous
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A handler must
                ' therefore check Error and Cancelled before it relies on the Boolean held in
                ' Results.
                RaiseEvent ToggleShareActiveCompleted(Me, New ToggleShareActiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/testing", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function testing() As Image
            ' New Object(-1) {} is a zero-length array in VB, so the request carries no parameters
            ' at all, only the operation name.
            Dim results() As Object = Me.Invoke("testing", New Object(-1) {})
            ' Element 0 is converted to System.Drawing.Image. If the reply object is not an Image,
            ' the cast fails here with InvalidCastException rather than returning Nothing.
            Return CType(results(0),Image)
        End Function
        
        '''<remarks/>
        Public Overloads Sub testingAsync()
            ' Delegates to the overload with a Nothing token, so completions from this overload
            ' are reported with UserState Nothing.
            Me.testingAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub testingAsync(ByVal userState As Object)
            ' The completion delegate for this operation is created once and reused, like the one
            ' for the other operations.
            If (Me.testingOperationCompleted Is Nothing) Then
                Me.testingOperationCompleted = AddressOf Me.OntestingOperationCompleted
            End If
            ' The empty argument array must match the blocking form, because both forms send the
            ' same SOAP request for the operation.
            Me.InvokeAsync("testing", New Object(-1) {}, Me.testingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when the asynchronous testing request finishes, with an InvokeCompletedEventArgs
        ''' passed as Object.
        ''' </summary>
        Private Sub OntestingOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to testingCompleted, the result, and any image it holds, is
            ' discarded.
            If (Not (Me.testingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed on, and the event-argument class reads the image
                ' from it. Error and Cancelled should be checked first.
                RaiseEvent testingCompleted(Me, New testingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/DeleteShare", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteShare(ByVal ShareID As Integer) As Boolean
            ' Same shape as ToggleShareActive, but under the DeleteShare operation name. For
            ' ShareID 7 the request array is {7}, and the Boolean reply is read from element 0.
            Dim results() As Object = Me.Invoke("DeleteShare", New Object() {ShareID})
            ' CType to Boolean succeeds only if the deserialized value is a Boolean. Otherwise an
            ' InvalidCastException is thrown to the caller.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteShareAsync(ByVal ShareID As Integer)
            ' Uses a Nothing token, so DeleteShareCompleted handlers receive UserState Nothing for
            ' calls made this way.
            Me.DeleteShareAsync(ShareID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteShareAsync(ByVal ShareID As Integer, ByVal userState As Object)
            ' Each operation keeps its own delegate field, so setting up DeleteShare does not
            ' affect the callbacks of other operations.
            If (Me.DeleteShareOperationCompleted Is Nothing) Then
                Me.DeleteShareOperationCompleted = AddressOf Me.OnDeleteShareOperationCompleted
            End If
            ' Sends the same single-element array as the blocking form, but the result comes back
            ' through OnDeleteShareOperationCompleted.
            Me.InvokeAsync("DeleteShare", New Object() {ShareID}, Me.DeleteShareOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteShareOperationCompleted(ByVal arg As Object)
            ' Only handlers of DeleteShareCompleted are notified here. Subscribers to other
            ' operations' events never see DeleteShare completions.
            If (Not (Me.DeleteShareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean result stays inside invokeArgs.Results and is read through
                ' DeleteShareCompletedEventArgs.
                RaiseEvent DeleteShareCompleted(Me, New DeleteShareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/DeleteMyShare", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteMyShare(ByVal ShareID As Integer) As Boolean
            ' Sends the same ShareID payload as DeleteShare, but under the operation name
            ' DeleteMyShare. The two are separate server operations with separate events.
            Dim results() As Object = Me.Invoke("DeleteMyShare", New Object() {ShareID})
            ' The Boolean reply is element 0, cast the same way as for the other Boolean
            ' operations here.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteMyShareAsync(ByVal ShareID As Integer)
            ' Forwards with a Nothing token to the overload that also sets up the completion
            ' delegate.
            Me.DeleteMyShareAsync(ShareID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteMyShareAsync(ByVal ShareID As Integer, ByVal userState As Object)
            ' The delegate is stored lazily so that repeated DeleteMyShareAsync calls share one
            ' callback.
            If (Me.DeleteMyShareOperationCompleted Is Nothing) Then
                Me.DeleteMyShareOperationCompleted = AddressOf Me.OnDeleteMyShareOperationCompleted
            End If
            ' The outcome of this call is delivered to DeleteMyShareCompleted, not to
            ' DeleteShareCompleted.
            Me.InvokeAsync("DeleteMyShare", New Object() {ShareID}, Me.DeleteMyShareOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteMyShareOperationCompleted(ByVal arg As Object)
            ' The check on the compiler-generated event field skips the work when no handler is
            ' attached.
            If (Not (Me.DeleteMyShareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the four completion values in DeleteMyShareCompletedEventArgs, keeping the
                ' caller's token in UserState.
                RaiseEvent DeleteMyShareCompleted(Me, New DeleteMyShareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/deleteObj", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteObj(ByVal request As deleteObjSubmitRequest) As Boolean
            ' The request object is serialized by the inherited SOAP machinery as the one wrapped
            ' parameter. The shape of its type therefore determines the XML the server receives.
            Dim results() As Object = Me.Invoke("deleteObj", New Object() {request})
            ' Element 0 holds the server's Boolean answer for the deletion.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteObjAsync(ByVal request As deleteObjSubmitRequest)
            ' Calls the two-argument overload with a Nothing token.
            Me.deleteObjAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteObjAsync(ByVal request As deleteObjSubmitRequest, ByVal userState As Object)
            ' The callback is created once per client instance and then reused for every
            ' deleteObjAsync call.
            If (Me.deleteObjOperationCompleted Is Nothing) Then
                Me.deleteObjOperationCompleted = AddressOf Me.OndeleteObjOperationCompleted
            End If
            ' The request reference is placed in the argument array and serialized when the
            ' asynchronous call runs.
            Me.InvokeAsync("deleteObj", New Object() {request}, Me.deleteObjOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteObjOperationCompleted(ByVal arg As Object)
            ' A deleteObj completion with no deleteObjCompleted handler is dropped, along with any
            ' error it carried.
            If (Not (Me.deleteObjCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState go into deleteObjCompletedEventArgs
                ' unchanged.
                RaiseEvent deleteObjCompleted(Me, New deleteObjCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/RenameObj", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RenameObj(ByVal request As RenameObjRequestClass) As Boolean
            ' Sends one RenameObjRequestClass instance as the only wrapped parameter of the
            ' RenameObj operation.
            Dim results() As Object = Me.Invoke("RenameObj", New Object() {request})
            ' The Boolean answer comes from element 0 of the reply array.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RenameObjAsync(ByVal request As RenameObjRequestClass)
            ' Forwards to the overload that carries a caller token, passing Nothing.
            Me.RenameObjAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RenameObjAsync(ByVal request As RenameObjRequestClass, ByVal userState As Object)
            ' Lazy one-time creation of the RenameObj completion delegate.
            If (Me.RenameObjOperationCompleted Is Nothing) Then
                Me.RenameObjOperationCompleted = AddressOf Me.OnRenameObjOperationCompleted
            End If
            ' InvokeAsync returns immediately, and the result is reported later through
            ' RenameObjCompleted.
            Me.InvokeAsync("RenameObj", New Object() {request}, Me.RenameObjOperationCompleted, userState)
        End Sub
        
        Private Sub OnRenameObjOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when no RenameObjCompleted handler is attached.
            If (Not (Me.RenameObjCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the raw results wrapped in RenameObjCompletedEventArgs.
                RaiseEvent RenameObjCompleted(Me, New RenameObjCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UnQuarantineObj", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnQuarantineObj(ByVal request As deleteObjSubmitRequest) As Boolean
            ' Reuses the deleteObjSubmitRequest type, so any change to that type alters the
            ' requests of both deleteObj and UnQuarantineObj.
            Dim results() As Object = Me.Invoke("UnQuarantineObj", New Object() {request})
            ' Element 0 is cast to Boolean, as in deleteObj.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnQuarantineObjAsync(ByVal request As deleteObjSubmitRequest)
            ' Forwards with a Nothing token.
            Me.UnQuarantineObjAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnQuarantineObjAsync(ByVal request As deleteObjSubmitRequest, ByVal userState As Object)
            ' Lazy creation of this operation's own completion delegate, separate from the one
            ' used by deleteObj.
            If (Me.UnQuarantineObjOperationCompleted Is Nothing) Then
                Me.UnQuarantineObjOperationCompleted = AddressOf Me.OnUnQuarantineObjOperationCompleted
            End If
            ' The operation name string decides the server call, so this request goes to
            ' UnQuarantineObj even though the request type is shared with deleteObj.
            Me.InvokeAsync("UnQuarantineObj", New Object() {request}, Me.UnQuarantineObjOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnQuarantineObjOperationCompleted(ByVal arg As Object)
            ' Completions are dropped when UnQuarantineObjCompleted has no subscribers.
            If (Not (Me.UnQuarantineObjCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UnQuarantineObjCompletedEventArgs receives the results array, error, cancel flag
                ' and token.
                RaiseEvent UnQuarantineObjCompleted(Me, New UnQuarantineObjCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/moveObj", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function moveObj(ByVal request As moveObjSubmitRequest) As Boolean
            ' Sends one moveObjSubmitRequest as the wrapped parameter and waits for the Boolean
            ' reply.
            Dim results() As Object = Me.Invoke("moveObj", New Object() {request})
            ' The server's Boolean answer is element 0 of the reply array.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub moveObjAsync(ByVal request As moveObjSubmitRequest)
            ' Forwards with a Nothing token.
            Me.moveObjAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub moveObjAsync(ByVal request As moveObjSubmitRequest, ByVal userState As Object)
            ' The delegate is built on first use and reused afterwards.
            If (Me.moveObjOperationCompleted Is Nothing) Then
                Me.moveObjOperationCompleted = AddressOf Me.OnmoveObjOperationCompleted
            End If
            ' The same argument array as the blocking form, with completion reported later through
            ' moveObjCompleted.
            Me.InvokeAsync("moveObj", New Object() {request}, Me.moveObjOperationCompleted, userState)
        End Sub
        
        Private Sub OnmoveObjOperationCompleted(ByVal arg As Object)
            ' With no moveObjCompleted handler, the completion is discarded.
            If (Not (Me.moveObjCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four completion values are wrapped unchanged for the handler.
                RaiseEvent moveObjCompleted(Me, New moveObjCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UploadDocumentLink", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDocumentLink(ByVal request As UploadDocumentLinkSubmitRequest) As Boolean
            ' Sends one UploadDocumentLinkSubmitRequest instance. Only what that type serializes
            ' reaches the server.
            Dim results() As Object = Me.Invoke("UploadDocumentLink", New Object() {request})
            ' The Boolean result is read from element 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadDocumentLinkAsync(ByVal request As UploadDocumentLinkSubmitRequest)
            ' Forwards with a Nothing token to the two-argument overload.
            Me.UploadDocumentLinkAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadDocumentLinkAsync(ByVal request As UploadDocumentLinkSubmitRequest, ByVal userState As Object)
            ' Lazy one-time creation of the UploadDocumentLink callback.
            If (Me.UploadDocumentLinkOperationCompleted Is Nothing) Then
                Me.UploadDocumentLinkOperationCompleted = AddressOf Me.OnUploadDocumentLinkOperationCompleted
            End If
            ' Returns at once; the upload result comes back through UploadDocumentLinkCompleted.
            Me.InvokeAsync("UploadDocumentLink", New Object() {request}, Me.UploadDocumentLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDocumentLinkOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached, so any failure goes unnoticed in that case.
            If (Not (Me.UploadDocumentLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UploadDocumentLinkCompletedEventArgs carries the reply array together with Error
                ' and Cancelled.
                RaiseEvent UploadDocumentLinkCompleted(Me, New UploadDocumentLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/copyObj", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function copyObj(ByVal request As copyObjSubmitRequest) As Boolean
            ' Sends one copyObjSubmitRequest as the wrapped parameter of copyObj.
            Dim results() As Object = Me.Invoke("copyObj", New Object() {request})
            ' The Boolean answer is element 0 of the reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub copyObjAsync(ByVal request As copyObjSubmitRequest)
            ' Forwards with a Nothing token.
            Me.copyObjAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub copyObjAsync(ByVal request As copyObjSubmitRequest, ByVal userState As Object)
            ' The completion delegate is created on demand and then reused.
            If (Me.copyObjOperationCompleted Is Nothing) Then
                Me.copyObjOperationCompleted = AddressOf Me.OncopyObjOperationCompleted
            End If
            ' The result is delivered later to copyObjCompleted subscribers.
            Me.InvokeAsync("copyObj", New Object() {request}, Me.copyObjOperationCompleted, userState)
        End Sub
        
        Private Sub OncopyObjOperationCompleted(ByVal arg As Object)
            ' Nothing happens if copyObjCompleted has no handler.
            If (Not (Me.copyObjCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is wrapped so the handler can read the Boolean result.
                RaiseEvent copyObjCompleted(Me, New copyObjCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/PreviewDocumentAuditEntry", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PreviewDocumentAuditEntry(ByVal request As PreviewDocumentAuditEntryRequest)
            ' This is a Sub, so whatever Invoke returns is ignored. Only a thrown SoapException or
            ' transport exception tells the caller the call failed.
            Me.Invoke("PreviewDocumentAuditEntry", New Object() {request})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PreviewDocumentAuditEntryAsync(ByVal request As PreviewDocumentAuditEntryRequest)
            ' Forwards with a Nothing token.
            Me.PreviewDocumentAuditEntryAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PreviewDocumentAuditEntryAsync(ByVal request As PreviewDocumentAuditEntryRequest, ByVal userState As Object)
            ' Lazy creation of the PreviewDocumentAuditEntry completion delegate.
            If (Me.PreviewDocumentAuditEntryOperationCompleted Is Nothing) Then
                Me.PreviewDocumentAuditEntryOperationCompleted = AddressOf Me.OnPreviewDocumentAuditEntryOperationCompleted
            End If
            ' The completion carries no return value, only success or failure details.
            Me.InvokeAsync("PreviewDocumentAuditEntry", New Object() {request}, Me.PreviewDocumentAuditEntryOperationCompleted, userState)
        End Sub
        
        Private Sub OnPreviewDocumentAuditEntryOperationCompleted(ByVal arg As Object)
            ' Without a PreviewDocumentAuditEntryCompleted handler, errors from the asynchronous
            ' call are lost.
            If (Not (Me.PreviewDocumentAuditEntryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The plain AsyncCompletedEventArgs is used because the operation returns nothing,
                ' and invokeArgs.Results is deliberately not passed.
                RaiseEvent PreviewDocumentAuditEntryCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/registerDashGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub registerDashGroup(ByVal tab As String, ByVal conId As String)
            ' The arguments are passed by position, so the array order {tab, conId} must match the
            ' parameter order. Swapping them would send each value under the other parameter's
            ' name.
            Me.Invoke("registerDashGroup", New Object() {tab, conId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub registerDashGroupAsync(ByVal tab As String, ByVal conId As String)
            ' Forwards both strings and a Nothing token.
            Me.registerDashGroupAsync(tab, conId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub registerDashGroupAsync(ByVal tab As String, ByVal conId As String, ByVal userState As Object)
            ' The registerDashGroup callback is created once and reused.
            If (Me.registerDashGroupOperationCompleted Is Nothing) Then
                Me.registerDashGroupOperationCompleted = AddressOf Me.OnregisterDashGroupOperationCompleted
            End If
            ' Uses the same positional order as the blocking form.
            Me.InvokeAsync("registerDashGroup", New Object() {tab, conId}, Me.registerDashGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnregisterDashGroupOperationCompleted(ByVal arg As Object)
            ' Completion is dropped when there is no registerDashGroupCompleted handler.
            If (Not (Me.registerDashGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only the error, the cancel flag and the token are reported, because the
                ' operation returns nothing.
                RaiseEvent registerDashGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/updateConnectionMetaData", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub updateConnectionMetaData(ByVal formId As String, ByVal conId As String, ByVal metaData As String)
            ' The three strings are sent in the order formId, conId, metaData. For example, ("f1",
            ' "c9", "x") travels as New Object() {"f1", "c9", "x"}.
            Me.Invoke("updateConnectionMetaData", New Object() {formId, conId, metaData})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateConnectionMetaDataAsync(ByVal formId As String, ByVal conId As String, ByVal metaData As String)
            ' Forwards all three strings with a Nothing token.
            Me.updateConnectionMetaDataAsync(formId, conId, metaData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateConnectionMetaDataAsync(ByVal formId As String, ByVal conId As String, ByVal metaData As String, ByVal userState As Object)
            ' Lazy one-time creation of the updateConnectionMetaData callback.
            If (Me.updateConnectionMetaDataOperationCompleted Is Nothing) Then
                Me.updateConnectionMetaDataOperationCompleted = AddressOf Me.OnupdateConnectionMetaDataOperationCompleted
            End If
            ' The argument order must stay the same as in the blocking form.
            Me.InvokeAsync("updateConnectionMetaData", New Object() {formId, conId, metaData}, Me.updateConnectionMetaDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateConnectionMetaDataOperationCompleted(ByVal arg As Object)
            ' Skipped when updateConnectionMetaDataCompleted has no subscribers.
            If (Not (Me.updateConnectionMetaDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An AsyncCompletedEventArgs without results, since this operation returns
                ' nothing.
                RaiseEvent updateConnectionMetaDataCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/registerFormGroup", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub registerFormGroup(ByVal formId As String, ByVal conId As String)
            ' Sends formId then conId. It has the same two-string shape as registerDashGroup, but
            ' a different operation name and parameter names.
            Me.Invoke("registerFormGroup", New Object() {formId, conId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub registerFormGroupAsync(ByVal formId As String, ByVal conId As String)
            ' Forwards with a Nothing token.
            Me.registerFormGroupAsync(formId, conId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub registerFormGroupAsync(ByVal formId As String, ByVal conId As String, ByVal userState As Object)
            ' The registerFormGroup completion delegate is created once.
            If (Me.registerFormGroupOperationCompleted Is Nothing) Then
                Me.registerFormGroupOperationCompleted = AddressOf Me.OnregisterFormGroupOperationCompleted
            End If
            ' Positional arguments {formId, conId}, matching the blocking form.
            Me.InvokeAsync("registerFormGroup", New Object() {formId, conId}, Me.registerFormGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnregisterFormGroupOperationCompleted(ByVal arg As Object)
            ' Without a registerFormGroupCompleted handler, any failure is dropped.
            If (Not (Me.registerFormGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports only error, cancellation and token, because there is no return value.
                RaiseEvent registerFormGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/getReviewBar", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReviewBar() As String
            ' The zero-length array sends the operation with no parameters.
            Dim results() As Object = Me.Invoke("getReviewBar", New Object(-1) {})
            ' CType to String; if element 0 is Nothing, the method returns Nothing rather than an
            ' empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getReviewBarAsync()
            ' Forwards with a Nothing token.
            Me.getReviewBarAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getReviewBarAsync(ByVal userState As Object)
            ' Lazy creation of the getReviewBar callback.
            If (Me.getReviewBarOperationCompleted Is Nothing) Then
                Me.getReviewBarOperationCompleted = AddressOf Me.OngetReviewBarOperationCompleted
            End If
            ' Same empty argument array as the blocking form.
            Me.InvokeAsync("getReviewBar", New Object(-1) {}, Me.getReviewBarOperationCompleted, userState)
        End Sub
        
        Private Sub OngetReviewBarOperationCompleted(ByVal arg As Object)
            ' Skipped when getReviewBarCompleted has no handler.
            If (Not (Me.getReviewBarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays in the Results array wrapped by
                ' getReviewBarCompletedEventArgs.
                RaiseEvent getReviewBarCompleted(Me, New getReviewBarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetCurrentUser", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentUser() As GetCurrentUserClassResponse
            ' Takes no parameters, so the reply depends only on what the server associates with
            ' this client's request.
            Dim results() As Object = Me.Invoke("GetCurrentUser", New Object(-1) {})
            ' Element 0 is cast to GetCurrentUserClassResponse. A differently typed reply throws
            ' InvalidCastException here.
            Return CType(results(0),GetCurrentUserClassResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCurrentUserAsync()
            ' Forwards with a Nothing token.
            Me.GetCurrentUserAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCurrentUserAsync(ByVal userState As Object)
            ' The GetCurrentUser callback is created once and reused.
            If (Me.GetCurrentUserOperationCompleted Is Nothing) Then
                Me.GetCurrentUserOperationCompleted = AddressOf Me.OnGetCurrentUserOperationCompleted
            End If
            ' The reply object arrives later inside GetCurrentUserCompletedEventArgs.
            Me.InvokeAsync("GetCurrentUser", New Object(-1) {}, Me.GetCurrentUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCurrentUserOperationCompleted(ByVal arg As Object)
            ' Completions are dropped when GetCurrentUserCompleted has no subscribers.
            If (Not (Me.GetCurrentUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the raw results, error, cancel flag and token.
                RaiseEvent GetCurrentUserCompleted(Me, New GetCurrentUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/getUserIDbyUsername", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUserIDbyUsername(ByVal request As getUserIDbyUsernameClassRequest) As Integer
            ' Sends one getUserIDbyUsernameClassRequest and expects an Integer ID in reply.
            Dim results() As Object = Me.Invoke("getUserIDbyUsername", New Object() {request})
            ' CType to Integer; if element 0 were Nothing, the result would be 0,
            ' indistinguishable from a returned ID of 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getUserIDbyUsernameAsync(ByVal request As getUserIDbyUsernameClassRequest)
            ' Forwards with a Nothing token.
            Me.getUserIDbyUsernameAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getUserIDbyUsernameAsync(ByVal request As getUserIDbyUsernameClassRequest, ByVal userState As Object)
            ' The callback for this operation is created on first asynchronous use.
            If (Me.getUserIDbyUsernameOperationCompleted Is Nothing) Then
                Me.getUserIDbyUsernameOperationCompleted = AddressOf Me.OngetUserIDbyUsernameOperationCompleted
            End If
            ' The request array matches the blocking form, and the caller's token is handed back
            ' with the completion.
            Me.InvokeAsync("getUserIDbyUsername", New Object() {request}, Me.getUserIDbyUsernameOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
