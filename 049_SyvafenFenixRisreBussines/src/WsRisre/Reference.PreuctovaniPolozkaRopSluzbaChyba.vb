' Defines the XML shapes and the SOAP client for one synchronous web service operation that
' exchanges an envelope. SI_B23_ROPData_OUTSyncService sends an EnvelopeType and hands the
' returned envelope back to the caller. It offers this as a blocking call, as a Begin/End pair,
' and as an event-based asynchronous call, and all three name the same operation.
' PreuctovaniSkutecnostiPolozkaType holds one line item whose child elements all exist from
' construction. IdentifikatorType carries a text value with optional token attributes.
' ZpravaChybaType groups three error texts typed as TextType1, which adds nothing to TextType
' except the XML type name and namespace the serializer uses for it.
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
    ''' Seventeen child elements in a fixed property order; XmlSerializer writes them in that same
    ''' order, so reordering properties changes the output document.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiPolozkaType
        
        ''' <summary>
        ''' Every field starts as a new object rather than Nothing, so callers can fill nested
        ''' values through a getter without creating the child first. It also means every child
        ''' element is serialized unless a setter is given Nothing.
        ''' </summary>
        Private cisloField As PreuctovaniSkutecnostiPolozkaCisloType = New PreuctovaniSkutecnostiPolozkaCisloType()
        
        ''' <summary>
        ''' Sender and recipient share the PriznakType shape but start as two separate instances.
        ''' </summary>
        Private odesilatelField As PriznakType = New PriznakType()
        
        Private prijemceField As PriznakType = New PriznakType()
        
        Private castkaField As CastkaType = New CastkaType()
        
        Private textField As PreuctovaniSkutecnostiPolozkaTextType = New PreuctovaniSkutecnostiPolozkaTextType()
        
        Private mistoFinancniField As MistoFinancniType = New MistoFinancniType()
        
        Private zdrojField As ZdrojType = New ZdrojType()
        
        Private paragrafField As ParagrafType = New ParagrafType()
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType = New PolozkaRozpoctovaType()
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type = New EdsSmvsAkce1Type()
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType = New StrukturaPrijmovaVydajovaType()
        
        Private ucelField As Ucel1Type = New Ucel1Type()
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type = New JednotkaZaznamova1Type()
        
        Private jednotkaUzemniField As JednotkaUzemni1Type = New JednotkaUzemni1Type()
        
        Private znakUcelovyField As ZnakUcelovy1Type = New ZnakUcelovy1Type()
        
        Private rezervaceCisloField As RezervaceCislo1Type = New RezervaceCislo1Type()
        
        ''' <summary>
        ''' Like the other setters below, the setter for this field stores whatever it is given,
        ''' including Nothing, with no checks.
        ''' </summary>
        Private rezervacePolozkaCisloField As RezervacePolozkaCisloType = New RezervacePolozkaCisloType()
        
        '''<remarks/>
        Public Property Cislo() As PreuctovaniSkutecnostiPolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                ' Assigning Nothing here drops the Cislo element from serialized output, because
                ' XmlSerializer omits null reference elements unless they are marked nullable.
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Odesilatel() As PriznakType
            Get
                Return Me.odesilatelField
            End Get
            Set
                Me.odesilatelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prijemce() As PriznakType
            Get
                Return Me.prijemceField
            End Get
            Set
                Me.prijemceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As CastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As PreuctovaniSkutecnostiPolozkaTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                ' Replacing a child swaps the whole object, so any reference a caller kept to the
                ' old one no longer affects this item.
                Me.mistoFinancniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaZaznamova() As JednotkaZaznamova1Type
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaUzemni() As JednotkaUzemni1Type
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZnakUcelovy() As ZnakUcelovy1Type
            Get
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervacePolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.rezervacePolozkaCisloField
            End Get
            Set
                ' The setter stores the value directly with no validation, like every other setter
                ' in this class.
                Me.rezervacePolozkaCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SI_B23_ROPData_OUTSyncBinding", [Namespace]:="http://mfcr.cz/iissp/risre/rop"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndikatorXmlType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorType))>  _
    Public Class SI_B23_ROPData_OUTSyncService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the event-based call, created on the first
        ''' SI_B23_ROPData_OUTSyncAsync call and reused afterwards.
        ''' </summary>
        Private SI_B23_ROPData_OUTSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint; the inherited Url property can be changed after construction and
            ' before any call to target another server.
            Me.Url = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_ROP"
        End Sub
        
        '''<remarks/>
        Public Event SI_B23_ROPData_OUTSyncCompleted As SI_B23_ROPData_OUTSyncCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub SI_B23_ROPData_OUTSync(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Invoke serializes the envelope as the bare, literal SOAP body and blocks until the
            ' reply arrives; the operation name must match this method's name for the protocol to
            ' find its attributes. A SOAP fault surfaces as an exception, so Envelope is left
            ' unchanged in that case.
            Dim results() As Object = Me.Invoke("SI_B23_ROPData_OUTSync", New Object() {Envelope})
            ' Because Envelope is ByRef, the caller's variable ends up pointing at the response
            ' envelope; the cast fails with InvalidCastException if the first result is some other
            ' type.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Function BeginSI_B23_ROPData_OUTSync(ByVal Envelope As EnvelopeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking; the returned IAsyncResult must later be
            ' passed to EndSI_B23_ROPData_OUTSync to obtain the reply.
            Return Me.BeginInvoke("SI_B23_ROPData_OUTSync", New Object() {Envelope}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSI_B23_ROPData_OUTSync(ByVal asyncResult As System.IAsyncResult, ByRef Envelope As EnvelopeType)
            ' EndInvoke waits for the call if it is still running, and it throws any error the
            ' call produced, so the assignment below only runs on success.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same unpacking as the blocking call: the single result becomes the caller's
            ' envelope.
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B23_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType)
            ' Convenience overload that passes Nothing as userState, which also means the call
            ' cannot later be cancelled individually by a state value.
            Me.SI_B23_ROPData_OUTSyncAsync(Envelope, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SI_B23_ROPData_OUTSyncAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            ' Lazily creates the delegate once so that repeated calls do not allocate a new
            ' callback each time.
            If (Me.SI_B23_ROPData_OUTSyncOperationCompleted Is Nothing) Then
                Me.SI_B23_ROPData_OUTSyncOperationCompleted = AddressOf Me.OnSI_B23_ROPData_OUTSyncOperationCompleted
            End If
            ' InvokeAsync returns at once; when the reply or an error arrives, the callback runs
            ' through the synchronization context captured at this point, which for UI code is the
            ' calling thread.
            Me.InvokeAsync("SI_B23_ROPData_OUTSync", New Object() {Envelope}, Me.SI_B23_ROPData_OUTSyncOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the protocol's generic completion callback to this class's typed event.
        ''' </summary>
        Private Sub OnSI_B23_ROPData_OUTSyncOperationCompleted(ByVal arg As Object)
            ' The hidden event field is Nothing when no handler is attached, and in that case the
            ' result is silently dropped.
            If (Not (Me.SI_B23_ROPData_OUTSyncCompletedEvent) Is Nothing) Then
                ' The protocol always delivers InvokeCompletedEventArgs here, so the cast recovers
                ' the results array, error, cancellation flag and user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are forwarded unchanged; handlers should check Error and
                ' Cancelled before reading any result.
                RaiseEvent SI_B23_ROPData_OUTSyncCompleted(Me, New SI_B23_ROPData_OUTSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call started with the same userState object; a call
            ' started through the overload without userState cannot be targeted this way.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorGUIDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektICOType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ModuleType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PersonIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjectIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EmailType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FaxTelefonCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpravaStatusType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class IdentifikatorType
        
        ''' <summary>
        ''' The nine types listed in the attributes above are registered so the serializer can write
        ''' and read them where this type is expected; the string attributes are written only when
        ''' not Nothing.
        ''' </summary>
        Private schemaIDField As String
        
        Private schemaSpravceIDField As String
        
        Private jazykKodField As EjazykType
        
        ''' <summary>
        ''' Paired with jazykKod by XmlSerializer's Specified naming rule: it starts False, so the
        ''' language attribute is left out of the output until this is set True. On read, it becomes
        ''' True only when the attribute was present.
        ''' </summary>
        Private jazykKodFieldSpecified As Boolean
        
        Private objektIDField As String
        
        ''' <summary>
        ''' Receives any attributes on the element that no named property claims, and writes them
        ''' back out, so unknown attributes survive a read-then-write round trip.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Mapped as the element's text content, not as a child element or attribute.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property schemaID() As String
            Get
                Return Me.schemaIDField
            End Get
            Set
                Me.schemaIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property schemaSpravceID() As String
            Get
                Return Me.schemaSpravceIDField
            End Get
            Set
                Me.schemaSpravceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property jazykKod() As EjazykType
            Get
                Return Me.jazykKodField
            End Get
            Set
                Me.jazykKodField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property jazykKodSpecified() As Boolean
            Get
                ' The getter reports the flag only; setting jazykKod alone never sets it.
                Return Me.jazykKodFieldSpecified
            End Get
            Set
                Me.jazykKodFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                ' The array is Nothing until the serializer finds an unclaimed attribute or a
                ' caller assigns one.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaChybaType
        
        ''' <summary>
        ''' Unlike the line item above, these three fields start as Nothing, so a new error object
        ''' serializes as an empty element until the parts are set.
        ''' </summary>
        Private chybaIdField As TextType1
        
        Private chybaTextField As TextType1
        
        Private chybaUrlField As TextType1
        
        '''<remarks/>
        Public Property ChybaId() As TextType1
            Get
                ' Returns the stored TextType1 or Nothing, with no default text supplied.
                Return Me.chybaIdField
            End Get
            Set
                Me.chybaIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChybaText() As TextType1
            Get
                Return Me.chybaTextField
            End Get
            Set
                Me.chybaTextField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChybaUrl() As TextType1
            Get
                Return Me.chybaUrlField
            End Get
            Set
                Me.chybaUrlField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TextType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class TextType1
        Inherits TextType
    End Class
    
End Namespace
