Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031
    
    ''' <summary>
    ''' Client for the DPSK data operation. The XmlInclude list registers these types with the
    ''' serializer, so their values can appear in the envelope wherever a base type is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B26_DPSKData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B26_DPSKData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback, built on the first asynchronous call and reused for all later ones.
        ''' </summary>
        Private SI_B26_DPSKData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each instance gets its own base protocol state, such as timeout, credentials and its
        ''' table of pending async calls, before the endpoint is assigned. Proxies therefore share
        ''' no settings.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Default endpoint. Set Url after construction to send this proxy elsewhere.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_DPSK"
        End Sub
        
        ''' <summary>
        ''' Only the completion path of the Async overloads raises this event; the blocking call and
        ''' the Begin/End pair never do. Handlers run on the synchronization context captured when
        ''' InvokeAsync started, for example a UI thread.
        ''' </summary>
        Public Event SI_B26_DPSKData_OUTSyncCompleted As SI_B26_DPSKData_OUTSyncCompletedEventHandler
        
        ''' <summary>
        ''' Bare style makes the Envelope itself the SOAP body element with no operation wrapper.
        ''' The SOAP action string is the same for all four operations here, so it does not tell
        ''' them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B26_DPSKData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Blocking call. A SOAP fault or transport failure surfaces as an exception, and
            ' Envelope is then left holding the request.
            Dim results() As Object = Me.Invoke("SI_B26_DPSKData_OUTSync", New Object() {Envelope})
            ' Through ByRef the response replaces the caller's request reference, so keep a
            ' separate reference if the request is still needed afterwards.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        ''' <summary>
        ''' The response is only available by passing the returned IAsyncResult to
        ''' EndSI_B26_DPSKData_OUTSync.
        ''' </summary>
        Public Function BeginSI_B26_DPSKData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Envelope is sent unchanged and is not updated by this call. The callback, if given,
            ' runs once the response or failure arrives, and asyncState is handed back through the
            ' IAsyncResult's AsyncState.
            Return Me.BeginInvoke("SI_B26_DPSKData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass the IAsyncResult returned by BeginSI_B26_DPSKData_OUTSync on this same proxy. If
        ''' the call is still running, this waits for it before returning the response through
        ''' Envelope.
        ''' </summary>
        Public Sub EndSI_B26_DPSKData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' A failed call raises its exception here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' results(0) holds the deserialized body element and is cast back to EnvelopeType, the
            ' same way the blocking call does.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Overloads Sub SI_B26_DPSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Passes Nothing as userState. CancelAsync therefore cannot single out this call, and
            ' overlapping calls made through this overload share the same key.
            Me.SI_B26_DPSKData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back in the completed event's arguments and is the key CancelAsync uses
        ''' to find this call.
        ''' </summary>
        Public Overloads Sub SI_B26_DPSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The completion delegate is created once and cached. If two threads race here, each
            ' stores an equivalent delegate to the same method, so either value works.
            If (Me.SI_B26_DPSKData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B26_DPSKData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B26_DPSKData_OUTSyncOperationCompleted
            End If
            ' The base class starts the request and later posts the cached delegate through the
            ' synchronization context captured here, which is where the completed event ends up
            ' running.
            Me.InvokeAsync("SI_B26_DPSKData_OUTSync", New Object() {Envelope}, Me.SI_B26_DPSKData_OUTSyncOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes. With no handler attached, the result and any error are
        ''' dropped without notice.
        ''' </summary>
        Private Sub OnSI_B26_DPSKData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' SI_B26_DPSKData_OUTSyncCompletedEvent is the backing delegate field that VB declares
            ' for the event. Nothing means no handler is attached, so the typed arguments are
            ' never built.
            If (Not (Me.SI_B26_DPSKData_OUTSyncCompletedEvent) Is Nothing) Then
                ' The base class hands InvokeCompletedEventArgs to this delegate as its state
                ' object, so the cast holds for every completion routed through the cached
                ' delegate.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments carry the response, the error and the cancel flag, so handlers
                ' should check Error and Cancelled before reading the result.
                RaiseEvent SI_B26_DPSKData_OUTSyncCompleted(Me, New SI_B26_DPSKData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Public Shadows widens the base's protected CancelAsync, so callers can cancel a pending
        ''' call by its userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The base class looks up the pending call by userState and aborts its request. Its
            ' completion then reports Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape and rules as the DPSK client, bound to the REZ operation and its own endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B15_REZData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B15_REZData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for the REZ Async overloads, created on first use exactly as
        ''' in the DPSK client.
        ''' </summary>
        Private SI_B15_REZData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' Default REZ endpoint, which differs from the other three clients' endpoints. Each
            ' instance may override it through Url.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_REZ"
        End Sub
        
        ''' <summary>
        ''' Raised only through the Async overloads below, on the synchronization context captured
        ''' when the call began.
        ''' </summary>
        Public Event SI_B15_REZData_OUTSyncCompleted As SI_B15_REZData_OUTSyncCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B15_REZData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The name given to Invoke must match this method's own name, because the base class
            ' finds the SOAP mapping by looking the proxy method up by that name. Renaming one
            ' without the other breaks the call.
            Dim results() As Object = Me.Invoke("SI_B15_REZData_OUTSync", New Object() {Envelope})
            ' As in the DPSK client, ByRef replaces the caller's request reference with the
            ' response.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Function BeginSI_B15_REZData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request goes out unchanged. The response can only be read by passing the
            ' returned IAsyncResult to EndSI_B15_REZData_OUTSync.
            Return Me.BeginInvoke("SI_B15_REZData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        Public Sub EndSI_B15_REZData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Waits if the call is still running and rethrows any fault or transport error that it
            ' produced.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Overloads Sub SI_B15_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' No userState is given, so CancelAsync cannot target this call on its own.
            Me.SI_B15_REZData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        Public Overloads Sub SI_B15_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Lazy, one-time creation of the completion delegate that all REZ async calls on this
            ' instance share.
            If (Me.SI_B15_REZData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B15_REZData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B15_REZData_OUTSyncOperationCompleted
            End If
            ' Uses the same operation name as the blocking call. The cached delegate later turns
            ' the untyped base result into the typed REZ event.
            Me.InvokeAsync("SI_B15_REZData_OUTSync", New Object() {Envelope}, Me.SI_B15_REZData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B15_REZData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Handlers are checked before any work is done, so with none attached the completion
            ' is silently ignored.
            If (Not (Me.SI_B15_REZData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged into the typed
                ' arguments, so handlers check Error and Cancelled first.
                RaiseEvent SI_B15_REZData_OUTSyncCompleted(Me, New SI_B15_REZData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Makes the base cancellation public for REZ calls, keyed by the userState given to
            ' the Async overload.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Inbox query client. Unlike the other three clients, its binding is declared in the common
    ''' namespace rather than ps.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B11_INBOXRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/common"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B11_INBOXRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for the inbox Async overloads, built on first use.
        ''' </summary>
        Private SI_B11_INBOXRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' Default inbox endpoint. Changing Url affects only this instance.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_INBOX"
        End Sub
        
        ''' <summary>
        ''' Raised only for calls started through SI_B11_INBOXRqst_OUTSyncAsync.
        ''' </summary>
        Public Event SI_B11_INBOXRqst_OUTSyncCompleted As SI_B11_INBOXRqst_OUTSyncCompletedEventHandler
        
        ''' <summary>
        ''' The Envelope element keeps the same messaging namespace as the other three operations,
        ''' even though this binding's namespace differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B11_INBOXRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The operation name string must stay equal to this method's name for the base class
            ' to resolve its SOAP mapping.
            Dim results() As Object = Me.Invoke("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope})
            ' The request reference held by the caller is overwritten with the inbox response.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Function BeginSI_B11_INBOXRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same asynchronous pattern as the other clients. The request is not modified, and the
            ' reply comes only from EndSI_B11_INBOXRqst_OUTSync.
            Return Me.BeginInvoke("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        Public Sub EndSI_B11_INBOXRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Blocks until completion if needed, then rethrows any failure from the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Overloads Sub SI_B11_INBOXRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Delegates with a Nothing userState, which leaves this call without a key that
            ' CancelAsync could use.
            Me.SI_B11_INBOXRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        Public Overloads Sub SI_B11_INBOXRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Creates the inbox completion delegate only on the first async call, then reuses it.
            If (Me.SI_B11_INBOXRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B11_INBOXRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B11_INBOXRqst_OUTSyncOperationCompleted
            End If
            ' The base class records the call under userState and later routes its completion
            ' through the cached delegate.
            Me.InvokeAsync("SI_B11_INBOXRqst_OUTSync", New Object() {Envelope}, Me.SI_B11_INBOXRqst_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B11_INBOXRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' With no handler on the inbox event, the completion is dropped and any error goes
            ' unseen.
            If (Not (Me.SI_B11_INBOXRqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments wrap the base results unchanged, including the error and
                ' cancel flag.
                RaiseEvent SI_B11_INBOXRqst_OUTSyncCompleted(Me, New SI_B11_INBOXRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Exposes cancellation of a pending inbox call by its userState.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape and rules as the DPSK client, for the DBUV operation and its own endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B28_DBUVData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B28_DBUVData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for the DBUV Async overloads, created lazily.
        ''' </summary>
        Private SI_B28_DBUVData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' Default DBUV endpoint. Set Url afterwards to target another host for this instance
            ' only.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_DBUV"
        End Sub
        
        ''' <summary>
        ''' Raised only from the DBUV async completion path, on the captured synchronization
        ''' context.
        ''' </summary>
        Public Event SI_B28_DBUVData_OUTSyncCompleted As SI_B28_DBUVData_OUTSyncCompletedEventHandler
        
        ''' <summary>
        ''' The literal, bare body style means the Envelope element itself is the SOAP body, as in
        ''' the other three clients.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B28_DBUVData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The operation name must match this method's name, or the base class cannot find the
            ' method's SOAP mapping.
            Dim results() As Object = Me.Invoke("SI_B28_DBUVData_OUTSync", New Object() {Envelope})
            ' The response replaces the caller's request reference through ByRef.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Function BeginSI_B28_DBUVData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The returned IAsyncResult is the only route to the reply, through
            ' EndSI_B28_DBUVData_OUTSync.
            Return Me.BeginInvoke("SI_B28_DBUVData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        Public Sub EndSI_B28_DBUVData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Waits for the call if it is still pending and rethrows any error it raised.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Overloads Sub SI_B28_DBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Uses Nothing as userState, so this call cannot be cancelled on its own.
            Me.SI_B28_DBUVData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        Public Overloads Sub SI_B28_DBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The DBUV completion delegate is built once per instance and shared by later calls.
            If (Me.SI_B28_DBUVData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B28_DBUVData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B28_DBUVData_OUTSyncOperationCompleted
            End If
            ' Starts the request. Completion comes back through the cached delegate on the
            ' captured context.
            Me.InvokeAsync("SI_B28_DBUVData_OUTSync", New Object() {Envelope}, Me.SI_B28_DBUVData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B28_DBUVData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when no handler is attached to the DBUV event.
            If (Not (Me.SI_B28_DBUVData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the base results, error, cancel flag and userState unchanged into the
                ' typed DBUV arguments.
                RaiseEvent SI_B28_DBUVData_OUTSyncCompleted(Me, New SI_B28_DBUVData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Public access to the base cancellation for DBUV calls, matched by userState.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
End Namespace
