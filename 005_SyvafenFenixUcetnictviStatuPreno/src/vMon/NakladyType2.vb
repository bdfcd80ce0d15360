' Holds one set of values as a flat group of typed child elements that XmlSerializer maps to and
' from the XML type NakladyType in the VykazZiskuAztratSF schema namespace. Each private field
' backs one public read/write property, and that property's XmlElement attribute decides whether
' its child element is written in the StatementTypes or the AccountTypes namespace. No member
' computes, checks or links values: data enters only through the setters or through
' deserialization and leaves only through the getters or serialization. Calls may come in any
' order, and the only state is each instance's own fields.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.vMon


Namespace vMon



    ''' <summary>
    ''' The CLR name NakladyType2 and the XML type name differ, so XML documents only ever see
    ''' NakladyType in the VykazZiskuAztratSF namespace. The class can be renamed freely, but
    ''' changing TypeName or Namespace breaks matching against documents and schemas built for this
    ''' type. No constructor is declared, so Visual Basic supplies the public parameterless one that
    ''' XmlSerializer needs to create instances while reading. SerializableAttribute also lets
    ''' runtime serializers copy the private fields directly, and DebuggerStepThrough makes the
    ''' debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="NakladyType", [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratSF:v1")> _
    Public Class NakladyType2


        ''' <summary>
        ''' Each field is the only storage for one property and starts as Nothing (or the type's
        ''' default). No code in the class reads one field to set another, so a total field such as
        ''' this one is never recomputed from the detail fields. Whatever total the caller stores is
        ''' written out unchanged.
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

        Private nakladyFinancniSoucetField As NakladyFinancniSoucetType

        Private papiryCenneProdaneField As PapiryCenneProdaneType

        Private urokyField As UrokyType

        Private ztratyKurzoveField As ZtratyKurzoveType

        Private nakladyPreceneniField As NakladyPreceneniType

        Private nakladyFinancniOstatniField As NakladyFinancniOstatniType

        Private nakladyTransferySoucetField As NakladyTransferySoucetType

        Private nakladyTransferyInstituceVladniUstredniVybraneField As NakladyTransferyInstituceVladniUstredniVybraneType

        Private danPrijemSoucetField As DanPrijemSoucetType

        Private danPrijemTrida5Field As DanPrijemTrida5Type

        Private danPrijemOdvodyDodatecneField As DanPrijemOdvodyDodatecneType

        ''' <summary>
        ''' Every property follows this pattern. The property name becomes the element's local name,
        ''' and the attribute's Namespace becomes the element's namespace, overriding the
        ''' VykazZiskuAztratSF namespace of the enclosing type. This element is therefore
        ''' NakladySoucet in StatementTypes. Renaming the property or changing its namespace changes
        ''' the XML that is written and stops existing documents from filling it on read, because
        ''' the serializer ignores elements it cannot match.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladySoucet() As NakladySoucetType
            Get
                ' The getter hands back the stored field as it is. Before any set or
                ' deserialization, this is the field's initial Nothing or default value, so
                ' callers must handle an empty result.
                Return Me.nakladySoucetField
            End Get
            Set(ByVal value As NakladySoucetType)
                ' The setter accepts any value, including Nothing, without checks, and the getter
                ' returns exactly that value until the next set.
                Me.nakladySoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyCinnostSoucet() As NakladyCinnostSoucetType
            Get
                Return Me.nakladyCinnostSoucetField
            End Get
            Set(ByVal value As NakladyCinnostSoucetType)
                Me.nakladyCinnostSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property MaterialSpotreba() As MaterialSpotrebaType
            Get
                Return Me.materialSpotrebaField
            End Get
            Set(ByVal value As MaterialSpotrebaType)
                Me.materialSpotrebaField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the first member in the AccountTypes namespace. Properties in this class switch
        ''' between StatementTypes and AccountTypes one by one, for example MaterialSpotreba is in
        ''' StatementTypes while EnergieSpotreba is in AccountTypes. Each attribute must match the
        ''' target schema for its own element. Copying a neighbouring property's attribute when
        ''' adding a member can silently put the element in the wrong namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property EnergieSpotreba() As EnergieSpotrebaType
            Get
                Return Me.energieSpotrebaField
            End Get
            Set(ByVal value As EnergieSpotrebaType)
                Me.energieSpotrebaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property NeskladovatelneDodavky() As NeskladovatelneDodavkyType
            Get
                Return Me.neskladovatelneDodavkyField
            End Get
            Set(ByVal value As NeskladovatelneDodavkyType)
                Me.neskladovatelneDodavkyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property ZboziProdane() As ZboziProdaneType
            Get
                Return Me.zboziProdaneField
            End Get
            Set(ByVal value As ZboziProdaneType)
                Me.zboziProdaneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property AktivaceMajetekDlouhodoby() As AktivaceMajetekDlouhodobyType
            Get
                Return Me.aktivaceMajetekDlouhodobyField
            End Get
            Set(ByVal value As AktivaceMajetekDlouhodobyType)
                Me.aktivaceMajetekDlouhodobyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property AktivaceMajetekObezny() As AktivaceMajetekObeznyType
            Get
                Return Me.aktivaceMajetekObeznyField
            End Get
            Set(ByVal value As AktivaceMajetekObeznyType)
                Me.aktivaceMajetekObeznyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property ZmenaStavuZasobVyrobaVlastni() As ZmenaStavuZasobVyrobaVlastniType
            Get
                Return Me.zmenaStavuZasobVyrobaVlastniField
            End Get
            Set(ByVal value As ZmenaStavuZasobVyrobaVlastniType)
                Me.zmenaStavuZasobVyrobaVlastniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property OpravyUdrzovani() As OpravyUdrzovaniType
            Get
                Return Me.opravyUdrzovaniField
            End Get
            Set(ByVal value As OpravyUdrzovaniType)
                Me.opravyUdrzovaniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property Cestovne() As CestovneType
            Get
                Return Me.cestovneField
            End Get
            Set(ByVal value As CestovneType)
                Me.cestovneField = value
            End Set
        End Property

        ''' <summary>
        ''' Reprezentace is bound to the AccountTypes namespace even though the properties on either
        ''' side use StatementTypes. This is why each attribute has to be read separately rather
        ''' than assumed from its position.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property Reprezentace() As ReprezentaceType
            Get
                Return Me.reprezentaceField
            End Get
            Set(ByVal value As ReprezentaceType)
                Me.reprezentaceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property AktivaceSluzbyVnitroorganizacni() As AktivaceSluzbyVnitroorganizacniType
            Get
                Return Me.aktivaceSluzbyVnitroorganizacniField
            End Get
            Set(ByVal value As AktivaceSluzbyVnitroorganizacniType)
                Me.aktivaceSluzbyVnitroorganizacniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property SluzbyOstatni() As SluzbyOstatniType
            Get
                Return Me.sluzbyOstatniField
            End Get
            Set(ByVal value As SluzbyOstatniType)
                Me.sluzbyOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property NakladyMzdove() As NakladyMzdoveType
            Get
                Return Me.nakladyMzdoveField
            End Get
            Set(ByVal value As NakladyMzdoveType)
                Me.nakladyMzdoveField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property PojisteniSocialniZakonne() As PojisteniSocialniZakonneType
            Get
                Return Me.pojisteniSocialniZakonneField
            End Get
            Set(ByVal value As PojisteniSocialniZakonneType)
                Me.pojisteniSocialniZakonneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property PojisteniSocialniJine() As PojisteniSocialniJineType
            Get
                Return Me.pojisteniSocialniJineField
            End Get
            Set(ByVal value As PojisteniSocialniJineType)
                Me.pojisteniSocialniJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property NakladySocialniZakonne() As NakladySocialniZakonneType
            Get
                Return Me.nakladySocialniZakonneField
            End Get
            Set(ByVal value As NakladySocialniZakonneType)
                Me.nakladySocialniZakonneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladySocialniJine() As NakladySocialniJineType
            Get
                Return Me.nakladySocialniJineField
            End Get
            Set(ByVal value As NakladySocialniJineType)
                Me.nakladySocialniJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property DanSilnicni() As DanSilnicniType
            Get
                Return Me.danSilnicniField
            End Get
            Set(ByVal value As DanSilnicniType)
                Me.danSilnicniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property DanNemovitosti() As DanNemovitostiType
            Get
                Return Me.danNemovitostiField
            End Get
            Set(ByVal value As DanNemovitostiType)
                Me.danNemovitostiField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property DanePoplatkyJine() As DanePoplatkyJineType
            Get
                Return Me.danePoplatkyJineField
            End Get
            Set(ByVal value As DanePoplatkyJineType)
                Me.danePoplatkyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property PokutyUrokySmluvniTrida5() As PokutyUrokySmluvniTrida5Type
            Get
                Return Me.pokutyUrokySmluvniTrida5Field
            End Get
            Set(ByVal value As PokutyUrokySmluvniTrida5Type)
                Me.pokutyUrokySmluvniTrida5Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property PokutyPenaleJine() As PokutyPenaleJineType
            Get
                Return Me.pokutyPenaleJineField
            End Get
            Set(ByVal value As PokutyPenaleJineType)
                Me.pokutyPenaleJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property Dary() As DaryType
            Get
                Return Me.daryField
            End Get
            Set(ByVal value As DaryType)
                Me.daryField = value
            End Set
        End Property

        ''' <summary>
        ''' The element is named MaterialProdany in AccountTypes whatever its CLR type is called.
        ''' The CLR type MaterialProdanyType1 decides only how the element's inner content is
        ''' mapped. Swapping it for another type with a similar name changes that inner content, not
        ''' the element's name or namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property MaterialProdany() As MaterialProdanyType1
            Get
                Return Me.materialProdanyField
            End Get
            Set(ByVal value As MaterialProdanyType1)
                Me.materialProdanyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property MankaSkodyTrida5() As MankaSkodyTrida5Type
            Get
                Return Me.mankaSkodyTrida5Field
            End Get
            Set(ByVal value As MankaSkodyTrida5Type)
                Me.mankaSkodyTrida5Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property FondyTvorba() As FondyTvorbaType
            Get
                Return Me.fondyTvorbaField
            End Get
            Set(ByVal value As FondyTvorbaType)
                Me.fondyTvorbaField = value
            End Set
        End Property

        ''' <summary>
        ''' This works like MaterialProdany: the element is named Odpisy in AccountTypes, and its
        ''' inner structure comes from the CLR type OdpisyType1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property Odpisy() As OdpisyType1
            Get
                Return Me.odpisyField
            End Get
            Set(ByVal value As OdpisyType1)
                Me.odpisyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property MajetekNehmotnyDlouhodobyProdany() As MajetekNehmotnyDlouhodobyProdanyType
            Get
                Return Me.majetekNehmotnyDlouhodobyProdanyField
            End Get
            Set(ByVal value As MajetekNehmotnyDlouhodobyProdanyType)
                Me.majetekNehmotnyDlouhodobyProdanyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property MajetekHmotnyDlouhodobyProdany() As MajetekHmotnyDlouhodobyProdanyType
            Get
                Return Me.majetekHmotnyDlouhodobyProdanyField
            End Get
            Set(ByVal value As MajetekHmotnyDlouhodobyProdanyType)
                Me.majetekHmotnyDlouhodobyProdanyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property PozemkyProdane() As PozemkyProdaneType
            Get
                Return Me.pozemkyProdaneField
            End Get
            Set(ByVal value As PozemkyProdaneType)
                Me.pozemkyProdaneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property RezervyTvorbaZuctovani() As RezervyTvorbaZuctovaniType
            Get
                Return Me.rezervyTvorbaZuctovaniField
            End Get
            Set(ByVal value As RezervyTvorbaZuctovaniType)
                Me.rezervyTvorbaZuctovaniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property PolozkyOpravneTvorbaZuctovani() As PolozkyOpravneTvorbaZuctovaniType
            Get
                Return Me.polozkyOpravneTvorbaZuctovaniField
            End Get
            Set(ByVal value As PolozkyOpravneTvorbaZuctovaniType)
                Me.polozkyOpravneTvorbaZuctovaniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyPohledavkyVyrazene() As NakladyPohledavkyVyrazeneType
            Get
                Return Me.nakladyPohledavkyVyrazeneField
            End Get
            Set(ByVal value As NakladyPohledavkyVyrazeneType)
                Me.nakladyPohledavkyVyrazeneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyMajetekDlouhodobyDrobny() As NakladyMajetekDlouhodobyDrobnyType
            Get
                Return Me.nakladyMajetekDlouhodobyDrobnyField
            End Get
            Set(ByVal value As NakladyMajetekDlouhodobyDrobnyType)
                Me.nakladyMajetekDlouhodobyDrobnyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyOstatniCinnost() As NakladyOstatniCinnostType
            Get
                Return Me.nakladyOstatniCinnostField
            End Get
            Set(ByVal value As NakladyOstatniCinnostType)
                Me.nakladyOstatniCinnostField = value
            End Set
        End Property

        ''' <summary>
        ''' Elements are written in the order the properties are declared. Suppose only
        ''' NakladySoucet and this property are set, and every other property is left Nothing.
        ''' XmlSerializer then leaves out the Nothing members and writes just two children, first
        ''' NakladySoucet and then NakladyFinancniSoucet, both in StatementTypes. Moving a property
        ''' declaration changes where its element appears in the output, which matters to a reader
        ''' that enforces sequence order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyFinancniSoucet() As NakladyFinancniSoucetType
            Get
                Return Me.nakladyFinancniSoucetField
            End Get
            Set(ByVal value As NakladyFinancniSoucetType)
                Me.nakladyFinancniSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property PapiryCenneProdane() As PapiryCenneProdaneType
            Get
                Return Me.papiryCenneProdaneField
            End Get
            Set(ByVal value As PapiryCenneProdaneType)
                Me.papiryCenneProdaneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property Uroky() As UrokyType
            Get
                Return Me.urokyField
            End Get
            Set(ByVal value As UrokyType)
                Me.urokyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property ZtratyKurzove() As ZtratyKurzoveType
            Get
                Return Me.ztratyKurzoveField
            End Get
            Set(ByVal value As ZtratyKurzoveType)
                Me.ztratyKurzoveField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyPreceneni() As NakladyPreceneniType
            Get
                Return Me.nakladyPreceneniField
            End Get
            Set(ByVal value As NakladyPreceneniType)
                Me.nakladyPreceneniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyFinancniOstatni() As NakladyFinancniOstatniType
            Get
                Return Me.nakladyFinancniOstatniField
            End Get
            Set(ByVal value As NakladyFinancniOstatniType)
                Me.nakladyFinancniOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other total properties, this one is stored and serialized on its own. Nothing
        ''' here checks it against NakladyTransferyInstituceVladniUstredniVybrane or any other
        ''' detail element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyTransferySoucet() As NakladyTransferySoucetType
            Get
                Return Me.nakladyTransferySoucetField
            End Get
            Set(ByVal value As NakladyTransferySoucetType)
                Me.nakladyTransferySoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladyTransferyInstituceVladniUstredniVybrane() As NakladyTransferyInstituceVladniUstredniVybraneType
            Get
                Return Me.nakladyTransferyInstituceVladniUstredniVybraneField
            End Get
            Set(ByVal value As NakladyTransferyInstituceVladniUstredniVybraneType)
                Me.nakladyTransferyInstituceVladniUstredniVybraneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property DanPrijemSoucet() As DanPrijemSoucetType
            Get
                Return Me.danPrijemSoucetField
            End Get
            Set(ByVal value As DanPrijemSoucetType)
                Me.danPrijemSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property DanPrijemTrida5() As DanPrijemTrida5Type
            Get
                Return Me.danPrijemTrida5Field
            End Get
            Set(ByVal value As DanPrijemTrida5Type)
                Me.danPrijemTrida5Field = value
            End Set
        End Property

        ''' <summary>
        ''' Being declared last, this element is written after all the others whenever it is set.
        ''' Any new property placed below it would be serialized after it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property DanPrijemOdvodyDodatecne() As DanPrijemOdvodyDodatecneType
            Get
                Return Me.danPrijemOdvodyDodatecneField
            End Get
            Set(ByVal value As DanPrijemOdvodyDodatecneType)
                Me.danPrijemOdvodyDodatecneField = value
            End Set
        End Property
    End Class


End Namespace
