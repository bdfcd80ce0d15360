' Defines the XML-serializable classes for the inbox element and its message listing in the
' Messaging v1 namespace, for reading and writing with XmlSerializer. InboxType holds one of four
' child elements in its Item property. On write, XmlSerializer picks the element name from Item's
' runtime type; on read, it puts an instance of the matching type into Item. SeznamZpravType
' carries an array of ZpravaType entries and a PocetZprav value. SeznamZpravPozadavekType carries
' filter fields, including a repeatable TypDatoveZpravy element. Constructors pre-create most
' nested objects and give array fields a zero-length array, but any property can still be set to
' Nothing afterwards.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace Inbox


    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class InboxType

        ''' <summary>
        ''' Holds an instance of whichever of the four types listed on Item was read or is to be
        ''' written. Serializing any other type fails, because no element name maps to it. Readers
        ''' must test the runtime type, for example with TypeOf, before casting.
        ''' </summary>
        Private itemField As Object

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SeznamZpravPozadavek", GetType(SeznamZpravPozadavekType)),
         System.Xml.Serialization.XmlElementAttribute("SeznamZpravVypis", GetType(SeznamZpravType)),
         System.Xml.Serialization.XmlElementAttribute("ZpravaChyba", GetType(ZpravaChybaType)),
         System.Xml.Serialization.XmlElementAttribute("ZpravaPozadavek", GetType(ZpravaPozadavekType))>
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set(value As Object)
                Me.itemField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class SeznamZpravType

        ''' <summary>
        ''' Each Zprava element maps to one array entry, in document order. There is no wrapper
        ''' element, because the property uses XmlElement rather than XmlArray.
        ''' </summary>
        Private zpravaField() As ZpravaType

        ''' <summary>
        ''' Unlike zpravaField, the constructor does not create this field, so it stays unset until
        ''' assigned or read from XML.
        ''' </summary>
        Private pocetZpravField As PocetType

        Public Sub New()
            MyBase.New()
            ' An upper bound of -1 gives a zero-length array, so a new listing has no entries
            ' rather than Nothing.
            Me.zpravaField = New ZpravaType(-1) {}
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Zprava")>
        Public Property Zprava() As ZpravaType()
            Get
                Return Me.zpravaField
            End Get
            Set(value As ZpravaType())
                Me.zpravaField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property PocetZprav() As PocetType
            Get
                Return Me.pocetZpravField
            End Get
            Set(value As PocetType)
                Me.pocetZpravField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class SeznamZpravPozadavekType

        Private zobrazitHromadneZpravyField As ZobrazitHromadneZpravyType

        Private zpravaDatumVytvoreniOdField As DatumXMLOmezenyRozsahType

        Private zpravaDatumVytvoreniDoField As DatumXMLOmezenyRozsahType

        ''' <summary>
        ''' Serialized in the Common v1 namespace rather than the class's Messaging namespace,
        ''' because of the namespace given on the IC property.
        ''' </summary>
        Private icField As SubjektICOType

        Private zpravaStatusField As ZpravaStatusType

        ''' <summary>
        ''' Each array entry becomes one TypDatoveZpravy element in the Common v1 namespace, so the
        ''' request can carry several of them.
        ''' </summary>
        Private typDatoveZpravyField() As TypDatoveZpravyType

        ''' <summary>
        ''' The only field of this class that the constructor leaves unset.
        ''' </summary>
        Private davkaIdZpracovaniField As MessageIdType1

        ''' <summary>
        ''' Creates every nested object except DavkaIdZpracovani, so callers can fill members such
        ''' as those of ZpravaDatumVytvoreniOd without creating the object first. Assigning Nothing
        ''' to a reference-typed property is how its element is left out of the output.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' A zero-length array, since the upper bound is -1, so no TypDatoveZpravy element is
            ' written until entries are added.
            Me.typDatoveZpravyField = New TypDatoveZpravyType(-1) {}
            Me.zpravaDatumVytvoreniDoField = New DatumXMLOmezenyRozsahType()
            Me.zpravaDatumVytvoreniOdField = New DatumXMLOmezenyRozsahType()
            Me.zpravaStatusField = New ZpravaStatusType()
            Me.zobrazitHromadneZpravyField = New ZobrazitHromadneZpravyType()
            Me.icField = New SubjektICOType()
        End Sub

        '''<remarks/>
        Public Property ZobrazitHromadneZpravy() As ZobrazitHromadneZpravyType
            Get
                Return Me.zobrazitHromadneZpravyField
            End Get
            Set(value As ZobrazitHromadneZpravyType)
                Me.zobrazitHromadneZpravyField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpravaDatumVytvoreniOd() As DatumXMLOmezenyRozsahType
            Get
                Return Me.zpravaDatumVytvoreniOdField
            End Get
            Set(value As DatumXMLOmezenyRozsahType)
                Me.zpravaDatumVytvoreniOdField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpravaDatumVytvoreniDo() As DatumXMLOmezenyRozsahType
            Get
                Return Me.zpravaDatumVytvoreniDoField
            End Get
            Set(value As DatumXMLOmezenyRozsahType)
                Me.zpravaDatumVytvoreniDoField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set(value As SubjektICOType)
                Me.icField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set(value As ZpravaStatusType)
                Me.zpravaStatusField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property TypDatoveZpravy() As TypDatoveZpravyType()
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set(value As TypDatoveZpravyType())
                Me.typDatoveZpravyField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property DavkaIdZpracovani() As MessageIdType1
            Get
                Return Me.davkaIdZpracovaniField
            End Get
            Set(value As MessageIdType1)
                Me.davkaIdZpracovaniField = Value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Partial Public Class ZpravaType

        Private zpravaIdField As MessageIdType1

        ''' <summary>
        ''' Left unset by the constructor, as is zpravaStatusField. Every other field in this class
        ''' is pre-created.
        ''' </summary>
        Private refIdPrenosuField As MessageIdType1

        Private icField As SubjektICOType

        Private zpravaDatumVytvoreniField As DatumCasType

        Private zpravaDatumPublikaceField As DatumCasType

        Private zpravaStatusField As ZpravaStatusType

        ''' <summary>
        ''' Holds a single value here, whereas SeznamZpravPozadavekType uses an array of the same
        ''' type for its filter.
        ''' </summary>
        Private typDatoveZpravyField As TypDatoveZpravyType

        Private zpravaNazevField As ZpravaNazevType

        ''' <summary>
        ''' Pre-creates six of the eight fields, so a new message already has objects for its ID,
        ''' IC, both dates, TypDatoveZpravy and ZpravaNazev.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.zpravaNazevField = New ZpravaNazevType()
            Me.typDatoveZpravyField = New TypDatoveZpravyType()
            Me.zpravaDatumVytvoreniField = New DatumCasType()
            Me.icField = New SubjektICOType()
            Me.zpravaIdField = New MessageIdType1()
            Me.zpravaDatumPublikaceField = New DatumCasType()
        End Sub

        '''<remarks/>
        Public Property ZpravaId() As MessageIdType1
            Get
                Return Me.zpravaIdField
            End Get
            Set(value As MessageIdType1)
                Me.zpravaIdField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property RefIdPrenosu() As MessageIdType1
            Get
                Return Me.refIdPrenosuField
            End Get
            Set(value As MessageIdType1)
                Me.refIdPrenosuField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set(value As SubjektICOType)
                Me.icField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpravaDatumVytvoreni() As DatumCasType
            Get
                Return Me.zpravaDatumVytvoreniField
            End Get
            Set(value As DatumCasType)
                Me.zpravaDatumVytvoreniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpravaDatumPublikace() As DatumCasType
            Get
                Return Me.zpravaDatumPublikaceField
            End Get
            Set(value As DatumCasType)
                Me.zpravaDatumPublikaceField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set(value As ZpravaStatusType)
                Me.zpravaStatusField = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
        Public Property TypDatoveZpravy() As TypDatoveZpravyType
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set(value As TypDatoveZpravyType)
                Me.typDatoveZpravyField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property ZpravaNazev() As ZpravaNazevType
            Get
                Return Me.zpravaNazevField
            End Get
            Set(value As ZpravaNazevType)
                Me.zpravaNazevField = Value
            End Set
        End Property
    End Class

End Namespace
