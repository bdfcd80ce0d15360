Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:RozvahaOSS:v1")>  _
    Partial Public Class PasivaType
        
        ''' <summary>
        ''' Maps one XML element and its children for XmlSerializer. Each private field backs one
        ''' public read/write property, and each property maps to one child element whose local name
        ''' is the property name. The class is typed in the urn:cz:isvs:micr:schemas:RozvahaOSS:v1
        ''' namespace. Most child elements are qualified with the StatementTypes namespace and a
        ''' smaller group with AccountTypes, so an incoming document must use the matching namespace
        ''' on each element for it to bind. No member computes, validates or cross-checks values,
        ''' and the properties can be set in any order.
        ''' </summary>
        Private pasivaSoucetField As PasivaSoucetType
        
        ''' <summary>
        ''' No constructor is declared, so this field and every other backing field start as
        ''' Nothing. They change only when a caller or the deserializer assigns the matching
        ''' property.
        ''' </summary>
        Private kapitalVlastniSoucetField As KapitalVlastniSoucetType
        
        ''' <summary>
        ''' XmlSerializer reads and writes through the public properties, not these private fields.
        ''' Renaming a field leaves the XML unchanged, while renaming a property changes the element
        ''' name it produces and accepts.
        ''' </summary>
        Private jednotkaUcetniJmeniSoucetField As JednotkaUcetniJmeniSoucetType
        
        ''' <summary>
        ''' Because the class carries SerializableAttribute, field-based serializers work with these
        ''' field names directly. A field rename can therefore break data stored by such a
        ''' serializer even though the XML form is unaffected.
        ''' </summary>
        Private jednotkaUcetniJmeniField As JednotkaUcetniJmeniType
        
        ''' <summary>
        ''' The field type name ends in 1, but the XML is unaffected by that suffix, since the
        ''' element name comes from the property.
        ''' </summary>
        Private fondPrivatizaceField As FondPrivatizaceType1
        
        Private rozdilyKurzoveField As RozdilyKurzoveType1
        
        Private rozdilyOcenovaciPrvotniPouzitiMetodyField As RozdilyOcenovaciPrvotniPouzitiMetodyType
        
        Private rozdilyOcenovaciJineField As RozdilyOcenovaciJineType
        
        Private opravyObdobiMinulaField As OpravyObdobiMinulaType1
        
        Private fondyJednotkaUcetniSoucetField As FondyJednotkaUcetniSoucetType
        
        Private fondKulturnichASocialnichPotrebField As FondKulturnichASocialnichPotrebType
        
        Private fondRezervniVysledekHospodareniZlepsenyField As FondRezervniVysledekHospodareniZlepsenyType
        
        Private fondRezervniTitulyOstatniField As FondRezervniTitulyOstatniType
        
        Private vysledekHospodareniSoucetField As VysledekHospodareniSoucetType
        
        Private vysledekHospodareniObdobiBezneField As VysledekHospodareniObdobiBezneType
        
        Private vysledekHospodareniSchvalovaciRizeniField As VysledekHospodareniSchvalovaciRizeniType
        
        Private vysledekHospodareniObdobiMinulaField As VysledekHospodareniObdobiMinulaType
        
        Private ucetHospodareniRozpoctovePrijmovyVydajovySoucetField As UcetHospodareniRozpoctovePrijmovyVydajovySoucetType
        
        Private ucetPrijmovyStatOrganizacniSlozkyField As UcetPrijmovyStatOrganizacniSlozkyType
        
        Private ucetVydajovyZvlastniField As UcetVydajovyZvlastniType
        
        Private ucetHospodareniRozpocetStatniField As UcetHospodareniRozpocetStatniType
        
        Private prijmyVydajeAgregovaneLetaMinulaField As PrijmyVydajeAgregovaneLetaMinulaType
        
        ''' <summary>
        ''' The fields are declared in the same sequence as the properties further down. Keeping the
        ''' two lists aligned makes it easier to check that each property returns and stores its own
        ''' field.
        ''' </summary>
        Private zdrojeCiziSoucetField As ZdrojeCiziSoucetType
        
        Private rezervySoucetField As RezervySoucetType
        
        Private rezervyField As RezervyType
        
        Private zavazkyDlouhodobeSoucetField As ZavazkyDlouhodobeSoucetType
        
        Private uveryDlouhodobeField As UveryDlouhodobeType
        
        Private vypomociDlouhodobeFinancniPrijateNavratneField As VypomociDlouhodobeFinancniPrijateNavratneType
        
        Private zavazkyDlouhodobeDluhopisyVydaneField As ZavazkyDlouhodobeDluhopisyVydaneType
        
        Private zalohyPrijateDlouhodobeField As ZalohyPrijateDlouhodobeType
        
        Private zavazkyDlouhodobeRuceniField As ZavazkyDlouhodobeRuceniType
        
        Private smenkyDlouhodobeField As SmenkyDlouhodobeType
        
        Private zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField As ZavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciType
        
        Private zavazkyOstatniDlouhodobeField As ZavazkyOstatniDlouhodobeType
        
        Private zalohyDlouhodobePrijateTransferyField As ZalohyDlouhodobePrijateTransferyType
        
        ''' <summary>
        ''' Each field holds a separate object of its own type. No field is derived from another, so
        ''' setting one property never updates a neighbouring one.
        ''' </summary>
        Private zavazkyKratkodobeSoucetField As ZavazkyKratkodobeSoucetType
        
        Private uveryKratkodobeField As UveryKratkodobeType
        
        Private dluhopisyEskontovaneKratkodobeField As DluhopisyEskontovaneKratkodobeType
        
        Private zavazkyKratkodobeDluhopisyVydaneField As DluhopisyEmitovaneKratkodobeType
        
        Private pujckyJineKratkodobeField As PujckyJineKratkodobeType
        
        Private dodavateleField As DodavateleType
        
        Private smenkyUhradaField As SmenkyUhradaType
        
        Private zalohyPrijateKratkodobeField As ZalohyPrijateKratkodobeType
        
        Private kauceDelenaSpravaZavazkyField As KauceDelenaSpravaZavazkyType
        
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
        
        Private daneZalohyPrijateField As DaneZalohyPrijateType
        
        Private danePreplatkyField As DanePreplatkyType
        
        Private zavazkyDaneNeprimeVratkyField As ZavazkyDaneNeprimeVratkyType
        
        Private zuctovaniDanePrerozdeleniField As ZuctovaniDanePrerozdeleniType
        
        Private zavazkyExekuceField As ZavazkyExekuceType
        
        Private zavazkyDaneSpravaOstatniField As ZavazkyDaneSpravaOstatniType
        
        Private zavazkyKratkodobeRuceniField As ZavazkyKratkodobeRuceniType
        
        Private operaceOpceTerminoveField As OperaceOpceTerminoveType
        
        Private zavazkyOperaceNeukonceneFinancniField As ZavazkyOperaceNeukonceneFinancniType
        
        Private zavazkyZajisteniFinancniField As ZavazkyZajisteniFinancniType
        
        Private zavazkyPapiryCenneField As ZavazkyPapiryCenneType
        
        Private zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField As ZavazkyKratkodobeNastrojeSpolufinacovaneZahraniciType
        
        Private zalohyKratkodobePrijateTransferyField As ZalohyKratkodobePrijateTransferyType
        
        Private vydajePristiObdobiField As VydajePristiObdobiType
        
        Private vynosyPristiObdobiField As VynosyPristiObdobiType
        
        Private uctyDohadnePasivniField As UctyDohadnePasivniType
        
        ''' <summary>
        ''' Last backing field. Like the others, it holds whatever reference was last assigned, with
        ''' no default instance created on first read.
        ''' </summary>
        Private zavazkyKratkodobeOstatniField As ZavazkyKratkodobeOstatniType
        
        ''' <summary>
        ''' The attribute sets only Namespace, so the serializer takes the element name from the
        ''' property and writes &lt;PasivaSoucet&gt; in the StatementTypes namespace rather than the
        ''' class's own RozvahaOSS namespace. When no explicit Order is given, elements are emitted
        ''' in the order the properties are declared, so this element comes first.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PasivaSoucet() As PasivaSoucetType
            Get
                ' Returns the stored reference as it is, with no lazy creation. After
                ' deserializing a document that lacks this element, the result is Nothing and
                ' callers must test for it before reading members.
                Return Me.pasivaSoucetField
            End Get
            Set
                ' Stores the value without checks. Assigning Nothing makes the serializer leave
                ' the element out on the next write, because the attribute does not set IsNullable
                ' and so no xsi:nil placeholder is produced.
                Me.pasivaSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written second, straight after PasivaSoucet. Moving this property changes where the
        ''' element appears in the output, which matters if a consumer validates element order
        ''' against a schema sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property KapitalVlastniSoucet() As KapitalVlastniSoucetType
            Get
                ' Plain read of the field. Repeated reads return the same instance until something
                ' assigns the property again.
                Return Me.kapitalVlastniSoucetField
            End Get
            Set
                Me.kapitalVlastniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same StatementTypes qualification as the properties above. An element with this local
        ''' name in a different namespace would not bind here and would be skipped as unknown.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property JednotkaUcetniJmeniSoucet() As JednotkaUcetniJmeniSoucetType
            Get
                Return Me.jednotkaUcetniJmeniSoucetField
            End Get
            Set
                Me.jednotkaUcetniJmeniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is JednotkaUcetniJmeni, without the Soucet suffix of the previous
        ''' property. The two are distinct elements and bind independently.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property JednotkaUcetniJmeni() As JednotkaUcetniJmeniType
            Get
                Return Me.jednotkaUcetniJmeniField
            End Get
            Set
                Me.jednotkaUcetniJmeniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The CLR type FondPrivatizaceType1 has a trailing 1, but the element is still named
        ''' FondPrivatizace because no ElementName is supplied. Renaming the type does not change
        ''' the XML, while renaming the property does.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property FondPrivatizace() As FondPrivatizaceType1
            Get
                Return Me.fondPrivatizaceField
            End Get
            Set
                Me.fondPrivatizaceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like FondPrivatizace, the element name RozdilyKurzove comes from the property, not from
        ''' the CLR type RozdilyKurzoveType1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property RozdilyKurzove() As RozdilyKurzoveType1
            Get
                Return Me.rozdilyKurzoveField
            End Get
            Set
                Me.rozdilyKurzoveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An ordinary read/write mapping. Leaving it Nothing simply drops the element from output
        ''' without affecting neighbouring elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property RozdilyOcenovaciPrvotniPouzitiMetody() As RozdilyOcenovaciPrvotniPouzitiMetodyType
            Get
                Return Me.rozdilyOcenovaciPrvotniPouzitiMetodyField
            End Get
            Set
                Me.rozdilyOcenovaciPrvotniPouzitiMetodyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property RozdilyOcenovaciJine() As RozdilyOcenovaciJineType
            Get
                Return Me.rozdilyOcenovaciJineField
            End Get
            Set
                Me.rozdilyOcenovaciJineField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The type name ends in 1 while the element is written as OpravyObdobiMinula. Code that
        ''' looks up this element by name in raw XML must use the property name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property OpravyObdobiMinula() As OpravyObdobiMinulaType1
            Get
                Return Me.opravyObdobiMinulaField
            End Get
            Set
                Me.opravyObdobiMinulaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' StatementTypes element. Reading it has no effect on the values of the individual Fond
        ''' properties that follow; each is stored separately.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property FondyJednotkaUcetniSoucet() As FondyJednotkaUcetniSoucetType
            Get
                Return Me.fondyJednotkaUcetniSoucetField
            End Get
            Set
                Me.fondyJednotkaUcetniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The getter and setter simply pass the field through, so any object assigned here is
        ''' returned unchanged by the next read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property FondKulturnichASocialnichPotreb() As FondKulturnichASocialnichPotrebType
            Get
                Return Me.fondKulturnichASocialnichPotrebField
            End Get
            Set
                Me.fondKulturnichASocialnichPotrebField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer needs a public getter and setter to round-trip this element. Removing
        ''' either accessor would stop it from being read or written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property FondRezervniVysledekHospodareniZlepseny() As FondRezervniVysledekHospodareniZlepsenyType
            Get
                Return Me.fondRezervniVysledekHospodareniZlepsenyField
            End Get
            Set
                Me.fondRezervniVysledekHospodareniZlepsenyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property FondRezervniTitulyOstatni() As FondRezervniTitulyOstatniType
            Get
                Return Me.fondRezervniTitulyOstatniField
            End Get
            Set
                Me.fondRezervniTitulyOstatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Begins another run of StatementTypes elements. Its value is stored independently of the
        ''' three VysledekHospodareni properties after it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VysledekHospodareniSoucet() As VysledekHospodareniSoucetType
            Get
                Return Me.vysledekHospodareniSoucetField
            End Get
            Set
                Me.vysledekHospodareniSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing links this property to VysledekHospodareniSoucet. Callers that need the two to
        ''' agree must keep them in step themselves.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VysledekHospodareniObdobiBezne() As VysledekHospodareniObdobiBezneType
            Get
                Return Me.vysledekHospodareniObdobiBezneField
            End Get
            Set
                Me.vysledekHospodareniObdobiBezneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VysledekHospodareniSchvalovaciRizeni() As VysledekHospodareniSchvalovaciRizeniType
            Get
                Return Me.vysledekHospodareniSchvalovaciRizeniField
            End Get
            Set
                Me.vysledekHospodareniSchvalovaciRizeniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A pass-through accessor with the same null behaviour as the others: absent in input
        ''' means Nothing, and Nothing on output means no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VysledekHospodareniObdobiMinula() As VysledekHospodareniObdobiMinulaType
            Get
                Return Me.vysledekHospodareniObdobiMinulaField
            End Get
            Set
                Me.vysledekHospodareniObdobiMinulaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is the full property name. Shortening the property would change the
        ''' element it reads and writes and break existing documents.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UcetHospodareniRozpoctovePrijmovyVydajovySoucet() As UcetHospodareniRozpoctovePrijmovyVydajovySoucetType
            Get
                Return Me.ucetHospodareniRozpoctovePrijmovyVydajovySoucetField
            End Get
            Set
                Me.ucetHospodareniRozpoctovePrijmovyVydajovySoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' StatementTypes element within the run between
        ''' UcetHospodareniRozpoctovePrijmovyVydajovySoucet and PrijmyVydajeAgregovaneLetaMinula.
        ''' Declaration order places it second in that run.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UcetPrijmovyStatOrganizacniSlozky() As UcetPrijmovyStatOrganizacniSlozkyType
            Get
                Return Me.ucetPrijmovyStatOrganizacniSlozkyField
            End Get
            Set
                Me.ucetPrijmovyStatOrganizacniSlozkyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UcetVydajovyZvlastni() As UcetVydajovyZvlastniType
            Get
                Return Me.ucetVydajovyZvlastniField
            End Get
            Set
                Me.ucetVydajovyZvlastniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No shared state exists between this and the other Ucet properties. Each holds its own
        ''' object reference.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UcetHospodareniRozpocetStatni() As UcetHospodareniRozpocetStatniType
            Get
                Return Me.ucetHospodareniRozpocetStatniField
            End Get
            Set
                Me.ucetHospodareniRozpocetStatniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the run before ZdrojeCiziSoucet. Inserting new properties here would shift the
        ''' position of every later element in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PrijmyVydajeAgregovaneLetaMinula() As PrijmyVydajeAgregovaneLetaMinulaType
            Get
                Return Me.prijmyVydajeAgregovaneLetaMinulaField
            End Get
            Set
                Me.prijmyVydajeAgregovaneLetaMinulaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Starts another StatementTypes run. The value stays separate from RezervySoucet and
        ''' ZavazkyDlouhodobeSoucet, and nothing sums child values into it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZdrojeCiziSoucet() As ZdrojeCiziSoucetType
            Get
                Return Me.zdrojeCiziSoucetField
            End Get
            Set
                Me.zdrojeCiziSoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element &lt;RezervySoucet&gt; is distinct from &lt;Rezervy&gt; below. Swapping the
        ''' two property declarations would swap their order in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property RezervySoucet() As RezervySoucetType
            Get
                Return Me.rezervySoucetField
            End Get
            Set
                Me.rezervySoucetField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shortest element name in the class. It binds only to a Rezervy element in the
        ''' StatementTypes namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property Rezervy() As RezervyType
            Get
                Return Me.rezervyField
            End Get
            Set
                Me.rezervyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Heads the group of properties up to ZalohyDlouhodobePrijateTransfery. The setter accepts
        ''' any value regardless of what those properties hold.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyDlouhodobeSoucet() As ZavazkyDlouhodobeSoucetType
            Get
                Return Me.zavazkyDlouhodobeSoucetField
            End Get
            Set
                Me.zavazkyDlouhodobeSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UveryDlouhodobe() As UveryDlouhodobeType
            Get
                Return Me.uveryDlouhodobeField
            End Get
            Set
                Me.uveryDlouhodobeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pass-through property. An instance shared between two PasivaType objects would be
        ''' visible through both, because the setter keeps the reference it receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VypomociDlouhodobeFinancniPrijateNavratne() As VypomociDlouhodobeFinancniPrijateNavratneType
            Get
                Return Me.vypomociDlouhodobeFinancniPrijateNavratneField
            End Get
            Set
                Me.vypomociDlouhodobeFinancniPrijateNavratneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyDlouhodobeDluhopisyVydane() As ZavazkyDlouhodobeDluhopisyVydaneType
            Get
                Return Me.zavazkyDlouhodobeDluhopisyVydaneField
            End Get
            Set
                Me.zavazkyDlouhodobeDluhopisyVydaneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' StatementTypes-qualified. A document that places this element in the AccountTypes
        ''' namespace would leave it Nothing after deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyPrijateDlouhodobe() As ZalohyPrijateDlouhodobeType
            Get
                Return Me.zalohyPrijateDlouhodobeField
            End Get
            Set
                Me.zalohyPrijateDlouhodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyDlouhodobeRuceni() As ZavazkyDlouhodobeRuceniType
            Get
                Return Me.zavazkyDlouhodobeRuceniField
            End Get
            Set
                Me.zavazkyDlouhodobeRuceniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ordinary mapping between ZavazkyDlouhodobeRuceni and
        ''' ZavazkyDlouhodobeNastrojeSpolufinancovaniZahranici in output order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property SmenkyDlouhodobe() As SmenkyDlouhodobeType
            Get
                Return Me.smenkyDlouhodobeField
            End Get
            Set
                Me.smenkyDlouhodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyDlouhodobeNastrojeSpolufinancovaniZahranici() As ZavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciType
            Get
                Return Me.zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField
            End Get
            Set
                Me.zavazkyDlouhodobeNastrojeSpolufinancovaniZahraniciField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored and returned without alteration, like every other property here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyOstatniDlouhodobe() As ZavazkyOstatniDlouhodobeType
            Get
                Return Me.zavazkyOstatniDlouhodobeField
            End Get
            Set
                Me.zavazkyOstatniDlouhodobeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Closes the run that starts at ZavazkyDlouhodobeSoucet. The next property begins a
        ''' separate group.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyDlouhodobePrijateTransfery() As ZalohyDlouhodobePrijateTransferyType
            Get
                Return Me.zalohyDlouhodobePrijateTransferyField
            End Get
            Set
                Me.zalohyDlouhodobePrijateTransferyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of the short-term properties that follow. No code here recalculates it when
        ''' they change.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyKratkodobeSoucet() As ZavazkyKratkodobeSoucetType
            Get
                Return Me.zavazkyKratkodobeSoucetField
            End Get
            Set
                Me.zavazkyKratkodobeSoucetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property UveryKratkodobe() As UveryKratkodobeType
            Get
                Return Me.uveryKratkodobeField
            End Get
            Set
                Me.uveryKratkodobeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The first property qualified with the AccountTypes namespace. The serializer writes and
        ''' expects &lt;DluhopisyEskontovaneKratkodobe&gt; there, and the same local name in
        ''' StatementTypes would be ignored as an unknown element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property DluhopisyEskontovaneKratkodobe() As DluhopisyEskontovaneKratkodobeType
            Get
                Return Me.dluhopisyEskontovaneKratkodobeField
            End Get
            Set
                Me.dluhopisyEskontovaneKratkodobeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only property with no XmlElementAttribute. It is therefore read and written as
        ''' &lt;ZavazkyKratkodobeDluhopisyVydane&gt; in the class's RozvahaOSS namespace, not
        ''' StatementTypes or AccountTypes. The element name follows the property, even though the
        ''' value's type is named DluhopisyEmitovaneKratkodobeType.
        ''' </summary>
        Public Property ZavazkyKratkodobeDluhopisyVydane() As DluhopisyEmitovaneKratkodobeType
            Get
                ' Returns the field even when nothing was deserialized into it, for example when
                ' the input used another namespace for this element.
                Return Me.zavazkyKratkodobeDluhopisyVydaneField
            End Get
            Set
                ' Accepts a DluhopisyEmitovaneKratkodobeType. Assigning Nothing drops the element
                ' from output, as with the attributed properties.
                Me.zavazkyKratkodobeDluhopisyVydaneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns to the StatementTypes namespace after the unattributed property above.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property PujckyJineKratkodobe() As PujckyJineKratkodobeType
            Get
                Return Me.pujckyJineKratkodobeField
            End Get
            Set
                Me.pujckyJineKratkodobeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' AccountTypes-qualified, like DluhopisyEskontovaneKratkodobe. Mixing namespaces between
        ''' neighbouring elements is expected here, and each element is matched on its own
        ''' namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Dodavatele() As DodavateleType
            Get
                Return Me.dodavateleField
            End Get
            Set
                Me.dodavateleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also in AccountTypes. Together with Dodavatele it forms a pair of adjacent AccountTypes
        ''' elements in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property SmenkyUhrada() As SmenkyUhradaType
            Get
                Return Me.smenkyUhradaField
            End Get
            Set
                Me.smenkyUhradaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Back to StatementTypes for the next three properties.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyPrijateKratkodobe() As ZalohyPrijateKratkodobeType
            Get
                Return Me.zalohyPrijateKratkodobeField
            End Get
            Set
                Me.zalohyPrijateKratkodobeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property KauceDelenaSpravaZavazky() As KauceDelenaSpravaZavazkyType
            Get
                Return Me.kauceDelenaSpravaZavazkyField
            End Get
            Set
                Me.kauceDelenaSpravaZavazkyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ordinary pass-through mapping in the StatementTypes namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VypomociFinancniPrijateNavratneKratkodobe() As VypomociFinancniPrijateNavratneKratkodobeType
            Get
                Return Me.vypomociFinancniPrijateNavratneKratkodobeField
            End Get
            Set
                Me.vypomociFinancniPrijateNavratneKratkodobeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' AccountTypes-qualified. The following properties ZavazkyZamestnancumJine through
        ''' SporeniDuchodove switch back to StatementTypes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property Zamestnanci() As ZamestnanciType
            Get
                Return Me.zamestnanciField
            End Get
            Set
                Me.zamestnanciField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept separate from Zamestnanci. Neither setter touches the other field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyZamestnancumJine() As ZavazkyZamestnancumJineType
            Get
                Return Me.zavazkyZamestnancumJineField
            End Get
            Set
                Me.zavazkyZamestnancumJineField = value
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
        
        ''' <summary>
        ''' StatementTypes element. A missing element leaves this Nothing without raising an error,
        ''' because the serializer treats an absent element as unset.
        ''' </summary>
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
        
        ''' <summary>
        ''' AccountTypes-qualified. The digit in the name is part of the element name, so the XML
        ''' must use DanPrijemTrida3 exactly.
        ''' </summary>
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
        
        ''' <summary>
        ''' Backed by a field spelled dPHField, while the element is written as &lt;DPH&gt; in the
        ''' AccountTypes namespace. Only the property name matters to the serializer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property DPH() As DPHType
            Get
                ' Returns the field's current reference. No conversion is applied here.
                Return Me.dPHField
            End Get
            Set
                Me.dPHField = value
            End Set
        End Property
        
        ''' <summary>
        ''' StatementTypes element between DPH and ZavazkyOsobyMimoInstituceVladni.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DanePoplatkyJine() As DanePoplatkyJineType
            Get
                Return Me.danePoplatkyJineField
            End Get
            Set
                Me.danePoplatkyJineField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Begins a long StatementTypes run that continues through ZavazkyZajisteniFinancni without
        ''' a namespace change.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyOsobyMimoInstituceVladni() As ZavazkyOsobyMimoInstituceVladniType
            Get
                Return Me.zavazkyOsobyMimoInstituceVladniField
            End Get
            Set
                Me.zavazkyOsobyMimoInstituceVladniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyInstituceVladniUstredniVybrane() As ZavazkyInstituceVladniUstredniVybraneType
            Get
                Return Me.zavazkyInstituceVladniUstredniVybraneField
            End Get
            Set
                Me.zavazkyInstituceVladniUstredniVybraneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Separate from ZavazkyInstituceVladniUstredniVybrane. Each keeps its own object, and
        ''' nothing checks them against each other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyInstituceVladniMistniVybrane() As ZavazkyInstituceVladniMistniVybraneType
            Get
                Return Me.zavazkyInstituceVladniMistniVybraneField
            End Get
            Set
                Me.zavazkyInstituceVladniMistniVybraneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DaneZalohyPrijate() As DaneZalohyPrijateType
            Get
                Return Me.daneZalohyPrijateField
            End Get
            Set
                Me.daneZalohyPrijateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plain mapping. Because the element is optional on read, code that consumes this object
        ''' after deserialization must allow for Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property DanePreplatky() As DanePreplatkyType
            Get
                Return Me.danePreplatkyField
            End Get
            Set
                Me.danePreplatkyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyDaneNeprimeVratky() As ZavazkyDaneNeprimeVratkyType
            Get
                Return Me.zavazkyDaneNeprimeVratkyField
            End Get
            Set
                Me.zavazkyDaneNeprimeVratkyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as given. Replacing the object here does not change any other property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZuctovaniDanePrerozdeleni() As ZuctovaniDanePrerozdeleniType
            Get
                Return Me.zuctovaniDanePrerozdeleniField
            End Get
            Set
                Me.zuctovaniDanePrerozdeleniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyExekuce() As ZavazkyExekuceType
            Get
                Return Me.zavazkyExekuceField
            End Get
            Set
                Me.zavazkyExekuceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Another StatementTypes pass-through within the run.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyDaneSpravaOstatni() As ZavazkyDaneSpravaOstatniType
            Get
                Return Me.zavazkyDaneSpravaOstatniField
            End Get
            Set
                Me.zavazkyDaneSpravaOstatniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyKratkodobeRuceni() As ZavazkyKratkodobeRuceniType
            Get
                Return Me.zavazkyKratkodobeRuceniField
            End Get
            Set
                Me.zavazkyKratkodobeRuceniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ordinary property. Its output position is fixed by declaration between
        ''' ZavazkyKratkodobeRuceni and ZavazkyOperaceNeukonceneFinancni.
        ''' </summary>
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
        Public Property ZavazkyOperaceNeukonceneFinancni() As ZavazkyOperaceNeukonceneFinancniType
            Get
                Return Me.zavazkyOperaceNeukonceneFinancniField
            End Get
            Set
                Me.zavazkyOperaceNeukonceneFinancniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the StatementTypes run that started at ZavazkyOsobyMimoInstituceVladni.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyZajisteniFinancni() As ZavazkyZajisteniFinancniType
            Get
                Return Me.zavazkyZajisteniFinancniField
            End Get
            Set
                Me.zavazkyZajisteniFinancniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Switches to the AccountTypes namespace for this one element before StatementTypes
        ''' resumes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property ZavazkyPapiryCenne() As ZavazkyPapiryCenneType
            Get
                Return Me.zavazkyPapiryCenneField
            End Get
            Set
                Me.zavazkyPapiryCenneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name keeps the property's exact spelling, Spolufinacovane, which differs
        ''' from the long-term counterpart's Spolufinancovani. Documents must match each spelling
        ''' precisely for the element to bind.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyKratkodobeNastrojeSpolufinacovaneZahranici() As ZavazkyKratkodobeNastrojeSpolufinacovaneZahraniciType
            Get
                Return Me.zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField
            End Get
            Set
                Me.zavazkyKratkodobeNastrojeSpolufinacovaneZahraniciField = value
            End Set
        End Property
        
        ''' <summary>
        ''' StatementTypes element. It is unrelated in code to the long-term
        ''' ZalohyDlouhodobePrijateTransfery property above.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZalohyKratkodobePrijateTransfery() As ZalohyKratkodobePrijateTransferyType
            Get
                Return Me.zalohyKratkodobePrijateTransferyField
            End Get
            Set
                Me.zalohyKratkodobePrijateTransferyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Begins three consecutive AccountTypes elements, ending with UctyDohadnePasivni.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property VydajePristiObdobi() As VydajePristiObdobiType
            Get
                Return Me.vydajePristiObdobiField
            End Get
            Set
                Me.vydajePristiObdobiField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Middle of the AccountTypes trio. It is stored independently of its neighbours.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property VynosyPristiObdobi() As VynosyPristiObdobiType
            Get
                Return Me.vynosyPristiObdobiField
            End Get
            Set
                Me.vynosyPristiObdobiField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last AccountTypes element in the class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
        Public Property UctyDohadnePasivni() As UctyDohadnePasivniType
            Get
                Return Me.uctyDohadnePasivniField
            End Get
            Set
                Me.uctyDohadnePasivniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The final property in StatementTypes, and so the last child element emitted when it is
        ''' not Nothing. New properties added after it would be written after this element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property ZavazkyKratkodobeOstatni() As ZavazkyKratkodobeOstatniType
            Get
                ' Returns the stored reference, which is Nothing unless something has assigned it.
                Return Me.zavazkyKratkodobeOstatniField
            End Get
            Set
                ' The final setter. Like the rest, it performs no validation and raises no change
                ' notification.
                Me.zavazkyKratkodobeOstatniField = value
            End Set
        End Property
    End Class
    
End Namespace
