Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Forwards the results, error, cancel flag and userState of the finished call to handlers
        ''' of EzopEditTypDokumentuCompleted. Nothing happens when no handler is attached.
        ''' </summary>
        Private Sub OnEzopEditTypDokumentuOperationCompleted(ByVal arg As Object)
            ' The field tested here is the hidden delegate that Visual Basic creates for the event
            ' EzopEditTypDokumentuCompleted, named with "Event" appended. It stays Nothing while
            ' no handler is attached, so the event args are built only when someone is listening.
            If (Not (Me.EzopEditTypDokumentuCompletedEvent) Is Nothing) Then
                ' The argument is typed Object only so this method fits the SendOrPostCallback
                ' delegate that InvokeAsync takes. The cast exposes Results, Error, Cancelled and
                ' UserState of the finished call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array goes to the typed args class, so handlers read the
                ' cResult there and not from the proxy, which keeps no copy of it.
                RaiseEvent EzopEditTypDokumentuCompleted(Me, New EzopEditTypDokumentuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI and both namespaces must match the service description exactly. In
        ''' Wrapped literal style each parameter name is written as an XML element name, so renaming
        ''' a parameter changes the request the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopEditTypDokumentuNastavSpisZnak", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopEditTypDokumentuNastavSpisZnak(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal TypDokumentu As String) As cResult
            ' Invoke looks up this operation's SOAP metadata by the method name given as a string.
            ' The string must stay equal to the name of the calling method, and the object array
            ' must list the arguments in the signature's order.
            Dim results() As Object = Me.Invoke("EzopEditTypDokumentuNastavSpisZnak", New Object() {Session, idSpis, TypDokumentu})
            ' With no ByRef parameters the results array holds only the cResult.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The parameters mirror the synchronous EzopEditTypDokumentuNastavSpisZnak. There is no
        ''' ByRef value to return, so the only output, the cResult, arrives in the completion event.
        ''' </summary>
        Public Overloads Sub EzopEditTypDokumentuNastavSpisZnakAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal TypDokumentu As String)
            ' Passes Nothing as userState. Completions of several calls made through this overload
            ' cannot be told apart by their state.
            Me.EzopEditTypDokumentuNastavSpisZnakAsync(Session, idSpis, TypDokumentu, Nothing)
        End Sub
        
        ''' <summary>
        ''' This call returns before the request finishes. The cResult from the service comes back
        ''' later as the first entry of the Results array given to
        ''' EzopEditTypDokumentuNastavSpisZnakCompleted handlers.
        ''' </summary>
        Public Overloads Sub EzopEditTypDokumentuNastavSpisZnakAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal TypDokumentu As String, ByVal userState As Object)
            ' The callback delegate is built once per proxy instance, on the first async call of
            ' this operation, and every later call of the same operation reuses it.
            If (Me.EzopEditTypDokumentuNastavSpisZnakOperationCompleted Is Nothing) Then
                ' AddressOf binds the callback to this instance, so the completion is raised on
                ' the same proxy whose event the caller subscribed to.
                Me.EzopEditTypDokumentuNastavSpisZnakOperationCompleted = AddressOf Me.OnEzopEditTypDokumentuNastavSpisZnakOperationCompleted
            End If
            ' userState is handed back unchanged in the completion event and also identifies the
            ' call for CancelAsync. Each call running at the same time needs its own state object,
            ' because the base class refuses a state object that is already in use by a running
            ' call.
            Me.InvokeAsync("EzopEditTypDokumentuNastavSpisZnak", New Object() {Session, idSpis, TypDokumentu}, Me.EzopEditTypDokumentuNastavSpisZnakOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This has the same shape as every completion callback in this class. It wraps the base
        ''' class's invoke args in this operation's own args type and raises this operation's event.
        ''' </summary>
        Private Sub OnEzopEditTypDokumentuNastavSpisZnakOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the result and any error of the finished call are
            ' dropped without notice.
            If (Not (Me.EzopEditTypDokumentuNastavSpisZnakCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive Me as sender, so one handler shared by several proxy instances
                ' can tell which one finished the call.
                RaiseEvent EzopEditTypDokumentuNastavSpisZnakCompleted(Me, New EzopEditTypDokumentuNastavSpisZnakCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI ends in the operation name, and the request and response use one
        ''' namespace. Like the other operations, these values must match the service description
        ''' exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezUzivatele", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUzivatele(ByVal Session As CEzopSession, ByRef SezUzivatele As System.Data.DataSet) As cResult
            ' The caller's DataSet is sent in the request as well as received back, because a
            ' ByRef parameter travels both ways. Passing Nothing is allowed and sends no data.
            Dim results() As Object = Me.Invoke("EzopSezUzivatele", New Object() {Session, SezUzivatele})
            ' results(0) always holds the return value, and ByRef parameters follow in declaration
            ' order, so the list lands at index 1. If index 1 is Nothing, CType yields Nothing and
            ' the caller's variable is overwritten with Nothing.
            SezUzivatele = CType(results(1),System.Data.DataSet)
            ' If Invoke throws, for example on a SOAP fault, neither assignment runs and the
            ' caller's SezUzivatele keeps the value it had before the call.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The async form takes the list ByVal, so the caller's variable is never updated. The
        ''' returned list reaches the caller only through the arguments of the completion event.
        ''' </summary>
        Public Overloads Sub EzopSezUzivateleAsync(ByVal Session As CEzopSession, ByVal SezUzivatele As System.Data.DataSet)
            ' Delegates with Nothing as userState, so handlers of EzopSezUzivateleCompleted see
            ' UserState as Nothing for every call started through this overload.
            Me.EzopSezUzivateleAsync(Session, SezUzivatele, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same argument order as the synchronous EzopSezUzivatele, because the base
        ''' class maps the object array to the request parameters by position.
        ''' </summary>
        Public Overloads Sub EzopSezUzivateleAsync(ByVal Session As CEzopSession, ByVal SezUzivatele As System.Data.DataSet, ByVal userState As Object)
            ' The callback delegate is created on the first async call of this operation and
            ' reused for every later one.
            If (Me.EzopSezUzivateleOperationCompleted Is Nothing) Then
                ' Storing the callback on the proxy means every EzopSezUzivateleAsync call,
                ' whatever its userState, completes through OnEzopSezUzivateleOperationCompleted.
                Me.EzopSezUzivateleOperationCompleted = AddressOf Me.OnEzopSezUzivateleOperationCompleted
            End If
            ' InvokeAsync returns at once. Results, error and cancel state come back later through
            ' the cached callback, together with userState.
            Me.InvokeAsync("EzopSezUzivatele", New Object() {Session, SezUzivatele}, Me.EzopSezUzivateleOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezUzivateleOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result of the finished call and any error it carries
            ' are discarded here.
            If (Not (Me.EzopSezUzivateleCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes InvokeCompletedEventArgs to this callback, so the cast
                ' holds. A failed call arrives as invokeArgs.Error rather than as a thrown
                ' exception.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The callback is posted through the asynchronous operation created when the call
                ' started. The event is therefore raised on the synchronization context that was
                ' current then, for example the UI thread.
                RaiseEvent EzopSezUzivateleCompleted(Me, New EzopSezUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The signature matches EzopSezUzivatele, but the action URI and the name given to Invoke
        ''' differ, so the two methods reach different operations on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezUzivatele2", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUzivatele2(ByVal Session As CEzopSession, ByRef SezUzivatele As System.Data.DataSet) As cResult
            ' The name string selects this method's SOAP metadata. If it were left as
            ' "EzopSezUzivatele", the request would go out as that other operation.
            Dim results() As Object = Me.Invoke("EzopSezUzivatele2", New Object() {Session, SezUzivatele})
            ' The DataSet passed in is replaced, not filled. Other references to the old DataSet
            ' still see the old data after the call.
            SezUzivatele = CType(results(1),System.Data.DataSet)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState. The list returned by the service is available only
        ''' in the args of EzopSezUzivatele2Completed.
        ''' </summary>
        Public Overloads Sub EzopSezUzivatele2Async(ByVal Session As CEzopSession, ByVal SezUzivatele As System.Data.DataSet)
            Me.EzopSezUzivatele2Async(Session, SezUzivatele, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts EzopSezUzivatele2 without waiting. The DataSet given here is only sent, and the
        ''' caller's variable is never reassigned.
        ''' </summary>
        Public Overloads Sub EzopSezUzivatele2Async(ByVal Session As CEzopSession, ByVal SezUzivatele As System.Data.DataSet, ByVal userState As Object)
            ' Creates the callback for this operation on its first use and reuses it afterwards.
            If (Me.EzopSezUzivatele2OperationCompleted Is Nothing) Then
                Me.EzopSezUzivatele2OperationCompleted = AddressOf Me.OnEzopSezUzivatele2OperationCompleted
            End If
            ' The operation name must equal the one passed to Invoke in EzopSezUzivatele2, or the
            ' async call reaches a different operation than the synchronous one.
            Me.InvokeAsync("EzopSezUzivatele2", New Object() {Session, SezUzivatele}, Me.EzopSezUzivatele2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopSezUzivatele2Completed once for each finished call that
        ''' EzopSezUzivatele2Async started.
        ''' </summary>
        Private Sub OnEzopSezUzivatele2OperationCompleted(ByVal arg As Object)
            ' The hidden event field is Nothing when no handler is attached. In that case the
            ' call's outcome is dropped.
            If (Not (Me.EzopSezUzivatele2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array passed on holds the cResult at index 0 and the DataSet at index 1, the
                ' same layout the synchronous method reads.
                RaiseEvent EzopSezUzivatele2Completed(Me, New EzopSezUzivatele2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Attribute values follow the same pattern as the other operations. Only the operation
        ''' name in the action URI differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezSpisovyUzel", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezSpisovyUzel(ByVal Session As CEzopSession, ByRef SezSpisovyUzel As System.Data.DataSet) As cResult
            ' Because the parameter is ByRef, the caller's current SezSpisovyUzel goes out in the
            ' request. Passing Nothing sends no list.
            Dim results() As Object = Me.Invoke("EzopSezSpisovyUzel", New Object() {Session, SezSpisovyUzel})
            ' The caller's variable is replaced by the DataSet read from the response.
            ' Deserialization builds that DataSet as a new object.
            SezSpisovyUzel = CType(results(1),System.Data.DataSet)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState, like the other two-argument overloads.
        ''' </summary>
        Public Overloads Sub EzopSezSpisovyUzelAsync(ByVal Session As CEzopSession, ByVal SezSpisovyUzel As System.Data.DataSet)
            Me.EzopSezSpisovyUzelAsync(Session, SezSpisovyUzel, Nothing)
        End Sub
        
        Public Overloads Sub EzopSezSpisovyUzelAsync(ByVal Session As CEzopSession, ByVal SezSpisovyUzel As System.Data.DataSet, ByVal userState As Object)
            ' Cached per operation, so each operation keeps its own callback and raises only its
            ' own completion event.
            If (Me.EzopSezSpisovyUzelOperationCompleted Is Nothing) Then
                ' AddressOf captures this instance, so the completion is reported on the proxy
                ' that started the call.
                Me.EzopSezSpisovyUzelOperationCompleted = AddressOf Me.OnEzopSezSpisovyUzelOperationCompleted
            End If
            ' Returns at once. The outcome reaches the caller only through
            ' EzopSezSpisovyUzelCompleted.
            Me.InvokeAsync("EzopSezSpisovyUzel", New Object() {Session, SezSpisovyUzel}, Me.EzopSezSpisovyUzelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion callback for EzopSezSpisovyUzelAsync calls. It does nothing
        ''' unless a handler is attached.
        ''' </summary>
        Private Sub OnEzopSezSpisovyUzelOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezSpisovyUzelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the cResult and the returned DataSet, in the same order the
                ' synchronous EzopSezSpisovyUzel reads them.
                RaiseEvent EzopSezSpisovyUzelCompleted(Me, New EzopSezSpisovyUzelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same exchange shape as EzopSezSpisovyUzel. A string-based counterpart,
        ''' EzopSezZpusobDoruceniXML, appears further down.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezZpusobDoruceni", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezZpusobDoruceni(ByVal Session As CEzopSession, ByRef SezZpusobDoruceni As System.Data.DataSet) As cResult
            ' The ByRef DataSet travels both ways. The caller's value is sent first, and the
            ' service's value comes back at index 1.
            Dim results() As Object = Me.Invoke("EzopSezZpusobDoruceni", New Object() {Session, SezZpusobDoruceni})
            ' If Invoke throws, this line is never reached and the caller's SezZpusobDoruceni
            ' stays unchanged.
            SezZpusobDoruceni = CType(results(1),System.Data.DataSet)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EzopSezZpusobDoruceniAsync(ByVal Session As CEzopSession, ByVal SezZpusobDoruceni As System.Data.DataSet)
            Me.EzopSezZpusobDoruceniAsync(Session, SezZpusobDoruceni, Nothing)
        End Sub
        
        ''' <summary>
        ''' The DataSet here is ByVal. The returned list is read from the args of
        ''' EzopSezZpusobDoruceniCompleted.
        ''' </summary>
        Public Overloads Sub EzopSezZpusobDoruceniAsync(ByVal Session As CEzopSession, ByVal SezZpusobDoruceni As System.Data.DataSet, ByVal userState As Object)
            If (Me.EzopSezZpusobDoruceniOperationCompleted Is Nothing) Then
                Me.EzopSezZpusobDoruceniOperationCompleted = AddressOf Me.OnEzopSezZpusobDoruceniOperationCompleted
            End If
            ' The base class keys the pending call by userState, which CancelAsync uses to find
            ' the call to cancel.
            Me.InvokeAsync("EzopSezZpusobDoruceni", New Object() {Session, SezZpusobDoruceni}, Me.EzopSezZpusobDoruceniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopSezZpusobDoruceniCompleted when a handler is attached. Otherwise the finished
        ''' call is ignored.
        ''' </summary>
        Private Sub OnEzopSezZpusobDoruceniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezZpusobDoruceniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezZpusobDoruceniCompleted(Me, New EzopSezZpusobDoruceniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Instead of a DataSet, the ByRef value here is a String. The proxy does not parse it, and
        ''' the caller receives the text exactly as deserialized.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezUzivateleXML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUzivateleXML(ByVal Session As CEzopSession, ByRef SezUzivateleXML As String) As cResult
            ' The caller's current string is sent as the SezUzivateleXML element of the request.
            Dim results() As Object = Me.Invoke("EzopSezUzivateleXML", New Object() {Session, SezUzivateleXML})
            ' If results(1) is Nothing, CType leaves it Nothing, so the caller's string becomes
            ' Nothing rather than an empty string.
            SezUzivateleXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState. The returned string is available only in the
        ''' completion event args.
        ''' </summary>
        Public Overloads Sub EzopSezUzivateleXMLAsync(ByVal Session As CEzopSession, ByVal SezUzivateleXML As String)
            Me.EzopSezUzivateleXMLAsync(Session, SezUzivateleXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' The string parameter is ByVal, so the caller's variable is never updated by the async
        ''' form.
        ''' </summary>
        Public Overloads Sub EzopSezUzivateleXMLAsync(ByVal Session As CEzopSession, ByVal SezUzivateleXML As String, ByVal userState As Object)
            If (Me.EzopSezUzivateleXMLOperationCompleted Is Nothing) Then
                Me.EzopSezUzivateleXMLOperationCompleted = AddressOf Me.OnEzopSezUzivateleXMLOperationCompleted
            End If
            Me.InvokeAsync("EzopSezUzivateleXML", New Object() {Session, SezUzivateleXML}, Me.EzopSezUzivateleXMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion callback for EzopSezUzivateleXMLAsync. It builds the args only when a
        ''' handler exists.
        ''' </summary>
        Private Sub OnEzopSezUzivateleXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezUzivateleXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezUzivateleXMLCompleted(Me, New EzopSezUzivateleXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The ByRef parameter is named SezUzivateleXML, the same as in EzopSezUzivateleXML. In
        ''' Wrapped style that name becomes the element name, so both requests use the same element
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezUzivatele2XML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUzivatele2XML(ByVal Session As CEzopSession, ByRef SezUzivateleXML As String) As cResult
            ' Only the name string and the action URI set this call apart from
            ' EzopSezUzivateleXML.
            Dim results() As Object = Me.Invoke("EzopSezUzivatele2XML", New Object() {Session, SezUzivateleXML})
            ' Index 1 is the string returned by the service, and it overwrites the value the
            ' caller passed in.
            SezUzivateleXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopSezUzivatele2XMLAsync(ByVal Session As CEzopSession, ByVal SezUzivateleXML As String)
            Me.EzopSezUzivatele2XMLAsync(Session, SezUzivateleXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached callback, so its completions never raise the
        ''' EzopSezUzivateleXMLCompleted event.
        ''' </summary>
        Public Overloads Sub EzopSezUzivatele2XMLAsync(ByVal Session As CEzopSession, ByVal SezUzivateleXML As String, ByVal userState As Object)
            If (Me.EzopSezUzivatele2XMLOperationCompleted Is Nothing) Then
                Me.EzopSezUzivatele2XMLOperationCompleted = AddressOf Me.OnEzopSezUzivatele2XMLOperationCompleted
            End If
            Me.InvokeAsync("EzopSezUzivatele2XML", New Object() {Session, SezUzivateleXML}, Me.EzopSezUzivatele2XMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopSezUzivatele2XMLCompleted for finished calls of this operation only.
        ''' </summary>
        Private Sub OnEzopSezUzivatele2XMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezUzivatele2XMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezUzivatele2XMLCompleted(Me, New EzopSezUzivatele2XMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The third string variant, with the same parameter list. Again only the operation name
        ''' separates it from the other two.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezUzivatele3XML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUzivatele3XML(ByVal Session As CEzopSession, ByRef SezUzivateleXML As String) As cResult
            ' Element order in the request follows the array: Session first, then SezUzivateleXML.
            Dim results() As Object = Me.Invoke("EzopSezUzivatele3XML", New Object() {Session, SezUzivateleXML})
            ' The caller's string is replaced by the value from the response. If the response has
            ' none, it becomes Nothing.
            SezUzivateleXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopSezUzivatele3XMLAsync(ByVal Session As CEzopSession, ByVal SezUzivateleXML As String)
            Me.EzopSezUzivatele3XMLAsync(Session, SezUzivateleXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns. The returned string is read from
        ''' EzopSezUzivatele3XMLCompleted args.
        ''' </summary>
        Public Overloads Sub EzopSezUzivatele3XMLAsync(ByVal Session As CEzopSession, ByVal SezUzivateleXML As String, ByVal userState As Object)
            If (Me.EzopSezUzivatele3XMLOperationCompleted Is Nothing) Then
                Me.EzopSezUzivatele3XMLOperationCompleted = AddressOf Me.OnEzopSezUzivatele3XMLOperationCompleted
            End If
            Me.InvokeAsync("EzopSezUzivatele3XML", New Object() {Session, SezUzivateleXML}, Me.EzopSezUzivatele3XMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion callback for EzopSezUzivatele3XMLAsync.
        ''' </summary>
        Private Sub OnEzopSezUzivatele3XMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezUzivatele3XMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezUzivatele3XMLCompleted(Me, New EzopSezUzivatele3XMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Besides Session and the ByRef string, this operation sends OsobniCislo. The three are
        ''' written in signature order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZiskejUzivatele3XML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZiskejUzivatele3XML(ByVal Session As CEzopSession, ByVal OsobniCislo As String, ByRef SezUzivateleXML As String) As cResult
            ' OsobniCislo is ByVal and never comes back in the results, so the XML list is still
            ' at index 1, not 2.
            Dim results() As Object = Me.Invoke("EzopZiskejUzivatele3XML", New Object() {Session, OsobniCislo, SezUzivateleXML})
            ' The caller's string is overwritten with the response value, even if the caller
            ' passed something in.
            SezUzivateleXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The async form keeps the same three inputs in the same order, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EzopZiskejUzivatele3XMLAsync(ByVal Session As CEzopSession, ByVal OsobniCislo As String, ByVal SezUzivateleXML As String)
            Me.EzopZiskejUzivatele3XMLAsync(Session, OsobniCislo, SezUzivateleXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' All three values are ByVal here, and the returned string reaches the caller only through
        ''' the completion event.
        ''' </summary>
        Public Overloads Sub EzopZiskejUzivatele3XMLAsync(ByVal Session As CEzopSession, ByVal OsobniCislo As String, ByVal SezUzivateleXML As String, ByVal userState As Object)
            If (Me.EzopZiskejUzivatele3XMLOperationCompleted Is Nothing) Then
                Me.EzopZiskejUzivatele3XMLOperationCompleted = AddressOf Me.OnEzopZiskejUzivatele3XMLOperationCompleted
            End If
            ' The array order must match the synchronous signature. Swapping OsobniCislo and
            ' SezUzivateleXML would put each value in the other's request element.
            Me.InvokeAsync("EzopZiskejUzivatele3XML", New Object() {Session, OsobniCislo, SezUzivateleXML}, Me.EzopZiskejUzivatele3XMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopZiskejUzivatele3XMLCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnEzopZiskejUzivatele3XMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZiskejUzivatele3XMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZiskejUzivatele3XMLCompleted(Me, New EzopZiskejUzivatele3XMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The ByRef parameter name starts in lower case. It is written as an XML element name, and
        ''' XML names are case-sensitive, so its case is part of the request format.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezPostovniSluzby", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezPostovniSluzby(ByVal Session As CEzopSession, ByRef sezPostovniSluzby As System.Data.DataSet) As cResult
            ' The caller's sezPostovniSluzby goes out in the request, and the service's version
            ' returns at index 1.
            Dim results() As Object = Me.Invoke("EzopSezPostovniSluzby", New Object() {Session, sezPostovniSluzby})
            ' This replaces the caller's DataSet reference. The old object is left untouched.
            sezPostovniSluzby = CType(results(1),System.Data.DataSet)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EzopSezPostovniSluzbyAsync(ByVal Session As CEzopSession, ByVal sezPostovniSluzby As System.Data.DataSet)
            Me.EzopSezPostovniSluzbyAsync(Session, sezPostovniSluzby, Nothing)
        End Sub
        
        ''' <summary>
        ''' The DataSet is ByVal. The returned list comes only in the EzopSezPostovniSluzbyCompleted
        ''' args.
        ''' </summary>
        Public Overloads Sub EzopSezPostovniSluzbyAsync(ByVal Session As CEzopSession, ByVal sezPostovniSluzby As System.Data.DataSet, ByVal userState As Object)
            If (Me.EzopSezPostovniSluzbyOperationCompleted Is Nothing) Then
                Me.EzopSezPostovniSluzbyOperationCompleted = AddressOf Me.OnEzopSezPostovniSluzbyOperationCompleted
            End If
            Me.InvokeAsync("EzopSezPostovniSluzby", New Object() {Session, sezPostovniSluzby}, Me.EzopSezPostovniSluzbyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion callback for EzopSezPostovniSluzbyAsync calls.
        ''' </summary>
        Private Sub OnEzopSezPostovniSluzbyOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezPostovniSluzbyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezPostovniSluzbyCompleted(Me, New EzopSezPostovniSluzbyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The string counterpart of EzopSezPostovniSluzby. Its ByRef parameter name starts in
        ''' upper case, unlike the DataSet form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezPostovniSluzbyXML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezPostovniSluzbyXML(ByVal Session As CEzopSession, ByRef SezPostovniSluzbyXML As String) As cResult
            ' The string at index 1 replaces the caller's SezPostovniSluzbyXML. A DataSet is never
            ' returned here.
            Dim results() As Object = Me.Invoke("EzopSezPostovniSluzbyXML", New Object() {Session, SezPostovniSluzbyXML})
            ' If results(1) is Nothing, the caller's string becomes Nothing.
            SezPostovniSluzbyXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EzopSezPostovniSluzbyXMLAsync(ByVal Session As CEzopSession, ByVal SezPostovniSluzbyXML As String)
            Me.EzopSezPostovniSluzbyXMLAsync(Session, SezPostovniSluzbyXML, Nothing)
        End Sub
        
        Public Overloads Sub EzopSezPostovniSluzbyXMLAsync(ByVal Session As CEzopSession, ByVal SezPostovniSluzbyXML As String, ByVal userState As Object)
            If (Me.EzopSezPostovniSluzbyXMLOperationCompleted Is Nothing) Then
                Me.EzopSezPostovniSluzbyXMLOperationCompleted = AddressOf Me.OnEzopSezPostovniSluzbyXMLOperationCompleted
            End If
            ' Returns immediately. Results, error and cancel state arrive through the cached
            ' callback.
            Me.InvokeAsync("EzopSezPostovniSluzbyXML", New Object() {Session, SezPostovniSluzbyXML}, Me.EzopSezPostovniSluzbyXMLOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezPostovniSluzbyXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezPostovniSluzbyXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezPostovniSluzbyXMLCompleted(Me, New EzopSezPostovniSluzbyXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same attribute pattern as the others. The action URI ends with EzopSezSpisovyUzelXML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezSpisovyUzelXML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezSpisovyUzelXML(ByVal Session As CEzopSession, ByRef SezSpisovyUzelXML As String) As cResult
            ' Returns the SpisovyUzel list as a string at index 1, replacing the value passed in.
            Dim results() As Object = Me.Invoke("EzopSezSpisovyUzelXML", New Object() {Session, SezSpisovyUzelXML})
            ' If Invoke throws, this line does not run and the caller's string keeps its earlier
            ' value.
            SezSpisovyUzelXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EzopSezSpisovyUzelXMLAsync(ByVal Session As CEzopSession, ByVal SezSpisovyUzelXML As String)
            Me.EzopSezSpisovyUzelXMLAsync(Session, SezSpisovyUzelXML, Nothing)
        End Sub
        
        Public Overloads Sub EzopSezSpisovyUzelXMLAsync(ByVal Session As CEzopSession, ByVal SezSpisovyUzelXML As String, ByVal userState As Object)
            If (Me.EzopSezSpisovyUzelXMLOperationCompleted Is Nothing) Then
                Me.EzopSezSpisovyUzelXMLOperationCompleted = AddressOf Me.OnEzopSezSpisovyUzelXMLOperationCompleted
            End If
            ' The name string must match the one in the synchronous EzopSezSpisovyUzelXML.
            Me.InvokeAsync("EzopSezSpisovyUzelXML", New Object() {Session, SezSpisovyUzelXML}, Me.EzopSezSpisovyUzelXMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopSezSpisovyUzelXMLCompleted for finished calls when a handler exists.
        ''' </summary>
        Private Sub OnEzopSezSpisovyUzelXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezSpisovyUzelXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezSpisovyUzelXMLCompleted(Me, New EzopSezSpisovyUzelXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The ByRef parameter sezUtvarXML starts in lower case, and that exact spelling is the
        ''' request element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezUtvarXML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUtvarXML(ByVal Session As CEzopSession, ByRef sezUtvarXML As String) As cResult
            ' The caller's sezUtvarXML is sent, and the service's string comes back at index 1.
            Dim results() As Object = Me.Invoke("EzopSezUtvarXML", New Object() {Session, sezUtvarXML})
            ' The caller's string is overwritten. Nothing in the response yields Nothing, not an
            ' empty string.
            sezUtvarXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Delegates with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EzopSezUtvarXMLAsync(ByVal Session As CEzopSession, ByVal sezUtvarXML As String)
            Me.EzopSezUtvarXMLAsync(Session, sezUtvarXML, Nothing)
        End Sub
        
        Public Overloads Sub EzopSezUtvarXMLAsync(ByVal Session As CEzopSession, ByVal sezUtvarXML As String, ByVal userState As Object)
            If (Me.EzopSezUtvarXMLOperationCompleted Is Nothing) Then
                Me.EzopSezUtvarXMLOperationCompleted = AddressOf Me.OnEzopSezUtvarXMLOperationCompleted
            End If
            ' Uses the callback cached for this operation alone, so completions raise only
            ' EzopSezUtvarXMLCompleted.
            Me.InvokeAsync("EzopSezUtvarXML", New Object() {Session, sezUtvarXML}, Me.EzopSezUtvarXMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion callback for EzopSezUtvarXMLAsync. Without a handler, the outcome is
        ''' dropped.
        ''' </summary>
        Private Sub OnEzopSezUtvarXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezUtvarXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezUtvarXMLCompleted(Me, New EzopSezUtvarXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The string counterpart of EzopSezZpusobDoruceni. It uses the same namespace and the same
        ''' Wrapped literal style.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezZpusobDoruceniXML", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezZpusobDoruceniXML(ByVal Session As CEzopSession, ByRef SezZpusobDoruceniXML As String) As cResult
            ' The returned XML string replaces the value passed in. The sent value goes out as the
            ' request element SezZpusobDoruceniXML.
            Dim results() As Object = Me.Invoke("EzopSezZpusobDoruceniXML", New Object() {Session, SezZpusobDoruceniXML})
            ' If Invoke throws on a fault, this assignment is skipped and the caller's string
            ' keeps its value.
            SezZpusobDoruceniXML = CType(results(1),String)
            ' Index 0 holds the cResult whether or not the service filled the ByRef string.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The string is ByVal here, so the caller's variable is never reassigned by the async
        ''' form.
        ''' </summary>
        Public Overloads Sub EzopSezZpusobDoruceniXMLAsync(ByVal Session As CEzopSession, ByVal SezZpusobDoruceniXML As String)
            ' Passes Nothing as userState, like the other two-argument overloads.
            Me.EzopSezZpusobDoruceniXMLAsync(Session, SezZpusobDoruceniXML, Nothing)
        End Sub
        
    End Class
    
End Namespace
