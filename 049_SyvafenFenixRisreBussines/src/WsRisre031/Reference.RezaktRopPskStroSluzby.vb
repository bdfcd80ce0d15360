' Five SOAP client proxies, each bound to one document-literal operation whose request body and
' response body are a single EnvelopeType element in the messaging namespace. Every class offers
' three ways to call its operation. The blocking call overwrites the caller's envelope with the
' reply. The Begin/End pair must be used together. The event-based Async overloads report back
' through a Completed event. On the Async path, a SendOrPostCallback is created on first use,
' cached in a per-instance field and handed to InvokeAsync, which later calls a private handler
' that repackages the base-class results into the operation's own event arguments. Three
' constructors set the endpoint Url; the other two leave it to the caller.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B24_REZAKTData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B24_REZAKTData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Holds the completion delegate for the event-based call. It stays Nothing until the first
        ''' Async call creates it, and that same delegate is reused for every later Async call on
        ''' this instance.
        ''' </summary>
        Private SI_B24_REZAKTData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Sets the default endpoint for this operation after base initialization. Url is
            ' public, so a caller can point the same proxy at another host after construction.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ_AKT"
        End Sub

        '''<remarks/>
        Public Event SI_B24_REZAKTData_OUTSyncCompleted As SI_B24_REZAKTData_OUTSyncCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B24_REZAKTData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke serializes Envelope as the bare SOAP body, sends it with the action named in
            ' the attribute above, blocks until the reply arrives and returns the deserialized
            ' response parts. A SOAP fault or transport failure surfaces here as an exception, and
            ' Envelope is then left as the caller passed it.
            Dim results() As Object = Me.Invoke("SI_B24_REZAKTData_OUTSync", New Object() {Envelope})
            ' The reply's single part is the response envelope, which replaces the caller's
            ' request object through ByRef. A part that is not an EnvelopeType makes the cast
            ' throw.
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Function BeginSI_B24_REZAKTData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking and returns the handle that the caller must
            ' later pass to EndSI_B24_REZAKTData_OUTSync. The callback and asyncState go to the
            ' base class unchanged.
            Return Me.BeginInvoke("SI_B24_REZAKTData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Sub EndSI_B24_REZAKTData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits for the request started by the matching Begin call if it has not
            ' finished yet, and rethrows any failure that occurred while it ran.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As in the blocking call, the single result becomes the envelope. Only the variable
            ' given to this End call is replaced, not the object that was passed to Begin.
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B24_REZAKTData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Delegates to the overload below with no user state, so handlers receive Nothing as
            ' UserState for this call.
            Me.SI_B24_REZAKTData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B24_REZAKTData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The check means the delegate is created once per instance. Because it is bound to
            ' this instance, completions raise this object's own event.
            If (Me.SI_B24_REZAKTData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B24_REZAKTData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B24_REZAKTData_OUTSyncOperationCompleted
            End If
            ' InvokeAsync returns at once. When the request finishes, fails or is cancelled, the
            ' base class calls the cached delegate with an InvokeCompletedEventArgs, posted
            ' through the synchronization context captured when the call started, so UI callers
            ' get the event on their own thread.
            Me.InvokeAsync("SI_B24_REZAKTData_OUTSync", New Object() {Envelope}, Me.SI_B24_REZAKTData_OUTSyncOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion callback for the event-based call. Arg arrives typed as Object although it
        ''' holds the base class's InvokeCompletedEventArgs, so it is cast before use.
        ''' </summary>
        Private Sub OnSI_B24_REZAKTData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' SI_B24_REZAKTData_OUTSyncCompletedEvent is the hidden backing field that Visual
            ' Basic creates for the event. When no handler is attached, the result, including any
            ' error, is dropped.
            If (Not (Me.SI_B24_REZAKTData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged into the
                ' operation-specific arguments. A failure or cancellation is delivered to handlers
                ' here instead of being thrown to the code that started the call.
                RaiseEvent SI_B24_REZAKTData_OUTSyncCompleted(Me, New SI_B24_REZAKTData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows hides the base method only when it is called through this class type. The
            ' state is forwarded unchanged, so the pending Async call started with the same
            ' userState is the one cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B23_ROPData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/ekis/risre"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B23_ROPData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Same role as in the other proxies: created on the first Async call and shared by every
        ''' later one on this instance.
        ''' </summary>
        Private SI_B23_ROPData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        '''<remarks/>
        Public Sub New()
            ' No Url is assigned here, so requests go to whatever Url the caller sets on the
            ' instance before calling.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Event SI_B23_ROPData_OUTSyncCompleted As SI_B23_ROPData_OUTSyncCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B23_ROPData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The operation name passed here must match this method's name, because the base class
            ' finds the SOAP attributes and parameter layout through it.
            Dim results() As Object = Me.Invoke("SI_B23_ROPData_OUTSync", New Object() {Envelope})
            ' Envelope goes in as the request and comes back as the reply. Keep a separate
            ' reference first if the request object is needed after the call.
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Function BeginSI_B23_ROPData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request runs in the background, and the callback, if any, fires when it
            ' completes.
            Return Me.BeginInvoke("SI_B23_ROPData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Sub EndSI_B23_ROPData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Pass the handle that BeginSI_B23_ROPData_OUTSync returned; it ties this call to that
            ' request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B23_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Overload with no caller state; it defers to the two-argument form.
            Me.SI_B23_ROPData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B23_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Lazy creation keeps one delegate for all Async calls on this proxy, so the handler
            ' below runs for each of them.
            If (Me.SI_B23_ROPData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B23_ROPData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B23_ROPData_OUTSyncOperationCompleted
            End If
            ' Several Async calls may be outstanding at once. The userState passed here comes back
            ' in the event and is what CancelAsync uses to pick one.
            Me.InvokeAsync("SI_B23_ROPData_OUTSync", New Object() {Envelope}, Me.SI_B23_ROPData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B23_ROPData_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B23_ROPData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the base-class values unchanged, including UserState for matching
                ' the event to its call.
                RaiseEvent SI_B23_ROPData_OUTSyncCompleted(Me, New SI_B23_ROPData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class; the SI_B23_ROPData_OUTSyncAsync call whose userState
            ' matches is the one affected.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B25_PSKData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B25_PSKData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B25_PSKData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint for this operation; reassign Url to target another host.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_PSK"
        End Sub

        '''<remarks/>
        Public Event SI_B25_PSKData_OUTSyncCompleted As SI_B25_PSKData_OUTSyncCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B25_PSKData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The calling thread waits for the full round trip, bounded by the inherited Timeout
            ' property.
            Dim results() As Object = Me.Invoke("SI_B25_PSKData_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Function BeginSI_B25_PSKData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns the IAsyncResult that must be handed to EndSI_B25_PSKData_OUTSync.
            Return Me.BeginInvoke("SI_B25_PSKData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Sub EndSI_B25_PSKData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Only the variable passed to this End call receives the reply.
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B25_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B25_PSKData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B25_PSKData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Every call to this overload shares the cached delegate, so one set of event handlers
            ' serves each call.
            If (Me.SI_B25_PSKData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B25_PSKData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B25_PSKData_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B25_PSKData_OUTSync", New Object() {Envelope}, Me.SI_B25_PSKData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B25_PSKData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the completion, including its error or cancellation, is
            ' discarded.
            If (Not (Me.SI_B25_PSKData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B25_PSKData_OUTSyncCompleted(Me, New SI_B25_PSKData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending SI_B25_PSKData_OUTSyncAsync call started with the same
            ' userState.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B14_ROPData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/ekis/risre"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B14_ROPData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B14_ROPData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        '''<remarks/>
        Public Sub New()
            ' Url is left unassigned here, as in SI_B23_ROPData_OUTSyncService, so the caller
            ' supplies it.
            MyBase.New
        End Sub

        '''<remarks/>
        Public Event SI_B14_ROPData_OUTSyncCompleted As SI_B14_ROPData_OUTSyncCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B14_ROPData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The SOAP action and the document-literal bare style come from the attribute on this
            ' method, which Invoke reads through the name given here.
            Dim results() As Object = Me.Invoke("SI_B14_ROPData_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Function BeginSI_B14_ROPData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B14_ROPData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Sub EndSI_B14_ROPData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Failures from the background request are rethrown here, not in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B14_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' UserState in the resulting event will be Nothing.
            Me.SI_B14_ROPData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B14_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B14_ROPData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B14_ROPData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B14_ROPData_OUTSyncOperationCompleted
            End If
            ' The delegate passed here always routes to OnSI_B14_ROPData_OUTSyncOperationCompleted
            ' on this instance.
            Me.InvokeAsync("SI_B14_ROPData_OUTSync", New Object() {Envelope}, Me.SI_B14_ROPData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B14_ROPData_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B14_ROPData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are reported to handlers rather than thrown.
                RaiseEvent SI_B14_ROPData_OUTSyncCompleted(Me, New SI_B14_ROPData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes the state through, so only the Async call started with that userState is
            ' cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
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

        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint for this operation, replaceable through Url after construction.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_STRO"
        End Sub

        '''<remarks/>
        Public Event SI_B16_STRORqst_OUTSyncCompleted As SI_B16_STRORqst_OUTSyncCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B16_STRORqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Blocking send of the envelope. A fault becomes an exception before the next line
            ' runs, so the caller's envelope stays unchanged.
            Dim results() As Object = Me.Invoke("SI_B16_STRORqst_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Function BeginSI_B16_STRORqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair every Begin call with EndSI_B16_STRORqst_OUTSync to receive the reply or its
            ' error.
            Return Me.BeginInvoke("SI_B16_STRORqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Sub EndSI_B16_STRORqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply replaces the envelope variable passed to End.
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B16_STRORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Runs the two-argument overload with Nothing as the state.
            Me.SI_B16_STRORqst_OUTSyncAsync(Envelope, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub SI_B16_STRORqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B16_STRORqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B16_STRORqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B16_STRORqst_OUTSyncOperationCompleted
            End If
            ' Returns at once. The result arrives later through the
            ' SI_B16_STRORqst_OUTSyncCompleted event.
            Me.InvokeAsync("SI_B16_STRORqst_OUTSync", New Object() {Envelope}, Me.SI_B16_STRORqst_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B16_STRORqst_OUTSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.SI_B16_STRORqst_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The base-class completion data is rewrapped unchanged for this operation's
                ' handlers.
                RaiseEvent SI_B16_STRORqst_OUTSyncCompleted(Me, New SI_B16_STRORqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards the state to the base class to cancel the matching pending Async call.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

End Namespace
