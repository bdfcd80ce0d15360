Namespace vMon

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PasivaType", [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaPO:v1")>  _
    Public Class PasivaType1

        Private pasivaSoucetField As PasivaSoucetType

        Private kapitalVlastniSoucetField As KapitalVlastniSoucetType

        Private jednotkaUcetniJmeniSoucetField As JednotkaUcetniJmeniSoucetType

        Private jednotkaUcetniJmeniField As JednotkaUcetniJmeniType

        Private transferyPorizeniMajetekDlouhodobyField As TransferyPorizeniMajetekDlouhodobyType

        Private rozdilyKurzoveField As RozdilyKurzoveType1

        Private rozdilyOcenovaciPrvotniPouzitiMetodyField As RozdilyOcenovaciPrvotniPouzitiMetodyType

        Private rozdilyOcenovaciJineField As RozdilyOcenovaciJineType

        Private opravyObdobiMinulaField As OpravyObdobiMinulaType1

        Private fondyJednotkaUcetniSoucetField As FondyJednotkaUcetniSoucetType

        Private fondOdmenField As FondOdmenType

        Private fondKulturnichASocialnichPotrebField As FondKulturnichASocialnichPotrebType

        Private fondRezervniVysledekHospodareniZlepsenyField As FondRezervniVysledekHospodareniZlepsenyType

        Private fondRezervniTitulyOstatniField As FondRezervniTitulyOstatniType

        Private fondReprodukceMajetkuField As FondReprodukceMajetkuType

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

        Private zavazkyKratkodobeOstatniField As ZavazkyKratkodobeOstatniType

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PasivaSoucet() As PasivaSoucetType
            Get
                Return Me.pasivaSoucetField
            End Get
            Set
                Me.pasivaSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property KapitalVlastniSoucet() As KapitalVlastniSoucetType
            Get
                Return Me.kapitalVlastniSoucetField
            End Get
            Set
                Me.kapitalVlastniSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property JednotkaUcetniJmeniSoucet() As JednotkaUcetniJmeniSoucetType
            Get
                Return Me.jednotkaUcetniJmeniSoucetField
            End Get
            Set
                Me.jednotkaUcetniJmeniSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property JednotkaUcetniJmeni() As JednotkaUcetniJmeniType
            Get
                Return Me.jednotkaUcetniJmeniField
            End Get
            Set
                Me.jednotkaUcetniJmeniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property TransferyPorizeniMajetekDlouhodoby() As TransferyPorizeniMajetekDlouhodobyType
            Get
                Return Me.transferyPorizeniMajetekDlouhodobyField
            End Get
            Set
                Me.transferyPorizeniMajetekDlouhodobyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property RozdilyKurzove() As RozdilyKurzoveType1
            Get
                Return Me.rozdilyKurzoveField
            End Get
            Set
                Me.rozdilyKurzoveField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property RozdilyOcenovaciPrvotniPouzitiMetody() As RozdilyOcenovaciPrvotniPouzitiMetodyType
            Get
                Return Me.rozdilyOcenovaciPrvotniPouzitiMetodyField
            End Get
            Set
                Me.rozdilyOcenovaciPrvotniPouzitiMetodyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property RozdilyOcenovaciJine() As RozdilyOcenovaciJineType
            Get
                Return Me.rozdilyOcenovaciJineField
            End Get
            Set
                Me.rozdilyOcenovaciJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property OpravyObdobiMinula() As OpravyObdobiMinulaType1
            Get
                Return Me.opravyObdobiMinulaField
            End Get
            Set
                Me.opravyObdobiMinulaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property FondyJednotkaUcetniSoucet() As FondyJednotkaUcetniSoucetType
            Get
                Return Me.fondyJednotkaUcetniSoucetField
            End Get
            Set
                Me.fondyJednotkaUcetniSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property FondOdmen() As FondOdmenType
            Get
                Return Me.fondOdmenField
            End Get
            Set
                Me.fondOdmenField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property FondKulturnichASocialnichPotreb() As FondKulturnichASocialnichPotrebType
            Get
                Return Me.fondKulturnichASocialnichPotrebField
            End Get
            Set
                Me.fondKulturnichASocialnichPotrebField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property FondRezervniVysledekHospodareniZlepseny() As FondRezervniVysledekHospodareniZlepsenyType
            Get
                Return Me.fondRezervniVysledekHospodareniZlepsenyField
            End Get
            Set
                Me.fondRezervniVysledekHospodareniZlepsenyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property FondRezervniTitulyOstatni() As FondRezervniTitulyOstatniType
            Get
                Return Me.fondRezervniTitulyOstatniField
            End Get
            Set
                Me.fondRezervniTitulyOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property FondReprodukceMajetku() As FondReprodukceMajetkuType
            Get
                Return Me.fondReprodukceMajetkuField
            End Get
            Set
                Me.fondReprodukceMajetkuField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VysledekHospodareniSoucet() As VysledekHospodareniSoucetType
            Get
                Return Me.vysledekHospodareniSoucetField
            End Get
            Set
                Me.vysledekHospodareniSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VysledekHospodareniObdobiBezne() As VysledekHospodareniObdobiBezneType
            Get
                Return Me.vysledekHospodareniObdobiBezneField
            End Get
            Set
                Me.vysledekHospodareniObdobiBezneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VysledekHospodareniSchvalovaciRizeni() As VysledekHospodareniSchvalovaciRizeniType
            Get
                Return Me.vysledekHospodareniSchvalovaciRizeniField
            End Get
            Set
                Me.vysledekHospodareniSchvalovaciRizeniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VysledekHospodareniObdobiMinula() As VysledekHospodareniObdobiMinulaType
            Get
                Return Me.vysledekHospodareniObdobiMinulaField
            End Get
            Set
                Me.vysledekHospodareniObdobiMinulaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZdrojeCiziSoucet() As ZdrojeCiziSoucetType
            Get
                Return Me.zdrojeCiziSoucetField
            End Get
            Set
                Me.zdrojeCiziSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property RezervySoucet() As RezervySoucetType
            Get
                Return Me.rezervySoucetField
            End Get
            Set
                Me.rezervySoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property Rezervy() As RezervyType
            Get
                Return Me.rezervyField
            End Get
            Set
                Me.rezervyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyDlouhodobeSoucet() As ZavazkyDlouhodobeSoucetType
            Get
                Return Me.zavazkyDlouhodobeSoucetField
            End Get
            Set
                Me.zavazkyDlouhodobeSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UveryDlouhodobe() As UveryDlouhodobeType
            Get
                Return Me.uveryDlouhodobeField
            End Get
            Set
                Me.uveryDlouhodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VypomociDlouhodobeFinancniPrijateNavratne() As VypomociDlouhodobeFinancniPrijateNavratneType
            Get
                Return Me.vypomociDlouhodobeFinancniPrijateNavratneField
            End Get
            Set
                Me.vypomociDlouhodobeFinancniPrijateNavratneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyPrijateDlouhodobe() As ZalohyPrijateDlouhodobeType
            Get
                Return Me.zalohyPrijateDlouhodobeField
            End Get
            Set
                Me.zalohyPrijateDlouhodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyDlouhodobeNastrojeSpolufinancovaniZahranici() As ZavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciType
            Get
                Return Me.zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField
            End Get
            Set
                Me.zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyOstatniDlouhodobe() As ZavazkyOstatniDlouhodobeType
            Get
                Return Me.zavazkyOstatniDlouhodobeField
            End Get
            Set
                Me.zavazkyOstatniDlouhodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyDlouhodobePrijateTransfery() As ZalohyDlouhodobePrijateTransferyType
            Get
                Return Me.zalohyDlouhodobePrijateTransferyField
            End Get
            Set
                Me.zalohyDlouhodobePrijateTransferyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyKratkodobeSoucet() As ZavazkyKratkodobeSoucetType
            Get
                Return Me.zavazkyKratkodobeSoucetField
            End Get
            Set
                Me.zavazkyKratkodobeSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UveryKratkodobe() As UveryKratkodobeType
            Get
                Return Me.uveryKratkodobeField
            End Get
            Set
                Me.uveryKratkodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PujckyJineKratkodobe() As PujckyJineKratkodobeType
            Get
                Return Me.pujckyJineKratkodobeField
            End Get
            Set
                Me.pujckyJineKratkodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Dodavatele() As DodavateleType
            Get
                Return Me.dodavateleField
            End Get
            Set
                Me.dodavateleField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyPrijateKratkodobe() As ZalohyPrijateKratkodobeType
            Get
                Return Me.zalohyPrijateKratkodobeField
            End Get
            Set
                Me.zalohyPrijateKratkodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VypomociFinancniPrijateNavratneKratkodobe() As VypomociFinancniPrijateNavratneKratkodobeType
            Get
                Return Me.vypomociFinancniPrijateNavratneKratkodobeField
            End Get
            Set
                Me.vypomociFinancniPrijateNavratneKratkodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property Zamestnanci() As ZamestnanciType
            Get
                Return Me.zamestnanciField
            End Get
            Set
                Me.zamestnanciField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyZamestnancumJine() As ZavazkyZamestnancumJineType
            Get
                Return Me.zavazkyZamestnancumJineField
            End Get
            Set
                Me.zavazkyZamestnancumJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZabezpeceniSocialni() As ZabezpeceniSocialniType
            Get
                Return Me.zabezpeceniSocialniField
            End Get
            Set
                Me.zabezpeceniSocialniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PojisteniZdravotni() As PojisteniZdravotniType
            Get
                Return Me.pojisteniZdravotniField
            End Get
            Set
                Me.pojisteniZdravotniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property SporeniDuchodove() As SporeniDuchodoveType
            Get
                Return Me.sporeniDuchodoveField
            End Get
            Set
                Me.sporeniDuchodoveField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property DanPrijemTrida3() As DanPrijemTrida3Type
            Get
                Return Me.danPrijemTrida3Field
            End Get
            Set
                Me.danPrijemTrida3Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property DanePrimeJine() As DanePrimeJineType
            Get
                Return Me.danePrimeJineField
            End Get
            Set
                Me.danePrimeJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property DPH() As DPHType
            Get
                Return Me.dPHField
            End Get
            Set
                Me.dPHField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property DanePoplatkyJine() As DanePoplatkyJineType
            Get
                Return Me.danePoplatkyJineField
            End Get
            Set
                Me.danePoplatkyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyOsobyMimoInstituceVladni() As ZavazkyOsobyMimoInstituceVladniType
            Get
                Return Me.zavazkyOsobyMimoInstituceVladniField
            End Get
            Set
                Me.zavazkyOsobyMimoInstituceVladniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyInstituceVladniUstredniVybrane() As ZavazkyInstituceVladniUstredniVybraneType
            Get
                Return Me.zavazkyInstituceVladniUstredniVybraneField
            End Get
            Set
                Me.zavazkyInstituceVladniUstredniVybraneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyInstituceVladniMistniVybrane() As ZavazkyInstituceVladniMistniVybraneType
            Get
                Return Me.zavazkyInstituceVladniMistniVybraneField
            End Get
            Set
                Me.zavazkyInstituceVladniMistniVybraneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyKratkodobeNastrojeSpolufinacovaneZahranici() As ZavazkyKratkodobeNastrojeSpolufinacovaneZahraniciType
            Get
                Return Me.zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField
            End Get
            Set
                Me.zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZalohyKratkodobePrijateTransfery() As ZalohyKratkodobePrijateTransferyType
            Get
                Return Me.zalohyKratkodobePrijateTransferyField
            End Get
            Set
                Me.zalohyKratkodobePrijateTransferyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property VydajePristiObdobi() As VydajePristiObdobiType
            Get
                Return Me.vydajePristiObdobiField
            End Get
            Set
                Me.vydajePristiObdobiField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property VynosyPristiObdobi() As VynosyPristiObdobiType
            Get
                Return Me.vynosyPristiObdobiField
            End Get
            Set
                Me.vynosyPristiObdobiField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
        Public Property UctyDohadnePasivni() As UctyDohadnePasivniType
            Get
                Return Me.uctyDohadnePasivniField
            End Get
            Set
                Me.uctyDohadnePasivniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyKratkodobeOstatni() As ZavazkyKratkodobeOstatniType
            Get
                Return Me.zavazkyKratkodobeOstatniField
            End Get
            Set
                Me.zavazkyKratkodobeOstatniField = value
            End Set
        End Property
    End Class

End Namespace
