' Maps one XML complex type, PasivaType in the RozvahaUSC namespace, onto a plain VB class so that
' XmlSerializer can read and write it. The class holds no logic: every member is an auto-property
' whose value is another type. The serializer walks these properties and writes each one that is
' not Nothing as a child element named after the property. The element namespaces are set per
' property, most pointing at StatementTypes and some at AccountTypes, so one PasivaType element
' mixes children from more than one namespace. Callers fill the properties and pass the object to
' XmlSerializer, and deserialization fills them back the same way.
Imports System.Xml.Serialization

Namespace vMon
''' <summary>
''' Serializable allows runtime serialization besides XML. DebuggerStepThrough makes the debugger
''' step over the property accessors, and the code designer category keeps the class out of a visual
''' designer surface. The XmlType attribute gives the XML its name and namespace: the type is
''' PasivaType whatever the VB class is called, so renaming the class does not change the output,
''' but editing TypeName or Namespace does.
''' </summary>
<System.Serializable>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.34234")>
<System.Diagnostics.DebuggerStepThrough>
<System.ComponentModel.DesignerCategory("code")>
<XmlType(TypeName:="PasivaType", Namespace:="urn:cz:isvs:micr:schemas:RozvahaUSC:v1")>
Public Class PasivaType3

#Region "vMon"
    ''' <summary>
    ''' An XmlElement without ElementName uses the property name as the element name, so renaming a
    ''' property changes the XML tag and stops existing documents from binding to it; here the
    ''' attribute only fixes the namespace. When the property is Nothing, no element is written, and
    ''' a document that lacks the element leaves the property at Nothing after reading.
    ''' </summary>
    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PasivaSoucet As PasivaSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property KapitalVlastniSoucet As KapitalVlastniSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property JednotkaUcetniJmeniSoucet As JednotkaUcetniJmeniSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property JednotkaUcetniJmeni As JednotkaUcetniJmeniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property TransferyPorizeniMajetekDlouhodoby As TransferyPorizeniMajetekDlouhodobyType

    ''' <summary>
    ''' The suffix in RozdilyKurzoveType1 exists only in the VB type name; the element is still
    ''' written as RozdilyKurzove because the name comes from the property.
    ''' </summary>
    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RozdilyKurzove As RozdilyKurzoveType1

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RozdilyOcenovaciPrvotniPouzitiMetody As RozdilyOcenovaciPrvotniPouzitiMetodyType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RozdilyOcenovaciJine As RozdilyOcenovaciJineType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property OpravyObdobiMinula As OpravyObdobiMinulaType1

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property FondyJednotkaUcetniSoucet As FondyJednotkaUcetniSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property FondyOstatni As FondyOstatniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniSoucet As VysledekHospodareniSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniObdobiBezne As VysledekHospodareniObdobiBezneType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniSchvalovaciRizeni As VysledekHospodareniSchvalovaciRizeniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VysledekHospodareniObdobiMinula As VysledekHospodareniObdobiMinulaType

    ''' <summary>
    ''' XmlSerializer emits elements in the order the properties are declared here, so moving a
    ''' property, for instance putting this one before the preceding group, changes where its
    ''' element lands in the document.
    ''' </summary>
    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZdrojeCiziSoucet As ZdrojeCiziSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property RezervySoucet As RezervySoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property Rezervy As RezervyType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyDlouhodobeSoucet As ZavazkyDlouhodobeSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property UveryDlouhodobe As UveryDlouhodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VypomociDlouhodobeFinancniPrijateNavratne As VypomociDlouhodobeFinancniPrijateNavratneType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyDlouhodobeDluhopisyVydane As ZavazkyDlouhodobeDluhopisyVydaneType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyPrijateDlouhodobe As ZalohyPrijateDlouhodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyDlouhodobeRuceni As ZavazkyDlouhodobeRuceniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property SmenkyDlouhodobe As SmenkyDlouhodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyDlouhodobeNastrojeSpolufinancovaniZahranici As ZavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyOstatniDlouhodobe As ZavazkyOstatniDlouhodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyDlouhodobePrijateTransfery As ZalohyDlouhodobePrijateTransferyType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyKratkodobeSoucet As ZavazkyKratkodobeSoucetType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property UveryKratkodobe As UveryKratkodobeType

    ''' <summary>
    ''' From here the namespaces alternate: this property, Dodavatele, SmenkyUhrada, Zamestnanci and
    ''' several later ones are qualified with AccountTypes, while their neighbours use
    ''' StatementTypes. The next property, ZavazkyKratkodobeDluhopisyVydane, has no XmlElement
    ''' attribute at all. Its element takes its name from the property rather than from its type
    ''' DluhopisyEmitovaneKratkodobeType. Its namespace is not set here and is left to the
    ''' serializer's default for members of this type.
    ''' </summary>
    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property DluhopisyEskontovaneKratkodobe As DluhopisyEskontovaneKratkodobeType

    Public Property ZavazkyKratkodobeDluhopisyVydane As DluhopisyEmitovaneKratkodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PujckyJineKratkodobe As PujckyJineKratkodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property Dodavatele As DodavateleType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property SmenkyUhrada As SmenkyUhradaType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyPrijateKratkodobe As ZalohyPrijateKratkodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property KauceDelenaSpravaZavazky As KauceDelenaSpravaZavazkyType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property VypomociFinancniPrijateNavratneKratkodobe As VypomociFinancniPrijateNavratneKratkodobeType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property Zamestnanci As ZamestnanciType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyZamestnancumJine As ZavazkyZamestnancumJineType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZabezpeceniSocialni As ZabezpeceniSocialniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property PojisteniZdravotni As PojisteniZdravotniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property SporeniDuchodove As SporeniDuchodoveType

    ''' <summary>
    ''' DanPrijemTrida3 is matched only in the AccountTypes namespace; an element with the same name
    ''' under StatementTypes would not bind to this property, which would then stay Nothing.
    ''' </summary>
    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property DanPrijemTrida3 As DanPrijemTrida3Type

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanePrimeJine As DanePrimeJineType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property DPH As DPHType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DanePoplatkyJine As DanePoplatkyJineType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyOsobyMimoInstituceVladni As ZavazkyOsobyMimoInstituceVladniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyInstituceVladniUstredniVybrane As ZavazkyInstituceVladniUstredniVybraneType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyInstituceVladniMistniVybrane As ZavazkyInstituceVladniMistniVybraneType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyKratkodobeRuceni As ZavazkyKratkodobeRuceniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property OperaceOpceTerminove As OperaceOpceTerminoveType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyZajisteniFinancni As ZavazkyZajisteniFinancniType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property ZavazkyPapiryCenne As ZavazkyPapiryCenneType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyKratkodobeNastrojeSpolufinacovaneZahranici As ZavazkyKratkodobeNastrojeSpolufinacovaneZahraniciType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZalohyKratkodobePrijateTransfery As ZalohyKratkodobePrijateTransferyType

    ''' <summary>
    ''' VydajePristiObdobi, VynosyPristiObdobi and UctyDohadnePasivni are all AccountTypes elements;
    ''' only the final member goes back to StatementTypes.
    ''' </summary>
    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property VydajePristiObdobi As VydajePristiObdobiType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property VynosyPristiObdobi As VynosyPristiObdobiType

    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
    Public Property UctyDohadnePasivni As UctyDohadnePasivniType

    ''' <summary>
    ''' This is the last child in the sequence, so any property added after it will be written after
    ''' this element.
    ''' </summary>
    <XmlElement(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property ZavazkyKratkodobeOstatni As ZavazkyKratkodobeOstatniType
#End Region

End Class

End Namespace
