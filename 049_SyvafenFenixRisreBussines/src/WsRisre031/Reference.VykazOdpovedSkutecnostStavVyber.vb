' Defines the classes that XmlSerializer maps to and from XML for a selection message
' (VykazPozadavekType) and two reply messages (VykazOdpovedType and SkutecnostStavOdpovedType).
' The Vyber classes describe what to select: most pair a Kod with a KodDo of one code type, and
' KorunaIdentifikaceVyberType and UrovenDetailniVyberType group them. The SkutecnostStav classes
' form a tree: each SkutecnostStavType holds classification codes, a list of
' SkutecnostStavRezervaceType branches and one SkutecnostStavBezRezervaceType branch, and both
' branches end in Castka amounts and SkutecnostStavPohybType entries. Every class keeps its state
' in private fields behind plain get/set properties with no logic, so the attributes alone decide
' element names, namespaces and which runtime types are accepted. No call order is required; a
' caller fills the object graph and then serializes it, or reads one back.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Vykaz:FIN112OSS:2015:v1")>  _
    Partial Public Class VykazGlobalniFIN112OSSTypeVykazRadek
        
        ''' <summary>
        ''' A report row whose XML type has no name of its own (AnonymousType:=true), so it appears
        ''' only inline inside the element that declares it and cannot be referred to by type name
        ''' elsewhere in the schema. The first six fields hold classification codes and the last
        ''' four hold amounts. Every field starts as Nothing; nothing in this class supplies
        ''' defaults or checks that a row is complete before it is written.
        ''' </summary>
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private zdrojField As ZdrojType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private ucelField As Ucel1Type
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        ''' <summary>
        ''' The four amount fields share CastkaType, so only the element name tells them apart.
        ''' Assigning a value to the wrong one of these properties still compiles and serializes
        ''' without error.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        Private rozpocetKonecnyField As CastkaType
        
        ''' <summary>
        ''' XmlSerializer writes elements in the order it reflects members, which in practice is the
        ''' declaration order used here. Moving a property therefore changes the element sequence,
        ''' and a schema that expects ordered content may reject the result.
        ''' </summary>
        Private skutecnostField As CastkaType
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafType
            Get
                ' The getter returns the stored reference itself. A caller that changes the
                ' returned object changes this row as well.
                Return Me.paragrafField
            End Get
            Set
                ' No validation happens on set. A member left as Nothing is omitted from the
                ' written XML, because no member here is marked as nullable.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class VykazOdpovedType
        
        ''' <summary>
        ''' Holds a mixed list of report bodies. The six XmlElement attributes tell the serializer
        ''' which element name and namespace to use for each runtime type. Two pairs of entries
        ''' share an element name and differ only by namespace. For example, a
        ''' VykazRekapitulaceFIN112OSSType1 item is written as VykazRekapitulaceFIN112OSS in the
        ''' second namespace listed for that name. On reading, the namespace of the incoming element
        ''' decides which of the two classes is created.
        ''' </summary>
        Private itemsField() As Object
        
        ''' <summary>
        ''' Declared after Items, so the processing result is written after every report body in the
        ''' reply.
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
                ' Returns the array instance held by this object, not a copy. Replacing an element
                ' through the returned array alters this reply directly.
                Return Me.itemsField
            End Get
            Set
                ' Any Object() can be assigned here, because the type is checked only when the
                ' object is serialized. An element whose runtime type is not one of the six
                ' listed, such as a String, makes XmlSerializer throw InvalidOperationException at
                ' that point. With Option Strict Off, late-bound access to these items also
                ' compiles without a cast.
                Me.itemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                ' The same ZpracovaniHlaseniType is used as the last member of
                ' SkutecnostStavOdpovedType, so both replies report their result in one shape.
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class VykazPozadavekType
        
        ''' <summary>
        ''' Selection message. DavkaIdExterni, VykazTyp, Rok and ObdobiDo are single values, and
        ''' MistoFinancniVyber may repeat. Each member is written only when it is set.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private vykazTypField As VykazTypType
        
        Private rokField As RokType
        
        ''' <summary>
        ''' Typed as ObdobiType, which derives from IdentifikatorType and adds no members;
        ''' RozpoctoveOpatreniZamestnanostRegulaceObdobiType derives from it and also adds none. The
        ''' XmlInclude on ObdobiType lets this field hold the derived instance. The serializer then
        ''' marks that instance with xsi:type instead of rejecting it as an unexpected type.
        ''' </summary>
        Private obdobiDoField As ObdobiType
        
        ''' <summary>
        ''' XmlElement without XmlArray writes each entry as its own sibling element with no wrapper
        ''' element. For example, three entries produce three MistoFinancniVyber elements in a row.
        ''' An empty array and Nothing both produce no such element.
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
                ' Returns the stored array itself, so adding to the selection means assigning a
                ' new, larger array through the setter.
                Return Me.mistoFinancniVyberField
            End Get
            Set
                Me.mistoFinancniVyberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniZamestnanostRegulaceObdobiType))>  _
    Partial Public Class ObdobiType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Partial Public Class RozpoctoveOpatreniZamestnanostRegulaceObdobiType
        Inherits ObdobiType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class MistoFinancniVyberType
        
        ''' <summary>
        ''' Pairs two values of the same MistoFinancniType. The class does not compare them, order
        ''' them, or require that both are set.
        ''' </summary>
        Private kodField As MistoFinancniType
        
        ''' <summary>
        ''' When this field is Nothing, only Kod is written for the selection entry.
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
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavBezRezervaceType
        
        ''' <summary>
        ''' Holds two flat lists, Castka and Pohyb, each written as repeated sibling elements with
        ''' no wrapper. All Castka elements come before all Pohyb elements. Nothing here ties the
        ''' Pohyb amounts to the Castka totals, so any such consistency must come from the producer
        ''' of the data.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType
        
        ''' <summary>
        ''' Uses the same entry type as SkutecnostStavRezervacePolozkaType.Pohyb. A change to
        ''' SkutecnostStavPohybType therefore alters both the reservation branch and the
        ''' non-reservation branch of the reply.
        ''' </summary>
        Private pohybField() As SkutecnostStavPohybType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Pohyb")>  _
        Public Property Pohyb() As SkutecnostStavPohybType()
            Get
                ' Returns the shared array reference; a Nothing value means no Pohyb elements were
                ' present or set.
                Return Me.pohybField
            End Get
            Set
                Me.pohybField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavPohybType
        
        ''' <summary>
        ''' A single movement entry: a document identifier, two dates of different types and exactly
        ''' one amount. This differs from its parent classes, which hold amount lists.
        ''' </summary>
        Private dokladIdField As DokladIdType
        
        ''' <summary>
        ''' DokladDatum and RozpocetAktualizaceDatum use different date types. Values cannot be
        ''' moved between the two properties without conversion.
        ''' </summary>
        Private dokladDatumField As DatumType1
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        ''' <summary>
        ''' A single HodnotaTypCastkaType, the same type the parent classes use for their Castka
        ''' lists.
        ''' </summary>
        Private castkaField As HodnotaTypCastkaType
        
        '''<remarks/>
        Public Property DokladId() As DokladIdType
            Get
                Return Me.dokladIdField
            End Get
            Set
                Me.dokladIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDatum() As DatumType1
            Get
                Return Me.dokladDatumField
            End Get
            Set
                Me.dokladDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetAktualizaceDatum() As RozpocetAktualizaceDatumType
            Get
                Return Me.rozpocetAktualizaceDatumField
            End Get
            Set
                Me.rozpocetAktualizaceDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As HodnotaTypCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavRezervacePolozkaType
        
        ''' <summary>
        ''' Has the same Castka and Pohyb list shape as SkutecnostStavBezRezervaceType, with Cislo
        ''' written first. RezervaceVyber.PolozkaCislo uses the same RezervacePolozkaCisloType. That
        ''' lets a selected item number be compared directly with the number returned here.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' Repeated Castka elements with no wrapper. This property has the same element name and
        ''' type as the one in SkutecnostStavBezRezervaceType.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType
        
        Private pohybField() As SkutecnostStavPohybType
        
        '''<remarks/>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Pohyb")>  _
        Public Property Pohyb() As SkutecnostStavPohybType()
            Get
                Return Me.pohybField
            End Get
            Set
                Me.pohybField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavRezervaceType
        
        ''' <summary>
        ''' One reservation branch: a RezervaceCislo and its list of Polozka entries.
        ''' RezervaceCislo1Type is also the type of RezervaceVyber.RezervaceCislo, so the selection
        ''' and the reply use the same identifier type.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' Each Polozka is written as its own element. A reservation with no items sets this to
        ''' Nothing or an empty array, and both produce no Polozka element.
        ''' </summary>
        Private polozkaField() As SkutecnostStavRezervacePolozkaType
        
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
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As SkutecnostStavRezervacePolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavType
        
        ''' <summary>
        ''' One state record. Ten classification fields are followed by StavRezervace and
        ''' StavBezRezervace. MistoFinancniType matches the codes in MistoFinancniVyberType. The
        ''' other nine code types are the Kod and KodDo types of the nine lists in
        ''' KorunaIdentifikaceVyberType, so each field here corresponds to one selection criterion.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' Zero or more reservation branches, each written as a StavRezervace element.
        ''' </summary>
        Private stavRezervaceField() As SkutecnostStavRezervaceType
        
        ''' <summary>
        ''' At most one non-reservation branch per record, unlike the repeated StavRezervace list
        ''' above it.
        ''' </summary>
        Private stavBezRezervaceField As SkutecnostStavBezRezervaceType
        
        '''<remarks/>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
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
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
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
        <System.Xml.Serialization.XmlElementAttribute("StavRezervace")>  _
        Public Property StavRezervace() As SkutecnostStavRezervaceType()
            Get
                Return Me.stavRezervaceField
            End Get
            Set
                Me.stavRezervaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavBezRezervace() As SkutecnostStavBezRezervaceType
            Get
                Return Me.stavBezRezervaceField
            End Get
            Set
                Me.stavBezRezervaceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavOdpovedType
        
        ''' <summary>
        ''' A state reply. Two timestamps come first, then the repeated SkutecnostStav records, then
        ''' the processing result. The date and date-time types differ and cannot be interchanged.
        ''' </summary>
        Private stavDatumField As DatumType1
        
        Private sestavaDatumCasField As DatumCasType1
        
        ''' <summary>
        ''' Each record is written as a SkutecnostStav sibling element with no wrapper. A reply with
        ''' no records leaves this Nothing or empty and writes only the surrounding members.
        ''' </summary>
        Private skutecnostStavField() As SkutecnostStavType
        
        ''' <summary>
        ''' Written after all SkutecnostStav records, which matches where VykazOdpovedType places
        ''' its processing result.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SestavaDatumCas() As DatumCasType1
            Get
                Return Me.sestavaDatumCasField
            End Get
            Set
                Me.sestavaDatumCasField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SkutecnostStav")>  _
        Public Property SkutecnostStav() As SkutecnostStavType()
            Get
                Return Me.skutecnostStavField
            End Get
            Set
                Me.skutecnostStavField = value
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ParagrafPolozkaRozpoctovaVyberType
        
        ''' <summary>
        ''' Selects one combination of a Paragraf and a PolozkaRozpoctova. It does not use the
        ''' Kod/KodDo shape of the other Vyber classes. It is one of the two types
        ''' UrovenDetailniVyberType.Item may hold.
        ''' </summary>
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class UrovenDetailniVyberType
        
        ''' <summary>
        ''' A single choice between two elements. The serializer writes
        ''' ParagrafPolozkaRozpoctovaVyber or RezervaceVyber depending on the runtime type of the
        ''' value stored here. On reading, it creates the matching class from the element name.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Repeated PreuctovaniSkutecnostiDruh elements are written after the chosen Item, with no
        ''' wrapper.
        ''' </summary>
        Private preuctovaniSkutecnostiDruhField() As PreuctovaniSkutecnostiDruhType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ParagrafPolozkaRozpoctovaVyber", GetType(ParagrafPolozkaRozpoctovaVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVyber", GetType(RezervaceVyber))>  _
        Public Property Item() As Object
            Get
                ' Returns Object, so callers must test or cast to one of the two accepted types
                ' before using its members.
                Return Me.itemField
            End Get
            Set
                ' Any object is accepted at assignment. A value that is neither
                ' ParagrafPolozkaRozpoctovaVyberType nor RezervaceVyber makes serialization fail
                ' with InvalidOperationException.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiDruh")>  _
        Public Property PreuctovaniSkutecnostiDruh() As PreuctovaniSkutecnostiDruhType()
            Get
                Return Me.preuctovaniSkutecnostiDruhField
            End Get
            Set
                Me.preuctovaniSkutecnostiDruhField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceVyber
        
        ''' <summary>
        ''' Selects a reservation by RezervaceCislo and, optionally, specific item numbers. These
        ''' use the same types as SkutecnostStavRezervaceType and SkutecnostStavRezervacePolozkaType
        ''' in the reply.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' Each number becomes its own PolozkaCislo element. Leaving this Nothing writes only
        ''' RezervaceCislo.
        ''' </summary>
        Private polozkaCisloField() As RezervacePolozkaCisloType
        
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
        <System.Xml.Serialization.XmlElementAttribute("PolozkaCislo")>  _
        Public Property PolozkaCislo() As RezervacePolozkaCisloType()
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class KorunaIdentifikaceVyberType
        
        ''' <summary>
        ''' Nine independent selection lists, each written as repeated sibling elements with no
        ''' wrapper, in declaration order. For example, two ZdrojVyber entries and one ParagrafVyber
        ''' entry give ZdrojVyber, ZdrojVyber, ParagrafVyber. Any list left as Nothing contributes
        ''' no elements. This class does not say how the lists combine.
        ''' </summary>
        Private zdrojVyberField() As ZdrojVyberType
        
        Private paragrafVyberField() As ParagrafVyberType
        
        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType
        
        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType
        
        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType
        
        Private ucelVyberField() As UcelVyberType
        
        Private jednotkaZaznamovaVyberField() As JednotkaZaznamovaVyberType
        
        Private jednotkaUzemniVyberField() As JednotkaUzemniVyberType
        
        Private znakUcelovyVyberField() As ZnakUcelovyVyberType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ZdrojVyber")>  _
        Public Property ZdrojVyber() As ZdrojVyberType()
            Get
                ' Returns the stored array; this and the other eight getters here never create an
                ' empty array when the field is Nothing.
                Return Me.zdrojVyberField
            End Get
            Set
                Me.zdrojVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ParagrafVyber")>  _
        Public Property ParagrafVyber() As ParagrafVyberType()
            Get
                Return Me.paragrafVyberField
            End Get
            Set
                Me.paragrafVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PolozkaRozpoctovaVyber")>  _
        Public Property PolozkaRozpoctovaVyber() As PolozkaRozpoctovaVyberType()
            Get
                Return Me.polozkaRozpoctovaVyberField
            End Get
            Set
                Me.polozkaRozpoctovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StrukturaPrijmovaVydajovaVyber")>  _
        Public Property StrukturaPrijmovaVydajovaVyber() As StrukturaPrijmovaVydajovaVyberType()
            Get
                Return Me.strukturaPrijmovaVydajovaVyberField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("EdsSmvsAkceVyber")>  _
        Public Property EdsSmvsAkceVyber() As EdsSmvsAkceVyberType()
            Get
                Return Me.edsSmvsAkceVyberField
            End Get
            Set
                Me.edsSmvsAkceVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("UcelVyber")>  _
        Public Property UcelVyber() As UcelVyberType()
            Get
                Return Me.ucelVyberField
            End Get
            Set
                Me.ucelVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("JednotkaZaznamovaVyber")>  _
        Public Property JednotkaZaznamovaVyber() As JednotkaZaznamovaVyberType()
            Get
                Return Me.jednotkaZaznamovaVyberField
            End Get
            Set
                Me.jednotkaZaznamovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("JednotkaUzemniVyber")>  _
        Public Property JednotkaUzemniVyber() As JednotkaUzemniVyberType()
            Get
                Return Me.jednotkaUzemniVyberField
            End Get
            Set
                Me.jednotkaUzemniVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ZnakUcelovyVyber")>  _
        Public Property ZnakUcelovyVyber() As ZnakUcelovyVyberType()
            Get
                ' Last of the nine lists, so ZnakUcelovyVyber elements are always written after
                ' all the other selection elements of this class.
                Return Me.znakUcelovyVyberField
            End Get
            Set
                Me.znakUcelovyVyberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ZdrojVyberType
        
        ''' <summary>
        ''' Same two-field shape as MistoFinancniVyberType and the seven classes that follow. A
        ''' change to the shape of one, such as a new member, has to be repeated in each to keep
        ''' them uniform.
        ''' </summary>
        Private kodField As ZdrojType
        
        ''' <summary>
        ''' Optional second code of the same ZdropType as Kod; nothing compares the two.
        ''' </summary>
        Private kodDoField As ZdrojType
        
        '''<remarks/>
        Public Property Kod() As ZdrojType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As ZdrojType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ParagrafVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both ParagrafType, the type of SkutecnostStavType.Paragraf.
        ''' </summary>
        Private kodField As ParagrafType
        
        Private kodDoField As ParagrafType
        
        '''<remarks/>
        Public Property Kod() As ParagrafType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As ParagrafType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PolozkaRozpoctovaVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both PolozkaRozpoctovaType, the type of
        ''' SkutecnostStavType.PolozkaRozpoctova.
        ''' </summary>
        Private kodField As PolozkaRozpoctovaType
        
        Private kodDoField As PolozkaRozpoctovaType
        
        '''<remarks/>
        Public Property Kod() As PolozkaRozpoctovaType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As PolozkaRozpoctovaType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class StrukturaPrijmovaVydajovaVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both StrukturaPrijmovaVydajovaType, matching
        ''' SkutecnostStavType.StrukturaPrijmovaVydajova.
        ''' </summary>
        Private kodField As StrukturaPrijmovaVydajovaType
        
        Private kodDoField As StrukturaPrijmovaVydajovaType
        
        '''<remarks/>
        Public Property Kod() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class EdsSmvsAkceVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both EdsSmvsAkce1Type, the same type as the EdsSmvsAkce field of a
        ''' state record and of a report row.
        ''' </summary>
        Private kodField As EdsSmvsAkce1Type
        
        Private kodDoField As EdsSmvsAkce1Type
        
        '''<remarks/>
        Public Property Kod() As EdsSmvsAkce1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As EdsSmvsAkce1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class UcelVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both Ucel1Type, the type also used by SkutecnostStavType.Ucel.
        ''' </summary>
        Private kodField As Ucel1Type
        
        Private kodDoField As Ucel1Type
        
        '''<remarks/>
        Public Property Kod() As Ucel1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As Ucel1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class JednotkaZaznamovaVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both JednotkaZaznamova1Type, matching
        ''' SkutecnostStavType.JednotkaZaznamova.
        ''' </summary>
        Private kodField As JednotkaZaznamova1Type
        
        Private kodDoField As JednotkaZaznamova1Type
        
        '''<remarks/>
        Public Property Kod() As JednotkaZaznamova1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As JednotkaZaznamova1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class JednotkaUzemniVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both JednotkaUzemni1Type, matching SkutecnostStavType.JednotkaUzemni.
        ''' </summary>
        Private kodField As JednotkaUzemni1Type
        
        Private kodDoField As JednotkaUzemni1Type
        
        '''<remarks/>
        Public Property Kod() As JednotkaUzemni1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As JednotkaUzemni1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ZnakUcelovyVyberType
        
        ''' <summary>
        ''' Kod and KodDo are both ZnakUcelovy1Type, matching SkutecnostStavType.ZnakUcelovy, the
        ''' last classification field before the reservation lists.
        ''' </summary>
        Private kodField As ZnakUcelovy1Type
        
        Private kodDoField As ZnakUcelovy1Type
        
        '''<remarks/>
        Public Property Kod() As ZnakUcelovy1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As ZnakUcelovy1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                ' Stores the reference as given. Setting it to Nothing removes KodDo from the
                ' written XML and leaves Kod unchanged.
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
End Namespace
