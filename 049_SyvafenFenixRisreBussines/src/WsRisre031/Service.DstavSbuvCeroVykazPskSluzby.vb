' Five SOAP client proxies, one class per remote operation, each derived from
' SoapHttpClientProtocol, pointing at its own endpoint and exchanging a single EnvelopeType
' message in each direction. Each class offers three ways to make its one call: a blocking method
' that overwrites the caller's envelope with the reply, a Begin/End pair built on IAsyncResult,
' and an event-based Async method whose result arrives through a Completed event. Per-instance
' state is limited to the endpoint Url set in the constructor and a lazily created completion
' delegate that routes base-class async results into that event. The five classes differ only in
' operation name, endpoint, binding namespace and event types, so a change to one usually needs
' the same change in the others.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031

    ''' <summary>
    ''' The XmlInclude entries make these four types known to the XML serializer, so instances of
    ''' them can be written and read where the envelope schema declares a more general type.
    ''' DesignerCategory "code" opens the class in the code editor rather than a designer, and
    ''' DebuggerStepThrough makes the debugger step over its members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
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
        ''' Cached delegate handed to InvokeAsync as the completion callback; it stays Nothing until
        ''' the first event-based call creates it, and that single instance is then reused for every
        ''' later call.
        ''' </summary>
        Private SI_B12_DSTAVRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Only sets the default endpoint; timeouts, credentials and proxy keep their base-class
        ''' defaults unless the caller changes them.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Default address; callers may assign Url after construction, and each call uses
            ' whatever value Url holds when it starts.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_DSTAV"
        End Sub

        ''' <summary>
        ''' Raised only for calls started through the Async overloads; the Begin/End pair and the
        ''' blocking method never trigger it.
        ''' </summary>
        Public Event SI_B12_DSTAVRqst_OUTSyncCompleted As SI_B12_DSTAVRqst_OUTSyncCompletedEventHandler

        ''' <summary>
        ''' Literal use with Bare parameter style puts the Envelope element directly into the SOAP
        ''' body without an operation wrapper element, and the first argument is sent as the
        ''' SOAPAction header value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B12_DSTAVRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Blocks until the reply arrives; a SOAP fault or transport error surfaces as an
            ' exception here, in which case the next line never runs and the caller's envelope
            ' keeps its original reference.
            Dim results() As Object = Me.Invoke("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope})
            ' Because Envelope is ByRef, the caller's variable is repointed at the deserialized
            ' reply; the request object passed in is no longer referenced through that variable
            ' afterwards.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        ''' <summary>
        ''' Starts the call without blocking; the returned IAsyncResult must be passed to the
        ''' matching End method on the same instance to obtain the reply or the error.
        ''' </summary>
        Public Function BeginSI_B12_DSTAVRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Blocks if the call is still running; a fault from the server is raised here rather than
        ''' in Begin.
        ''' </summary>
        Public Sub EndSI_B12_DSTAVRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        ''' <summary>
        ''' Passes Nothing as userState, so the started call cannot be told apart from another
        ''' pending call that also has no state, and CancelAsync(Nothing) is the only way to target
        ''' it.
        ''' </summary>
        Public Overloads Sub SI_B12_DSTAVRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B12_DSTAVRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        ''' <summary>
        ''' userState identifies this call: it comes back in the completion event and is the key
        ''' CancelAsync uses, so each concurrent call needs its own distinct object.
        ''' </summary>
        Public Overloads Sub SI_B12_DSTAVRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Lazy creation of the delegate means repeated calls do not allocate a new callback
            ' each time.
            If (Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B12_DSTAVRqst_OUTSyncOperationCompleted
            End If
            ' The base class captures the current synchronization context here, so the completion
            ' callback and the event below run on that context, for example the UI thread of a
            ' forms application.
            Me.InvokeAsync("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope}, Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Receives the base class's InvokeCompletedEventArgs as a plain Object, because
        ''' SendOrPostCallback takes an Object argument.
        ''' </summary>
        Private Sub OnSI_B12_DSTAVRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field so that, with no handler attached, no event
            ' arguments are built and the result is simply dropped.
            If (Not (Me.SI_B12_DSTAVRqst_OUTSyncCompletedEvent) Is Nothing) Then
                ' The cast cannot fail in practice because this method is only ever passed as the
                ' callback to InvokeAsync above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B12_DSTAVRqst_OUTSyncCompleted(Me, New SI_B12_DSTAVRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Shadows makes the base class's protected CancelAsync public; a cancelled call still
        ''' raises the Completed event, with Cancelled set to True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Same structure as the class above, but bound to a different operation, binding name and
    ''' binding namespace; the namespace it uses is the one also shared by the third and fifth
    ''' classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B27_SBUVData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B27_SBUVData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Holds the completion delegate for this service's event-based calls, created on first use
        ''' and reused afterwards.
        ''' </summary>
        Private SI_B27_SBUVData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Default endpoint for this operation; reassign Url before calling to target another
            ' host.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_SBUV"
        End Sub

        ''' <summary>
        ''' Handlers receive the reply envelope, any error, the cancellation flag and the caller's
        ''' userState, all taken from the base class's completion arguments.
        ''' </summary>
        Public Event SI_B27_SBUVData_OUTSyncCompleted As SI_B27_SBUVData_OUTSyncCompletedEventHandler

        ''' <summary>
        ''' The request envelope element is serialized in the messaging namespace given by
        ''' XmlElement, while the SOAPAction header value is the first attribute argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B27_SBUVData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.Invoke("SI_B27_SBUVData_OUTSync", New Object() {Envelope})
            ' Replaces the caller's envelope with the server's reply; after a fault this line is
            ' skipped and the variable keeps its request object.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        ''' <summary>
        ''' Every Begin call must be paired with one call to the End method below to collect the
        ''' reply and any exception.
        ''' </summary>
        Public Function BeginSI_B27_SBUVData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B27_SBUVData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Rethrows any fault or transport error captured during the asynchronous call.
        ''' </summary>
        Public Sub EndSI_B27_SBUVData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        ''' <summary>
        ''' Convenience overload with no userState; starting a second one while the first is still
        ''' pending is rejected by the base class because the states would be identical.
        ''' </summary>
        Public Overloads Sub SI_B27_SBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B27_SBUVData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        ''' <summary>
        ''' userState travels unchanged to the Completed event and is the key CancelAsync uses to
        ''' find this call.
        ''' </summary>
        Public Overloads Sub SI_B27_SBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B27_SBUVData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B27_SBUVData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B27_SBUVData_OUTSyncOperationCompleted
            End If
            ' Returns at once; the result is delivered later through the cached delegate on the
            ' captured synchronization context.
            Me.InvokeAsync("SI_B27_SBUVData_OUTSync", New Object() {Envelope}, Me.SI_B27_SBUVData_OUTSyncOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the base-class completion data into this service's own event arguments and
        ''' raises the event only when a handler is attached.
        ''' </summary>
        Private Sub OnSI_B27_SBUVData_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B27_SBUVData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B27_SBUVData_OUTSyncCompleted(Me, New SI_B27_SBUVData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Public wrapper so callers can cancel a pending event-based call by the userState they
        ''' passed when starting it.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Third proxy with the same three calling patterns; only the operation name, endpoint, binding
    ''' name and event types differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B17_CERORqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B17_CERORqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B17_CERORqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Endpoint default for this operation; callers can reassign Url before each call.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_CERO"
        End Sub

        Public Event SI_B17_CERORqst_OUTSyncCompleted As SI_B17_CERORqst_OUTSyncCompletedEventHandler

        ''' <summary>
        ''' Bare literal binding: the envelope element itself forms the SOAP body, so its element
        ''' name and namespace must match what the server expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B17_CERORqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.Invoke("SI_B17_CERORqst_OUTSync", New Object() {Envelope})
            ' Overwrites the ByRef argument with the reply, so keep a separate reference if the
            ' request is needed afterwards.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B17_CERORqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B17_CERORqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes the asynchronous call started by the Begin method; calling it with an
        ''' IAsyncResult from another instance or operation fails.
        ''' </summary>
        Public Sub EndSI_B17_CERORqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B17_CERORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B17_CERORqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        ''' <summary>
        ''' Each concurrent call needs a distinct userState object, because the base class keys
        ''' pending calls and cancellation by it.
        ''' </summary>
        Public Overloads Sub SI_B17_CERORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B17_CERORqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B17_CERORqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B17_CERORqst_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B17_CERORqst_OUTSync", New Object() {Envelope}, Me.SI_B17_CERORqst_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B17_CERORqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The handler check reads the event's hidden backing field; with no subscribers the
            ' reply is discarded.
            If (Not (Me.SI_B17_CERORqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B17_CERORqst_OUTSyncCompleted(Me, New SI_B17_CERORqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancelling still raises the Completed event, with Cancelled True and no usable result.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Fourth proxy, sharing its binding namespace with the first class; its members follow the
    ''' same pattern as the classes above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B111_VYKAZRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/common"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B111_VYKAZRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B111_VYKAZRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Default endpoint; assign Url after construction to point this proxy at a different
            ' server.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_VYKAZ"
        End Sub

        Public Event SI_B111_VYKAZRqst_OUTSyncCompleted As SI_B111_VYKAZRqst_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B111_VYKAZRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Synchronous round trip: the envelope is serialized, posted, and the reply
            ' deserialized into the first element of the results array.
            Dim results() As Object = Me.Invoke("SI_B111_VYKAZRqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B111_VYKAZRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B111_VYKAZRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Must receive the IAsyncResult returned by the Begin method of this same instance; an
        ''' error from the call is thrown here.
        ''' </summary>
        Public Sub EndSI_B111_VYKAZRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B111_VYKAZRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B111_VYKAZRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B111_VYKAZRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B111_VYKAZRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B111_VYKAZRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B111_VYKAZRqst_OUTSyncOperationCompleted
            End If
            ' The completion callback fires once per call, whether it succeeds, fails or is
            ' cancelled.
            Me.InvokeAsync("SI_B111_VYKAZRqst_OUTSync", New Object() {Envelope}, Me.SI_B111_VYKAZRqst_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B111_VYKAZRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' With no event subscribers, the completion data, including any error, is silently
            ' dropped.
            If (Not (Me.SI_B111_VYKAZRqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B111_VYKAZRqst_OUTSyncCompleted(Me, New SI_B111_VYKAZRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Exposes the protected base method so pending event-based calls can be cancelled by
        ''' userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Fifth proxy, following the same pattern with its own operation name, endpoint, binding and
    ''' event types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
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

        Public Sub New()
            MyBase.New
            ' Default endpoint for this operation; Url may be changed before any call.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_PSK"
        End Sub

        Public Event SI_B110_PSKData_OUTSyncCompleted As SI_B110_PSKData_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B110_PSKData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.Invoke("SI_B110_PSKData_OUTSync", New Object() {Envelope})
            ' The reply replaces the caller's envelope; if the server returns a fault an exception
            ' is raised instead and the argument is left unchanged.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B110_PSKData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts a non-blocking call; asyncState comes back through the IAsyncResult and the
            ' callback fires once the reply or the error is available.
            Return Me.BeginInvoke("SI_B110_PSKData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B110_PSKData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B110_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B110_PSKData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        ''' <summary>
        ''' Reuses one cached delegate for all event-based calls on this instance; userState
        ''' separates concurrent calls and selects which one CancelAsync cancels.
        ''' </summary>
        Public Overloads Sub SI_B110_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B110_PSKData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B110_PSKData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B110_PSKData_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B110_PSKData_OUTSync", New Object() {Envelope}, Me.SI_B110_PSKData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B110_PSKData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Builds the event arguments only when a handler is attached, passing on the results
            ' array, error, cancellation flag and userState unchanged.
            If (Not (Me.SI_B110_PSKData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B110_PSKData_OUTSyncCompleted(Me, New SI_B110_PSKData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancels the pending call whose userState matches; the Completed event then reports
        ''' Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

End Namespace
