' Maps one XML complex type to a plain .NET object for XmlSerializer: each private field backs
' exactly one public property, and each property is read from and written to one child element. No
' method here transforms data. On deserialization, values flow from the parsed elements straight
' into the fields. On serialization, they flow straight back out in property declaration order.
' Each child element's namespace is chosen per property by its XmlElement attribute, drawing on
' two schema namespaces, while the class's own XML type name and namespace come from the XmlType
' attribute.
Imports System.Xml.Serialization
Imports System

Namespace vMon
  ''' <summary>
  ''' The XmlType attribute fixes the XML type name independently of the class name, so the .NET
  ''' name can differ from the schema name without affecting the output. XmlSerializer creates
  ''' instances through the implicit public parameterless constructor, so adding only constructors
  ''' with parameters would make deserialization fail. Serializable lets field-based formatters copy
  ''' every backing field, and DebuggerStepThrough makes the debugger step over these accessors.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
   System.SerializableAttribute(),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code"),  _
   System.Xml.Serialization.XmlTypeAttribute(TypeName:="NakladyType", [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratPO:v1")>  _
  Public Class NakladyType1
    Inherits Object

    ''' <summary>
    ''' No backing field has an initializer, so a new instance holds Nothing in every slot.
    ''' XmlSerializer omits elements for members that are Nothing, so an unfilled object serializes
    ''' as an element with no children.
    ''' </summary>
    Private nakladySoucetField As NakladySoucetType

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

    ''' <summary>
    ''' Serializable makes field-based formatters persist fields by name, so renaming a backing
    ''' field such as this one breaks data previously saved that way. XmlSerializer output depends
    ''' only on the property names and their attributes.
    ''' </summary>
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

    Private pokutyUrokySmluvniTrida5Field As PokutyUrokySmluvniTrida5Type

    Private pokutyPenaleJineField As PokutyPenaleJineType

    Private daryField As DaryType

    ''' <summary>
    ''' The field uses the suffixed class MaterialProdanyType1. The content written for this element
    ''' is governed by that class's own serialization attributes, so swapping in a similarly named
    ''' type changes the XML produced.
    ''' </summary>
    Private materialProdanyField As MaterialProdanyType1

    Private mankaSkodyTrida5Field As MankaSkodyTrida5Type

    Private fondyTvorbaField As FondyTvorbaType

    ''' <summary>
    ''' This field also uses a suffixed type, OdpisyType1, and must keep it for the same reason as
    ''' materialProdanyField.
    ''' </summary>
    Private odpisyField As OdpisyType1

    Private majetekNehmotnyDlouhodobyProdanyField As MajetekNehmotnyDlouhodobyProdanyType

    Private majetekHmotnyDlouhodobyProdanyField As MajetekHmotnyDlouhodobyProdanyType

    Private pozemkyProdaneField As PozemkyProdaneType

    Private rezervyTvorbaZuctovaniField As RezervyTvorbaZuctovaniType

    Private polozkyOpravneTvorbaZuctovaniField As PolozkyOpravneTvorbaZuctovaniType

    Private nakladyPohledavkyVyrazeneField As NakladyPohledavkyVyrazeneType

    Private nakladyMajetekDlouhodobyDrobnyField As NakladyMajetekDlouhodobyDrobnyType

    Private nakladyOstatniCinnostField As NakladyOstatniCinnostType

    Private nakladyFinancniSoucetField As NakladyFinancniSoucetType

    Private papiryCenneProdaneField As PapiryCenneProdaneType

    Private urokyField As UrokyType

    Private ztratyKurzoveField As ZtratyKurzoveType

    Private nakladyPreceneniField As NakladyPreceneniType

    Private nakladyFinancniOstatniField As NakladyFinancniOstatniType

    Private nakladyTransferySoucetField As NakladyTransferySoucetType

    Private nakladyTransferyInstituceVladniUstredniVybraneField As NakladyTransferyInstituceVladniUstredniVybraneType

    Private nakladyTransferyInstituceVladniUzemniVybraneField As NakladyTransferyInstituceVladniUzemniVybraneType

    Private danPrijemSoucetField As DanPrijemSoucetType

    Private danPrijemTrida5Field As DanPrijemTrida5Type

    ''' <summary>
    ''' The backing fields carry no serialization attributes because XmlSerializer maps only public
    ''' fields and properties. The whole XML mapping therefore lives on the properties below, and
    ''' changing a private field alone never changes the XML.
    ''' </summary>
    Private danPrijemOdvodyDodatecneField As DanPrijemOdvodyDodatecneType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladySoucet() As NakladySoucetType
      Get
        ' Getters return the stored value with no default or lazy creation. Reading a member whose
        ' element was missing from the parsed XML yields Nothing, so callers must test it before
        ' dereferencing.
        Return Me.nakladySoucetField
      End Get
      Set
        ' Setters store whatever they receive, with no validation or recomputation. Assigning
        ' Nothing drops the element from the next serialization.
        Me.nakladySoucetField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyCinnostSoucet() As NakladyCinnostSoucetType
      Get
        ' If an incoming element's name or namespace does not match this mapping, XmlSerializer
        ' skips it as unknown rather than throwing, and the property silently stays Nothing. The
        ' serializer's UnknownElement event is the way to detect such mismatches.
        Return Me.nakladyCinnostSoucetField
      End Get
      Set
        ' This value is stored independently of every other member, and the class computes nothing
        ' from its fields. Any arithmetic relation expected between this element and the others
        ' must be established by whoever fills the object.
        Me.nakladyCinnostSoucetField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MaterialSpotreba() As MaterialSpotrebaType
      Get
        ' XmlSerializer emits the elements in the order these properties are declared. Moving a
        ' property therefore changes the element sequence in the output, which matters if the
        ' receiving schema defines an ordered sequence.
        Return Me.materialSpotrebaField
      End Get
      Set
        Me.materialSpotrebaField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property EnergieSpotreba() As EnergieSpotrebaType
      Get
        ' This is the first member bound to the AccountTypes namespace rather than StatementTypes.
        ' The namespace changes from element to element, so when adding or moving a property, take
        ' the namespace from the schema element rather than from the neighbouring property.
        Return Me.energieSpotrebaField
      End Get
      Set
        Me.energieSpotrebaField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property NeskladovatelneDodavky() As NeskladovatelneDodavkyType
      Get
        ' XmlSerializer matches on both local name and namespace. An incoming element with this
        ' name in the StatementTypes namespace would therefore not populate this property.
        Return Me.neskladovatelneDodavkyField
      End Get
      Set
        Me.neskladovatelneDodavkyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZboziProdane() As ZboziProdaneType
      Get
        ' This member is back in StatementTypes. Both namespaces end up in one XML document under
        ' prefixes the serializer chooses, unless the caller passes an XmlSerializerNamespaces
        ' instance to fix them.
        Return Me.zboziProdaneField
      End Get
      Set
        Me.zboziProdaneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaceMajetekDlouhodoby() As AktivaceMajetekDlouhodobyType
      Get
        Return Me.aktivaceMajetekDlouhodobyField
      End Get
      Set
        Me.aktivaceMajetekDlouhodobyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaceMajetekObezny() As AktivaceMajetekObeznyType
      Get
        ' No ElementName is given, so the XML element takes the property name verbatim. Renaming
        ' the property renames the element and breaks exchange with documents written under the
        ' old name.
        Return Me.aktivaceMajetekObeznyField
      End Get
      Set
        Me.aktivaceMajetekObeznyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZmenaStavuZasobVyrobaVlastni() As ZmenaStavuZasobVyrobaVlastniType
      Get
        Return Me.zmenaStavuZasobVyrobaVlastniField
      End Get
      Set
        ' The property is typed to the exact element class. XmlSerializer refuses to write a
        ' subclass instance here unless that subclass is declared to it, for example through
        ' XmlInclude, and throws instead.
        Me.zmenaStavuZasobVyrobaVlastniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property OpravyUdrzovani() As OpravyUdrzovaniType
      Get
        Return Me.opravyUdrzovaniField
      End Get
      Set
        Me.opravyUdrzovaniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property Cestovne() As CestovneType
      Get
        Return Me.cestovneField
      End Get
      Set
        ' Accessors do no locking, so an instance shared across threads needs external
        ' synchronisation while it is being filled or serialized.
        Me.cestovneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Reprezentace() As ReprezentaceType
      Get
        Return Me.reprezentaceField
      End Get
      Set
        Me.reprezentaceField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaceSluzbyVnitroorganizacni() As AktivaceSluzbyVnitroorganizacniType
      Get
        Return Me.aktivaceSluzbyVnitroorganizacniField
      End Get
      Set
        Me.aktivaceSluzbyVnitroorganizacniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property SluzbyOstatni() As SluzbyOstatniType
      Get
        Return Me.sluzbyOstatniField
      End Get
      Set
        Me.sluzbyOstatniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property NakladyMzdove() As NakladyMzdoveType
      Get
        Return Me.nakladyMzdoveField
      End Get
      Set
        Me.nakladyMzdoveField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PojisteniSocialniZakonne() As PojisteniSocialniZakonneType
      Get
        ' This member is in AccountTypes, while PojisteniSocialniJine directly below is in
        ' StatementTypes. Similarly named elements must not be given the same namespace by
        ' analogy.
        Return Me.pojisteniSocialniZakonneField
      End Get
      Set
        Me.pojisteniSocialniZakonneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PojisteniSocialniJine() As PojisteniSocialniJineType
      Get
        Return Me.pojisteniSocialniJineField
      End Get
      Set
        Me.pojisteniSocialniJineField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property NakladySocialniZakonne() As NakladySocialniZakonneType
      Get
        Return Me.nakladySocialniZakonneField
      End Get
      Set
        Me.nakladySocialniZakonneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladySocialniJine() As NakladySocialniJineType
      Get
        Return Me.nakladySocialniJineField
      End Get
      Set
        Me.nakladySocialniJineField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property DanSilnicni() As DanSilnicniType
      Get
        Return Me.danSilnicniField
      End Get
      Set
        Me.danSilnicniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property DanNemovitosti() As DanNemovitostiType
      Get
        Return Me.danNemovitostiField
      End Get
      Set
        Me.danNemovitostiField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property DanePoplatkyJine() As DanePoplatkyJineType
      Get
        Return Me.danePoplatkyJineField
      End Get
      Set
        Me.danePoplatkyJineField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PokutyUrokySmluvniTrida5() As PokutyUrokySmluvniTrida5Type
      Get
        Return Me.pokutyUrokySmluvniTrida5Field
      End Get
      Set
        Me.pokutyUrokySmluvniTrida5Field = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PokutyPenaleJine() As PokutyPenaleJineType
      Get
        Return Me.pokutyPenaleJineField
      End Get
      Set
        Me.pokutyPenaleJineField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Dary() As DaryType
      Get
        Return Me.daryField
      End Get
      Set
        Me.daryField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MaterialProdany() As MaterialProdanyType1
      Get
        Return Me.materialProdanyField
      End Get
      Set
        Me.materialProdanyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MankaSkodyTrida5() As MankaSkodyTrida5Type
      Get
        Return Me.mankaSkodyTrida5Field
      End Get
      Set
        Me.mankaSkodyTrida5Field = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property FondyTvorba() As FondyTvorbaType
      Get
        ' Because the accessors only store and return, setting the same property twice keeps just
        ' the latest value. Nothing accumulates across assignments.
        Return Me.fondyTvorbaField
      End Get
      Set
        Me.fondyTvorbaField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Odpisy() As OdpisyType1
      Get
        Return Me.odpisyField
      End Get
      Set
        Me.odpisyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekNehmotnyDlouhodobyProdany() As MajetekNehmotnyDlouhodobyProdanyType
      Get
        Return Me.majetekNehmotnyDlouhodobyProdanyField
      End Get
      Set
        Me.majetekNehmotnyDlouhodobyProdanyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekHmotnyDlouhodobyProdany() As MajetekHmotnyDlouhodobyProdanyType
      Get
        Return Me.majetekHmotnyDlouhodobyProdanyField
      End Get
      Set
        Me.majetekHmotnyDlouhodobyProdanyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PozemkyProdane() As PozemkyProdaneType
      Get
        Return Me.pozemkyProdaneField
      End Get
      Set
        Me.pozemkyProdaneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property RezervyTvorbaZuctovani() As RezervyTvorbaZuctovaniType
      Get
        ' Setting one property never changes another, so members can be filled in any order before
        ' serialization.
        Return Me.rezervyTvorbaZuctovaniField
      End Get
      Set
        Me.rezervyTvorbaZuctovaniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PolozkyOpravneTvorbaZuctovani() As PolozkyOpravneTvorbaZuctovaniType
      Get
        Return Me.polozkyOpravneTvorbaZuctovaniField
      End Get
      Set
        Me.polozkyOpravneTvorbaZuctovaniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyPohledavkyVyrazene() As NakladyPohledavkyVyrazeneType
      Get
        Return Me.nakladyPohledavkyVyrazeneField
      End Get
      Set
        Me.nakladyPohledavkyVyrazeneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyMajetekDlouhodobyDrobny() As NakladyMajetekDlouhodobyDrobnyType
      Get
        Return Me.nakladyMajetekDlouhodobyDrobnyField
      End Get
      Set
        Me.nakladyMajetekDlouhodobyDrobnyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyOstatniCinnost() As NakladyOstatniCinnostType
      Get
        Return Me.nakladyOstatniCinnostField
      End Get
      Set
        Me.nakladyOstatniCinnostField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyFinancniSoucet() As NakladyFinancniSoucetType
      Get
        Return Me.nakladyFinancniSoucetField
      End Get
      Set
        Me.nakladyFinancniSoucetField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PapiryCenneProdane() As PapiryCenneProdaneType
      Get
        Return Me.papiryCenneProdaneField
      End Get
      Set
        Me.papiryCenneProdaneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property Uroky() As UrokyType
      Get
        Return Me.urokyField
      End Get
      Set
        Me.urokyField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZtratyKurzove() As ZtratyKurzoveType
      Get
        ' After deserialization, an absent element and one that was never assigned look the same.
        ' The class cannot tell whether the source omitted the element.
        Return Me.ztratyKurzoveField
      End Get
      Set
        Me.ztratyKurzoveField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyPreceneni() As NakladyPreceneniType
      Get
        Return Me.nakladyPreceneniField
      End Get
      Set
        Me.nakladyPreceneniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyFinancniOstatni() As NakladyFinancniOstatniType
      Get
        Return Me.nakladyFinancniOstatniField
      End Get
      Set
        Me.nakladyFinancniOstatniField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyTransferySoucet() As NakladyTransferySoucetType
      Get
        Return Me.nakladyTransferySoucetField
      End Get
      Set
        Me.nakladyTransferySoucetField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyTransferyInstituceVladniUstredniVybrane() As NakladyTransferyInstituceVladniUstredniVybraneType
      Get
        ' Long property names become equally long element names. XmlSerializer matches them
        ' case-sensitively, so an incoming element that differs only in letter case is treated as
        ' unknown.
        Return Me.nakladyTransferyInstituceVladniUstredniVybraneField
      End Get
      Set
        Me.nakladyTransferyInstituceVladniUstredniVybraneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property NakladyTransferyInstituceVladniUzemniVybrane() As NakladyTransferyInstituceVladniUzemniVybraneType
      Get
        Return Me.nakladyTransferyInstituceVladniUzemniVybraneField
      End Get
      Set
        Me.nakladyTransferyInstituceVladniUzemniVybraneField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property DanPrijemSoucet() As DanPrijemSoucetType
      Get
        Return Me.danPrijemSoucetField
      End Get
      Set
        Me.danPrijemSoucetField = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property DanPrijemTrida5() As DanPrijemTrida5Type
      Get
        Return Me.danPrijemTrida5Field
      End Get
      Set
        Me.danPrijemTrida5Field = value
      End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property DanPrijemOdvodyDodatecne() As DanPrijemOdvodyDodatecneType
      Get
        ' This is the last declared member and therefore the last child element written. A member
        ' appended after it is emitted at the end of the element sequence.
        Return Me.danPrijemOdvodyDodatecneField
      End Get
      Set
        Me.danPrijemOdvodyDodatecneField = value
      End Set
    End Property
  End Class
End Namespace
