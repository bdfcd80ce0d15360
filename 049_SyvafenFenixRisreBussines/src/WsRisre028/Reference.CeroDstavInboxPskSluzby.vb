' Four SOAP client proxies each send an EnvelopeType message to their own fixed HTTPS endpoint and
' receive an EnvelopeType reply through a single operation. Every client inherits
' SoapHttpClientProtocol, which serializes the envelope as the bare literal body element and
' deserializes the reply, so the classes hold no message logic of their own. Each operation can be
' called in three ways: a blocking call that overwrites the caller's envelope variable with the
' reply, a Begin/End pair over IAsyncResult, and an Async method whose completion is raised as an
' event carrying a matching CompletedEventArgs class. The clients share no state, and each
' instance keeps only its own cached completion callback.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre028
    
    ''' <summary>
    ''' The XmlInclude entries register IDType, IndikatorXmlType, CenaType and IdentifikatorType
    ''' with the serializer. Instances of these types can then be written and read wherever a base
    ''' type is declared inside the envelope. Removing one makes serialization of such a value fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B17_CERORqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B17_CERORqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback handed to InvokeAsync. It stays Nothing until the first event-based
        ''' call and is then reused for every later call on this instance.
        ''' </summary>
        Private SI_B17_CERORqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint for the B17 operation. Callers can assign Url after construction to
            ' target another address, and each invocation uses the value current at call time.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_CERO"
        End Sub
        
        '''<remarks/>
        Public Event SI_B17_CERORqst_OUTSyncCompleted As SI_B17_CERORqst_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B17_CERORqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke finds this method's SOAP attributes by this exact name string, so renaming
            ' the Sub without changing the string breaks the call. The single-element array
            ' carries the request envelope as the whole SOAP body because the parameter style is
            ' Bare.
            Dim results() As Object = Me.Invoke("SI_B17_CERORqst_OUTSync", New Object() {Envelope})
            ' Element 0 of the results holds the deserialized reply, which replaces the caller's
            ' variable through ByRef. A caller that still needs the request must keep its own
            ' reference first. A SOAP fault or transport failure is thrown by Invoke, so this line
            ' runs only on success.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B17_CERORqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking. The callback and asyncState travel in the
            ' returned IAsyncResult, which must later be passed to EndSI_B17_CERORqst_OUTSync.
            Return Me.BeginInvoke("SI_B17_CERORqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B17_CERORqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits for an unfinished request and rethrows any failure here rather than
            ' in the Begin method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with the blocking call, the reply comes back through the ByRef envelope argument
            ' rather than a return value.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B17_CERORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Passes Nothing as userState, so the completed event reports Nothing as UserState for
            ' calls started here.
            Me.SI_B17_CERORqst_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B17_CERORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Lazy creation keeps one delegate per instance instead of allocating a new one on
            ' every call.
            If (Me.SI_B17_CERORqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B17_CERORqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B17_CERORqst_OUTSyncOperationCompleted
            End If
            ' InvokeAsync returns at once. When the request ends, the cached callback is posted
            ' through the synchronization context captured here, so in a UI application handlers
            ' run on the thread that started the call. CancelAsync matches userState to pick out
            ' this call.
            Me.InvokeAsync("SI_B17_CERORqst_OUTSync", New Object() {Envelope}, Me.SI_B17_CERORqst_OUTSyncOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped completion data into the typed event arguments for subscribers.
        ''' </summary>
        Private Sub OnSI_B17_CERORqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The event's hidden backing field is Nothing when no handler is attached. In that
            ' case the results, including any error, are dropped.
            If (Not (Me.SI_B17_CERORqst_OUTSyncCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands this callback an InvokeCompletedEventArgs, so the cast holds
                ' here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across unchanged. The reply
                ' is not read yet, so an error surfaces only when a handler reads Envelope.
                RaiseEvent SI_B17_CERORqst_OUTSyncCompleted(Me, New SI_B17_CERORqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows republishes the base class's protected CancelAsync as public. The userState
            ' must be the same object that was passed to the Async call being cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B17_CERORqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw output of the finished call; element 0 is the reply envelope when the call
        ''' succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly, where the client's completion handler
        ''' builds it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, the cancel flag and the caller state that
            ' RaiseExceptionIfNecessary checks.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled. This way results(0) is only read
                ' after success.
                Me.RaiseExceptionIfNecessary
                ' The reply sits in element 0, matching the operation's single envelope parameter.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B12_DSTAVRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/common"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B12_DSTAVRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The same lazily created completion delegate as in the B17 client, owned by this separate
        ''' instance.
        ''' </summary>
        Private SI_B12_DSTAVRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default address of the DSTAV endpoint. This client's binding declares a different
            ' XML namespace from the B17 and B110 clients, so the classes are not interchangeable.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_DSTAV"
        End Sub
        
        '''<remarks/>
        Public Event SI_B12_DSTAVRqst_OUTSyncCompleted As SI_B12_DSTAVRqst_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B12_DSTAVRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The string must stay identical to the method name. Invoke sends the envelope as the
            ' bare body and blocks until the reply or a fault arrives.
            Dim results() As Object = Me.Invoke("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope})
            ' The reply overwrites the caller's envelope variable.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B12_DSTAVRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B12_DSTAVRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B12_DSTAVRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B12_DSTAVRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B12_DSTAVRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B12_DSTAVRqst_OUTSyncOperationCompleted
            End If
            ' Passing a distinct userState per call lets handlers tell concurrent DSTAV replies
            ' apart through the event's UserState.
            Me.InvokeAsync("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope}, Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B12_DSTAVRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' With no subscribers nothing is raised, so an event-based call made without a handler
            ' leaves its reply unread.
            If (Not (Me.SI_B12_DSTAVRqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B12_DSTAVRqst_OUTSyncCompleted(Me, New SI_B12_DSTAVRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B12_DSTAVRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Failure or cancellation throws here instead of returning a missing envelope.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B11_INBOXRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/common"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B11_INBOXRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private SI_B11_INBOXRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default INBOX endpoint. Changing Url affects only this instance.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_INBOX"
        End Sub
        
        '''<remarks/>
        Public Event SI_B11_INBOXRqst_OUTSyncCompleted As SI_B11_INBOXRqst_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B11_INBOXRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' On the synchronous path, request and reply share the one envelope parameter, and the
            ' response replaces the request after the call.
            Dim results() As Object = Me.Invoke("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B11_INBOXRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B11_INBOXRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Takes the IAsyncResult returned by BeginSI_B11_INBOXRqst_OUTSync. Its results array
            ' again holds the reply at index 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B11_INBOXRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B11_INBOXRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B11_INBOXRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B11_INBOXRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B11_INBOXRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B11_INBOXRqst_OUTSyncOperationCompleted
            End If
            ' A call started here completes only through the SI_B11_INBOXRqst_OUTSyncCompleted
            ' event, not through EndSI_B11_INBOXRqst_OUTSync.
            Me.InvokeAsync("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope}, Me.SI_B11_INBOXRqst_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B11_INBOXRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B11_INBOXRqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is Me, so one handler attached to several clients can tell which
                ' endpoint replied.
                RaiseEvent SI_B11_INBOXRqst_OUTSyncCompleted(Me, New SI_B11_INBOXRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only a pending event-based INBOX call started with this exact userState
            ' object.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B11_INBOXRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' The same failure and cancellation guard as in the other event argument classes,
                ' applied before index 0 is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B110_PSKData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B110_PSKData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private SI_B110_PSKData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default PSK endpoint, adjustable through Url like the other clients.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_PSK"
        End Sub
        
        '''<remarks/>
        Public Event SI_B110_PSKData_OUTSyncCompleted As SI_B110_PSKData_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B110_PSKData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke serializes the envelope under the messaging namespace declared on the
            ' parameter. Any of the types in the class's XmlInclude list may appear inside it.
            Dim results() As Object = Me.Invoke("SI_B110_PSKData_OUTSync", New Object() {Envelope})
            ' After success the caller's variable holds the PSK reply in place of the request.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B110_PSKData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin returns immediately, and errors from sending or from the reply surface only
            ' when EndSI_B110_PSKData_OUTSync is called.
            Return Me.BeginInvoke("SI_B110_PSKData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B110_PSKData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B110_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Forwards with Nothing as userState, so handlers cannot tell concurrent calls from
            ' this overload apart by UserState.
            Me.SI_B110_PSKData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B110_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B110_PSKData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B110_PSKData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B110_PSKData_OUTSyncOperationCompleted
            End If
            ' The cached callback is shared by all event-based PSK calls on this instance;
            ' userState is what distinguishes them.
            Me.InvokeAsync("SI_B110_PSKData_OUTSync", New Object() {Envelope}, Me.SI_B110_PSKData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B110_PSKData_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B110_PSKData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments keep the whole results array, but only index 0 is exposed,
                ' through Envelope.
                RaiseEvent SI_B110_PSKData_OUTSyncCompleted(Me, New SI_B110_PSKData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B110_PSKData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the results array reference as given for the Envelope property to read later.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' Reached only when the call neither failed nor was cancelled.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
End Namespace
