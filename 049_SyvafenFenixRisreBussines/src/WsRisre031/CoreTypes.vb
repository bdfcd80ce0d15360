' Two SOAP client proxies each send one EnvelopeType message to a fixed endpoint and overwrite the
' caller's envelope with the one the service returns. Each proxy offers a blocking call, a
' Begin/End pair and an event-based call. The remaining classes map the message XML for
' XmlSerializer: EnvelopeType holds header, body and footer parts, EnvelopeHeaderType carries the
' routing and identification elements, and IdentifikatorType is the base for many text values that
' carry attributes. The XmlInclude lists let the serializer recognise subclasses placed in
' properties typed as a base class. The two proxies share the same structure; only the binding
' name, operation name and URL differ.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031
    
    ''' <summary>
    ''' The binding name and namespace tie this proxy to one binding of the service description. The
    ''' XmlInclude entries tell XmlSerializer about derived types that may occur anywhere in the
    ''' envelope. Without them, serializing a subclass held in a base-typed property fails at
    ''' runtime.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B18_STSKRqst_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B18_STSKRqst_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The completion delegate is cached and built on the first event-based call, so later
        ''' calls reuse the same instance instead of allocating a new one each time.
        ''' </summary>
        Private SI_B18_STSKRqst_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' The endpoint is fixed in the constructor. Callers that need another host must assign
            ' Url after construction and before the first call.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_STSK"
        End Sub
        
        ''' <summary>
        ''' Raised through the callback that InvokeAsync posts back on the synchronization context
        ''' captured when the call started. In UI applications, handlers therefore run on the thread
        ''' that issued the call.
        ''' </summary>
        Public Event SI_B18_STSKRqst_OUTSyncCompleted As SI_B18_STSKRqst_OUTSyncCompletedEventHandler
        
        ''' <summary>
        ''' The message uses document/literal style with Bare parameters. The envelope is written
        ''' directly as the SOAP body element, with no wrapper element. The parameter's XmlElement
        ''' namespace therefore sets the namespace of that root element, and the SOAPAction header
        ''' is taken from the first argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B18_STSKRqst_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke serializes the envelope, posts it and blocks until the response arrives. A
            ' SOAP fault surfaces as an exception here. results(0) holds the deserialized response
            ' body.
            Dim results() As Object = Me.Invoke("SI_B18_STSKRqst_OUTSync", New Object() {Envelope})
            ' Because the parameter is ByRef, the caller's variable now refers to the response.
            ' The request object is lost unless the caller kept another reference to it.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        ''' <summary>
        ''' The Begin method cannot write back through a ByRef parameter. The response is only
        ''' available from the matching End call, which needs the returned IAsyncResult.
        ''' </summary>
        Public Function BeginSI_B18_STSKRqst_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B18_STSKRqst_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        Public Sub EndSI_B18_STSKRqst_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits if the call is still running, and rethrows any transport error or
            ' SOAP fault from the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Overloads Sub SI_B18_STSKRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Forwards with a Nothing user state, so the call cannot be told apart from other
            ' calls that also pass Nothing.
            Me.SI_B18_STSKRqst_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        Public Overloads Sub SI_B18_STSKRqst_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Lazy creation of the cached delegate, shared by every call made through this
            ' instance.
            If (Me.SI_B18_STSKRqst_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B18_STSKRqst_OUTSyncOperationCompleted = AddressOf Me.OnSI_B18_STSKRqst_OUTSyncOperationCompleted
            End If
            ' InvokeAsync returns at once. The outcome, including any exception, is delivered only
            ' through the completion callback and never thrown here.
            Me.InvokeAsync("SI_B18_STSKRqst_OUTSync", New Object() {Envelope}, Me.SI_B18_STSKRqst_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B18_STSKRqst_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The check reads the hidden backing field of the event, so event args are built only
            ' when a handler is attached. With no subscriber, the response and any error are
            ' silently discarded.
            If (Not (Me.SI_B18_STSKRqst_OUTSyncCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs to this callback, so the
                ' cast holds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged. Handlers must check them
                ' before reading the result, because Results is not meaningful after a failure or
                ' a cancellation.
                RaiseEvent SI_B18_STSKRqst_OUTSyncCompleted(Me, New SI_B18_STSKRqst_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Re-exposes the base cancellation. It aborts the pending call registered under the same
        ''' userState, and that call then completes with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as the previous proxy, bound to a different binding. It needs the same XmlInclude
    ''' list because it exchanges the same envelope type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B21_REZData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/ps"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B21_REZData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private SI_B21_REZData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' This binding uses a different endpoint path from the other proxy. Changing one does
            ' not affect the other.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ"
        End Sub
        
        Public Event SI_B21_REZData_OUTSyncCompleted As SI_B21_REZData_OUTSyncCompletedEventHandler
        
        ''' <summary>
        ''' As above, the message is document/literal and Bare, so the envelope element itself forms
        ''' the SOAP body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B21_REZData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.Invoke("SI_B21_REZData_OUTSync", New Object() {Envelope})
            ' The caller's envelope variable is replaced by the response from this operation.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Function BeginSI_B21_REZData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SI_B21_REZData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        Public Sub EndSI_B21_REZData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Overloads Sub SI_B21_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            Me.SI_B21_REZData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate caching as the other proxy. The field belongs to this class only.
        ''' </summary>
        Public Overloads Sub SI_B21_REZData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.SI_B21_REZData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B21_REZData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B21_REZData_OUTSyncOperationCompleted
            End If
            Me.InvokeAsync("SI_B21_REZData_OUTSync", New Object() {Envelope}, Me.SI_B21_REZData_OUTSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OnSI_B21_REZData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the completed call's result is dropped.
            If (Not (Me.SI_B21_REZData_OUTSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SI_B21_REZData_OUTSyncCompleted(Me, New SI_B21_REZData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Root of the exchanged message. XmlSerializer writes the three parts as child elements in
    ''' declaration order. A part left as Nothing is omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1"),  _
     System.SerializableAttribute()>  _
    Public Class EnvelopeType
        
        Private envelopeHeaderField As EnvelopeHeaderType
        
        Private envelopeBodyField As EnvelopeBodyType
        
        Private envelopeFooterField As EnvelopeFooterType
        
        Public Property EnvelopeHeader() As EnvelopeHeaderType
            Get
                Return Me.envelopeHeaderField
            End Get
            Set
                Me.envelopeHeaderField = value
            End Set
        End Property
        
        Public Property EnvelopeBody() As EnvelopeBodyType
            Get
                Return Me.envelopeBodyField
            End Get
            Set
                Me.envelopeBodyField = value
            End Set
        End Property
        
        Public Property EnvelopeFooter() As EnvelopeFooterType
            Get
                Return Me.envelopeFooterField
            End Get
            Set
                Me.envelopeFooterField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Header elements are written in declaration order, which the service schema's sequence is
    ''' likely to require. Reordering these properties changes the output XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1"),  _
     System.SerializableAttribute()>  _
    Public Class EnvelopeHeaderType
        
        Private transactionIdField As MessageIdType
        
        Private referenceTransactionIdField As MessageIdType
        
        Private dateTimeCreatedField As DatumCasType
        
        Private senderField As SenderSubjectType
        
        Private recipientField As RecipientSubjectType
        
        Private authenticationField As AuthenticationType
        
        Private sequenceField As SequenceType
        
        ''' <summary>
        ''' This element is placed in a different namespace from its parent header. Removing the
        ''' attribute would move it into the header's own namespace and break schema matching.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TransactionId() As MessageIdType
            Get
                Return Me.transactionIdField
            End Get
            Set
                Me.transactionIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shares its type and namespace with TransactionId. Only the element name distinguishes a
        ''' reference to an earlier message from the message's own id.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ReferenceTransactionId() As MessageIdType
            Get
                Return Me.referenceTransactionIdField
            End Get
            Set
                Me.referenceTransactionIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Has no namespace override, so the element inherits the header class's namespace.
        ''' </summary>
        Public Property DateTimeCreated() As DatumCasType
            Get
                Return Me.dateTimeCreatedField
            End Get
            Set
                Me.dateTimeCreatedField = value
            End Set
        End Property
        
        Public Property Sender() As SenderSubjectType
            Get
                Return Me.senderField
            End Get
            Set
                Me.senderField = value
            End Set
        End Property
        
        Public Property Recipient() As RecipientSubjectType
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
            End Set
        End Property
        
        Public Property Authentication() As AuthenticationType
            Get
                Return Me.authenticationField
            End Get
            Set
                Me.authenticationField = value
            End Set
        End Property
        
        Public Property Sequence() As SequenceType
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base type for many identifier-like values whose content is a text string plus optional
    ''' attributes. The XmlInclude list registers its subclasses. When one of them sits in a
    ''' property typed as this base class, the serializer writes an xsi:type attribute so the
    ''' receiver can restore the subclass.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VykazRekapitulaceRadekCisloType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektICOType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ObdobiType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniZamestnanostRegulaceObdobiType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorGUIDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VykazRekapitulaceRadekCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DICType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EmailType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FaxTelefonCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RadekCisloType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RadekCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ModuleType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PersonIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjectIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpravaStatusType)),  _
     System.SerializableAttribute()>  _
    Public Class IdentifikatorType
        
        Private schemaIDField As String
        
        Private schemaSpravceIDField As String
        
        Private jazykKodField As jazykType
        
        ''' <summary>
        ''' Backing flag for the XmlSerializer "Specified" pattern, which handles the enum attribute
        ''' below since a value type cannot be Nothing.
        ''' </summary>
        Private jazykKodFieldSpecified As Boolean
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As String
        
        ''' <summary>
        ''' DataType token maps the attribute to the xs:token schema type. A Nothing value leaves
        ''' the attribute out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property schemaID() As String
            Get
                Return Me.schemaIDField
            End Get
            Set
                Me.schemaIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property schemaSpravceID() As String
            Get
                Return Me.schemaSpravceIDField
            End Get
            Set
                Me.schemaSpravceIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because jazykType is a value type, this attribute is only written when jazykKodSpecified
        ''' is True. Assigning jazykKod alone leaves it out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property jazykKod() As jazykType
            Get
                Return Me.jazykKodField
            End Get
            Set
                Me.jazykKodField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Excluded from the XML itself. XmlSerializer reads it to decide whether to emit jazykKod,
        ''' and sets it to True when the attribute is present on read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property jazykKodSpecified() As Boolean
            Get
                Return Me.jazykKodFieldSpecified
            End Get
            Set
                Me.jazykKodFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Collects any attributes on the element that match no other property when reading, and
        ''' writes them back when serializing, so unknown attributes survive a round trip. Nothing
        ''' means there are none.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Maps to the element's text content. Together with the attribute properties, this
        ''' produces a simple-content element whose inner text is Value.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
End Namespace
