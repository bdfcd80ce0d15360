' Maps the NakladyType complex type of the urn:cz:isvs:micr:schemas:VykazZiskuAztratUSC:v1
' namespace onto a .NET class so XmlSerializer can read and write it. Each of the 48 private
' fields backs one public read-write property. Each property becomes one child element whose local
' name is the property name and whose namespace comes from its XmlElement attribute, either
' StatementTypes:v1 or AccountTypes:v1. No property reads or updates another, so the fields are
' the only state and no call order is required; the serializer creates the object through the
' empty constructor and then assigns properties as it meets matching elements. Option Strict Off
' allows implicit narrowing conversions and late binding, though the shown members use neither.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace vMon
    ''' <summary>
    ''' The serializer knows this class by the XmlType name NakladyType in the VykazZiskuAztratUSC
    ''' namespace, not by the CLR name NakladyType3. The class can therefore be renamed without
    ''' changing the XML, but editing TypeName or Namespace changes which schema type it maps to.
    ''' Serializable opts the private fields into runtime serialization, DebuggerStepThrough makes
    ''' the debugger step over these accessors, and DesignerCategory("code") keeps Visual Studio
    ''' from opening the file in a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute(TypeName:="NakladyType", [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratUSC:v1")> _
   Public Class NakladyType3

#Region "Empty constructor"
        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create instances while
        ''' reading; declaring it explicitly keeps that ability even if a constructor with
        ''' parameters is added later. It sets nothing, so a fresh instance has every field at its
        ''' default, which for reference types is Nothing and produces an element with no children
        ''' when written.
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "Fields"
        ''' <summary>
        ''' Backing store for the property of the same name; each field is private and touched only
        ''' by its own accessor pair. XmlSerializer works through the properties, while runtime
        ''' serialization enabled by the Serializable attribute works on these fields directly. The
        ''' Field suffix keeps each name distinct from its property, which matters because VB names
        ''' are case-insensitive.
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
        ''' <summary>
        ''' The field type carries a trailing 1 while the property and element are still named
        ''' MaterialProdany; the element name is taken from the property, not from the type.
        ''' </summary>
        Private materialProdanyField As MaterialProdanyType1
        Private mankaSkodyTrida5Field As MankaSkodyTrida5Type
        Private fondyTvorbaField As FondyTvorbaType
        ''' <summary>
        ''' Same split as the field above: OdpisyType1 is the .NET type, while Odpisy is the element
        ''' name.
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
        Private nakladyTransferyInstituceVladniUzemniVybraneField As NakladyTransferyInstituceVladniUzemniVybraneType
        Private danPrijemSoucetField As DanPrijemSoucetType
        Private danPrijemTrida5Field As DanPrijemTrida5Type
        Private danPrijemOdvodyDodatecneField As DanPrijemOdvodyDodatecneType
#End Region

#Region "Properties"
        ''' <summary>
        ''' The XmlElement attribute gives only a namespace, so the property name doubles as the
        ''' element's local name; renaming NakladySoucet would rename the element and stop existing
        ''' documents from filling it. Elements are matched by both local name and namespace, and
        ''' when the property is Nothing during writing, no element is emitted for it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property NakladySoucet() As NakladySoucetType
            Get
                ' Returns the stored object itself, so if the type is a class, changes a caller
                ' makes to the returned value show up in this instance and in its next
                ' serialization.
                Return Me.nakladySoucetField
            End Get
            Set(ByVal value As NakladySoucetType)
                ' Accepts any value, including Nothing, with no validation or change notification.
                ' During reading, the serializer calls this setter once it has built the matching
                ' child object; a missing element leaves the field untouched.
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
        ''' First switch to the AccountTypes namespace: EnergieSpotreba must appear as an element in
        ''' urn:cz:isvs:micr:schemas:AccountTypes:v1. For example, an input element named
        ''' EnergieSpotreba but qualified with StatementTypes:v1 does not match. The serializer
        ''' treats it as unknown, raises its UnknownElement event and leaves this property Nothing
        ''' without throwing.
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

        ''' <summary>
        ''' Namespaces alternate between neighbouring properties. When adding or moving a property,
        ''' take the namespace from the schema for that element rather than copying the line above;
        ''' here it is AccountTypes again.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")> _
        Public Property NeskladovatelneDodavky() As NeskladovatelneDodavkyType
            Get
                Return Me.neskladovatelneDodavkyField
            End Get
            Set(ByVal value As NeskladovatelneDodavkyType)
                Me.neskladovatelneDodavkyField = value
            End Set
        End Property

        ''' <summary>
        ''' Back to StatementTypes, which ZboziProdane and the properties after it keep through
        ''' Cestovne.
        ''' </summary>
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
        ''' Reprezentace sits in AccountTypes between StatementTypes neighbours; changing its
        ''' namespace to match theirs would make existing documents leave it Nothing.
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

        ''' <summary>
        ''' NakladyMzdove, PojisteniSocialniZakonne and NakladySocialniZakonne use AccountTypes,
        ''' while PojisteniSocialniJine and NakladySocialniJine between them use StatementTypes. The
        ''' split follows neither declaration order nor the alphabet, so each attribute has to be
        ''' kept exactly as written.
        ''' </summary>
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

        ''' <summary>
        ''' DanSilnicni and DanNemovitosti both live in AccountTypes, while the DanePoplatkyJine
        ''' element that follows uses StatementTypes.
        ''' </summary>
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

        ''' <summary>
        ''' PokutyUrokySmluvniTrida5 uses AccountTypes while the following PokutyPenaleJine uses
        ''' StatementTypes; the digit is part of the element name and must stay in the property
        ''' name.
        ''' </summary>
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
        ''' Exposes the field typed MaterialProdanyType1. Because Option Strict is Off, assigning an
        ''' Object-typed value compiles and is cast at run time, which throws InvalidCastException
        ''' if the value is not a MaterialProdanyType1.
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
        ''' Odpisy is the last property mapped to AccountTypes; every property declared after it
        ''' uses StatementTypes.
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
        ''' NakladyFinancniSoucet is stored and written exactly as assigned. Nothing here computes
        ''' it from PapiryCenneProdane, Uroky or the other properties after it, or checks them
        ''' against it, so any agreement between such values is up to the code that fills the
        ''' object.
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
        ''' No accessor in the class takes a lock. If one thread sets properties while another
        ''' serializes an instance shared between them, the caller must synchronise access.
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
        Public Property NakladyTransferyInstituceVladniUzemniVybrane() As NakladyTransferyInstituceVladniUzemniVybraneType
            Get
                Return Me.nakladyTransferyInstituceVladniUzemniVybraneField
            End Get
            Set(ByVal value As NakladyTransferyInstituceVladniUzemniVybraneType)
                Me.nakladyTransferyInstituceVladniUzemniVybraneField = value
            End Set
        End Property

        ''' <summary>
        ''' When a document being read has no DanPrijemSoucet element, this property stays Nothing,
        ''' as does any other absent element's property. Callers reading a deserialized instance
        ''' need to check for Nothing before using its members.
        ''' </summary>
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
        ''' Declared last, so the serializer writes DanPrijemOdvodyDodatecne after all the others:
        ''' no XmlElement attribute here sets Order, and elements are emitted in declaration order.
        ''' Inserting or moving a property changes the element sequence that a schema-validating
        ''' reader sees.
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
#End Region
    End Class
End Namespace
