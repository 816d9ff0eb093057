' Calls operations of a remote SOAP web service from the client side, with one group of members
' per operation. A synchronous function passes the request to the inherited Invoke, which
' serializes it, blocks until the reply arrives, and returns an object array whose first element
' is cast to the declared result type. An Async sub instead creates a per-operation callback
' delegate once, caches it, and hands it to the inherited InvokeAsync, which returns at once. When
' the call finishes, that callback wraps the outcome in an operation-specific event-args object
' and raises the matching Completed event. The cached callback fields and the events belong to the
' instance, so every call to the same operation on the same instance shares them, and Option
' Strict Off lets implicit narrowing and late binding compile throughout.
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
        ''' Starts the checklist operation without blocking; the caller learns the outcome only
        ''' through the Get_MAIDChecklistForPrescribedMedicationDataCompleted event, so a handler
        ''' must be attached before the call finishes or the result, error or cancellation is
        ''' dropped without notice.
        ''' </summary>
        Public Overloads Sub Get_MAIDChecklistForPrescribedMedicationDataAsync(ByVal request As MAIDRequestClass, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call of this operation and
            ' kept in the field, so later calls on the same instance reuse it instead of
            ' allocating a new delegate each time.
            If (Me.Get_MAIDChecklistForPrescribedMedicationDataOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so the completion always runs the private
                ' handler of the object that started the call.
                Me.Get_MAIDChecklistForPrescribedMedicationDataOperationCompleted = AddressOf Me.OnGet_MAIDChecklistForPrescribedMedicationDataOperationCompleted
            End If
            ' userState travels unchanged into the completion event args, which lets a caller tell
            ' concurrent calls of this operation apart and is the token the inherited CancelAsync
            ' uses to cancel a pending call.
            Me.InvokeAsync("Get_MAIDChecklistForPrescribedMedicationData", New Object() {request}, Me.Get_MAIDChecklistForPrescribedMedicationDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync completes, on the synchronization context captured when the call
        ''' was started, so a call begun on a UI thread reports back on that thread.
        ''' </summary>
        Private Sub OnGet_MAIDChecklistForPrescribedMedicationDataOperationCompleted(ByVal arg As Object)
            ' Get_MAIDChecklistForPrescribedMedicationDataCompletedEvent is the hidden backing
            ' field VB creates for the event; testing it for Nothing skips building event args
            ' when no handler is attached.
            If (Not (Me.Get_MAIDChecklistForPrescribedMedicationDataCompletedEvent) Is Nothing) Then
                ' The cast holds because this handler is only registered as the InvokeAsync
                ' callback, which passes an InvokeCompletedEventArgs as its state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error and Cancelled are copied into the operation's own event-args
                ' type; a failed or cancelled call is reported through Error or Cancelled there
                ' rather than as an exception thrown from this method.
                RaiseEvent Get_MAIDChecklistForPrescribedMedicationDataCompleted(Me, New Get_MAIDChecklistForPrescribedMedicationDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first argument becomes the SOAPAction header of the request; the namespaces place
        ''' the wrapper elements, Literal use serializes the request by its XML schema without SOAP
        ''' encoding, and Wrapped style nests the parameter inside an element named after the
        ''' operation. All of these must match what the service expects, or it will not recognise
        ''' the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Get_MAIDFormData", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Get_MAIDFormData(ByVal request As MAIDRequestClass) As MAIDRequestClass
            ' Invoke finds this method on the class by the given name to read the SOAP attribute
            ' above, so the string must match the method name exactly. It blocks the calling
            ' thread until the reply arrives; a SOAP fault surfaces as a SoapException and a
            ' transport failure as a WebException, and neither is caught here.
            Dim results() As Object = Me.Invoke("Get_MAIDFormData", New Object() {request})
            ' Element 0 holds the operation's return value, deserialized from the response into a
            ' new object of the request's type rather than written back into the instance the
            ' caller passed in.
            Return CType(results(0),MAIDRequestClass)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as the state means handlers of the completion event cannot tell this
        ''' call apart from other concurrent calls of the same operation by UserState.
        ''' </summary>
        Public Overloads Sub Get_MAIDFormDataAsync(ByVal request As MAIDRequestClass)
            Me.Get_MAIDFormDataAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each operation keeps its own cached callback field; sharing one field across operations
        ''' would route a completion to the wrong event.
        ''' </summary>
        Public Overloads Sub Get_MAIDFormDataAsync(ByVal request As MAIDRequestClass, ByVal userState As Object)
            If (Me.Get_MAIDFormDataOperationCompleted Is Nothing) Then
                Me.Get_MAIDFormDataOperationCompleted = AddressOf Me.OnGet_MAIDFormDataOperationCompleted
            End If
            ' The request goes into a one-element parameter array, the same shape the synchronous
            ' Get_MAIDFormData builds, so both paths send an identical message.
            Me.InvokeAsync("Get_MAIDFormData", New Object() {request}, Me.Get_MAIDFormDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When no handler is attached to Get_MAIDFormDataCompleted, the outcome of the call,
        ''' including any error, is discarded here.
        ''' </summary>
        Private Sub OnGet_MAIDFormDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_MAIDFormDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_MAIDFormDataCompleted(Me, New Get_MAIDFormDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Submit sends the same request type that Get_MAIDFormData returns, but its declared
        ''' result is the base class, so a caller needing members found only on a derived type must
        ''' test and cast the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Submit_MAIDForm", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Submit_MAIDForm(ByVal request As MAIDRequestClass) As MAIDRequestBaseClass
            ' Blocks until the service answers; by the time this returns, the service has already
            ' received the submission, so retrying after a later failure in the caller may submit
            ' twice.
            Dim results() As Object = Me.Invoke("Submit_MAIDForm", New Object() {request})
            ' CType on a reference type passes Nothing through, so an empty result reaches the
            ' caller as Nothing rather than failing here; a reply of an unrelated type raises
            ' InvalidCastException instead.
            Return CType(results(0),MAIDRequestBaseClass)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state, so CancelAsync cannot single out this call by a token of
        ''' its own.
        ''' </summary>
        Public Overloads Sub Submit_MAIDFormAsync(ByVal request As MAIDRequestClass)
            Me.Submit_MAIDFormAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Calling this again before the first call completes starts a separate request; both
        ''' completions raise Submit_MAIDFormCompleted, so handlers must use UserState to pair each
        ''' result with its call.
        ''' </summary>
        Public Overloads Sub Submit_MAIDFormAsync(ByVal request As MAIDRequestClass, ByVal userState As Object)
            If (Me.Submit_MAIDFormOperationCompleted Is Nothing) Then
                Me.Submit_MAIDFormOperationCompleted = AddressOf Me.OnSubmit_MAIDFormOperationCompleted
            End If
            Me.InvokeAsync("Submit_MAIDForm", New Object() {request}, Me.Submit_MAIDFormOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The UserState in the new event args is the same object given to Submit_MAIDFormAsync,
        ''' which is what makes that pairing possible.
        ''' </summary>
        Private Sub OnSubmit_MAIDFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.Submit_MAIDFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Submit_MAIDFormCompleted(Me, New Submit_MAIDFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This form's Get and Submit pair follows the same layout as the one above with
        ''' SANEFormDataRequestClass as the request; the SOAPAction in the attribute, the Invoke
        ''' string and the method name must be changed together.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Get_NBSANEFormData", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Get_NBSANEFormData(ByVal request As SANEFormDataRequestClass) As SANEFormDataRequestClass
            ' A mismatch between this string and the method name makes Invoke fail before anything
            ' is sent.
            Dim results() As Object = Me.Invoke("Get_NBSANEFormData", New Object() {request})
            Return CType(results(0),SANEFormDataRequestClass)
        End Function
        
        Public Overloads Sub Get_NBSANEFormDataAsync(ByVal request As SANEFormDataRequestClass)
            Me.Get_NBSANEFormDataAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' The cached delegate field is specific to this operation, so starting it never disturbs
        ''' pending calls of the other operations on this instance.
        ''' </summary>
        Public Overloads Sub Get_NBSANEFormDataAsync(ByVal request As SANEFormDataRequestClass, ByVal userState As Object)
            If (Me.Get_NBSANEFormDataOperationCompleted Is Nothing) Then
                Me.Get_NBSANEFormDataOperationCompleted = AddressOf Me.OnGet_NBSANEFormDataOperationCompleted
            End If
            Me.InvokeAsync("Get_NBSANEFormData", New Object() {request}, Me.Get_NBSANEFormDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_NBSANEFormDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_NBSANEFormDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_NBSANEFormDataCompleted(Me, New Get_NBSANEFormDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is declared as SANEFormDataRequestBaseClass, differing from the request type
        ''' just as the other Submit operations do.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Submit_NBSANEForm", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Submit_NBSANEForm(ByVal request As SANEFormDataRequestClass) As SANEFormDataRequestBaseClass
            Dim results() As Object = Me.Invoke("Submit_NBSANEForm", New Object() {request})
            ' An InvalidCastException here is raised after the service has already handled the
            ' submission, so the submitted data may be stored even though the caller sees an
            ' error.
            Return CType(results(0),SANEFormDataRequestBaseClass)
        End Function
        
        Public Overloads Sub Submit_NBSANEFormAsync(ByVal request As SANEFormDataRequestClass)
            Me.Submit_NBSANEFormAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Submit_NBSANEFormAsync(ByVal request As SANEFormDataRequestClass, ByVal userState As Object)
            If (Me.Submit_NBSANEFormOperationCompleted Is Nothing) Then
                Me.Submit_NBSANEFormOperationCompleted = AddressOf Me.OnSubmit_NBSANEFormOperationCompleted
            End If
            Me.InvokeAsync("Submit_NBSANEForm", New Object() {request}, Me.Submit_NBSANEFormOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmit_NBSANEFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.Submit_NBSANEFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Submit_NBSANEFormCompleted(Me, New Submit_NBSANEFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The follow-up form operations repeat the Get pattern: the request and the result are
        ''' both NBISAECFollowUpFormDataRequestClass, and the result is a fresh deserialized object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Get_NBISAECFollowUpFormData", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Get_NBISAECFollowUpFormData(ByVal request As NBISAECFollowUpFormDataRequestClass) As NBISAECFollowUpFormDataRequestClass
            Dim results() As Object = Me.Invoke("Get_NBISAECFollowUpFormData", New Object() {request})
            Return CType(results(0),NBISAECFollowUpFormDataRequestClass)
        End Function
        
        Public Overloads Sub Get_NBISAECFollowUpFormDataAsync(ByVal request As NBISAECFollowUpFormDataRequestClass)
            Me.Get_NBISAECFollowUpFormDataAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Get_NBISAECFollowUpFormDataAsync(ByVal request As NBISAECFollowUpFormDataRequestClass, ByVal userState As Object)
            If (Me.Get_NBISAECFollowUpFormDataOperationCompleted Is Nothing) Then
                Me.Get_NBISAECFollowUpFormDataOperationCompleted = AddressOf Me.OnGet_NBISAECFollowUpFormDataOperationCompleted
            End If
            Me.InvokeAsync("Get_NBISAECFollowUpFormData", New Object() {request}, Me.Get_NBISAECFollowUpFormDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_NBISAECFollowUpFormDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_NBISAECFollowUpFormDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_NBISAECFollowUpFormDataCompleted(Me, New Get_NBISAECFollowUpFormDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Submitting the follow-up form returns the base class of the request type, matching the
        ''' other Submit operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Submit_NBISAECFollowUpForm", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Submit_NBISAECFollowUpForm(ByVal request As NBISAECFollowUpFormDataRequestClass) As NBISAECFollowUpFormDataRequestBaseClass
            Dim results() As Object = Me.Invoke("Submit_NBISAECFollowUpForm", New Object() {request})
            Return CType(results(0),NBISAECFollowUpFormDataRequestBaseClass)
        End Function
        
        Public Overloads Sub Submit_NBISAECFollowUpFormAsync(ByVal request As NBISAECFollowUpFormDataRequestClass)
            Me.Submit_NBISAECFollowUpFormAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState may be any object, including Nothing; it is not sent to the service, only
        ''' handed back in the completion event args.
        ''' </summary>
        Public Overloads Sub Submit_NBISAECFollowUpFormAsync(ByVal request As NBISAECFollowUpFormDataRequestClass, ByVal userState As Object)
            If (Me.Submit_NBISAECFollowUpFormOperationCompleted Is Nothing) Then
                Me.Submit_NBISAECFollowUpFormOperationCompleted = AddressOf Me.OnSubmit_NBISAECFollowUpFormOperationCompleted
            End If
            Me.InvokeAsync("Submit_NBISAECFollowUpForm", New Object() {request}, Me.Submit_NBISAECFollowUpFormOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmit_NBISAECFollowUpFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.Submit_NBISAECFollowUpFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Submit_NBISAECFollowUpFormCompleted(Me, New Submit_NBISAECFollowUpFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here the request and the result are unrelated types,
        ''' GetPatientIdByVisibleIdInSiteRequestClass in and
        ''' GetPatientNBISAECInfoByVisibleIdResponseClass out, so the reply cannot be passed back as
        ''' the next request the way the Get form operations allow.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetPatientNBISAECInfoByVisibleId", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function GetPatientNBISAECInfoByVisibleId(ByVal request As GetPatientIdByVisibleIdInSiteRequestClass) As GetPatientNBISAECInfoByVisibleIdResponseClass
            Dim results() As Object = Me.Invoke("GetPatientNBISAECInfoByVisibleId", New Object() {request})
            ' CType passes a Nothing result through, so a caller should check the reply before
            ' reading its members.
            Return CType(results(0),GetPatientNBISAECInfoByVisibleIdResponseClass)
        End Function
        
        Public Overloads Sub GetPatientNBISAECInfoByVisibleIdAsync(ByVal request As GetPatientIdByVisibleIdInSiteRequestClass)
            Me.GetPatientNBISAECInfoByVisibleIdAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub GetPatientNBISAECInfoByVisibleIdAsync(ByVal request As GetPatientIdByVisibleIdInSiteRequestClass, ByVal userState As Object)
            If (Me.GetPatientNBISAECInfoByVisibleIdOperationCompleted Is Nothing) Then
                Me.GetPatientNBISAECInfoByVisibleIdOperationCompleted = AddressOf Me.OnGetPatientNBISAECInfoByVisibleIdOperationCompleted
            End If
            Me.InvokeAsync("GetPatientNBISAECInfoByVisibleId", New Object() {request}, Me.GetPatientNBISAECInfoByVisibleIdOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' As with the other handlers, nothing is raised and the response is lost when no handler
        ''' is attached to GetPatientNBISAECInfoByVisibleIdCompleted.
        ''' </summary>
        Private Sub OnGetPatientNBISAECInfoByVisibleIdOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPatientNBISAECInfoByVisibleIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPatientNBISAECInfoByVisibleIdCompleted(Me, New GetPatientNBISAECInfoByVisibleIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The intake form operations follow the same Get and Submit pattern, with
        ''' NBISAECIntakeFormDataRequestClass as the request of both.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Get_NBISAECIntakeFormData", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Get_NBISAECIntakeFormData(ByVal request As NBISAECIntakeFormDataRequestClass) As NBISAECIntakeFormDataRequestClass
            Dim results() As Object = Me.Invoke("Get_NBISAECIntakeFormData", New Object() {request})
            Return CType(results(0),NBISAECIntakeFormDataRequestClass)
        End Function
        
        Public Overloads Sub Get_NBISAECIntakeFormDataAsync(ByVal request As NBISAECIntakeFormDataRequestClass)
            Me.Get_NBISAECIntakeFormDataAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Get_NBISAECIntakeFormDataAsync(ByVal request As NBISAECIntakeFormDataRequestClass, ByVal userState As Object)
            If (Me.Get_NBISAECIntakeFormDataOperationCompleted Is Nothing) Then
                Me.Get_NBISAECIntakeFormDataOperationCompleted = AddressOf Me.OnGet_NBISAECIntakeFormDataOperationCompleted
            End If
            Me.InvokeAsync("Get_NBISAECIntakeFormData", New Object() {request}, Me.Get_NBISAECIntakeFormDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_NBISAECIntakeFormDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_NBISAECIntakeFormDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_NBISAECIntakeFormDataCompleted(Me, New Get_NBISAECIntakeFormDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The result is the intake request's base class, so members of the derived request type
        ''' are not reachable without a cast.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Submit_NBISAECIntakeForm", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Submit_NBISAECIntakeForm(ByVal request As NBISAECIntakeFormDataRequestClass) As NBISAECIntakeFormDataRequestBaseClass
            Dim results() As Object = Me.Invoke("Submit_NBISAECIntakeForm", New Object() {request})
            Return CType(results(0),NBISAECIntakeFormDataRequestBaseClass)
        End Function
        
        Public Overloads Sub Submit_NBISAECIntakeFormAsync(ByVal request As NBISAECIntakeFormDataRequestClass)
            Me.Submit_NBISAECIntakeFormAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Submit_NBISAECIntakeFormAsync(ByVal request As NBISAECIntakeFormDataRequestClass, ByVal userState As Object)
            If (Me.Submit_NBISAECIntakeFormOperationCompleted Is Nothing) Then
                Me.Submit_NBISAECIntakeFormOperationCompleted = AddressOf Me.OnSubmit_NBISAECIntakeFormOperationCompleted
            End If
            Me.InvokeAsync("Submit_NBISAECIntakeForm", New Object() {request}, Me.Submit_NBISAECIntakeFormOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmit_NBISAECIntakeFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.Submit_NBISAECIntakeFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Submit_NBISAECIntakeFormCompleted(Me, New Submit_NBISAECIntakeFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The questionnaire pair repeats the pattern with PreOpQuestionnaireRequestClass; the Get
        ''' returns that type and the Submit below returns its base class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Get_PreOpQuestionnaire", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Get_PreOpQuestionnaire(ByVal request As PreOpQuestionnaireRequestClass) As PreOpQuestionnaireRequestClass
            Dim results() As Object = Me.Invoke("Get_PreOpQuestionnaire", New Object() {request})
            Return CType(results(0),PreOpQuestionnaireRequestClass)
        End Function
        
        Public Overloads Sub Get_PreOpQuestionnaireAsync(ByVal request As PreOpQuestionnaireRequestClass)
            Me.Get_PreOpQuestionnaireAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Get_PreOpQuestionnaireAsync(ByVal request As PreOpQuestionnaireRequestClass, ByVal userState As Object)
            If (Me.Get_PreOpQuestionnaireOperationCompleted Is Nothing) Then
                Me.Get_PreOpQuestionnaireOperationCompleted = AddressOf Me.OnGet_PreOpQuestionnaireOperationCompleted
            End If
            Me.InvokeAsync("Get_PreOpQuestionnaire", New Object() {request}, Me.Get_PreOpQuestionnaireOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_PreOpQuestionnaireOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_PreOpQuestionnaireCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_PreOpQuestionnaireCompleted(Me, New Get_PreOpQuestionnaireCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only the attribute's SOAPAction and the Invoke string tie this method to the service
        ''' operation, so both must be kept in step when renaming.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Submit_PreOpQuestionnaire", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function Submit_PreOpQuestionnaire(ByVal request As PreOpQuestionnaireRequestClass) As PreOpQuestionnaireRequestBaseClass
            Dim results() As Object = Me.Invoke("Submit_PreOpQuestionnaire", New Object() {request})
            Return CType(results(0),PreOpQuestionnaireRequestBaseClass)
        End Function
        
        Public Overloads Sub Submit_PreOpQuestionnaireAsync(ByVal request As PreOpQuestionnaireRequestClass)
            Me.Submit_PreOpQuestionnaireAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Submit_PreOpQuestionnaireAsync(ByVal request As PreOpQuestionnaireRequestClass, ByVal userState As Object)
            If (Me.Submit_PreOpQuestionnaireOperationCompleted Is Nothing) Then
                Me.Submit_PreOpQuestionnaireOperationCompleted = AddressOf Me.OnSubmit_PreOpQuestionnaireOperationCompleted
            End If
            Me.InvokeAsync("Submit_PreOpQuestionnaire", New Object() {request}, Me.Submit_PreOpQuestionnaireOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmit_PreOpQuestionnaireOperationCompleted(ByVal arg As Object)
            If (Not (Me.Submit_PreOpQuestionnaireCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Submit_PreOpQuestionnaireCompleted(Me, New Submit_PreOpQuestionnaireCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no argument, so the request body is only the empty wrapper element named after the
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetUserAlerts", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function GetUserAlerts() As UserAlertsResponseClass()
            ' New Object(-1) {} is a zero-length array, since VB array bounds are upper bounds and
            ' -1 leaves no elements, which matches the empty parameter list.
            Dim results() As Object = Me.Invoke("GetUserAlerts", New Object(-1) {})
            ' The result is an array cast as a whole; CType passes Nothing through, so callers
            ' should handle both a Nothing array and an empty one.
            Return CType(results(0),UserAlertsResponseClass())
        End Function
        
        ''' <summary>
        ''' With no request argument, the only thing the overloads differ in is whether a user state
        ''' is passed.
        ''' </summary>
        Public Overloads Sub GetUserAlertsAsync()
            Me.GetUserAlertsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetUserAlertsAsync(ByVal userState As Object)
            If (Me.GetUserAlertsOperationCompleted Is Nothing) Then
                Me.GetUserAlertsOperationCompleted = AddressOf Me.OnGetUserAlertsOperationCompleted
            End If
            ' The same zero-length parameter array is used here, so the asynchronous path sends
            ' the same message as the synchronous one.
            Me.InvokeAsync("GetUserAlerts", New Object(-1) {}, Me.GetUserAlertsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserAlertsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserAlertsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserAlertsCompleted(Me, New GetUserAlertsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer instead of a request class, unlike the form submit operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SaveSleepWitnessQ", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function SaveSleepWitnessQ(ByVal request As SleepWitnessQClass) As Integer
            Dim results() As Object = Me.Invoke("SaveSleepWitnessQ", New Object() {request})
            ' CType of Nothing to Integer yields 0 rather than throwing, so a reply carrying no
            ' value cannot be told apart from a genuine 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveSleepWitnessQAsync(ByVal request As SleepWitnessQClass)
            Me.SaveSleepWitnessQAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub SaveSleepWitnessQAsync(ByVal request As SleepWitnessQClass, ByVal userState As Object)
            If (Me.SaveSleepWitnessQOperationCompleted Is Nothing) Then
                Me.SaveSleepWitnessQOperationCompleted = AddressOf Me.OnSaveSleepWitnessQOperationCompleted
            End If
            Me.InvokeAsync("SaveSleepWitnessQ", New Object() {request}, Me.SaveSleepWitnessQOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSleepWitnessQOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveSleepWitnessQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveSleepWitnessQCompleted(Me, New SaveSleepWitnessQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The Integer parameter is serialized as an element named Id inside the wrapper, so
        ''' renaming the parameter changes the element name the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/LoadSleepWitnessQ", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Overloads Function LoadSleepWitnessQ(ByVal Id As Integer) As SleepWitnessQClass
            ' Id is boxed into the parameter array; the reply is read back as SleepWitnessQClass,
            ' the same type SaveSleepWitnessQ sends, so a saved object can be loaded again by its
            ' integer key.
            Dim results() As Object = Me.Invoke("LoadSleepWitnessQ", New Object() {Id})
            Return CType(results(0),SleepWitnessQClass)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state, leaving completion handlers without a token to tell
        ''' concurrent loads apart.
        ''' </summary>
        Public Overloads Sub LoadSleepWitnessQAsync(ByVal Id As Integer)
            Me.LoadSleepWitnessQAsync(Id, Nothing)
        End Sub
        
    End Class
    
End Namespace
