Namespace vMon

''' <summary>
''' Serializable type for the expense section. XmlSerializer maps each public property below to one
''' child element. The XmlType namespace here names the type itself; it is not the namespace of the
''' child elements, which each property sets for itself. DesignerCategory("code") makes Visual
''' Studio open the file as plain code instead of a designer. DebuggerStepThrough makes the debugger
''' step over every accessor in this class.
''' </summary>
<System.SerializableAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratOSS:v1")>
Public Class NakladyType

    ''' <summary>
    ''' These private fields are what the Serializable attribute exposes to runtime formatters.
    ''' Renaming one changes that stored form, but not the XML, which is read and written only
    ''' through the public properties. Every field starts as its type's default until a setter or
    ''' the deserializer assigns it.
    ''' </summary>
    Private nakladySoucetField As NakladySoucetType
    ''' <summary>
    ''' No member of this class computes this total from the item fields declared after it, and the
    ''' same holds for every field whose name ends in Soucet. Each total and each item is an
    ''' independent value that only a setter or the deserializer changes.
    ''' </summary>
    Private nakladyCinnostSoucetField As NakladyCinnostSoucetType
    Private materialSpotrebaField As MaterialSpotrebaType
    Private energieSpotrebaField As EnergieSpotrebaType
    Private neskladovatelneDodavkyField As NeskladovatelneDodavkyType
    Private zboziProdaneField As ZboziProdaneType
    Private aktivaceMajetekDlouhodobyField As AktivaceMajetekDlouhodobyType
    Private aktivaceMajetekObeznyField As AktivaceMajetekObeznyType
    Private zmenaStavuZasobVyrobaVlastniField As ZmenaStavuZasobVyrobaVlastniType
    Private opravyUdrzovaniField As OpravyUdrzovaniType
    Private cestovneField As CestovneType
    Private reprezentaceField As ReprezentaceType
    Private aktivaceSluzbyVnitroorganizacniField As AktivaceSluzbyVnitroorganizacniType
    Private sluzbyOstatniField As SluzbyOstatniType
    Private nakladyMzdoveField As NakladyMzdoveType
    Private pojisteniSocialniZakonneField As PojisteniSocialniZakonneType
    Private pojisteniSocialniJineField As PojisteniSocialniJineType
    Private nakladySocialniZakonneField As NakladySocialniZakonneType
    Private nakladySocialniJineField As NakladySocialniJineType
    Private danSilnicniField As DanSilnicniType
    Private danNemovitostiField As DanNemovitostiType
    Private danePoplatkyJineField As DanePoplatkyJineType
    Private daneNeprimeVratkyField As DaneNeprimeVratkyType
    Private pokutyUrokySmluvniTrida5Field As PokutyUrokySmluvniTrida5Type
    Private pokutyPenaleJineField As PokutyPenaleJineType
    Private daryField As DaryType
    ''' <summary>
    ''' The field's type must stay identical to the type of the MaterialProdany property, because
    ''' the getter returns this field and the setter stores into it with no conversion step in
    ''' between.
    ''' </summary>
    Private materialProdanyField As MaterialProdanyType1
    Private mankaSkodyTrida5Field As MankaSkodyTrida5Type
    Private fondyTvorbaField As FondyTvorbaType
    Private odpisyField As OdpisyType1
    Private majetekNehmotnyDlouhodobyProdanyField As MajetekNehmotnyDlouhodobyProdanyType
    Private majetekHmotnyDlouhodobyProdanyField As MajetekHmotnyDlouhodobyProdanyType
    Private pozemkyProdaneField As PozemkyProdaneType
    Private rezervyTvorbaZuctovaniField As RezervyTvorbaZuctovaniType
    Private polozkyOpravneTvorbaZuctovaniField As PolozkyOpravneTvorbaZuctovaniType
    Private nakladyPohledavkyVyrazeneField As NakladyPohledavkyVyrazeneType
    Private nakladyMajetekDlouhodobyDrobnyField As NakladyMajetekDlouhodobyDrobnyType
    Private nakladyOstatniCinnostField As NakladyOstatniCinnostType
    ''' <summary>
    ''' Kept apart from the five fields after it, papiryCenneProdaneField through
    ''' nakladyFinancniOstatniField. Nothing in the class adds them up, so a caller that changes one
    ''' of those items must also set this total if the two are meant to agree.
    ''' </summary>
    Private nakladyFinancniSoucetField As NakladyFinancniSoucetType
    Private papiryCenneProdaneField As PapiryCenneProdaneType
    Private urokyField As UrokyType
    Private ztratyKurzoveField As ZtratyKurzoveType
    Private nakladyPreceneniField As NakladyPreceneniType
    Private nakladyFinancniOstatniField As NakladyFinancniOstatniType
    Private nakladyTransferySoucetField As NakladyTransferySoucetType
    Private nakladyTransferyInstituceVladniUstredniVybraneField As NakladyTransferyInstituceVladniUstredniVybraneType
    Private daneSdileneNakladySoucetField As DaneSdileneNakladySoucetType
    Private nakladySdileneDanePrijemOsobyFyzickeField As NakladySdileneDanePrijemOsobyFyzickeType
    Private nakladySdileneDanePrijemOsobyPravnickeField As NakladySdileneDanePrijemOsobyPravnickeType
    Private nakladySdileneDanHodnotaPridanaField As NakladySdileneDanHodnotaPridanaType
    Private nakladySdileneDaneSpotrebniField As NakladySdileneDaneSpotrebniType
    Private nakladyDaneSdilenePoplatkyField As NakladyDaneSdilenePoplatkyType
    Private danPrijemSoucetField As DanPrijemSoucetType
    Private danPrijemTrida5Field As DanPrijemTrida5Type
    ''' <summary>
    ''' Field declaration order has no bearing on the XML. XmlSerializer looks only at public
    ''' members, so reordering these private fields changes neither the element order nor the
    ''' element names.
    ''' </summary>
    Private danPrijemOdvodyDodatecneField As DanPrijemOdvodyDodatecneType

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor and calls it before filling
    ''' properties from the elements it finds. Nothing is initialised here, so any element absent
    ''' from the input stays at its default.
    ''' </summary>
    Public Sub New()
        ' With no Inherits clause the base is System.Object, whose constructor does no work.
        ' Creating section objects here would put an element for each of them into every
        ' serialized document, because the writer emits each property whose value is not Nothing.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The element name comes from the property name because no ElementName is given, so renaming
    ''' the property renames the XML element. Removing the Namespace argument would not leave the
    ''' element unqualified. It would move the element into the containing type's
    ''' VykazZiskuAztratOSS namespace, which no longer matches this StatementTypes namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladySoucet() As NakladySoucetType
        Get
            ' Returns whatever was last assigned, or whatever the deserializer set. No instance is
            ' created on demand, so a section missing from the input reads back as Nothing. Check
            ' the value before using its members.
            Return Me.nakladySoucetField
        End Get
        Set(ByVal value As NakladySoucetType)
            ' Stores the value as given, with no validation. If the value is Nothing,
            ' XmlSerializer writes no element for this property at all rather than an empty one.
            Me.nakladySoucetField = value
        End Set
    End Property

    ''' <summary>
    ''' Only Namespace is set, so the local name NakladyCinnostSoucet comes from the property with
    ''' its exact letter case. XML names are case-sensitive, so an input element spelled
    ''' nakladyCinnostSoucet would not bind to this property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyCinnostSoucet() As NakladyCinnostSoucetType
        Get
            ' XmlSerializer calls this getter when writing. It serializes only properties that
            ' have both a public Get and a public Set, so making this property ReadOnly would drop
            ' the element from both output and input.
            Return Me.nakladyCinnostSoucetField
        End Get
        Set(ByVal value As NakladyCinnostSoucetType)
            ' Assigning here leaves NakladySoucet untouched. If you replace NakladyCinnostSoucet
            ' and then serialize, the output holds the new item total next to the old
            ' NakladySoucet element, exactly as that element was before.
            Me.nakladyCinnostSoucetField = value
        End Set
    End Property

    ''' <summary>
    ''' The URI must match the schema character for character, including the trailing v1. XML
    ''' namespace comparison is ordinal, so a change of case or version suffix makes the element
    ''' unreadable by consumers that expect this URI.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property MaterialSpotreba() As MaterialSpotrebaType
        Get
            ' A getter that only returns a field cannot throw. A MaterialSpotreba element missing
            ' from the input therefore surfaces only later, when the caller uses a member of the
            ' returned value.
            Return Me.materialSpotrebaField
        End Get
        Set(ByVal value As MaterialSpotrebaType)
            ' During reading, XmlSerializer first builds the complete MaterialSpotrebaType object
            ' from the element's content. It then passes that object to this setter in a single
            ' assignment.
            Me.materialSpotrebaField = value
        End Set
    End Property

    ''' <summary>
    ''' This is the first element placed in the AccountTypes namespace instead of StatementTypes.
    ''' Thirteen properties use AccountTypes and 42 use StatementTypes, 55 in all, so check the
    ''' attribute on each property rather than assuming a pattern. On read, XmlSerializer matches
    ''' namespace and name exactly. An element that arrives in the other namespace is treated as
    ''' unknown and skipped, with no exception by default, and this property is left Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property EnergieSpotreba() As EnergieSpotrebaType
        Get
            ' XmlSerializer raises its UnknownElement event for each element it skips. A caller
            ' that subscribes to that event can detect an EnergieSpotreba element sent under
            ' StatementTypes, instead of finding this property Nothing with no signal.
            Return Me.energieSpotrebaField
        End Get
        Set(ByVal value As EnergieSpotrebaType)
            ' If such an input is written back while this property is still Nothing,
            ' EnergieSpotreba is dropped entirely. A read-then-write round trip therefore loses an
            ' element that arrived in the other namespace.
            Me.energieSpotrebaField = value
        End Set
    End Property

    ''' <summary>
    ''' NeskladovatelneDodavky closes the first run of AccountTypes properties. ZboziProdane below
    ''' returns to StatementTypes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property NeskladovatelneDodavky() As NeskladovatelneDodavkyType
        Get
            Return Me.neskladovatelneDodavkyField
        End Get
        Set(ByVal value As NeskladovatelneDodavkyType)
            Me.neskladovatelneDodavkyField = value
        End Set
    End Property

    ''' <summary>
    ''' This attribute is the only place the namespace is bound to the element. An
    ''' XmlAttributeOverrides object passed to the XmlSerializer constructor can replace it at run
    ''' time without any edit to this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZboziProdane() As ZboziProdaneType
        Get
            Return Me.zboziProdaneField
        End Get
        Set(ByVal value As ZboziProdaneType)
            ' Setting Nothing after a read removes the section on the next write. Deserialize
            ' input that contains ZboziProdane, assign Nothing here and serialize again, and
            ' ZboziProdane is absent from the new output.
            Me.zboziProdaneField = value
        End Set
    End Property

    ''' <summary>
    ''' AktivaceMajetekDlouhodoby and AktivaceMajetekObezny are separate elements of separate types.
    ''' Each must be assigned on its own, and filling one never fills the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property AktivaceMajetekDlouhodoby() As AktivaceMajetekDlouhodobyType
        Get
            Return Me.aktivaceMajetekDlouhodobyField
        End Get
        Set(ByVal value As AktivaceMajetekDlouhodobyType)
            Me.aktivaceMajetekDlouhodobyField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property AktivaceMajetekObezny() As AktivaceMajetekObeznyType
        Get
            Return Me.aktivaceMajetekObeznyField
        End Get
        Set(ByVal value As AktivaceMajetekObeznyType)
            Me.aktivaceMajetekObeznyField = value
        End Set
    End Property

    ''' <summary>
    ''' With no Type argument, the declared ZmenaStavuZasobVyrobaVlastniType is the only type the
    ''' serializer expects here. Assigning an instance of a class derived from it makes
    ''' serialization throw an InvalidOperationException, unless that class is made known to the
    ''' serializer, for example with XmlInclude.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZmenaStavuZasobVyrobaVlastni() As ZmenaStavuZasobVyrobaVlastniType
        Get
            Return Me.zmenaStavuZasobVyrobaVlastniField
        End Get
        Set(ByVal value As ZmenaStavuZasobVyrobaVlastniType)
            Me.zmenaStavuZasobVyrobaVlastniField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property OpravyUdrzovani() As OpravyUdrzovaniType
        Get
            Return Me.opravyUdrzovaniField
        End Get
        Set(ByVal value As OpravyUdrzovaniType)
            Me.opravyUdrzovaniField = value
        End Set
    End Property

    ''' <summary>
    ''' IsNullable keeps its default of False. That default is why a Nothing value makes the writer
    ''' leave the Cestovne element out rather than write it with xsi:nil.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property Cestovne() As CestovneType
        Get
            Return Me.cestovneField
        End Get
        Set(ByVal value As CestovneType)
            Me.cestovneField = value
        End Set
    End Property

    ''' <summary>
    ''' Reprezentace is one of the 13 AccountTypes elements, although the properties on either side
    ''' of it use StatementTypes. Copying a neighbour's attribute onto it would change its
    ''' namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property Reprezentace() As ReprezentaceType
        Get
            Return Me.reprezentaceField
        End Get
        Set(ByVal value As ReprezentaceType)
            ' Assigning a value here is enough for Reprezentace to appear in the output. Its
            ' namespace is fixed by the attribute, not by where or how the value was set.
            Me.reprezentaceField = value
        End Set
    End Property

    ''' <summary>
    ''' Renaming this property also renames its element. Files written before the rename would then
    ''' no longer bind to it on read, and the property would be left Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property AktivaceSluzbyVnitroorganizacni() As AktivaceSluzbyVnitroorganizacniType
        Get
            Return Me.aktivaceSluzbyVnitroorganizacniField
        End Get
        Set(ByVal value As AktivaceSluzbyVnitroorganizacniType)
            Me.aktivaceSluzbyVnitroorganizacniField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property SluzbyOstatni() As SluzbyOstatniType
        Get
            Return Me.sluzbyOstatniField
        End Get
        Set(ByVal value As SluzbyOstatniType)
            Me.sluzbyOstatniField = value
        End Set
    End Property

    ''' <summary>
    ''' NakladyMzdove, PojisteniSocialniZakonne and NakladySocialniZakonne use AccountTypes, while
    ''' PojisteniSocialniJine and NakladySocialniJine use StatementTypes. Across these five
    ''' consecutive properties the namespace runs AccountTypes twice, then StatementTypes,
    ''' AccountTypes, StatementTypes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property NakladyMzdove() As NakladyMzdoveType
        Get
            Return Me.nakladyMzdoveField
        End Get
        Set(ByVal value As NakladyMzdoveType)
            ' Nothing in this setter ties the value to PojisteniSocialniZakonne or
            ' NakladySocialniZakonne. Each of these AccountTypes properties is assigned on its
            ' own.
            Me.nakladyMzdoveField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property PojisteniSocialniZakonne() As PojisteniSocialniZakonneType
        Get
            Return Me.pojisteniSocialniZakonneField
        End Get
        Set(ByVal value As PojisteniSocialniZakonneType)
            Me.pojisteniSocialniZakonneField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PojisteniSocialniJine() As PojisteniSocialniJineType
        Get
            Return Me.pojisteniSocialniJineField
        End Get
        Set(ByVal value As PojisteniSocialniJineType)
            Me.pojisteniSocialniJineField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property NakladySocialniZakonne() As NakladySocialniZakonneType
        Get
            Return Me.nakladySocialniZakonneField
        End Get
        Set(ByVal value As NakladySocialniZakonneType)
            Me.nakladySocialniZakonneField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladySocialniJine() As NakladySocialniJineType
        Get
            Return Me.nakladySocialniJineField
        End Get
        Set(ByVal value As NakladySocialniJineType)
            Me.nakladySocialniJineField = value
        End Set
    End Property

    ''' <summary>
    ''' DanSilnicni and DanNemovitosti both use AccountTypes. The DanePoplatkyJine and
    ''' DaneNeprimeVratky properties after them are back in StatementTypes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property DanSilnicni() As DanSilnicniType
        Get
            Return Me.danSilnicniField
        End Get
        Set(ByVal value As DanSilnicniType)
            Me.danSilnicniField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property DanNemovitosti() As DanNemovitostiType
        Get
            Return Me.danNemovitostiField
        End Get
        Set(ByVal value As DanNemovitostiType)
            Me.danNemovitostiField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanePoplatkyJine() As DanePoplatkyJineType
        Get
            Return Me.danePoplatkyJineField
        End Get
        Set(ByVal value As DanePoplatkyJineType)
            Me.danePoplatkyJineField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DaneNeprimeVratky() As DaneNeprimeVratkyType
        Get
            Return Me.daneNeprimeVratkyField
        End Get
        Set(ByVal value As DaneNeprimeVratkyType)
            Me.daneNeprimeVratkyField = value
        End Set
    End Property

    ''' <summary>
    ''' PokutyUrokySmluvniTrida5 is in AccountTypes, and PokutyPenaleJine right after it is in
    ''' StatementTypes. Swapping the two blocks swaps their elements' positions in the output, but
    ''' each keeps its own namespace because the attribute moves with its property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property PokutyUrokySmluvniTrida5() As PokutyUrokySmluvniTrida5Type
        Get
            Return Me.pokutyUrokySmluvniTrida5Field
        End Get
        Set(ByVal value As PokutyUrokySmluvniTrida5Type)
            Me.pokutyUrokySmluvniTrida5Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PokutyPenaleJine() As PokutyPenaleJineType
        Get
            Return Me.pokutyPenaleJineField
        End Get
        Set(ByVal value As PokutyPenaleJineType)
            ' No member checks which properties are set. An instance with only PokutyPenaleJine
            ' assigned serializes with just that one child element, and every child still Nothing
            ' is omitted.
            Me.pokutyPenaleJineField = value
        End Set
    End Property

    ''' <summary>
    ''' Dary, MaterialProdany and MankaSkodyTrida5 all use AccountTypes. FondyTvorba, which follows
    ''' them, switches back to StatementTypes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property Dary() As DaryType
        Get
            Return Me.daryField
        End Get
        Set(ByVal value As DaryType)
            Me.daryField = value
        End Set
    End Property

    ''' <summary>
    ''' The XML element is still named MaterialProdany. The trailing 1 in MaterialProdanyType1 never
    ''' appears in the output, because only the property name sets the element name. Swapping in
    ''' another type with a similar name changes the element's content, not its tag.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property MaterialProdany() As MaterialProdanyType1
        Get
            ' Callers get a MaterialProdanyType1 back, so code that fills this section has to
            ' construct that type. A value of a differently named but similar type does not fit
            ' the property.
            Return Me.materialProdanyField
        End Get
        Set(ByVal value As MaterialProdanyType1)
            Me.materialProdanyField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property MankaSkodyTrida5() As MankaSkodyTrida5Type
        Get
            Return Me.mankaSkodyTrida5Field
        End Get
        Set(ByVal value As MankaSkodyTrida5Type)
            Me.mankaSkodyTrida5Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property FondyTvorba() As FondyTvorbaType
        Get
            Return Me.fondyTvorbaField
        End Get
        Set(ByVal value As FondyTvorbaType)
            ' FondyTvorba is set independently of the three AccountTypes properties above it.
            ' Changing their namespaces would not move this element.
            Me.fondyTvorbaField = value
        End Set
    End Property

    ''' <summary>
    ''' As with MaterialProdany, the element is written as Odpisy regardless of the OdpisyType1 type
    ''' name. The element sits in the AccountTypes namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property Odpisy() As OdpisyType1
        Get
            Return Me.odpisyField
        End Get
        Set(ByVal value As OdpisyType1)
            ' Odpisy is the thirteenth and last AccountTypes property. Every property declared
            ' below it uses StatementTypes.
            Me.odpisyField = value
        End Set
    End Property

    ''' <summary>
    ''' MajetekNehmotnyDlouhodobyProdany, MajetekHmotnyDlouhodobyProdany and PozemkyProdane are
    ''' independent. Any one of them may be absent on read and left Nothing while the others are
    ''' filled.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property MajetekNehmotnyDlouhodobyProdany() As MajetekNehmotnyDlouhodobyProdanyType
        Get
            Return Me.majetekNehmotnyDlouhodobyProdanyField
        End Get
        Set(ByVal value As MajetekNehmotnyDlouhodobyProdanyType)
            Me.majetekNehmotnyDlouhodobyProdanyField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property MajetekHmotnyDlouhodobyProdany() As MajetekHmotnyDlouhodobyProdanyType
        Get
            Return Me.majetekHmotnyDlouhodobyProdanyField
        End Get
        Set(ByVal value As MajetekHmotnyDlouhodobyProdanyType)
            Me.majetekHmotnyDlouhodobyProdanyField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PozemkyProdane() As PozemkyProdaneType
        Get
            Return Me.pozemkyProdaneField
        End Get
        Set(ByVal value As PozemkyProdaneType)
            Me.pozemkyProdaneField = value
        End Set
    End Property

    ''' <summary>
    ''' The property holds a single value, not a collection, so the class models at most one
    ''' RezervyTvorbaZuctovani element per instance. The same is true of every property here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RezervyTvorbaZuctovani() As RezervyTvorbaZuctovaniType
        Get
            Return Me.rezervyTvorbaZuctovaniField
        End Get
        Set(ByVal value As RezervyTvorbaZuctovaniType)
            Me.rezervyTvorbaZuctovaniField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PolozkyOpravneTvorbaZuctovani() As PolozkyOpravneTvorbaZuctovaniType
        Get
            Return Me.polozkyOpravneTvorbaZuctovaniField
        End Get
        Set(ByVal value As PolozkyOpravneTvorbaZuctovaniType)
            Me.polozkyOpravneTvorbaZuctovaniField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyPohledavkyVyrazene() As NakladyPohledavkyVyrazeneType
        Get
            Return Me.nakladyPohledavkyVyrazeneField
        End Get
        Set(ByVal value As NakladyPohledavkyVyrazeneType)
            Me.nakladyPohledavkyVyrazeneField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyMajetekDlouhodobyDrobny() As NakladyMajetekDlouhodobyDrobnyType
        Get
            Return Me.nakladyMajetekDlouhodobyDrobnyField
        End Get
        Set(ByVal value As NakladyMajetekDlouhodobyDrobnyType)
            Me.nakladyMajetekDlouhodobyDrobnyField = value
        End Set
    End Property

    ''' <summary>
    ''' NakladyOstatniCinnost is the last property before NakladyFinancniSoucet, so its element is
    ''' written directly before that total.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyOstatniCinnost() As NakladyOstatniCinnostType
        Get
            Return Me.nakladyOstatniCinnostField
        End Get
        Set(ByVal value As NakladyOstatniCinnostType)
            Me.nakladyOstatniCinnostField = value
        End Set
    End Property

    ''' <summary>
    ''' NakladyFinancniSoucet is declared before the five properties that follow it, so its element
    ''' is written ahead of theirs. The reader assigns it independently, and a document whose total
    ''' disagrees with those elements is accepted exactly as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyFinancniSoucet() As NakladyFinancniSoucetType
        Get
            Return Me.nakladyFinancniSoucetField
        End Get
        Set(ByVal value As NakladyFinancniSoucetType)
            ' Storing a total here changes nothing in the five properties below it. For example,
            ' assigning a new total while Uroky is unchanged writes both exactly as they stand.
            Me.nakladyFinancniSoucetField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PapiryCenneProdane() As PapiryCenneProdaneType
        Get
            Return Me.papiryCenneProdaneField
        End Get
        Set(ByVal value As PapiryCenneProdaneType)
            Me.papiryCenneProdaneField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property Uroky() As UrokyType
        Get
            Return Me.urokyField
        End Get
        Set(ByVal value As UrokyType)
            ' XmlSerializer calls this setter only when it finds an Uroky element in
            ' StatementTypes. If the input lacks one, the setter is never called and the field
            ' keeps the value it had after the constructor.
            Me.urokyField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZtratyKurzove() As ZtratyKurzoveType
        Get
            Return Me.ztratyKurzoveField
        End Get
        Set(ByVal value As ZtratyKurzoveType)
            Me.ztratyKurzoveField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyPreceneni() As NakladyPreceneniType
        Get
            Return Me.nakladyPreceneniField
        End Get
        Set(ByVal value As NakladyPreceneniType)
            Me.nakladyPreceneniField = value
        End Set
    End Property

    ''' <summary>
    ''' NakladyFinancniOstatni is the last of the five properties after NakladyFinancniSoucet.
    ''' NakladyTransferySoucet follows it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyFinancniOstatni() As NakladyFinancniOstatniType
        Get
            Return Me.nakladyFinancniOstatniField
        End Get
        Set(ByVal value As NakladyFinancniOstatniType)
            Me.nakladyFinancniOstatniField = value
        End Set
    End Property

    ''' <summary>
    ''' NakladyTransferySoucet is followed by one property,
    ''' NakladyTransferyInstituceVladniUstredniVybrane. As with the other totals, neither value is
    ''' computed from the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyTransferySoucet() As NakladyTransferySoucetType
        Get
            Return Me.nakladyTransferySoucetField
        End Get
        Set(ByVal value As NakladyTransferySoucetType)
            Me.nakladyTransferySoucetField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyTransferyInstituceVladniUstredniVybrane() As NakladyTransferyInstituceVladniUstredniVybraneType
        Get
            Return Me.nakladyTransferyInstituceVladniUstredniVybraneField
        End Get
        Set(ByVal value As NakladyTransferyInstituceVladniUstredniVybraneType)
            Me.nakladyTransferyInstituceVladniUstredniVybraneField = value
        End Set
    End Property

    ''' <summary>
    ''' DaneSdileneNakladySoucet is followed by five properties,
    ''' NakladySdileneDanePrijemOsobyFyzicke through NakladyDaneSdilenePoplatky, all in
    ''' StatementTypes. The class stores the total beside them without comparing it to them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DaneSdileneNakladySoucet() As DaneSdileneNakladySoucetType
        Get
            Return Me.daneSdileneNakladySoucetField
        End Get
        Set(ByVal value As DaneSdileneNakladySoucetType)
            Me.daneSdileneNakladySoucetField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladySdileneDanePrijemOsobyFyzicke() As NakladySdileneDanePrijemOsobyFyzickeType
        Get
            Return Me.nakladySdileneDanePrijemOsobyFyzickeField
        End Get
        Set(ByVal value As NakladySdileneDanePrijemOsobyFyzickeType)
            Me.nakladySdileneDanePrijemOsobyFyzickeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladySdileneDanePrijemOsobyPravnicke() As NakladySdileneDanePrijemOsobyPravnickeType
        Get
            Return Me.nakladySdileneDanePrijemOsobyPravnickeField
        End Get
        Set(ByVal value As NakladySdileneDanePrijemOsobyPravnickeType)
            Me.nakladySdileneDanePrijemOsobyPravnickeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladySdileneDanHodnotaPridana() As NakladySdileneDanHodnotaPridanaType
        Get
            Return Me.nakladySdileneDanHodnotaPridanaField
        End Get
        Set(ByVal value As NakladySdileneDanHodnotaPridanaType)
            Me.nakladySdileneDanHodnotaPridanaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladySdileneDaneSpotrebni() As NakladySdileneDaneSpotrebniType
        Get
            Return Me.nakladySdileneDaneSpotrebniField
        End Get
        Set(ByVal value As NakladySdileneDaneSpotrebniType)
            Me.nakladySdileneDaneSpotrebniField = value
        End Set
    End Property

    ''' <summary>
    ''' NakladyDaneSdilenePoplatky is the fifth and last property after DaneSdileneNakladySoucet.
    ''' Its word order differs from its four neighbours, and only this exact spelling binds on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property NakladyDaneSdilenePoplatky() As NakladyDaneSdilenePoplatkyType
        Get
            Return Me.nakladyDaneSdilenePoplatkyField
        End Get
        Set(ByVal value As NakladyDaneSdilenePoplatkyType)
            Me.nakladyDaneSdilenePoplatkyField = value
        End Set
    End Property

    ''' <summary>
    ''' This and the next two elements use StatementTypes, like most of the class. Only the 13
    ''' properties marked AccountTypes differ.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanPrijemSoucet() As DanPrijemSoucetType
        Get
            ' Returns the stored object without looking at DanPrijemTrida5 or
            ' DanPrijemOdvodyDodatecne, the two properties declared after it.
            Return Me.danPrijemSoucetField
        End Get
        Set(ByVal value As DanPrijemSoucetType)
            ' Like every setter in the class, this one performs a single field assignment and
            ' raises no change notification. Code that caches a serialized copy is therefore not
            ' told when a section changes.
            Me.danPrijemSoucetField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanPrijemTrida5() As DanPrijemTrida5Type
        Get
            ' DanPrijemTrida5 and DanPrijemSoucet are distinct elements with distinct names even
            ' though they sit side by side, so each is read, stored and returned separately.
            Return Me.danPrijemTrida5Field
        End Get
        Set(ByVal value As DanPrijemTrida5Type)
            Me.danPrijemTrida5Field = value
        End Set
    End Property

    ''' <summary>
    ''' Elements are written in the order the properties are declared, so this one comes last.
    ''' Moving a property block changes where its element appears in the output. A property added
    ''' below this one is appended after DanPrijemOdvodyDodatecne.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanPrijemOdvodyDodatecne() As DanPrijemOdvodyDodatecneType
        Get
            ' When writing, this getter is the last one the serializer calls for an instance,
            ' because members are visited in declaration order. Every getter runs for each
            ' serialized instance, including those that return Nothing.
            Return Me.danPrijemOdvodyDodatecneField
        End Get
        Set(ByVal value As DanPrijemOdvodyDodatecneType)
            ' This is the last setter the reader can call for this type. When the parent element's
            ' end tag is reached, every property whose element was absent keeps the value it had
            ' after the constructor.
            Me.danPrijemOdvodyDodatecneField = value
        End Set
    End Property

End Class

End Namespace
