' Defines the data shapes that System.Xml.Serialization.XmlSerializer maps to and from the XML of
' an inbox message and the accounting statements it carries. MessageBodyType is the outer holder:
' its single Item carries one payload object. On read the element name and namespace choose the
' payload's type; on write the object's runtime type chooses the element. Row types such as
' RadekAktivaType or KapitalVlastniRadekType pair an item number with money amounts, while
' PozadavekType, BankaUcetStructure and RozsireniStructure hold request, bank-account and
' extension data. No member here validates or computes values, so the serializer and the callers
' that fill these objects share only the state held in their properties.
Namespace Inbox
    ''' <summary>
    ''' Wraps one content element, Text. The XmlTypeAttribute places this type in the
    ''' UcetniZaverkaPriloha namespace, which is the namespace its element is read from and written
    ''' to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaATextType
        
        ''' <summary>
        ''' Holds a DokumentObsahType instance from construction onward, so it is Nothing only if a
        ''' caller assigns Nothing.
        ''' </summary>
        Private textField As DokumentObsahType
        
        Public Property Text() As DokumentObsahType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer calls this parameterless constructor before filling properties. A
        ''' document that lacks Text therefore still yields an empty DokumentObsahType rather than
        ''' Nothing, and callers can set its members without a null check. On write, a non-null
        ''' reference is emitted as an element, so Text appears in the output even when it carries
        ''' no content.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.textField = New DokumentObsahType()
        End Sub
    End Class
    
    ''' <summary>
    ''' A request payload in the Cus namespace, made of a transfer reference, a report type, a
    ''' report date and free text. MessageBodyType.Item holds it under the element name Pozadavek.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class PozadavekType
        
        ''' <summary>
        ''' Reference to an earlier transfer, kept as a TransactionIdType object rather than a plain
        ''' string.
        ''' </summary>
        Private refIdPrenosuField As TransactionIdType
        
        Private typVykazuField As DruhReportuType
        
        ''' <summary>
        ''' The report date uses the DatumXMLOmezenyRozsahType wrapper instead of System.DateTime,
        ''' so any limit on its range belongs to that type and not to this class.
        ''' </summary>
        Private vykazDatumField As DatumXMLOmezenyRozsahType
        
        Private pozadavekTextField As TextType
        
        Public Property RefIdPrenosu() As TransactionIdType
            Get
                Return Me.refIdPrenosuField
            End Get
            Set
                Me.refIdPrenosuField = value
            End Set
        End Property
        
        Public Property TypVykazu() As DruhReportuType
            Get
                Return Me.typVykazuField
            End Get
            Set
                Me.typVykazuField = value
            End Set
        End Property
        
        Public Property VykazDatum() As DatumXMLOmezenyRozsahType
            Get
                Return Me.vykazDatumField
            End Get
            Set
                Me.vykazDatumField = value
            End Set
        End Property
        
        Public Property PozadavekText() As TextType
            Get
                Return Me.pozadavekTextField
            End Get
            Set
                Me.pozadavekTextField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each of the four members gets a fresh, independent instance, so the order of these
        ''' assignments does not matter. As a result all four elements are written unless a caller
        ''' sets one to Nothing. On read, an element missing from the input leaves its default
        ''' instance in place instead of Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.pozadavekTextField = New TextType()
            Me.vykazDatumField = New DatumXMLOmezenyRozsahType()
            Me.typVykazuField = New DruhReportuType()
            Me.refIdPrenosuField = New TransactionIdType()
        End Sub
    End Class
    
    ''' <summary>
    ''' A holder for extension content plus an objektID attribute, in the CommonTypes namespace. It
    ''' has no explicit constructor, so both members start as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Public Class RozsireniStructure
        
        ''' <summary>
        ''' Stays Nothing until a caller assigns an array or the serializer finds extension
        ''' elements. A Nothing or empty array writes no child elements.
        ''' </summary>
        Private anyField() As System.Xml.XmlElement
        
        Private objektIDField As String
        
        ''' <summary>
        ''' XmlAnyElement gathers every child element that no other member maps into this array,
        ''' keeping them as raw XmlElement nodes in document order. On write each node is emitted as
        ''' it stands. Their content is never interpreted here, so a caller must walk the nodes to
        ''' read any value.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an XML attribute of schema type token rather than as a child element. When it
        ''' is Nothing the attribute is left out.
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
    End Class
    
    ''' <summary>
    ''' A bank account in the CommonTypes namespace. It combines an account identifier (either
    ''' UcetCislo or UcetIBANcislo), a bank identifier (either BankaKod or BankaSWIFTkod), an
    ''' optional extension and an objektID attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Public Class BankaUcetStructure
        
        ''' <summary>
        ''' Holds whichever account identifier was read or assigned. Its runtime type records which
        ''' of the two choices is in use.
        ''' </summary>
        Private itemField As IdentifikatorType
        
        ''' <summary>
        ''' Typed Object, so the compiler accepts any value here. Only the two types mapped on Item1
        ''' can be serialized.
        ''' </summary>
        Private item1Field As Object
        
        Private rozsireniField As RozsireniStructure
        
        Private objektIDField As String
        
        ''' <summary>
        ''' A choice between two elements. On write, the runtime type of the value picks the name:
        ''' assigning a UcetIBANcisloType writes UcetIBANcislo. On read, a UcetCislo element yields
        ''' a UcetCisloType. The property type limits assignments to IdentifikatorType and its
        ''' subclasses. The serializer accepts only the two listed types and raises
        ''' InvalidOperationException for any other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UcetCislo", GetType(UcetCisloType)),  _
         System.Xml.Serialization.XmlElementAttribute("UcetIBANcislo", GetType(UcetIBANcisloType))>  _
        Public Property Item() As IdentifikatorType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Works like Item, but for the bank identifier. A BankaKodType value is written as
        ''' BankaKod and a BankaSWIFTkodType value as BankaSWIFTkod. Because the property is Object,
        ''' a wrong type is caught only when serializing, not when assigning.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BankaKod", GetType(BankaKodType)),  _
         System.Xml.Serialization.XmlElementAttribute("BankaSWIFTkod", GetType(BankaSWIFTkodType))>  _
        Public Property Item1() As Object
            Get
                Return Me.item1Field
            End Get
            Set
                Me.item1Field = value
            End Set
        End Property
        
        Public Property Rozsireni() As RozsireniStructure
            Get
                Return Me.rozsireniField
            End Get
            Set
                Me.rozsireniField = value
            End Set
        End Property
        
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
        ''' Both choices start as Nothing, so neither identifier element appears until a caller
        ''' picks one. Rozsireni is pre-created, so an extension element is written by default.
        ''' objektID starts as an empty string instead of Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.itemField = Nothing
            Me.item1Field = Nothing
            Me.objektIDField = ""
            Me.rozsireniField = New RozsireniStructure()
        End Sub
    End Class
    
    ''' <summary>
    ''' A row of the equity statement in the PenezniToky namespace. It holds an item number, the
    ''' previous-period amount, the increases, the decreases and the current-period amount. With no
    ''' constructor, all five start as Nothing, and members left Nothing are omitted on write.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PenezniToky:v1")>  _
    Public Class KapitalVlastniRadekType
        
        ''' <summary>
        ''' Identifies which statement line the row stands for. The amounts below carry no line
        ''' identity of their own.
        ''' </summary>
        Private polozkaCisloField As PolozkaVykazUcetniType
        
        Private obdobiMinuleField As FinancniCastkaType
        
        ''' <summary>
        ''' The increase and decrease amounts are stored exactly as assigned. Given ObdobiMinule
        ''' 100, StavZvyseni 30 and StavSnizeni 10, nothing here works out an ObdobiBezne of 120, so
        ''' the caller must set that value itself.
        ''' </summary>
        Private stavZvyseniField As FinancniCastkaType
        
        Private stavSnizeniField As FinancniCastkaType
        
        Private obdobiBezneField As FinancniCastkaType
        
        Public Property PolozkaCislo() As PolozkaVykazUcetniType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
        
        Public Property StavZvyseni() As FinancniCastkaType
            Get
                Return Me.stavZvyseniField
            End Get
            Set
                Me.stavZvyseniField = value
            End Set
        End Property
        
        Public Property StavSnizeni() As FinancniCastkaType
            Get
                Return Me.stavSnizeniField
            End Get
            Set
                Me.stavSnizeniField = value
            End Set
        End Property
        
        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A cash-flow row in the PenezniToky namespace. Unlike KapitalVlastniRadekType, it carries
    ''' only an item number and the current-period amount, with no previous period or movements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:PenezniToky:v1")>  _
    Public Class PenezniTokyRadekType
        
        Private polozkaCisloField As PolozkaVykazUcetniType
        
        Private obdobiBezneField As FinancniCastkaType
        
        Public Property PolozkaCislo() As PolozkaVykazUcetniType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A profit-and-loss row in the VykazZiskuAztrat namespace. Each period is split into main
    ''' activity (CinnostHlavni) and economic activity (CinnostHospodarska), giving four separate
    ''' amounts. No total is stored, so a consumer that needs one for a period must add the two
    ''' parts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")>  _
    Public Class RadekType
        
        Private polozkaCisloField As PolozkaVykazUcetniType
        
        ''' <summary>
        ''' Current period, main activity. With no constructor, this and the other three amounts
        ''' start as Nothing and are left out of the output until set.
        ''' </summary>
        Private obdobiBezneCinnostHlavniField As FinancniCastkaType
        
        Private obdobiBezneCinnostHospodarskaField As FinancniCastkaType
        
        ''' <summary>
        ''' The previous-period pair mirrors the current-period pair, and no member copies values
        ''' from one period to the other.
        ''' </summary>
        Private obdobiMinuleCinnostHlavniField As FinancniCastkaType
        
        Private obdobiMinuleCinnostHospodarskaField As FinancniCastkaType
        
        Public Property PolozkaCislo() As PolozkaVykazUcetniType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property ObdobiBezneCinnostHlavni() As FinancniCastkaType
            Get
                Return Me.obdobiBezneCinnostHlavniField
            End Get
            Set
                Me.obdobiBezneCinnostHlavniField = value
            End Set
        End Property
        
        Public Property ObdobiBezneCinnostHospodarska() As FinancniCastkaType
            Get
                Return Me.obdobiBezneCinnostHospodarskaField
            End Get
            Set
                Me.obdobiBezneCinnostHospodarskaField = value
            End Set
        End Property
        
        Public Property ObdobiMinuleCinnostHlavni() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleCinnostHlavniField
            End Get
            Set
                Me.obdobiMinuleCinnostHlavniField = value
            End Set
        End Property
        
        Public Property ObdobiMinuleCinnostHospodarska() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleCinnostHospodarskaField
            End Get
            Set
                Me.obdobiMinuleCinnostHospodarskaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A liabilities-side row of the balance sheet in the Rozvaha namespace. It holds an item
    ''' number with one current-period and one previous-period amount. All members start as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Rozvaha:v1")>  _
    Public Class RadekPasivaType
        
        Private polozkaCisloField As PolozkaVykazUcetniType
        
        Private obdobiBezneField As FinancniCastkaType
        
        Private obdobiMinuleField As FinancniCastkaType
        
        Public Property PolozkaCislo() As PolozkaVykazUcetniType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property
        
        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An assets-side row of the balance sheet in the Rozvaha namespace. The current period has
    ''' three figures (Brutto, Netto, Korekce) and the previous period has one. Each is stored as
    ''' assigned: with Brutto 500 and Korekce 200, Netto stays Nothing until a caller sets it,
    ''' because no member here works it out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:Rozvaha:v1")>  _
    Public Class RadekAktivaType
        
        Private polozkaCisloField As PolozkaVykazUcetniType
        
        Private obdobiBezneBruttoField As FinancniCastkaType
        
        Private obdobiBezneNettoField As FinancniCastkaType
        
        Private obdobiBezneKorekceField As FinancniCastkaType
        
        ''' <summary>
        ''' Only one previous-period amount is kept, with no brutto or correction breakdown for that
        ''' period.
        ''' </summary>
        Private obdobiMinuleField As FinancniCastkaType
        
        Public Property PolozkaCislo() As PolozkaVykazUcetniType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
        
        Public Property ObdobiBezneBrutto() As FinancniCastkaType
            Get
                Return Me.obdobiBezneBruttoField
            End Get
            Set
                Me.obdobiBezneBruttoField = value
            End Set
        End Property
        
        Public Property ObdobiBezneNetto() As FinancniCastkaType
            Get
                Return Me.obdobiBezneNettoField
            End Get
            Set
                Me.obdobiBezneNettoField = value
            End Set
        End Property
        
        Public Property ObdobiBezneKorekce() As FinancniCastkaType
            Get
                Return Me.obdobiBezneKorekceField
            End Get
            Set
                Me.obdobiBezneKorekceField = value
            End Set
        End Property
        
        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The message body in the Cus namespace. It holds exactly one payload object in Item, or none
    ''' when Item is Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class MessageBodyType
        
        ''' <summary>
        ''' The single payload. Nothing means an empty body on write.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Each attribute pairs an element name and namespace with a type. On read, the pair found
        ''' in the input selects the type to create. On write, the runtime type selects the pair.
        ''' VykazFinSPO appears twice, and only the namespace tells the two apart: an element in the
        ''' Fin_SPO_RIS namespace becomes VykazFinSPO3, while one in the Fin_SPO namespace becomes
        ''' VykazFinSPO. Informace and Pozadavek name no namespace, so they take this type's Cus
        ''' namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VykazFin112SF", GetType(VykazFin112SF), Namespace:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazFin212M", GetType(VykazFin212M), Namespace:="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazFin104OSS", GetType(VykazFin104OSS), Namespace:="urn:cz:isvs:micr:schemas:Fin_REF:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazFinSPO", GetType(VykazFinSPO), Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazFinSPO", GetType(VykazFinSPO3), Namespace:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP10", GetType(VykazPAPDetailP10), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP11", GetType(VykazPAPDetailP11), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP12", GetType(VykazPAPDetailP12), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP13", GetType(VykazPAPDetailP13), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP14", GetType(VykazPAPDetailP14), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP15", GetType(VykazPAPDetailP15), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast15:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP16", GetType(VykazPAPDetailP16), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP17", GetType(VykazPAPDetailP17), Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPAPSouhrn", GetType(VykazPAPSouhrn), Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPKPCast1", GetType(VykazPKPCast1), Namespace:="urn:cz:isvs:micr:schemas:PKP:Cast1:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPKPCast2", GetType(VykazPKPCast2), Namespace:="urn:cz:isvs:micr:schemas:PKP:Cast2:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPKPCast3", GetType(VykazPKPCast3), Namespace:="urn:cz:isvs:micr:schemas:PKP:Cast3:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPKPCast4", GetType(VykazPKPCast4), Namespace:="urn:cz:isvs:micr:schemas:PKP:Cast4:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPKPCast5", GetType(VykazPKPCast5), Namespace:="urn:cz:isvs:micr:schemas:PKP:Cast5:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPKPCast6", GetType(VykazPKPCast6), Namespace:="urn:cz:isvs:micr:schemas:PKP:Cast6:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("PenezniTokyVlastniKapital", GetType(PenezniTokyVlastniKapital), Namespace:="urn:cz:isvs:micr:schemas:PenezniToky:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("PenezniTokyVyhlaska503", GetType(PenezniTokyVyhlaska503), Namespace:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("Rozvaha", GetType(Rozvaha), Namespace:="urn:cz:isvs:micr:schemas:Rozvaha:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("RozvahaVyhlaska503", GetType(RozvahaVyhlaska503), Namespace:="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("SchvalovaniUZ", GetType(SchvalovaniUZ), Namespace:="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("MajetekDisponibilniSoupis", GetType(MajetekDisponibilniSoupis), Namespace:="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("ProstredkyPenezniSoupis", GetType(ProstredkyPenezniSoupis), Namespace:="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("PohledavkySoupis", GetType(PohledavkySoupis), Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("PohledavkyPodmineneSoupis", GetType(PohledavkyPodmineneSoupis), Namespace:="urn:cz:isvs:micr:schemas:SoupisPohledavekPodminenych:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("ZavazkySoupis", GetType(ZavazkySoupis), Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("ZavazkyPodmineneSoupis", GetType(ZavazkyPodmineneSoupis), Namespace:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPriloha", GetType(UcetniZaverkaPriloha), Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPrilohaVyhlaska503", GetType(UcetniZaverkaPrilohaVyhlaska503), Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("UpominkaZaznamUcetni", GetType(UpominkaZaznamUcetni), Namespace:="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztrat", GetType(VykazZiskuAztrat), Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratVyhlaska503", GetType(VykazZiskuAztratVyhlaska503), Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("VykazZAM104", GetType(VykazZAM104), Namespace:="urn:cz:isvs:micr:schemas:ZAM_1_04:v1"),  _
         System.Xml.Serialization.XmlElementAttribute("Informace", GetType(InformaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("Pozadavek", GetType(PozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamUJDKCS", GetType(SeznamUJDKCS), Namespace:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                ' The setter accepts any object without checking it. A value whose runtime type is
                ' not listed above is rejected only when the serializer writes it, with
                ' InvalidOperationException.
                Me.itemField = value
            End Set
        End Property
    End Class
    
End Namespace
