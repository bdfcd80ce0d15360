' Client-side pieces of a SOAP web service proxy. EzopConnector extends SoapHttpClientProtocol: it
' turns the untyped completion of an asynchronous GetIP call into a typed GetIPCompleted event,
' passes cancellation to the base class, and tests whether a URL names localhost on a port of 1024
' or higher. Every other class is a plain data carrier that XmlSerializer maps to and from message
' elements in the namespace set by its XmlTypeAttribute, one element per public property. Each
' private field backs exactly one property with no checks, so values pass through unchanged in
' both directions. cEvidKartaSUP nests an array of cPohybEK, and cEvidKartaAbra nests an array of
' cPriloha.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for an asynchronous GetIP call. It converts the base class's untyped
        ''' completion data into GetIPCompletedEventArgs and raises GetIPCompleted. If no handler is
        ''' attached when the call finishes, the result, including any error, is dropped without
        ''' anyone seeing it.
        ''' </summary>
        Private Sub OnGetIPOperationCompleted(ByVal arg As Object)
            ' GetIPCompletedEvent is the hidden delegate field that Visual Basic creates for the
            ' GetIPCompleted event. Testing it against Nothing shows whether anyone has
            ' subscribed, and the cast and the new event-args object are skipped when nobody has.
            If (Not (Me.GetIPCompletedEvent) Is Nothing) Then
                ' The cast expects arg to be an InvokeCompletedEventArgs, and any other object
                ' type throws InvalidCastException here. A Nothing arg passes the cast but then
                ' fails on the next line, when its members are read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across as they are. A handler
                ' should look at Error and Cancelled before relying on the results. It can compare
                ' UserState with the token it passed when starting the call, to tell overlapping
                ' calls apart. The event is raised on whatever thread runs this callback.
                RaiseEvent GetIPCompleted(Me, New GetIPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelAsync(ByVal userState As Object)
            ' Re-declares the base overload and forwards straight to
            ' SoapHttpClientProtocol.CancelAsync. The base cancels the pending asynchronous call
            ' that was started with the same userState object, so callers must keep and reuse the
            ' token they started the call with.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute URL whose host is localhost, compared without regard
        ''' to case, and whose port is 1024 or higher; every other URL that parses gives False. The
        ''' test is purely on the host text, so a numeric loopback address naming the same machine
        ''' is not recognised.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty URL is turned away before parsing, so these inputs return False
            ' instead of reaching the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri requires an absolute URI. A relative path or malformed text throws
            ' UriFormatException, which is not caught here and reaches the caller. When the URL
            ' leaves out the port, Uri fills in the scheme's default, such as 80 for http and 443
            ' for https.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold. For example, an http URL with host localhost and port
            ' 8080 gives True, because 8080 is at least 1024. Host LocalHost with port 5000 also
            ' passes, because OrdinalIgnoreCase ignores letter case. Host localhost with no port
            ' gets the http default of 80, which is below 1024, so the result is False. Any other
            ' host name fails whatever its port.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Reached only when both the port test and the host test passed.
                Return true
            End If
            ' Covers a low port, a different host, or both.
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class CEzopSession
        
        ''' <summary>
        ''' Session data sent to the service as one object. Like every string field in this file,
        ''' fUzivatelField starts as Nothing. XmlSerializer leaves a Nothing string out of the
        ''' message entirely but writes an empty element for an empty string, so these two cases
        ''' look different on the wire.
        ''' </summary>
        Private fUzivatelField As String
        
        ''' <summary>
        ''' Held as plain text in memory and written into the XML message as ordinary element text.
        ''' This class applies no masking or encoding of its own.
        ''' </summary>
        Private fHesloField As String
        
        Private agendaField As String
        
        Private utvarField As String
        
        ''' <summary>
        ''' System.Guid is a structure, so uidField always holds a value. The serializer writes it
        ''' on every send even if it was never assigned, and the receiver cannot tell an assigned
        ''' value from the default.
        ''' </summary>
        Private uidField As System.Guid
        
        '''<remarks/>
        Public Property fUzivatel() As String
            Get
                ' The getter hands back the stored string reference as it is, with no trimming or
                ' defaulting, so a caller reading an unset value gets Nothing.
                Return Me.fUzivatelField
            End Get
            Set
                ' Setting Nothing after a value was set removes the element from the next
                ' serialized message. Setting an empty string keeps an empty element.
                Me.fUzivatelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property fHeslo() As String
            Get
                Return Me.fHesloField
            End Get
            Set
                Me.fHesloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property agenda() As String
            Get
                Return Me.agendaField
            End Get
            Set
                Me.agendaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property utvar() As String
            Get
                Return Me.utvarField
            End Get
            Set
                Me.utvarField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property uid() As System.Guid
            Get
                Return Me.uidField
            End Get
            Set
                ' Any Guid is accepted. Nothing here creates a new Guid automatically, so a
                ' session built in code carries the default value until a caller assigns one.
                Me.uidField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cPrilohaSmlouva
        
        ''' <summary>
        ''' Nazev and DataX travel together as one element. Nothing links the name to the bytes, and
        ''' neither is required to be set.
        ''' </summary>
        Private nazevField As String
        
        ''' <summary>
        ''' The byte array is held by reference, and the class never copies it on the way in or on
        ''' the way out.
        ''' </summary>
        Private dataXField() As Byte
        
        '''<remarks/>
        Public Property Nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property DataX() As Byte()
            Get
                ' Returns the same array instance that was assigned, so changing its bytes after
                ' assignment changes what will be serialized. Because of DataType base64Binary,
                ' the bytes are written as base64 text in which every 3 bytes become 4 characters:
                ' a 3-byte array gives 4 characters, and a 4-byte array gives 8 with padding. A
                ' Nothing array is left out.
                Return Me.dataXField
            End Get
            Set
                ' An empty array still produces the DataX element, with no text in it, whereas
                ' Nothing produces no element at all.
                Me.dataXField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cSouvisejici
        
        ''' <summary>
        ''' Small record of related data. Reads and writes go straight to these fields, so an
        ''' instance read from a response reflects exactly what the service sent. Any element that
        ''' is missing leaves its field as Nothing or as the type's default.
        ''' </summary>
        Private jIDField As String
        
        Private vecField As String
        
        Private nazevSouboruField As String
        
        ''' <summary>
        ''' uidPrilohaField is a String, not a Guid, so no GUID format is enforced and any text
        ''' makes the round trip unchanged.
        ''' </summary>
        Private uidPrilohaField As String
        
        ''' <summary>
        ''' Date is a value type, so it stays at Date.MinValue when a response lacks the element,
        ''' and it is always written when sending. A caller who needs to detect a missing value has
        ''' to compare against that default.
        ''' </summary>
        Private datumUlozeniField As Date
        
        '''<remarks/>
        Public Property JID() As String
            Get
                Return Me.jIDField
            End Get
            Set
                Me.jIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vec() As String
            Get
                Return Me.vecField
            End Get
            Set
                Me.vecField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NazevSouboru() As String
            Get
                Return Me.nazevSouboruField
            End Get
            Set
                Me.nazevSouboruField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property uidPriloha() As String
            Get
                Return Me.uidPrilohaField
            End Get
            Set
                Me.uidPrilohaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumUlozeni() As Date
            Get
                Return Me.datumUlozeniField
            End Get
            Set
                Me.datumUlozeniField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cTypDokumentuSUP
        
        ''' <summary>
        ''' XmlSerializer uses each property name as the element name exactly as written, including
        ''' letter case. Renaming zkratka, nazev, trida or Priznaky therefore changes the XML
        ''' contract with the service, even though Visual Basic itself ignores case in identifiers.
        ''' </summary>
        Private zkratkaField As String
        
        Private nazevField As String
        
        Private tridaField As String
        
        ''' <summary>
        ''' Long is a 64-bit type mapped to xs:long, so values beyond the Int32 range survive. The
        ''' number is stored as it is and is given no meaning inside this class.
        ''' </summary>
        Private priznakyField As Long
        
        '''<remarks/>
        Public Property zkratka() As String
            Get
                Return Me.zkratkaField
            End Get
            Set
                Me.zkratkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property trida() As String
            Get
                Return Me.tridaField
            End Get
            Set
                Me.tridaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Priznaky() As Long
            Get
                ' With Option Strict Off, assigning a Double or a String to Priznaky compiles and
                ' converts at run time. A Double is rounded to the nearest even integer, so 2.5
                ' becomes 2 and 3.5 becomes 4. Text that is not a number throws
                ' InvalidCastException during that conversion.
                Return Me.priznakyField
            End Get
            Set
                Me.priznakyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cIdokAutorizace
        
        ''' <summary>
        ''' Three independent strings with no format checks. Whatever text is assigned is sent
        ''' exactly as typed, including any surrounding spaces.
        ''' </summary>
        Private jmenoField As String
        
        Private emailField As String
        
        Private telefonField As String
        
        '''<remarks/>
        Public Property Jmeno() As String
            Get
                Return Me.jmenoField
            End Get
            Set
                Me.jmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As String
            Get
                ' No validation happens on read either: the getter returns the value the
                ' deserializer placed here, even if it is malformed.
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Telefon() As String
            Get
                Return Me.telefonField
            End Get
            Set
                Me.telefonField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cEvidKartaSUP
        
        ''' <summary>
        ''' Largest record in the file. It mixes identifiers, a long run of odesilatel-prefixed
        ''' strings, several Date, Integer and Boolean values, and an array of cPohybEK. uidField,
        ''' like every Guid, Integer, Boolean and Date field here, is a value type and is therefore
        ''' always serialized, whereas each string is left out while it is Nothing.
        ''' </summary>
        Private uidField As System.Guid
        
        Private jIDField As String
        
        Private cisloJednaciField As String
        
        Private iDKlentField As String
        
        Private idObchodniPripadField As String
        
        Private vecField As String
        
        Private popisField As String
        
        ''' <summary>
        ''' DatumZalozeni is a Date here, while cSpis and cEvidKartaAbra declare their DatumZalozeni
        ''' as String. Copying between these types needs a conversion. Under Option Strict Off a
        ''' direct assignment compiles and converts implicitly, producing text that depends on the
        ''' current culture.
        ''' </summary>
        Private datumZalozeniField As Date
        
        Private carovyKodField As String
        
        Private iDPotvrzeniField As String
        
        ''' <summary>
        ''' Integer fields default to 0 and are always sent, so an ID of 0 cannot be told apart from
        ''' an ID that was never set.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' JeStorno defaults to False and is written as xs:boolean text on every send, so an unset
        ''' flag reaches the service as an explicit False.
        ''' </summary>
        Private jeStornoField As Boolean
        
        ''' <summary>
        ''' idSpis is a separate Integer from ID, and the class keeps no relation between the two.
        ''' </summary>
        Private idSpisField As Integer
        
        Private skartacniznakField As String
        
        Private skartacnilhutaField As String
        
        Private spisovyznakField As String
        
        Private spisovypodznakField As String
        
        Private znackaField As String
        
        Private typdokumentuField As String
        
        Private odesilatelTitlprjmField As String
        
        Private odesilatelJmenoField As String
        
        Private odesilatelPrijmeniField As String
        
        Private odesilatelTitlzajmField As String
        
        Private odesilatelNazevField As String
        
        Private odesilatelIcField As String
        
        Private odesilatelRodneCslField As String
        
        ''' <summary>
        ''' Unlike the Date-typed fields of this class, odesilatelDatumNarozeni is a String. It
        ''' carries whatever text is assigned, and no date parsing happens in this class.
        ''' </summary>
        Private odesilatelDatumNarozeniField As String
        
        Private odesilatelCjField As String
        
        Private odesilatelUlicevpField As String
        
        Private odesilatelMestcastField As String
        
        Private odesilatelCastobceField As String
        
        Private odesilatelObecField As String
        
        Private odesilatelPscField As String
        
        Private odesilatelStatField As String
        
        Private odesilatelCisloDomField As String
        
        Private odesilatelCisloDomZnakField As String
        
        Private odesilatelCisloOrientField As String
        
        Private odesilatelCisloOrientPismField As String
        
        Private odesilatelEmailField As String
        
        Private odesilatelTelefonField As String
        
        Private odesilatelFaxField As String
        
        Private odesilatelUtvarField As String
        
        Private spisovyUzelOrginalField As String
        
        ''' <summary>
        ''' Array of cPohybEK items. XmlSerializer writes it as a PredanoNa wrapper element with one
        ''' cPohybEK child per entry, in array order. Nothing leaves out the wrapper, and an empty
        ''' array writes an empty wrapper.
        ''' </summary>
        Private predanoNaField() As cPohybEK
        
        ''' <summary>
        ''' This datumVyrizeni is a Date that stays at Date.MinValue when the element is absent. It
        ''' is independent of DatumZalozeni, and nothing checks that one comes before the other.
        ''' </summary>
        Private datumVyrizeniField As Date
        
        ''' <summary>
        ''' Kept as an opaque string. No parsing or splitting of the text happens here.
        ''' </summary>
        Private parametrySkenovaniField As String
        
        ''' <summary>
        ''' A Boolean handled like JeStorno: False by default and always written.
        ''' </summary>
        Private pouzeProSupIIField As Boolean
        
        '''<remarks/>
        Public Property uid() As System.Guid
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JID() As String
            Get
                Return Me.jIDField
            End Get
            Set
                Me.jIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaci() As String
            Get
                Return Me.cisloJednaciField
            End Get
            Set
                Me.cisloJednaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IDKlent() As String
            Get
                Return Me.iDKlentField
            End Get
            Set
                Me.iDKlentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdObchodniPripad() As String
            Get
                Return Me.idObchodniPripadField
            End Get
            Set
                Me.idObchodniPripadField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vec() As String
            Get
                Return Me.vecField
            End Get
            Set
                Me.vecField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumZalozeni() As Date
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CarovyKod() As String
            Get
                Return Me.carovyKodField
            End Get
            Set
                Me.carovyKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IDPotvrzeni() As String
            Get
                Return Me.iDPotvrzeniField
            End Get
            Set
                Me.iDPotvrzeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JeStorno() As Boolean
            Get
                Return Me.jeStornoField
            End Get
            Set
                Me.jeStornoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property idSpis() As Integer
            Get
                Return Me.idSpisField
            End Get
            Set
                Me.idSpisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property skartacniznak() As String
            Get
                Return Me.skartacniznakField
            End Get
            Set
                Me.skartacniznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property skartacnilhuta() As String
            Get
                Return Me.skartacnilhutaField
            End Get
            Set
                Me.skartacnilhutaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spisovyznak() As String
            Get
                Return Me.spisovyznakField
            End Get
            Set
                Me.spisovyznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spisovypodznak() As String
            Get
                Return Me.spisovypodznakField
            End Get
            Set
                Me.spisovypodznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property znacka() As String
            Get
                Return Me.znackaField
            End Get
            Set
                Me.znackaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property typdokumentu() As String
            Get
                Return Me.typdokumentuField
            End Get
            Set
                Me.typdokumentuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelTitlprjm() As String
            Get
                Return Me.odesilatelTitlprjmField
            End Get
            Set
                Me.odesilatelTitlprjmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelJmeno() As String
            Get
                Return Me.odesilatelJmenoField
            End Get
            Set
                Me.odesilatelJmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelPrijmeni() As String
            Get
                Return Me.odesilatelPrijmeniField
            End Get
            Set
                Me.odesilatelPrijmeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelTitlzajm() As String
            Get
                Return Me.odesilatelTitlzajmField
            End Get
            Set
                Me.odesilatelTitlzajmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelNazev() As String
            Get
                Return Me.odesilatelNazevField
            End Get
            Set
                Me.odesilatelNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelIc() As String
            Get
                Return Me.odesilatelIcField
            End Get
            Set
                Me.odesilatelIcField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelRodneCsl() As String
            Get
                Return Me.odesilatelRodneCslField
            End Get
            Set
                Me.odesilatelRodneCslField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelDatumNarozeni() As String
            Get
                Return Me.odesilatelDatumNarozeniField
            End Get
            Set
                Me.odesilatelDatumNarozeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCj() As String
            Get
                Return Me.odesilatelCjField
            End Get
            Set
                Me.odesilatelCjField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelUlicevp() As String
            Get
                Return Me.odesilatelUlicevpField
            End Get
            Set
                Me.odesilatelUlicevpField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelMestcast() As String
            Get
                Return Me.odesilatelMestcastField
            End Get
            Set
                Me.odesilatelMestcastField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCastobce() As String
            Get
                Return Me.odesilatelCastobceField
            End Get
            Set
                Me.odesilatelCastobceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelObec() As String
            Get
                Return Me.odesilatelObecField
            End Get
            Set
                Me.odesilatelObecField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelPsc() As String
            Get
                Return Me.odesilatelPscField
            End Get
            Set
                Me.odesilatelPscField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelStat() As String
            Get
                Return Me.odesilatelStatField
            End Get
            Set
                Me.odesilatelStatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloDom() As String
            Get
                Return Me.odesilatelCisloDomField
            End Get
            Set
                Me.odesilatelCisloDomField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloDomZnak() As String
            Get
                Return Me.odesilatelCisloDomZnakField
            End Get
            Set
                Me.odesilatelCisloDomZnakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloOrient() As String
            Get
                Return Me.odesilatelCisloOrientField
            End Get
            Set
                Me.odesilatelCisloOrientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloOrientPism() As String
            Get
                Return Me.odesilatelCisloOrientPismField
            End Get
            Set
                Me.odesilatelCisloOrientPismField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelEmail() As String
            Get
                Return Me.odesilatelEmailField
            End Get
            Set
                Me.odesilatelEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelTelefon() As String
            Get
                Return Me.odesilatelTelefonField
            End Get
            Set
                Me.odesilatelTelefonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelFax() As String
            Get
                Return Me.odesilatelFaxField
            End Get
            Set
                Me.odesilatelFaxField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelUtvar() As String
            Get
                Return Me.odesilatelUtvarField
            End Get
            Set
                Me.odesilatelUtvarField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SpisovyUzelOrginal() As String
            Get
                Return Me.spisovyUzelOrginalField
            End Get
            Set
                Me.spisovyUzelOrginalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PredanoNa() As cPohybEK()
            Get
                ' Returns the live array, not a copy. Replacing an element, or changing an item's
                ' properties through the returned array, alters this record.
                Return Me.predanoNaField
            End Get
            Set
                ' No copy is taken on assignment. Two records assigned the same array share its
                ' cPohybEK items, so editing one record's movement list also edits the other's.
                Me.predanoNaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property datumVyrizeni() As Date
            Get
                Return Me.datumVyrizeniField
            End Get
            Set
                Me.datumVyrizeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ParametrySkenovani() As String
            Get
                Return Me.parametrySkenovaniField
            End Get
            Set
                Me.parametrySkenovaniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PouzeProSupII() As Boolean
            Get
                Return Me.pouzeProSupIIField
            End Get
            Set
                Me.pouzeProSupIIField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cPohybEK
        
        ''' <summary>
        ''' One entry of cEvidKartaSUP.PredanoNa. Inside that wrapper, each instance is written as
        ''' an element named after this class, cPohybEK, and its six properties become child
        ''' elements.
        ''' </summary>
        Private spisovyUzelField As String
        
        Private uzivatelField As String
        
        Private stavField As String
        
        ''' <summary>
        ''' None of DatumOdeslani, DatumPrevzeti and DatumVyrizeni is checked against the others for
        ''' order. Each one stays at Date.MinValue when its element is missing from a response.
        ''' </summary>
        Private datumOdeslaniField As Date
        
        Private datumPrevzetiField As Date
        
        Private datumVyrizeniField As Date
        
        '''<remarks/>
        Public Property SpisovyUzel() As String
            Get
                Return Me.spisovyUzelField
            End Get
            Set
                Me.spisovyUzelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Uzivatel() As String
            Get
                Return Me.uzivatelField
            End Get
            Set
                Me.uzivatelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property stav() As String
            Get
                Return Me.stavField
            End Get
            Set
                ' stav is free text. No set of allowed values is enforced here, so any string,
                ' including Nothing, is stored.
                Me.stavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumOdeslani() As Date
            Get
                Return Me.datumOdeslaniField
            End Get
            Set
                Me.datumOdeslaniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumPrevzeti() As Date
            Get
                Return Me.datumPrevzetiField
            End Get
            Set
                Me.datumPrevzetiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumVyrizeni() As Date
            Get
                Return Me.datumVyrizeniField
            End Get
            Set
                Me.datumVyrizeniField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cOddilSpisu
        
        ''' <summary>
        ''' Minimal pair of an Integer id and a String nazev. The id is always written as a number,
        ''' 0 when unset, and the name only when it is not Nothing.
        ''' </summary>
        Private idField As Integer
        
        Private nazevField As String
        
        '''<remarks/>
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cSpis
        
        ''' <summary>
        ''' CisloEvidencni and CisloJednaci are both strings, and no relation between them is
        ''' enforced.
        ''' </summary>
        Private cisloEvidencniField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        ''' <summary>
        ''' DatumZalozeni is a String in this class, so it makes the round trip verbatim. Sorting or
        ''' comparing cSpis records by it compares characters, not dates, so the order depends
        ''' entirely on the text format the service uses.
        ''' </summary>
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' ID and JeStorno are value types and are sent on every serialization, as 0 and False when
        ''' untouched.
        ''' </summary>
        Private idField As Integer
        
        Private jeStornoField As Boolean
        
        '''<remarks/>
        Public Property CisloEvidencni() As String
            Get
                Return Me.cisloEvidencniField
            End Get
            Set
                Me.cisloEvidencniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaci() As String
            Get
                Return Me.cisloJednaciField
            End Get
            Set
                Me.cisloJednaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vec() As String
            Get
                Return Me.vecField
            End Get
            Set
                Me.vecField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumZalozeni() As String
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JeStorno() As Boolean
            Get
                Return Me.jeStornoField
            End Get
            Set
                Me.jeStornoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class ISDSHledani
        
        ''' <summary>
        ''' Two strings, nazev and idds, each written only when it is not Nothing. An instance with
        ''' both unset serializes as an element with no children.
        ''' </summary>
        Private nazevField As String
        
        Private iddsField As String
        
        '''<remarks/>
        Public Property nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                ' Because the Serializable attribute is present, runtime formatters copy instances
                ' by their private fields. Renaming nazevField would therefore change what those
                ' formatters record, while renaming the property would change the XML element.
                Me.nazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property idds() As String
            Get
                Return Me.iddsField
            End Get
            Set
                Me.iddsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cPodnik2
        
        ''' <summary>
        ''' All fourteen fields are Strings, including uid, which CEzopSession and cEvidKartaSUP
        ''' declare as Guid. Any text, whether or not it is a well-formed GUID, passes through.
        ''' </summary>
        Private jmenoField As String
        
        Private prijmeniField As String
        
        Private obchjmenoField As String
        
        Private uvpField As String
        
        Private obecField As String
        
        Private cdField As String
        
        Private corField As String
        
        Private pscField As String
        
        Private dodacipostaField As String
        
        ''' <summary>
        ''' kompletniadresat is stored separately from the other parts. Nothing recomputes it when
        ''' jmeno, obec or any other field changes, so it can disagree with them.
        ''' </summary>
        Private kompletniadresatField As String
        
        ''' <summary>
        ''' rcIcField is a single string with no format or length rule applied here.
        ''' </summary>
        Private rcIcField As String
        
        Private uidField As String
        
        Private iDDSField As String
        
        Private statField As String
        
        '''<remarks/>
        Public Property jmeno() As String
            Get
                Return Me.jmenoField
            End Get
            Set
                Me.jmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property prijmeni() As String
            Get
                Return Me.prijmeniField
            End Get
            Set
                Me.prijmeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property obchjmeno() As String
            Get
                Return Me.obchjmenoField
            End Get
            Set
                Me.obchjmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property uvp() As String
            Get
                Return Me.uvpField
            End Get
            Set
                Me.uvpField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property obec() As String
            Get
                Return Me.obecField
            End Get
            Set
                Me.obecField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cd() As String
            Get
                Return Me.cdField
            End Get
            Set
                Me.cdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cor() As String
            Get
                Return Me.corField
            End Get
            Set
                Me.corField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property psc() As String
            Get
                Return Me.pscField
            End Get
            Set
                Me.pscField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dodaciposta() As String
            Get
                Return Me.dodacipostaField
            End Get
            Set
                Me.dodacipostaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property kompletniadresat() As String
            Get
                Return Me.kompletniadresatField
            End Get
            Set
                Me.kompletniadresatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RcIc() As String
            Get
                Return Me.rcIcField
            End Get
            Set
                Me.rcIcField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IDDS() As String
            Get
                ' The property IDDS and the field iDDSField differ only in letter case.
                ' XmlSerializer takes the element name from the property, so the element is IDDS.
                Return Me.iDDSField
            End Get
            Set
                Me.iDDSField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property stat() As String
            Get
                Return Me.statField
            End Get
            Set
                Me.statField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cEvidKartaAbra
        
        ''' <summary>
        ''' Shares many field names with cEvidKartaSUP but is a separate type, and no conversion
        ''' exists between the two. Here DatumZalozeni is a String, there is no uid Guid and no
        ''' PredanoNa, and instead it adds JIDSPis, typpisemnosti, NazevDokumentu, uidDokument and
        ''' the sezpriloha array.
        ''' </summary>
        Private jIDField As String
        
        Private cisloJednaciField As String
        
        Private vecField As String
        
        Private popisField As String
        
        Private datumZalozeniField As String
        
        ''' <summary>
        ''' Value-type ID and JeStorno fields are always sent, as 0 and False when unset. Only
        ''' Nothing strings are dropped from the message.
        ''' </summary>
        Private idField As Integer
        
        Private jeStornoField As Boolean
        
        Private idSpisField As Integer
        
        ''' <summary>
        ''' JIDSPis is a String kept next to the Integer idSpis. There is no check that the two are
        ''' consistent with each other.
        ''' </summary>
        Private jIDSPisField As String
        
        Private skartacniznakField As String
        
        Private skartacnilhutaField As String
        
        Private spisovyznakField As String
        
        Private spisovypodznakField As String
        
        Private znackaField As String
        
        Private typpisemnostiField As String
        
        Private odesilatelTitlprjmField As String
        
        Private odesilatelJmenoField As String
        
        Private odesilatelPrijmeniField As String
        
        Private odesilatelTitlzajmField As String
        
        Private odesilatelNazevField As String
        
        Private odesilatelIcField As String
        
        Private odesilatelRodneCslField As String
        
        Private odesilatelDatumNarozeniField As String
        
        Private odesilatelCjField As String
        
        Private odesilatelUlicevpField As String
        
        Private odesilatelMestcastField As String
        
        Private odesilatelCastobceField As String
        
        Private odesilatelObecField As String
        
        Private odesilatelPscField As String
        
        Private odesilatelStatField As String
        
        Private odesilatelCisloDomField As String
        
        Private odesilatelCisloDomZnakField As String
        
        Private odesilatelCisloOrientField As String
        
        Private odesilatelCisloOrientPismField As String
        
        Private odesilatelEmailField As String
        
        Private odesilatelTelefonField As String
        
        Private odesilatelFaxField As String
        
        Private odesilatelUtvarField As String
        
        Private nazevDokumentuField As String
        
        ''' <summary>
        ''' uidDokument is a Guid, so it is always written, unlike the String uid of each cPriloha
        ''' in sezpriloha. Matching them requires a conversion between the two types.
        ''' </summary>
        Private uidDokumentField As System.Guid
        
        ''' <summary>
        ''' Array of cPriloha serialized as a sezpriloha wrapper with one cPriloha child per entry.
        ''' Entry order is kept on both writing and reading.
        ''' </summary>
        Private sezprilohaField() As cPriloha
        
        '''<remarks/>
        Public Property JID() As String
            Get
                Return Me.jIDField
            End Get
            Set
                Me.jIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaci() As String
            Get
                Return Me.cisloJednaciField
            End Get
            Set
                Me.cisloJednaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vec() As String
            Get
                Return Me.vecField
            End Get
            Set
                Me.vecField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DatumZalozeni() As String
            Get
                Return Me.datumZalozeniField
            End Get
            Set
                Me.datumZalozeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JeStorno() As Boolean
            Get
                Return Me.jeStornoField
            End Get
            Set
                Me.jeStornoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property idSpis() As Integer
            Get
                Return Me.idSpisField
            End Get
            Set
                Me.idSpisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JIDSPis() As String
            Get
                Return Me.jIDSPisField
            End Get
            Set
                Me.jIDSPisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property skartacniznak() As String
            Get
                Return Me.skartacniznakField
            End Get
            Set
                Me.skartacniznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property skartacnilhuta() As String
            Get
                Return Me.skartacnilhutaField
            End Get
            Set
                Me.skartacnilhutaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spisovyznak() As String
            Get
                Return Me.spisovyznakField
            End Get
            Set
                Me.spisovyznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property spisovypodznak() As String
            Get
                Return Me.spisovypodznakField
            End Get
            Set
                Me.spisovypodznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property znacka() As String
            Get
                Return Me.znackaField
            End Get
            Set
                Me.znackaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property typpisemnosti() As String
            Get
                Return Me.typpisemnostiField
            End Get
            Set
                Me.typpisemnostiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelTitlprjm() As String
            Get
                Return Me.odesilatelTitlprjmField
            End Get
            Set
                Me.odesilatelTitlprjmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelJmeno() As String
            Get
                Return Me.odesilatelJmenoField
            End Get
            Set
                Me.odesilatelJmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelPrijmeni() As String
            Get
                Return Me.odesilatelPrijmeniField
            End Get
            Set
                Me.odesilatelPrijmeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelTitlzajm() As String
            Get
                Return Me.odesilatelTitlzajmField
            End Get
            Set
                Me.odesilatelTitlzajmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelNazev() As String
            Get
                Return Me.odesilatelNazevField
            End Get
            Set
                Me.odesilatelNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelIc() As String
            Get
                Return Me.odesilatelIcField
            End Get
            Set
                Me.odesilatelIcField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelRodneCsl() As String
            Get
                Return Me.odesilatelRodneCslField
            End Get
            Set
                Me.odesilatelRodneCslField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelDatumNarozeni() As String
            Get
                Return Me.odesilatelDatumNarozeniField
            End Get
            Set
                Me.odesilatelDatumNarozeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCj() As String
            Get
                Return Me.odesilatelCjField
            End Get
            Set
                Me.odesilatelCjField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelUlicevp() As String
            Get
                Return Me.odesilatelUlicevpField
            End Get
            Set
                Me.odesilatelUlicevpField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelMestcast() As String
            Get
                Return Me.odesilatelMestcastField
            End Get
            Set
                Me.odesilatelMestcastField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCastobce() As String
            Get
                Return Me.odesilatelCastobceField
            End Get
            Set
                Me.odesilatelCastobceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelObec() As String
            Get
                Return Me.odesilatelObecField
            End Get
            Set
                Me.odesilatelObecField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelPsc() As String
            Get
                Return Me.odesilatelPscField
            End Get
            Set
                Me.odesilatelPscField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelStat() As String
            Get
                Return Me.odesilatelStatField
            End Get
            Set
                Me.odesilatelStatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloDom() As String
            Get
                Return Me.odesilatelCisloDomField
            End Get
            Set
                Me.odesilatelCisloDomField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloDomZnak() As String
            Get
                Return Me.odesilatelCisloDomZnakField
            End Get
            Set
                Me.odesilatelCisloDomZnakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloOrient() As String
            Get
                Return Me.odesilatelCisloOrientField
            End Get
            Set
                Me.odesilatelCisloOrientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelCisloOrientPism() As String
            Get
                Return Me.odesilatelCisloOrientPismField
            End Get
            Set
                Me.odesilatelCisloOrientPismField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelEmail() As String
            Get
                Return Me.odesilatelEmailField
            End Get
            Set
                Me.odesilatelEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelTelefon() As String
            Get
                Return Me.odesilatelTelefonField
            End Get
            Set
                Me.odesilatelTelefonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelFax() As String
            Get
                Return Me.odesilatelFaxField
            End Get
            Set
                Me.odesilatelFaxField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property odesilatelUtvar() As String
            Get
                Return Me.odesilatelUtvarField
            End Get
            Set
                Me.odesilatelUtvarField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NazevDokumentu() As String
            Get
                Return Me.nazevDokumentuField
            End Get
            Set
                Me.nazevDokumentuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property uidDokument() As System.Guid
            Get
                Return Me.uidDokumentField
            End Get
            Set
                Me.uidDokumentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sezpriloha() As cPriloha()
            Get
                ' Returns the live array reference, so resizing needs a new array to be assigned,
                ' while editing an element in place changes this record immediately.
                Return Me.sezprilohaField
            End Get
            Set
                Me.sezprilohaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.softhouse.cz/")>  _
    Partial Public Class cPriloha
        
        ''' <summary>
        ''' One attachment entry inside cEvidKartaAbra.sezpriloha. uid is a String here, with no
        ''' Guid format enforced.
        ''' </summary>
        Private uidField As String
        
        Private nazevField As String
        
        ''' <summary>
        ''' Each entry carries its own hlavni flag. Nothing in cPriloha or cEvidKartaAbra limits how
        ''' many entries in sezpriloha have it set to True, so none or several are possible.
        ''' </summary>
        Private hlavniField As Boolean
        
        '''<remarks/>
        Public Property uid() As String
            Get
                Return Me.uidField
            End Get
            Set
                Me.uidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property nazev() As String
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property hlavni() As Boolean
            Get
                ' Defaults to False and is always serialized, so entries built in code without
                ' setting hlavni reach the service marked False.
                Return Me.hlavniField
            End Get
            Set
                Me.hlavniField = value
            End Set
        End Property
    End Class
    
End Namespace
