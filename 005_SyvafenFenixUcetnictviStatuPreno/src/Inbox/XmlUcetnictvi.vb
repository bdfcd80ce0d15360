' Maps report documents onto plain object trees that XmlSerializer can read and write. Each class
' stands for one schema element, and each public property becomes a child element with the same
' name; the private fields only hold the values. On reading, the serializer builds each object
' through its parameterless constructor. It then assigns each child element it finds through the
' property setters, going down into the child classes the same way. Most constructors create every
' child object and set arrays to zero length, so a new instance already has those members. None of
' the accessors check or change a value.
Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox


#Region "Soupis zavazku podminenych"
''' <summary>
''' A single record with seven members. AnonymousType:=true means the serializer does not treat it
''' as a named schema type, so it only maps where a containing element declares it inline. The
''' namespace argument places its child elements in that schema namespace, which differs from the
''' one used by the UcetniZaverkaPriloha classes below.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1")>  _
Public Class ZavazkyPodmineneSoupisVykazRadek
    
    ''' <summary>
    ''' The backing fields are private, so XmlSerializer ignores them and works only through the
    ''' public properties. Keep each field paired with its property, because a field without a
    ''' public property is never read or written.
    ''' </summary>
    Private ucetPodrozvahovyField As UcetSyntetickyCisloType
    
    ''' <summary>
    ''' Holds whatever IdentifikacniCisloType4 object is assigned. Nothing here checks its content,
    ''' so any format rule for the value lives in that type.
    ''' </summary>
    Private partnerICField As IdentifikacniCisloType4
    
    Private splatnostPredpokladanaDatumField As DatumXMLOmezenyRozsahType
    
    Private cinnostField As CinnostType3
    
    Private vecnyTitulField As VecnyTitulType1
    
    Private castkaField As FinancniCastkaKladnaType
    
    Private zmenyOceneniField As FinancniCastkaType
    
    ''' <summary>
    ''' Each property stores and returns its field unchanged. A setter accepts Nothing, and the
    ''' serializer then leaves that element out of the output, whereas the constructor default
    ''' writes an empty element.
    ''' </summary>
    Public Property UcetPodrozvahovy() As UcetSyntetickyCisloType
        Get
            Return Me.ucetPodrozvahovyField
        End Get
        Set
            Me.ucetPodrozvahovyField = value
        End Set
    End Property
    
    Public Property PartnerIC() As IdentifikacniCisloType4
        Get
            Return Me.partnerICField
        End Get
        Set
            Me.partnerICField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is the only date-typed member of the record, and it is created empty by the
    ''' constructor. An unset date is therefore still written as an element unless it is set to
    ''' Nothing.
    ''' </summary>
    Public Property SplatnostPredpokladanaDatum() As DatumXMLOmezenyRozsahType
        Get
            Return Me.splatnostPredpokladanaDatumField
        End Get
        Set
            Me.splatnostPredpokladanaDatumField = value
        End Set
    End Property
    
    Public Property Cinnost() As CinnostType3
        Get
            Return Me.cinnostField
        End Get
        Set
            Me.cinnostField = value
        End Set
    End Property
    
    Public Property VecnyTitul() As VecnyTitulType1
        Get
            Return Me.vecnyTitulField
        End Get
        Set
            Me.vecnyTitulField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Castka and ZmenyOceneni use different amount types, FinancniCastkaKladnaType and
    ''' FinancniCastkaType. Any range rule comes from those types, because this accessor checks
    ''' nothing.
    ''' </summary>
    Public Property Castka() As FinancniCastkaKladnaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
    
    Public Property ZmenyOceneni() As FinancniCastkaType
        Get
            Return Me.zmenyOceneniField
        End Get
        Set
            Me.zmenyOceneniField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates all seven children, so callers can write straight into members such as Castka
    ''' without a null check. On reading, this constructor runs first, and an element missing from
    ''' the input leaves its default object in place rather than Nothing. The order of these
    ''' assignments does not affect the output; the order in which the properties are declared does.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.castkaField = New FinancniCastkaKladnaType()
        Me.splatnostPredpokladanaDatumField = New DatumXMLOmezenyRozsahType()
        Me.partnerICField = New IdentifikacniCisloType4()
        Me.ucetPodrozvahovyField = New UcetSyntetickyCisloType()
        Me.cinnostField = New CinnostType3()
        Me.vecnyTitulField = New VecnyTitulType1()
        Me.zmenyOceneniField = New FinancniCastkaType()
    End Sub
