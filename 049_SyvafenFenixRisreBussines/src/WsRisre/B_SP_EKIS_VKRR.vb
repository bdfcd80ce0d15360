' Wraps five remote SOAP operations as client classes, one service class per operation, each
' paired with an event-arguments class that carries its asynchronous result. Every operation sends
' one EnvelopeType document and receives one back, in three forms: a blocking call that overwrites
' the caller's envelope in place, a Begin/End pair where End takes the IAsyncResult that Begin
' returned, and an event-based call whose completion is raised through the class's Completed
' event. Within a service class, the only state beyond the base protocol's settings is a callback
' delegate, created on first use, that routes event-based completions to the event. The service
' classes share no state with each other, and each constructor sets its own endpoint, which
' callers may overwrite through Url before invoking.
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre

    ''' <summary>
    ''' Client for the first operation; the binding attribute ties its method to a named SOAP
    ''' binding, and the base class supplies the HTTP transport, XML serialization and asynchronous
    ''' machinery that the methods below delegate to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B15_REZData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps")>  _
    Public Class SI_B15_REZData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Created on the first event-based call and reused after that, so later calls on this
        ''' instance post completion to the same delegate; it stays Nothing if only the blocking or
        ''' Begin/End forms are used.
        ''' </summary>
        Private SI_B15_REZData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New()
            ' Sets the default endpoint; assigning Url after construction redirects all three call
            ' forms, because each one reads the base class's Url when it is invoked.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_REZ"
        End Sub

        ''' <summary>
        ''' Raised only for calls started through the Async overloads; Begin/End callers get their
        ''' result from End instead.
        ''' </summary>
        Public Event SI_B15_REZData_OUTSyncCompleted As SI_B15_REZData_OUTSyncCompletedEventHandler

        ''' <summary>
        ''' Literal use with bare parameter style makes the envelope itself the SOAP body element
        ''' instead of wrapping it in an element named after the operation; the first argument is
        ''' the SOAPAction header value sent with the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B15_REZData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke looks the method up by this name string, so it must match the method's name;
            ' the response comes back as a one-element array because the envelope is the only
            ' returned part.
            Dim results() As Object = Me.Invoke("SI_B15_REZData_OUTSync", New Object() {Envelope})
            ' Replaces the caller's reference with the response envelope. A SOAP fault surfaces as
            ' an exception from Invoke before this assignment, so the caller's variable keeps the
            ' request object in that case.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B15_REZData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; the callback, if given, runs when the response arrives, and
            ' asyncState comes back through the AsyncState of the returned IAsyncResult.
            Return Me.BeginInvoke("SI_B15_REZData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B15_REZData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Blocks until the call started by Begin has finished; a fault or transport error from
            ' that call is thrown here, not when the callback runs.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B15_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Starts the event-based call with no state object; use the other overload when the
            ' completion handler or CancelAsync needs to pick out this particular call.
            Me.SI_B15_REZData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B15_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Creating the delegate once per instance and binding it to this instance makes
            ' completions reach this object's own event handlers.
            If (Me.SI_B15_REZData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B15_REZData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B15_REZData_OUTSyncOperationCompleted
            End If
            ' Returns at once; the base class posts the callback through the synchronization
            ' context captured at this call, so on a UI thread the handlers run back on that
            ' thread rather than on a worker thread.
            Me.InvokeAsync("SI_B15_REZData_OUTSync", New Object() {Envelope}, Me.SI_B15_REZData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B15_REZData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Checks the event's hidden backing field; with no handler attached, the result and
            ' any error are dropped without being examined.
            If (Not (Me.SI_B15_REZData_OUTSyncCompletedEvent) Is Nothing) Then
                ' The base class hands over the completion as an InvokeCompletedEventArgs, holding
                ' the deserialized response array or, instead, an error or the cancellation flag.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array is passed on unread, and the cast happens in the Envelope
                ' property of the new arguments object, so a failed call throws only when a
                ' handler asks for the envelope.
                RaiseEvent SI_B15_REZData_OUTSyncCompleted(Me, New SI_B15_REZData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Shadows only re-exposes the base cancellation; userState must be the same object given
        ''' to the Async overload, and a cancelled call still raises the Completed event with
        ''' Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B15_REZData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the response array exactly as the base class delivered it; element 0 is the
        ''' envelope when the call succeeded.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend keeps construction inside this assembly, where the matching service's completion
        ''' method creates it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws before any cast when the call failed or was cancelled: a stored error is
                ' rethrown wrapped in a TargetInvocationException, and a cancellation gives an
                ' InvalidOperationException. Handlers that want to avoid exceptions should check
                ' Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' Reached only on success, when the array holds the response envelope at index 0.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Client for the second operation; its members mirror the first service's and differ only in
    ''' binding name, endpoint, operation name and event types, so a change to one call pattern
    ''' usually needs the same change in all five service classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B26_DPSKData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps")>  _
    Public Class SI_B26_DPSKData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The same per-instance delegate as in the other services; two instances never share one.
        ''' </summary>
        Private SI_B26_DPSKData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New()
            ' Each instance starts at this endpoint; setting Url on one instance leaves other
            ' instances unchanged.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_DPSK"
        End Sub

        Public Event SI_B26_DPSKData_OUTSyncCompleted As SI_B26_DPSKData_OUTSyncCompletedEventHandler

        ''' <summary>
        ''' All five operations here use the same SOAPAction value, so this header alone does not
        ''' tell them apart; the endpoint and body element do.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B26_DPSKData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' This name must stay in step with the method name; renaming the method without
            ' changing the string makes Invoke fail to find it.
            Dim results() As Object = Me.Invoke("SI_B26_DPSKData_OUTSync", New Object() {Envelope})
            ' As in the other blocking calls, the cast assumes the single response part is an
            ' EnvelopeType.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        ''' <summary>
        ''' One instance can have several Begin calls outstanding; each IAsyncResult identifies its
        ''' own call when passed to End.
        ''' </summary>
        Public Function BeginSI_B26_DPSKData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B26_DPSKData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B26_DPSKData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B26_DPSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B26_DPSKData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B26_DPSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B26_DPSKData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B26_DPSKData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B26_DPSKData_OUTSyncOperationCompleted
            End If
            ' The base class rejects a new call whose non-Nothing userState matches one still
            ' running, so concurrent event-based calls on one instance need distinct state
            ' objects.
            Me.InvokeAsync("SI_B26_DPSKData_OUTSync", New Object() {Envelope}, Me.SI_B26_DPSKData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B26_DPSKData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' With no handlers attached, no event-arguments object is built.
            If (Not (Me.SI_B26_DPSKData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event passes this client as sender, so one handler attached to several
                ' instances can tell which one completed.
                RaiseEvent SI_B26_DPSKData_OUTSyncCompleted(Me, New SI_B26_DPSKData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B26_DPSKData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Reading Envelope after a failed or cancelled call throws, while reading Error or
                ' Cancelled from the base class does not.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Client for the third operation, built the same way as the others; only the names, binding
    ''' and endpoint differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B25_PSKData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps")>  _
    Public Class SI_B25_PSKData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B25_PSKData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New()
            ' Like the other constructors this only sets Url, so timeout, credentials and proxy
            ' stay at the base class defaults until the caller sets them.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_PSK"
        End Sub

        Public Event SI_B25_PSKData_OUTSyncCompleted As SI_B25_PSKData_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B25_PSKData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.Invoke("SI_B25_PSKData_OUTSync", New Object() {Envelope})
            ' Because Envelope is ByRef, passing an expression instead of a variable loses the
            ' response; for a property argument VB copies the response back after the call.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B25_PSKData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B25_PSKData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B25_PSKData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The response replaces whatever the caller's variable held, including the request
            ' object passed to Begin.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B25_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B25_PSKData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B25_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B25_PSKData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B25_PSKData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B25_PSKData_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B25_PSKData_OUTSync", New Object() {Envelope}, Me.SI_B25_PSKData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B25_PSKData_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B25_PSKData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender here is the third client, and the arguments type is its own, so
                ' handlers written for another service's event cannot be attached to this one.
                RaiseEvent SI_B25_PSKData_OUTSyncCompleted(Me, New SI_B25_PSKData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B25_PSKData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference without copying it, so the arguments object shares the
            ' array the base class produced.
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Client for the fourth operation, with the same shape: one envelope sent and one envelope
    ''' received per call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B17_CERORqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps")>  _
    Public Class SI_B17_CERORqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B17_CERORqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New()
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_CERO"
        End Sub

        Public Event SI_B17_CERORqst_OUTSyncCompleted As SI_B17_CERORqst_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B17_CERORqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.Invoke("SI_B17_CERORqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B17_CERORqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback runs on whatever thread completes the request, not through a captured
            ' synchronization context as in the event-based form.
            Return Me.BeginInvoke("SI_B17_CERORqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B17_CERORqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B17_CERORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B17_CERORqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B17_CERORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The delegate check is not locked, so two threads starting their first event-based
            ' call at once may each create one; either delegate targets the same method.
            If (Me.SI_B17_CERORqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B17_CERORqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B17_CERORqst_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B17_CERORqst_OUTSync", New Object() {Envelope}, Me.SI_B17_CERORqst_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B17_CERORqst_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B17_CERORqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run after the base class has already finished the call, so calling
                ' CancelAsync from inside a handler has no effect on this call.
                RaiseEvent SI_B17_CERORqst_OUTSyncCompleted(Me, New SI_B17_CERORqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B17_CERORqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Client for the fifth operation; its binding attribute names a different XML namespace from
    ''' the other four, while its parameter uses the same envelope element namespace as theirs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B12_DSTAVRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/common")>  _
    Public Class SI_B12_DSTAVRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B12_DSTAVRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New()
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_DSTAV"
        End Sub

        Public Event SI_B12_DSTAVRqst_OUTSyncCompleted As SI_B12_DSTAVRqst_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B12_DSTAVRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The request is serialized from the envelope's current contents at this point, so
            ' changes made to it later do not affect the sent message.
            Dim results() As Object = Me.Invoke("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B12_DSTAVRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B12_DSTAVRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B12_DSTAVRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Without a state object, a handler for this event cannot tell which of several
            ' overlapping calls has completed.
            Me.SI_B12_DSTAVRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B12_DSTAVRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B12_DSTAVRqst_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B12_DSTAVRqst_OUTSync", New Object() {Envelope}, Me.SI_B12_DSTAVRqst_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B12_DSTAVRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B12_DSTAVRqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied as they are, so handlers see the same
                ' values the base class recorded for this call.
                RaiseEvent SI_B12_DSTAVRqst_OUTSyncCompleted(Me, New SI_B12_DSTAVRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancelling a call that has already completed, or a state object that was never used,
            ' leaves the base class with nothing to cancel.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B12_DSTAVRqst_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array as delivered, without copying; on error or cancellation its contents
            ' are not read, because Envelope throws first.
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 0 is the only element read, matching the single envelope part of the
                ' response.
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

End Namespace
