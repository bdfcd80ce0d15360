' Maps one XML complex type to a .NET object that XmlSerializer can read and write. It holds fifty
' slots, each a private field paired with a public property that only stores and returns it. The
' class has no logic, no validation and no computed values. Callers fill the properties and pass
' the object to XmlSerializer. Deserialize returns an instance with the properties found in the
' input set and the others left at their type defaults. The attributes on the class and on each
' property fix the XML names and namespaces, so those attributes decide the wire format, not the
' .NET names.
Option Explicit On
Option Strict On
Option Infer Off

#Region "Import"
Imports Syvafen.Fenix.SpolecneKlient.Base
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization

#End Region


Namespace vMon

''' <summary>
''' XmlType gives the serialized type the name PasivaType in the RozvahaSF namespace, so the class
''' name PasivaType2 never appears in XML and renaming the class leaves the output unchanged.
''' Serializable lets runtime formatters store the private fields. DebuggerStepThrough makes the
''' debugger step over these accessors. DesignerCategory "code" keeps Visual Studio from opening the
''' file in a designer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PasivaType", [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaSF:v1")>
Public Class PasivaType2

    ''' <summary>
    ''' Each private field backs exactly one public property below. XmlSerializer ignores these
    ''' fields because they are private. Binary serialization allowed by the Serializable attribute
    ''' stores them by name, though, so renaming a field breaks reading binary data stored before
    ''' the rename.
    ''' </summary>
    Private pasivaSoucetField As PasivaSoucetType

    Private kapitalVlastniSoucetField As KapitalVlastniSoucetType

    Private jednotkaUcetniJmeniSoucetField As JednotkaUcetniJmeniSoucetType

    Private jednotkaUcetniJmeniField As JednotkaUcetniJmeniType

    Private transferyPorizeniMajetekDlouhodobyField As TransferyPorizeniMajetekDlouhodobyType

    ''' <summary>
    ''' The field type carries a numeric suffix, but the property keeps the plain name
    ''' RozdilyKurzove, and only the property name reaches the XML.
    ''' </summary>
    Private rozdilyKurzoveField As RozdilyKurzoveType1

    Private rozdilyOcenovaciPrvotniPouzitiMetodyField As RozdilyOcenovaciPrvotniPouzitiMetodyType

    Private rozdilyOcenovaciJineField As RozdilyOcenovaciJineType

    Private opravyObdobiMinulaField As OpravyObdobiMinulaType1

    Private fondyJednotkaUcetniSoucetField As FondyJednotkaUcetniSoucetType

    Private fondKulturnichASocialnichPotrebField As FondKulturnichASocialnichPotrebType

    Private fondyOstatniField As FondyOstatniType

    Private vysledekHospodareniSoucetField As VysledekHospodareniSoucetType

    Private vysledekHospodareniObdobiBezneField As VysledekHospodareniObdobiBezneType

    Private vysledekHospodareniSchvalovaciRizeniField As VysledekHospodareniSchvalovaciRizeniType

    Private vysledekHospodareniObdobiMinulaField As VysledekHospodareniObdobiMinulaType

    Private zdrojeCiziSoucetField As ZdrojeCiziSoucetType

    Private rezervySoucetField As RezervySoucetType

    Private rezervyField As RezervyType

    Private zavazkyDlouhodobeSoucetField As ZavazkyDlouhodobeSoucetType

    Private uveryDlouhodobeField As UveryDlouhodobeType

    Private vypomociDlouhodobeFinancniPrijateNavratneField As VypomociDlouhodobeFinancniPrijateNavratneType

    Private zalohyPrijateDlouhodobeField As ZalohyPrijateDlouhodobeType

    Private zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField As ZavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciType

    Private zavazkyOstatniDlouhodobeField As ZavazkyOstatniDlouhodobeType

    Private zalohyDlouhodobePrijateTransferyField As ZalohyDlouhodobePrijateTransferyType

    Private zavazkyKratkodobeSoucetField As ZavazkyKratkodobeSoucetType

    Private uveryKratkodobeField As UveryKratkodobeType

    Private pujckyJineKratkodobeField As PujckyJineKratkodobeType

    Private dodavateleField As DodavateleType

    Private zalohyPrijateKratkodobeField As ZalohyPrijateKratkodobeType

    Private vypomociFinancniPrijateNavratneKratkodobeField As VypomociFinancniPrijateNavratneKratkodobeType

    Private zamestnanciField As ZamestnanciType

    Private zavazkyZamestnancumJineField As ZavazkyZamestnancumJineType

    Private zabezpeceniSocialniField As ZabezpeceniSocialniType

    Private pojisteniZdravotniField As PojisteniZdravotniType

    Private sporeniDuchodoveField As SporeniDuchodoveType

    Private danPrijemTrida3Field As DanPrijemTrida3Type

    Private danePrimeJineField As DanePrimeJineType

    ''' <summary>
    ''' The field name starts with a lowercase letter while the property is DPH. The serializer uses
    ''' only the property name, so the element is still written as DPH.
    ''' </summary>
    Private dPHField As DPHType

    Private danePoplatkyJineField As DanePoplatkyJineType

    Private zavazkyOsobyMimoInstituceVladniField As ZavazkyOsobyMimoInstituceVladniType

    Private zavazkyInstituceVladniUstredniVybraneField As ZavazkyInstituceVladniUstredniVybraneType

    Private zavazkyInstituceVladniMistniVybraneField As ZavazkyInstituceVladniMistniVybraneType

    Private zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField As ZavazkyKratkodobeNastrojeSpolufinacovaneZahraniciType

    Private zalohyKratkodobePrijateTransferyField As ZalohyKratkodobePrijateTransferyType

    Private vydajePristiObdobiField As VydajePristiObdobiType

    Private vynosyPristiObdobiField As VynosyPristiObdobiType

    Private uctyDohadnePasivniField As UctyDohadnePasivniType

    ''' <summary>
    ''' Private fields play no part in the XML, so their order and names here matter only to binary
    ''' serialization.
    ''' </summary>
    Private zavazkyKratkodobeOstatniField As ZavazkyKratkodobeOstatniType

    ''' <summary>
    ''' Each XmlElement attribute sets only a namespace, so every element name equals its property
    ''' name. The serializer writes elements in property declaration order, so moving a property
    ''' block moves its element in the output. When a property holds Nothing, no element is written
    ''' for it. When an element is absent on reading, its property stays unset.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PasivaSoucet As PasivaSoucetType
        Get
            ' Returns whatever the setter or the deserializer last stored, and the default of its
            ' type before either has run.
            Return Me.pasivaSoucetField
        End Get
        Set
            ' Stores the argument as given, Nothing included, with no checks, so no property's
            ' value is tied to any other's.
            Me.pasivaSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property KapitalVlastniSoucet As KapitalVlastniSoucetType
        Get
            Return Me.kapitalVlastniSoucetField
        End Get
        Set
            Me.kapitalVlastniSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property JednotkaUcetniJmeniSoucet As JednotkaUcetniJmeniSoucetType
        Get
            Return Me.jednotkaUcetniJmeniSoucetField
        End Get
        Set
            Me.jednotkaUcetniJmeniSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property JednotkaUcetniJmeni As JednotkaUcetniJmeniType
        Get
            Return Me.jednotkaUcetniJmeniField
        End Get
        Set
            Me.jednotkaUcetniJmeniField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property TransferyPorizeniMajetekDlouhodoby As TransferyPorizeniMajetekDlouhodobyType
        Get
            Return Me.transferyPorizeniMajetekDlouhodobyField
        End Get
        Set
            Me.transferyPorizeniMajetekDlouhodobyField = Value
        End Set
    End Property

    ''' <summary>
    ''' The type here is RozdilyKurzoveType1, but the element is still RozdilyKurzove, because a
    ''' reader matches elements by name and namespace, never by .NET type name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RozdilyKurzove As RozdilyKurzoveType1
        Get
            Return Me.rozdilyKurzoveField
        End Get
        Set
            Me.rozdilyKurzoveField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RozdilyOcenovaciPrvotniPouzitiMetody As RozdilyOcenovaciPrvotniPouzitiMetodyType
        Get
            Return Me.rozdilyOcenovaciPrvotniPouzitiMetodyField
        End Get
        Set
            Me.rozdilyOcenovaciPrvotniPouzitiMetodyField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RozdilyOcenovaciJine As RozdilyOcenovaciJineType
        Get
            Return Me.rozdilyOcenovaciJineField
        End Get
        Set
            Me.rozdilyOcenovaciJineField = Value
        End Set
    End Property

    ''' <summary>
    ''' As with RozdilyKurzove, the suffixed type name stays out of the XML, and the element is
    ''' named OpravyObdobiMinula after the property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property OpravyObdobiMinula As OpravyObdobiMinulaType1
        Get
            Return Me.opravyObdobiMinulaField
        End Get
        Set
            Me.opravyObdobiMinulaField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property FondyJednotkaUcetniSoucet As FondyJednotkaUcetniSoucetType
        Get
            Return Me.fondyJednotkaUcetniSoucetField
        End Get
        Set
            Me.fondyJednotkaUcetniSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property FondKulturnichASocialnichPotreb As FondKulturnichASocialnichPotrebType
        Get
            Return Me.fondKulturnichASocialnichPotrebField
        End Get
        Set
            Me.fondKulturnichASocialnichPotrebField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property FondyOstatni As FondyOstatniType
        Get
            Return Me.fondyOstatniField
        End Get
        Set
            Me.fondyOstatniField = Value
        End Set
    End Property

    ''' <summary>
    ''' This property and the three VysledekHospodareni properties after it are separate elements.
    ''' The class derives none of them from another, so the caller must set each one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniSoucet As VysledekHospodareniSoucetType
        Get
            Return Me.vysledekHospodareniSoucetField
        End Get
        Set
            Me.vysledekHospodareniSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniObdobiBezne As VysledekHospodareniObdobiBezneType
        Get
            Return Me.vysledekHospodareniObdobiBezneField
        End Get
        Set
            Me.vysledekHospodareniObdobiBezneField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniSchvalovaciRizeni As VysledekHospodareniSchvalovaciRizeniType
        Get
            Return Me.vysledekHospodareniSchvalovaciRizeniField
        End Get
        Set
            Me.vysledekHospodareniSchvalovaciRizeniField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniObdobiMinula As VysledekHospodareniObdobiMinulaType
        Get
            Return Me.vysledekHospodareniObdobiMinulaField
        End Get
        Set
            Me.vysledekHospodareniObdobiMinulaField = Value
        End Set
    End Property

    ''' <summary>
    ''' Like every property here, this one is optional on reading, since XmlSerializer raises no
    ''' error when its element is missing. Code that uses a deserialized instance must allow for it
    ''' being unset.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZdrojeCiziSoucet As ZdrojeCiziSoucetType
        Get
            Return Me.zdrojeCiziSoucetField
        End Get
        Set
            Me.zdrojeCiziSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RezervySoucet As RezervySoucetType
        Get
            Return Me.rezervySoucetField
        End Get
        Set
            Me.rezervySoucetField = Value
        End Set
    End Property

    ''' <summary>
    ''' Rezervy and RezervySoucet are distinct elements with distinct types. Assigning one leaves
    ''' the other untouched, and either can be written without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property Rezervy As RezervyType
        Get
            Return Me.rezervyField
        End Get
        Set
            Me.rezervyField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyDlouhodobeSoucet As ZavazkyDlouhodobeSoucetType
        Get
            Return Me.zavazkyDlouhodobeSoucetField
        End Get
        Set
            Me.zavazkyDlouhodobeSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property UveryDlouhodobe As UveryDlouhodobeType
        Get
            Return Me.uveryDlouhodobeField
        End Get
        Set
            Me.uveryDlouhodobeField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VypomociDlouhodobeFinancniPrijateNavratne As VypomociDlouhodobeFinancniPrijateNavratneType
        Get
            Return Me.vypomociDlouhodobeFinancniPrijateNavratneField
        End Get
        Set
            Me.vypomociDlouhodobeFinancniPrijateNavratneField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyPrijateDlouhodobe As ZalohyPrijateDlouhodobeType
        Get
            Return Me.zalohyPrijateDlouhodobeField
        End Get
        Set
            Me.zalohyPrijateDlouhodobeField = Value
        End Set
    End Property

    ''' <summary>
    ''' The element name is the whole property name, so shortening this property renames the element
    ''' in every written document unless an ElementName is added to the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyDlouhodobeNastrojeSpolufinancovaniZahranici As ZavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciType
        Get
            Return Me.zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField
        End Get
        Set
            Me.zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyOstatniDlouhodobe As ZavazkyOstatniDlouhodobeType
        Get
            Return Me.zavazkyOstatniDlouhodobeField
        End Get
        Set
            Me.zavazkyOstatniDlouhodobeField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyDlouhodobePrijateTransfery As ZalohyDlouhodobePrijateTransferyType
        Get
            Return Me.zalohyDlouhodobePrijateTransferyField
        End Get
        Set
            Me.zalohyDlouhodobePrijateTransferyField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyKratkodobeSoucet As ZavazkyKratkodobeSoucetType
        Get
            Return Me.zavazkyKratkodobeSoucetField
        End Get
        Set
            Me.zavazkyKratkodobeSoucetField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property UveryKratkodobe As UveryKratkodobeType
        Get
            Return Me.uveryKratkodobeField
        End Get
        Set
            Me.uveryKratkodobeField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PujckyJineKratkodobe As PujckyJineKratkodobeType
        Get
            Return Me.pujckyJineKratkodobeField
        End Get
        Set
            Me.pujckyJineKratkodobeField = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the first of seven properties bound to AccountTypes instead of StatementTypes. An
    ''' element named Dodavatele in StatementTypes would not match this property on reading, and the
    ''' value would stay unset.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property Dodavatele As DodavateleType
        Get
            Return Me.dodavateleField
        End Get
        Set
            Me.dodavateleField = Value
        End Set
    End Property

    ''' <summary>
    ''' The namespace returns to StatementTypes here. The two namespaces alternate through the rest
    ''' of the class, so each attribute must be checked on its own when editing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyPrijateKratkodobe As ZalohyPrijateKratkodobeType
        Get
            Return Me.zalohyPrijateKratkodobeField
        End Get
        Set
            Me.zalohyPrijateKratkodobeField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VypomociFinancniPrijateNavratneKratkodobe As VypomociFinancniPrijateNavratneKratkodobeType
        Get
            Return Me.vypomociFinancniPrijateNavratneKratkodobeField
        End Get
        Set
            Me.vypomociFinancniPrijateNavratneKratkodobeField = Value
        End Set
    End Property

    ''' <summary>
    ''' This one is AccountTypes again, so the Zamestnanci element is written in a different XML
    ''' namespace from its neighbours.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property Zamestnanci As ZamestnanciType
        Get
            Return Me.zamestnanciField
        End Get
        Set
            Me.zamestnanciField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyZamestnancumJine As ZavazkyZamestnancumJineType
        Get
            Return Me.zavazkyZamestnancumJineField
        End Get
        Set
            Me.zavazkyZamestnancumJineField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZabezpeceniSocialni As ZabezpeceniSocialniType
        Get
            Return Me.zabezpeceniSocialniField
        End Get
        Set
            Me.zabezpeceniSocialniField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PojisteniZdravotni As PojisteniZdravotniType
        Get
            Return Me.pojisteniZdravotniField
        End Get
        Set
            Me.pojisteniZdravotniField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property SporeniDuchodove As SporeniDuchodoveType
        Get
            Return Me.sporeniDuchodoveField
        End Get
        Set
            Me.sporeniDuchodoveField = Value
        End Set
    End Property

    ''' <summary>
    ''' The digit belongs to the name and goes into the element name unchanged. This property is
    ''' also bound to AccountTypes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property DanPrijemTrida3 As DanPrijemTrida3Type
        Get
            Return Me.danPrijemTrida3Field
        End Get
        Set
            Me.danPrijemTrida3Field = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanePrimeJine As DanePrimeJineType
        Get
            Return Me.danePrimeJineField
        End Get
        Set
            Me.danePrimeJineField = Value
        End Set
    End Property

    ''' <summary>
    ''' This one is in AccountTypes. XML names are case sensitive, so only an element spelled
    ''' exactly DPH binds here, and Dph or dPH would not.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property DPH As DPHType
        Get
            Return Me.dPHField
        End Get
        Set
            Me.dPHField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanePoplatkyJine As DanePoplatkyJineType
        Get
            Return Me.danePoplatkyJineField
        End Get
        Set
            Me.danePoplatkyJineField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyOsobyMimoInstituceVladni As ZavazkyOsobyMimoInstituceVladniType
        Get
            Return Me.zavazkyOsobyMimoInstituceVladniField
        End Get
        Set
            Me.zavazkyOsobyMimoInstituceVladniField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyInstituceVladniUstredniVybrane As ZavazkyInstituceVladniUstredniVybraneType
        Get
            Return Me.zavazkyInstituceVladniUstredniVybraneField
        End Get
        Set
            Me.zavazkyInstituceVladniUstredniVybraneField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyInstituceVladniMistniVybrane As ZavazkyInstituceVladniMistniVybraneType
        Get
            Return Me.zavazkyInstituceVladniMistniVybraneField
        End Get
        Set
            Me.zavazkyInstituceVladniMistniVybraneField = Value
        End Set
    End Property

    ''' <summary>
    ''' Element names follow property names letter for letter, so this element is written exactly as
    ''' ZavazkyKratkodobeNastrojeSpolufinacovaneZahranici, spelled as it stands here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyKratkodobeNastrojeSpolufinacovaneZahranici As ZavazkyKratkodobeNastrojeSpolufinacovaneZahraniciType
        Get
            Return Me.zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField
        End Get
        Set
            Me.zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyKratkodobePrijateTransfery As ZalohyKratkodobePrijateTransferyType
        Get
            Return Me.zalohyKratkodobePrijateTransferyField
        End Get
        Set
            Me.zalohyKratkodobePrijateTransferyField = Value
        End Set
    End Property

    ''' <summary>
    ''' VydajePristiObdobi, VynosyPristiObdobi and UctyDohadnePasivni form a run of three
    ''' AccountTypes elements written one after another.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property VydajePristiObdobi As VydajePristiObdobiType
        Get
            Return Me.vydajePristiObdobiField
        End Get
        Set
            Me.vydajePristiObdobiField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property VynosyPristiObdobi As VynosyPristiObdobiType
        Get
            Return Me.vynosyPristiObdobiField
        End Get
        Set
            Me.vynosyPristiObdobiField = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property UctyDohadnePasivni As UctyDohadnePasivniType
        Get
            Return Me.uctyDohadnePasivniField
        End Get
        Set
            Me.uctyDohadnePasivniField = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the last element written. A property added after it would be written after this one,
    ''' and without its own XmlElement attribute it would fall into the RozvahaSF namespace taken
    ''' from XmlType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyKratkodobeOstatni As ZavazkyKratkodobeOstatniType
        Get
            Return Me.zavazkyKratkodobeOstatniField
        End Get
        Set
            Me.zavazkyKratkodobeOstatniField = Value
        End Set
    End Property

End Class

End Namespace
