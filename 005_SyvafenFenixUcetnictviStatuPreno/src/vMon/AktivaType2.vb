Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon
    ''' <summary>
    ''' AktivaType2 is serialized as the schema type AktivaType in the RozvahaSF namespace. The
    ''' XmlType attribute fixes that name, so the class can be renamed without changing the XML, but
    ''' the attribute's type name and namespace must stay exactly as written.
    ''' </summary>
    <Serializable()> _
    <DesignerCategory("code")> _
    <DebuggerStepThrough()> _
    <GeneratedCode("System.Xml", "4.0.30319.34234")> _
    <XmlType("AktivaType", Namespace:="urn:cz:isvs:micr:schemas:RozvahaSF:v1")> _
    Public Class AktivaType2

        ''' <summary>
        ''' XmlSerializer ignores these private fields and reads and writes only the public
        ''' properties. The Serializable attribute lets runtime serialization copy the fields by
        ''' name. Renaming a field changes that format but not the XML.
        ''' </summary>
        Private aktivaSoucetField As AktivaSoucetType

        ''' <summary>
        ''' Each field backs exactly one property. It is named after that property with the first
        ''' letter lowered and Field appended, from aktivaSoucetField through pokladnaField. The
        ''' fields are declared in the same order as the properties, so a missing or misplaced pair
        ''' is easy to spot, but only the property order shapes the XML. No field has an
        ''' initialiser, so a new instance starts with every line unset until a caller or the
        ''' deserializer assigns it.
        ''' </summary>
        Private aktivaStalaSoucetField As AktivaStalaSoucetType

        ''' <summary>
        ''' Runtime serialization of an instance includes every field value that is not Nothing, so
        ''' it succeeds only when the type of each such value also supports runtime serialization.
        ''' Fields left as Nothing place no demand on their types. An instance that works with only
        ''' a few lines set can therefore still fail once another line is filled in.
        ''' </summary>
        Private majetekNehmotnySoucetField As MajetekNehmotnySoucetType

        Private vyzkumVyvojField As VyzkumVyvojType

        Private softwareField As SoftwareType

        Private ocenitelnaPravaField As OcenitelnaPravaType

        Private povolenkyEmiseLimityField As PovolenkyEmiseLimityType

        Private majetekNehmotnyDrobnyField As MajetekNehmotnyDrobnyType

        Private majetekNehmotnyOstatniField As MajetekNehmotnyOstatniType

        Private majetekNehmotnyNedokoncenyField As MajetekNehmotnyNedokoncenyType

        Private majetekNehmotnyUcetUsporadaciField As MajetekNehmotnyUcetUsporadaciType

        Private majetekNehmotnyZalohyField As MajetekNehmotnyZalohyType

        Private majetekNehmotnyDlouhodobyProdejField As MajetekNehmotnyDlouhodobyProdejType

        Private majetekHmotnySoucetField As MajetekHmotnySoucetType

        Private pozemkyField As PozemkyType

        ''' <summary>
        ''' This field uses UmeleckaDilaType to match the PredmetyKulturni property, not a type
        ''' named after that property. If the content type of that line ever changes, the field and
        ''' the property must change type together, or the accessors will no longer compile.
        ''' </summary>
        Private predmetyKulturniField As UmeleckaDilaType

        Private stavbyField As StavbyType

        Private veciMoviteSamostatneField As VeciMoviteSamostatneType

        Private porostyTrvaleField As PorostyTrvaleType

        Private majetekHmotnyDrobnyField As MajetekHmotnyDrobnyType

        Private majetekHmotnyOstatniField As MajetekHmotnyOstatniType

        Private majetekHmotnyNedokoncenyField As MajetekHmotnyNedokoncenyType

        Private majetekHmotnyUcetUsporadaciField As MajetekHmotnyUcetUsporadaciType

        Private majetekHmotnyZalohyField As MajetekHmotnyZalohyType

        Private majetekHmotnyDlouhodobyProdejField As MajetekHmotnyDlouhodobyProdejType

        Private majetekFinancniSoucetField As MajetekFinancniSoucetType

        Private pujckyDlouhodobeField As PujckyDlouhodobeType

        Private vkladyTerminovaneDlouhodobeField As VkladyTerminovaneDlouhodobeType

        Private pohledavkyDlouhodobeSoucetField As PohledavkyDlouhodobeSoucetType

        Private vypomociPoskytnuteDlouhodobeFinancniNavratneField As VypomociPoskytnuteDlouhodobeFinancniNavratneType

        Private pohledavkyUverPostoupenyDlouhodobeField As PohledavkyUverPostoupenyDlouhodobeType

        Private zalohyDlouhodobePoskytnuteField As ZalohyDlouhodobePoskytnuteType

        Private pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField As PohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciType

        Private pohledavkyDlouhodobeOstatniField As PohledavkyDlouhodobeOstatniType

        Private zalohyDlouhodobePoskytnuteTransferyField As ZalohyDlouhodobePoskytnuteTransferyType

        Private aktivaObeznaSoucetField As AktivaObeznaSoucetType

        Private zasobySoucetField As ZasobySoucetType

        Private materialPorizeniField As MaterialPorizeniType

        Private materialSkladField As MaterialSkladType

        Private materialCestaField As MaterialCestaType

        Private vyrobaNedokoncenaField As VyrobaNedokoncenaType

        Private vyrobaPolotovaryField As VyrobaPolotovaryType

        Private vyrobkyField As VyrobkyType

        Private zboziPorizeniField As ZboziPorizeniType

        Private zboziSkladField As ZboziSkladType

        Private zboziCestaField As ZboziCestaType

        Private zasobyOstatniField As ZasobyOstatniType

        Private pohledavkyKratkodobeSoucetField As PohledavkyKratkodobeSoucetType

        Private odberateleField As OdberateleType

        Private zalohyKratkodobePoskytnuteField As ZalohyKratkodobePoskytnuteType

        Private pohledavkyJineCinnostHlavniField As PohledavkyJineCinnostHlavniType

        Private vypomocPoskytnutaKratkodobaNavratnaField As VypomocPoskytnutaKratkodobaNavratnaType

        Private pohledavkyKratkodobeUveryPostoupeneField As PohledavkyKratkodobeUveryPostoupeneType

        Private pohledavkyDanePrerozdeleneField As PohledavkyDanePrerozdeleneType

        Private pohledavkyZamestnanciField As PohledavkyZamestnanciType

        Private zabezpeceniSocialniField As ZabezpeceniSocialniType

        Private pojisteniZdravotniField As PojisteniZdravotniType

        Private sporeniDuchodoveField As SporeniDuchodoveType

        Private danPrijemTrida3Field As DanPrijemTrida3Type

        Private danePrimeJineField As DanePrimeJineType

        Private dPHField As DPHType

        Private danePoplatkyJineField As DanePoplatkyJineType

        Private pohledavkyInstituceVladniUstredniField As PohledavkyInstituceVladniUstredniType

        Private pohledavkyInstituceVladniMistniField As PohledavkyInstituceVladniMistniType

        Private pohledavkyKratkodobeRuceniField As PohledavkyKratkodobeRuceniType

        Private pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType

        Private zalohyKratkodobeTransferyPoskytnuteField As ZalohyKratkodobeTransferyPoskytnuteType

        Private nakladyPristiObdobiField As NakladyPristiObdobiType

        Private prijmyPristiObdobiField As PrijmyPristiObdobiType

        Private uctyDohadneAktivniField As UctyDohadneAktivniType

        Private pohledavkyOstatniKratkodobeField As PohledavkyOstatniKratkodobeType

        Private majetekFinancniKratkodobySoucetField As MajetekFinancniKratkodobySoucetType

        Private papiryCenneMajetkoveField As PapiryCenneMajetkoveType

        Private vkladyTerminovaneKratkodobeField As VkladyTerminovaneKratkodobeType

        Private uctyBezneJineField As UctyBezneJineType

        Private ucetBeznyField As UcetBeznyType

        Private ucetBeznyFKSPField As UcetBeznyFKSPType

        Private uctyBezneFondyStatniField As UctyBezneFondyStatniType

        Private ceninyField As CeninyType

        Private penizeCestaField As PenizeCestaType

        ''' <summary>
        ''' pokladnaField closes the list. A new line needs a field added here and a property with
        ''' its own XmlElement namespace, placed at the line's schema position among the properties.
        ''' The field's position in this list has no effect on the output, but the property's
        ''' position does.
        ''' </summary>
        Private pokladnaField As PokladnaType

        ''' <summary>
        ''' Every ...Soucet property, starting with AktivaSoucet, holds a stored value. Nothing in
        ''' this class adds up the lines that follow or checks that a total matches them. Whatever
        ''' the caller assigns is what gets written.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property AktivaSoucet() As AktivaSoucetType
            Get
                ' Returns the stored field directly, with no lazy creation. Callers must handle
                ' Nothing before reading members of the result.
                Return Me.aktivaSoucetField
            End Get
            Set
                ' Stores the value with no validation or defaulting. Assigning Nothing drops the
                ' element from the next serialization.
                Me.aktivaSoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' AktivaStalaSoucet is a sibling of the elements after it, not their container. All lines
        ''' in this class are flat children of AktivaType, and any grouping exists only through
        ''' element order.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property AktivaStalaSoucet() As AktivaStalaSoucetType
            Get
                ' Like every getter in the class, this one has no side effects and hands back
                ' whatever was last stored. XmlSerializer may read it any number of times while
                ' writing without creating or changing data.
                Return Me.aktivaStalaSoucetField
            End Get
            Set
                ' A later assignment replaces the earlier value outright. Nothing is merged and no
                ' other property is touched, so setting a subtotal never clears or adjusts the
                ' lines around it.
                Me.aktivaStalaSoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' Every property in this class sets its own Namespace. So although the type itself is
        ''' named in RozvahaSF, no child element is written in that namespace. Of the 81 children,
        ''' 45 use StatementTypes and 36 use AccountTypes, and the two are interleaved throughout
        ''' the class.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekNehmotnySoucet() As MajetekNehmotnySoucetType
            Get
                ' No ElementName is given, so the element name is the property name,
                ' MajetekNehmotnySoucet. When reading, the serializer matches both that local name
                ' and the namespace URI. The prefix used in the document does not matter, so any
                ' prefix bound to the StatementTypes URI is accepted.
                Return Me.majetekNehmotnySoucetField
            End Get
            Set
                Me.majetekNehmotnySoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' VyzkumVyvoj is the last StatementTypes element before Software, the first AccountTypes
        ''' one. With both set, two adjacent siblings are written under different namespace URIs.
        ''' Unless prefixes for both URIs are declared on an ancestor, for example through
        ''' XmlSerializerNamespaces passed to Serialize, the writer may add a namespace declaration
        ''' at such switches. That makes the output larger but does not change its meaning.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VyzkumVyvoj() As VyzkumVyvojType
            Get
                Return Me.vyzkumVyvojField
            End Get
            Set
                Me.vyzkumVyvojField = Value
            End Set
        End Property

        ''' <summary>
        ''' Software is the first element in the AccountTypes namespace. Namespaces switch between
        ''' StatementTypes and AccountTypes element by element. When adding or copying a property,
        ''' take the namespace from the schema, not from the neighbouring attribute. An element read
        ''' in an unexpected namespace is ignored on deserialization, and the property stays
        ''' Nothing.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Software() As SoftwareType
            Get
                Return Me.softwareField
            End Get
            Set
                Me.softwareField = Value
            End Set
        End Property

        ''' <summary>
        ''' No XmlElement in the class sets Order, so output order follows the declaration order of
        ''' the properties. If Order is ever given to one property, XmlSerializer requires it on
        ''' every serialized member of the class. It would then have to be added to all 81
        ''' properties at once, with values that reproduce the present order.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property OcenitelnaPrava() As OcenitelnaPravaType
            Get
                Return Me.ocenitelnaPravaField
            End Get
            Set
                Me.ocenitelnaPravaField = Value
            End Set
        End Property

        ''' <summary>
        ''' PovolenkyEmiseLimity switches back to StatementTypes, although the elements on both
        ''' sides of it use AccountTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PovolenkyEmiseLimity() As PovolenkyEmiseLimityType
            Get
                Return Me.povolenkyEmiseLimityField
            End Get
            Set
                Me.povolenkyEmiseLimityField = Value
            End Set
        End Property

        ''' <summary>
        ''' Worked case for omission: with MajetekNehmotnyDrobny left as Nothing and
        ''' MajetekNehmotnyOstatni set, the output passes from PovolenkyEmiseLimity, if set,
        ''' straight to MajetekNehmotnyOstatni. No empty or nil element marks the missing line,
        ''' because no XmlElement here sets IsNullable.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekNehmotnyDrobny() As MajetekNehmotnyDrobnyType
            Get
                Return Me.majetekNehmotnyDrobnyField
            End Get
            Set
                Me.majetekNehmotnyDrobnyField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekNehmotnyOstatni() As MajetekNehmotnyOstatniType
            Get
                Return Me.majetekNehmotnyOstatniField
            End Get
            Set
                Me.majetekNehmotnyOstatniField = Value
            End Set
        End Property

        ''' <summary>
        ''' On deserialization, a line absent from the input is never assigned, so its property
        ''' keeps the value it had after construction. A caller therefore cannot tell an element
        ''' missing from the document from one that was never set on an instance built in code.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekNehmotnyNedokonceny() As MajetekNehmotnyNedokoncenyType
            Get
                Return Me.majetekNehmotnyNedokoncenyField
            End Get
            Set
                Me.majetekNehmotnyNedokoncenyField = Value
            End Set
        End Property

        ''' <summary>
        ''' MajetekNehmotnyUcetUsporadaci uses StatementTypes while the items around it use
        ''' AccountTypes. The same split appears in the MajetekHmotny group below.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekNehmotnyUcetUsporadaci() As MajetekNehmotnyUcetUsporadaciType
            Get
                Return Me.majetekNehmotnyUcetUsporadaciField
            End Get
            Set
                Me.majetekNehmotnyUcetUsporadaciField = Value
            End Set
        End Property

        ''' <summary>
        ''' MajetekNehmotnyZalohy goes back to AccountTypes. From MajetekNehmotnyNedokonceny to
        ''' MajetekNehmotnyDlouhodobyProdej the namespace changes at every element: AccountTypes,
        ''' StatementTypes, AccountTypes, StatementTypes. Copying the attribute from either
        ''' neighbour would put this line in the wrong namespace.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekNehmotnyZalohy() As MajetekNehmotnyZalohyType
            Get
                Return Me.majetekNehmotnyZalohyField
            End Get
            Set
                Me.majetekNehmotnyZalohyField = Value
            End Set
        End Property

        ''' <summary>
        ''' MajetekNehmotnyDlouhodobyProdej is in StatementTypes, and so is
        ''' MajetekHmotnyDlouhodobyProdej later on.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekNehmotnyDlouhodobyProdej() As MajetekNehmotnyDlouhodobyProdejType
            Get
                Return Me.majetekNehmotnyDlouhodobyProdejField
            End Get
            Set
                Me.majetekNehmotnyDlouhodobyProdejField = Value
            End Set
        End Property

        ''' <summary>
        ''' MajetekHmotnySoucet is another stored subtotal, written as assigned.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekHmotnySoucet() As MajetekHmotnySoucetType
            Get
                Return Me.majetekHmotnySoucetField
            End Get
            Set
                Me.majetekHmotnySoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' Pozemky is the only AccountTypes element between MajetekHmotnySoucet and
        ''' PredmetyKulturni, which both use StatementTypes. It sits alone between two
        ''' StatementTypes neighbours at the start of this block.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Pozemky() As PozemkyType
            Get
                Return Me.pozemkyField
            End Get
            Set
                Me.pozemkyField = Value
            End Set
        End Property

        ''' <summary>
        ''' The element name PredmetyKulturni comes from this property, while the content model
        ''' comes from UmeleckaDilaType. The two names differ on purpose as far as the XML is
        ''' concerned. Renaming the property to match the type would rename the element, and
        ''' swapping the type would change what is written inside it.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PredmetyKulturni() As UmeleckaDilaType
            Get
                ' The accessors deal in UmeleckaDilaType. Code that searches for the
                ' PredmetyKulturni line by its type must look for UmeleckaDilaType, because this
                ' class has no type named after the element.
                Return Me.predmetyKulturniField
            End Get
            Set
                Me.predmetyKulturniField = Value
            End Set
        End Property

        ''' <summary>
        ''' Stavby, VeciMoviteSamostatne, PorostyTrvale and the MajetekHmotny lines down to
        ''' ...Nedokonceny all use AccountTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Stavby() As StavbyType
            Get
                Return Me.stavbyField
            End Get
            Set
                Me.stavbyField = Value
            End Set
        End Property

        ''' <summary>
        ''' Worked case for order: with Pozemky, Stavby and VeciMoviteSamostatne all set, they are
        ''' written in that order whatever order a caller assigned them in. Output order comes from
        ''' the property declarations, not from the time of assignment.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property VeciMoviteSamostatne() As VeciMoviteSamostatneType
            Get
                Return Me.veciMoviteSamostatneField
            End Get
            Set
                Me.veciMoviteSamostatneField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property PorostyTrvale() As PorostyTrvaleType
            Get
                Return Me.porostyTrvaleField
            End Get
            Set
                Me.porostyTrvaleField = Value
            End Set
        End Property

        ''' <summary>
        ''' The MajetekHmotny lines ending in Drobny, Ostatni, Nedokonceny, UcetUsporadaci, Zalohy
        ''' and DlouhodobyProdej mirror the MajetekNehmotny lines with the same ending. In each of
        ''' the six pairs both lines use the same namespace. They are still separate elements with
        ''' separate fields and types, so each line of a pair needs its own assignment.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekHmotnyDrobny() As MajetekHmotnyDrobnyType
            Get
                Return Me.majetekHmotnyDrobnyField
            End Get
            Set
                Me.majetekHmotnyDrobnyField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekHmotnyOstatni() As MajetekHmotnyOstatniType
            Get
                Return Me.majetekHmotnyOstatniField
            End Get
            Set
                Me.majetekHmotnyOstatniField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekHmotnyNedokonceny() As MajetekHmotnyNedokoncenyType
            Get
                Return Me.majetekHmotnyNedokoncenyField
            End Get
            Set
                Me.majetekHmotnyNedokoncenyField = Value
            End Set
        End Property

        ''' <summary>
        ''' MajetekHmotnyUcetUsporadaci is back in StatementTypes, unlike the items just before it.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekHmotnyUcetUsporadaci() As MajetekHmotnyUcetUsporadaciType
            Get
                Return Me.majetekHmotnyUcetUsporadaciField
            End Get
            Set
                Me.majetekHmotnyUcetUsporadaciField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MajetekHmotnyZalohy() As MajetekHmotnyZalohyType
            Get
                Return Me.majetekHmotnyZalohyField
            End Get
            Set
                Me.majetekHmotnyZalohyField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekHmotnyDlouhodobyProdej() As MajetekHmotnyDlouhodobyProdejType
            Get
                Return Me.majetekHmotnyDlouhodobyProdejField
            End Get
            Set
                Me.majetekHmotnyDlouhodobyProdejField = Value
            End Set
        End Property

        ''' <summary>
        ''' Every element from MajetekFinancniSoucet through ZalohyDlouhodobePoskytnuteTransfery
        ''' uses StatementTypes, with no AccountTypes element in between.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekFinancniSoucet() As MajetekFinancniSoucetType
            Get
                Return Me.majetekFinancniSoucetField
            End Get
            Set
                Me.majetekFinancniSoucetField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PujckyDlouhodobe() As PujckyDlouhodobeType
            Get
                Return Me.pujckyDlouhodobeField
            End Get
            Set
                Me.pujckyDlouhodobeField = Value
            End Set
        End Property

        ''' <summary>
        ''' VkladyTerminovaneDlouhodobe and the later VkladyTerminovaneKratkodobe both use
        ''' StatementTypes. So do the pair ZalohyDlouhodobePoskytnute and
        ''' ZalohyKratkodobePoskytnute, and the pair
        ''' PohledavkyDlouhodobeNastrojeSpolufinancovaneZahranici and
        ''' PohledavkyKratkodobeNastrojeSpolufinancovaneZahranici.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VkladyTerminovaneDlouhodobe() As VkladyTerminovaneDlouhodobeType
            Get
                Return Me.vkladyTerminovaneDlouhodobeField
            End Get
            Set
                Me.vkladyTerminovaneDlouhodobeField = Value
            End Set
        End Property

        ''' <summary>
        ''' PohledavkyDlouhodobeSoucet is a stored subtotal. The lines after it are separate
        ''' properties of this class, not its children.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyDlouhodobeSoucet() As PohledavkyDlouhodobeSoucetType
            Get
                Return Me.pohledavkyDlouhodobeSoucetField
            End Get
            Set
                Me.pohledavkyDlouhodobeSoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' Long element names such as this one must match the schema character for character. The
        ''' element is taken from the property name, so even a one-letter change produces an unknown
        ''' element.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VypomociPoskytnuteDlouhodobeFinancniNavratne() As VypomociPoskytnuteDlouhodobeFinancniNavratneType
            Get
                Return Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField
            End Get
            Set
                Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField = Value
            End Set
        End Property

        ''' <summary>
        ''' PohledavkyUverPostoupenyDlouhodobe and the later PohledavkyKratkodobeUveryPostoupene
        ''' differ in word order and word endings, not only in Dlouhodobe versus Kratkodobe. Each
        ''' name matches its own element. Renaming one for symmetry with the other would stop that
        ''' line from being written or read under its schema name.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyUverPostoupenyDlouhodobe() As PohledavkyUverPostoupenyDlouhodobeType
            Get
                Return Me.pohledavkyUverPostoupenyDlouhodobeField
            End Get
            Set
                Me.pohledavkyUverPostoupenyDlouhodobeField = Value
            End Set
        End Property

        ''' <summary>
        ''' ZalohyDlouhodobePoskytnute and ZalohyDlouhodobePoskytnuteTransfery share a prefix but
        ''' are separate elements with separate fields. A value assigned to one is never visible
        ''' through the other, and both may be set at once.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyDlouhodobePoskytnute() As ZalohyDlouhodobePoskytnuteType
            Get
                Return Me.zalohyDlouhodobePoskytnuteField
            End Get
            Set
                Me.zalohyDlouhodobePoskytnuteField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyDlouhodobeNastrojeSpolufinancovaneZahranici() As PohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciType
            Get
                Return Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField
            End Get
            Set
                Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyDlouhodobeOstatni() As PohledavkyDlouhodobeOstatniType
            Get
                Return Me.pohledavkyDlouhodobeOstatniField
            End Get
            Set
                Me.pohledavkyDlouhodobeOstatniField = Value
            End Set
        End Property

        ''' <summary>
        ''' ZalohyDlouhodobePoskytnuteTransfery is the last line before AktivaObeznaSoucet. A new
        ''' line that belongs with the lines above must be declared before AktivaObeznaSoucet, or it
        ''' is written after that subtotal.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyDlouhodobePoskytnuteTransfery() As ZalohyDlouhodobePoskytnuteTransferyType
            Get
                Return Me.zalohyDlouhodobePoskytnuteTransferyField
            End Get
            Set
                Me.zalohyDlouhodobePoskytnuteTransferyField = Value
            End Set
        End Property

        ''' <summary>
        ''' AktivaObeznaSoucet is flat like the other totals and is written as assigned.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property AktivaObeznaSoucet() As AktivaObeznaSoucetType
            Get
                ' AktivaObeznaSoucet and ZasobySoucet are two subtotals declared back to back,
                ' both in StatementTypes. When both are set they are written as adjacent siblings
                ' with no line between them.
                Return Me.aktivaObeznaSoucetField
            End Get
            Set
                Me.aktivaObeznaSoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' ZasobySoucet uses StatementTypes. The items from MaterialPorizeni through ZboziCesta
        ''' that follow all use AccountTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZasobySoucet() As ZasobySoucetType
            Get
                Return Me.zasobySoucetField
            End Get
            Set
                Me.zasobySoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' MaterialPorizeni, MaterialSklad and MaterialCesta share the Porizeni, Sklad and Cesta
        ''' endings with ZboziPorizeni, ZboziSklad and ZboziCesta. Each is still its own element
        ''' with its own type.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MaterialPorizeni() As MaterialPorizeniType
            Get
                Return Me.materialPorizeniField
            End Get
            Set
                Me.materialPorizeniField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MaterialSklad() As MaterialSkladType
            Get
                Return Me.materialSkladField
            End Get
            Set
                Me.materialSkladField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property MaterialCesta() As MaterialCestaType
            Get
                Return Me.materialCestaField
            End Get
            Set
                Me.materialCestaField = Value
            End Set
        End Property

        ''' <summary>
        ''' VyrobaNedokoncena shares its ending with MajetekNehmotnyNedokonceny and
        ''' MajetekHmotnyNedokonceny, and all three use AccountTypes. The endings differ in form and
        ''' each line has its own type, so no name here can be made by editing another's.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property VyrobaNedokoncena() As VyrobaNedokoncenaType
            Get
                Return Me.vyrobaNedokoncenaField
            End Get
            Set
                Me.vyrobaNedokoncenaField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property VyrobaPolotovary() As VyrobaPolotovaryType
            Get
                Return Me.vyrobaPolotovaryField
            End Get
            Set
                Me.vyrobaPolotovaryField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Vyrobky() As VyrobkyType
            Get
                Return Me.vyrobkyField
            End Get
            Set
                Me.vyrobkyField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property ZboziPorizeni() As ZboziPorizeniType
            Get
                Return Me.zboziPorizeniField
            End Get
            Set
                Me.zboziPorizeniField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property ZboziSklad() As ZboziSkladType
            Get
                Return Me.zboziSkladField
            End Get
            Set
                Me.zboziSkladField = Value
            End Set
        End Property

        ''' <summary>
        ''' ZboziCesta closes a run of nine consecutive AccountTypes elements starting at
        ''' MaterialPorizeni, the longest such run in the class. The next longest, Stavby through
        ''' MajetekHmotnyNedokonceny, has six.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property ZboziCesta() As ZboziCestaType
            Get
                Return Me.zboziCestaField
            End Get
            Set
                Me.zboziCestaField = Value
            End Set
        End Property

        ''' <summary>
        ''' ZasobyOstatni uses StatementTypes, unlike the AccountTypes items just before it.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZasobyOstatni() As ZasobyOstatniType
            Get
                Return Me.zasobyOstatniField
            End Get
            Set
                Me.zasobyOstatniField = Value
            End Set
        End Property

        ''' <summary>
        ''' In the block that starts here, only Odberatele, PohledavkyZamestnanci, DanPrijemTrida3,
        ''' DPH, NakladyPristiObdobi, PrijmyPristiObdobi and UctyDohadneAktivni use AccountTypes.
        ''' Every other element through PohledavkyOstatniKratkodobe uses StatementTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyKratkodobeSoucet() As PohledavkyKratkodobeSoucetType
            Get
                Return Me.pohledavkyKratkodobeSoucetField
            End Get
            Set
                Me.pohledavkyKratkodobeSoucetField = Value
            End Set
        End Property

        ''' <summary>
        ''' Odberatele uses AccountTypes, although its subtotal and the next several elements use
        ''' StatementTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Odberatele() As OdberateleType
            Get
                Return Me.odberateleField
            End Get
            Set
                Me.odberateleField = Value
            End Set
        End Property

        ''' <summary>
        ''' ZalohyKratkodobePoskytnute follows Odberatele and begins a run of five StatementTypes
        ''' elements. The run ends at PohledavkyDanePrerozdelene, just before PohledavkyZamestnanci
        ''' switches to AccountTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyKratkodobePoskytnute() As ZalohyKratkodobePoskytnuteType
            Get
                Return Me.zalohyKratkodobePoskytnuteField
            End Get
            Set
                Me.zalohyKratkodobePoskytnuteField = Value
            End Set
        End Property

        ''' <summary>
        ''' Worked case for namespace matching: an input element named PohledavkyJineCinnostHlavni
        ''' but bound to the AccountTypes URI does not match this property, which expects
        ''' StatementTypes. The line is lost on reading even though its local name is correct.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyJineCinnostHlavni() As PohledavkyJineCinnostHlavniType
            Get
                Return Me.pohledavkyJineCinnostHlavniField
            End Get
            Set
                Me.pohledavkyJineCinnostHlavniField = Value
            End Set
        End Property

        ''' <summary>
        ''' VypomocPoskytnutaKratkodobaNavratna has no Financni word and different word endings from
        ''' VypomociPoskytnuteDlouhodobeFinancniNavratne. The serializer treats them as unrelated
        ''' elements, so neither name can be derived from the other when adding or checking lines.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VypomocPoskytnutaKratkodobaNavratna() As VypomocPoskytnutaKratkodobaNavratnaType
            Get
                Return Me.vypomocPoskytnutaKratkodobaNavratnaField
            End Get
            Set
                Me.vypomocPoskytnutaKratkodobaNavratnaField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyKratkodobeUveryPostoupene() As PohledavkyKratkodobeUveryPostoupeneType
            Get
                Return Me.pohledavkyKratkodobeUveryPostoupeneField
            End Get
            Set
                Me.pohledavkyKratkodobeUveryPostoupeneField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyDanePrerozdelene() As PohledavkyDanePrerozdeleneType
            Get
                Return Me.pohledavkyDanePrerozdeleneField
            End Get
            Set
                Me.pohledavkyDanePrerozdeleneField = Value
            End Set
        End Property

        ''' <summary>
        ''' PohledavkyZamestnanci uses AccountTypes, while the three elements that follow use
        ''' StatementTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property PohledavkyZamestnanci() As PohledavkyZamestnanciType
            Get
                Return Me.pohledavkyZamestnanciField
            End Get
            Set
                Me.pohledavkyZamestnanciField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZabezpeceniSocialni() As ZabezpeceniSocialniType
            Get
                Return Me.zabezpeceniSocialniField
            End Get
            Set
                Me.zabezpeceniSocialniField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PojisteniZdravotni() As PojisteniZdravotniType
            Get
                Return Me.pojisteniZdravotniField
            End Get
            Set
                Me.pojisteniZdravotniField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property SporeniDuchodove() As SporeniDuchodoveType
            Get
                Return Me.sporeniDuchodoveField
            End Get
            Set
                Me.sporeniDuchodoveField = Value
            End Set
        End Property

        ''' <summary>
        ''' The digit belongs to the element name DanPrijemTrida3, so it must stay in the property
        ''' name.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property DanPrijemTrida3() As DanPrijemTrida3Type
            Get
                Return Me.danPrijemTrida3Field
            End Get
            Set
                Me.danPrijemTrida3Field = Value
            End Set
        End Property

        ''' <summary>
        ''' Between SporeniDuchodove and DanePoplatkyJine the namespace changes at every element.
        ''' DanPrijemTrida3 uses AccountTypes, DanePrimeJine StatementTypes, DPH AccountTypes, and
        ''' DanePoplatkyJine StatementTypes again.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property DanePrimeJine() As DanePrimeJineType
            Get
                Return Me.danePrimeJineField
            End Get
            Set
                Me.danePrimeJineField = Value
            End Set
        End Property

        ''' <summary>
        ''' The all-capitals element name DPH comes from the property name, and XML element names
        ''' are case-sensitive. The field name dPHField has no effect on the XML.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property DPH() As DPHType
            Get
                Return Me.dPHField
            End Get
            Set
                Me.dPHField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property DanePoplatkyJine() As DanePoplatkyJineType
            Get
                Return Me.danePoplatkyJineField
            End Get
            Set
                Me.danePoplatkyJineField = Value
            End Set
        End Property

        ''' <summary>
        ''' PohledavkyInstituceVladniUstredni and PohledavkyInstituceVladniMistni differ only in
        ''' their last word. They are two elements with separate types and fields, and nothing here
        ''' checks which one a caller fills.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyInstituceVladniUstredni() As PohledavkyInstituceVladniUstredniType
            Get
                Return Me.pohledavkyInstituceVladniUstredniField
            End Get
            Set
                Me.pohledavkyInstituceVladniUstredniField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyInstituceVladniMistni() As PohledavkyInstituceVladniMistniType
            Get
                Return Me.pohledavkyInstituceVladniMistniField
            End Get
            Set
                Me.pohledavkyInstituceVladniMistniField = Value
            End Set
        End Property

        ''' <summary>
        ''' From DanePoplatkyJine through ZalohyKratkodobeTransferyPoskytnute, six StatementTypes
        ''' elements run in a row. NakladyPristiObdobi then starts the next AccountTypes run.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyKratkodobeRuceni() As PohledavkyKratkodobeRuceniType
            Get
                Return Me.pohledavkyKratkodobeRuceniField
            End Get
            Set
                Me.pohledavkyKratkodobeRuceniField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyKratkodobeNastrojeSpolufinancovaneZahranici() As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType
            Get
                Return Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField
            End Get
            Set
                Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField = Value
            End Set
        End Property

        ''' <summary>
        ''' Here Transfery comes before Poskytnute, the reverse of
        ''' ZalohyDlouhodobePoskytnuteTransfery. Each property name matches its own element, so
        ''' neither may be aligned with the other.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyKratkodobeTransferyPoskytnute() As ZalohyKratkodobeTransferyPoskytnuteType
            Get
                Return Me.zalohyKratkodobeTransferyPoskytnuteField
            End Get
            Set
                Me.zalohyKratkodobeTransferyPoskytnuteField = Value
            End Set
        End Property

        ''' <summary>
        ''' NakladyPristiObdobi, PrijmyPristiObdobi and UctyDohadneAktivni form a run of three
        ''' AccountTypes elements. PohledavkyOstatniKratkodobe after them returns to StatementTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property NakladyPristiObdobi() As NakladyPristiObdobiType
            Get
                Return Me.nakladyPristiObdobiField
            End Get
            Set
                Me.nakladyPristiObdobiField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property PrijmyPristiObdobi() As PrijmyPristiObdobiType
            Get
                Return Me.prijmyPristiObdobiField
            End Get
            Set
                Me.prijmyPristiObdobiField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property UctyDohadneAktivni() As UctyDohadneAktivniType
            Get
                Return Me.uctyDohadneAktivniField
            End Get
            Set
                Me.uctyDohadneAktivniField = Value
            End Set
        End Property

        ''' <summary>
        ''' PohledavkyOstatniKratkodobe puts Ostatni before Kratkodobe, while
        ''' PohledavkyDlouhodobeOstatni puts Dlouhodobe first. Both spellings are element names and
        ''' must stay as written. This is the last line before MajetekFinancniKratkodobySoucet.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyOstatniKratkodobe() As PohledavkyOstatniKratkodobeType
            Get
                Return Me.pohledavkyOstatniKratkodobeField
            End Get
            Set
                Me.pohledavkyOstatniKratkodobeField = Value
            End Set
        End Property

        ''' <summary>
        ''' MajetekFinancniKratkodobySoucet is a stored subtotal. In this last block,
        ''' PapiryCenneMajetkove, UcetBezny, UcetBeznyFKSP, Ceniny, PenizeCesta and Pokladna use
        ''' AccountTypes, and the rest use StatementTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekFinancniKratkodobySoucet() As MajetekFinancniKratkodobySoucetType
            Get
                ' MajetekFinancniKratkodobySoucet is the last of ten properties whose names end in
                ' Soucet, and all ten use StatementTypes. No AccountTypes element in the class
                ' ends in Soucet.
                Return Me.majetekFinancniKratkodobySoucetField
            End Get
            Set
                Me.majetekFinancniKratkodobySoucetField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property PapiryCenneMajetkove() As PapiryCenneMajetkoveType
            Get
                Return Me.papiryCenneMajetkoveField
            End Get
            Set
                Me.papiryCenneMajetkoveField = Value
            End Set
        End Property

        ''' <summary>
        ''' VkladyTerminovaneKratkodobe and UctyBezneJine form a pair of StatementTypes elements
        ''' between PapiryCenneMajetkove and UcetBezny, which both use AccountTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VkladyTerminovaneKratkodobe() As VkladyTerminovaneKratkodobeType
            Get
                Return Me.vkladyTerminovaneKratkodobeField
            End Get
            Set
                Me.vkladyTerminovaneKratkodobeField = Value
            End Set
        End Property

        ''' <summary>
        ''' UctyBezneJine is a sibling of UcetBezny and UcetBeznyFKSP, not their parent. All three
        ''' are written side by side at the same level.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UctyBezneJine() As UctyBezneJineType
            Get
                Return Me.uctyBezneJineField
            End Get
            Set
                Me.uctyBezneJineField = Value
            End Set
        End Property

        ''' <summary>
        ''' In this block the Ucet lines, UcetBezny and UcetBeznyFKSP, use AccountTypes. The Ucty
        ''' lines, UctyBezneJine and UctyBezneFondyStatni, use StatementTypes. The spelling of each
        ''' name is its element name, so Ucet and Ucty cannot be swapped.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property UcetBezny() As UcetBeznyType
            Get
                Return Me.ucetBeznyField
            End Get
            Set
                Me.ucetBeznyField = Value
            End Set
        End Property

        ''' <summary>
        ''' The upper-case suffix FKSP is part of the element name and must keep its exact casing.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property UcetBeznyFKSP() As UcetBeznyFKSPType
            Get
                Return Me.ucetBeznyFKSPField
            End Get
            Set
                Me.ucetBeznyFKSPField = Value
            End Set
        End Property

        ''' <summary>
        ''' UctyBezneFondyStatni uses StatementTypes, between two AccountTypes elements.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UctyBezneFondyStatni() As UctyBezneFondyStatniType
            Get
                Return Me.uctyBezneFondyStatniField
            End Get
            Set
                Me.uctyBezneFondyStatniField = Value
            End Set
        End Property

        ''' <summary>
        ''' Ceniny, PenizeCesta and Pokladna close the class as a run of three AccountTypes
        ''' elements. Whenever any of them is set, the last child written is in AccountTypes.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Ceniny() As CeninyType
            Get
                Return Me.ceninyField
            End Get
            Set
                Me.ceninyField = Value
            End Set
        End Property

        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property PenizeCesta() As PenizeCestaType
            Get
                Return Me.penizeCestaField
            End Get
            Set
                Me.penizeCestaField = Value
            End Set
        End Property

        ''' <summary>
        ''' Pokladna is the last property, so it is the last element written. Any property declared
        ''' after it is written after Pokladna.
        ''' </summary>
        <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Pokladna() As PokladnaType
            Get
                Return Me.pokladnaField
            End Get
            Set
                ' Like every accessor in the class, this setter takes no lock. A thread assigning
                ' lines while another serializes the same instance gets no coordination from this
                ' class, so callers that share an instance across threads must synchronise around
                ' it themselves.
                Me.pokladnaField = Value
            End Set
        End Property
    End Class

End Namespace