End Class

''' <summary>
''' TypeName maps this class to the schema type VecnyTitulType under a different CLR name. The class
''' adds no members to IdentifikatorType, so its XML content is whatever that base type declares.
''' Renaming the class leaves the XML unchanged, but changing TypeName changes the type the
''' serializer matches.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="VecnyTitulType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1")>  _
Public Class VecnyTitulType1
    Inherits IdentifikatorType
End Class
#End Region


#Region "Uctovni zaverka příloha"
''' <summary>
''' Holds a VykazHlavicka header plus sections CastA through CastN and FondPrivatizace. A
''' single-object section is one child element. An array section becomes a wrapper element named
''' after the property, with one item element inside it for each array entry.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPriloha
    
    ''' <summary>
    ''' The header type is also used by UcetniZaverkaPrilohaVyhlaska503, so any change to
    ''' VykazUcetniHlavickaType affects both layouts.
    ''' </summary>
    Private vykazHlavickaField As VykazUcetniHlavickaType
    
    Private castAField As UcetniZaverkaPrilohaCastA
    
    Private castBField As UcetniZaverkaPrilohaCastB
    
    Private castCField As UcetniZaverkaPrilohaCastC
    
    Private castDField As UcetniZaverkaPrilohaCastD
    
    Private castEField As UcetniZaverkaPrilohaCastE
    
    Private castFField As UcetniZaverkaPrilohaCastF
    
    ''' <summary>
    ''' The setter replaces the whole array. Code that adds an item must build a larger array and
    ''' assign it back through the property, because resizing a copy does nothing to this field.
    ''' </summary>
    Private castGField() As UcetniZaverkaPrilohaPolozka
    
    Private castHField() As UcetniZaverkaPrilohaPolozka1
    
    Private castIField As UcetniZaverkaPrilohaCastI
    
    Private castJField As UcetniZaverkaPrilohaCastJ
    
    Private castKField As UcetniZaverkaPrilohaCastK
    
    ''' <summary>
    ''' CastL, CastM, CastN and FondPrivatizace are never set in the constructor, unlike the other
    ''' sections. On a new instance they stay Nothing and are omitted from the output until
    ''' assigned.
    ''' </summary>
    Private castLField() As CastLRadekType
    
    Private castMField() As PolozkaMRadekType
    
    Private castNField As CastNNakladyMzdoveType
    
    Private fondPrivatizaceField() As FondPrivatizaceRadekType
    
    Public Property VykazHlavicka() As VykazUcetniHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CastA through CastF each hold one section object with its own nested members. These are
    ''' created by the constructor, so a default instance writes all six as elements.
    ''' </summary>
    Public Property CastA() As UcetniZaverkaPrilohaCastA
        Get
            Return Me.castAField
        End Get
        Set
            Me.castAField = value
        End Set
    End Property
    
    Public Property CastB() As UcetniZaverkaPrilohaCastB
        Get
            Return Me.castBField
        End Get
        Set
            Me.castBField = value
        End Set
    End Property
    
    Public Property CastC() As UcetniZaverkaPrilohaCastC
        Get
            Return Me.castCField
        End Get
        Set
            Me.castCField = value
        End Set
    End Property
    
    Public Property CastD() As UcetniZaverkaPrilohaCastD
        Get
            Return Me.castDField
        End Get
        Set
            Me.castDField = value
        End Set
    End Property
    
    Public Property CastE() As UcetniZaverkaPrilohaCastE
        Get
            Return Me.castEField
        End Get
        Set
            Me.castEField = value
        End Set
    End Property
    
    Public Property CastF() As UcetniZaverkaPrilohaCastF
        Get
            Return Me.castFField
        End Get
        Set
            Me.castFField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CastG is written as a CastG wrapper containing one Polozka element per entry. With
    ''' IsNullable:=false, an entry that is Nothing produces no element rather than a nil-marked
    ''' one. An empty array still writes an empty CastG wrapper, and a Nothing array writes no
    ''' wrapper at all.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Polozka", IsNullable:=false)>  _
    Public Property CastG() As UcetniZaverkaPrilohaPolozka()
        Get
            Return Me.castGField
        End Get
        Set
            Me.castGField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Uses the same item name, Polozka, as CastG but a different class,
    ''' UcetniZaverkaPrilohaPolozka1. On reading, the enclosing CastH wrapper decides which class
    ''' each Polozka becomes.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Polozka", IsNullable:=false)>  _
    Public Property CastH() As UcetniZaverkaPrilohaPolozka1()
        Get
            Return Me.castHField
        End Get
        Set
            Me.castHField = value
        End Set
    End Property
    
    Public Property CastI() As UcetniZaverkaPrilohaCastI
        Get
            Return Me.castIField
        End Get
        Set
            Me.castIField = value
        End Set
    End Property
    
    Public Property CastJ() As UcetniZaverkaPrilohaCastJ
        Get
            Return Me.castJField
        End Get
        Set
            Me.castJField = value
        End Set
    End Property
    
    Public Property CastK() As UcetniZaverkaPrilohaCastK
        Get
            Return Me.castKField
        End Get
        Set
            Me.castKField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Items are named Radek here, as in CastM and FondPrivatizace. The item name is fixed by this
    ''' attribute, not by the CastLRadekType class name.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property CastL() As CastLRadekType()
        Get
            Return Me.castLField
        End Get
        Set
            Me.castLField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property CastM() As PolozkaMRadekType()
        Get
            Return Me.castMField
        End Get
        Set
            Me.castMField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CastN is a single CastNNakladyMzdoveType object, not an array, even though it sits between
    ''' array sections. It defaults to Nothing.
    ''' </summary>
    Public Property CastN() As CastNNakladyMzdoveType
        Get
            Return Me.castNField
        End Get
        Set
            Me.castNField = value
        End Set
    End Property
    
    ''' <summary>
    ''' FondPrivatizace follows the same wrapper-and-Radek pattern as CastL and CastM. It is not
    ''' created by the constructor, so a new instance has no FondPrivatizace element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property FondPrivatizace() As FondPrivatizaceRadekType()
        Get
            Return Me.fondPrivatizaceField
        End Get
        Set
            Me.fondPrivatizaceField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Sets up the header, CastA to CastF and CastI to CastK as new objects, and CastG and CastH as
    ''' empty arrays. A default instance therefore writes those thirteen elements, with CastG and
    ''' CastH as empty wrappers, and omits CastL, CastM, CastN and FondPrivatizace.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.castFField = New UcetniZaverkaPrilohaCastF()
        Me.castEField = New UcetniZaverkaPrilohaCastE()
        Me.castDField = New UcetniZaverkaPrilohaCastD()
        Me.castCField = New UcetniZaverkaPrilohaCastC()
        Me.castBField = New UcetniZaverkaPrilohaCastB()
        Me.castAField = New UcetniZaverkaPrilohaCastA()
        Me.vykazHlavickaField = New VykazUcetniHlavickaType()
        ' In VB the number in parentheses is the upper bound, so (-1) gives an array of length 0.
        ' The result is an empty array, not Nothing, which is why the CastG wrapper is still
        ' written.
        Me.castGField = New UcetniZaverkaPrilohaPolozka(-1) {}
        Me.castHField = New UcetniZaverkaPrilohaPolozka1(-1) {}
        Me.castIField = New UcetniZaverkaPrilohaCastI()
        Me.castJField = New UcetniZaverkaPrilohaCastJ()
        Me.castKField = New UcetniZaverkaPrilohaCastK()
    End Sub
End Class

''' <summary>
''' Nine items. Seven share PolozkaATextType, while PolozkaA4 and PolozkaA5 each use their own
''' nested class defined just below.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastA
    
    Private polozkaA1Field As PolozkaATextType
    
    Private polozkaA2Field As PolozkaATextType
    
    Private polozkaA3Field As PolozkaATextType
    
    Private polozkaA4Field As UcetniZaverkaPrilohaCastAPolozkaA4
    
    Private polozkaA5Field As UcetniZaverkaPrilohaCastAPolozkaA5
    
    Private polozkaA6Field As PolozkaATextType
    
    Private polozkaA7Field As PolozkaATextType
    
    Private polozkaA8Field As PolozkaATextType
    
    Private polozkaA9Field As PolozkaATextType
    
    Public Property PolozkaA1() As PolozkaATextType
        Get
            Return Me.polozkaA1Field
        End Get
        Set
            Me.polozkaA1Field = value
        End Set
    End Property
    
    Public Property PolozkaA2() As PolozkaATextType
        Get
            Return Me.polozkaA2Field
        End Get
        Set
            Me.polozkaA2Field = value
        End Set
    End Property
    
    Public Property PolozkaA3() As PolozkaATextType
        Get
            Return Me.polozkaA3Field
        End Get
        Set
            Me.polozkaA3Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' PolozkaA4 is not a text item. It holds two uctyPodrozvahoveType values, ObdobiBezne and
    ''' ObdobiMinule, so code that treats every A item as PolozkaATextType must handle A4 and A5
    ''' separately.
    ''' </summary>
    Public Property PolozkaA4() As UcetniZaverkaPrilohaCastAPolozkaA4
        Get
            Return Me.polozkaA4Field
        End Get
        Set
            Me.polozkaA4Field = value
        End Set
    End Property
    
    Public Property PolozkaA5() As UcetniZaverkaPrilohaCastAPolozkaA5
        Get
            Return Me.polozkaA5Field
        End Get
        Set
            Me.polozkaA5Field = value
        End Set
    End Property
    
    Public Property PolozkaA6() As PolozkaATextType
        Get
            Return Me.polozkaA6Field
        End Get
        Set
            Me.polozkaA6Field = value
        End Set
    End Property
    
    Public Property PolozkaA7() As PolozkaATextType
        Get
            Return Me.polozkaA7Field
        End Get
        Set
            Me.polozkaA7Field = value
        End Set
    End Property
    
    Public Property PolozkaA8() As PolozkaATextType
        Get
            Return Me.polozkaA8Field
        End Get
        Set
            Me.polozkaA8Field = value
        End Set
    End Property
    
    Public Property PolozkaA9() As PolozkaATextType
        Get
            Return Me.polozkaA9Field
        End Get
        Set
            Me.polozkaA9Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates all nine items in reverse order. The order has no effect, since each assignment is
    ''' independent and the output follows the property declarations.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.polozkaA9Field = New PolozkaATextType()
        Me.polozkaA8Field = New PolozkaATextType()
        Me.polozkaA7Field = New PolozkaATextType()
        Me.polozkaA6Field = New PolozkaATextType()
        Me.polozkaA5Field = New UcetniZaverkaPrilohaCastAPolozkaA5()
        Me.polozkaA4Field = New UcetniZaverkaPrilohaCastAPolozkaA4()
        Me.polozkaA3Field = New PolozkaATextType()
        Me.polozkaA2Field = New PolozkaATextType()
        Me.polozkaA1Field = New PolozkaATextType()
    End Sub
