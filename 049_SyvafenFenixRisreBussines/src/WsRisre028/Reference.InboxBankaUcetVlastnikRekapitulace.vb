' Maps a set of XML messages to plain .NET classes for System.Xml.Serialization.XmlSerializer. The
' messages are batch and list requests and replies about bank accounts and their owners, a
' messaging inbox envelope, and a recapitulation report with header and rows. Each class is a
' property bag: a private field, a public property over it, and attributes that tell the
' serializer the element or attribute name, the schema namespace and the XSD data type. Data flows
' from the outer message types through arrays of Polozka or VykazRadek items down to
' simple-content leaf types that carry one text value plus optional attributes. No state is shared
' between instances and no call order is required beyond setting properties before serializing.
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
    ''' Adds no members to PocetType and exists only to give a distinct XML type name in the Risre
    ''' Types namespace. The XmlInclude tells the serializer that a property declared as RokType may
    ''' hold an AplikaceHlavickaRokType instance, which is then written with an xsi:type marker.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class RokType
        Inherits PocetType
    End Class
    
    ''' <summary>
    ''' Request body in the Messaging namespace. The serializer writes properties as child elements
    ''' in declaration order, so reordering properties changes the XML order. Any reference-typed
    ''' property left as Nothing is omitted from the output rather than written empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SeznamZpravPozadavekType
        
        ''' <summary>
        ''' ZobrazitHromadneZpravyType is listed among IndikatorXmlType's included subtypes, so this
        ''' element carries a Boolean as its text content.
        ''' </summary>
        Private zobrazitHromadneZpravyField As ZobrazitHromadneZpravyType
        
        ''' <summary>
        ''' Lower bound of the creation-date filter; paired with the upper bound below, and either
        ''' may be left Nothing to leave that side open.
        ''' </summary>
        Private zpravaDatumVytvoreniOdField As DatumType
        
        Private zpravaDatumVytvoreniDoField As DatumType
        
        Private icField As SubjektICOType
        
        Private zpravaStatusField As ZpravaStatusType
        
        ''' <summary>
        ''' Serialized without a wrapper element: each array entry becomes its own sibling
        ''' TypDatoveZpravy element. A Nothing or empty array writes no elements, and on reading,
        ''' absent elements leave the property Nothing rather than an empty array.
        ''' </summary>
        Private typDatoveZpravyField() As TypDatoveZpravyType
        
        Private davkaIdZpracovaniField As MessageIdType
        
        Public Property ZobrazitHromadneZpravy() As ZobrazitHromadneZpravyType
            Get
                Return Me.zobrazitHromadneZpravyField
            End Get
            Set
                Me.zobrazitHromadneZpravyField = value
            End Set
        End Property
        
        Public Property ZpravaDatumVytvoreniOd() As DatumType
            Get
                Return Me.zpravaDatumVytvoreniOdField
            End Get
            Set
                Me.zpravaDatumVytvoreniOdField = value
            End Set
        End Property
        
        Public Property ZpravaDatumVytvoreniDo() As DatumType
            Get
                Return Me.zpravaDatumVytvoreniDoField
            End Get
            Set
                Me.zpravaDatumVytvoreniDoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Places this element in the Common namespace rather than the Messaging namespace of the
        ''' class; a reader expecting the element under the class namespace would not match it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set
                Me.zpravaStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The explicit element name keeps the singular XML name for each repeated item of the
        ''' array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType()
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        Public Property DavkaIdZpracovani() As MessageIdType
            Get
                Return Me.davkaIdZpracovaniField
            End Get
            Set
                Me.davkaIdZpracovaniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Simple-content element whose text is a Boolean, with an optional objektID attribute and room
    ''' for any other attributes. The XmlInclude list names the subclasses that may appear where
    ''' this type is declared, so the serializer recognizes their xsi:type values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZobrazitHromadneZpravyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VlastnikOsobaNepodnikajiciPriznakType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriznakType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class IndikatorXmlType
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As Boolean
        
        ''' <summary>
        ''' Declared as xs:token for the schema; the value is kept as a plain String and the class
        ''' itself does no whitespace handling or checking.
        ''' </summary>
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
        ''' On reading, attributes that match no other member land in this array; on writing they
        ''' are emitted again, so unknown attributes survive a round trip.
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
        ''' Element text is parsed as xs:boolean, so only true, false, 1 or 0 are accepted and other
        ''' text raises an error during deserialization. Because Boolean is a value type, an unset
        ''' instance still writes false.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Boolean
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as IndikatorXmlType but the text is a date. The XmlInclude list covers both
    ''' direct subclasses and DatumType1's own subclasses, so any of them can stand in for a
    ''' property declared as DatumType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SplatnostDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VlastnikNarozeniDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetAktualizaceDatumType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class DatumType
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As Date
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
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
        ''' With DataType date only the year, month and day are written and read, so any time-of-day
        ''' part of the Date is dropped on a round trip. An instance whose Value was never set still
        ''' writes Date's default value, because the field is a value type.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="date")>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Shares the XML name DatumType with its base but lives in the Risre Types namespace; the
    ''' TypeName keeps the XML name while the trailing 1 avoids a clash between the two .NET class
    ''' names. It repeats the XmlInclude entries so polymorphism works when a property is declared
    ''' with this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SplatnostDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetAktualizaceDatumType)),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatumType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class DatumType1
        Inherits DatumType
    End Class
    
    ''' <summary>
    ''' Envelope holding exactly one of four possible payloads in a single Object property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class InboxType
        
        ''' <summary>
        ''' Holds whichever payload instance was read or assigned; its runtime type decides the
        ''' element name used.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' The serializer picks the element name from Item's runtime type. Assigning a
        ''' ZpravaChybaType writes a ZpravaChyba element, and reading a SeznamZpravVypis element
        ''' yields a SeznamZpravType. An object of a type not listed here makes serialization fail,
        ''' and Nothing writes no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SeznamZpravPozadavek", GetType(SeznamZpravPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamZpravVypis", GetType(SeznamZpravType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaChyba", GetType(ZpravaChybaType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaPozadavek", GetType(ZpravaPozadavekType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply to a bank-account owner batch: a flat list of per-item results with no batch-level
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaBankaUcetVlastnikVysledekType
        
        Private polozkaField() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType
        
        ''' <summary>
        ''' Items are written as repeated Polozka elements directly under this element, with no
        ''' wrapping list element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One result entry. It carries a Cislo attribute of the same form as the request item
    ''' DavkaSeznamPolozkaBankaUcetVlastnikType, along with a processing flag and a detailed
    ''' processing report.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType
        
        ''' <summary>
        ''' PriznakType is one of IndikatorXmlType's included subtypes, so this flag is a Boolean
        ''' written as element text.
        ''' </summary>
        Private zpracovaniPriznakField As PriznakType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        Private cisloField As String
        
        Public Property ZpracovaniPriznak() As PriznakType
            Get
                Return Me.zpracovaniPriznakField
            End Get
            Set
                Me.zpracovaniPriznakField = value
            End Set
        End Property
        
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as String and only declared as xs:positiveInteger; nothing in this class parses it
        ''' or checks that it is a positive number, so the value is passed through as text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Processing report: one overall TypMaximum value plus a list of individual entries, each
    ''' carrying its own Typ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZpracovaniHlaseniType
        
        ''' <summary>
        ''' Sits at the same level as the entries but is a separate value; nothing in this class
        ''' computes it from the Polozka entries' Typ values, so keeping the two consistent is left
        ''' to whoever fills the object.
        ''' </summary>
        Private typMaximumField As ZpracovaniVysledekTypType
        
        Private polozkaField() As ZpracovaniHlaseniTypePolozka
        
        Public Property TypMaximum() As ZpracovaniVysledekTypType
            Get
                Return Me.typMaximumField
            End Get
            Set
                Me.typMaximumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As ZpracovaniHlaseniTypePolozka()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AnonymousType marks this as the unnamed type of the Polozka element nested inside
    ''' ZpracovaniHlaseniType, so it has no XML type name of its own and cannot be referenced or
    ''' written as an xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZpracovaniHlaseniTypePolozka
        
        Private typField As ZpracovaniVysledekTypType
        
        Private idField As ZpracovaniVysledekIDType
        
        Private textField As ZpracovaniVysledekTextType
        
        Public Property Typ() As ZpracovaniVysledekTypType
            Get
                Return Me.typField
            End Get
            Set
                Me.typField = value
            End Set
        End Property
        
        Public Property ID() As ZpracovaniVysledekIDType
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Text() As ZpracovaniVysledekTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Batch request: an external batch identifier, a MistoFinancni value and the list of account
    ''' items to process.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaBankaUcetVlastnikType
        
        ''' <summary>
        ''' DavkaIdExterniType is listed as a subtype of IDType, so its text is declared as xs:ID.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private polozkaField() As DavkaSeznamPolozkaBankaUcetVlastnikType
        
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property
        
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each array entry becomes a separate Polozka element; an empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaSeznamPolozkaBankaUcetVlastnikType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Simple-content type whose only member is element text declared as xs:ID. XmlInclude lets
    ''' DavkaIdExterniType be used wherever IDType is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DavkaIdExterniType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class IDType
        
        Private valueField As String
        
        ''' <summary>
        ''' The xs:ID declaration belongs to the schema; the property itself stores any String
        ''' assigned to it without checking.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="ID")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One request entry: a numbered bank account. Cislo is an attribute while BankaUcet is a child
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaSeznamPolozkaBankaUcetVlastnikType
        
        Private bankaUcetField As BankaUcetType
        
        Private cisloField As String
        
        Public Property BankaUcet() As BankaUcetType
            Get
                Return Me.bankaUcetField
            End Get
            Set
                Me.bankaUcetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text typed as xs:positiveInteger but stored as String, with no conversion or range check
        ''' in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Account details with several identification elements and an owner block; the serializer
    ''' treats every one of them as optional, so any combination may be present or Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class BankaUcetType
        
        Private statField As BankaUcetStatType
        
        Private kodField As BankaUcetKodType
        
        Private cisloField As BankaUcetCisloType
        
        Private iBANField As BankaUcetIBANType
        
        Private vlastnikField As BankaUcetVlastnikType
        
        Public Property Stat() As BankaUcetStatType
            Get
                Return Me.statField
            End Get
            Set
                Me.statField = value
            End Set
        End Property
        
        Public Property Kod() As BankaUcetKodType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property Cislo() As BankaUcetCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        Public Property IBAN() As BankaUcetIBANType
            Get
                Return Me.iBANField
            End Get
            Set
                Me.iBANField = value
            End Set
        End Property
        
        Public Property Vlastnik() As BankaUcetVlastnikType
            Get
                Return Me.vlastnikField
            End Get
            Set
                Me.vlastnikField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Owner record whose fields cover both organisation-style data (Nazev, IC, DIC) and
    ''' person-style data (Jmeno, Prijmeni, NarozeniDatum), selected by Typ. The class enforces no
    ''' rule about which fields go with which Typ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class BankaUcetVlastnikType
        
        Private typField As VlastnikTypType
        
        Private icField As SubjektICOType
        
        Private dICField As DICType
        
        Private nazevField As VlastnikNazevType
        
        ''' <summary>
        ''' A subtype of IndikatorXmlType, so this flag is a Boolean written as element text.
        ''' </summary>
        Private osobaNepodnikajiciPriznakField As VlastnikOsobaNepodnikajiciPriznakType
        
        Private jmenoField As VlastnikJmenoType
        
        Private prijmeniField As VlastnikPrijmeniType
        
        ''' <summary>
        ''' A subtype of DatumType, so only the date part is written.
        ''' </summary>
        Private narozeniDatumField As VlastnikNarozeniDatumType
        
        Public Property Typ() As VlastnikTypType
            Get
                Return Me.typField
            End Get
            Set
                Me.typField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IC and DIC are read and written in the Common namespace, unlike the rest of this class's
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property DIC() As DICType
            Get
                Return Me.dICField
            End Get
            Set
                Me.dICField = value
            End Set
        End Property
        
        Public Property Nazev() As VlastnikNazevType
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        Public Property OsobaNepodnikajiciPriznak() As VlastnikOsobaNepodnikajiciPriznakType
            Get
                Return Me.osobaNepodnikajiciPriznakField
            End Get
            Set
                Me.osobaNepodnikajiciPriznakField = value
            End Set
        End Property
        
        Public Property Jmeno() As VlastnikJmenoType
            Get
                Return Me.jmenoField
            End Get
            Set
                Me.jmenoField = value
            End Set
        End Property
        
        Public Property Prijmeni() As VlastnikPrijmeniType
            Get
                Return Me.prijmeniField
            End Get
            Set
                Me.prijmeniField = value
            End Set
        End Property
        
        Public Property NarozeniDatum() As VlastnikNarozeniDatumType
            Get
                Return Me.narozeniDatumField
            End Get
            Set
                Me.narozeniDatumField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same content as DavkaBankaUcetVlastnikVysledekType but is a separate .NET type with
    ''' its own XML name, so instances of the two are not interchangeable in code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SeznamBankaUcetVlastnikOdpovedType
        
        Private polozkaField() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType
        
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same items as DavkaBankaUcetVlastnikType, but without the external batch identifier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SeznamBankaUcetVlastnikType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private polozkaField() As DavkaSeznamPolozkaBankaUcetVlastnikType
        
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaSeznamPolozkaBankaUcetVlastnikType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Report document with a header and repeated rows. TypeName drops the trailing 1, so the XML
    ''' name is VykazRekapitulaceFIN112OSSType in its report-specific namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="VykazRekapitulaceFIN112OSSType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2017:v1")>  _
    Public Class VykazRekapitulaceFIN112OSSType1
        
        Private vykazHlavickaField As VykazHlavickaType
        
        Private vykazRadekField() As VykazRekapitulaceFIN112OSSTypeVykazRadek1
        
        ''' <summary>
        ''' The header element uses the general Vykaz namespace, not the report-specific namespace
        ''' of this class, so the two namespaces mix inside one document.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:v1")>  _
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Rows are repeated VykazRadek elements without a wrapper, written in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazRekapitulaceFIN112OSSTypeVykazRadek1()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Report header: the time the report was put together and the MistoFinancni it belongs to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:v1")>  _
    Public Class VykazHlavickaType
        
        Private sestaveniDatumCasField As DatumCasType1
        
        Private mistoFinancniField As MistoFinancniType
        
        Public Property SestaveniDatumCas() As DatumCasType1
            Get
                Return Me.sestaveniDatumCasField
            End Get
            Set
                Me.sestaveniDatumCasField = value
            End Set
        End Property
        
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One report row: a row number and four amounts. AnonymousType means the row type has no XML
    ''' type name of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2017:v1")>  _
    Public Class VykazRekapitulaceFIN112OSSTypeVykazRadek1
        
        Private radekCisloField As VykazRekapitulaceRadekCisloType1
        
        ''' <summary>
        ''' The four amounts are independent CastkaType values; the class computes no relation
        ''' between the approved, changed, final and actual figures.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        Private rozpocetKonecnyField As CastkaType
        
        Private skutecnostField As CastkaType
        
        Public Property RadekCislo() As VykazRekapitulaceRadekCisloType1
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        Public Property RozpocetKonecny() As CastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        Public Property Skutecnost() As CastkaType
            Get
                Return Me.skutecnostField
            End Get
            Set
                Me.skutecnostField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Inherits everything from IdentifikatorType. TypeName keeps the XML name
    ''' VykazRekapitulaceRadekCisloType in the report namespace, while the trailing 1 keeps the .NET
    ''' class name unique.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="VykazRekapitulaceRadekCisloType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2017:v1")>  _
    Public Class VykazRekapitulaceRadekCisloType1
        Inherits IdentifikatorType
    End Class
End Namespace
