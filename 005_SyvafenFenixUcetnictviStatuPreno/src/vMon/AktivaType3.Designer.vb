Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="AktivaType", [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaUSC:v1")>  _
    Public Class AktivaType3
        
        Private aktivaSoucetField As AktivaSoucetType
        
        Private aktivaStalaSoucetField As AktivaStalaSoucetType
        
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
        
        Private majetekUcastOsobyRozhodujiciField As MajetekUcastOsobyRozhodujiciType
        
        Private majetekUcastOsobyPodstatneField As MajetekUcastOsobyPodstatneType
        
        Private papiryCenneDluhoveField As PapiryCenneDluzneType
        
        Private pujckyDlouhodobeField As PujckyDlouhodobeType
        
        Private vkladyTerminovaneDlouhodobeField As VkladyTerminovaneDlouhodobeType
        
        Private majetekFinancniOstatniField As MajetekFinancniOstatniType
        
        Private majetekFinancniDlouhodobyPorizovanyField As MajetekFinancniDlouhodobyType
        
        Private majetekFinancniDlouhodobyZalohyPoskytnuteField As MajetekFinancniDlouhodobyZalohyPoskytnuteType
        
        Private pohledavkyDlouhodobeSoucetField As PohledavkyDlouhodobeSoucetType
        
        Private vypomociPoskytnuteDlouhodobeFinancniNavratneField As VypomociPoskytnuteDlouhodobeFinancniNavratneType
        
        Private pohledavkyUverPostoupenyDlouhodobeField As PohledavkyUverPostoupenyDlouhodobeType
        
        Private zalohyDlouhodobePoskytnuteField As ZalohyDlouhodobePoskytnuteType
        
        Private pohledavkyDlouhodobeRuceniField As PohledavkyDlouhodobeRuceniType
        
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
        
        Private smenkyInkasoField As SmenkyInkasoType
        
        Private papiryCenneEskontovanePohledavkyField As PapiryCenneEskontovanePohledavkyType
        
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
        
        Private operaceOpceTerminoveField As OperaceOpceTerminoveType
        
        Private pohledavkyZajisteniFinancniField As PohledavkyZajisteniFinancniType
        
        Private pohledavkyDluhopisyVydaneField As PohledavkyDluhopisyVydaneType
        
        Private pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType
        
        Private zalohyKratkodobeTransferyPoskytnuteField As ZalohyKratkodobeTransferyPoskytnuteType
        
        Private nakladyPristiObdobiField As NakladyPristiObdobiType
        
        Private prijmyPristiObdobiField As PrijmyPristiObdobiType
        
        Private uctyDohadneAktivniField As UctyDohadneAktivniType
        
        Private pohledavkyOstatniKratkodobeField As PohledavkyOstatniKratkodobeType
        
        Private majetekFinancniKratkodobySoucetField As MajetekFinancniKratkodobySoucetType
        
        Private papiryCenneMajetkoveField As PapiryCenneMajetkoveType
        
        Private papiryCenneDluhoveObchodovatelneField As PapiryCenneDluzneObchodovatelneType
        
        Private papiryCenneJineField As PapiryCenneJineType
        
        Private vkladyTerminovaneKratkodobeField As VkladyTerminovaneKratkodobeType
        
        Private uctyBezneJineField As UctyBezneJineType
        
        Private ucetBeznyField As UcetBeznyType
        
        Private ucetBeznyZakladniCelkySamospravniUzemniField As UcetBeznyZakladniCelkySamospravniUzemniType
        
        Private uctyBezneFondCelkySamospravniUzemniField As UctyBezneFondCelkySamospravniUzemniType
        
        Private ceninyField As CeninyType
        
        Private penizeCestaField As PenizeCestaType
        
        Private pokladnaField As PokladnaType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property AktivaSoucet() As AktivaSoucetType
            Get
                Return Me.aktivaSoucetField
            End Get
            Set
                Me.aktivaSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property AktivaStalaSoucet() As AktivaStalaSoucetType
            Get
                Return Me.aktivaStalaSoucetField
            End Get
            Set
                Me.aktivaStalaSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekNehmotnySoucet() As MajetekNehmotnySoucetType
            Get
                Return Me.majetekNehmotnySoucetField
            End Get
            Set
                Me.majetekNehmotnySoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VyzkumVyvoj() As VyzkumVyvojType
            Get
                Return Me.vyzkumVyvojField
            End Get
            Set
                Me.vyzkumVyvojField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Software() As SoftwareType
            Get
                Return Me.softwareField
            End Get
            Set
                Me.softwareField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property OcenitelnaPrava() As OcenitelnaPravaType
            Get
                Return Me.ocenitelnaPravaField
            End Get
            Set
                Me.ocenitelnaPravaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PovolenkyEmiseLimity() As PovolenkyEmiseLimityType
            Get
                Return Me.povolenkyEmiseLimityField
            End Get
            Set
                Me.povolenkyEmiseLimityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekNehmotnyDrobny() As MajetekNehmotnyDrobnyType
            Get
                Return Me.majetekNehmotnyDrobnyField
            End Get
            Set
                Me.majetekNehmotnyDrobnyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekNehmotnyOstatni() As MajetekNehmotnyOstatniType
            Get
                Return Me.majetekNehmotnyOstatniField
            End Get
            Set
                Me.majetekNehmotnyOstatniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekNehmotnyNedokonceny() As MajetekNehmotnyNedokoncenyType
            Get
                Return Me.majetekNehmotnyNedokoncenyField
            End Get
            Set
                Me.majetekNehmotnyNedokoncenyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekNehmotnyUcetUsporadaci() As MajetekNehmotnyUcetUsporadaciType
            Get
                Return Me.majetekNehmotnyUcetUsporadaciField
            End Get
            Set
                Me.majetekNehmotnyUcetUsporadaciField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekNehmotnyZalohy() As MajetekNehmotnyZalohyType
            Get
                Return Me.majetekNehmotnyZalohyField
            End Get
            Set
                Me.majetekNehmotnyZalohyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekNehmotnyDlouhodobyProdej() As MajetekNehmotnyDlouhodobyProdejType
            Get
                Return Me.majetekNehmotnyDlouhodobyProdejField
            End Get
            Set
                Me.majetekNehmotnyDlouhodobyProdejField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekHmotnySoucet() As MajetekHmotnySoucetType
            Get
                Return Me.majetekHmotnySoucetField
            End Get
            Set
                Me.majetekHmotnySoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Pozemky() As PozemkyType
            Get
                Return Me.pozemkyField
            End Get
            Set
                Me.pozemkyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PredmetyKulturni() As UmeleckaDilaType
            Get
                Return Me.predmetyKulturniField
            End Get
            Set
                Me.predmetyKulturniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Stavby() As StavbyType
            Get
                Return Me.stavbyField
            End Get
            Set
                Me.stavbyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property VeciMoviteSamostatne() As VeciMoviteSamostatneType
            Get
                Return Me.veciMoviteSamostatneField
            End Get
            Set
                Me.veciMoviteSamostatneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property PorostyTrvale() As PorostyTrvaleType
            Get
                Return Me.porostyTrvaleField
            End Get
            Set
                Me.porostyTrvaleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekHmotnyDrobny() As MajetekHmotnyDrobnyType
            Get
                Return Me.majetekHmotnyDrobnyField
            End Get
            Set
                Me.majetekHmotnyDrobnyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekHmotnyOstatni() As MajetekHmotnyOstatniType
            Get
                Return Me.majetekHmotnyOstatniField
            End Get
            Set
                Me.majetekHmotnyOstatniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekHmotnyNedokonceny() As MajetekHmotnyNedokoncenyType
            Get
                Return Me.majetekHmotnyNedokoncenyField
            End Get
            Set
                Me.majetekHmotnyNedokoncenyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekHmotnyUcetUsporadaci() As MajetekHmotnyUcetUsporadaciType
            Get
                Return Me.majetekHmotnyUcetUsporadaciField
            End Get
            Set
                Me.majetekHmotnyUcetUsporadaciField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekHmotnyZalohy() As MajetekHmotnyZalohyType
            Get
                Return Me.majetekHmotnyZalohyField
            End Get
            Set
                Me.majetekHmotnyZalohyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekHmotnyDlouhodobyProdej() As MajetekHmotnyDlouhodobyProdejType
            Get
                Return Me.majetekHmotnyDlouhodobyProdejField
            End Get
            Set
                Me.majetekHmotnyDlouhodobyProdejField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekFinancniSoucet() As MajetekFinancniSoucetType
            Get
                Return Me.majetekFinancniSoucetField
            End Get
            Set
                Me.majetekFinancniSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekUcastOsobyRozhodujici() As MajetekUcastOsobyRozhodujiciType
            Get
                Return Me.majetekUcastOsobyRozhodujiciField
            End Get
            Set
                Me.majetekUcastOsobyRozhodujiciField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekUcastOsobyPodstatne() As MajetekUcastOsobyPodstatneType
            Get
                Return Me.majetekUcastOsobyPodstatneField
            End Get
            Set
                Me.majetekUcastOsobyPodstatneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PapiryCenneDluhove() As PapiryCenneDluzneType
            Get
                Return Me.papiryCenneDluhoveField
            End Get
            Set
                Me.papiryCenneDluhoveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PujckyDlouhodobe() As PujckyDlouhodobeType
            Get
                Return Me.pujckyDlouhodobeField
            End Get
            Set
                Me.pujckyDlouhodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VkladyTerminovaneDlouhodobe() As VkladyTerminovaneDlouhodobeType
            Get
                Return Me.vkladyTerminovaneDlouhodobeField
            End Get
            Set
                Me.vkladyTerminovaneDlouhodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MajetekFinancniOstatni() As MajetekFinancniOstatniType
            Get
                Return Me.majetekFinancniOstatniField
            End Get
            Set
                Me.majetekFinancniOstatniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekFinancniDlouhodobyPorizovany() As MajetekFinancniDlouhodobyType
            Get
                Return Me.majetekFinancniDlouhodobyPorizovanyField
            End Get
            Set
                Me.majetekFinancniDlouhodobyPorizovanyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekFinancniDlouhodobyZalohyPoskytnute() As MajetekFinancniDlouhodobyZalohyPoskytnuteType
            Get
                Return Me.majetekFinancniDlouhodobyZalohyPoskytnuteField
            End Get
            Set
                Me.majetekFinancniDlouhodobyZalohyPoskytnuteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyDlouhodobeSoucet() As PohledavkyDlouhodobeSoucetType
            Get
                Return Me.pohledavkyDlouhodobeSoucetField
            End Get
            Set
                Me.pohledavkyDlouhodobeSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VypomociPoskytnuteDlouhodobeFinancniNavratne() As VypomociPoskytnuteDlouhodobeFinancniNavratneType
            Get
                Return Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField
            End Get
            Set
                Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyUverPostoupenyDlouhodobe() As PohledavkyUverPostoupenyDlouhodobeType
            Get
                Return Me.pohledavkyUverPostoupenyDlouhodobeField
            End Get
            Set
                Me.pohledavkyUverPostoupenyDlouhodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyDlouhodobePoskytnute() As ZalohyDlouhodobePoskytnuteType
            Get
                Return Me.zalohyDlouhodobePoskytnuteField
            End Get
            Set
                Me.zalohyDlouhodobePoskytnuteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyDlouhodobeRuceni() As PohledavkyDlouhodobeRuceniType
            Get
                Return Me.pohledavkyDlouhodobeRuceniField
            End Get
            Set
                Me.pohledavkyDlouhodobeRuceniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyDlouhodobeNastrojeSpolufinancovaneZahranici() As PohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciType
            Get
                Return Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField
            End Get
            Set
                Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyDlouhodobeOstatni() As PohledavkyDlouhodobeOstatniType
            Get
                Return Me.pohledavkyDlouhodobeOstatniField
            End Get
            Set
                Me.pohledavkyDlouhodobeOstatniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyDlouhodobePoskytnuteTransfery() As ZalohyDlouhodobePoskytnuteTransferyType
            Get
                Return Me.zalohyDlouhodobePoskytnuteTransferyField
            End Get
            Set
                Me.zalohyDlouhodobePoskytnuteTransferyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property AktivaObeznaSoucet() As AktivaObeznaSoucetType
            Get
                Return Me.aktivaObeznaSoucetField
            End Get
            Set
                Me.aktivaObeznaSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZasobySoucet() As ZasobySoucetType
            Get
                Return Me.zasobySoucetField
            End Get
            Set
                Me.zasobySoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MaterialPorizeni() As MaterialPorizeniType
            Get
                Return Me.materialPorizeniField
            End Get
            Set
                Me.materialPorizeniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MaterialSklad() As MaterialSkladType
            Get
                Return Me.materialSkladField
            End Get
            Set
                Me.materialSkladField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property MaterialCesta() As MaterialCestaType
            Get
                Return Me.materialCestaField
            End Get
            Set
                Me.materialCestaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property VyrobaNedokoncena() As VyrobaNedokoncenaType
            Get
                Return Me.vyrobaNedokoncenaField
            End Get
            Set
                Me.vyrobaNedokoncenaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property VyrobaPolotovary() As VyrobaPolotovaryType
            Get
                Return Me.vyrobaPolotovaryField
            End Get
            Set
                Me.vyrobaPolotovaryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Vyrobky() As VyrobkyType
            Get
                Return Me.vyrobkyField
            End Get
            Set
                Me.vyrobkyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property ZboziPorizeni() As ZboziPorizeniType
            Get
                Return Me.zboziPorizeniField
            End Get
            Set
                Me.zboziPorizeniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property ZboziSklad() As ZboziSkladType
            Get
                Return Me.zboziSkladField
            End Get
            Set
                Me.zboziSkladField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property ZboziCesta() As ZboziCestaType
            Get
                Return Me.zboziCestaField
            End Get
            Set
                Me.zboziCestaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZasobyOstatni() As ZasobyOstatniType
            Get
                Return Me.zasobyOstatniField
            End Get
            Set
                Me.zasobyOstatniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyKratkodobeSoucet() As PohledavkyKratkodobeSoucetType
            Get
                Return Me.pohledavkyKratkodobeSoucetField
            End Get
            Set
                Me.pohledavkyKratkodobeSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Odberatele() As OdberateleType
            Get
                Return Me.odberateleField
            End Get
            Set
                Me.odberateleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property SmenkyInkaso() As SmenkyInkasoType
            Get
                Return Me.smenkyInkasoField
            End Get
            Set
                Me.smenkyInkasoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property PapiryCenneEskontovanePohledavky() As PapiryCenneEskontovanePohledavkyType
            Get
                Return Me.papiryCenneEskontovanePohledavkyField
            End Get
            Set
                Me.papiryCenneEskontovanePohledavkyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyKratkodobePoskytnute() As ZalohyKratkodobePoskytnuteType
            Get
                Return Me.zalohyKratkodobePoskytnuteField
            End Get
            Set
                Me.zalohyKratkodobePoskytnuteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyJineCinnostHlavni() As PohledavkyJineCinnostHlavniType
            Get
                Return Me.pohledavkyJineCinnostHlavniField
            End Get
            Set
                Me.pohledavkyJineCinnostHlavniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VypomocPoskytnutaKratkodobaNavratna() As VypomocPoskytnutaKratkodobaNavratnaType
            Get
                Return Me.vypomocPoskytnutaKratkodobaNavratnaField
            End Get
            Set
                Me.vypomocPoskytnutaKratkodobaNavratnaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyKratkodobeUveryPostoupene() As PohledavkyKratkodobeUveryPostoupeneType
            Get
                Return Me.pohledavkyKratkodobeUveryPostoupeneField
            End Get
            Set
                Me.pohledavkyKratkodobeUveryPostoupeneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyDanePrerozdelene() As PohledavkyDanePrerozdeleneType
            Get
                Return Me.pohledavkyDanePrerozdeleneField
            End Get
            Set
                Me.pohledavkyDanePrerozdeleneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property PohledavkyZamestnanci() As PohledavkyZamestnanciType
            Get
                Return Me.pohledavkyZamestnanciField
            End Get
            Set
                Me.pohledavkyZamestnanciField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZabezpeceniSocialni() As ZabezpeceniSocialniType
            Get
                Return Me.zabezpeceniSocialniField
            End Get
            Set
                Me.zabezpeceniSocialniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PojisteniZdravotni() As PojisteniZdravotniType
            Get
                Return Me.pojisteniZdravotniField
            End Get
            Set
                Me.pojisteniZdravotniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property SporeniDuchodove() As SporeniDuchodoveType
            Get
                Return Me.sporeniDuchodoveField
            End Get
            Set
                Me.sporeniDuchodoveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property DanPrijemTrida3() As DanPrijemTrida3Type
            Get
                Return Me.danPrijemTrida3Field
            End Get
            Set
                Me.danPrijemTrida3Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DanePrimeJine() As DanePrimeJineType
            Get
                Return Me.danePrimeJineField
            End Get
            Set
                Me.danePrimeJineField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property DPH() As DPHType
            Get
                Return Me.dPHField
            End Get
            Set
                Me.dPHField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DanePoplatkyJine() As DanePoplatkyJineType
            Get
                Return Me.danePoplatkyJineField
            End Get
            Set
                Me.danePoplatkyJineField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyInstituceVladniUstredni() As PohledavkyInstituceVladniUstredniType
            Get
                Return Me.pohledavkyInstituceVladniUstredniField
            End Get
            Set
                Me.pohledavkyInstituceVladniUstredniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyInstituceVladniMistni() As PohledavkyInstituceVladniMistniType
            Get
                Return Me.pohledavkyInstituceVladniMistniField
            End Get
            Set
                Me.pohledavkyInstituceVladniMistniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyKratkodobeRuceni() As PohledavkyKratkodobeRuceniType
            Get
                Return Me.pohledavkyKratkodobeRuceniField
            End Get
            Set
                Me.pohledavkyKratkodobeRuceniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property OperaceOpceTerminove() As OperaceOpceTerminoveType
            Get
                Return Me.operaceOpceTerminoveField
            End Get
            Set
                Me.operaceOpceTerminoveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyZajisteniFinancni() As PohledavkyZajisteniFinancniType
            Get
                Return Me.pohledavkyZajisteniFinancniField
            End Get
            Set
                Me.pohledavkyZajisteniFinancniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyDluhopisyVydane() As PohledavkyDluhopisyVydaneType
            Get
                Return Me.pohledavkyDluhopisyVydaneField
            End Get
            Set
                Me.pohledavkyDluhopisyVydaneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyKratkodobeNastrojeSpolufinancovaneZahranici() As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType
            Get
                Return Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField
            End Get
            Set
                Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyKratkodobeTransferyPoskytnute() As ZalohyKratkodobeTransferyPoskytnuteType
            Get
                Return Me.zalohyKratkodobeTransferyPoskytnuteField
            End Get
            Set
                Me.zalohyKratkodobeTransferyPoskytnuteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property NakladyPristiObdobi() As NakladyPristiObdobiType
            Get
                Return Me.nakladyPristiObdobiField
            End Get
            Set
                Me.nakladyPristiObdobiField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property PrijmyPristiObdobi() As PrijmyPristiObdobiType
            Get
                Return Me.prijmyPristiObdobiField
            End Get
            Set
                Me.prijmyPristiObdobiField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property UctyDohadneAktivni() As UctyDohadneAktivniType
            Get
                Return Me.uctyDohadneAktivniField
            End Get
            Set
                Me.uctyDohadneAktivniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PohledavkyOstatniKratkodobe() As PohledavkyOstatniKratkodobeType
            Get
                Return Me.pohledavkyOstatniKratkodobeField
            End Get
            Set
                Me.pohledavkyOstatniKratkodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property MajetekFinancniKratkodobySoucet() As MajetekFinancniKratkodobySoucetType
            Get
                Return Me.majetekFinancniKratkodobySoucetField
            End Get
            Set
                Me.majetekFinancniKratkodobySoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property PapiryCenneMajetkove() As PapiryCenneMajetkoveType
            Get
                Return Me.papiryCenneMajetkoveField
            End Get
            Set
                Me.papiryCenneMajetkoveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PapiryCenneDluhoveObchodovatelne() As PapiryCenneDluzneObchodovatelneType
            Get
                Return Me.papiryCenneDluhoveObchodovatelneField
            End Get
            Set
                Me.papiryCenneDluhoveObchodovatelneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PapiryCenneJine() As PapiryCenneJineType
            Get
                Return Me.papiryCenneJineField
            End Get
            Set
                Me.papiryCenneJineField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VkladyTerminovaneKratkodobe() As VkladyTerminovaneKratkodobeType
            Get
                Return Me.vkladyTerminovaneKratkodobeField
            End Get
            Set
                Me.vkladyTerminovaneKratkodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UctyBezneJine() As UctyBezneJineType
            Get
                Return Me.uctyBezneJineField
            End Get
            Set
                Me.uctyBezneJineField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property UcetBezny() As UcetBeznyType
            Get
                Return Me.ucetBeznyField
            End Get
            Set
                Me.ucetBeznyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UcetBeznyZakladniCelkySamospravniUzemni() As UcetBeznyZakladniCelkySamospravniUzemniType
            Get
                Return Me.ucetBeznyZakladniCelkySamospravniUzemniField
            End Get
            Set
                Me.ucetBeznyZakladniCelkySamospravniUzemniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UctyBezneFondCelkySamospravniUzemni() As UctyBezneFondCelkySamospravniUzemniType
            Get
                Return Me.uctyBezneFondCelkySamospravniUzemniField
            End Get
            Set
                Me.uctyBezneFondCelkySamospravniUzemniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Ceniny() As CeninyType
            Get
                Return Me.ceninyField
            End Get
            Set
                Me.ceninyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property PenizeCesta() As PenizeCestaType
            Get
                Return Me.penizeCestaField
            End Get
            Set
                Me.penizeCestaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Pokladna() As PokladnaType
            Get
                Return Me.pokladnaField
            End Get
            Set
                Me.pokladnaField = value
            End Set
        End Property
    End Class
End Namespace
