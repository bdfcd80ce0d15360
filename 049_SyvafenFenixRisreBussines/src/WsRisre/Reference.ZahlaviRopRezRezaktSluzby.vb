' Defines SOAP client classes and XML-serializable message types for sending one envelope to a
' remote service and getting one envelope back. Three client classes derive from
' SoapHttpClientProtocol, and each one is fixed to its own HTTPS endpoint. Each client exposes one
' operation in three forms: blocking, Begin/End, and event-based async. Every form sends a single
' EnvelopeType and reads the reply from the first slot of the results array. Event-based calls use
' a SendOrPostCallback that is created once and then reused. That callback wraps
' InvokeCompletedEventArgs in a per-operation completed-args class, whose Envelope getter throws
' on error or cancellation before it casts the result. The data classes carry sequencing,
' authentication values and a choice element whose XML name selects its concrete type.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre

    ''' <summary>
    ''' Holds the sequencing data for a message split into parts, serialized in the Messaging schema
    ''' namespace. PartNumber and PartCount are kept as strings, so the serializer writes them
    ''' exactly as the caller set them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SequenceType

        Inherits Object

        ''' <summary>
        ''' Identifier of the message sequence that this part belongs to.
        ''' </summary>
        Private sequenceIdField As MessageIdType

        Private partNumberField As String

        Private partCountField As String

        Public Property SequenceId() As MessageIdType
            Get
                Return Me.sequenceIdField
            End Get
            Set(ByVal value As MessageIdType)
                Me.sequenceIdField = value
            End Set
        End Property

        ''' <summary>
        ''' The schema type is positiveInteger, so a value such as "2" with PartCount "3" marks the
        ''' second of three parts. Zero or a non-numeric string breaks that schema contract.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property PartNumber() As String
            Get
                Return Me.partNumberField
            End Get
            Set(ByVal value As String)
                Me.partNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' Total number of parts in the sequence. Using text instead of a numeric type avoids any
        ''' overflow, however large the count.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property PartCount() As String
            Get
                Return Me.partCountField
            End Get
            Set(ByVal value As String)
                Me.partCountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the three credential values of a message as TextType1 elements. XmlSerializer writes
    ''' them in declaration order: Identification, then Password, then Method.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class AuthenticationType

        Inherits Object

        Private identificationField As TextType1

        Private passwordField As TextType1

        Private methodField As TextType1

        Public Property Identification() As TextType1
            Get
                Return Me.identificationField
            End Get
            Set(ByVal value As TextType1)
                Me.identificationField = value
            End Set
        End Property

        Public Property Password() As TextType1
            Get
                Return Me.passwordField
            End Get
            Set(ByVal value As TextType1)
                Me.passwordField = value
            End Set
        End Property

        Public Property Method() As TextType1
            Get
                Return Me.methodField
            End Get
            Set(ByVal value As TextType1)
                Me.methodField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion data for an SI_B23_ROPData_OUTSync call. It holds the raw result array and hands
    ''' out the reply envelope only when the call succeeded.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B23_ROPData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Result array taken from InvokeCompletedEventArgs.Results. Slot 0 holds the reply
        ''' envelope.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope means only code in this assembly builds these args. The error, cancellation
        ''' flag and user state go to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. Without this check, the cast
                ' below would read results that may be absent.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Client for the SI_B14_ROPData_OUTSync operation. The binding attribute names the WSDL
    ''' binding and namespace that the SOAP metadata is built from.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="SI_B14_ROPData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/rop"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SI_B14_ROPData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Delegate that InvokeAsync calls back on completion. It stays Nothing until the first
        ''' event-based call.
        ''' </summary>
        Private SI_B14_ROPData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Default endpoint. Callers can assign Url after construction to target a different
            ' host before making any call.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_ROP"
        End Sub

        Public Event SI_B14_ROPData_OUTSyncCompleted As SI_B14_ROPData_OUTSyncCompletedEventHandler

        ''' <summary>
        ''' Sends a document/literal message with a bare parameter style, so the envelope element
        ''' itself forms the SOAP body with no wrapper element. The first argument is the SOAPAction
        ''' header value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B14_ROPData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke finds this method's SOAP metadata by the name string, so the string must
            ' match the method name exactly. Renaming one without the other breaks the call.
            Dim results() As Object = Me.Invoke("SI_B14_ROPData_OUTSync", New Object() {Envelope})
            ' The ByRef argument is replaced by the reply, so the caller's variable points to the
            ' response envelope after the call.
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B14_ROPData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the call without blocking. Only the request is sent here; the reply is read
            ' later by EndSI_B14_ROPData_OUTSync, using the returned IAsyncResult.
            Return Me.BeginInvoke("SI_B14_ROPData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B14_ROPData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits for the call if it is still running and rethrows any SOAP or
            ' transport failure here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B14_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Convenience overload that passes Nothing as the user state.
            Me.SI_B14_ROPData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B14_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Creates the completion delegate once and reuses it for every later call on this
            ' instance.
            If (Me.SI_B14_ROPData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B14_ROPData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B14_ROPData_OUTSyncOperationCompleted
            End If
            ' InvokeAsync returns at once. On completion it calls the delegate on the
            ' synchronization context captured at this call, for example the UI thread in a forms
            ' application.
            Me.InvokeAsync("SI_B14_ROPData_OUTSync", New Object() {Envelope}, Me.SI_B14_ROPData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B14_ROPData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Me.SI_B14_ROPData_OUTSyncCompletedEvent is the hidden backing field of the event.
            ' With no subscribers, the result is discarded and nothing is raised.
            If (Not (Me.SI_B14_ROPData_OUTSyncCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, so the cast matches
                ' what InvokeAsync supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs =CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results go to the args class, which postpones the error check until a
                ' handler reads Envelope.
                RaiseEvent SI_B14_ROPData_OUTSyncCompleted(Me, New SI_B14_ROPData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancels the pending event-based call started with this userState. Its completion is then
        ''' reported with Cancelled set, and reading Envelope throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Completion data for SI_B14_ROPData_OUTSync, handed to subscribers of
    ''' SI_B14_ROPData_OUTSyncCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B14_ROPData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the results of the finished call. Slot 0 is the only entry the Envelope getter
        ''' reads.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Any failure or cancellation surfaces here as an exception, not as an envelope
                ' that is Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Wraps one choice element from the Risre schema namespace. Exactly one of the listed element
    ''' kinds appears inside it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1"),  _
     System.SerializableAttribute()>  _
    Public Class RisreZpravaType

        Inherits Object

        ''' <summary>
        ''' Holds whichever message object was set or deserialized. When it is Nothing, no child
        ''' element is written.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' XmlSerializer uses this table both ways. When reading, the element name picks the type.
        ''' When writing, the object's runtime type picks the name, so a DavkaDotazType object is
        ''' written as &lt;DavkaDotaz&gt;. The name and type don't always match:
        ''' RozpoctoveOpatreniDotaz maps to RozpoctoveOpatreniIdentifikaceType. Assigning an object
        ''' whose type is not in this table makes serialization throw an InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DavkaDotaz", GetType(DavkaDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaOdpoved", GetType(DavkaOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaPreuctovaniSkutecnosti", GetType(DavkaPreuctovaniSkutecnostiType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaPreuctovaniSkutecnostiVysledek", GetType(DavkaPreuctovaniSkutecnostiVysledekType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnosti", GetType(PreuctovaniSkutecnostiType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiDotaz", GetType(PreuctovaniSkutecnostiDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiOdpoved", GetType(PreuctovaniSkutecnostiOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiVypis", GetType(PreuctovaniSkutecnostiVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("Rezervace", GetType(RezervaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceDotaz", GetType(RezervaceDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", GetType(RezervaceOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVypis", GetType(RezervaceVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmena", GetType(RezervaceZmenaType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", GetType(RezervaceZmenaOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStavOdpoved", GetType(RozpocetCerpaniStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStavPozadavek", GetType(RozpocetCerpaniStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetStavOdpoved", GetType(RozpocetStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetStavPozadavek", GetType(RozpocetStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", GetType(RozpoctoveOpatreniType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", GetType(RozpoctoveOpatreniIdentifikaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", GetType(RozpoctoveOpatreniOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", GetType(RozpoctoveOpatreniVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("SkutecnostStavOdpoved", GetType(SkutecnostStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SkutecnostStavPozadavek", GetType(SkutecnostStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", GetType(ZpracovaniHlaseniType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As Object)
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Client for SI_B21_REZData_OUTSync. It works like the SI_B14 client but has its own binding,
    ''' namespace, endpoint and operation name.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="SI_B21_REZData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SI_B21_REZData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B21_REZData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Default endpoint for this operation. It can be overridden through Url before making
            ' a call.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ"
        End Sub

        Public Event SI_B21_REZData_OUTSyncCompleted As SI_B21_REZData_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B21_REZData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The operation name string must match this method's name, because Invoke finds the
            ' SOAP mapping through it.
            Dim results() As Object = Me.Invoke("SI_B21_REZData_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B21_REZData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the request on the base class's async path. The matching End method must
            ' receive the returned IAsyncResult.
            Return Me.BeginInvoke("SI_B21_REZData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B21_REZData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' Blocks until the reply arrives, then rethrows any failure from the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B21_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B21_REZData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B21_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Creates the callback once per instance, so repeated calls don't allocate new
            ' delegates.
            If (Me.SI_B21_REZData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B21_REZData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B21_REZData_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B21_REZData_OUTSync", New Object() {Envelope}, Me.SI_B21_REZData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B21_REZData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached. Otherwise the
            ' completed result is dropped.
            If (Not (Me.SI_B21_REZData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs =CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B21_REZData_OUTSyncCompleted(Me, New SI_B21_REZData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Forwards to the base cancellation, which matches the pending call by its userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Event data for SI_B21_REZData_OUTSyncCompleted. Handlers should check Error and Cancelled,
    ''' or be ready for Envelope to throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B21_REZData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Rethrows the stored error or reports the cancellation before the result array is
                ' read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Client for SI_B24_REZAKTData_OUTSync. It uses the same namespace as the SI_B21 client but a
    ''' separate binding and endpoint.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="SI_B24_REZAKTData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SI_B24_REZAKTData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SI_B24_REZAKTData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            ' Default endpoint for the SI_B24 operation. Assign Url to change it.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ_AKT"
        End Sub

        Public Event SI_B24_REZAKTData_OUTSyncCompleted As SI_B24_REZAKTData_OUTSyncCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B24_REZAKTData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' The string names the operation for Invoke's metadata lookup and has to stay in step
            ' with the method name.
            Dim results() As Object = Me.Invoke("SI_B24_REZAKTData_OUTSync", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Function BeginSI_B24_REZAKTData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the call asynchronously. The callback and asyncState are passed to the
            ' returned IAsyncResult unchanged.
            Return Me.BeginInvoke("SI_B24_REZAKTData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function

        Public Sub EndSI_B24_REZAKTData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke completes the call, and slot 0 of its result holds the reply envelope.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub

        Public Overloads Sub SI_B24_REZAKTData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B24_REZAKTData_OUTSyncAsync(Envelope, Nothing)
        End Sub

        Public Overloads Sub SI_B24_REZAKTData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' The delegate is created on the first event-based call, and later calls reuse it.
            If (Me.SI_B24_REZAKTData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B24_REZAKTData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B24_REZAKTData_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B24_REZAKTData_OUTSync", New Object() {Envelope}, Me.SI_B24_REZAKTData_OUTSyncOperationCompleted, userState)
        End Sub

        Private Sub OnSI_B24_REZAKTData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' Reads the event's backing field to skip building the args when nobody is listening.
            If (Not (Me.SI_B24_REZAKTData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs =CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B24_REZAKTData_OUTSyncCompleted(Me, New SI_B24_REZAKTData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the call registered under this userState. The completion event then reports
            ' Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class

    ''' <summary>
    ''' Event data for SI_B24_REZAKTData_OUTSyncCompleted, built from the completed InvokeAsync
    ''' results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SI_B24_REZAKTData_OUTSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Envelope() As EnvelopeType
            Get
                ' Ensures that Envelope is returned only for a call that finished without an error
                ' or a cancellation.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EnvelopeType)
            End Get
        End Property
    End Class
End Namespace
