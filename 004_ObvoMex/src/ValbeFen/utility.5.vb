' Client-side SOAP proxy methods that call five remote operations over HTTP by way of the
' SoapHttpClientProtocol base class. Each operation has a blocking method, where the attribute
' describes the document/literal wrapped message, Invoke serializes the arguments and parses the
' reply, and the first element of the returned array is cast to the declared type. The
' asynchronous overloads cache one completion delegate per operation in a field of this partial
' class, start the call with InvokeAsync, and raise an operation-specific Completed event. That
' event carries the results, any error, the cancellation flag and the caller's user state.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace ValbeFen
    
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The action URI and the two namespaces must match the service's WSDL exactly. Wrapped
        ''' places the request parameter inside an element named after the operation, and Literal
        ''' writes it as plain schema XML with no SOAP encoding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SendMAIDFax", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendMAIDFax(ByVal request As MAIDSendFaxRequestClass) As Boolean
            ' The string passed to Invoke must equal this method's name, because the base class
            ' looks up this attribute's metadata through it. The call blocks until the reply
            ' arrives and throws on a SOAP fault or a transport error.
            Dim results() As Object = Me.Invoke("SendMAIDFax", New Object() {request})
            ' Invoke returns the return value first, followed by any out values. With Option
            ' Strict Off, CType performs a late-bound conversion of that element to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as user state, so completions started this
        ''' way cannot be told apart by their state.
        ''' </summary>
        Public Overloads Sub SendMAIDFaxAsync(ByVal request As MAIDSendFaxRequestClass)
            Me.SendMAIDFaxAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub SendMAIDFaxAsync(ByVal request As MAIDSendFaxRequestClass, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call only and reused after that, so
            ' every call of this operation shares one callback.
            If (Me.SendMAIDFaxOperationCompleted Is Nothing) Then
                Me.SendMAIDFaxOperationCompleted = AddressOf Me.OnSendMAIDFaxOperationCompleted
            End If
            ' Returns without waiting. The base class captures the current synchronization context
            ' and later runs the callback on it, so a handler started from a UI thread can touch
            ' controls directly.
            Me.InvokeAsync("SendMAIDFax", New Object() {request}, Me.SendMAIDFaxOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMAIDFaxOperationCompleted(ByVal arg As Object)
            ' SendMAIDFaxCompletedEvent is the backing field Visual Basic generates for the event,
            ' and testing it avoids building event arguments when nothing is subscribed.
            If (Not (Me.SendMAIDFaxCompletedEvent) Is Nothing) Then
                ' The base class supplies an InvokeCompletedEventArgs as the callback argument,
                ' and its UserState is the object given to the Async overload.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error and cancellation flag are handed to subscribers rather than thrown, so
                ' a failed call surfaces only through this event.
                RaiseEvent SendMAIDFaxCompleted(Me, New SendMAIDFaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetPatientMAIDInfoByVisibleId", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPatientMAIDInfoByVisibleId(ByVal request As GetPatientIdByVisibleIdRequestClass) As GetPatientMAIDInfoByVisibleIdResponseClass
            ' Follows the same pattern as SendMAIDFax: the request object becomes the single child
            ' of the wrapper element, and results(0) holds the deserialized response.
            Dim results() As Object = Me.Invoke("GetPatientMAIDInfoByVisibleId", New Object() {request})
            Return CType(results(0),GetPatientMAIDInfoByVisibleIdResponseClass)
        End Function
        
        Public Overloads Sub GetPatientMAIDInfoByVisibleIdAsync(ByVal request As GetPatientIdByVisibleIdRequestClass)
            Me.GetPatientMAIDInfoByVisibleIdAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub GetPatientMAIDInfoByVisibleIdAsync(ByVal request As GetPatientIdByVisibleIdRequestClass, ByVal userState As Object)
            ' Lazily binds this operation's own completion handler, keeping its callback separate
            ' from those of the other operations.
            If (Me.GetPatientMAIDInfoByVisibleIdOperationCompleted Is Nothing) Then
                Me.GetPatientMAIDInfoByVisibleIdOperationCompleted = AddressOf Me.OnGetPatientMAIDInfoByVisibleIdOperationCompleted
            End If
            Me.InvokeAsync("GetPatientMAIDInfoByVisibleId", New Object() {request}, Me.GetPatientMAIDInfoByVisibleIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPatientMAIDInfoByVisibleIdOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached, so the result of an unobserved call is
            ' dropped.
            If (Not (Me.GetPatientMAIDInfoByVisibleIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPatientMAIDInfoByVisibleIdCompleted(Me, New GetPatientMAIDInfoByVisibleIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Submit_MAIDChecklistForPrescribedMedication", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Submit_MAIDChecklistForPrescribedMedication(ByVal request As MAIDRequestClass) As MAIDRequestBaseClass
            ' The reply is deserialized as MAIDRequestBaseClass, a different type from the
            ' MAIDRequestClass that is sent.
            Dim results() As Object = Me.Invoke("Submit_MAIDChecklistForPrescribedMedication", New Object() {request})
            Return CType(results(0),MAIDRequestBaseClass)
        End Function
        
        Public Overloads Sub Submit_MAIDChecklistForPrescribedMedicationAsync(ByVal request As MAIDRequestClass)
            Me.Submit_MAIDChecklistForPrescribedMedicationAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub Submit_MAIDChecklistForPrescribedMedicationAsync(ByVal request As MAIDRequestClass, ByVal userState As Object)
            ' Like the other operations, the callback field is filled once and then reused by
            ' every later Submit call.
            If (Me.Submit_MAIDChecklistForPrescribedMedicationOperationCompleted Is Nothing) Then
                Me.Submit_MAIDChecklistForPrescribedMedicationOperationCompleted = AddressOf Me.OnSubmit_MAIDChecklistForPrescribedMedicationOperationCompleted
            End If
            Me.InvokeAsync("Submit_MAIDChecklistForPrescribedMedication", New Object() {request}, Me.Submit_MAIDChecklistForPrescribedMedicationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmit_MAIDChecklistForPrescribedMedicationOperationCompleted(ByVal arg As Object)
            ' Wraps the raw completion data in this operation's own event-args type before raising
            ' the event.
            If (Not (Me.Submit_MAIDChecklistForPrescribedMedicationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Submit_MAIDChecklistForPrescribedMedicationCompleted(Me, New Submit_MAIDChecklistForPrescribedMedicationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetSigningInfoForMAIDChecklistForPrescribedMedication", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSigningInfoForMAIDChecklistForPrescribedMedication() As FormSigningInfo
            ' New Object(-1) {} is an empty array, because an upper bound of -1 gives zero
            ' elements, so the request wrapper element has no children.
            Dim results() As Object = Me.Invoke("GetSigningInfoForMAIDChecklistForPrescribedMedication", New Object(-1) {})
            Return CType(results(0),FormSigningInfo)
        End Function
        
        Public Overloads Sub GetSigningInfoForMAIDChecklistForPrescribedMedicationAsync()
            Me.GetSigningInfoForMAIDChecklistForPrescribedMedicationAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetSigningInfoForMAIDChecklistForPrescribedMedicationAsync(ByVal userState As Object)
            ' The same lazy binding applies here, even though this operation takes no request
            ' parameter.
            If (Me.GetSigningInfoForMAIDChecklistForPrescribedMedicationOperationCompleted Is Nothing) Then
                Me.GetSigningInfoForMAIDChecklistForPrescribedMedicationOperationCompleted = AddressOf Me.OnGetSigningInfoForMAIDChecklistForPrescribedMedicationOperationCompleted
            End If
            ' The async path sends the same empty argument array as the blocking call, so the two
            ' produce identical requests.
            Me.InvokeAsync("GetSigningInfoForMAIDChecklistForPrescribedMedication", New Object(-1) {}, Me.GetSigningInfoForMAIDChecklistForPrescribedMedicationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSigningInfoForMAIDChecklistForPrescribedMedicationOperationCompleted(ByVal arg As Object)
            ' Reading the generated event field without an explicit lock is the same pattern the
            ' other handlers use.
            If (Not (Me.GetSigningInfoForMAIDChecklistForPrescribedMedicationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSigningInfoForMAIDChecklistForPrescribedMedicationCompleted(Me, New GetSigningInfoForMAIDChecklistForPrescribedMedicationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/Get_MAIDChecklistForPrescribedMedicationData", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_MAIDChecklistForPrescribedMedicationData(ByVal request As MAIDRequestClass) As MAIDRequestClass
            ' One MAIDRequestClass instance is both sent and returned, so a caller can fill in
            ' identifying fields and receive the populated object back.
            Dim results() As Object = Me.Invoke("Get_MAIDChecklistForPrescribedMedicationData", New Object() {request})
            Return CType(results(0),MAIDRequestClass)
        End Function
        
        Public Overloads Sub Get_MAIDChecklistForPrescribedMedicationDataAsync(ByVal request As MAIDRequestClass)
            ' Forwards with Nothing as the user state, following the same pattern as the other
            ' parameterless-state overloads.
            Me.Get_MAIDChecklistForPrescribedMedicationDataAsync(request, Nothing)
        End Sub
        
    End Class
    
End Namespace
