' Holds one value per line item of an XML document for XmlSerializer: 101 private fields, each
' exposed through a public read/write property whose getter returns the field and whose setter
' stores the given value without checks. The class maps to the RozvahaOSS XML type namespace, but
' every property names its own element namespace, either StatementTypes or AccountTypes, and each
' element takes its property's name. Values come in only through setters, from calling code or
' from XmlSerializer while reading, and go out through getters when a document is written. No
' member reads or changes another, so no call order is required and no totals are computed.
' Because Option Strict is Off, an assignment needing a narrowing conversion compiles and can fail
' only at run time.
Option Strict Off
Option Explicit On

Imports System

Namespace vMon

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:RozvahaOSS:v1")>  _
Partial Public Class AktivaType
    
    ''' <summary>
    ''' Backs AktivaSoucet, written as an element in the StatementTypes namespace; it is stored on
    ''' its own, so nothing here keeps it consistent with any other field.
    ''' </summary>
    Private aktivaSoucetField As AktivaSoucetType
    
    ''' <summary>
    ''' Backs AktivaStalaSoucet, a StatementTypes element; like every field here it changes only
    ''' through its own property setter.
    ''' </summary>
    Private aktivaStalaSoucetField As AktivaStalaSoucetType
    
    ''' <summary>
    ''' Backs MajetekNehmotnySoucet (StatementTypes); no code here derives it from the fields
    ''' declared after it, so any agreement between them is up to whoever fills them.
    ''' </summary>
    Private majetekNehmotnySoucetField As MajetekNehmotnySoucetType
    
    ''' <summary>
    ''' Backs VyzkumVyvoj, serialized in the StatementTypes namespace.
    ''' </summary>
    Private vyzkumVyvojField As VyzkumVyvojType
    
    ''' <summary>
    ''' Backs Software, the first field in declaration order whose element is placed in the
    ''' AccountTypes namespace instead of StatementTypes.
    ''' </summary>
    Private softwareField As SoftwareType
    
    ''' <summary>
    ''' Backs OcenitelnaPrava, an AccountTypes element.
    ''' </summary>
    Private ocenitelnaPravaField As OcenitelnaPravaType
    
    ''' <summary>
    ''' Backs PovolenkyEmiseLimity, whose element returns to the StatementTypes namespace, so
    ''' neighbouring fields do not share one namespace.
    ''' </summary>
    Private povolenkyEmiseLimityField As PovolenkyEmiseLimityType
    
    ''' <summary>
    ''' Backs MajetekNehmotnyDrobny, an AccountTypes element.
    ''' </summary>
    Private majetekNehmotnyDrobnyField As MajetekNehmotnyDrobnyType
    
    ''' <summary>
    ''' Backs MajetekNehmotnyOstatni, an AccountTypes element.
    ''' </summary>
    Private majetekNehmotnyOstatniField As MajetekNehmotnyOstatniType
    
    ''' <summary>
    ''' Backs MajetekNehmotnyNedokonceny, an AccountTypes element.
    ''' </summary>
    Private majetekNehmotnyNedokoncenyField As MajetekNehmotnyNedokoncenyType
    
    ''' <summary>
    ''' Backs MajetekNehmotnyUcetUsporadaci, a StatementTypes element.
    ''' </summary>
    Private majetekNehmotnyUcetUsporadaciField As MajetekNehmotnyUcetUsporadaciType
    
    ''' <summary>
    ''' Backs MajetekNehmotnyZalohy, an AccountTypes element.
    ''' </summary>
    Private majetekNehmotnyZalohyField As MajetekNehmotnyZalohyType
    
    ''' <summary>
    ''' Backs MajetekNehmotnyDlouhodobyProdej, a StatementTypes element.
    ''' </summary>
    Private majetekNehmotnyDlouhodobyProdejField As MajetekNehmotnyDlouhodobyProdejType
    
    ''' <summary>
    ''' Backs MajetekHmotnySoucet (StatementTypes); like the other Soucet fields it is set directly,
    ''' not computed from the fields that follow.
    ''' </summary>
    Private majetekHmotnySoucetField As MajetekHmotnySoucetType
    
    ''' <summary>
    ''' Backs Pozemky, an AccountTypes element.
    ''' </summary>
    Private pozemkyField As PozemkyType
    
    ''' <summary>
    ''' Holds a UmeleckaDilaType value, yet the element is named PredmetyKulturni after its property
    ''' and is written in the StatementTypes namespace.
    ''' </summary>
    Private predmetyKulturniField As UmeleckaDilaType
    
    ''' <summary>
    ''' Backs Stavby, an AccountTypes element.
    ''' </summary>
    Private stavbyField As StavbyType
    
    ''' <summary>
    ''' Backs VeciMoviteSamostatne, an AccountTypes element.
    ''' </summary>
    Private veciMoviteSamostatneField As VeciMoviteSamostatneType
    
    ''' <summary>
    ''' Backs PorostyTrvale, an AccountTypes element.
    ''' </summary>
    Private porostyTrvaleField As PorostyTrvaleType
    
    ''' <summary>
    ''' Backs MajetekHmotnyDrobny, an AccountTypes element.
    ''' </summary>
    Private majetekHmotnyDrobnyField As MajetekHmotnyDrobnyType
    
    ''' <summary>
    ''' Backs MajetekHmotnyOstatni, an AccountTypes element.
    ''' </summary>
    Private majetekHmotnyOstatniField As MajetekHmotnyOstatniType
    
    ''' <summary>
    ''' Backs MajetekHmotnyNedokonceny, an AccountTypes element.
    ''' </summary>
    Private majetekHmotnyNedokoncenyField As MajetekHmotnyNedokoncenyType
    
    ''' <summary>
    ''' Backs MajetekHmotnyUcetUsporadaci, a StatementTypes element.
    ''' </summary>
    Private majetekHmotnyUcetUsporadaciField As MajetekHmotnyUcetUsporadaciType
    
    ''' <summary>
    ''' Backs MajetekHmotnyZalohy, an AccountTypes element.
    ''' </summary>
    Private majetekHmotnyZalohyField As MajetekHmotnyZalohyType
    
    ''' <summary>
    ''' Backs MajetekHmotnyDlouhodobyProdej, a StatementTypes element.
    ''' </summary>
    Private majetekHmotnyDlouhodobyProdejField As MajetekHmotnyDlouhodobyProdejType
    
    ''' <summary>
    ''' Backs MajetekFinancniSoucet (StatementTypes), stored independently of the fields listed
    ''' after it.
    ''' </summary>
    Private majetekFinancniSoucetField As MajetekFinancniSoucetType
    
    ''' <summary>
    ''' Backs MajetekUcastOsobyRozhodujici, an AccountTypes element.
    ''' </summary>
    Private majetekUcastOsobyRozhodujiciField As MajetekUcastOsobyRozhodujiciType
    
    ''' <summary>
    ''' Backs MajetekUcastOsobyPodstatne, an AccountTypes element.
    ''' </summary>
    Private majetekUcastOsobyPodstatneField As MajetekUcastOsobyPodstatneType
    
    ''' <summary>
    ''' Holds a PapiryCenneDluzneType value, while the field and element use the spelling
    ''' PapiryCenneDluhove; the element is StatementTypes.
    ''' </summary>
    Private papiryCenneDluhoveField As PapiryCenneDluzneType
    
    ''' <summary>
    ''' Backs PujckyDlouhodobe, a StatementTypes element.
    ''' </summary>
    Private pujckyDlouhodobeField As PujckyDlouhodobeType
    
    ''' <summary>
    ''' Backs VkladyTerminovaneDlouhodobe, a StatementTypes element.
    ''' </summary>
    Private vkladyTerminovaneDlouhodobeField As VkladyTerminovaneDlouhodobeType
    
    ''' <summary>
    ''' Backs MajetekFinancniOstatni, an AccountTypes element.
    ''' </summary>
    Private majetekFinancniOstatniField As MajetekFinancniOstatniType
    
    ''' <summary>
    ''' Holds a MajetekFinancniDlouhodobyType value under the longer element name
    ''' MajetekFinancniDlouhodobyPorizovany, in StatementTypes.
    ''' </summary>
    Private majetekFinancniDlouhodobyPorizovanyField As MajetekFinancniDlouhodobyType
    
    ''' <summary>
    ''' Backs MajetekFinancniDlouhodobyZalohyPoskytnute, a StatementTypes element.
    ''' </summary>
    Private majetekFinancniDlouhodobyZalohyPoskytnuteField As MajetekFinancniDlouhodobyZalohyPoskytnuteType
    
    ''' <summary>
    ''' Backs PohledavkyDlouhodobeSoucet; this and the ten fields after it, through
    ''' zasobySoucetField, all map to StatementTypes elements.
    ''' </summary>
    Private pohledavkyDlouhodobeSoucetField As PohledavkyDlouhodobeSoucetType
    
    ''' <summary>
    ''' Backs VypomociPoskytnuteDlouhodobeFinancniNavratne, a StatementTypes element.
    ''' </summary>
    Private vypomociPoskytnuteDlouhodobeFinancniNavratneField As VypomociPoskytnuteDlouhodobeFinancniNavratneType
    
    ''' <summary>
    ''' Backs PohledavkyUverPostoupenyDlouhodobe, a StatementTypes element.
    ''' </summary>
    Private pohledavkyUverPostoupenyDlouhodobeField As PohledavkyUverPostoupenyDlouhodobeType
    
    ''' <summary>
    ''' Backs ZalohyDlouhodobePoskytnute, a StatementTypes element.
    ''' </summary>
    Private zalohyDlouhodobePoskytnuteField As ZalohyDlouhodobePoskytnuteType
    
    ''' <summary>
    ''' Backs PohledavkyDlouhodobeRuceni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyDlouhodobeRuceniField As PohledavkyDlouhodobeRuceniType
    
    ''' <summary>
    ''' Backs PohledavkyDlouhodobeNastrojeSpolufinancovaneZahranici, a StatementTypes element.
    ''' </summary>
    Private pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField As PohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciType
    
    ''' <summary>
    ''' Backs PohledavkyDlouhodobeOstatni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyDlouhodobeOstatniField As PohledavkyDlouhodobeOstatniType
    
    ''' <summary>
    ''' Backs ZalohyDlouhodobePoskytnuteTransfery, a StatementTypes element.
    ''' </summary>
    Private zalohyDlouhodobePoskytnuteTransferyField As ZalohyDlouhodobePoskytnuteTransferyType
    
    ''' <summary>
    ''' Backs AktivaObeznaSoucet (StatementTypes); set on its own like AktivaSoucet, with no link to
    ''' the fields below.
    ''' </summary>
    Private aktivaObeznaSoucetField As AktivaObeznaSoucetType
    
    ''' <summary>
    ''' Backs ZasobySoucet, a StatementTypes element.
    ''' </summary>
    Private zasobySoucetField As ZasobySoucetType
    
    ''' <summary>
    ''' Backs MaterialPorizeni; this and the eight fields after it, through zboziCestaField, map to
    ''' AccountTypes elements.
    ''' </summary>
    Private materialPorizeniField As MaterialPorizeniType
    
    ''' <summary>
    ''' Backs MaterialSklad, an AccountTypes element.
    ''' </summary>
    Private materialSkladField As MaterialSkladType
    
    ''' <summary>
    ''' Backs MaterialCesta, an AccountTypes element.
    ''' </summary>
    Private materialCestaField As MaterialCestaType
    
    ''' <summary>
    ''' Backs VyrobaNedokoncena, an AccountTypes element.
    ''' </summary>
    Private vyrobaNedokoncenaField As VyrobaNedokoncenaType
    
    ''' <summary>
    ''' Backs VyrobaPolotovary, an AccountTypes element.
    ''' </summary>
    Private vyrobaPolotovaryField As VyrobaPolotovaryType
    
    ''' <summary>
    ''' Backs Vyrobky, an AccountTypes element.
    ''' </summary>
    Private vyrobkyField As VyrobkyType
    
    ''' <summary>
    ''' Backs ZboziPorizeni, an AccountTypes element.
    ''' </summary>
    Private zboziPorizeniField As ZboziPorizeniType
    
    ''' <summary>
    ''' Backs ZboziSklad, an AccountTypes element.
    ''' </summary>
    Private zboziSkladField As ZboziSkladType
    
    ''' <summary>
    ''' Backs ZboziCesta, an AccountTypes element.
    ''' </summary>
    Private zboziCestaField As ZboziCestaType
    
    ''' <summary>
    ''' Backs ZasobyOstatni, which breaks the AccountTypes run above and is written in
    ''' StatementTypes.
    ''' </summary>
    Private zasobyOstatniField As ZasobyOstatniType
    
    ''' <summary>
    ''' Backs PohledavkyKratkodobeSoucet, a StatementTypes element stored independently.
    ''' </summary>
    Private pohledavkyKratkodobeSoucetField As PohledavkyKratkodobeSoucetType
    
    ''' <summary>
    ''' Backs Odberatele, an AccountTypes element.
    ''' </summary>
    Private odberateleField As OdberateleType
    
    ''' <summary>
    ''' Backs SmenkyInkaso, an AccountTypes element.
    ''' </summary>
    Private smenkyInkasoField As SmenkyInkasoType
    
    ''' <summary>
    ''' Backs PapiryCenneEskontovanePohledavky, an AccountTypes element.
    ''' </summary>
    Private papiryCenneEskontovanePohledavkyField As PapiryCenneEskontovanePohledavkyType
    
    ''' <summary>
    ''' Backs ZalohyKratkodobePoskytnute, a StatementTypes element.
    ''' </summary>
    Private zalohyKratkodobePoskytnuteField As ZalohyKratkodobePoskytnuteType
    
    ''' <summary>
    ''' Backs PohledavkyJineCinnostHlavni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyJineCinnostHlavniField As PohledavkyJineCinnostHlavniType
    
    ''' <summary>
    ''' Backs VypomocPoskytnutaKratkodobaNavratna, a StatementTypes element.
    ''' </summary>
    Private vypomocPoskytnutaKratkodobaNavratnaField As VypomocPoskytnutaKratkodobaNavratnaType
    
    ''' <summary>
    ''' Backs PohledavkyKratkodobeUveryPostoupene, a StatementTypes element.
    ''' </summary>
    Private pohledavkyKratkodobeUveryPostoupeneField As PohledavkyKratkodobeUveryPostoupeneType
    
    ''' <summary>
    ''' Backs PohledavkyZamestnanci, an AccountTypes element.
    ''' </summary>
    Private pohledavkyZamestnanciField As PohledavkyZamestnanciType
    
    ''' <summary>
    ''' Backs ZabezpeceniSocialni, a StatementTypes element.
    ''' </summary>
    Private zabezpeceniSocialniField As ZabezpeceniSocialniType
    
    ''' <summary>
    ''' Backs PojisteniZdravotni, a StatementTypes element.
    ''' </summary>
    Private pojisteniZdravotniField As PojisteniZdravotniType
    
    ''' <summary>
    ''' Backs SporeniDuchodove, a StatementTypes element.
    ''' </summary>
    Private sporeniDuchodoveField As SporeniDuchodoveType
    
    ''' <summary>
    ''' Backs DanPrijemTrida3, an AccountTypes element whose tag keeps the digit exactly as in the
    ''' property name.
    ''' </summary>
    Private danPrijemTrida3Field As DanPrijemTrida3Type
    
    ''' <summary>
    ''' Backs DanePrimeJine, a StatementTypes element.
    ''' </summary>
    Private danePrimeJineField As DanePrimeJineType
    
    ''' <summary>
    ''' Backs DPH, an AccountTypes element; the field's own casing does not affect the XML tag,
    ''' which comes from the property.
    ''' </summary>
    Private dPHField As DPHType
    
    ''' <summary>
    ''' Backs DanePoplatkyJine; this and the twelve fields after it, through
    ''' zalohyKratkodobeTransferyPoskytnuteField, map to StatementTypes elements.
    ''' </summary>
    Private danePoplatkyJineField As DanePoplatkyJineType
    
    ''' <summary>
    ''' Backs PohledavkyInstituceVladniUstredni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyInstituceVladniUstredniField As PohledavkyInstituceVladniUstredniType
    
    ''' <summary>
    ''' Backs PohledavkyInstituceVladniMistni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyInstituceVladniMistniField As PohledavkyInstituceVladniMistniType
    
    ''' <summary>
    ''' Backs PohledavkyDaneSprava, a StatementTypes element.
    ''' </summary>
    Private pohledavkyDaneSpravaField As PohledavkyDaneSpravaType
    
    ''' <summary>
    ''' Backs ZuctovaniDanePrerozdeleni, a StatementTypes element.
    ''' </summary>
    Private zuctovaniDanePrerozdeleniField As ZuctovaniDanePrerozdeleniType
    
    ''' <summary>
    ''' Backs PohledavkyExekuce, a StatementTypes element.
    ''' </summary>
    Private pohledavkyExekuceField As PohledavkyExekuceType
    
    ''' <summary>
    ''' Backs PohledavkyDaneSpravaOstatni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyDaneSpravaOstatniField As PohledavkyDaneSpravaOstatniType
    
    ''' <summary>
    ''' Backs PohledavkyKratkodobeRuceni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyKratkodobeRuceniField As PohledavkyKratkodobeRuceniType
    
    ''' <summary>
    ''' Backs OperaceOpceTerminove, a StatementTypes element.
    ''' </summary>
    Private operaceOpceTerminoveField As OperaceOpceTerminoveType
    
    ''' <summary>
    ''' Backs PohledavkyZajisteniFinancni, a StatementTypes element.
    ''' </summary>
    Private pohledavkyZajisteniFinancniField As PohledavkyZajisteniFinancniType
    
    ''' <summary>
    ''' Backs PohledavkyDluhopisyVydane, a StatementTypes element.
    ''' </summary>
    Private pohledavkyDluhopisyVydaneField As PohledavkyDluhopisyVydaneType
    
    ''' <summary>
    ''' Backs PohledavkyKratkodobeNastrojeSpolufinancovaneZahranici, a StatementTypes element.
    ''' </summary>
    Private pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType
    
    ''' <summary>
    ''' Backs ZalohyKratkodobeTransferyPoskytnute, a StatementTypes element.
    ''' </summary>
    Private zalohyKratkodobeTransferyPoskytnuteField As ZalohyKratkodobeTransferyPoskytnuteType
    
    ''' <summary>
    ''' Backs NakladyPristiObdobi, an AccountTypes element.
    ''' </summary>
    Private nakladyPristiObdobiField As NakladyPristiObdobiType
    
    ''' <summary>
    ''' Backs PrijmyPristiObdobi, an AccountTypes element.
    ''' </summary>
    Private prijmyPristiObdobiField As PrijmyPristiObdobiType
    
    ''' <summary>
    ''' Backs UctyDohadneAktivni, an AccountTypes element.
    ''' </summary>
    Private uctyDohadneAktivniField As UctyDohadneAktivniType
    
    ''' <summary>
    ''' Backs PohledavkyOstatniKratkodobe, a StatementTypes element.
    ''' </summary>
    Private pohledavkyOstatniKratkodobeField As PohledavkyOstatniKratkodobeType
    
    ''' <summary>
    ''' Backs MajetekFinancniKratkodobySoucet (StatementTypes), not computed from the fields that
    ''' follow it.
    ''' </summary>
    Private majetekFinancniKratkodobySoucetField As MajetekFinancniKratkodobySoucetType
    
    ''' <summary>
    ''' Backs PapiryCenneMajetkove, an AccountTypes element.
    ''' </summary>
    Private papiryCenneMajetkoveField As PapiryCenneMajetkoveType
    
    ''' <summary>
    ''' Holds a PapiryCenneDluzneObchodovatelneType value under the element name
    ''' PapiryCenneDluhoveObchodovatelne, in StatementTypes.
    ''' </summary>
    Private papiryCenneDluhoveObchodovatelneField As PapiryCenneDluzneObchodovatelneType
    
    ''' <summary>
    ''' Backs PapiryCenneJine, a StatementTypes element.
    ''' </summary>
    Private papiryCenneJineField As PapiryCenneJineType
    
    ''' <summary>
    ''' Backs VkladyTerminovaneKratkodobe, a StatementTypes element.
    ''' </summary>
    Private vkladyTerminovaneKratkodobeField As VkladyTerminovaneKratkodobeType
    
    ''' <summary>
    ''' Backs UctyBezneJine, a StatementTypes element.
    ''' </summary>
    Private uctyBezneJineField As UctyBezneJineType
    
    ''' <summary>
    ''' Backs UctyProstredkySpravovane, a StatementTypes element.
    ''' </summary>
    Private uctyProstredkySpravovaneField As UctyProstredkySpravovaneType
    
    ''' <summary>
    ''' Backs UctySouhrnne, a StatementTypes element.
    ''' </summary>
    Private uctySouhrnneField As UctySouhrnneType
    
    ''' <summary>
    ''' Backs UctySdileniDaniSpravaDelena, a StatementTypes element.
    ''' </summary>
    Private uctySdileniDaniSpravaDelenaField As UctySdileniDaniSpravaDelenaType
    
    ''' <summary>
    ''' Backs UcetBezny, an AccountTypes element.
    ''' </summary>
    Private ucetBeznyField As UcetBeznyType
    
    ''' <summary>
    ''' Backs UcetBeznyFKSP, an AccountTypes element.
    ''' </summary>
    Private ucetBeznyFKSPField As UcetBeznyFKSPType
    
    ''' <summary>
    ''' Backs UctyBezneFondyStatOrganizacniSlozky, a StatementTypes element.
    ''' </summary>
    Private uctyBezneFondyStatOrganizacniSlozkyField As UctyBezneFondyStatOrganizacniSlozkyType
    
    ''' <summary>
    ''' Backs Ceniny, an AccountTypes element.
    ''' </summary>
    Private ceninyField As CeninyType
    
    ''' <summary>
    ''' Backs PenizeCesta, an AccountTypes element.
    ''' </summary>
    Private penizeCestaField As PenizeCestaType
    
    ''' <summary>
    ''' Backs Pokladna, the last declared field; its element is AccountTypes.
    ''' </summary>
    Private pokladnaField As PokladnaType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaSoucet() As AktivaSoucetType
        Get
            ' Returns the field as it is, with no lazy creation; reading before any assignment or
            ' deserialization gives the field's default value, which is Nothing when the type is a
            ' class, and XmlSerializer then leaves the element out of the output.
            Return Me.aktivaSoucetField
        End Get
        Set
            ' Stores the value with no validation; XmlSerializer calls this setter while reading a
            ' document, and it serializes only properties that are both readable and writable, so
            ' removing the Set would drop the element from reading and from writing.
            Me.aktivaSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaStalaSoucet() As AktivaStalaSoucetType
        Get
            ' The getter holds no logic beyond the field read; the class-level DebuggerStepThrough
            ' attribute makes the debugger step over accessors like this one rather than stopping
            ' inside them.
            Return Me.aktivaStalaSoucetField
        End Get
        Set
            ' Assigning a new value replaces the old one outright; there is no change
            ' notification, so code holding the previous value is not told.
            Me.aktivaStalaSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekNehmotnySoucet() As MajetekNehmotnySoucetType
        Get
            Return Me.majetekNehmotnySoucetField
        End Get
        Set
            Me.majetekNehmotnySoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VyzkumVyvoj() As VyzkumVyvojType
        Get
            ' Nothing checks consistency with MajetekNehmotnySoucet; a value read here is exactly
            ' the last one assigned.
            Return Me.vyzkumVyvojField
        End Get
        Set
            Me.vyzkumVyvojField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Software() As SoftwareType
        Get
            ' Worked case: a value set here is written as <Software
            ' xmlns="urn:cz:isvs:micr:schemas:AccountTypes:v1">, while AktivaSoucet uses the
            ' StatementTypes URI; an incoming Software element under StatementTypes would not
            ' match, and this property would stay unset.
            Return Me.softwareField
        End Get
        Set
            ' The setter does not copy its argument, so when the type is a class the caller and
            ' this instance share the same object afterwards.
            Me.softwareField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property OcenitelnaPrava() As OcenitelnaPravaType
        Get
            Return Me.ocenitelnaPravaField
        End Get
        Set
            Me.ocenitelnaPravaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PovolenkyEmiseLimity() As PovolenkyEmiseLimityType
        Get
            ' Reading this property does not depend on any earlier call; every property here can
            ' be read or written in any order.
            Return Me.povolenkyEmiseLimityField
        End Get
        Set
            ' Moving this element to another namespace means changing the attribute on the
            ' property only; the field and the value type are unaffected.
            Me.povolenkyEmiseLimityField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekNehmotnyDrobny() As MajetekNehmotnyDrobnyType
        Get
            Return Me.majetekNehmotnyDrobnyField
        End Get
        Set
            Me.majetekNehmotnyDrobnyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekNehmotnyOstatni() As MajetekNehmotnyOstatniType
        Get
            Return Me.majetekNehmotnyOstatniField
        End Get
        Set
            Me.majetekNehmotnyOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekNehmotnyNedokonceny() As MajetekNehmotnyNedokoncenyType
        Get
            Return Me.majetekNehmotnyNedokoncenyField
        End Get
        Set
            Me.majetekNehmotnyNedokoncenyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekNehmotnyUcetUsporadaci() As MajetekNehmotnyUcetUsporadaciType
        Get
            ' The namespace for this element comes from the property attribute, so a maintainer
            ' comparing with MajetekNehmotnyZalohy should note they differ.
            Return Me.majetekNehmotnyUcetUsporadaciField
        End Get
        Set
            Me.majetekNehmotnyUcetUsporadaciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekNehmotnyZalohy() As MajetekNehmotnyZalohyType
        Get
            Return Me.majetekNehmotnyZalohyField
        End Get
        Set
            Me.majetekNehmotnyZalohyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekNehmotnyDlouhodobyProdej() As MajetekNehmotnyDlouhodobyProdejType
        Get
            Return Me.majetekNehmotnyDlouhodobyProdejField
        End Get
        Set
            Me.majetekNehmotnyDlouhodobyProdejField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekHmotnySoucet() As MajetekHmotnySoucetType
        Get
            ' Returns whatever was assigned; it is not summed from the Pozemky through
            ' MajetekHmotnyDlouhodobyProdej values that follow.
            Return Me.majetekHmotnySoucetField
        End Get
        Set
            Me.majetekHmotnySoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Pozemky() As PozemkyType
        Get
            Return Me.pozemkyField
        End Get
        Set
            Me.pozemkyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PredmetyKulturni() As UmeleckaDilaType
        Get
            ' The XML tag comes from the property name, so renaming this property changes the
            ' documents read and written, while UmeleckaDilaType does not appear as the tag.
            Return Me.predmetyKulturniField
        End Get
        Set
            ' With Option Strict Off, assigning a value of some other type here compiles through
            ' implicit conversion and can throw InvalidCastException at run time.
            Me.predmetyKulturniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Stavby() As StavbyType
        Get
            Return Me.stavbyField
        End Get
        Set
            Me.stavbyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property VeciMoviteSamostatne() As VeciMoviteSamostatneType
        Get
            Return Me.veciMoviteSamostatneField
        End Get
        Set
            Me.veciMoviteSamostatneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PorostyTrvale() As PorostyTrvaleType
        Get
            Return Me.porostyTrvaleField
        End Get
        Set
            Me.porostyTrvaleField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekHmotnyDrobny() As MajetekHmotnyDrobnyType
        Get
            Return Me.majetekHmotnyDrobnyField
        End Get
        Set
            Me.majetekHmotnyDrobnyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekHmotnyOstatni() As MajetekHmotnyOstatniType
        Get
            Return Me.majetekHmotnyOstatniField
        End Get
        Set
            Me.majetekHmotnyOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekHmotnyNedokonceny() As MajetekHmotnyNedokoncenyType
        Get
            Return Me.majetekHmotnyNedokoncenyField
        End Get
        Set
            Me.majetekHmotnyNedokoncenyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekHmotnyUcetUsporadaci() As MajetekHmotnyUcetUsporadaciType
        Get
            ' Read and write go straight to the field; no member elsewhere in this class reads it.
            Return Me.majetekHmotnyUcetUsporadaciField
        End Get
        Set
            Me.majetekHmotnyUcetUsporadaciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekHmotnyZalohy() As MajetekHmotnyZalohyType
        Get
            Return Me.majetekHmotnyZalohyField
        End Get
        Set
            Me.majetekHmotnyZalohyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekHmotnyDlouhodobyProdej() As MajetekHmotnyDlouhodobyProdejType
        Get
            Return Me.majetekHmotnyDlouhodobyProdejField
        End Get
        Set
            Me.majetekHmotnyDlouhodobyProdejField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekFinancniSoucet() As MajetekFinancniSoucetType
        Get
            ' The value is stored, not derived, so if the child items change this property keeps
            ' its old content until it is set again.
            Return Me.majetekFinancniSoucetField
        End Get
        Set
            Me.majetekFinancniSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekUcastOsobyRozhodujici() As MajetekUcastOsobyRozhodujiciType
        Get
            Return Me.majetekUcastOsobyRozhodujiciField
        End Get
        Set
            Me.majetekUcastOsobyRozhodujiciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekUcastOsobyPodstatne() As MajetekUcastOsobyPodstatneType
        Get
            Return Me.majetekUcastOsobyPodstatneField
        End Get
        Set
            Me.majetekUcastOsobyPodstatneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PapiryCenneDluhove() As PapiryCenneDluzneType
        Get
            ' Property and field use PapiryCenneDluhove while the value type uses Dluzne; renaming
            ' the property would change the element name.
            Return Me.papiryCenneDluhoveField
        End Get
        Set
            Me.papiryCenneDluhoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PujckyDlouhodobe() As PujckyDlouhodobeType
        Get
            Return Me.pujckyDlouhodobeField
        End Get
        Set
            Me.pujckyDlouhodobeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VkladyTerminovaneDlouhodobe() As VkladyTerminovaneDlouhodobeType
        Get
            Return Me.vkladyTerminovaneDlouhodobeField
        End Get
        Set
            Me.vkladyTerminovaneDlouhodobeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MajetekFinancniOstatni() As MajetekFinancniOstatniType
        Get
            Return Me.majetekFinancniOstatniField
        End Get
        Set
            Me.majetekFinancniOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekFinancniDlouhodobyPorizovany() As MajetekFinancniDlouhodobyType
        Get
            ' Like PredmetyKulturni, the element name here differs from the type name, because it
            ' comes from the property.
            Return Me.majetekFinancniDlouhodobyPorizovanyField
        End Get
        Set
            Me.majetekFinancniDlouhodobyPorizovanyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekFinancniDlouhodobyZalohyPoskytnute() As MajetekFinancniDlouhodobyZalohyPoskytnuteType
        Get
            Return Me.majetekFinancniDlouhodobyZalohyPoskytnuteField
        End Get
        Set
            Me.majetekFinancniDlouhodobyZalohyPoskytnuteField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyDlouhodobeSoucet() As PohledavkyDlouhodobeSoucetType
        Get
            Return Me.pohledavkyDlouhodobeSoucetField
        End Get
        Set
            ' Set directly, like the other Soucet properties, with no check against the items
            ' after it.
            Me.pohledavkyDlouhodobeSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VypomociPoskytnuteDlouhodobeFinancniNavratne() As VypomociPoskytnuteDlouhodobeFinancniNavratneType
        Get
            Return Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField
        End Get
        Set
            Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyUverPostoupenyDlouhodobe() As PohledavkyUverPostoupenyDlouhodobeType
        Get
            Return Me.pohledavkyUverPostoupenyDlouhodobeField
        End Get
        Set
            Me.pohledavkyUverPostoupenyDlouhodobeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZalohyDlouhodobePoskytnute() As ZalohyDlouhodobePoskytnuteType
        Get
            Return Me.zalohyDlouhodobePoskytnuteField
        End Get
        Set
            Me.zalohyDlouhodobePoskytnuteField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyDlouhodobeRuceni() As PohledavkyDlouhodobeRuceniType
        Get
            Return Me.pohledavkyDlouhodobeRuceniField
        End Get
        Set
            Me.pohledavkyDlouhodobeRuceniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyDlouhodobeNastrojeSpolufinancovaneZahranici() As PohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciType
        Get
            Return Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField
        End Get
        Set
            Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyDlouhodobeOstatni() As PohledavkyDlouhodobeOstatniType
        Get
            Return Me.pohledavkyDlouhodobeOstatniField
        End Get
        Set
            Me.pohledavkyDlouhodobeOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZalohyDlouhodobePoskytnuteTransfery() As ZalohyDlouhodobePoskytnuteTransferyType
        Get
            Return Me.zalohyDlouhodobePoskytnuteTransferyField
        End Get
        Set
            Me.zalohyDlouhodobePoskytnuteTransferyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property AktivaObeznaSoucet() As AktivaObeznaSoucetType
        Get
            Return Me.aktivaObeznaSoucetField
        End Get
        Set
            ' No ordering is enforced between setting this and the items under it; setting one
            ' does not affect the other.
            Me.aktivaObeznaSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZasobySoucet() As ZasobySoucetType
        Get
            ' Returns the stored value; ZasobySoucet is not recomputed from MaterialPorizeni
            ' through ZasobyOstatni.
            Return Me.zasobySoucetField
        End Get
        Set
            Me.zasobySoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MaterialPorizeni() As MaterialPorizeniType
        Get
            Return Me.materialPorizeniField
        End Get
        Set
            Me.materialPorizeniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MaterialSklad() As MaterialSkladType
        Get
            Return Me.materialSkladField
        End Get
        Set
            Me.materialSkladField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property MaterialCesta() As MaterialCestaType
        Get
            Return Me.materialCestaField
        End Get
        Set
            Me.materialCestaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property VyrobaNedokoncena() As VyrobaNedokoncenaType
        Get
            Return Me.vyrobaNedokoncenaField
        End Get
        Set
            Me.vyrobaNedokoncenaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property VyrobaPolotovary() As VyrobaPolotovaryType
        Get
            Return Me.vyrobaPolotovaryField
        End Get
        Set
            Me.vyrobaPolotovaryField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Vyrobky() As VyrobkyType
        Get
            Return Me.vyrobkyField
        End Get
        Set
            Me.vyrobkyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property ZboziPorizeni() As ZboziPorizeniType
        Get
            Return Me.zboziPorizeniField
        End Get
        Set
            Me.zboziPorizeniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property ZboziSklad() As ZboziSkladType
        Get
            Return Me.zboziSkladField
        End Get
        Set
            Me.zboziSkladField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property ZboziCesta() As ZboziCestaType
        Get
            Return Me.zboziCestaField
        End Get
        Set
            Me.zboziCestaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZasobyOstatni() As ZasobyOstatniType
        Get
            ' After nine AccountTypes properties in a row, this element goes back to
            ' StatementTypes; copying an attribute from a neighbour would put the element in the
            ' wrong namespace.
            Return Me.zasobyOstatniField
        End Get
        Set
            Me.zasobyOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyKratkodobeSoucet() As PohledavkyKratkodobeSoucetType
        Get
            ' Stored independently; nothing here compares it with Odberatele or the other items
            ' after it.
            Return Me.pohledavkyKratkodobeSoucetField
        End Get
        Set
            Me.pohledavkyKratkodobeSoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Odberatele() As OdberateleType
        Get
            Return Me.odberateleField
        End Get
        Set
            Me.odberateleField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property SmenkyInkaso() As SmenkyInkasoType
        Get
            Return Me.smenkyInkasoField
        End Get
        Set
            Me.smenkyInkasoField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PapiryCenneEskontovanePohledavky() As PapiryCenneEskontovanePohledavkyType
        Get
            Return Me.papiryCenneEskontovanePohledavkyField
        End Get
        Set
            Me.papiryCenneEskontovanePohledavkyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZalohyKratkodobePoskytnute() As ZalohyKratkodobePoskytnuteType
        Get
            Return Me.zalohyKratkodobePoskytnuteField
        End Get
        Set
            Me.zalohyKratkodobePoskytnuteField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyJineCinnostHlavni() As PohledavkyJineCinnostHlavniType
        Get
            Return Me.pohledavkyJineCinnostHlavniField
        End Get
        Set
            Me.pohledavkyJineCinnostHlavniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VypomocPoskytnutaKratkodobaNavratna() As VypomocPoskytnutaKratkodobaNavratnaType
        Get
            Return Me.vypomocPoskytnutaKratkodobaNavratnaField
        End Get
        Set
            Me.vypomocPoskytnutaKratkodobaNavratnaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyKratkodobeUveryPostoupene() As PohledavkyKratkodobeUveryPostoupeneType
        Get
            Return Me.pohledavkyKratkodobeUveryPostoupeneField
        End Get
        Set
            Me.pohledavkyKratkodobeUveryPostoupeneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PohledavkyZamestnanci() As PohledavkyZamestnanciType
        Get
            ' Read and write stay pass-through; validation, if wanted, would have to be added in
            ' the setter.
            Return Me.pohledavkyZamestnanciField
        End Get
        Set
            Me.pohledavkyZamestnanciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZabezpeceniSocialni() As ZabezpeceniSocialniType
        Get
            Return Me.zabezpeceniSocialniField
        End Get
        Set
            Me.zabezpeceniSocialniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PojisteniZdravotni() As PojisteniZdravotniType
        Get
            Return Me.pojisteniZdravotniField
        End Get
        Set
            Me.pojisteniZdravotniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property SporeniDuchodove() As SporeniDuchodoveType
        Get
            Return Me.sporeniDuchodoveField
        End Get
        Set
            Me.sporeniDuchodoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property DanPrijemTrida3() As DanPrijemTrida3Type
        Get
            ' The element tag is DanPrijemTrida3, digit included, taken verbatim from the property
            ' name.
            Return Me.danPrijemTrida3Field
        End Get
        Set
            Me.danPrijemTrida3Field = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property DanePrimeJine() As DanePrimeJineType
        Get
            Return Me.danePrimeJineField
        End Get
        Set
            Me.danePrimeJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property DPH() As DPHType
        Get
            ' Reads dPHField; because the class is Serializable, runtime formatters record private
            ' fields by name, so renaming this field changes that form while the XML tag stays
            ' DPH.
            Return Me.dPHField
        End Get
        Set
            ' Stores the value as given; an unset DPH is left out of written XML when its type is
            ' a class.
            Me.dPHField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property DanePoplatkyJine() As DanePoplatkyJineType
        Get
            Return Me.danePoplatkyJineField
        End Get
        Set
            Me.danePoplatkyJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyInstituceVladniUstredni() As PohledavkyInstituceVladniUstredniType
        Get
            Return Me.pohledavkyInstituceVladniUstredniField
        End Get
        Set
            Me.pohledavkyInstituceVladniUstredniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyInstituceVladniMistni() As PohledavkyInstituceVladniMistniType
        Get
            Return Me.pohledavkyInstituceVladniMistniField
        End Get
        Set
            Me.pohledavkyInstituceVladniMistniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyDaneSprava() As PohledavkyDaneSpravaType
        Get
            Return Me.pohledavkyDaneSpravaField
        End Get
        Set
            Me.pohledavkyDaneSpravaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZuctovaniDanePrerozdeleni() As ZuctovaniDanePrerozdeleniType
        Get
            Return Me.zuctovaniDanePrerozdeleniField
        End Get
        Set
            Me.zuctovaniDanePrerozdeleniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyExekuce() As PohledavkyExekuceType
        Get
            Return Me.pohledavkyExekuceField
        End Get
        Set
            Me.pohledavkyExekuceField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyDaneSpravaOstatni() As PohledavkyDaneSpravaOstatniType
        Get
            Return Me.pohledavkyDaneSpravaOstatniField
        End Get
        Set
            Me.pohledavkyDaneSpravaOstatniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyKratkodobeRuceni() As PohledavkyKratkodobeRuceniType
        Get
            Return Me.pohledavkyKratkodobeRuceniField
        End Get
        Set
            ' Order of assignment across properties has no effect, since each setter touches only
            ' its own field.
            Me.pohledavkyKratkodobeRuceniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property OperaceOpceTerminove() As OperaceOpceTerminoveType
        Get
            Return Me.operaceOpceTerminoveField
        End Get
        Set
            Me.operaceOpceTerminoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyZajisteniFinancni() As PohledavkyZajisteniFinancniType
        Get
            Return Me.pohledavkyZajisteniFinancniField
        End Get
        Set
            Me.pohledavkyZajisteniFinancniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyDluhopisyVydane() As PohledavkyDluhopisyVydaneType
        Get
            Return Me.pohledavkyDluhopisyVydaneField
        End Get
        Set
            Me.pohledavkyDluhopisyVydaneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyKratkodobeNastrojeSpolufinancovaneZahranici() As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType
        Get
            Return Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField
        End Get
        Set
            Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property ZalohyKratkodobeTransferyPoskytnute() As ZalohyKratkodobeTransferyPoskytnuteType
        Get
            Return Me.zalohyKratkodobeTransferyPoskytnuteField
        End Get
        Set
            ' Last of the StatementTypes run that starts at DanePoplatkyJine; the three properties
            ' after it use AccountTypes.
            Me.zalohyKratkodobeTransferyPoskytnuteField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property NakladyPristiObdobi() As NakladyPristiObdobiType
        Get
            Return Me.nakladyPristiObdobiField
        End Get
        Set
            Me.nakladyPristiObdobiField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PrijmyPristiObdobi() As PrijmyPristiObdobiType
        Get
            Return Me.prijmyPristiObdobiField
        End Get
        Set
            Me.prijmyPristiObdobiField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property UctyDohadneAktivni() As UctyDohadneAktivniType
        Get
            Return Me.uctyDohadneAktivniField
        End Get
        Set
            Me.uctyDohadneAktivniField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PohledavkyOstatniKratkodobe() As PohledavkyOstatniKratkodobeType
        Get
            Return Me.pohledavkyOstatniKratkodobeField
        End Get
        Set
            Me.pohledavkyOstatniKratkodobeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property MajetekFinancniKratkodobySoucet() As MajetekFinancniKratkodobySoucetType
        Get
            ' Returned as stored; nothing here sums PapiryCenneMajetkove through Pokladna into
            ' this value.
            Return Me.majetekFinancniKratkodobySoucetField
        End Get
        Set
            Me.majetekFinancniKratkodobySoucetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PapiryCenneMajetkove() As PapiryCenneMajetkoveType
        Get
            Return Me.papiryCenneMajetkoveField
        End Get
        Set
            Me.papiryCenneMajetkoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PapiryCenneDluhoveObchodovatelne() As PapiryCenneDluzneObchodovatelneType
        Get
            ' Value type is PapiryCenneDluzneObchodovatelneType, but the element is written and
            ' matched as PapiryCenneDluhoveObchodovatelne.
            Return Me.papiryCenneDluhoveObchodovatelneField
        End Get
        Set
            Me.papiryCenneDluhoveObchodovatelneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property PapiryCenneJine() As PapiryCenneJineType
        Get
            Return Me.papiryCenneJineField
        End Get
        Set
            Me.papiryCenneJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property VkladyTerminovaneKratkodobe() As VkladyTerminovaneKratkodobeType
        Get
            Return Me.vkladyTerminovaneKratkodobeField
        End Get
        Set
            Me.vkladyTerminovaneKratkodobeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UctyBezneJine() As UctyBezneJineType
        Get
            Return Me.uctyBezneJineField
        End Get
        Set
            Me.uctyBezneJineField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UctyProstredkySpravovane() As UctyProstredkySpravovaneType
        Get
            Return Me.uctyProstredkySpravovaneField
        End Get
        Set
            Me.uctyProstredkySpravovaneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UctySouhrnne() As UctySouhrnneType
        Get
            Return Me.uctySouhrnneField
        End Get
        Set
            ' Pass-through setter; a caller may assign the same value repeatedly with no side
            ' effect.
            Me.uctySouhrnneField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UctySdileniDaniSpravaDelena() As UctySdileniDaniSpravaDelenaType
        Get
            Return Me.uctySdileniDaniSpravaDelenaField
        End Get
        Set
            Me.uctySdileniDaniSpravaDelenaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property UcetBezny() As UcetBeznyType
        Get
            Return Me.ucetBeznyField
        End Get
        Set
            Me.ucetBeznyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property UcetBeznyFKSP() As UcetBeznyFKSPType
        Get
            Return Me.ucetBeznyFKSPField
        End Get
        Set
            Me.ucetBeznyFKSPField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
    Public Property UctyBezneFondyStatOrganizacniSlozky() As UctyBezneFondyStatOrganizacniSlozkyType
        Get
            ' Uses StatementTypes, unlike UcetBezny and UcetBeznyFKSP just above, which use
            ' AccountTypes.
            Return Me.uctyBezneFondyStatOrganizacniSlozkyField
        End Get
        Set
            Me.uctyBezneFondyStatOrganizacniSlozkyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Ceniny() As CeninyType
        Get
            Return Me.ceninyField
        End Get
        Set
            Me.ceninyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property PenizeCesta() As PenizeCestaType
        Get
            Return Me.penizeCestaField
        End Get
        Set
            Me.penizeCestaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Public Property Pokladna() As PokladnaType
        Get
            ' Last declared property; since no element attribute here sets an Order, output order
            ' follows the member order the serializer reflects, so moving properties can change
            ' the written sequence.
            Return Me.pokladnaField
        End Get
        Set
            ' Stores the value without checks, like every other setter; the class has no
            ' constructor logic or defaults, so an instance starts with all fields at their
            ' default values.
            Me.pokladnaField = value
        End Set
    End Property
End Class

End Namespace
