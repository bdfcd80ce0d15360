' Maps a messaging envelope header, an open-ended processing block, a control-link record and
' several identifier types to XML through XmlSerializer attributes, with each class bound to its
' own schema namespace. EnvelopeHeaderType creates most of its child objects up front, which
' decides what a fresh or partly received header contains. MessageIdType1, IdentifikacniCisloType8
' and IdentifikacniCisloType9 add no members, and their XmlType attributes give the XML type name
' without the numeric suffix. The two IdentifikacniCisloType classes share that XML name, so their
' namespaces are what tell them apart. The classes hold data only; no member validates or derives
' a value.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace Inbox
    
    ''' <summary>
    ''' Element names come from the property names, while the XML namespace comes from the type
    ''' attribute unless a property overrides it. XmlSerializer leaves out a property whose value is
    ''' Nothing, so a header written from a new instance still carries the six objects the
    ''' constructor creates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class EnvelopeHeaderType
        
        ''' <summary>
        ''' Both identifier fields use MessageIdType1, so on the wire they are typed as
        ''' "MessageIdType" in the Common namespace, not in this class's Messaging namespace.
        ''' </summary>
        Private transactionIdField As MessageIdType1
        
        ''' <summary>
        ''' Holds an identifier that points at another message's transaction. Nothing here links it
        ''' to TransactionId or checks it.
        ''' </summary>
        Private referenceTransactionIdField As MessageIdType1
        
        Private dateTimeCreatedField As DatumCasType
        
        Private senderField As SenderSubjectType
        
        Private recipientField As RecipientSubjectType
        
        Private authenticationField As AuthenticationType
        
        ''' <summary>
        ''' Of all the fields, only this one is not created in the constructor. It stays Nothing,
        ''' and its element is left out of the output, until a caller assigns a SequenceType.
        ''' </summary>
        Private sequenceField As SequenceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TransactionId() As MessageIdType1
            Get
                Return Me.transactionIdField
            End Get
            Set
                Me.transactionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ReferenceTransactionId() As MessageIdType1
            Get
                Return Me.referenceTransactionIdField
            End Get
            Set
                Me.referenceTransactionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateTimeCreated() As DatumCasType
            Get
                Return Me.dateTimeCreatedField
            End Get
            Set
                Me.dateTimeCreatedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sender() As SenderSubjectType
            Get
                Return Me.senderField
            End Get
            Set
                Me.senderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Recipient() As RecipientSubjectType
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Authentication() As AuthenticationType
            Get
                Return Me.authenticationField
            End Get
            Set
                Me.authenticationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sequence() As SequenceType
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer calls this parameterless constructor before it reads the child elements. A
        ''' received header with no Authentication, Sender or similar element therefore still
        ''' returns a non-null, empty object for those properties, not Nothing. Code that tests
        ''' these properties for Nothing to find missing elements will not see the absence.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Each assignment is independent of the others, so their order does not matter. Each
            ' new header gets its own instances, so changing one header's Sender does not affect
            ' another header.
            Me.authenticationField = New AuthenticationType
            Me.recipientField = New RecipientSubjectType
            Me.senderField = New SenderSubjectType
            Me.dateTimeCreatedField = New DatumCasType
            Me.referenceTransactionIdField = New MessageIdType1
            ' Both identifiers start as separate empty MessageIdType1 objects, and assigning one
            ' does not change the other.
            Me.transactionIdField = New MessageIdType1
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="MessageIdType", Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
    Public Class MessageIdType1
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ProcessingType
        
        ''' <summary>
        ''' Unlike the header, this class does not create its field, so Any is Nothing on a new
        ''' instance and nothing is written for it.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class VazbaKontrolniType
        
        ''' <summary>
        ''' None of this class's fields are set in a constructor. Every property starts as Nothing,
        ''' and the serializer omits it until it is assigned.
        ''' </summary>
        Private kRKIdField As IdentifikatorType
        
        Private kontrolaPopisField As TextType
        
        Private levaStranaPopisField As TextType
        
        Private pravaStranaPopisField As TextType
        
        Private kontrolaStavField As StavKRKType
        
        ''' <summary>
        ''' The left and right sides each have a matching triple: an IC of type SubjektICOType, a
        ''' name and an amount. Any change to one side should be mirrored in the paired fields of
        ''' the other so the record stays symmetric.
        ''' </summary>
        Private levaStranaICField As SubjektICOType
        
        Private levaStranaNazevField As TextType
        
        Private levaStranaCastkaField As FinancniCastkaType
        
        Private pravaStranaICField As SubjektICOType
        
        Private pravaStranaNazevField As TextType
        
        Private pravaStranaCastkaField As FinancniCastkaType
        
        ''' <summary>
        ''' The difference is stored as its own value and read or written as given. No code in this
        ''' class computes it from LevaStranaCastka and PravaStranaCastka, so keeping it consistent
        ''' is up to whoever fills the record.
        ''' </summary>
        Private castkaRozdilField As FinancniCastkaType
        
        '''<remarks/>
        Public Property KRKId() As IdentifikatorType
            Get
                Return Me.kRKIdField
            End Get
            Set
                Me.kRKIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KontrolaPopis() As TextType
            Get
                Return Me.kontrolaPopisField
            End Get
            Set
                Me.kontrolaPopisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaPopis() As TextType
            Get
                Return Me.levaStranaPopisField
            End Get
            Set
                Me.levaStranaPopisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaPopis() As TextType
            Get
                Return Me.pravaStranaPopisField
            End Get
            Set
                Me.pravaStranaPopisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KontrolaStav() As StavKRKType
            Get
                ' KontrolaStav is of type StavKRKType and is separate from the descriptive text
                ' fields, so setting the status does not change KontrolaPopis or the side
                ' descriptions.
                Return Me.kontrolaStavField
            End Get
            Set
                Me.kontrolaStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaIC() As SubjektICOType
            Get
                Return Me.levaStranaICField
            End Get
            Set
                Me.levaStranaICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaNazev() As TextType
            Get
                Return Me.levaStranaNazevField
            End Get
            Set
                Me.levaStranaNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaCastka() As FinancniCastkaType
            Get
                Return Me.levaStranaCastkaField
            End Get
            Set
                Me.levaStranaCastkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaIC() As SubjektICOType
            Get
                Return Me.pravaStranaICField
            End Get
            Set
                Me.pravaStranaICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaNazev() As TextType
            Get
                Return Me.pravaStranaNazevField
            End Get
            Set
                Me.pravaStranaNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaCastka() As FinancniCastkaType
            Get
                Return Me.pravaStranaCastkaField
            End Get
            Set
                Me.pravaStranaCastkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CastkaRozdil() As FinancniCastkaType
            Get
                ' Like the other members, this getter returns the stored reference itself, so
                ' changing the returned object changes this record.
                Return Me.castkaRozdilField
            End Get
            Set
                Me.castkaRozdilField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1")>  _
    Public Class IdentifikacniCisloType9
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class IdentifikacniCisloType8
        Inherits TextType
    End Class
    
End Namespace
