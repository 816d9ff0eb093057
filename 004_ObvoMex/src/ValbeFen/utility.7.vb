' Calls a SOAP web service over HTTP for sleep records, sleep and wake questionnaires, intake
' questionnaires, category settings, assessment submissions and referral images. Each remote
' operation has a blocking method that goes through Invoke and casts the first result element to
' its return type. It also has two Async overloads that start the same call without blocking,
' where the shorter overload passes Nothing as the user state. A private completion handler turns
' the finished call into the matching Completed event. Each operation keeps one callback delegate,
' which is created on the first async call and reused after that. Callers must subscribe to the
' Completed event before starting the call, or the outcome is dropped.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    Partial Public Class utility
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub LoadSleepWitnessQAsync(ByVal Id As Integer, ByVal userState As Object)
            ' The callback delegate is built only on the first async call and kept for later ones,
            ' so repeated calls do not allocate a new delegate each time.
            If (Me.LoadSleepWitnessQOperationCompleted Is Nothing) Then
                Me.LoadSleepWitnessQOperationCompleted = AddressOf Me.OnLoadSleepWitnessQOperationCompleted
            End If
            ' InvokeAsync returns at once. The listed method name must match the name in the SOAP
            ' method attribute of the blocking LoadSleepWitnessQ, because the library uses that
            ' name to find how to serialize the call. userState comes back on the completion event
            ' and lets a caller tell overlapping calls apart.
            Me.InvokeAsync("LoadSleepWitnessQ", New Object() {Id}, Me.LoadSleepWitnessQOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The library runs this handler when the call finishes, through the synchronization
        ''' context captured when InvokeAsync started, so in a UI application the event fires on the
        ''' thread that made the call.
        ''' </summary>
        Private Sub OnLoadSleepWitnessQOperationCompleted(ByVal arg As Object)
            ' The test reads the event's hidden backing delegate. It is Nothing when no handler is
            ' attached, and then the result is discarded without building event arguments.
            If (Not (Me.LoadSleepWitnessQCompletedEvent) Is Nothing) Then
                ' The completion argument is typed Object only to fit the callback delegate
                ' signature. The library always passes an InvokeCompletedEventArgs here, so the
                ' direct cast holds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, any Error, the Cancelled flag and the caller's userState
                ' are all passed on. A server fault or transport failure shows up in Error rather
                ' than as a thrown exception.
                RaiseEvent LoadSleepWitnessQCompleted(Me, New LoadSleepWitnessQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SaveSleepRecord", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSleepRecord(ByVal request As SleepRecordClass) As Integer
            ' Invoke blocks until the response arrives. It throws on a SOAP fault or a network
            ' failure, and otherwise returns the deserialized response parts in order.
            Dim results() As Object = Me.Invoke("SaveSleepRecord", New Object() {request})
            ' The service returns one value, so element 0 holds it. CType turns an Object that is
            ' Nothing into 0 for Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveSleepRecordAsync(ByVal request As SleepRecordClass)
            ' This overload passes Nothing as the user state, so handlers cannot tell overlapping
            ' calls made through it apart.
            Me.SaveSleepRecordAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveSleepRecordAsync(ByVal request As SleepRecordClass, ByVal userState As Object)
            ' The same lazy, once-per-instance setup of the callback delegate is used for every
            ' operation in this class.
            If (Me.SaveSleepRecordOperationCompleted Is Nothing) Then
                Me.SaveSleepRecordOperationCompleted = AddressOf Me.OnSaveSleepRecordOperationCompleted
            End If
            ' The request is wrapped in a one-element array, so the whole record travels as the
            ' single wrapped parameter.
            Me.InvokeAsync("SaveSleepRecord", New Object() {request}, Me.SaveSleepRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSleepRecordOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveSleepRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results comes straight from the library and is not unpacked here. The event
                ' argument type is what reads the returned Integer.
                RaiseEvent SaveSleepRecordCompleted(Me, New SaveSleepRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/LoadSleepRecord", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadSleepRecord(ByVal Id As Integer) As SleepRecordClass
            ' With wrapped parameter style, the Integer is serialized as the only child element of
            ' the request wrapper.
            Dim results() As Object = Me.Invoke("LoadSleepRecord", New Object() {Id})
            ' The reply is cast back to the record type. A service that returns no element yields
            ' Nothing here rather than an exception.
            Return CType(results(0),SleepRecordClass)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoadSleepRecordAsync(ByVal Id As Integer)
            ' This delegates to the two-argument overload, so both paths share one callback setup.
            Me.LoadSleepRecordAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadSleepRecordAsync(ByVal Id As Integer, ByVal userState As Object)
            If (Me.LoadSleepRecordOperationCompleted Is Nothing) Then
                Me.LoadSleepRecordOperationCompleted = AddressOf Me.OnLoadSleepRecordOperationCompleted
            End If
            ' The operation name passed here must match the SOAP method attribute on
            ' LoadSleepRecord, or the call cannot be mapped.
            Me.InvokeAsync("LoadSleepRecord", New Object() {Id}, Me.LoadSleepRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadSleepRecordOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, a finished LoadSleepRecordAsync call leaves no trace,
            ' including any error it produced.
            If (Not (Me.LoadSleepRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadSleepRecordCompleted(Me, New LoadSleepRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SaveSleepWakeQ", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSleepWakeQ(ByVal request As SleepWakeQClass) As Integer
            ' A blocking call. Exceptions from the service or the transport reach the caller
            ' directly, unlike the async path, which reports them through the event.
            Dim results() As Object = Me.Invoke("SaveSleepWakeQ", New Object() {request})
            ' The first result element is unboxed to Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveSleepWakeQAsync(ByVal request As SleepWakeQClass)
            Me.SaveSleepWakeQAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveSleepWakeQAsync(ByVal request As SleepWakeQClass, ByVal userState As Object)
            If (Me.SaveSleepWakeQOperationCompleted Is Nothing) Then
                Me.SaveSleepWakeQOperationCompleted = AddressOf Me.OnSaveSleepWakeQOperationCompleted
            End If
            ' The argument array's order and length must match the parameters of SaveSleepWakeQ,
            ' since the library serializes them by position.
            Me.InvokeAsync("SaveSleepWakeQ", New Object() {request}, Me.SaveSleepWakeQOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSleepWakeQOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveSleepWakeQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion result, error, cancellation flag and user state are forwarded
                ' unchanged to subscribers.
                RaiseEvent SaveSleepWakeQCompleted(Me, New SaveSleepWakeQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/LoadSleepWakeQ", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadSleepWakeQ(ByVal Id As Integer) As SleepWakeQClass
            ' Id is sent as the only parameter inside the wrapper element.
            Dim results() As Object = Me.Invoke("LoadSleepWakeQ", New Object() {Id})
            ' A Nothing reply stays Nothing after the cast, so callers should check for it before
            ' using the result.
            Return CType(results(0),SleepWakeQClass)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoadSleepWakeQAsync(ByVal Id As Integer)
            ' The shorter overload supplies Nothing as the state object.
            Me.LoadSleepWakeQAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadSleepWakeQAsync(ByVal Id As Integer, ByVal userState As Object)
            ' The delegate field stays Nothing until the first async call, which is why it is
            ' checked here before use.
            If (Me.LoadSleepWakeQOperationCompleted Is Nothing) Then
                Me.LoadSleepWakeQOperationCompleted = AddressOf Me.OnLoadSleepWakeQOperationCompleted
            End If
            Me.InvokeAsync("LoadSleepWakeQ", New Object() {Id}, Me.LoadSleepWakeQOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadSleepWakeQOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadSleepWakeQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised on the context captured at the start of the call, not on a
                ' network thread.
                RaiseEvent LoadSleepWakeQCompleted(Me, New LoadSleepWakeQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/LoadCRTIntakeQ", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadCRTIntakeQ(ByVal Id As Integer) As CRTIntakeQClass
            ' The call blocks the current thread until the service replies or the request times
            ' out.
            Dim results() As Object = Me.Invoke("LoadCRTIntakeQ", New Object() {Id})
            ' The single response part is cast to the questionnaire type.
            Return CType(results(0),CRTIntakeQClass)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LoadCRTIntakeQAsync(ByVal Id As Integer)
            Me.LoadCRTIntakeQAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadCRTIntakeQAsync(ByVal Id As Integer, ByVal userState As Object)
            ' Lazy creation means that an instance used only synchronously never allocates this
            ' delegate.
            If (Me.LoadCRTIntakeQOperationCompleted Is Nothing) Then
                Me.LoadCRTIntakeQOperationCompleted = AddressOf Me.OnLoadCRTIntakeQOperationCompleted
            End If
            Me.InvokeAsync("LoadCRTIntakeQ", New Object() {Id}, Me.LoadCRTIntakeQOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadCRTIntakeQOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadCRTIntakeQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set when the call failed. The library leaves Results unset in that
                ' case, so handlers should check Error first.
                RaiseEvent LoadCRTIntakeQCompleted(Me, New LoadCRTIntakeQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SaveCRTIntakeQ", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveCRTIntakeQ(ByVal request As CRTIntakeQClass) As Integer
            ' The whole questionnaire object is sent as one wrapped parameter.
            Dim results() As Object = Me.Invoke("SaveCRTIntakeQ", New Object() {request})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveCRTIntakeQAsync(ByVal request As CRTIntakeQClass)
            ' This passes Nothing for userState and forwards to the full overload.
            Me.SaveCRTIntakeQAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveCRTIntakeQAsync(ByVal request As CRTIntakeQClass, ByVal userState As Object)
            If (Me.SaveCRTIntakeQOperationCompleted Is Nothing) Then
                Me.SaveCRTIntakeQOperationCompleted = AddressOf Me.OnSaveCRTIntakeQOperationCompleted
            End If
            ' The completion is routed to OnSaveCRTIntakeQOperationCompleted, which raises
            ' SaveCRTIntakeQCompleted.
            Me.InvokeAsync("SaveCRTIntakeQ", New Object() {request}, Me.SaveCRTIntakeQOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveCRTIntakeQOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveCRTIntakeQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result is carried inside Results for the event argument type to
                ' extract.
                RaiseEvent SaveCRTIntakeQCompleted(Me, New SaveCRTIntakeQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetCategoryAllowOther", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCategoryAllowOther(ByVal Name As String) As String
            ' Name is sent as a string parameter. A Nothing value is serialized by the library
            ' rather than rejected here.
            Dim results() As Object = Me.Invoke("GetCategoryAllowOther", New Object() {Name})
            ' The result is a string, and a reply with no value gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCategoryAllowOtherAsync(ByVal Name As String)
            ' This forwards with a Nothing state, so concurrent calls through this overload cannot
            ' be told apart.
            Me.GetCategoryAllowOtherAsync(Name, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCategoryAllowOtherAsync(ByVal Name As String, ByVal userState As Object)
            If (Me.GetCategoryAllowOtherOperationCompleted Is Nothing) Then
                Me.GetCategoryAllowOtherOperationCompleted = AddressOf Me.OnGetCategoryAllowOtherOperationCompleted
            End If
            ' Name is the only argument, wrapped in a one-element array.
            Me.InvokeAsync("GetCategoryAllowOther", New Object() {Name}, Me.GetCategoryAllowOtherOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCategoryAllowOtherOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCategoryAllowOtherCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays in Results until the event argument type reads it.
                RaiseEvent GetCategoryAllowOtherCompleted(Me, New GetCategoryAllowOtherCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/SetCategoryAllowOther", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetCategoryAllowOther(ByVal Name As String, ByVal Value As String) As Boolean
            ' The two arguments are sent in declaration order, Name then Value. Swapping them in
            ' the array would send each value under the other parameter's element.
            Dim results() As Object = Me.Invoke("SetCategoryAllowOther", New Object() {Name, Value})
            ' The reply is unboxed to Boolean. A missing value cast from Nothing would become
            ' False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetCategoryAllowOtherAsync(ByVal Name As String, ByVal Value As String)
            ' This passes both values on with a Nothing state object.
            Me.SetCategoryAllowOtherAsync(Name, Value, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetCategoryAllowOtherAsync(ByVal Name As String, ByVal Value As String, ByVal userState As Object)
            If (Me.SetCategoryAllowOtherOperationCompleted Is Nothing) Then
                Me.SetCategoryAllowOtherOperationCompleted = AddressOf Me.OnSetCategoryAllowOtherOperationCompleted
            End If
            ' Name and Value keep the same order as in the blocking call.
            Me.InvokeAsync("SetCategoryAllowOther", New Object() {Name, Value}, Me.SetCategoryAllowOtherOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetCategoryAllowOtherOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetCategoryAllowOtherCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetCategoryAllowOtherCompleted(Me, New SetCategoryAllowOtherCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/GetCategory", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCategory(ByVal Name As String) As CategoriesResponse
            ' The category name goes out and a CategoriesResponse comes back, deserialized by the
            ' library.
            Dim results() As Object = Me.Invoke("GetCategory", New Object() {Name})
            ' The response object is cast from the first result element and may be Nothing.
            Return CType(results(0),CategoriesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCategoryAsync(ByVal Name As String)
            ' This forwards with Nothing as userState.
            Me.GetCategoryAsync(Name, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCategoryAsync(ByVal Name As String, ByVal userState As Object)
            If (Me.GetCategoryOperationCompleted Is Nothing) Then
                Me.GetCategoryOperationCompleted = AddressOf Me.OnGetCategoryOperationCompleted
            End If
            Me.InvokeAsync("GetCategory", New Object() {Name}, Me.GetCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCategoryOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the deserialized CategoriesResponse is dropped once the
            ' call ends.
            If (Not (Me.GetCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCategoryCompleted(Me, New GetCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/removeCategories", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub removeCategories(ByVal request() As saveCategoriesRequest)
            ' The array is wrapped inside a new Object array so it travels as one parameter.
            ' Passing request directly as the argument list would, through array covariance,
            ' spread its elements across separate parameters. The method returns nothing, so the
            ' results of Invoke are ignored.
            Me.Invoke("removeCategories", New Object() {request})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub removeCategoriesAsync(ByVal request() As saveCategoriesRequest)
            ' This overload supplies Nothing as the state.
            Me.removeCategoriesAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub removeCategoriesAsync(ByVal request() As saveCategoriesRequest, ByVal userState As Object)
            If (Me.removeCategoriesOperationCompleted Is Nothing) Then
                Me.removeCategoriesOperationCompleted = AddressOf Me.OnremoveCategoriesOperationCompleted
            End If
            ' The array is wrapped as a single element here too, to match the one parameter of
            ' removeCategories.
            Me.InvokeAsync("removeCategories", New Object() {request}, Me.removeCategoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnremoveCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.removeCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation has no return value, so the plain AsyncCompletedEventArgs is used
                ' and Results is not passed on. Only the error, cancellation and state reach
                ' handlers.
                RaiseEvent removeCategoriesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/saveCategories", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub saveCategories(ByVal request() As saveCategoriesRequest)
            ' The single-element wrapper keeps the request array as one parameter. Success shows
            ' only as the absence of an exception.
            Me.Invoke("saveCategories", New Object() {request})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub saveCategoriesAsync(ByVal request() As saveCategoriesRequest)
            ' This forwards with a Nothing state object.
            Me.saveCategoriesAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub saveCategoriesAsync(ByVal request() As saveCategoriesRequest, ByVal userState As Object)
            If (Me.saveCategoriesOperationCompleted Is Nothing) Then
                Me.saveCategoriesOperationCompleted = AddressOf Me.OnsaveCategoriesOperationCompleted
            End If
            ' The request array is wrapped the same way as in the blocking saveCategories.
            Me.InvokeAsync("saveCategories", New Object() {request}, Me.saveCategoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnsaveCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.saveCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A void operation, so handlers learn only whether it failed or was cancelled.
                RaiseEvent saveCategoriesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/PHAHeightWeightSubmit", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PHAHeightWeightSubmit(ByVal request As PHAHeightWeightSubmitRequest)
            ' A one-way submission with no result. Failures surface only as exceptions from
            ' Invoke.
            Me.Invoke("PHAHeightWeightSubmit", New Object() {request})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PHAHeightWeightSubmitAsync(ByVal request As PHAHeightWeightSubmitRequest)
            ' This passes Nothing as the state and reuses the full overload.
            Me.PHAHeightWeightSubmitAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PHAHeightWeightSubmitAsync(ByVal request As PHAHeightWeightSubmitRequest, ByVal userState As Object)
            If (Me.PHAHeightWeightSubmitOperationCompleted Is Nothing) Then
                Me.PHAHeightWeightSubmitOperationCompleted = AddressOf Me.OnPHAHeightWeightSubmitOperationCompleted
            End If
            ' The request object travels as the only wrapped parameter.
            Me.InvokeAsync("PHAHeightWeightSubmit", New Object() {request}, Me.PHAHeightWeightSubmitOperationCompleted, userState)
        End Sub
        
        Private Sub OnPHAHeightWeightSubmitOperationCompleted(ByVal arg As Object)
            If (Not (Me.PHAHeightWeightSubmitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result is returned, so the event carries just the error, cancellation flag
                ' and state.
                RaiseEvent PHAHeightWeightSubmitCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/PHAPregnancyTestSubmit", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PHAPregnancyTestSubmit(ByVal request As PHAPregnancyTestSubmitRequest)
            ' The request is sent and the empty response is discarded.
            Me.Invoke("PHAPregnancyTestSubmit", New Object() {request})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PHAPregnancyTestSubmitAsync(ByVal request As PHAPregnancyTestSubmitRequest)
            ' This forwards with a Nothing state object.
            Me.PHAPregnancyTestSubmitAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PHAPregnancyTestSubmitAsync(ByVal request As PHAPregnancyTestSubmitRequest, ByVal userState As Object)
            If (Me.PHAPregnancyTestSubmitOperationCompleted Is Nothing) Then
                Me.PHAPregnancyTestSubmitOperationCompleted = AddressOf Me.OnPHAPregnancyTestSubmitOperationCompleted
            End If
            ' The operation name here must match the SOAP method attribute on
            ' PHAPregnancyTestSubmit.
            Me.InvokeAsync("PHAPregnancyTestSubmit", New Object() {request}, Me.PHAPregnancyTestSubmitOperationCompleted, userState)
        End Sub
        
        Private Sub OnPHAPregnancyTestSubmitOperationCompleted(ByVal arg As Object)
            If (Not (Me.PHAPregnancyTestSubmitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should check Error to confirm that the submission went through, because
                ' no other result is available.
                RaiseEvent PHAPregnancyTestSubmitCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/PHAReviewedSubmit", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PHAReviewedSubmit(ByVal request As PHAReviewedSubmitRequest)
            ' This blocks until the service acknowledges the request or throws.
            Me.Invoke("PHAReviewedSubmit", New Object() {request})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PHAReviewedSubmitAsync(ByVal request As PHAReviewedSubmitRequest)
            ' This overload supplies Nothing as userState.
            Me.PHAReviewedSubmitAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PHAReviewedSubmitAsync(ByVal request As PHAReviewedSubmitRequest, ByVal userState As Object)
            If (Me.PHAReviewedSubmitOperationCompleted Is Nothing) Then
                Me.PHAReviewedSubmitOperationCompleted = AddressOf Me.OnPHAReviewedSubmitOperationCompleted
            End If
            ' The request is sent as one wrapped parameter. The completion goes to
            ' OnPHAReviewedSubmitOperationCompleted.
            Me.InvokeAsync("PHAReviewedSubmit", New Object() {request}, Me.PHAReviewedSubmitOperationCompleted, userState)
        End Sub
        
        Private Sub OnPHAReviewedSubmitOperationCompleted(ByVal arg As Object)
            If (Not (Me.PHAReviewedSubmitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A plain AsyncCompletedEventArgs is used because the operation returns nothing.
                RaiseEvent PHAReviewedSubmitCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miteren.net/getDOMReferralImages", RequestNamespace:="http://miteren.net/", ResponseNamespace:="http://miteren.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDOMReferralImages(ByVal referralID As Integer) As String
            ' referralID is sent as the only Integer parameter.
            Dim results() As Object = Me.Invoke("getDOMReferralImages", New Object() {referralID})
            ' The reply is a single string cast from the first result element. The service decides
            ' its content.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDOMReferralImagesAsync(ByVal referralID As Integer)
            ' This forwards with a Nothing state object.
            Me.getDOMReferralImagesAsync(referralID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDOMReferralImagesAsync(ByVal referralID As Integer, ByVal userState As Object)
            If (Me.getDOMReferralImagesOperationCompleted Is Nothing) Then
                Me.getDOMReferralImagesOperationCompleted = AddressOf Me.OngetDOMReferralImagesOperationCompleted
            End If
            ' Callers need a handler on getDOMReferralImagesCompleted attached beforehand to
            ' receive the string.
            Me.InvokeAsync("getDOMReferralImages", New Object() {referralID}, Me.getDOMReferralImagesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDOMReferralImagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDOMReferralImagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result is forwarded inside Results, together with the error,
                ' cancellation flag and user state.
                RaiseEvent getDOMReferralImagesCompleted(Me, New getDOMReferralImagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
