' Defines the classes that XmlSerializer maps to and from the XML of a reporting service. A
' request class names the report kind, year, end period and selected financial places. A response
' class carries report documents in an Items array plus a processing result. The report documents
' hold a header, optional total blocks and repeated rows of amounts. Every class only stores data
' in private fields behind public read/write properties, so the XML shape comes wholly from the
' attributes, the member types and the declaration order. Several classes share an XML type name
' in different namespaces and differ only by a trailing 1 on the .NET name, and the empty
' IdentifikatorType subclasses exist only to give a value its own XML type and namespace.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WsRisre028
    
    ''' <summary>
    ''' Base for priced values: the decimal is the element's text, and currency and object
    ''' identifiers travel as attributes. The XmlInclude list tells the serializer that
    ''' HodnotaTypCastkaType, RozpocetDruhCastkaType and CastkaType may stand where a CenaType is
    ''' declared. Such an instance is written with an xsi:type marker and read back as that class. A
    ''' subclass not in the list is not expected by the serializer when written through a CenaType
    ''' member. DebuggerStepThrough makes the debugger step over the accessors, and Serializable
    ''' lets runtime serializers copy the private fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HodnotaTypCastkaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetDruhCastkaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CastkaType))>  _
    Public Class CenaType
        
        ''' <summary>
        ''' Written as the menaKod attribute with the xs:token data type. Nothing leaves the
        ''' attribute out, and an absent attribute reads back as Nothing.
        ''' </summary>
        Private menaKodField As String
        
        ''' <summary>
        ''' Handled like menaKod but as its own attribute; the class never checks the two currency
        ''' attributes against each other, so either can be set without the other.
        ''' </summary>
        Private menaCiselnikIDField As String
        
        ''' <summary>
        ''' A third token attribute, independent of the currency pair; nothing here requires it to
        ''' be set before serializing.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Receives every attribute on the element that no named attribute property claims, so a
        ''' document with extra attributes keeps them through a read and a later write. Nothing
        ''' means there are no extra attributes.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' A Decimal, so it can never be Nothing. A new instance reports 0, and serializing always
        ''' writes a text value, even when no amount was assigned.
        ''' </summary>
        Private valueField As Decimal
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property menaKod() As String
            Get
                Return Me.menaKodField
            End Get
            Set
                Me.menaKodField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property menaCiselnikID() As String
            Get
                Return Me.menaCiselnikIDField
            End Get
            Set
                Me.menaCiselnikIDField = value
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
                ' The getter hands out the stored array itself, so changing its elements changes
                ' what the next serialization writes. The same holds for every array property
                ' below.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                ' The XmlText mapping writes this decimal with invariant formatting, whatever the
                ' thread culture: for example 1250.5 becomes the text 1250.5 with a dot, never a
                ' comma.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class HodnotaTypCastkaType
        Inherits CenaType
        
        ''' <summary>
        ''' Kept as String although the attribute is typed xs:integer, because that schema type has
        ''' no size limit. The text must be a plain integer such as 3 or -12 to fit the schema, and
        ''' nothing in this class checks it.
        ''' </summary>
        Private hodnotaTypField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property hodnotaTyp() As String
            Get
                Return Me.hodnotaTypField
            End Get
            Set
                Me.hodnotaTypField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetDruhCastkaType
        Inherits CenaType
        
        ''' <summary>
        ''' Plain string attribute with no XML data type given, so any text is written as it stands;
        ''' Nothing omits the attribute.
        ''' </summary>
        Private rozpocetDruhField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property rozpocetDruh() As String
            Get
                Return Me.rozpocetDruhField
            End Get
            Set
                Me.rozpocetDruhField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="VykazNarokyNAR112OSSType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2016:v1")>  _
    Public Class VykazNarokyNAR112OSSType1
        
        ''' <summary>
        ''' Shares the XML type name VykazNarokyNAR112OSSType with the class of that .NET name but
        ''' lives in another namespace; the trailing 1 only keeps the .NET names apart. Code
        ''' building a document must pick the class whose namespace matches. The header's XmlElement
        ''' attribute places it in the shared Vykaz namespace rather than this class's own, so a
        ''' header element under any other namespace is ignored on reading and leaves this property
        ''' Nothing.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Rows are written as repeated VykazRadek elements directly under the report, with no
        ''' wrapping list element. Array order becomes row order in the XML, and a Nothing or empty
        ''' array writes no rows.
        ''' </summary>
        Private vykazRadekField() As VykazNarokyNAR112OSSTypeVykazRadek1
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:v1")>  _
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazNarokyNAR112OSSTypeVykazRadek1()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2016:v1")>  _
    Public Class VykazNarokyNAR112OSSTypeVykazRadek1
        
        ''' <summary>
        ''' The row is an anonymous schema type, so it is written without a type name of its own and
        ''' appears only as a VykazRadek of the matching report. Every member becomes an element
        ''' named after its property in this namespace, emitted in declaration order, so reordering
        ''' the properties reorders the XML.
        ''' </summary>
        Private radekCisloField As RadekCisloType1
        
        ''' <summary>
        ''' Each amount column is a CastkaType reference. Leaving one Nothing drops its element
        ''' entirely rather than writing a zero amount.
        ''' </summary>
        Private narokyStavRokBeznyField As CastkaType
        
        Private narokyStavZmenaRokBeznyField As CastkaType
        
        Private narokyUkonceniField As CastkaType
        
        Private narokyZapojeniField As CastkaType
        
        Private narokyZapojeniRozhodnutiVladyField As CastkaType
        
        ''' <summary>
        ''' Stored exactly as assigned; no code here derives this column from the opening state and
        ''' the changes before it, so keeping the columns consistent rests with the code that fills
        ''' the row.
        ''' </summary>
        Private narokyStavKonecnyField As CastkaType
        
        Private narokyCerpaniField As CastkaType
        
        Private narokyNecerpaneField As CastkaType
        
        ''' <summary>
        ''' Last column of the row, so its element is written after NarokyNecerpane.
        ''' </summary>
        Private narokyZustatekField As CastkaType
        
        '''<remarks/>
        Public Property RadekCislo() As RadekCisloType1
            Get
                ' Typed as RadekCisloType1, the row-number class of this namespace. A
                ' RadekCisloType from the other NAR112OSS namespace cannot be assigned here, even
                ' though both derive from IdentifikatorType.
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyStavRokBezny() As CastkaType
            Get
                ' Like every getter in these classes, it returns the stored reference, so editing
                ' the returned CastkaType edits this row's amount in place.
                Return Me.narokyStavRokBeznyField
            End Get
            Set
                Me.narokyStavRokBeznyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyStavZmenaRokBezny() As CastkaType
            Get
                Return Me.narokyStavZmenaRokBeznyField
            End Get
            Set
                Me.narokyStavZmenaRokBeznyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyUkonceni() As CastkaType
            Get
                Return Me.narokyUkonceniField
            End Get
            Set
                Me.narokyUkonceniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyZapojeni() As CastkaType
            Get
                Return Me.narokyZapojeniField
            End Get
            Set
                Me.narokyZapojeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyZapojeniRozhodnutiVlady() As CastkaType
            Get
                Return Me.narokyZapojeniRozhodnutiVladyField
            End Get
            Set
                Me.narokyZapojeniRozhodnutiVladyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyStavKonecny() As CastkaType
            Get
                Return Me.narokyStavKonecnyField
            End Get
            Set
                Me.narokyStavKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyCerpani() As CastkaType
            Get
                Return Me.narokyCerpaniField
            End Get
            Set
                Me.narokyCerpaniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyNecerpane() As CastkaType
            Get
                Return Me.narokyNecerpaneField
            End Get
            Set
                Me.narokyNecerpaneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyZustatek() As CastkaType
            Get
                Return Me.narokyZustatekField
            End Get
            Set
                Me.narokyZustatekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="RadekCisloType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2016:v1")>  _
    Public Class RadekCisloType1
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2015:v1")>  _
    Public Class VykazNarokyNAR112OSSType
        
        ''' <summary>
        ''' Same layout as VykazNarokyNAR112OSSType1, but bound to the other NAR112OSS namespace and
        ''' to the row class VykazNarokyNAR112OSSTypeVykazRadek. The two row classes have identical
        ''' members yet are unrelated types, so copying a report between the namespaces means
        ''' setting every property on new instances.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Repeated VykazRadek elements without a wrapper; array order is row order, and Nothing
        ''' writes no rows.
        ''' </summary>
        Private vykazRadekField() As VykazNarokyNAR112OSSTypeVykazRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:v1")>  _
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazNarokyNAR112OSSTypeVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2015:v1")>  _
    Public Class VykazNarokyNAR112OSSTypeVykazRadek
        
        ''' <summary>
        ''' Row number typed as RadekCisloType, the empty IdentifikatorType subclass declared for
        ''' this namespace. It carries the base class's content under this namespace's type name.
        ''' </summary>
        Private radekCisloField As RadekCisloType
        
        ''' <summary>
        ''' The nine amount columns follow the row number in declaration order. Each one is optional
        ''' here, and a Nothing column is omitted from the output.
        ''' </summary>
        Private narokyStavRokBeznyField As CastkaType
        
        Private narokyStavZmenaRokBeznyField As CastkaType
        
        Private narokyUkonceniField As CastkaType
        
        Private narokyZapojeniField As CastkaType
        
        ''' <summary>
        ''' Kept apart from NarokyZapojeni as its own element; the class never sums the two or
        ''' relates them to each other.
        ''' </summary>
        Private narokyZapojeniRozhodnutiVladyField As CastkaType
        
        Private narokyStavKonecnyField As CastkaType
        
        Private narokyCerpaniField As CastkaType
        
        Private narokyNecerpaneField As CastkaType
        
        ''' <summary>
        ''' Written last in the row; it stays Nothing, and is left out, unless assigned.
        ''' </summary>
        Private narokyZustatekField As CastkaType
        
        '''<remarks/>
        Public Property RadekCislo() As RadekCisloType
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyStavRokBezny() As CastkaType
            Get
                Return Me.narokyStavRokBeznyField
            End Get
            Set
                Me.narokyStavRokBeznyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyStavZmenaRokBezny() As CastkaType
            Get
                Return Me.narokyStavZmenaRokBeznyField
            End Get
            Set
                Me.narokyStavZmenaRokBeznyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyUkonceni() As CastkaType
            Get
                Return Me.narokyUkonceniField
            End Get
            Set
                Me.narokyUkonceniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyZapojeni() As CastkaType
            Get
                Return Me.narokyZapojeniField
            End Get
            Set
                Me.narokyZapojeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyZapojeniRozhodnutiVlady() As CastkaType
            Get
                Return Me.narokyZapojeniRozhodnutiVladyField
            End Get
            Set
                Me.narokyZapojeniRozhodnutiVladyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyStavKonecny() As CastkaType
            Get
                Return Me.narokyStavKonecnyField
            End Get
            Set
                Me.narokyStavKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyCerpani() As CastkaType
            Get
                Return Me.narokyCerpaniField
            End Get
            Set
                Me.narokyCerpaniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyNecerpane() As CastkaType
            Get
                Return Me.narokyNecerpaneField
            End Get
            Set
                Me.narokyNecerpaneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyZustatek() As CastkaType
            Get
                Return Me.narokyZustatekField
            End Get
            Set
                Me.narokyZustatekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2015:v1")>  _
    Public Class RadekCisloType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazUkazatelZavaznyFIN112OSSType
        
        ''' <summary>
        ''' Report with a header, two single total blocks and then any number of rows. The
        ''' serializer writes them in that order: header, income totals, expense totals, rows.
        ''' Reordering these properties therefore changes the element sequence the service receives.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Income totals appear at most once, as one VykazPrijmyCelkem element; Nothing omits the
        ''' whole block.
        ''' </summary>
        Private vykazPrijmyCelkemField As VykazUkazatelZavaznyFIN112OSSTypeVykazPrijmyCelkem
        
        ''' <summary>
        ''' Expense totals, also a single optional element, written right after the income block.
        ''' </summary>
        Private vykazVydajeCelkemField As VykazUkazatelZavaznyFIN112OSSTypeVykazVydajeCelkem
        
        ''' <summary>
        ''' Rows follow both total blocks as repeated VykazRadek elements without a wrapper, in
        ''' array order.
        ''' </summary>
        Private vykazRadekField() As VykazUkazatelZavaznyFIN112OSSTypeVykazRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:v1")>  _
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VykazPrijmyCelkem() As VykazUkazatelZavaznyFIN112OSSTypeVykazPrijmyCelkem
            Get
                Return Me.vykazPrijmyCelkemField
            End Get
            Set
                Me.vykazPrijmyCelkemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VykazVydajeCelkem() As VykazUkazatelZavaznyFIN112OSSTypeVykazVydajeCelkem
            Get
                Return Me.vykazVydajeCelkemField
            End Get
            Set
                Me.vykazVydajeCelkemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazUkazatelZavaznyFIN112OSSTypeVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazUkazatelZavaznyFIN112OSSTypeVykazPrijmyCelkem
        
        ''' <summary>
        ''' Income total block with four amount columns. Unlike the expense block and the rows, it
        ''' has no RozpocetKonecny or NarokyVydajeNespotrebovane element, so those two values cannot
        ''' be given for income.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        Private skutecnostField As CastkaType
        
        ''' <summary>
        ''' Last income column, written after Skutecnost; Nothing leaves it out of the block.
        ''' </summary>
        Private prostredkyMimorozpoctoveField As CastkaType
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Skutecnost() As CastkaType
            Get
                Return Me.skutecnostField
            End Get
            Set
                Me.skutecnostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProstredkyMimorozpoctove() As CastkaType
            Get
                Return Me.prostredkyMimorozpoctoveField
            End Get
            Set
                Me.prostredkyMimorozpoctoveField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazUkazatelZavaznyFIN112OSSTypeVykazVydajeCelkem
        
        ''' <summary>
        ''' Expense total block with the same six amount columns as each row of this report, in the
        ''' same order. The class never adds up the rows into these totals; they are sent as
        ''' assigned.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        ''' <summary>
        ''' Sits between RozpocetPoZmenach and Skutecnost in the output because of its declaration
        ''' position.
        ''' </summary>
        Private rozpocetKonecnyField As CastkaType
        
        Private skutecnostField As CastkaType
        
        Private prostredkyMimorozpoctoveField As CastkaType
        
        ''' <summary>
        ''' Final expense column; it exists here and on rows, but not in the income block.
        ''' </summary>
        Private narokyVydajeNespotrebovaneField As CastkaType
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As CastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Skutecnost() As CastkaType
            Get
                Return Me.skutecnostField
            End Get
            Set
                Me.skutecnostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProstredkyMimorozpoctove() As CastkaType
            Get
                Return Me.prostredkyMimorozpoctoveField
            End Get
            Set
                Me.prostredkyMimorozpoctoveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyVydajeNespotrebovane() As CastkaType
            Get
                Return Me.narokyVydajeNespotrebovaneField
            End Get
            Set
                Me.narokyVydajeNespotrebovaneField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazUkazatelZavaznyFIN112OSSTypeVykazRadek
        
        ''' <summary>
        ''' Written first in each row, ahead of the six amount columns. Its value is whatever
        ''' UkazatelZavaznyType holds, and Nothing omits it from the row.
        ''' </summary>
        Private ukazatelZavaznyField As UkazatelZavaznyType
        
        ''' <summary>
        ''' The six amounts mirror the expense total block one for one, so a row and the totals can
        ''' be filled by the same code path, property by property.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        Private rozpocetKonecnyField As CastkaType
        
        Private skutecnostField As CastkaType
        
        Private prostredkyMimorozpoctoveField As CastkaType
        
        Private narokyVydajeNespotrebovaneField As CastkaType
        
        '''<remarks/>
        Public Property UkazatelZavazny() As UkazatelZavaznyType
            Get
                Return Me.ukazatelZavaznyField
            End Get
            Set
                Me.ukazatelZavaznyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As CastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Skutecnost() As CastkaType
            Get
                Return Me.skutecnostField
            End Get
            Set
                Me.skutecnostField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProstredkyMimorozpoctove() As CastkaType
            Get
                Return Me.prostredkyMimorozpoctoveField
            End Get
            Set
                Me.prostredkyMimorozpoctoveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokyVydajeNespotrebovane() As CastkaType
            Get
                Return Me.narokyVydajeNespotrebovaneField
            End Get
            Set
                Me.narokyVydajeNespotrebovaneField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazRekapitulaceFIN112OSSType
        
        ''' <summary>
        ''' Header plus repeated rows, as in the NAR112OSS reports, but each row carries only four
        ''' amount columns and a row number typed as VykazRekapitulaceRadekCisloType.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Repeated VykazRadek elements in array order; Nothing sends a header-only report.
        ''' </summary>
        Private vykazRadekField() As VykazRekapitulaceFIN112OSSTypeVykazRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:v1")>  _
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazRekapitulaceFIN112OSSTypeVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazRekapitulaceFIN112OSSTypeVykazRadek
        
        ''' <summary>
        ''' Row number typed as VykazRekapitulaceRadekCisloType, the empty IdentifikatorType
        ''' subclass for this namespace. A row number class of another report cannot be assigned
        ''' here.
        ''' </summary>
        Private radekCisloField As VykazRekapitulaceRadekCisloType
        
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        Private rozpocetKonecnyField As CastkaType
        
        ''' <summary>
        ''' Last of the four columns; a row has no ProstredkyMimorozpoctove or
        ''' NarokyVydajeNespotrebovane element.
        ''' </summary>
        Private skutecnostField As CastkaType
        
        '''<remarks/>
        Public Property RadekCislo() As VykazRekapitulaceRadekCisloType
            Get
                Return Me.radekCisloField
            End Get
            Set
                Me.radekCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As CastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Skutecnost() As CastkaType
            Get
                Return Me.skutecnostField
            End Get
            Set
                Me.skutecnostField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazRekapitulaceRadekCisloType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazGlobalniFIN112OSSType
        
        ''' <summary>
        ''' Another header-and-rows report, whose rows are keyed by classification elements instead
        ''' of a row number.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Rows are repeated VykazRadek elements in array order; Nothing writes none.
        ''' </summary>
        Private vykazRadekField() As VykazGlobalniFIN112OSSTypeVykazRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:v1")>  _
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazRadek")>  _
        Public Property VykazRadek() As VykazGlobalniFIN112OSSTypeVykazRadek()
            Get
                Return Me.vykazRadekField
            End Get
            Set
                Me.vykazRadekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Public Class VykazGlobalniFIN112OSSTypeVykazRadek
        
        ''' <summary>
        ''' Each row starts with six classification elements, Paragraf through
        ''' StrukturaPrijmovaVydajova, written in declaration order before the four amounts. Leaving
        ''' any of them Nothing drops that element from the row.
        ''' </summary>
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private zdrojField As ZdrojType
        
        ''' <summary>
        ''' Typed as EdsSmvsAkce1Type, but the element name comes from the property, so it is
        ''' written and read as EdsSmvsAkce.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        ''' <summary>
        ''' Likewise written as the element Ucel, although the field's type is Ucel1Type.
        ''' </summary>
        Private ucelField As Ucel1Type
        
        ''' <summary>
        ''' Last classification element, placed directly before the first amount, RozpocetSchvaleny.
        ''' </summary>
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        ''' <summary>
        ''' The four amounts follow the classification elements in the same order used by the rows
        ''' of the recapitulation report.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        Private rozpocetKonecnyField As CastkaType
        
        Private skutecnostField As CastkaType
        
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
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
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
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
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
        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetKonecny() As CastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Skutecnost() As CastkaType
            Get
                Return Me.skutecnostField
            End Get
            Set
                Me.skutecnostField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class VykazOdpovedType
        
        ''' <summary>
        ''' Holds the report documents of a response as Object, because the schema allows a choice
        ''' among several report elements. The XmlElement list on Items decides which class each
        ''' element becomes and which element each object is written as.
        ''' </summary>
        Private itemsField() As Object
        
        ''' <summary>
        ''' Declared after Items, so this element is written after all report elements.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("VykazGlobalniFIN112OSS", GetType(VykazGlobalniFIN112OSSType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazRekapitulaceFIN112OSS", GetType(VykazRekapitulaceFIN112OSSType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazUkazatelZavaznyFIN112OSS", GetType(VykazUkazatelZavaznyFIN112OSSType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazRekapitulaceFIN112OSS", GetType(VykazRekapitulaceFIN112OSSType1), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2017:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazNarokyNAR112OSS", GetType(VykazNarokyNAR112OSSType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2015:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazNarokyNAR112OSS", GetType(VykazNarokyNAR112OSSType1), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:NAR112OSS:2016:v1")>  _
        Public Property Items() As Object()
            Get
                ' On reading, an element's name together with its namespace picks the class. A
                ' VykazNarokyNAR112OSS element becomes VykazNarokyNAR112OSSType or
                ' VykazNarokyNAR112OSSType1 depending on which of its two namespaces it carries,
                ' and VykazRekapitulaceFIN112OSS splits between two classes in the same way. On
                ' writing, each item's runtime class chooses the name and namespace, so an object
                ' of an unlisted class makes serialization fail.
                Return Me.itemsField
            End Get
            Set
                ' One array may mix report kinds, and they are written in array order. Nothing
                ' writes no report elements, which leaves only ZpracovaniVysledek in the response.
                Me.itemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class VykazPozadavekType
        
        ''' <summary>
        ''' The request's single-valued members are each written as one element named after the
        ''' property, in declaration order, and left out when Nothing.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private vykazTypField As VykazTypType
        
        ''' <summary>
        ''' Typed as RokType, so only that class or a subclass can be assigned.
        ''' </summary>
        Private rokField As RokType
        
        ''' <summary>
        ''' An ObdobiType, the empty IdentifikatorType subclass that gives this value its own type
        ''' name in the Types namespace.
        ''' </summary>
        Private obdobiDoField As ObdobiType
        
        ''' <summary>
        ''' Any number of MistoFinancniVyber elements follow ObdobiDo directly, without a wrapper,
        ''' in array order. Nothing sends none.
        ''' </summary>
        Private mistoFinancniVyberField() As MistoFinancniVyberType
        
        '''<remarks/>
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VykazTyp() As VykazTypType
            Get
                Return Me.vykazTypField
            End Get
            Set
                Me.vykazTypField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ObdobiDo() As ObdobiType
            Get
                Return Me.obdobiDoField
            End Get
            Set
                Me.obdobiDoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("MistoFinancniVyber")>  _
        Public Property MistoFinancniVyber() As MistoFinancniVyberType()
            Get
                Return Me.mistoFinancniVyberField
            End Get
            Set
                Me.mistoFinancniVyberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class ObdobiType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class MistoFinancniVyberType
        
        ''' <summary>
        ''' Each selection holds two MistoFinancniType elements, Kod written before KodDo. The class
        ''' never requires both or compares one code with the other.
        ''' </summary>
        Private kodField As MistoFinancniType
        
        ''' <summary>
        ''' Nothing omits the KodDo element, so a selection can go out with Kod alone.
        ''' </summary>
        Private kodDoField As MistoFinancniType
        
        '''<remarks/>
        Public Property Kod() As MistoFinancniType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As MistoFinancniType
            Get
                Return Me.kodDoField
            End Get
            Set
                ' Setting KodDo has no effect on Kod; the two elements are written independently.
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
End Namespace
