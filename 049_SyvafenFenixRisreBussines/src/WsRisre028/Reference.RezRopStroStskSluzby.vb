' Four SOAP client proxies, each paired with a completion-arguments class, send an EnvelopeType
' message to one remote operation and hand back the EnvelopeType reply. Every proxy offers three
' calling styles over SoapHttpClientProtocol. The first is a blocking call that overwrites the
' caller's envelope. The second is a Begin/End pair. The third is an event-based Async overload
' whose result arrives through a Completed event carrying the matching arguments class. The
' proxies share no state with one another; each keeps only its endpoint URL and a lazily created
' completion callback, and they differ only in operation name, binding and endpoint.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre028

    ''' <summary>
    ''' Client proxy for the SI_B15_REZData_OUTSync operation. The XmlInclude entries make the
    ''' XmlSerializer built for this proxy aware of IDType, IndikatorXmlType, CenaType and
    ''' IdentifikatorType, so instances of them can be written and read when they occur
    ''' polymorphically inside the envelope.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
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
        ''' Completion callback handed to InvokeAsync. It stays Nothing until the first event-based
        ''' call, and the same delegate is then reused for every later one.
        ''' </summary>
        Private SI_B15_REZData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Fixes the endpoint for this operation on each new instance. Assigning Url after
            ' construction redirects only that instance.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_REZ"
        End Sub

        ''' <summary>
        ''' Raised only for calls started through the Async overloads. Blocking calls and Begin/End
        ''' calls never fire it.
        ''' </summary>
        Public Event SI_B15_REZData_OUTSyncCompleted As SI_B15_REZData_OUTSyncCompletedEventHandler

        ''' <summary>
        ''' Literal use with Bare parameter style makes the Envelope element itself the SOAP body
        ''' content, with no operation wrapper, and the parameter's XmlElement attribute supplies
        ''' that element's namespace. The same SOAPAction string is used by all four operations
        ''' here, so the endpoint URL is what tells them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B15_REZData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke serializes the envelope, posts it and blocks for the reply. A SOAP fault
            ' surfaces as a SoapException and a transport failure as a WebException; in either
            ' case Envelope keeps the request object.
            Dim results() As Object = Me.Invoke("SI_B15_REZData_OUTSync", New Object() {Envelope})
            ' Because the method is a Sub with one ByRef parameter, results holds just that value.
            ' The reply replaces the caller's reference, so keep the request elsewhere if it is
            ' still needed afterwards.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B15_REZData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking. The returned IAsyncResult must later go to
            ' EndSI_B15_REZData_OUTSync on this instance to obtain the reply.
            Return Me.BeginInvoke("SI_B15_REZData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B15_REZData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits if the request is still running and rethrows any fault or transport
            ' error it produced.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B15_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Starts an event-based call with Nothing as its user state. The outcome is reported
            ' only through SI_B15_REZData_OUTSyncCompleted.
            Me.SI_B15_REZData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B15_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The delegate is created on first use only, so repeated Async calls share one
            ' callback instead of allocating a new one each time.
            If (Me.SI_B15_REZData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B15_REZData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B15_REZData_OUTSyncOperationCompleted
            End If
            ' InvokeAsync returns immediately. When the call ends, the base class runs the stored
            ' callback through the synchronization context captured here, so in a UI application
            ' the Completed event arrives on the calling thread. userState is the token that
            ' identifies this call for CancelAsync.
            Me.InvokeAsync("SI_B15_REZData_OUTSync", New Object() {Envelope}, Me.SI_B15_REZData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B15_REZData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Tests the event's implicit backing field. With no handler attached, the outcome,
            ' including any error, is dropped without notice.
            If (Not (Me.SI_B15_REZData_OUTSyncCompletedEvent) Is Nothing) Then
                ' InvokeAsync supplies InvokeCompletedEventArgs here, carrying the raw results
                ' array, the error, the cancellation flag and the user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B15_REZData_OUTSyncCompleted(Me, New SI_B15_REZData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Republishes the base class's protected cancellation as a public member. Pass the
        ''' userState given to the Async overload to stop that call; its Completed event then
        ''' reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Completion data for an event-based SI_B15_REZData_OUTSync call. It keeps the raw results
    ''' beside the error, cancellation and user state held by AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B15_REZData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw results from InvokeAsync, read only through Envelope after the error and
        ''' cancellation checks.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. Handlers should test Error and
                ' Cancelled before reading Envelope.
                Me.RaiseExceptionIfNecessary
                ' Element zero is the reply envelope, matching what the blocking call writes back
                ' through its ByRef parameter.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Proxy for SI_B14_ROPData_OUTSync under the rop binding namespace. Its members behave exactly
    ''' like their SI_B15_REZData_OUTSyncService counterparts, including the same XmlInclude
    ''' registrations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B14_ROPData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/rop"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B14_ROPData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B14_ROPData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Endpoint for this operation. Like the other proxies, it can be overridden per
            ' instance through Url.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_ROP"
        End Sub

        Public Event SI_B14_ROPData_OUTSyncCompleted As SI_B14_ROPData_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B14_ROPData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.Invoke("SI_B14_ROPData_OUTSync", New Object() {Envelope})
            ' The caller's variable is overwritten only when Invoke returns normally; an exception
            ' leaves the original request in place.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B14_ROPData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B14_ROPData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B14_ROPData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Must receive the IAsyncResult returned by BeginSI_B14_ROPData_OUTSync on this same
            ' instance.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B14_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B14_ROPData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B14_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B14_ROPData_OUTSyncOperationCompleted Is Nothing) Then
                ' Lazy one-time binding of the completion handler, shared by every later
                ' SI_B14_ROPData_OUTSyncAsync call on this instance.
                Me.SI_B14_ROPData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B14_ROPData_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B14_ROPData_OUTSync", New Object() {Envelope}, Me.SI_B14_ROPData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B14_ROPData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Returns silently when nothing subscribes to SI_B14_ROPData_OUTSyncCompleted, so
            ' failures of unobserved calls go unreported.
            If (Not (Me.SI_B14_ROPData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B14_ROPData_OUTSyncCompleted(Me, New SI_B14_ROPData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending SI_B14_ROPData_OUTSyncAsync call started with the matching
            ' userState.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Arguments for SI_B14_ROPData_OUTSyncCompleted. Envelope follows the same exception rules as
    ''' the other completion classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B14_ROPData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Rethrows the call's failure or cancellation before any result is touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Proxy for SI_B16_STRORqst_OUTSync. It shares the rop binding namespace with
    ''' SI_B14_ROPData_OUTSyncService but has its own binding name and endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B16_STRORqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/rop"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B16_STRORqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B16_STRORqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Per-instance default endpoint for this request operation.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_STRO"
        End Sub

        Public Event SI_B16_STRORqst_OUTSyncCompleted As SI_B16_STRORqst_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B16_STRORqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Blocking round trip for SI_B16_STRORqst_OUTSync; the reply then takes the place of
            ' the envelope passed in.
            Dim results() As Object = Me.Invoke("SI_B16_STRORqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B16_STRORqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B16_STRORqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B16_STRORqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Blocks until the matching BeginSI_B16_STRORqst_OUTSync call finishes and surfaces
            ' any error it raised.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B16_STRORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B16_STRORqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B16_STRORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B16_STRORqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B16_STRORqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B16_STRORqst_OUTSyncOperationCompleted
            End If
            ' Event-based start of SI_B16_STRORqst_OUTSync. Completion is marshalled through the
            ' context captured at this call.
            Me.InvokeAsync("SI_B16_STRORqst_OUTSync", New Object() {Envelope}, Me.SI_B16_STRORqst_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B16_STRORqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Skips building the arguments object entirely when no handler is subscribed.
            If (Not (Me.SI_B16_STRORqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B16_STRORqst_OUTSyncCompleted(Me, New SI_B16_STRORqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Arguments for SI_B16_STRORqst_OUTSyncCompleted, pairing the raw results with the base
    ''' completion state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B16_STRORqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws if the call failed or was cancelled, so Envelope is available only after
                ' a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Proxy for SI_B18_STSKRqst_OUTSync, bound under the same ps namespace as
    ''' SI_B15_REZData_OUTSyncService, with the same calling styles and serializer registrations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B18_STSKRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B18_STSKRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B18_STSKRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Default endpoint for SI_B18_STSKRqst_OUTSync; change Url on an instance to target a
            ' different host.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_STSK"
        End Sub

        Public Event SI_B18_STSKRqst_OUTSyncCompleted As SI_B18_STSKRqst_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B18_STSKRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Sends the envelope and waits. Faults propagate as exceptions, and the ByRef
            ' parameter is not updated when one is raised.
            Dim results() As Object = Me.Invoke("SI_B18_STSKRqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B18_STSKRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B18_STSKRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B18_STSKRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Completes the asynchronous pattern started by BeginSI_B18_STSKRqst_OUTSync and
            ' writes the reply into Envelope.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B18_STSKRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B18_STSKRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B18_STSKRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B18_STSKRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B18_STSKRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B18_STSKRqst_OUTSyncOperationCompleted
            End If
            ' Hands the envelope, the shared completion callback and the caller's userState to the
            ' base class, then returns at once.
            Me.InvokeAsync("SI_B18_STSKRqst_OUTSync", New Object() {Envelope}, Me.SI_B18_STSKRqst_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B18_STSKRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Raises SI_B18_STSKRqst_OUTSyncCompleted only when at least one handler is attached.
            If (Not (Me.SI_B18_STSKRqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B18_STSKRqst_OUTSyncCompleted(Me, New SI_B18_STSKRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Public entry point to the base class's cancellation, keyed by the userState of an
        ''' earlier SI_B18_STSKRqst_OUTSyncAsync call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Arguments for SI_B18_STSKRqst_OUTSyncCompleted, holding the results array alongside error,
    ''' cancellation and user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B18_STSKRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Error and cancellation checks come before the cast, so a failed call never
                ' yields a partial envelope.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

End Namespace