End Class

''' <summary>
''' A pair of uctyPodrozvahoveType values with the same type, used only by CastA.PolozkaA4. Both are
''' created up front.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastAPolozkaA4
    
    Private obdobiBezneField As uctyPodrozvahoveType
    
    Private obdobiMinuleField As uctyPodrozvahoveType
    
    Public Property ObdobiBezne() As uctyPodrozvahoveType
        Get
            Return Me.obdobiBezneField
        End Get
        Set
            Me.obdobiBezneField = value
        End Set
    End Property
    
    Public Property ObdobiMinule() As uctyPodrozvahoveType
        Get
            Return Me.obdobiMinuleField
        End Get
        Set
            Me.obdobiMinuleField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both members are created, so a default A4 writes both child elements.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.obdobiMinuleField = New uctyPodrozvahoveType()
        Me.obdobiBezneField = New uctyPodrozvahoveType()
    End Sub
End Class

''' <summary>
''' Three PolozkaA5Type values, Cislo1 to Cislo3, used only by CastA.PolozkaA5. They are written in
''' declaration order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastAPolozkaA5
    
    Private cislo1Field As PolozkaA5Type
    
    Private cislo2Field As PolozkaA5Type
    
    Private cislo3Field As PolozkaA5Type
    
    Public Property Cislo1() As PolozkaA5Type
        Get
            Return Me.cislo1Field
        End Get
        Set
            Me.cislo1Field = value
        End Set
    End Property
    
    Public Property Cislo2() As PolozkaA5Type
        Get
            Return Me.cislo2Field
        End Get
        Set
            Me.cislo2Field = value
        End Set
    End Property
    
    Public Property Cislo3() As PolozkaA5Type
        Get
            Return Me.cislo3Field
        End Get
        Set
            Me.cislo3Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the other constructors here, this one assigns in declaration order. Either order
    ''' gives the same result.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.cislo1Field = New PolozkaA5Type()
        Me.cislo2Field = New PolozkaA5Type()
        Me.cislo3Field = New PolozkaA5Type()
    End Sub
End Class

''' <summary>
''' Four PolozkaBType items, PolozkaB1 to PolozkaB4, all of the same type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastB
    
    Private polozkaB1Field As PolozkaBType
    
    Private polozkaB2Field As PolozkaBType
    
    Private polozkaB3Field As PolozkaBType
    
    Private polozkaB4Field As PolozkaBType
    
    Public Property PolozkaB1() As PolozkaBType
        Get
            Return Me.polozkaB1Field
        End Get
        Set
            Me.polozkaB1Field = value
        End Set
    End Property
    
    Public Property PolozkaB2() As PolozkaBType
        Get
            Return Me.polozkaB2Field
        End Get
        Set
            Me.polozkaB2Field = value
        End Set
    End Property
    
    Public Property PolozkaB3() As PolozkaBType
        Get
            Return Me.polozkaB3Field
        End Get
        Set
            Me.polozkaB3Field = value
        End Set
    End Property
    
    Public Property PolozkaB4() As PolozkaBType
        Get
            Return Me.polozkaB4Field
        End Get
        Set
            Me.polozkaB4Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' All four items are created, so none is Nothing on a new instance.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.polozkaB4Field = New PolozkaBType()
        Me.polozkaB3Field = New PolozkaBType()
        Me.polozkaB2Field = New PolozkaBType()
        Me.polozkaB1Field = New PolozkaBType()
    End Sub
End Class

''' <summary>
''' Two PolozkaCType items.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastC
    
    Private polozkaC1Field As PolozkaCType
    
    Private polozkaC2Field As PolozkaCType
    
    Public Property PolozkaC1() As PolozkaCType
        Get
            Return Me.polozkaC1Field
        End Get
        Set
            Me.polozkaC1Field = value
        End Set
    End Property
    
    Public Property PolozkaC2() As PolozkaCType
        Get
            Return Me.polozkaC2Field
        End Get
        Set
            Me.polozkaC2Field = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
        Me.polozkaC2Field = New PolozkaCType()
        Me.polozkaC1Field = New PolozkaCType()
    End Sub
End Class

''' <summary>
''' Seven items in two types: PolozkaD1 and PolozkaD7 are PolozkaDHodnotaTextType, and PolozkaD2 to
''' PolozkaD6 are PolozkaDHodnotaType. Changing a property's type changes which content the
''' serializer expects for that element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastD
    
    Private polozkaD1Field As PolozkaDHodnotaTextType
    
    Private polozkaD2Field As PolozkaDHodnotaType
    
    Private polozkaD3Field As PolozkaDHodnotaType
    
    Private polozkaD4Field As PolozkaDHodnotaType
    
    Private polozkaD5Field As PolozkaDHodnotaType
    
    Private polozkaD6Field As PolozkaDHodnotaType
    
    Private polozkaD7Field As PolozkaDHodnotaTextType
    
    Public Property PolozkaD1() As PolozkaDHodnotaTextType
        Get
            Return Me.polozkaD1Field
        End Get
        Set
            Me.polozkaD1Field = value
        End Set
    End Property
    
    Public Property PolozkaD2() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD2Field
        End Get
        Set
            Me.polozkaD2Field = value
        End Set
    End Property
    
    Public Property PolozkaD3() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD3Field
        End Get
        Set
            Me.polozkaD3Field = value
        End Set
    End Property
    
    Public Property PolozkaD4() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD4Field
        End Get
        Set
            Me.polozkaD4Field = value
        End Set
    End Property
    
    Public Property PolozkaD5() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD5Field
        End Get
        Set
            Me.polozkaD5Field = value
        End Set
    End Property
    
    Public Property PolozkaD6() As PolozkaDHodnotaType
        Get
            Return Me.polozkaD6Field
        End Get
        Set
            Me.polozkaD6Field = value
        End Set
    End Property
    
    Public Property PolozkaD7() As PolozkaDHodnotaTextType
        Get
            Return Me.polozkaD7Field
        End Get
        Set
            Me.polozkaD7Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates each item with the type matching its property, so D1 and D7 differ from the others.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.polozkaD7Field = New PolozkaDHodnotaTextType()
        Me.polozkaD6Field = New PolozkaDHodnotaType()
        Me.polozkaD5Field = New PolozkaDHodnotaType()
        Me.polozkaD4Field = New PolozkaDHodnotaType()
        Me.polozkaD3Field = New PolozkaDHodnotaType()
        Me.polozkaD2Field = New PolozkaDHodnotaType()
        Me.polozkaD1Field = New PolozkaDHodnotaTextType()
    End Sub
End Class

''' <summary>
''' Four lists, PolozkaE1 to PolozkaE4. All use the same row class, PolozkaETypeRadek, and each is
''' written as its own wrapper with Radek children.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastE
    
    Private polozkaE1Field() As PolozkaETypeRadek
    
    Private polozkaE2Field() As PolozkaETypeRadek
    
    Private polozkaE3Field() As PolozkaETypeRadek
    
    Private polozkaE4Field() As PolozkaETypeRadek
    
    ''' <summary>
    ''' Each of the four lists uses the same attribute pattern. An entry that is Nothing is skipped,
    ''' and an empty list still writes its wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE1() As PolozkaETypeRadek()
        Get
            Return Me.polozkaE1Field
        End Get
        Set
            Me.polozkaE1Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE2() As PolozkaETypeRadek()
        Get
            Return Me.polozkaE2Field
        End Get
        Set
            Me.polozkaE2Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE3() As PolozkaETypeRadek()
        Get
            Return Me.polozkaE3Field
        End Get
        Set
            Me.polozkaE3Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaE4() As PolozkaETypeRadek()
        Get
            Return Me.polozkaE4Field
        End Get
        Set
            Me.polozkaE4Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' All four lists start empty rather than Nothing, so a default CastE writes four empty
    ''' wrappers.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.polozkaE4Field = New PolozkaETypeRadek(-1) {}
        Me.polozkaE3Field = New PolozkaETypeRadek(-1) {}
        Me.polozkaE2Field = New PolozkaETypeRadek(-1) {}
        Me.polozkaE1Field = New PolozkaETypeRadek(-1) {}
    End Sub
