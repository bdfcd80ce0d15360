' Defines XML-serializable data classes for a web service's messages, spread over several XML
' namespaces. Most classes are empty subclasses of TextType. Each gives a schema type its own XML
' name and namespace, and its XmlInclude registers a further derived type so XmlSerializer can
' read and write that type where the base is declared. ZpravaPozadavekType and ZpravaType carry
' message identifiers and header values, DatumCasType carries a date as element text plus extra
' attributes, and DatumCasType1 reuses that shape under the same type name in the Risre namespace.
' No state is shared and no call order is required, and Option Strict Off allows implicit
' narrowing conversions and late binding across the file.
Option Strict Off
Option Explicit On


Namespace WsRisre031
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervaceCislo1Type))>  _
    Partial Public Class RezervaceCisloType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(JednotkaZaznamova1Type))>  _
    Partial Public Class JednotkaZaznamovaType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EdsSmvsAkce1Type))>  _
    Partial Public Class EdsSmvsAkceType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZakazkaVerejnaCisloEvidencni1Type))>  _
    Partial Public Class ZakazkaVerejnaCisloEvidencniType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolVariabilni1Type))>  _
    Partial Public Class SymbolVariabilniType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolSpecificky1Type))>  _
    Partial Public Class SymbolSpecifickyType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Ucel1Type))>  _
    Partial Public Class UcelType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZnakUcelovy1Type))>  _
    Partial Public Class ZnakUcelovyType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Poznamka1Type))>  _
    Partial Public Class PoznamkaType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDruhType))>  _
    Partial Public Class NazevType
        Inherits TextType
        
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class ZpravaPozadavekType
        
        ''' <summary>
        ''' Holds the request's only value; it stays Nothing until assigned, and XmlSerializer then
        ''' omits the element instead of writing an empty one.
        ''' </summary>
        Private zpravaIdField As MessageIdType
        
        ''' <summary>
        ''' Has no XmlElement attribute, so the element takes the Messaging namespace from the
        ''' class's XmlType rather than any other namespace.
        ''' </summary>
        Public Property ZpravaId() As MessageIdType
            Get
                Return Me.zpravaIdField
            End Get
            Set
                ' Stores the reference as given, with no copy or validation, so later changes to
                ' the same MessageIdType object show up in what gets serialized.
                Me.zpravaIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class ZpravaType
        
        ''' <summary>
        ''' Identifier of this message; like every field here it is a reference that may be Nothing,
        ''' in which case its element is left out of the output.
        ''' </summary>
        Private zpravaIdField As MessageIdType
        
        ''' <summary>
        ''' A second, independent MessageIdType value; nothing ties it to zpravaIdField, so the two
        ''' may hold equal, different or missing identifiers.
        ''' </summary>
        Private refIdPrenosuField As MessageIdType
        
        ''' <summary>
        ''' The only field besides typDatoveZpravyField whose element is written in the Common
        ''' namespace, because of the attribute on its property.
        ''' </summary>
        Private icField As SubjektICOType
        
        ''' <summary>
        ''' Both date fields use DatumCasType, so each date can carry its own objektID and extra
        ''' attributes beside the date text.
        ''' </summary>
        Private zpravaDatumVytvoreniField As DatumCasType
        
        Private zpravaDatumPublikaceField As DatumCasType
        
        ''' <summary>
        ''' Set by callers and read back after deserialization; this class applies no rule tying the
        ''' status to the dates or to any other field.
        ''' </summary>
        Private zpravaStatusField As ZpravaStatusType
        
        Private typDatoveZpravyField As TypDatoveZpravyType
        
        Private zpravaNazevField As ZpravaNazevType
        
        ''' <summary>
        ''' The serializer reads these properties by reflection, and in practice it writes elements
        ''' in their declaration order, so reordering the properties can change the output a strict
        ''' schema reader sees.
        ''' </summary>
        Public Property ZpravaId() As MessageIdType
            Get
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property
        
        Public Property RefIdPrenosu() As MessageIdType
            Get
                Return Me.refIdPrenosuField
            End Get
            Set
                Me.refIdPrenosuField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Moves the IC element into the Common namespace while the class itself stays in
        ''' Messaging; without it, the element would be written under Messaging and a reader
        ''' expecting the Common name would not match it.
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
        
        ''' <summary>
        ''' Creation and publication dates are separate objects, and nothing here checks that one
        ''' comes before the other.
        ''' </summary>
        Public Property ZpravaDatumVytvoreni() As DatumCasType
            Get
                Return Me.zpravaDatumVytvoreniField
            End Get
            Set
                Me.zpravaDatumVytvoreniField = value
            End Set
        End Property
        
        Public Property ZpravaDatumPublikace() As DatumCasType
            Get
                Return Me.zpravaDatumPublikaceField
            End Get
            Set
                Me.zpravaDatumPublikaceField = value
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
        ''' Like IC, this element is redirected to the Common namespace; the remaining properties
        ''' keep the class namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The last header value; a Nothing title is simply omitted on output.
        ''' </summary>
        Public Property ZpravaNazev() As ZpravaNazevType
            Get
                Return Me.zpravaNazevField
            End Get
            Set
                Me.zpravaNazevField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumCasType1))>  _
    Partial Public Class DatumCasType
        
        ''' <summary>
        ''' Written as an XML attribute of schema type token rather than as a child element; it is
        ''' Nothing when absent, and then no attribute is written.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Collects every attribute on the element that no other property maps, so unknown
        ''' attributes survive a read-and-write round trip; the array is Nothing when there are
        ''' none.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Date is a value type, so an unset value is still serialized, as Date's default value,
        ''' rather than omitted; there is no companion flag to suppress it.
        ''' </summary>
        Private valueField As Date
        
        ''' <summary>
        ''' The token DataType tells the serializer to treat the string as an XML Schema token in
        ''' generated schemas and conversions.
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
        ''' XmlAnyAttribute can appear only once per class, and it receives only those attributes
        ''' not already bound to objektID.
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
        ''' XmlText makes the date the element's character content instead of a child element, so
        ''' the element looks like a plain date value that carries attributes.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                ' Assigns the whole Date, including its time part and Kind, so whatever Kind the
                ' caller supplies decides how the serializer writes the time-zone part of the
                ' text.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatumCasType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Partial Public Class DatumCasType1
        Inherits DatumCasType
        
    End Class
    
End Namespace
