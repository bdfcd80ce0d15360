' Calls the SI_B28_DBUVData_OUTSync SOAP operation. An EnvelopeType goes out as a document-literal
' SOAP body to the HTTPS address set in the constructor, and the returned envelope takes its
' place. Callers can block on the call, split it into BeginSI_B28_DBUVData_OUTSync and
' EndSI_B28_DBUVData_OUTSync with an IAsyncResult, or start it through the Async overloads and
' wait for SI_B28_DBUVData_OUTSyncCompleted, which a private callback raises. That callback is
' created lazily and is the only state added to the base class. The event-args class rethrows any
' error or cancellation when Envelope is read.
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
    ''' XmlInclude makes IDType, IndikatorXmlType, CenaType and IdentifikatorType known to the XML
    ''' serializer, so they can stand where their base types are declared in the envelope.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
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
        ''' Assigned on the first event-based call and shared by all later ones on this instance.
        ''' </summary>
        Private SI_B28_DBUVData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' Default endpoint; setting Url afterwards sends calls elsewhere.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_DBUV"
        End Sub
        
        '''<remarks/>
        Public Event SI_B28_DBUVData_OUTSyncCompleted As SI_B28_DBUVData_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B28_DBUVData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' In the Bare style the envelope is the whole SOAP body. results(0) holds the
            ' response, which overwrites the caller's variable through ByRef.
            Dim results() As Object = Me.Invoke("SI_B28_DBUVData_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B28_DBUVData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B28_DBUVData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B28_DBUVData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Errors from the request are thrown here, not when the request was begun.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B28_DBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B28_DBUVData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B28_DBUVData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B28_DBUVData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B28_DBUVData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B28_DBUVData_OUTSyncOperationCompleted
            End If
            ' userState marks the call for CancelAsync and is echoed in the event args.
            Me.InvokeAsync("SI_B28_DBUVData_OUTSync", New Object() {Envelope}, Me.SI_B28_DBUVData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B28_DBUVData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The hidden event backing field stays Nothing while no handler is attached, and in
            ' that case the completed result is discarded.
            If (Not (Me.SI_B28_DBUVData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B28_DBUVData_OUTSyncCompleted(Me, New SI_B28_DBUVData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels just the pending call with the matching userState.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B28_DBUVData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws a TargetInvocationException around the call's error, or an
                ' InvalidOperationException when cancelled, rather than returning results(0).
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
End Namespace
