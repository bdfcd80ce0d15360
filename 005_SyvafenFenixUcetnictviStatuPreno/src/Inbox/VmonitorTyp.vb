' Defines message bodies for the vmonitor namespace and the VMonitorTyp envelope, which carries at
' most one of them in Item, with the XML element name selecting the class. Response classes hold
' repeatable rows as unwrapped arrays. A row's IC and TypDatoveZpravy elements are qualified with
' the Common namespace, while undecorated members stay in vmonitor. Every field here starts as
' Nothing, because no constructor prefills arrays the way ZpracovaniHlaseniType does.
Namespace Inbox
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class SeznamPrirazenychUJOdpovedType
        
        ''' <summary>
        ''' Each entry becomes a sibling UcetniJednotka element with no wrapper, so three entries
        ''' give three consecutive UcetniJednotka elements. The array is Nothing until assigned, and
        ''' a Nothing array writes no elements.
        ''' </summary>
        Private ucetniJednotkaField() As SeznamPrirazenychUJOdpovedTypeUcetniJednotka
        
        <System.Xml.Serialization.XmlElementAttribute("UcetniJednotka")>  _
        Public Property UcetniJednotka() As SeznamPrirazenychUJOdpovedTypeUcetniJednotka()
            Get
                Return Me.ucetniJednotkaField
            End Get
            Set
                Me.ucetniJednotkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One UcetniJednotka entry, declared inline in the schema (AnonymousType), so it has no schema
    ''' type name of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class SeznamPrirazenychUJOdpovedTypeUcetniJednotka
        
        Private iCField As SubjektICOType
        
        Private ucetniJednotkaNazevField As TextType
        
        Private zodpovednaOsobaTypField As ZodpovednaOsobaTypType
        
        ''' <summary>
        ''' Paired with ZodpovednaOsobaTyp by the XmlSerializer naming rule. When this is False, the
        ''' ZodpovednaOsobaTyp element is not written even if a value was assigned, and on reading
        ''' it becomes True only when that element is present. Setting ZodpovednaOsobaTyp alone and
        ''' serializing therefore drops the element; ZodpovednaOsobaTypSpecified must be set to True
        ''' as well.
        ''' </summary>
        Private zodpovednaOsobaTypFieldSpecified As Boolean
        
        ''' <summary>
        ''' The Namespace override qualifies IC with the Common namespace, so inside a vmonitor
        ''' UcetniJednotka element the IC child belongs to a different namespace. The same applies
        ''' to UcetniJednotkaNazev and ZodpovednaOsobaTyp.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.iCField
            End Get
            Set
                Me.iCField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property UcetniJednotkaNazev() As TextType
            Get
                Return Me.ucetniJednotkaNazevField
            End Get
            Set
                Me.ucetniJednotkaNazevField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ZodpovednaOsobaTyp() As ZodpovednaOsobaTypType
            Get
                Return Me.zodpovednaOsobaTypField
            End Get
            Set
                Me.zodpovednaOsobaTypField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; it only controls whether
        ''' ZodpovednaOsobaTyp is emitted.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ZodpovednaOsobaTypSpecified() As Boolean
            Get
                Return Me.zodpovednaOsobaTypFieldSpecified
            End Get
            Set
                Me.zodpovednaOsobaTypFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class PrehledZpracovaniOdpovedType
        
        ''' <summary>
        ''' Each Radek item is written as a sibling Radek element, and a Nothing array writes none.
        ''' </summary>
        Private radekField() As PrehledZpracovaniOdpovedTypeRadek
        
        <System.Xml.Serialization.XmlElementAttribute("Radek")>  _
        Public Property Radek() As PrehledZpracovaniOdpovedTypeRadek()
            Get
                Return Me.radekField
            End Get
            Set
                Me.radekField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' IC and TypDatoveZpravy in each row take the Common namespace. VykazTermin and VykazStav have
    ''' no override, so they stay in the vmonitor namespace given by the class's XmlType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class PrehledZpracovaniOdpovedTypeRadek
        
        Private iCField As SubjektICOType
        
        Private typDatoveZpravyField As TypDatoveZpravyType
        
        Private vykazTerminField As DatumXMLOmezenyRozsahType
        
        Private vykazStavField As StavJednoduchyType
        
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.iCField
            End Get
            Set
                Me.iCField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        Public Property VykazTermin() As DatumXMLOmezenyRozsahType
            Get
                Return Me.vykazTerminField
            End Get
            Set
                Me.vykazTerminField = value
            End Set
        End Property
        
        Public Property VykazStav() As StavJednoduchyType
            Get
                Return Me.vykazStavField
            End Get
            Set
                Me.vykazStavField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries one DatumVykaz element from the StatementTypes namespace plus any number of IC,
    ''' TypDatoveZpravy and VykazStav elements. Each array is unwrapped, so two IC values write two
    ''' IC siblings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class PrehledZpracovaniPozadavekType
        
        Private datumVykazField As DatumVykazType
        
        Private iCField() As SubjektICOType
        
        Private typDatoveZpravyField() As TypDatoveZpravyType
        
        Private vykazStavField() As StavJednoduchyType
        
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DatumVykaz() As DatumVykazType
            Get
                Return Me.datumVykazField
            End Get
            Set
                Me.datumVykazField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("IC", Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType()
            Get
                Return Me.iCField
            End Get
            Set
                Me.iCField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", Namespace:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType()
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No namespace override here, so VykazStav elements are in vmonitor while the IC and
        ''' TypDatoveZpravy arrays above are in Common.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazStav")>  _
        Public Property VykazStav() As StavJednoduchyType()
            Get
                Return Me.vykazStavField
            End Get
            Set
                Me.vykazStavField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An envelope holding a single body element, chosen by Item's runtime type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Public Class VMonitorTyp
        
        ''' <summary>
        ''' Typed as Object because the body can be any of the classes listed on Item, so callers
        ''' check the type with TypeOf before casting.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Maps each element name to one class: reading a StavKRKPozadavek child stores a
        ''' StavKRKPozadavekType in Item, and writing takes the element name from Item's runtime
        ''' type. Each of the thirteen classes has its own name, so no separate choice-identifier
        ''' member is needed. Assigning an object of an unlisted type makes XmlSerializer throw an
        ''' InvalidOperationException when writing, and Nothing writes no body element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniOdpoved", GetType(PrehledZpracovaniOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniPozadavek", GetType(PrehledZpracovaniPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJOdpoved", GetType(SeznamPrirazenychUJOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJPozadavek", GetType(SeznamPrirazenychUJPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamVykazuOdpoved", GetType(SeznamVykazuOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamVykazuPozadavek", GetType(SeznamVykazuPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamZOOdpoved", GetType(SeznamZOOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamZOPozadavek", GetType(SeznamZOPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("StavKRKOdpoved", GetType(StavKRKOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("StavKRKPozadavek", GetType(StavKRKPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledOdpoved", GetType(StavKRKPrehledOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledPozadavek", GetType(StavKRKPrehledPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("StavZpracovaniPozadavek", GetType(StavZpracovaniPozadavekType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
End Namespace