End Class

''' <summary>
''' The row class for all four CastE lists: a PolozkaSouvisejici text, a Komentar document content
''' and a Castka amount. Each row gets its own three child objects from the constructor.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class PolozkaETypeRadek
    
    Private polozkaSouvisejiciField As TextType
    
    ''' <summary>
    ''' Komentar uses DokumentObsahType rather than TextType, so its content follows that type's
    ''' rules instead of those of PolozkaSouvisejici.
    ''' </summary>
    Private komentarField As DokumentObsahType
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaSouvisejici() As TextType
        Get
            Return Me.polozkaSouvisejiciField
        End Get
        Set
            Me.polozkaSouvisejiciField = value
        End Set
    End Property
    
    Public Property Komentar() As DokumentObsahType
        Get
            Return Me.komentarField
        End Get
        Set
            Me.komentarField = value
        End Set
    End Property
    
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates all three members, so a row added without further setup still writes three empty
    ''' elements.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.castkaField = New FinancniCastkaType()
        Me.komentarField = New DokumentObsahType()
        Me.polozkaSouvisejiciField = New TextType()
    End Sub
End Class

''' <summary>
''' Four members, each of its own type: PolozkaA, PolozkaBCD, PolozkaEF and PolozkaG. PolozkaBCD and
''' PolozkaEF are single objects, not lists.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastF
    
    Private polozkaAField As PolozkaFAType
    
    Private polozkaBCDField As PolozkaFBCDType
    
    Private polozkaEFField As PolozkaFEFType
    
    Private polozkaGField As PolozkaFGType
    
    Public Property PolozkaA() As PolozkaFAType
        Get
            Return Me.polozkaAField
        End Get
        Set
            Me.polozkaAField = value
        End Set
    End Property
    
    Public Property PolozkaBCD() As PolozkaFBCDType
        Get
            Return Me.polozkaBCDField
        End Get
        Set
            Me.polozkaBCDField = value
        End Set
    End Property
    
    Public Property PolozkaEF() As PolozkaFEFType
        Get
            Return Me.polozkaEFField
        End Get
        Set
            Me.polozkaEFField = value
        End Set
    End Property
    
    Public Property PolozkaG() As PolozkaFGType
        Get
            Return Me.polozkaGField
        End Get
        Set
            Me.polozkaGField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates all four members.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.polozkaGField = New PolozkaFGType()
        Me.polozkaEFField = New PolozkaFEFType()
        Me.polozkaBCDField = New PolozkaFBCDType()
        Me.polozkaAField = New PolozkaFAType()
    End Sub
End Class

''' <summary>
''' The item class for CastG: a PolozkaCislo plus four amounts. The values are stored independently,
''' and nothing here derives ObdobiBezneNetto from ObdobiBezneBrutto and ObdobiBezneKorekce.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaPolozka
    
    Private polozkaCisloField As CastGPolozkaCisloType
    
    Private obdobiBezneBruttoField As FinancniCastkaType
    
    Private obdobiBezneKorekceField As FinancniCastkaType
    
    Private obdobiBezneNettoField As FinancniCastkaType
    
    Private obdobiMinuleField As FinancniCastkaType
    
    ''' <summary>
    ''' CastGPolozkaCisloType ties this class to CastG. CastH items use the otherwise identical
    ''' UcetniZaverkaPrilohaPolozka1 with CastHPolozkaCisloType.
    ''' </summary>
    Public Property PolozkaCislo() As CastGPolozkaCisloType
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
    
    Public Property ObdobiBezneKorekce() As FinancniCastkaType
        Get
            Return Me.obdobiBezneKorekceField
        End Get
        Set
            Me.obdobiBezneKorekceField = value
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
    
    Public Property ObdobiMinule() As FinancniCastkaType
        Get
            Return Me.obdobiMinuleField
        End Get
        Set
            Me.obdobiMinuleField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates the four amounts and the number. The number is assigned last, which changes nothing
    ''' in the output order.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.obdobiBezneBruttoField = New FinancniCastkaType()
        Me.obdobiBezneKorekceField = New FinancniCastkaType()
        Me.obdobiBezneNettoField = New FinancniCastkaType()
        Me.obdobiMinuleField = New FinancniCastkaType()
        Me.polozkaCisloField = New CastGPolozkaCisloType()
    End Sub
End Class

''' <summary>
''' Same shape as UcetniZaverkaPrilohaPolozka except for the PolozkaCislo type. A member added to
''' one of the two classes is not added to the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaPolozka1
    
    ''' <summary>
    ''' This member's type is the only difference from the CastG item class.
    ''' </summary>
    Private polozkaCisloField As CastHPolozkaCisloType
    
    Private obdobiBezneBruttoField As FinancniCastkaType
    
    Private obdobiBezneKorekceField As FinancniCastkaType
    
    Private obdobiBezneNettoField As FinancniCastkaType
    
    Private obdobiMinuleField As FinancniCastkaType
    
    Public Property PolozkaCislo() As CastHPolozkaCisloType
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
    
    Public Property ObdobiBezneKorekce() As FinancniCastkaType
        Get
            Return Me.obdobiBezneKorekceField
        End Get
        Set
            Me.obdobiBezneKorekceField = value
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
    
    Public Property ObdobiMinule() As FinancniCastkaType
        Get
            Return Me.obdobiMinuleField
        End Get
        Set
            Me.obdobiMinuleField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Fills every member, so a new CastH item writes all five elements.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.obdobiBezneBruttoField = New FinancniCastkaType()
        Me.obdobiBezneKorekceField = New FinancniCastkaType()
        Me.obdobiBezneNettoField = New FinancniCastkaType()
        Me.obdobiMinuleField = New FinancniCastkaType()
        Me.polozkaCisloField = New CastHPolozkaCisloType()
    End Sub
End Class

''' <summary>
''' ObdobiBezne and ObdobiMinule of the same type, CastIPolozkaType. Both are created in the
''' constructor.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastI
    
    Private obdobiBezneField As CastIPolozkaType
    
    Private obdobiMinuleField As CastIPolozkaType
    
    Public Property ObdobiBezne() As CastIPolozkaType
        Get
            Return Me.obdobiBezneField
        End Get
        Set
            Me.obdobiBezneField = value
        End Set
    End Property
    
    Public Property ObdobiMinule() As CastIPolozkaType
        Get
            Return Me.obdobiMinuleField
        End Get
        Set
            Me.obdobiMinuleField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates both values so neither is Nothing on a new instance.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.obdobiBezneField = New CastIPolozkaType()
        Me.obdobiMinuleField = New CastIPolozkaType()
    End Sub
