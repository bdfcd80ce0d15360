' Declares the XML mapping for a message envelope and two Messaging-namespace parts. MessageType
' holds a header, a body, a footer and an ID attribute, and MessageHeaderType holds an identifier,
' a creation time and a record type. Both of those constructors build their child objects up
' front. A new message can therefore be filled through nested properties such as
' MessageHeader.MessageId without null checks, and serializing it writes those elements even when
' they were never set. ZpravaChybaType and ZpravaPozadavekType qualify their child elements with
' the Messaging namespace rather than the Cus one, so they do not mix with the envelope types.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Namespace Inbox
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
    System.SerializableAttribute(),
    System.Diagnostics.DebuggerStepThroughAttribute(),
    System.ComponentModel.DesignerCategoryAttribute("code"),
    System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Cus:v1")>
    Public Class MessageHeaderType

        ''' <summary>
        ''' The serializer writes public properties in declaration order, so MessageId,
        ''' DateTimeCreated and RecordType appear in that sequence in the XML. Reordering these
        ''' members changes the element order in the output.
        ''' </summary>
        Private messageIdField As MessageIdType

        Private dateTimeCreatedField As DatumCasType

        ''' <summary>
        ''' This is the same DruhReportuType used by UpominkaZaznamUcetni.VykazTyp, so a value read
        ''' from one can be assigned to the other without conversion.
        ''' </summary>
        Private recordTypeField As DruhReportuType

        '''<remarks/>
        Public Property MessageId() As MessageIdType
            Get
                Return Me.messageIdField
            End Get
            Set
                ' The setter accepts Nothing. Assigning Nothing undoes the constructor's default,
                ' and the MessageId element is then left out when serializing.
                Me.messageIdField = value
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
        Public Property RecordType() As DruhReportuType
            Get
                Return Me.recordTypeField
            End Get
            Set
                Me.recordTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' The serializer needs this parameterless constructor to create instances when reading
        ''' XML. Because it fills all three fields first, any header element missing from the input
        ''' keeps an empty default object rather than Nothing after deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.recordTypeField = New DruhReportuType()
            Me.dateTimeCreatedField = New DatumCasType()
            Me.messageIdField = New MessageIdType()
        End Sub

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
        System.SerializableAttribute(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.ComponentModel.DesignerCategoryAttribute("code"),
        System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Cus:v1")>
    Public Class MessageIdType
        Inherits IdentifikatorType

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
        System.SerializableAttribute(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.ComponentModel.DesignerCategoryAttribute("code"),
        System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Cus:v1")>
    Public Class MessageType

        Private messageHeaderField As MessageHeaderType

        Private messageBodyField As MessageBodyType

        Private messageFooterField As MessageFooterType

        ''' <summary>
        ''' This is the only member of MessageType without a default. It stays Nothing until set,
        ''' and a Nothing string attribute is omitted from serialized output.
        ''' </summary>
        Private idField As String

        '''<remarks/>
        Public Property MessageHeader() As MessageHeaderType
            Get
                Return Me.messageHeaderField
            End Get
            Set
                Me.messageHeaderField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MessageBody() As MessageBodyType
            Get
                Return Me.messageBodyField
            End Get
            Set
                Me.messageBodyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MessageFooter() As MessageFooterType
            Get
                Return Me.messageFooterField
            End Get
            Set
                Me.messageFooterField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>
        Public Property ID() As String
            Get
                ' The value is written as an attribute of type xs:ID rather than as an element.
                ' Within one XML document it must be a valid XML name that no other ID attribute
                ' repeats.
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        ''' <summary>
        ''' Builds footer, body and header before any caller touches them. The order of these three
        ''' assignments has no effect because the objects are independent. A deserialized message
        ''' never has these parts Nothing even if the input omits them, while ID stays unset.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.messageFooterField = New MessageFooterType()
            Me.messageBodyField = New MessageBodyType()
            Me.messageHeaderField = New MessageHeaderType()
        End Sub

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
        System.SerializableAttribute(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.ComponentModel.DesignerCategoryAttribute("code"),
        System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Class ZpravaChybaType

        ''' <summary>
        ''' No constructor initializes these three fields. Each stays Nothing until assigned and is
        ''' omitted from output while Nothing, so readers of a deserialized instance must null-check
        ''' every one.
        ''' </summary>
        Private chybaIdField As TextType1

        Private chybaTextField As TextType1

        Private chybaUrlField As TextType1

        '''<remarks/>
        Public Property ChybaId() As TextType1
            Get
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
        System.SerializableAttribute(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.ComponentModel.DesignerCategoryAttribute("code"),
        System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Class ZpravaPozadavekType

        ''' <summary>
        ''' The field is typed as MessageIdType1, a different class from the Cus MessageIdType
        ''' above. Values of the two types are not interchangeable.
        ''' </summary>
        Private zpravaIdField As MessageIdType1

        '''<remarks/>
        Public Property ZpravaId() As MessageIdType1
            Get
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Pre-creates the identifier, so ZpravaId is not Nothing on a new instance. On a
        ''' deserialized instance it also stays non-Nothing when the input lacks that element.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.zpravaIdField = New MessageIdType1()
        End Sub

    End Class

End Namespace
