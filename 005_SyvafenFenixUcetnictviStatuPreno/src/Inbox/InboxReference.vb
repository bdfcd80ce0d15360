' Serializable XML classes for a statement header, its contact block, partner identification, an
' identifier with attributes and a message envelope, plus a SOAP client that sends an envelope
' through one Inbox operation. The data classes keep the schema wrappers as serialized properties.
' Where they implement Csuis.Base interfaces, they add XmlIgnore properties that read and write
' each wrapper's Value, so callers work with plain strings and dates. A missing wrapper reads as
' Nothing or the default Date, and a write creates the wrapper on demand. The client returns the
' response envelope in the same ByRef variable, or through the InboxCompleted event for async
' calls.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base

Namespace Inbox
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Partial Public Class OsobaKontaktniType
        Inherits Object
        Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni
        
        ''' <summary>
        ''' Each field holds one wrapper object whose Value carries the text. A field left as
        ''' Nothing is omitted from the XML by the serializer. All three start as Nothing because
        ''' this class has no constructor that fills them.
        ''' </summary>
        Private osobaKontaktniJmenoField As OsobaKontaktniJmenoType
        
        Private osobaKontaktniEmailField As EmailType
        
        Private osobaKontaktniTelefonField As FaxTelefonCisloType
        
        Public Property OsobaKontaktniJmeno() As OsobaKontaktniJmenoType
            Get
                Return Me.osobaKontaktniJmenoField
            End Get
            Set
                Me.osobaKontaktniJmenoField = value
            End Set
        End Property
        
        Public Property OsobaKontaktniEmail() As EmailType
            Get
                Return Me.osobaKontaktniEmailField
            End Get
            Set
                Me.osobaKontaktniEmailField = value
            End Set
        End Property
        
        Public Property OsobaKontaktniTelefon() As FaxTelefonCisloType
            Get
                Return Me.osobaKontaktniTelefonField
            End Get
            Set
                Me.osobaKontaktniTelefonField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this string out of the XML, so only the OsobaKontaktniEmail element is
        ''' written. The getter returns Nothing when the wrapper is missing. The setter creates the
        ''' wrapper first even when value is Nothing, so assigning Nothing leaves an EmailType whose
        ''' Value is Nothing instead of removing the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EmailValue() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni.EmailValue
            Get
                If OsobaKontaktniEmail Is Nothing Then Return Nothing
                Return OsobaKontaktniEmail.Value
            End Get
            Set
                If OsobaKontaktniEmail Is Nothing Then OsobaKontaktniEmail = New EmailType
                OsobaKontaktniEmail.Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as EmailValue, for the name wrapper. For example, setting JmenoValue to
        ''' "ABC" on a fresh object creates an OsobaKontaktniJmenoType holding "ABC", and reading
        ''' JmenoValue then returns "ABC".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property JmenoValue() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni.JmenoValue
            Get
                If OsobaKontaktniJmeno Is Nothing Then Return Nothing
                Return OsobaKontaktniJmeno.Value
            End Get
            Set
                If OsobaKontaktniJmeno Is Nothing Then OsobaKontaktniJmeno = New OsobaKontaktniJmenoType
                OsobaKontaktniJmeno.Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern again for the telephone wrapper. Like the other two setters, it creates a
        ''' FaxTelefonCisloType even for a Nothing value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TelefonValue() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni.TelefonValue
            Get
                If OsobaKontaktniTelefon Is Nothing Then Return Nothing
                Return OsobaKontaktniTelefon.Value
            End Get
            Set
                If OsobaKontaktniTelefon Is Nothing Then OsobaKontaktniTelefon = New FaxTelefonCisloType
                OsobaKontaktniTelefon.Value = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VykazKonsolidacniHlavickaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VykazUcetniHlavickaType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Partial Public Class VykazHlavickaType
        Inherits Object
        Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka
        
        ''' <summary>
        ''' The *Value properties below read and write through these wrapper fields, and the
        ''' constructor pre-fills all six.
        ''' </summary>
        Private subjektICOField As SubjektICOType
        
        Private kapitolaField As KapitolaType1
        
        Private datumSestaveniField As DatumSestaveniType
        
        Private datumVykazField As DatumVykazType
        
        Private financniCastkaRadField As FinancniCastkaRadType
        
        Private financniCastkaMenaField As MenaKodVycetType
        
        ''' <summary>
        ''' The base header has no contact block and returns Nothing. Both derived header types in
        ''' this namespace override it to return their own OsobaKontaktni, and virtual dispatch
        ''' picks that override for callers holding a VykazHlavickaType.
        ''' </summary>
        Public Overridable Function GetOsobaKontaktni() As IOsobaKontaktni
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Does nothing in the base type. The derived headers override it and store the three
        ''' strings in their own OsobaKontaktniType.
        ''' </summary>
        Public Overridable Sub SetOsobaKontaktni(ByVal jmeno As String, ByVal email As String, ByVal telefon As String)
            Return
        End Sub
        
        Public Function GetOsobaVyplnujici() As IOsobaOdpovedna Implements IVykazHlavicka.GetOsobaVyplnujici
            Return Nothing
        End Function
        
        Public Sub SetOsobaVyplnujici(ByVal jmeno As String, ByVal email As String, ByVal telefon As String) Implements IVykazHlavicka.SetOsobaVyplnujici
            Return
        End Sub
        
        Public Function GetOsobaKontrolujici() As IOsobaOdpovedna Implements IVykazHlavicka.GetOsobaKontrolujici
            Return Nothing
        End Function
        
        Public Sub SetOsobaKontrolujici(ByVal jmeno As String, ByVal email As String, ByVal telefon As String) Implements IVykazHlavicka.SetOsobaKontrolujici
            Return
        End Sub
        
        ''' <summary>
        ''' Date cannot be Nothing, so a missing wrapper reads as CDate(Nothing), which is the
        ''' default Date value, DateTime.MinValue. The setter always keeps or creates the wrapper
        ''' and never removes it, unlike the string properties further down.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DatumSestaveniValue() As Date Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka.DatumSestaveniValue
            Get
                If DatumSestaveni Is Nothing Then Return CDate(Nothing)
                Return DatumSestaveni.Value
            End Get
            Set
                If DatumSestaveni Is Nothing Then DatumSestaveni = New DatumSestaveniType
                DatumSestaveni.Value = Value
            End Set
        End Property

        ''' <summary>
        ''' Same read and write rules as DatumSestaveniValue, applied to the DatumVykaz wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DatumVykazValue() As Date Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka.DatumVykazValue
            Get
                If DatumVykaz Is Nothing Then Return CDate(Nothing)
                Return DatumVykaz.Value
            End Get
            Set
                If DatumVykaz Is Nothing Then DatumVykaz = New DatumVykazType
                DatumVykaz.Value = Value
            End Set
        End Property

        ''' <summary>
        ''' This setter is stricter than the contact-block setters. A non-Nothing value reuses the
        ''' existing wrapper or creates one, while Nothing drops the wrapper so the serializer
        ''' leaves the SubjektICO element out. For example, setting "12345678" and then Nothing
        ''' makes SubjektICOValue read Nothing again, and no element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SubjektICOValue() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka.SubjektICOValue
            Get
                If SubjektICO Is Nothing Then Return Nothing
                Return SubjektICO.Value
            End Get
            Set
                If Value IsNot Nothing Then
                    If SubjektICO Is Nothing Then SubjektICO = New SubjektICOType
                    SubjektICO.Value = value
                Else
                    SubjektICO = Nothing
                End If
            End Set
        End Property

        ''' <summary>
        ''' Kapitola follows the same add-or-remove rule as SubjektICOValue. Assigning Nothing
        ''' removes the KapitolaType1 wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property KapitolaValue() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka.KapitolaValue
            Get
                If Kapitola Is Nothing Then Return Nothing
                Return Kapitola.Value
            End Get
            Set
                If Value IsNot Nothing Then
                    If Kapitola Is Nothing Then Kapitola = New KapitolaType1
                    Kapitola.Value = Value
                Else
                    Kapitola = Nothing
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same add-or-remove rule for the currency wrapper. The string is stored exactly as given;
        ''' this property does not check it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FinancniCastkaMenaValue() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka.FinancniCastkaMenaValue
            Get
                If FinancniCastkaMena Is Nothing Then Return Nothing
                Return FinancniCastkaMena.Value
            End Get
            Set
                If Value IsNot Nothing Then
                    If FinancniCastkaMena Is Nothing Then FinancniCastkaMena = New MenaKodVycetType
                    FinancniCastkaMena.Value = Value
                Else
                    FinancniCastkaMena = Nothing
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same add-or-remove rule for the FinancniCastkaRad wrapper. The value is kept as a string
        ''' here, with no numeric conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FinancniCastkaRadValue() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka.FinancniCastkaRadValue
            Get
                If FinancniCastkaRad Is Nothing Then Return Nothing
                Return FinancniCastkaRad.Value
            End Get
            Set
                If Value IsNot Nothing Then
                    If FinancniCastkaRad Is Nothing Then FinancniCastkaRad = New FinancniCastkaRadType
                    FinancniCastkaRad.Value = Value
                Else
                    FinancniCastkaRad = Nothing
                End If
            End Set
        End Property

        ''' <summary>
        ''' This element is written in the BusinessTypes namespace, not in the StatementTypes
        ''' namespace of the class, so it carries a different XML namespace from its sibling
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:BusinessTypes:v2")>  _
        Public Property SubjektICO() As SubjektICOType
            Get
                Return Me.subjektICOField
            End Get
            Set
                Me.subjektICOField = value
            End Set
        End Property
        
        Public Property Kapitola() As KapitolaType1
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        Public Property DatumSestaveni() As DatumSestaveniType
            Get
                Return Me.datumSestaveniField
            End Get
            Set
                Me.datumSestaveniField = value
            End Set
        End Property
        
        Public Property DatumVykaz() As DatumVykazType
            Get
                Return Me.datumVykazField
            End Get
            Set
                Me.datumVykazField = value
            End Set
        End Property
        
        Public Property FinancniCastkaRad() As FinancniCastkaRadType
            Get
                Return Me.financniCastkaRadField
            End Get
            Set
                Me.financniCastkaRadField = value
            End Set
        End Property
        
        Public Property FinancniCastkaMena() As MenaKodVycetType
            Get
                Return Me.financniCastkaMenaField
            End Get
            Set
                Me.financniCastkaMenaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pre-creates every wrapper, so a new header already has all six objects in place.
        ''' XmlSerializer also runs this constructor before it reads. An element that is absent from
        ''' the incoming XML therefore still leaves a wrapper behind, and the matching *Value getter
        ''' returns that wrapper's Value rather than Nothing. Only assigning Nothing through a
        ''' string setter or a raw property removes a wrapper.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.datumVykazField = New DatumVykazType()
            Me.datumSestaveniField = New DatumSestaveniType()
            Me.kapitolaField = New KapitolaType1()
            Me.subjektICOField = New SubjektICOType()
            Me.financniCastkaMenaField = New MenaKodVycetType()
            Me.financniCastkaRadField = New FinancniCastkaRadType()
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Partial Public Class VykazKonsolidacniHlavickaType
        Inherits VykazHlavickaType
        
        ''' <summary>
        ''' Each derived header has its own contact block field. It starts as Nothing, so
        ''' GetOsobaKontaktni returns Nothing until SetOsobaKontaktni runs or the serializer reads
        ''' an OsobaKontaktni element.
        ''' </summary>
        Private osobaKontaktniField As OsobaKontaktniType
        
        Public Overrides Function GetOsobaKontaktni() As IOsobaKontaktni
            Return OsobaKontaktni
        End Function
        
        ''' <summary>
        ''' Creates the contact block on first use, then writes all three values through the
        ''' OsobaKontaktniType setters, which create each wrapper even for Nothing. For example,
        ''' SetOsobaKontaktni("A", Nothing, "123") leaves three wrappers holding "A", Nothing and
        ''' "123". A second call overwrites those Values in the same objects.
        ''' </summary>
        Public Overrides Sub SetOsobaKontaktni(ByVal jmeno As String, ByVal email As String, ByVal telefon As String)
            If OsobaKontaktni Is Nothing Then OsobaKontaktni = New OsobaKontaktniType
            OsobaKontaktni.JmenoValue = jmeno
            OsobaKontaktni.EmailValue = email
            OsobaKontaktni.TelefonValue = telefon
        End Sub
        
        Public Property OsobaKontaktni() As OsobaKontaktniType
            Get
                Return Me.osobaKontaktniField
            End Get
            Set
                Me.osobaKontaktniField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Partial Public Class VykazUcetniHlavickaType
        Inherits VykazHlavickaType
        
        ''' <summary>
        ''' Kept separately from the field in VykazKonsolidacniHlavickaType, so each derived type
        ''' serializes its own OsobaKontaktni element.
        ''' </summary>
        Private osobaKontaktniField As OsobaKontaktniType
        
        Public Overrides Function GetOsobaKontaktni() As IOsobaKontaktni
            Return OsobaKontaktni
        End Function
        
        ''' <summary>
        ''' Same lazy creation and three-value write as the override in
        ''' VykazKonsolidacniHlavickaType.
        ''' </summary>
        Public Overrides Sub SetOsobaKontaktni(ByVal jmeno As String, ByVal email As String, ByVal telefon As String)
            If OsobaKontaktni Is Nothing Then OsobaKontaktni = New OsobaKontaktniType
            OsobaKontaktni.JmenoValue = jmeno
            OsobaKontaktni.EmailValue = email
            OsobaKontaktni.TelefonValue = telefon
        End Sub
        
        Public Property OsobaKontaktni() As OsobaKontaktniType
            Get
                Return Me.osobaKontaktniField
            End Get
            Set
                Me.osobaKontaktniField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Partial Public Class PartnerIdentifikaceType
        Inherits Object
        Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IPartnerIdentifikaceType
        
        ''' <summary>
        ''' Holds a choice list in which the runtime type of each entry decides the element name it
        ''' is written under. Array order is element order in the XML.
        ''' </summary>
        Private itemsField() As Object
        
        ''' <summary>
        ''' The mapping works both ways. SubjektICOType is written and read as PartnerIC, TextType
        ''' as PartnerNazev, and PartnerNerezidentVycetType as PartnerZeme. An entry of any other
        ''' type has no element name, and XmlSerializer raises an error when it tries to write it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(SubjektICOType)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerNazev", GetType(TextType)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' Explicit interface implementation that forwards to Items, so code using the interface
        ''' and code using the public property get and replace the same array reference. Being
        ''' Private, it is reachable only through the interface.
        ''' </summary>
        Private Property IPartnerIdentifikaceType_Items() As Object() Implements IPartnerIdentifikaceType.Items
            Get
                Return Items
            End Get
            Set(value As Object())
                Items = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UcetSyntetickyCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PersonIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjectIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactionIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ModuleType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageIdType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VecnyTitulType3)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CinnostType2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast9PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast8PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast7PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast6PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast5PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast4PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast3PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast2PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast1PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PolozkaVykazUcetniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PolozkaPKPType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(KodVykazuPKPType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UcetAnalytickyCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikatorGuidType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RadekCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PolozkaRozpoctovaSkladbaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ParagrafRozpoctovaSkladbaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IdentifikacniCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(URLType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EmailType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BankaSWIFTkodType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UcetIBANcisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SpisCisloJednaciType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FaxTelefonCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UcetCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PlatbaSpecifickySymbolType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PlatbaVariabilniSymbolType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PlatbaKonstantniSymbolType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(skpKodType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZmenaTypType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Detail13PolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(partnerObchodniCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Detail10PolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CastIIpolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CastIpolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektPlatceDaneEUiDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektPlatceDaneIDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektICOType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(znakUcelovyType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(radekCisloCastIVType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CisloDomovniHodnotaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ParcelaIDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ObjektCisloOrientacniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ObjektCisloEvidencniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ObjektCisloPopisneType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VerejnaZakazkaCisloEvidencniVestnikType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VerejnaZakazkaCisloEvidencniEtrzisteType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VerejnaZakazkaCisloEvidencniProfilType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast16PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FondPrivatizacePolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CastNOSSPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PolozkaMPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PodpolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProjektDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NastrojDluhovyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OsobaDokladIDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CizinecRodneCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OsobaRodneCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VecnyTitulType2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CinnostType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZaznamTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SynchronizaceDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DruhReportuType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ModulType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StavIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MessageIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Cast15PolozkaCisloPlnaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VecnyTitulType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(vykazCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(_ucetCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VlivVycetType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UpominkaTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VlivKodType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(prilohaRadekCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(prilohaPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(prilohaUcetType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(znakUcelovyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(radekCisloCastVIIType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(radekCisloCastVIType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(radekCisloCastIVType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(radekCisloCastIIIType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZmenaTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Detail12PolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VecnyTitulType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CinnostType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VlivKodType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(_radekCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Detail11PolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PolozkaPKPCast6Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StavKRKType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StavJednoduchyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ComponentNameType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SeverityType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpravaStatusType))>  _
    Partial Public Class IdentifikatorType
        Inherits Object
        Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IIdentifikatorType
        
        ''' <summary>
        ''' schemaID, schemaSpravceID, jazykKod and objektID are written as XML attributes of the
        ''' element. Value becomes its text content, and AnyAttr keeps any other attributes.
        ''' </summary>
        Private schemaIDField As String
        
        Private schemaSpravceIDField As String
        
        Private jazykKodField As EjazykType
        
        ''' <summary>
        ''' Companion flag for jazykKod. EjazykType is a value type and cannot be Nothing, so this
        ''' flag records whether the attribute is present.
        ''' </summary>
        Private jazykKodFieldSpecified As Boolean
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property schemaID() As String
            Get
                Return Me.schemaIDField
            End Get
            Set
                Me.schemaIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property schemaSpravceID() As String
            Get
                Return Me.schemaSpravceIDField
            End Get
            Set
                Me.schemaSpravceIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer writes this attribute only while jazykKodSpecified is True. Setting
        ''' jazykKod without also setting that flag leaves the attribute out of the output.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property jazykKod() As EjazykType
            Get
                Return Me.jazykKodField
            End Get
            Set
                Me.jazykKodField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. When reading, the serializer sets it to
        ''' True if the jazykKod attribute is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property jazykKodSpecified() As Boolean
            Get
                Return Me.jazykKodFieldSpecified
            End Get
            Set
                Me.jazykKodFieldSpecified = value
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
        ''' Collects attributes that no property above maps, and writes them back out on
        ''' serialization, so unknown attributes survive a read-write round trip.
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
        ''' XmlText makes this string the element's text content. It also implements
        ''' IValueString.Value, so code can reach the text through that interface without knowing
        ''' the concrete type.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String Implements Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IValueString.Value
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New()
            ' The upper bound -1 creates a zero-length array, so AnyAttr starts empty rather than
            ' Nothing and can be looped over without a null check.
            Me.anyAttrField = New System.Xml.XmlAttribute(-1) {}
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="INBOX_ENVELOPEBinding", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NumerickaHodnotaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType))>  _
    Partial Public Class INBOX_ENVELOPEService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created by the first InboxAsync call and reused by every later async call on this
        ''' instance.
        ''' </summary>
        Private InboxOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once the caller assigns UseDefaultCredentials, or at construction when the
        ''' URL is not local. While it is False, the Url setter may turn default credentials off by
        ''' itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Takes the endpoint from application settings. For a localhost URL on port 1024 or
        ''' higher, it turns default credentials on. It then resets the explicit flag, because the
        ''' shadowing UseDefaultCredentials setter has just set it to True. The reset must follow
        ''' that assignment; otherwise a later move to a remote URL would keep default credentials
        ''' switched on.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.Syvafen_Fenix_UcetnictviStatuPrenosy_Bussines_Inbox_INBOX_ENVELOPEService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can adjust credentials. The test
        ''' reads MyBase.Url, which is still the old address, so it must run before the assignment.
        ''' For example, an instance built with a localhost:8080 address and moved to a remote host
        ''' has default credentials turned off, unless the caller had set UseDefaultCredentials
        ''' explicitly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Goes through MyBase so that this automatic change does not mark the choice
                    ' as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, True or False, marks the choice as explicit. That stops the Url setter
        ''' from overriding it later.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OnInboxOperationCompleted after an InboxAsync call finishes, via the
        ''' callback that the base class posts back.
        ''' </summary>
        Public Event InboxCompleted As InboxCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with bare parameters, so the Envelope element itself forms the SOAP
        ''' body instead of being wrapped in an operation element. The SOAP action sent is the
        ''' string given in this attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub Inbox(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Blocks until the response arrives; a SOAP fault or transport failure surfaces as an
            ' exception from Invoke. The first result replaces the caller's Envelope, which is why
            ' the parameter is ByRef.
            Dim results() As Object = Me.Invoke("Inbox", New Object() {Envelope})
            Envelope = CType(results(0),EnvelopeType)
        End Sub
        
        Public Overloads Sub InboxAsync(ByVal Envelope As EnvelopeType)
            ' Passes Nothing as the user state, so no state object is available to tell this call
            ' apart from others in InboxCompleted or CancelAsync.
            Me.InboxAsync(Envelope, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. userState comes back in InboxCompleted and identifies
        ''' the call for CancelAsync.
        ''' </summary>
        Public Overloads Sub InboxAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.InboxOperationCompleted Is Nothing) Then
                Me.InboxOperationCompleted = AddressOf Me.OnInboxOperationCompleted
            End If
            Me.InvokeAsync("Inbox", New Object() {Envelope}, Me.InboxOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's InvokeCompletedEventArgs and does nothing when no handler is
        ''' attached. InboxCompletedEvent is the hidden backing field that Visual Basic creates for
        ''' the InboxCompleted event. The results, error, cancellation flag and user state are
        ''' passed on unchanged in InboxCompletedEventArgs.
        ''' </summary>
        Private Sub OnInboxOperationCompleted(ByVal arg As Object)
            If (Not (Me.InboxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InboxCompleted(Me, New InboxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending InboxAsync call that was started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is localhost, compared without regard to case, and the
        ''' port is 1024 or above. For example, localhost:8080 gives True, while localhost on the
        ''' default HTTP port 80 gives False. Nothing or String.Empty gives False. A string the Uri
        ''' constructor cannot parse as an absolute URI throws UriFormatException instead.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Partial Public Class EnvelopeType
        Inherits Object
        
        ''' <summary>
        ''' Header, body and footer of one message. The constructor below creates all three, and the
        ''' serializer writes each as a child element.
        ''' </summary>
        Private envelopeHeaderField As EnvelopeHeaderType
        
        Private envelopeBodyField As EnvelopeBodyType
        
        Private envelopeFooterField As EnvelopeFooterType
        
        Public Property EnvelopeHeader() As EnvelopeHeaderType
            Get
                Return Me.envelopeHeaderField
            End Get
            Set
                Me.envelopeHeaderField = value
            End Set
        End Property
        
        Public Property EnvelopeBody() As EnvelopeBodyType
            Get
                Return Me.envelopeBodyField
            End Get
            Set
                Me.envelopeBodyField = value
            End Set
        End Property
        
        Public Property EnvelopeFooter() As EnvelopeFooterType
            Get
                Return Me.envelopeFooterField
            End Get
            Set
                Me.envelopeFooterField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pre-creates all three parts, so a new envelope serializes with header, body and footer
        ''' elements even before they are filled. Callers can also set their contents without null
        ''' checks. Deserialization runs this constructor too, so a part missing from the response
        ''' still appears as an empty object.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.envelopeFooterField = New EnvelopeFooterType
            Me.envelopeBodyField = New EnvelopeBodyType
            Me.envelopeHeaderField = New EnvelopeHeaderType
        End Sub
    End Class
End Namespace