End Class

''' <summary>
''' Same two-value layout as CastI, but with CastJPolozkaType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastJ
    
    Private obdobiBezneField As CastJPolozkaType
    
    Private obdobiMinuleField As CastJPolozkaType
    
    Public Property ObdobiBezne() As CastJPolozkaType
        Get
            Return Me.obdobiBezneField
        End Get
        Set
            Me.obdobiBezneField = value
        End Set
    End Property
    
    Public Property ObdobiMinule() As CastJPolozkaType
        Get
            Return Me.obdobiMinuleField
        End Get
        Set
            Me.obdobiMinuleField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates both values.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.obdobiBezneField = New CastJPolozkaType()
        Me.obdobiMinuleField = New CastJPolozkaType()
    End Sub
End Class

''' <summary>
''' Two lists, PolozkaK1 and PolozkaK2, of CastKRadekType, each written as a wrapper with Radek
''' items.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
Public Class UcetniZaverkaPrilohaCastK
    
    Private polozkaK1Field() As CastKRadekType
    
    Private polozkaK2Field() As CastKRadekType
    
    ''' <summary>
    ''' Nothing entries are skipped on writing, and an empty list still writes its wrapper element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaK1() As CastKRadekType()
        Get
            Return Me.polozkaK1Field
        End Get
        Set
            Me.polozkaK1Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property PolozkaK2() As CastKRadekType()
        Get
            Return Me.polozkaK2Field
        End Get
        Set
            Me.polozkaK2Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both lists start with zero entries rather than Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.polozkaK1Field = New CastKRadekType(-1) {}
        Me.polozkaK2Field = New CastKRadekType(-1) {}
    End Sub
End Class

''' <summary>
''' A separate layout in its own schema namespace. It reuses VykazUcetniHlavickaType but has its own
''' CastA and CastE classes. It declares no constructor, so all three members are Nothing until set,
''' and a new instance writes no child elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
Public Class UcetniZaverkaPrilohaVyhlaska503
    
    Private vykazHlavickaField As VykazUcetniHlavickaType
    
    Private castAField As UcetniZaverkaPrilohaVyhlaska503CastA
    
    Private castEField As UcetniZaverkaPrilohaVyhlaska503CastE
    
    ''' <summary>
    ''' The same header type as UcetniZaverkaPriloha.VykazHlavicka. It must be assigned before use,
    ''' since no constructor here creates it.
    ''' </summary>
    Public Property VykazHlavicka() As VykazUcetniHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Its type is UcetniZaverkaPrilohaVyhlaska503CastA, not UcetniZaverkaPrilohaCastA, so objects
    ''' cannot be moved between the two layouts without converting them.
    ''' </summary>
    Public Property CastA() As UcetniZaverkaPrilohaVyhlaska503CastA
        Get
            Return Me.castAField
        End Get
        Set
            Me.castAField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Also Nothing by default. Reading XML that lacks this element leaves it Nothing, so callers
    ''' need a null check before using it.
    ''' </summary>
    Public Property CastE() As UcetniZaverkaPrilohaVyhlaska503CastE
        Get
            Return Me.castEField
        End Get
        Set
            Me.castEField = value
        End Set
    End Property
End Class
#End Region


End Namespace
