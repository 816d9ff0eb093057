' Makes calls to a remote SOAP web service through the SoapHttpClientProtocol base class. The
' operations cover file upload, patient updates, an XSL transform, referrals, session reset,
' compliance forms and vital device lookups. Each operation comes as a blocking function and as
' async overloads. The function calls Invoke and casts the first returned element. The async
' overloads call InvokeAsync and report back through a private completion handler that raises a
' matching Completed event. The only state the calls share is one callback delegate field per
' operation, filled on first async use and reused after that; the code enforces no order between
' operations.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub UploadCompleteNew2Async(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal UserID As Integer, ByVal propagate As Integer, ByVal userState As Object)
            ' The delegate is built once, on the first async call, and stored in the field so
            ' later calls reuse it instead of allocating a new one. The test and assignment are
            ' not locked, so two threads arriving together may both assign, each with an
            ' equivalent delegate pointing at the same handler.
            If (Me.UploadCompleteNew2OperationCompleted Is Nothing) Then
                Me.UploadCompleteNew2OperationCompleted = AddressOf Me.OnUploadCompleteNew2OperationCompleted
            End If
            ' The object array must list values in the same order as the service operation's
            ' parameters, because the base class serializes them by position. The string must
            ' match the name of a method on this class that carries the SOAP attribute, since the
            ' base class reads that method's metadata by name. InvokeAsync returns at once, and
            ' the stored delegate runs when the reply or an error arrives. userState passes
            ' through unchanged.
            Me.InvokeAsync("UploadCompleteNew2", New Object() {Filename, Checksum, IdType, Id, UserID, propagate}, Me.UploadCompleteNew2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async exchange ends, whether it succeeded, failed or was cancelled. arg is
        ''' the InvokeCompletedEventArgs built by the base class and arrives typed as Object, hence
        ''' the cast below.
        ''' </summary>
        Private Sub OnUploadCompleteNew2OperationCompleted(ByVal arg As Object)
            ' UploadCompleteNew2CompletedEvent is the implicit backing field of the event and is
            ' Nothing while no handler is attached. In that case the reply, including any error it
            ' carries, is dropped without notice.
            If (Not (Me.UploadCompleteNew2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are handed on unchanged. Results holds the deserialized return
                ' values, Error the exception if the call failed, Cancelled whether CancelAsync
                ' stopped it, and UserState the caller's object, so a handler can match replies to
                ' the calls that produced them.
                RaiseEvent UploadCompleteNew2Completed(Me, New UploadCompleteNew2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/getUploadPath", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUploadPath(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal Tags As String, ByVal Notes As String, ByVal Description As String, ByVal UserID As Integer) As String
            ' Invoke blocks the calling thread until the reply arrives. A SOAP fault or transport
            ' failure surfaces here as an exception rather than as a return value. With the
            ' wrapped literal style, the eight values become child elements of one wrapper element
            ' named after the operation, in array order.
            Dim results() As Object = Me.Invoke("getUploadPath", New Object() {Filename, Checksum, IdType, Id, Tags, Notes, Description, UserID})
            ' results(0) is the operation's single return value. CType to String passes a Nothing
            ' reply through as Nothing, so callers must allow for that.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getUploadPathAsync(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal Tags As String, ByVal Notes As String, ByVal Description As String, ByVal UserID As Integer)
            ' Forwards Nothing as userState. Handlers then cannot tell this call apart from
            ' another pending getUploadPath call by state alone, and CancelAsync cannot target it
            ' by a state object.
            Me.getUploadPathAsync(Filename, Checksum, IdType, Id, Tags, Notes, Description, UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getUploadPathAsync(ByVal Filename As String, ByVal Checksum As String, ByVal IdType As String, ByVal Id As Integer, ByVal Tags As String, ByVal Notes As String, ByVal Description As String, ByVal UserID As Integer, ByVal userState As Object)
            ' This is the same lazy, one-time delegate setup used by every async overload here,
            ' keyed to this operation's own field.
            If (Me.getUploadPathOperationCompleted Is Nothing) Then
                Me.getUploadPathOperationCompleted = AddressOf Me.OngetUploadPathOperationCompleted
            End If
            ' The argument order matches the blocking getUploadPath exactly, so the service
            ' receives the same request whichever path the caller picks.
            Me.InvokeAsync("getUploadPath", New Object() {Filename, Checksum, IdType, Id, Tags, Notes, Description, UserID}, Me.getUploadPathOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getUploadPathCompleted for both success and failure. A handler must check Error
        ''' and Cancelled before it relies on the result.
        ''' </summary>
        Private Sub OngetUploadPathOperationCompleted(ByVal arg As Object)
            ' If nothing is subscribed, the completion is discarded and no exception reaches the
            ' caller.
            If (Not (Me.getUploadPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getUploadPathCompleted(Me, New getUploadPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UploadFile2", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadFile2(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte, ByVal Offset As Long, ByVal UploadPath As String) As Long
            ' The XmlElement attribute makes buffer travel as base64 text. For example, a 3-byte
            ' buffer becomes 4 characters and a 1024-byte buffer becomes 1368 characters (342
            ' groups of 4), so the message is about a third larger than the raw bytes. Offset is
            ' sent as a Long, so offsets beyond 2 GB fit.
            Dim results() As Object = Me.Invoke("UploadFile2", New Object() {buffer, Offset, UploadPath})
            ' The reply is read as a Long rather than the Boolean that UploadFile returns. A reply
            ' that cannot be converted raises InvalidCastException here.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadFile2Async(ByVal buffer() As Byte, ByVal Offset As Long, ByVal UploadPath As String)
            ' Convenience overload that forwards Nothing as the state object.
            Me.UploadFile2Async(buffer, Offset, UploadPath, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadFile2Async(ByVal buffer() As Byte, ByVal Offset As Long, ByVal UploadPath As String, ByVal userState As Object)
            ' Filled once per proxy instance and reused for every later UploadFile2Async call.
            If (Me.UploadFile2OperationCompleted Is Nothing) Then
                Me.UploadFile2OperationCompleted = AddressOf Me.OnUploadFile2OperationCompleted
            End If
            ' The same buffer array reference is handed to the base class. Serialization runs
            ' after this call returns, so changing the array's contents before the request is sent
            ' could change what is uploaded.
            Me.InvokeAsync("UploadFile2", New Object() {buffer, Offset, UploadPath}, Me.UploadFile2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for UploadFile2Async; it does nothing unless UploadFile2Completed has a
        ''' subscriber.
        ''' </summary>
        Private Sub OnUploadFile2OperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadFile2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new UploadFile2CompletedEventArgs wraps the raw Results array, whose first
                ' element is the Long reply.
                RaiseEvent UploadFile2Completed(Me, New UploadFile2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/UploadFile", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadFile(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte, ByVal Offset As Long, ByVal UploadPath As String) As Boolean
            ' Same request shape as UploadFile2: buffer as base64, then Offset, then UploadPath.
            ' Only the operation name and the Boolean reply type differ.
            Dim results() As Object = Me.Invoke("UploadFile", New Object() {buffer, Offset, UploadPath})
            ' CType converts the first result to Boolean. A reply element that deserializes to
            ' Nothing would convert to False, so False alone does not show that the service
            ' answered.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadFileAsync(ByVal buffer() As Byte, ByVal Offset As Long, ByVal UploadPath As String)
            ' Forwards Nothing as userState.
            Me.UploadFileAsync(buffer, Offset, UploadPath, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadFileAsync(ByVal buffer() As Byte, ByVal Offset As Long, ByVal UploadPath As String, ByVal userState As Object)
            ' Each operation keeps its own delegate field, so UploadFile and UploadFile2
            ' completions never mix.
            If (Me.UploadFileOperationCompleted Is Nothing) Then
                Me.UploadFileOperationCompleted = AddressOf Me.OnUploadFileOperationCompleted
            End If
            ' The three values are listed in the order buffer, Offset, UploadPath, matching the
            ' blocking call.
            Me.InvokeAsync("UploadFile", New Object() {buffer, Offset, UploadPath}, Me.UploadFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class completion data into the event's own argument type before
        ''' raising it.
        ''' </summary>
        Private Sub OnUploadFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadFileCompleted(Me, New UploadFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/updatePatient", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updatePatient(ByVal VisibleID As String, ByVal OEMRpid As Integer, ByVal Firstname As String, ByVal Lastname As String, ByVal DOB As String, ByVal Gender As String, ByVal Email As String, ByVal CreateSiteIfDNE As Boolean, ByVal SiteName As String) As Boolean
            ' The nine values go out in the listed order. DOB is a string, so its format is
            ' whatever the caller supplies, and no date parsing or checking happens here.
            ' CreateSiteIfDNE is sent as an XML boolean alongside SiteName.
            Dim results() As Object = Me.Invoke("updatePatient", New Object() {VisibleID, OEMRpid, Firstname, Lastname, DOB, Gender, Email, CreateSiteIfDNE, SiteName})
            ' The Boolean reply is returned as is; this method does not interpret it.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updatePatientAsync(ByVal VisibleID As String, ByVal OEMRpid As Integer, ByVal Firstname As String, ByVal Lastname As String, ByVal DOB As String, ByVal Gender As String, ByVal Email As String, ByVal CreateSiteIfDNE As Boolean, ByVal SiteName As String)
            ' Forwards Nothing as userState.
            Me.updatePatientAsync(VisibleID, OEMRpid, Firstname, Lastname, DOB, Gender, Email, CreateSiteIfDNE, SiteName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updatePatientAsync(ByVal VisibleID As String, ByVal OEMRpid As Integer, ByVal Firstname As String, ByVal Lastname As String, ByVal DOB As String, ByVal Gender As String, ByVal Email As String, ByVal CreateSiteIfDNE As Boolean, ByVal SiteName As String, ByVal userState As Object)
            ' Same one-time delegate setup, tied to updatePatientOperationCompleted.
            If (Me.updatePatientOperationCompleted Is Nothing) Then
                Me.updatePatientOperationCompleted = AddressOf Me.OnupdatePatientOperationCompleted
            End If
            ' If the argument order here drifted from the blocking updatePatient, the two paths
            ' would send different requests for the same inputs.
            Me.InvokeAsync("updatePatient", New Object() {VisibleID, OEMRpid, Firstname, Lastname, DOB, Gender, Email, CreateSiteIfDNE, SiteName}, Me.updatePatientOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raised whatever the outcome; reading a result without checking Error risks acting on a
        ''' failed update.
        ''' </summary>
        Private Sub OnupdatePatientOperationCompleted(ByVal arg As Object)
            If (Not (Me.updatePatientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updatePatientCompleted(Me, New updatePatientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/XSLTransform", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XSLTransform(ByVal XSLWebaddress As String, ByVal XMLWebaddress As String) As String
            ' Both addresses are sent to the service as plain strings. This client fetches neither
            ' document itself and only returns the text the service produces.
            Dim results() As Object = Me.Invoke("XSLTransform", New Object() {XSLWebaddress, XMLWebaddress})
            ' The transformed output comes back as one String, or Nothing if the reply element
            ' deserializes to Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub XSLTransformAsync(ByVal XSLWebaddress As String, ByVal XMLWebaddress As String)
            ' Forwards Nothing as userState.
            Me.XSLTransformAsync(XSLWebaddress, XMLWebaddress, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub XSLTransformAsync(ByVal XSLWebaddress As String, ByVal XMLWebaddress As String, ByVal userState As Object)
            ' Lazily builds the callback once per proxy instance.
            If (Me.XSLTransformOperationCompleted Is Nothing) Then
                Me.XSLTransformOperationCompleted = AddressOf Me.OnXSLTransformOperationCompleted
            End If
            ' Two-element request in the order XSL address, then XML address; swapping them would
            ' reverse the roles on the service side.
            Me.InvokeAsync("XSLTransform", New Object() {XSLWebaddress, XMLWebaddress}, Me.XSLTransformOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for XSLTransformAsync.
        ''' </summary>
        Private Sub OnXSLTransformOperationCompleted(ByVal arg As Object)
            If (Not (Me.XSLTransformCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The transformed text sits in the first element of Results inside the event args.
                RaiseEvent XSLTransformCompleted(Me, New XSLTransformCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/createOEMRReferral", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function createOEMRReferral(ByVal summary As String, ByVal body As String, ByVal urgency As String, ByVal OEMREncounterID As Integer, ByVal OEMRPid As Integer, ByVal documents As String) As String
            ' summary, body and urgency are free strings. OEMREncounterID and OEMRPid go out as
            ' integers, and documents is a single string, so whatever the caller passes for
            ' several documents must already be one string.
            Dim results() As Object = Me.Invoke("createOEMRReferral", New Object() {summary, body, urgency, OEMREncounterID, OEMRPid, documents})
            ' The String reply is passed back unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createOEMRReferralAsync(ByVal summary As String, ByVal body As String, ByVal urgency As String, ByVal OEMREncounterID As Integer, ByVal OEMRPid As Integer, ByVal documents As String)
            ' Forwards Nothing as userState.
            Me.createOEMRReferralAsync(summary, body, urgency, OEMREncounterID, OEMRPid, documents, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createOEMRReferralAsync(ByVal summary As String, ByVal body As String, ByVal urgency As String, ByVal OEMREncounterID As Integer, ByVal OEMRPid As Integer, ByVal documents As String, ByVal userState As Object)
            ' Same lazy delegate pattern as the other operations.
            If (Me.createOEMRReferralOperationCompleted Is Nothing) Then
                Me.createOEMRReferralOperationCompleted = AddressOf Me.OncreateOEMRReferralOperationCompleted
            End If
            ' Six values, in the same order as the blocking createOEMRReferral.
            Me.InvokeAsync("createOEMRReferral", New Object() {summary, body, urgency, OEMREncounterID, OEMRPid, documents}, Me.createOEMRReferralOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for createOEMRReferralAsync.
        ''' </summary>
        Private Sub OncreateOEMRReferralOperationCompleted(ByVal arg As Object)
            If (Not (Me.createOEMRReferralCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set instead of Results holding a value when the referral call fails.
                RaiseEvent createOEMRReferralCompleted(Me, New createOEMRReferralCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/resetSession", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function resetSession() As Boolean
            ' New Object(-1) {} declares an array whose upper bound is -1, that is, zero elements.
            ' The request is the wrapper element with no parameters.
            Dim results() As Object = Me.Invoke("resetSession", New Object(-1) {})
            ' The Boolean outcome is the only data returned.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub resetSessionAsync()
            ' Forwards Nothing as userState.
            Me.resetSessionAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub resetSessionAsync(ByVal userState As Object)
            ' Lazy delegate creation for resetSession.
            If (Me.resetSessionOperationCompleted Is Nothing) Then
                Me.resetSessionOperationCompleted = AddressOf Me.OnresetSessionOperationCompleted
            End If
            ' The empty argument array mirrors the blocking call; passing Nothing instead of an
            ' empty array is not what the base class receives here.
            Me.InvokeAsync("resetSession", New Object(-1) {}, Me.resetSessionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for resetSessionAsync.
        ''' </summary>
        Private Sub OnresetSessionOperationCompleted(ByVal arg As Object)
            If (Not (Me.resetSessionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent resetSessionCompleted(Me, New resetSessionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/RemoveUserAccessFromPatient", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveUserAccessFromPatient(ByVal request As RemoveUserAccessFromPatientRequstClass) As Boolean
            ' The request object is serialized whole by XmlSerializer as one element, so its
            ' public members shape the message that is sent.
            Dim results() As Object = Me.Invoke("RemoveUserAccessFromPatient", New Object() {request})
            ' Returns the service's Boolean answer unchanged.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RemoveUserAccessFromPatientAsync(ByVal request As RemoveUserAccessFromPatientRequstClass)
            ' Forwards Nothing as userState.
            Me.RemoveUserAccessFromPatientAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RemoveUserAccessFromPatientAsync(ByVal request As RemoveUserAccessFromPatientRequstClass, ByVal userState As Object)
            ' Same per-operation lazy delegate setup.
            If (Me.RemoveUserAccessFromPatientOperationCompleted Is Nothing) Then
                Me.RemoveUserAccessFromPatientOperationCompleted = AddressOf Me.OnRemoveUserAccessFromPatientOperationCompleted
            End If
            ' The single request object goes as the only array element.
            Me.InvokeAsync("RemoveUserAccessFromPatient", New Object() {request}, Me.RemoveUserAccessFromPatientOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for RemoveUserAccessFromPatientAsync.
        ''' </summary>
        Private Sub OnRemoveUserAccessFromPatientOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveUserAccessFromPatientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveUserAccessFromPatientCompleted(Me, New RemoveUserAccessFromPatientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/DenyComplianceForm", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DenyComplianceForm(ByVal request As SignComplianceFormRequestClass) As Boolean
            ' DenyComplianceForm and SignComplianceForm take the same request type. Only the
            ' operation name decides which action the service performs, so passing the wrong name
            ' would reverse the outcome.
            Dim results() As Object = Me.Invoke("DenyComplianceForm", New Object() {request})
            ' Boolean reply from the service, returned without interpretation.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DenyComplianceFormAsync(ByVal request As SignComplianceFormRequestClass)
            ' Forwards Nothing as userState.
            Me.DenyComplianceFormAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DenyComplianceFormAsync(ByVal request As SignComplianceFormRequestClass, ByVal userState As Object)
            ' Lazy delegate setup for the deny operation, separate from the sign operation's
            ' field.
            If (Me.DenyComplianceFormOperationCompleted Is Nothing) Then
                Me.DenyComplianceFormOperationCompleted = AddressOf Me.OnDenyComplianceFormOperationCompleted
            End If
            ' Sends the shared request type under the deny operation name.
            Me.InvokeAsync("DenyComplianceForm", New Object() {request}, Me.DenyComplianceFormOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises DenyComplianceFormCompleted only; a sign completion never arrives here.
        ''' </summary>
        Private Sub OnDenyComplianceFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.DenyComplianceFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DenyComplianceFormCompleted(Me, New DenyComplianceFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SignComplianceForm", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SignComplianceForm(ByVal request As SignComplianceFormRequestClass) As Boolean
            ' Sends the same request type as DenyComplianceForm, but under the sign operation
            ' name.
            Dim results() As Object = Me.Invoke("SignComplianceForm", New Object() {request})
            ' Returns the service's Boolean answer unchanged.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SignComplianceFormAsync(ByVal request As SignComplianceFormRequestClass)
            ' Forwards Nothing as userState.
            Me.SignComplianceFormAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SignComplianceFormAsync(ByVal request As SignComplianceFormRequestClass, ByVal userState As Object)
            ' Lazy delegate setup for the sign operation.
            If (Me.SignComplianceFormOperationCompleted Is Nothing) Then
                Me.SignComplianceFormOperationCompleted = AddressOf Me.OnSignComplianceFormOperationCompleted
            End If
            ' The request object is the sole argument.
            Me.InvokeAsync("SignComplianceForm", New Object() {request}, Me.SignComplianceFormOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for SignComplianceFormAsync.
        ''' </summary>
        Private Sub OnSignComplianceFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.SignComplianceFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SignComplianceFormCompleted(Me, New SignComplianceFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetComplianceFormEncryptedURL", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetComplianceFormEncryptedURL(ByVal request As GetComplianceFormEncryptedURLRequestClass) As String
            ' Returns only a string. The URL is whatever the service sends back, with no checking
            ' or decoding on this side.
            Dim results() As Object = Me.Invoke("GetComplianceFormEncryptedURL", New Object() {request})
            ' A Nothing reply passes through CType as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetComplianceFormEncryptedURLAsync(ByVal request As GetComplianceFormEncryptedURLRequestClass)
            ' Forwards Nothing as userState.
            Me.GetComplianceFormEncryptedURLAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetComplianceFormEncryptedURLAsync(ByVal request As GetComplianceFormEncryptedURLRequestClass, ByVal userState As Object)
            ' One-time creation of the completion delegate.
            If (Me.GetComplianceFormEncryptedURLOperationCompleted Is Nothing) Then
                Me.GetComplianceFormEncryptedURLOperationCompleted = AddressOf Me.OnGetComplianceFormEncryptedURLOperationCompleted
            End If
            ' Single-argument request, matching the blocking call.
            Me.InvokeAsync("GetComplianceFormEncryptedURL", New Object() {request}, Me.GetComplianceFormEncryptedURLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetComplianceFormEncryptedURLAsync.
        ''' </summary>
        Private Sub OnGetComplianceFormEncryptedURLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetComplianceFormEncryptedURLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetComplianceFormEncryptedURLCompleted(Me, New GetComplianceFormEncryptedURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetComplianceFormTypes", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetComplianceFormTypes() As ComplianceFormsResponseClass()
            ' The request carries no parameters. The reply is a list that XmlSerializer rebuilds
            ' into an array of ComplianceFormsResponseClass.
            Dim results() As Object = Me.Invoke("GetComplianceFormTypes", New Object(-1) {})
            ' CType on the array is a reference conversion of the whole array; no elements are
            ' copied. Callers should not assume the array is non-empty or non-Nothing.
            Return CType(results(0),ComplianceFormsResponseClass())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetComplianceFormTypesAsync()
            ' Forwards Nothing as userState.
            Me.GetComplianceFormTypesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetComplianceFormTypesAsync(ByVal userState As Object)
            ' Lazy delegate setup for the form types call.
            If (Me.GetComplianceFormTypesOperationCompleted Is Nothing) Then
                Me.GetComplianceFormTypesOperationCompleted = AddressOf Me.OnGetComplianceFormTypesOperationCompleted
            End If
            ' Empty argument array, as in the blocking version.
            Me.InvokeAsync("GetComplianceFormTypes", New Object(-1) {}, Me.GetComplianceFormTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetComplianceFormTypesAsync.
        ''' </summary>
        Private Sub OnGetComplianceFormTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetComplianceFormTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the array as its first element, inside the event args.
                RaiseEvent GetComplianceFormTypesCompleted(Me, New GetComplianceFormTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetVitalDeviceModel", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVitalDeviceModel(ByVal serialNumber As String) As String
            ' The serial number is sent as a string, so leading zeros or letters reach the service
            ' unchanged.
            Dim results() As Object = Me.Invoke("GetVitalDeviceModel", New Object() {serialNumber})
            ' The model comes back as a String, possibly Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVitalDeviceModelAsync(ByVal serialNumber As String)
            ' Forwards Nothing as userState.
            Me.GetVitalDeviceModelAsync(serialNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVitalDeviceModelAsync(ByVal serialNumber As String, ByVal userState As Object)
            ' Lazy delegate setup for the device model lookup.
            If (Me.GetVitalDeviceModelOperationCompleted Is Nothing) Then
                Me.GetVitalDeviceModelOperationCompleted = AddressOf Me.OnGetVitalDeviceModelOperationCompleted
            End If
            ' Single-argument request in the same form as the blocking call.
            Me.InvokeAsync("GetVitalDeviceModel", New Object() {serialNumber}, Me.GetVitalDeviceModelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetVitalDeviceModelAsync.
        ''' </summary>
        Private Sub OnGetVitalDeviceModelOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVitalDeviceModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the four completion values on unchanged to subscribers.
                RaiseEvent GetVitalDeviceModelCompleted(Me, New GetVitalDeviceModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/isVitalDeviceInUse", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isVitalDeviceInUse(ByVal request As IsVitalDeviceInUseRequestClass) As IsVitalDeviceInUseResponseClass
            ' Unlike most operations here, both the request and the reply are complex objects
            ' serialized by XmlSerializer.
            Dim results() As Object = Me.Invoke("isVitalDeviceInUse", New Object() {request})
            ' The first result is cast to IsVitalDeviceInUseResponseClass; its members hold
            ' whatever the service filled in.
            Return CType(results(0),IsVitalDeviceInUseResponseClass)
        End Function
        
        '''<remarks/>
        Public Overloads Sub isVitalDeviceInUseAsync(ByVal request As IsVitalDeviceInUseRequestClass)
            ' Forwards Nothing as userState.
            Me.isVitalDeviceInUseAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub isVitalDeviceInUseAsync(ByVal request As IsVitalDeviceInUseRequestClass, ByVal userState As Object)
            ' One-time creation of the delegate that routes this operation's completion.
            If (Me.isVitalDeviceInUseOperationCompleted Is Nothing) Then
                Me.isVitalDeviceInUseOperationCompleted = AddressOf Me.OnisVitalDeviceInUseOperationCompleted
            End If
            ' Starts the request and returns at once; the reply arrives through the stored
            ' delegate.
            Me.InvokeAsync("isVitalDeviceInUse", New Object() {request}, Me.isVitalDeviceInUseOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
