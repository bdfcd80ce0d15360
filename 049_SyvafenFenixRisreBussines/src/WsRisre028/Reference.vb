' Client proxies for four SOAP operations, one class per remote operation, each sending an
' EnvelopeType message as the whole SOAP body and getting an EnvelopeType back in its place. Each
' proxy offers three ways to call: a blocking call that overwrites the caller's ByRef envelope
' with the reply, a Begin/End pair built on IAsyncResult, and an event-based Async method whose
' result arrives through a completed event. On the event path, a SendOrPostCallback created on
' first use routes the framework's completion to a private handler, which wraps the outcome in the
' matching CompletedEventArgs class and raises the public event. Every reply is read from index 0
' of the result array, and the event args throw instead of returning it when the call failed or
' was cancelled.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre028
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B21_REZData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Partial Public Class SI_B21_REZData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the delegate that InvokeAsync calls on completion; it stays Nothing until the
        ''' first event-based call creates it, and that instance is reused for every later call on
        ''' this proxy.
        ''' </summary>
        Private SI_B21_REZData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor sets up the HTTP and SOAP plumbing before the endpoint is
            ' assigned.
            MyBase.New
            ' Sets a fixed default endpoint; callers can assign Url after construction to send
            ' requests elsewhere, because every Invoke variant reads Url when it sends.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ"
        End Sub
        
        '''<remarks/>
        Public Event SI_B21_REZData_OUTSyncCompleted As SI_B21_REZData_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B21_REZData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke serializes the argument array as the literal, bare SOAP body and blocks until
            ' the reply arrives or a SoapException or WebException is thrown; with one ByRef
            ' parameter, the returned array has a single element.
            Dim results() As Object = Me.Invoke("SI_B21_REZData_OUTSync", New Object() {Envelope})
            ' Replaces the caller's request envelope with the deserialized reply, so after a
            ' successful call the variable the caller passed points at the response, not at what
            ' was sent.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B21_REZData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking; the IAsyncResult must later be passed to
            ' EndSI_B21_REZData_OUTSync to collect the reply, and callback and asyncState are
            ' handed through unchanged.
            Return Me.BeginInvoke("SI_B21_REZData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B21_REZData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits if the call is still running and rethrows any fault or transport
            ' error from the request here, not in Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As in the blocking call, the reply comes back through the ByRef argument, because
            ' the Begin side had no way to return it.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B21_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Passing Nothing as userState means this call cannot be told apart from others when
            ' CancelAsync is used.
            Me.SI_B21_REZData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B21_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The completion delegate is created only once; a later call finds it set and reuses
            ' it.
            If (Me.SI_B21_REZData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B21_REZData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B21_REZData_OUTSyncOperationCompleted
            End If
            ' InvokeAsync returns at once; when the request ends, the stored callback runs with an
            ' InvokeCompletedEventArgs, posted through the synchronization context that was
            ' current when this line ran.
            Me.InvokeAsync("SI_B21_REZData_OUTSync", New Object() {Envelope}, Me.SI_B21_REZData_OUTSyncOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the framework's completion object and turns it into the typed event for this
        ''' operation.
        ''' </summary>
        Private Sub OnSI_B21_REZData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The hidden field behind the event is Nothing when no handler is attached; the result
            ' is then dropped without building event args.
            If (Not (Me.SI_B21_REZData_OUTSyncCompletedEvent) Is Nothing) Then
                ' The framework always supplies an InvokeCompletedEventArgs here, so the cast
                ' exposes Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, error, cancel flag and user state are copied into the typed args; the
                ' reply is not unpacked yet, so a failed call raises the event normally and throws
                ' only when a handler reads Envelope.
                RaiseEvent SI_B21_REZData_OUTSyncCompleted(Me, New SI_B21_REZData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base method only to forward to it; a pending event-based call whose
            ' userState matches is cancelled, and its completed event then reports Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B21_REZData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw result array from the completed call; it holds the reply envelope at index 0
        ''' when the call succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only the proxy's completion handler in this assembly builds these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, cancel flag and user state that
            ' RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array as given; it is unpacked only when Envelope is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws if the call failed or was cancelled, wrapping the original error, so the
                ' cast below never sees a missing result.
                Me.RaiseExceptionIfNecessary
                ' Index 0 matches the single ByRef parameter, the same slot the blocking and End
                ' methods read.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B24_REZAKTData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Partial Public Class SI_B24_REZAKTData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first event-based call and then reused, exactly as the callback field of
        ''' the first proxy.
        ''' </summary>
        Private SI_B24_REZAKTData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint for this operation; assigning Url after construction redirects
            ' every call style in this class.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ_AKT"
        End Sub
        
        '''<remarks/>
        Public Event SI_B24_REZAKTData_OUTSyncCompleted As SI_B24_REZAKTData_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B24_REZAKTData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Blocks until the server replies; SOAP faults and transport errors come back as
            ' exceptions instead of through the envelope.
            Dim results() As Object = Me.Invoke("SI_B24_REZAKTData_OUTSync", New Object() {Envelope})
            ' The caller's variable now holds the reply envelope in place of the request it sent.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B24_REZAKTData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins the request; pair each call with exactly one EndSI_B24_REZAKTData_OUTSync to
            ' get the result or the error.
            Return Me.BeginInvoke("SI_B24_REZAKTData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B24_REZAKTData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Waits for and collects the outcome of the Begin call; errors from the request come
            ' out here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply is written back through the ByRef parameter, as in the blocking variant.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B24_REZAKTData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Starts the call with no user state, so CancelAsync cannot single it out.
            Me.SI_B24_REZAKTData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B24_REZAKTData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Creates the completion delegate on first use only.
            If (Me.SI_B24_REZAKTData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B24_REZAKTData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B24_REZAKTData_OUTSyncOperationCompleted
            End If
            ' Returns immediately; the completion handler runs later via the stored callback on
            ' the caller's synchronization context.
            Me.InvokeAsync("SI_B24_REZAKTData_OUTSync", New Object() {Envelope}, Me.SI_B24_REZAKTData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B24_REZAKTData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached to the completed event.
            If (Not (Me.SI_B24_REZAKTData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event; reading Envelope in the handler throws if Error is set
                ' or Cancelled is true.
                RaiseEvent SI_B24_REZAKTData_OUTSyncCompleted(Me, New SI_B24_REZAKTData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending event-based call started with
            ' this userState.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B24_REZAKTData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result array from the finished call; only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored unchanged and unpacked lazily by the Envelope property.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Stops failed or cancelled calls here, before the result array is touched.
                Me.RaiseExceptionIfNecessary
                ' Returns the reply envelope from the single result slot.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B23_ROPData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/rop"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Partial Public Class SI_B23_ROPData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Lazily created completion callback for the event-based call, shared by all later calls
        ''' on this instance.
        ''' </summary>
        Private SI_B23_ROPData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint; Url can be reassigned before any call to change the target.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_ROP"
        End Sub
        
        '''<remarks/>
        Public Event SI_B23_ROPData_OUTSyncCompleted As SI_B23_ROPData_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B23_ROPData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Sends the envelope as the bare body and blocks for the reply.
            Dim results() As Object = Me.Invoke("SI_B23_ROPData_OUTSync", New Object() {Envelope})
            ' Overwrites the caller's envelope variable with the response.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B23_ROPData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking start; the matching End method returns the reply and surfaces any
            ' error.
            Return Me.BeginInvoke("SI_B23_ROPData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B23_ROPData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The response replaces the argument passed ByRef.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B23_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B23_ROPData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B23_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Only the first event-based call allocates the callback delegate.
            If (Me.SI_B23_ROPData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B23_ROPData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B23_ROPData_OUTSyncOperationCompleted
            End If
            ' Queues the request; completion arrives through the stored callback rather than as a
            ' return value.
            Me.InvokeAsync("SI_B23_ROPData_OUTSync", New Object() {Envelope}, Me.SI_B23_ROPData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B23_ROPData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' No handler attached means the completion is ignored.
            If (Not (Me.SI_B23_ROPData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome so a handler can check Error or Cancelled before reading
                ' Envelope.
                RaiseEvent SI_B23_ROPData_OUTSyncCompleted(Me, New SI_B23_ROPData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Plain forward to the base cancel, keyed on the user state given to the Async method.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B23_ROPData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array of the finished call, unpacked on demand.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' A failed or cancelled call throws here, so handlers should check Error and
                ' Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' Reads the reply from the first and only result slot.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B27_SBUVData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Partial Public Class SI_B27_SBUVData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback, created once on the first event-based call and reused afterwards.
        ''' </summary>
        Private SI_B27_SBUVData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Fixed default endpoint for this operation, open to change through Url.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_SBUV"
        End Sub
        
        '''<remarks/>
        Public Event SI_B27_SBUVData_OUTSyncCompleted As SI_B27_SBUVData_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B27_SBUVData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Blocking call; returns only after the reply is deserialized or an exception is
            ' thrown.
            Dim results() As Object = Me.Invoke("SI_B27_SBUVData_OUTSync", New Object() {Envelope})
            ' The reply takes the place of the request in the caller's variable.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B27_SBUVData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins the request; collect the result with EndSI_B27_SBUVData_OUTSync.
            Return Me.BeginInvoke("SI_B27_SBUVData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B27_SBUVData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Blocks until done if needed and rethrows any failure from the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The response is handed back through the ByRef argument.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B27_SBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Delegates with Nothing as the user state.
            Me.SI_B27_SBUVData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B27_SBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The callback is built the first time an event-based call is made.
            If (Me.SI_B27_SBUVData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B27_SBUVData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B27_SBUVData_OUTSyncOperationCompleted
            End If
            ' Starts the request and returns; the result is delivered by raising the completed
            ' event.
            Me.InvokeAsync("SI_B27_SBUVData_OUTSync", New Object() {Envelope}, Me.SI_B27_SBUVData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B27_SBUVData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The event's backing field is checked so args are built only when someone listens.
            If (Not (Me.SI_B27_SBUVData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the raw outcome; Envelope is unpacked only when read.
                RaiseEvent SI_B27_SBUVData_OUTSyncCompleted(Me, New SI_B27_SBUVData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending event-based call matching userState by forwarding to the base
            ' class.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SI_B27_SBUVData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Keeps the result array for lazy access by Envelope.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy or check is made here; validation happens when Envelope is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws for an errored or cancelled call, wrapping the original error.
                Me.RaiseExceptionIfNecessary
                ' Casts the single result to the reply envelope.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
End Namespace
