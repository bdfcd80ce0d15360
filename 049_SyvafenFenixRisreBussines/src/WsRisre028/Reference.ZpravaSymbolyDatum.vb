' Holds the data classes that XmlSerializer maps to and from the Risre and Messaging SOAP message
' XML, across several XML namespaces. Each class keeps plain private fields behind get/set
' properties and has no logic of its own; the serialization attributes alone decide whether a
' member becomes a child element, an XML attribute or the element's text. A message list
' (SeznamZpravType) holds message records (ZpravaType), which refer to the date, code and count
' wrapper classes, while a request (ZpravaPozadavekType) carries only a message id. The XmlInclude
' entries on base classes register their derived classes, so the serializer can read and write a
' derived instance where the base type is declared, marking it with xsi:type.
Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre028
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EdsSmvsAkce1Type))>  _
    Public Class EdsSmvsAkceType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZakazkaVerejnaCisloEvidencni1Type))>  _
    Public Class ZakazkaVerejnaCisloEvidencniType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolVariabilni1Type))>  _
    Public Class SymbolVariabilniType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolSpecificky1Type))>  _
    Public Class SymbolSpecifickyType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Ucel1Type))>  _
    Public Class UcelType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZnakUcelovy1Type))>  _
    Public Class ZnakUcelovyType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Poznamka1Type))>  _
    Public Class PoznamkaType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaPozadavekType
        
        ''' <summary>
        ''' The request's only content; if left Nothing, the serializer writes no ZpravaId element
        ''' at all, so the request goes out empty.
        ''' </summary>
        Private zpravaIdField As MessageIdType
        
        '''<remarks/>
        Public Property ZpravaId() As MessageIdType
            Get
                ' Returns the stored reference itself, so changes made through it show up in the
                ' request that is sent.
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaType
        
        ''' <summary>
        ''' ZpravaId and RefIdPrenosu share MessageIdType, so assigning one in place of the other
        ''' compiles without complaint.
        ''' </summary>
        Private zpravaIdField As MessageIdType
        
        Private refIdPrenosuField As MessageIdType
        
        ''' <summary>
        ''' Unlike most members here, this one is serialized in the Common namespace because of the
        ''' XmlElement attribute on IC; an element with this name in the Messaging namespace would
        ''' not bind to it.
        ''' </summary>
        Private icField As SubjektICOType
        
        ''' <summary>
        ''' The two dates are DatumCasType objects rather than Date values, so each can be Nothing
        ''' and then be left out, and each can carry its own objektID and extra attributes.
        ''' </summary>
        Private zpravaDatumVytvoreniField As DatumCasType
        
        Private zpravaDatumPublikaceField As DatumCasType
        
        ''' <summary>
        ''' Every member of this class is a reference, so an instance made with New serializes as an
        ''' empty element until its properties are filled in.
        ''' </summary>
        Private zpravaStatusField As ZpravaStatusType
        
        ''' <summary>
        ''' TypDatoveZpravyType is registered as a KodType subtype, so this element carries the
        ''' code-list attributes and token text defined in KodType.
        ''' </summary>
        Private typDatoveZpravyField As TypDatoveZpravyType
        
        Private zpravaNazevField As ZpravaNazevType
        
        '''<remarks/>
        Public Property ZpravaId() As MessageIdType
            Get
                ' ZpravaType has no constructor and no checks, so a record read from XML may have
                ' any subset of these members filled in; test each for Nothing before use.
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RefIdPrenosu() As MessageIdType
            Get
                Return Me.refIdPrenosuField
            End Get
            Set
                Me.refIdPrenosuField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                ' Getter and setter only pass the reference through; the namespace override is in
                ' the attribute above, so moving or removing that attribute changes where IC
                ' appears in the XML.
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaDatumVytvoreni() As DatumCasType
            Get
                Return Me.zpravaDatumVytvoreniField
            End Get
            Set
                ' Stores the DatumCasType as given; the date itself is in its Value, which is
                ' always written once the object is present.
                Me.zpravaDatumVytvoreniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaDatumPublikace() As DatumCasType
            Get
                Return Me.zpravaDatumPublikaceField
            End Get
            Set
                Me.zpravaDatumPublikaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set
                Me.zpravaStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType
            Get
                ' The Common namespace applies only to this element; its attributes and text
                ' follow KodType's own mapping.
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaNazev() As ZpravaNazevType
            Get
                Return Me.zpravaNazevField
            End Get
            Set
                ' Like the other setters, this keeps the reference given, with no copy or
                ' validation.
                Me.zpravaNazevField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumCasType1))>  _
    Public Class DatumCasType
        
        ''' <summary>
        ''' Serialized as the objektID attribute, typed xs:token; Nothing leaves the attribute out.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' On reading, attributes of the element that match no declared member are collected here;
        ''' on writing, each entry is emitted back, so unknown attributes survive a read and write.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' As a Date structure this is never Nothing, so the text content is always written as
        ''' xs:dateTime; an instance whose Value was never set serializes the default Date value.
        ''' </summary>
        Private valueField As Date
        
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
                ' Nothing here means no extra attributes; the array is returned as stored, not
                ' copied.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Date
            Get
                ' DatumCasType1 reuses the type name DatumCasType in the Risre Types namespace and
                ' adds no members, so both forms share this Value and differ only in the namespace
                ' given by xsi:type.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatumCasType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class DatumCasType1
        Inherits DatumCasType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VykazTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TypDatoveZpravyType))>  _
    Public Class KodType
        
        ''' <summary>
        ''' ciselnikID, ciselnikSpravceID and ciselnikVerzeID are three independent token
        ''' attributes; each is written only when not Nothing, and nothing here requires them to be
        ''' set together.
        ''' </summary>
        Private ciselnikIDField As String
        
        Private ciselnikSpravceIDField As String
        
        Private ciselnikVerzeIDField As String
        
        ''' <summary>
        ''' Mapped as a plain attribute, unlike the neighbouring members, which carry the xs:token
        ''' data type.
        ''' </summary>
        Private kodJmenoField As String
        
        ''' <summary>
        ''' Holds a value even when the attribute was absent from the XML; read jazykKodSpecified
        ''' first to know whether it came from the document.
        ''' </summary>
        Private jazykKodField As jazykType
        
        ''' <summary>
        ''' XmlSerializer writes jazykKod only while this flag is True and sets it to True when it
        ''' reads the attribute; as a Boolean it starts False, so assigning jazykKod alone emits
        ''' nothing, and both must be set.
        ''' </summary>
        Private jazykKodFieldSpecified As Boolean
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' The code itself, written as the element's text typed xs:token, while every other member
        ''' of this class becomes an attribute.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikID() As String
            Get
                Return Me.ciselnikIDField
            End Get
            Set
                Me.ciselnikIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikSpravceID() As String
            Get
                Return Me.ciselnikSpravceIDField
            End Get
            Set
                Me.ciselnikSpravceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikVerzeID() As String
            Get
                Return Me.ciselnikVerzeIDField
            End Get
            Set
                Me.ciselnikVerzeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property kodJmeno() As String
            Get
                ' Returned as stored; being a String, Nothing means the kodJmeno attribute is
                ' omitted.
                Return Me.kodJmenoField
            End Get
            Set
                Me.kodJmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property jazykKod() As jazykType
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
                ' The XmlIgnore attribute keeps this flag out of the XML, where it would otherwise
                ' appear as an attribute of its own.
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
                ' Same objektID attribute as in DatumCasType and PocetType; the three classes
                ' declare it separately, with no shared base.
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
                ' As in DatumCasType, unknown attributes read from the element are kept here and
                ' written back on output.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                ' Subtypes such as VykazTypType and TypDatoveZpravyType inherit this text mapping
                ' along with all the attributes.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SeznamZpravType
        
        ''' <summary>
        ''' With XmlElement on an array, each item is written as its own Zprava element directly
        ''' inside the list, with no wrapper element; three items give three sibling Zprava
        ''' elements, and Nothing or an empty array gives none.
        ''' </summary>
        Private zpravaField() As ZpravaType
        
        ''' <summary>
        ''' Set separately from Zprava; nothing here derives it from the array length, so a list of
        ''' three records shows a count of three only if the caller sets Value to "3".
        ''' </summary>
        Private pocetZpravField As PocetType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Zprava")>  _
        Public Property Zprava() As ZpravaType()
            Get
                ' After reading XML with no Zprava elements, this may be Nothing rather than an
                ' empty array, so check before looping.
                Return Me.zpravaField
            End Get
            Set
                Me.zpravaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PocetZprav() As PocetType
            Get
                ' The count is a PocetType, so it can also carry unit attributes and extra
                ' attributes like the other wrappers.
                Return Me.pocetZpravField
            End Get
            Set
                Me.pocetZpravField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RokType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreuctovaniSkutecnostiPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervacePolozkaCisloType))>  _
    Public Class PocetType
        
        ''' <summary>
        ''' jednotkaKod and jednotkaCiselnikID become two token attributes on the count element;
        ''' either can be Nothing and is then left out.
        ''' </summary>
        Private jednotkaKodField As String
        
        Private jednotkaCiselnikIDField As String
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Kept as a String even though the text is typed xs:integer, so the class sets no Int32
        ''' range limit; a caller turning it into a number must cope with values that are empty,
        ''' non-numeric or too large.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaKod() As String
            Get
                ' Returned as stored; no unit is filled in by default.
                Return Me.jednotkaKodField
            End Get
            Set
                Me.jednotkaKodField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaCiselnikID() As String
            Get
                Return Me.jednotkaCiselnikIDField
            End Get
            Set
                Me.jednotkaCiselnikIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                ' Written only when not Nothing, as in the other wrapper classes.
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
                ' Keeps attributes not declared on this class or its registered subtypes, such as
                ' RokType, so they pass through unchanged.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="integer")>  _
        Public Property Value() As String
            Get
                ' For example, Value "3" with no attributes set serializes as a PocetZprav element
                ' whose only content is the text 3.
                Return Me.valueField
            End Get
            Set
                ' Stores the text exactly as given; whether it is a valid integer is not checked
                ' here.
                Me.valueField = value
            End Set
        End Property
    End Class
End Namespace
