' Wraps two SOAP endpoints as client proxies. Each proxy has one operation that sends an
' EnvelopeType message and hands back the reply envelope. The operation can be called in three
' ways: blocking, a Begin/End pair, or the event-based Async form. In the event-based form, the
' Async overload caches a completion delegate and starts InvokeAsync. When the call finishes, the
' private handler wraps the framework's InvokeCompletedEventArgs in a typed args object and raises
' the completion event. The typed args expose the reply envelope only after rethrowing any error
' or cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre
    
    ''' <summary>
    ''' The binding name and namespace in the attribute must match the service description, because
    ''' SoapHttpClientProtocol uses them to shape the outgoing message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B11_INBOXRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/common")>  _
    Public Class SI_B11_INBOXRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion delegate. It is created on the first Async call and reused for
        ''' every later one, so each call does not allocate a new delegate.
        ''' </summary>
        Private SI_B11_INBOXRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Sets the default endpoint. Callers can assign Url afterwards to target another server
        ''' before making any call.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_INBOX"
        End Sub
        
        '''<remarks/>
        Public Event SI_B11_INBOXRqst_OUTSyncCompleted As SI_B11_INBOXRqst_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B11_INBOXRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The envelope is sent as the single bare body element, and results(0) is the
            ' deserialized reply. Because Envelope is ByRef, the caller's variable is overwritten
            ' with the reply. A SOAP fault from the service surfaces here as an exception.
            Dim results() As Object = Me.Invoke("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B11_INBOXRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Every Begin call must be paired with EndSI_B11_INBOXRqst_OUTSync using the returned
            ' IAsyncResult, because the reply is only obtained there.
            Return Me.BeginInvoke("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B11_INBOXRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits for the call to finish and rethrows any failure from the request.
            ' The cast below therefore runs only on success.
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
            ' The cached delegate is handed to InvokeAsync. The base class posts it back through
            ' the synchronization context captured when the call started, so the completion event
            ' normally runs on the caller's context.
            Me.InvokeAsync("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope}, Me.SI_B11_INBOXRqst_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B11_INBOXRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Tests the hidden backing field Visual Basic declares for the event. With no
            ' subscribers, the reply is dropped and no args object is built.
            If (Not (Me.SI_B11_INBOXRqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies results, error, cancellation flag and userState into the typed args. The
                ' handler can then match the call by the userState it passed in.
                RaiseEvent SI_B11_INBOXRqst_OUTSyncCompleted(Me, New SI_B11_INBOXRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call started with the same userState. The completion event still
            ' fires, with Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B11_INBOXRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw result array from the call. Element 0 holds the reply envelope.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly's proxy can create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws if the call failed or was cancelled: a failure surfaces wrapped in a
                ' TargetInvocationException, and a cancellation as an InvalidOperationException.
                ' Handlers should check Error and Cancelled before reading Envelope.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B16_STRORqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/rop")>  _
    Public Class SI_B16_STRORqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Same lazily cached completion delegate as the first proxy, kept separately for this
        ''' service.
        ''' </summary>
        Private SI_B16_STRORqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New()
            ' Default endpoint for this proxy. Its binding namespace above also differs from the
            ' first service's, so the two proxies are not interchangeable.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_STRO"
        End Sub
        
        '''<remarks/>
        Public Event SI_B16_STRORqst_OUTSyncCompleted As SI_B16_STRORqst_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B16_STRORqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Same request/reply exchange as the first proxy: the bare envelope goes out, and the
            ' caller's ByRef variable receives the reply.
            Dim results() As Object = Me.Invoke("SI_B16_STRORqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B16_STRORqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B16_STRORqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B16_STRORqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Reached only when EndInvoke did not throw, so results(0) holds a reply.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B16_STRORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B16_STRORqst_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B16_STRORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B16_STRORqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B16_STRORqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B16_STRORqst_OUTSyncOperationCompleted
            End If
            ' Starts the event-based call. Completion is routed to
            ' OnSI_B16_STRORqst_OUTSyncOperationCompleted, which raises the event only when a
            ' handler is attached.
            Me.InvokeAsync("SI_B16_STRORqst_OUTSync", New Object() {Envelope}, Me.SI_B16_STRORqst_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B16_STRORqst_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B16_STRORqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B16_STRORqst_OUTSyncCompleted(Me, New SI_B16_STRORqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B16_STRORqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' Read only after RaiseExceptionIfNecessary passes, so a failed or cancelled call
                ' never returns a partial envelope.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
    
End Namespace
