Imports System.Xml.Serialization

Namespace Inbox


    ''' <summary>
    ''' The class is bound to the UcetniZaverkaPriloha namespace by XmlTypeAttribute. Every child
    ''' element below is instead qualified with the StatementTypes namespace. XmlSerializer matches
    ''' an element by local name and namespace together. If either URN changes, or one property
    ''' loses its Namespace argument, matching input elements are not recognised on read. The
    ''' property then stays Nothing and no exception is raised; the serializer only reports it
    ''' through its unknown-element event. The debugger attribute makes stepping skip the accessors.
    ''' The designer category makes the file open as code rather than in a designer. The class has
    ''' no constructor logic, validation or locking, so every member starts as Nothing and
    ''' concurrent writers are not coordinated.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
    Public Class uctyPodrozvahoveType

        ''' <summary>
        ''' XmlSerializer writes these elements in the order the public properties are declared.
        ''' Moving a property block therefore moves its element in the output, and that can fail
        ''' validation against a schema that defines a fixed sequence. Keep the fields and
        ''' properties in the same order so the two lists can be compared line by line.
        ''' </summary>
        Private majetekJednotkaUcetniSoucetField As MajetekJednotkaUcetniSoucetType

        ''' <summary>
        ''' The class declares no constructor, so Visual Basic supplies a public parameterless one.
        ''' XmlSerializer needs that constructor to create the object when it reads. If a
        ''' constructor that takes arguments is added without also declaring a parameterless one,
        ''' the default constructor disappears and the serializer can no longer be created for this
        ''' type.
        ''' </summary>
        Private majetekNehmotnyDlouhodobyDrobnyJinyField As MajetekNehmotnyDlouhodobyDrobnyJinyType

        ''' <summary>
        ''' This field and the one above differ only in Nehmotny versus Hmotny, and each has its own
        ''' type, so swapping them in code does not compile. Their element names differ in the same
        ''' way. An input element spelled as the other name is read into the other property, and a
        ''' misspelled one is read into neither.
        ''' </summary>
        Private majetekHmotnyDlouhodobyDrobnyJinyField As MajetekHmotnyDlouhodobyDrobnyJinyType

        ''' <summary>
        ''' SerializableAttribute lets formatter-based serialization store this object through its
        ''' private fields, keyed by field name, while XmlSerializer goes through the public
        ''' properties. Renaming a field changes the formatter output but not the XML, and renaming
        ''' a property does the reverse. Check which kind of stored data exists before renaming
        ''' either.
        ''' </summary>
        Private pohledavkyVyrazeneField As PohledavkyVyrazeneType

        ''' <summary>
        ''' ZavazkyVyrazene follows PohledavkyVyrazene. This is the first of many pairs in which the
        ''' Pohledavky member comes before its Zavazky member, and both transfer runs below keep
        ''' that order inside each pair.
        ''' </summary>
        Private zavazkyVyrazeneField As ZavazkyVyrazeneType

        ''' <summary>
        ''' MajetekOstatni ends the run of six standalone members that opens with
        ''' MajetekJednotkaUcetniSoucet. The next field starts the Kratkodobe transfer run, so a new
        ''' standalone member placed after this line would be written inside that run's position in
        ''' the output.
        ''' </summary>
        Private majetekOstatniField As MajetekOstatniType

        ''' <summary>
        ''' Members named Soucet are carried as they are read, not computed. Nothing in this class
        ''' adds up the detail properties or checks that a total matches its parts. A total and its
        ''' parts can therefore disagree after import, or after a caller changes one side only. Any
        ''' reconciliation has to happen where the values are filled in.
        ''' </summary>
        Private pohledavkyZavazkyKratkodobeTransferySoucetField As PohledavkyZavazkyKratkodobeTransferySoucetType

        ''' <summary>
        ''' In the Kratkodobe transfer rows the period word comes before Podminene, as in
        ''' PohledavkyKratkodobePodminene. From the Uzivani run on it comes after, as in
        ''' PohledavkyPodmineneKratkodobe. A search, filter or mapping rule written for one word
        ''' order misses the other group. Because element names are the property names, neither
        ''' spelling can be aligned with the other without changing the XML.
        ''' </summary>
        Private pohledavkyKratkodobePodmineneTransferyPredfinancovaniField As PohledavkyKratkodobePodmineneTransferyPredfinancovaniType

        ''' <summary>
        ''' Each Zavazky transfer row has a type separate from the Pohledavky row next to it. The
        ''' compiler therefore rejects assigning one to the other, even though the names differ only
        ''' in the first word.
        ''' </summary>
        Private zavazkyKratkodobePodmineneTransferyPredfinancovaniField As ZavazkyKratkodobePodmineneTransferyPredfinancovaniType

        Private pohledavkyKratkodobePodmineneTransferyZahraniciField As PohledavkyKratkodobePodmineneTransferyZahraniciType

        Private zavazkyKratkodobePodmineneTransferyZahraniciField As ZavazkyKratkodobePodmineneTransferyZahraniciType

        Private pohledavkyKratkodobePodmineneTransferyOstatniField As PohledavkyKratkodobePodmineneTransferyOstatniType

        Private zavazkyKratkodobePodmineneTransferyOstatniField As ZavazkyKratkodobePodmineneTransferyOstatniType

        ''' <summary>
        ''' This total and the six rows after it form the Uzivani run, made of Kratkodobe then
        ''' Dlouhodobe pairs for Uplatne, Vypujcka and Jine. The total's name also contains Jine, so
        ''' PohledavkyPodmineneUzivaniMajetkuJineSoucet and
        ''' PohledavkyPodmineneKratkodobeUzivaniMajetkuJine are easy to confuse in mapping code.
        ''' Their distinct types catch a wrong assignment at compile time.
        ''' </summary>
        Private pohledavkyPodmineneUzivaniMajetkuJineSoucetField As PohledavkyPodmineneUzivaniMajetkuJineSoucetType

        Private pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField As PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType

        Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType

        ''' <summary>
        ''' This Vypujcka pair has its own types, separate from the ZavazkyPodminene
        ''' MajetekCiziVypujcka pair further down. The compiler rejects assigning one run's Vypujcka
        ''' value to the other's property, even though the row word is the same.
        ''' </summary>
        Private pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField As PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType

        Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType

        Private pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField As PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType

        Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType

        ''' <summary>
        ''' From here to PohledavkyPodmineneDlouhodobeRizeni, each Kratkodobe member is directly
        ''' followed by its Dlouhodobe counterpart, each with its own type. Keep that alternation
        ''' when inserting members, so that the element order in the output stays predictable.
        ''' </summary>
        Private pohledavkyPodmineneDalsiSoucetField As PohledavkyPodmineneDalsiSoucetType

        ''' <summary>
        ''' Both this member and its Dlouhodobe partner end in MajetekDlouhodoby, so matching on the
        ''' text Dlouhodob selects the Kratkodobe member as well. Only the word right after
        ''' Podminene gives the period. The SmlouvyPorizeniMajetekDlouhodoby pair in the Zavazky run
        ''' has the same trap.
        ''' </summary>
        Private pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField As PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType

        Private pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField As PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType

        ''' <summary>
        ''' SmlouvyJine also appears in the Zavazky run as ZavazkyPodmineneKratkodobeSmlouvyJine and
        ''' its Dlouhodobe partner. The two pairs differ only in the first word and have separate
        ''' types, so a value meant for one run cannot be assigned to the other.
        ''' </summary>
        Private pohledavkyPodmineneKratkodobeSmlouvyJineField As PohledavkyPodmineneKratkodobeSmlouvyJineType

        Private pohledavkyPodmineneDlouhodobeSmlouvyJineField As PohledavkyPodmineneDlouhodobeSmlouvyJineType

        Private pohledavkyPodmineneKratkodobeDaneSdileneField As PohledavkyPodmineneKratkodobeDaneSdileneType

        Private pohledavkyPodmineneDlouhodobeDaneSdileneField As PohledavkyPodmineneDlouhodobeDaneSdileneType

        Private pohledavkyPodmineneKratkodobeZdrojeJineField As PohledavkyPodmineneKratkodobeZdrojeJineType

        Private pohledavkyPodmineneDlouhodobeZdrojeJineField As PohledavkyPodmineneDlouhodobeZdrojeJineType

        ''' <summary>
        ''' The Uhrady pair sits inside the PohledavkyPodmineneDalsiSoucet run but starts with
        ''' Uhrady and puts the period word last. A filter that selects members starting with
        ''' PohledavkyPodminene skips these two, and a rule that reads the period from the word
        ''' after Podminene finds nothing here.
        ''' </summary>
        Private uhradyPohledavekPodmineneKratkodobeField As UhradyPohledavekPodmineneKratkodobeType

        Private uhradyPohledavekPodmineneDlouhodobeField As UhradyPohledavekPodmineneDlouhodobeType

        ''' <summary>
        ''' The Rizeni pair ends the PohledavkyPodmineneDalsiSoucet run. That run holds one total
        ''' and six Kratkodobe and Dlouhodobe pairs, twelve rows in all, from
        ''' SmlouvyProdejMajetekDlouhodoby down to here. The next field begins the Dlouhodobe
        ''' transfer run.
        ''' </summary>
        Private pohledavkyPodmineneKratkodobeRizeniField As PohledavkyPodmineneKratkodobeRizeniType

        Private pohledavkyPodmineneDlouhodobeRizeniField As PohledavkyPodmineneDlouhodobeRizeniType

        ''' <summary>
        ''' The Dlouhodobe transfer block mirrors the Kratkodobe block that starts with
        ''' PohledavkyZavazkyKratkodobeTransferySoucet. It has one total followed by Pohledavky and
        ''' Zavazky pairs for Predfinancovani, Zahranici and Ostatni. When a member is added to one
        ''' block, check whether the other block needs the matching member, and keep the pair order
        ''' the same in both.
        ''' </summary>
        Private pohledavkyZavazkyDlouhodobePodmineneTransferySoucetField As PohledavkyZavazkyDlouhodobePodmineneTransferySoucetType

        Private pohledavkyDlouhodobePodmineneTransferyPredfinancovaniField As PohledavkyDlouhodobePodmineneTransferyPredfinancovaniType

        ''' <summary>
        ''' The Dlouhodobe transfer rows mirror the Kratkodobe rows in name but not in type.
        ''' ZavazkyDlouhodobePodmineneTransferyPredfinancovaniType and
        ''' ZavazkyKratkodobePodmineneTransferyPredfinancovaniType are distinct, so a value cannot
        ''' be moved from a Kratkodobe row to its Dlouhodobe mirror by plain assignment.
        ''' </summary>
        Private zavazkyDlouhodobePodmineneTransferyPredfinancovaniField As ZavazkyDlouhodobePodmineneTransferyPredfinancovaniType

        Private pohledavkyDlouhodobePodmineneTransferyZahraniciField As PohledavkyDlouhodobePodmineneTransferyZahraniciType

        Private zavazkyDlouhodobePodmineneTransferyZahraniciField As ZavazkyDlouhodobePodmineneTransferyZahraniciType

        Private pohledavkyDlouhodobePodmineneTransferyOstatniField As PohledavkyDlouhodobePodmineneTransferyOstatniType

        Private zavazkyDlouhodobePodmineneTransferyOstatniField As ZavazkyDlouhodobePodmineneTransferyOstatniType

        ''' <summary>
        ''' The MajetekCizi total comes first in a run of eight rows: the Operativni leasing pair,
        ''' the Financni leasing pair, then the MajetekCiziVypujcka and MajetekCiziDuvodyJine pairs.
        ''' The four leasing rows do not contain MajetekCizi in their names, so selecting the run by
        ''' that text finds only four of its eight rows. Its name contains Kratkodobe although the
        ''' rows after it alternate Kratkodobe and Dlouhodobe. The name is also the element name, so
        ''' it cannot be changed to fit that pattern without changing the XML.
        ''' </summary>
        Private zavazkyPodmineneKratkodobeMajetekCiziSoucetField As ZavazkyPodmineneKratkodobeMajetekCiziSoucetType

        ''' <summary>
        ''' These four leasing fields use only two types. The Operativni and Financni fields each
        ''' reuse the Kratkodobe or Dlouhodobe leasing type. When editing one of them, keep the
        ''' field, the property and the element name aligned, because a wrong pairing still
        ''' compiles.
        ''' </summary>
        Private zavazkyPodmineneKratkodobeLeasingOperativniField As ZavazkyPodmineneKratkodobeLeasingType

        Private zavazkyPodmineneDlouhodobeLeasingOperativniField As ZavazkyPodmineneDlouhodobeLeasingType

        Private zavazkyPodmineneKratkodobeLeasingFinancniField As ZavazkyPodmineneKratkodobeLeasingType

        Private zavazkyPodmineneDlouhodobeLeasingFinancniField As ZavazkyPodmineneDlouhodobeLeasingType

        Private zavazkyPodmineneKratkodobeMajetekCiziVypujckaField As ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType

        Private zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField As ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType

        Private zavazkyPodmineneKratkodobeMajetekCiziDuvodyJineField As ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJineType

        Private zavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineField As ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineType

        ''' <summary>
        ''' The ZavazkyPodmineneDalsiSoucet block follows the same Kratkodobe then Dlouhodobe
        ''' alternation as the Pohledavky block above. Unlike the leasing fields, every member here
        ''' has a distinct type, so a mismatched assignment fails at compile time.
        ''' </summary>
        Private zavazkyPodmineneDalsiSoucetField As ZavazkyPodmineneDalsiSoucetType

        ''' <summary>
        ''' The ZavazkyPodmineneDalsiSoucet run has six Kratkodobe and Dlouhodobe pairs, as the
        ''' Pohledavky Dalsi run does, but only SmlouvyJine and Rizeni appear in both. Here the
        ''' other pairs are SmlouvyPorizeniMajetekDlouhodoby, PredpisyPravni, GaranceJednorazove and
        ''' GaranceOstatni. There they are SmlouvyProdejMajetekDlouhodoby, DaneSdilene, ZdrojeJine
        ''' and Uhrady. The two runs therefore cannot be compared line by line the way the transfer
        ''' runs can.
        ''' </summary>
        Private zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField As ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType

        Private zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField As ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType

        Private zavazkyPodmineneKratkodobeSmlouvyJineField As ZavazkyPodmineneKratkodobeSmlouvyJineType

        Private zavazkyPodmineneDlouhodobeSmlouvyJineField As ZavazkyPodmineneDlouhodobeSmlouvyJineType

        Private zavazkyPodmineneKratkodobePredpisyPravniField As ZavazkyPodmineneKratkodobePredpisyPravniType

        Private zavazkyPodmineneDlouhodobePredpisyPravniField As ZavazkyPodmineneDlouhodobePredpisyPravniType

        ''' <summary>
        ''' The two Garance pairs, Jednorazove then Ostatni, sit side by side with a separate type
        ''' for each of the four rows. Mapping code has to pick a row by both the Garance word and
        ''' the period word.
        ''' </summary>
        Private zavazkyPodmineneKratkodobeGaranceJednorazoveField As ZavazkyPodmineneKratkodobeGaranceJednorazoveType

        Private zavazkyPodmineneDlouhodobeGaranceJednorazoveField As ZavazkyPodmineneDlouhodobeGaranceJednorazoveType

        Private zavazkyPodmineneKratkodobeGaranceOstatniField As ZavazkyPodmineneKratkodobeGaranceOstatniType

        Private zavazkyPodmineneDlouhodobeGaranceOstatniField As ZavazkyPodmineneDlouhodobeGaranceOstatniType

        Private zavazkyPodmineneKratkodobeRizeniField As ZavazkyPodmineneKratkodobeRizeniType

        ''' <summary>
        ''' The Rizeni pair ends the ZavazkyPodmineneDalsiSoucet run, just as its counterpart ends
        ''' the Pohledavky Dalsi run. The next field begins the UcetVyrovnavaci run.
        ''' </summary>
        Private zavazkyPodmineneDlouhodobeRizeniField As ZavazkyPodmineneDlouhodobeRizeniType

        ''' <summary>
        ''' UcetVyrovnavaciSoucet and UcetVyrovnavaciUctyPodrozvahove are separate elements with
        ''' separate types, so they are not interchangeable. Set each one from its own source value.
        ''' </summary>
        Private ucetVyrovnavaciSoucetField As UcetVyrovnavaciSoucetType

        ''' <summary>
        ''' The Aktiva and Pasiva members spell the period as Kratkodoba and Dlouhodoba rather than
        ''' Kratkodobe and Dlouhodobe. A search for Kratkodobe or Dlouhodobe misses these four
        ''' members.
        ''' </summary>
        Private aktivaPodminenaKratkodobaOstatniField As AktivaPodminenaKratkodobaOstatniType

        Private aktivaPodminenaDlouhodobaOstatniField As AktivaPodminenaDlouhodobaOstatniType

        ''' <summary>
        ''' The Aktiva pair comes before the Pasiva pair, with Kratkodoba before Dlouhodoba in each.
        ''' This nesting is the reverse of the transfer runs, where the period stays fixed and
        ''' Pohledavky and Zavazky alternate.
        ''' </summary>
        Private pasivaPodminenaKratkodobaOstatniField As PasivaPodminenaKratkodobaOstatniType

        Private pasivaPodminenaDlouhodobaOstatniField As PasivaPodminenaDlouhodobaOstatniType

        ''' <summary>
        ''' UcetVyrovnavaciUctyPodrozvahove is the last field and has the last property, so its
        ''' element is the last child written for this type. A member added after it is written
        ''' after it.
        ''' </summary>
        Private ucetVyrovnavaciUctyPodrozvahoveField As UcetVyrovnavaciUctyPodrozvahoveType

        ''' <summary>
        ''' No ElementName is given here or on any property below, so the XML element takes the
        ''' property name exactly. Renaming a property renames its element and breaks exchange with
        ''' files that use the old name. For the same reason, two properties must never share a name
        ''' differing only in case, because element names are case-sensitive. The Get and Set pair
        ''' is what XmlSerializer uses. A property with only a getter would not be written or read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekJednotkaUcetniSoucet() As MajetekJednotkaUcetniSoucetType
            Get
                ' The getter creates nothing on demand. On a new instance it returns Nothing, so
                ' reaching a member through the returned value throws NullReferenceException until
                ' a child object has been assigned through the setter.
                Return Me.majetekJednotkaUcetniSoucetField
            End Get
            Set(value As MajetekJednotkaUcetniSoucetType)
                ' Setters assign the reference as given, with no validation and no change
                ' notification. Nothing is accepted. A property left at Nothing is left out of the
                ' output entirely, because XmlElementAttribute here does not set IsNullable. On
                ' read, an absent element leaves the property at Nothing. Code that reads any
                ' property of this class must allow for Nothing rather than expect an empty
                ' object.
                Me.majetekJednotkaUcetniSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' No Order is given on any element attribute in this class. If Order is added to one of
        ''' them, XmlSerializer requires it on every serialized member and throws when the
        ''' serializer is constructed. Adding Order therefore means numbering all 68 properties at
        ''' once.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekNehmotnyDlouhodobyDrobnyJiny() As MajetekNehmotnyDlouhodobyDrobnyJinyType
            Get
                ' Returning the field directly means the caller sees Nothing both on a fresh
                ' instance and after reading a file that lacked this element. The object cannot
                ' tell an absent element from a property set to Nothing.
                Return Me.majetekNehmotnyDlouhodobyDrobnyJinyField
            End Get
            Set(value As MajetekNehmotnyDlouhodobyDrobnyJinyType)
                Me.majetekNehmotnyDlouhodobyDrobnyJinyField = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute gives no Type, so the element is written for the declared property type.
        ''' If that type allows derived classes, assigning an instance of one makes Serialize throw
        ''' unless the derived class is declared to the serializer, for example with
        ''' XmlIncludeAttribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekHmotnyDlouhodobyDrobnyJiny() As MajetekHmotnyDlouhodobyDrobnyJinyType
            Get
                Return Me.majetekHmotnyDlouhodobyDrobnyJinyField
            End Get
            Set(value As MajetekHmotnyDlouhodobyDrobnyJinyType)
                Me.majetekHmotnyDlouhodobyDrobnyJinyField = value
            End Set
        End Property

        ''' <summary>
        ''' When writing, the serializer chooses prefixes for the StatementTypes namespace and the
        ''' type's own namespace unless the caller passes XmlSerializerNamespaces. On read, only the
        ''' URN counts, so a file with different prefixes for the same URNs is accepted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyVyrazene() As PohledavkyVyrazeneType
            Get
                Return Me.pohledavkyVyrazeneField
            End Get
            Set(value As PohledavkyVyrazeneType)
                Me.pohledavkyVyrazeneField = value
            End Set
        End Property

        ''' <summary>
        ''' The StatementTypes URN is repeated as a literal on all 68 properties rather than held in
        ''' one constant. A namespace change has to reach every copy, and any copy left unchanged
        ''' keeps that single element in the old namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyVyrazene() As ZavazkyVyrazeneType
            Get
                Return Me.zavazkyVyrazeneField
            End Get
            Set(value As ZavazkyVyrazeneType)
                Me.zavazkyVyrazeneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property MajetekOstatni() As MajetekOstatniType
            Get
                Return Me.majetekOstatniField
            End Get
            Set(value As MajetekOstatniType)
                Me.majetekOstatniField = value
            End Set
        End Property

        ''' <summary>
        ''' The Kratkodobe transfer total has no Podminene in its name, while the Dlouhodobe total,
        ''' PohledavkyZavazkyDlouhodobePodmineneTransferySoucet, does. Replacing Kratkodobe with
        ''' Dlouhodobe in this name does not give the other total's name, so pair the two totals by
        ''' their position at the head of each run.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyZavazkyKratkodobeTransferySoucet() As PohledavkyZavazkyKratkodobeTransferySoucetType
            Get
                Return Me.pohledavkyZavazkyKratkodobeTransferySoucetField
            End Get
            Set(value As PohledavkyZavazkyKratkodobeTransferySoucetType)
                Me.pohledavkyZavazkyKratkodobeTransferySoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' The detail rows of both transfer runs do contain Podminene, so for them swapping the
        ''' period word gives the mirror name. For example,
        ''' PohledavkyKratkodobePodmineneTransferyPredfinancovani becomes
        ''' PohledavkyDlouhodobePodmineneTransferyPredfinancovani, and that property does exist
        ''' further down.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyKratkodobePodmineneTransferyPredfinancovani() As PohledavkyKratkodobePodmineneTransferyPredfinancovaniType
            Get
                Return Me.pohledavkyKratkodobePodmineneTransferyPredfinancovaniField
            End Get
            Set(value As PohledavkyKratkodobePodmineneTransferyPredfinancovaniType)
                Me.pohledavkyKratkodobePodmineneTransferyPredfinancovaniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyKratkodobePodmineneTransferyPredfinancovani() As ZavazkyKratkodobePodmineneTransferyPredfinancovaniType
            Get
                Return Me.zavazkyKratkodobePodmineneTransferyPredfinancovaniField
            End Get
            Set(value As ZavazkyKratkodobePodmineneTransferyPredfinancovaniType)
                Me.zavazkyKratkodobePodmineneTransferyPredfinancovaniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyKratkodobePodmineneTransferyZahranici() As PohledavkyKratkodobePodmineneTransferyZahraniciType
            Get
                Return Me.pohledavkyKratkodobePodmineneTransferyZahraniciField
            End Get
            Set(value As PohledavkyKratkodobePodmineneTransferyZahraniciType)
                Me.pohledavkyKratkodobePodmineneTransferyZahraniciField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyKratkodobePodmineneTransferyZahranici() As ZavazkyKratkodobePodmineneTransferyZahraniciType
            Get
                Return Me.zavazkyKratkodobePodmineneTransferyZahraniciField
            End Get
            Set(value As ZavazkyKratkodobePodmineneTransferyZahraniciType)
                Me.zavazkyKratkodobePodmineneTransferyZahraniciField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyKratkodobePodmineneTransferyOstatni() As PohledavkyKratkodobePodmineneTransferyOstatniType
            Get
                Return Me.pohledavkyKratkodobePodmineneTransferyOstatniField
            End Get
            Set(value As PohledavkyKratkodobePodmineneTransferyOstatniType)
                Me.pohledavkyKratkodobePodmineneTransferyOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyKratkodobePodmineneTransferyOstatni() As ZavazkyKratkodobePodmineneTransferyOstatniType
            Get
                Return Me.zavazkyKratkodobePodmineneTransferyOstatniField
            End Get
            Set(value As ZavazkyKratkodobePodmineneTransferyOstatniType)
                Me.zavazkyKratkodobePodmineneTransferyOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneUzivaniMajetkuJineSoucet() As PohledavkyPodmineneUzivaniMajetkuJineSoucetType
            Get
                Return Me.pohledavkyPodmineneUzivaniMajetkuJineSoucetField
            End Get
            Set(value As PohledavkyPodmineneUzivaniMajetkuJineSoucetType)
                Me.pohledavkyPodmineneUzivaniMajetkuJineSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatne() As PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType
            Get
                Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType)
                Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatne() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType)
                Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujcka() As PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType
            Get
                Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType)
                Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujcka() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType)
                Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuJine() As PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType
            Get
                Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType)
                Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuJine() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType)
                Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDalsiSoucet() As PohledavkyPodmineneDalsiSoucetType
            Get
                Return Me.pohledavkyPodmineneDalsiSoucetField
            End Get
            Set(value As PohledavkyPodmineneDalsiSoucetType)
                Me.pohledavkyPodmineneDalsiSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodoby() As PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType
            Get
                Return Me.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType)
                Me.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodoby() As PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType)
                Me.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeSmlouvyJine() As PohledavkyPodmineneKratkodobeSmlouvyJineType
            Get
                Return Me.pohledavkyPodmineneKratkodobeSmlouvyJineField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeSmlouvyJineType)
                Me.pohledavkyPodmineneKratkodobeSmlouvyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeSmlouvyJine() As PohledavkyPodmineneDlouhodobeSmlouvyJineType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeSmlouvyJineField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeSmlouvyJineType)
                Me.pohledavkyPodmineneDlouhodobeSmlouvyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeDaneSdilene() As PohledavkyPodmineneKratkodobeDaneSdileneType
            Get
                Return Me.pohledavkyPodmineneKratkodobeDaneSdileneField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeDaneSdileneType)
                Me.pohledavkyPodmineneKratkodobeDaneSdileneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeDaneSdilene() As PohledavkyPodmineneDlouhodobeDaneSdileneType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeDaneSdileneField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeDaneSdileneType)
                Me.pohledavkyPodmineneDlouhodobeDaneSdileneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeZdrojeJine() As PohledavkyPodmineneKratkodobeZdrojeJineType
            Get
                Return Me.pohledavkyPodmineneKratkodobeZdrojeJineField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeZdrojeJineType)
                Me.pohledavkyPodmineneKratkodobeZdrojeJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeZdrojeJine() As PohledavkyPodmineneDlouhodobeZdrojeJineType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeZdrojeJineField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeZdrojeJineType)
                Me.pohledavkyPodmineneDlouhodobeZdrojeJineField = value
            End Set
        End Property

        ''' <summary>
        ''' The Uhrady properties keep their own leading word, but in the output they sit between
        ''' the ZdrojeJine pair and the Rizeni pair of the Pohledavky Dalsi run. Only declaration
        ''' position decides that, not the name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UhradyPohledavekPodmineneKratkodobe() As UhradyPohledavekPodmineneKratkodobeType
            Get
                Return Me.uhradyPohledavekPodmineneKratkodobeField
            End Get
            Set(value As UhradyPohledavekPodmineneKratkodobeType)
                Me.uhradyPohledavekPodmineneKratkodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UhradyPohledavekPodmineneDlouhodobe() As UhradyPohledavekPodmineneDlouhodobeType
            Get
                Return Me.uhradyPohledavekPodmineneDlouhodobeField
            End Get
            Set(value As UhradyPohledavekPodmineneDlouhodobeType)
                Me.uhradyPohledavekPodmineneDlouhodobeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneKratkodobeRizeni() As PohledavkyPodmineneKratkodobeRizeniType
            Get
                Return Me.pohledavkyPodmineneKratkodobeRizeniField
            End Get
            Set(value As PohledavkyPodmineneKratkodobeRizeniType)
                Me.pohledavkyPodmineneKratkodobeRizeniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyPodmineneDlouhodobeRizeni() As PohledavkyPodmineneDlouhodobeRizeniType
            Get
                Return Me.pohledavkyPodmineneDlouhodobeRizeniField
            End Get
            Set(value As PohledavkyPodmineneDlouhodobeRizeniType)
                Me.pohledavkyPodmineneDlouhodobeRizeniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyZavazkyDlouhodobePodmineneTransferySoucet() As PohledavkyZavazkyDlouhodobePodmineneTransferySoucetType
            Get
                Return Me.pohledavkyZavazkyDlouhodobePodmineneTransferySoucetField
            End Get
            Set(value As PohledavkyZavazkyDlouhodobePodmineneTransferySoucetType)
                Me.pohledavkyZavazkyDlouhodobePodmineneTransferySoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyDlouhodobePodmineneTransferyPredfinancovani() As PohledavkyDlouhodobePodmineneTransferyPredfinancovaniType
            Get
                Return Me.pohledavkyDlouhodobePodmineneTransferyPredfinancovaniField
            End Get
            Set(value As PohledavkyDlouhodobePodmineneTransferyPredfinancovaniType)
                Me.pohledavkyDlouhodobePodmineneTransferyPredfinancovaniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyDlouhodobePodmineneTransferyPredfinancovani() As ZavazkyDlouhodobePodmineneTransferyPredfinancovaniType
            Get
                Return Me.zavazkyDlouhodobePodmineneTransferyPredfinancovaniField
            End Get
            Set(value As ZavazkyDlouhodobePodmineneTransferyPredfinancovaniType)
                Me.zavazkyDlouhodobePodmineneTransferyPredfinancovaniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyDlouhodobePodmineneTransferyZahranici() As PohledavkyDlouhodobePodmineneTransferyZahraniciType
            Get
                Return Me.pohledavkyDlouhodobePodmineneTransferyZahraniciField
            End Get
            Set(value As PohledavkyDlouhodobePodmineneTransferyZahraniciType)
                Me.pohledavkyDlouhodobePodmineneTransferyZahraniciField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyDlouhodobePodmineneTransferyZahranici() As ZavazkyDlouhodobePodmineneTransferyZahraniciType
            Get
                Return Me.zavazkyDlouhodobePodmineneTransferyZahraniciField
            End Get
            Set(value As ZavazkyDlouhodobePodmineneTransferyZahraniciType)
                Me.zavazkyDlouhodobePodmineneTransferyZahraniciField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PohledavkyDlouhodobePodmineneTransferyOstatni() As PohledavkyDlouhodobePodmineneTransferyOstatniType
            Get
                Return Me.pohledavkyDlouhodobePodmineneTransferyOstatniField
            End Get
            Set(value As PohledavkyDlouhodobePodmineneTransferyOstatniType)
                Me.pohledavkyDlouhodobePodmineneTransferyOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyDlouhodobePodmineneTransferyOstatni() As ZavazkyDlouhodobePodmineneTransferyOstatniType
            Get
                Return Me.zavazkyDlouhodobePodmineneTransferyOstatniField
            End Get
            Set(value As ZavazkyDlouhodobePodmineneTransferyOstatniType)
                Me.zavazkyDlouhodobePodmineneTransferyOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeMajetekCiziSoucet() As ZavazkyPodmineneKratkodobeMajetekCiziSoucetType
            Get
                Return Me.zavazkyPodmineneKratkodobeMajetekCiziSoucetField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeMajetekCiziSoucetType)
                Me.zavazkyPodmineneKratkodobeMajetekCiziSoucetField = value
            End Set
        End Property

        ''' <summary>
        ''' This property and ZavazkyPodmineneKratkodobeLeasingFinancni take the same type,
        ''' ZavazkyPodmineneKratkodobeLeasingType. Type checking cannot tell them apart, and only
        ''' the element name separates them in the XML. Assigning one object to the other property
        ''' moves the amount from one line to the other with no compile error and no serializer
        ''' error.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeLeasingOperativni() As ZavazkyPodmineneKratkodobeLeasingType
            Get
                Return Me.zavazkyPodmineneKratkodobeLeasingOperativniField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeLeasingType)
                Me.zavazkyPodmineneKratkodobeLeasingOperativniField = value
            End Set
        End Property

        ''' <summary>
        ''' This property and ZavazkyPodmineneDlouhodobeLeasingFinancni also share one type,
        ''' ZavazkyPodmineneDlouhodobeLeasingType, so the same silent mix-up is possible here. Check
        ''' both leasing pairs by name, not by type, when mapping data in or out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeLeasingOperativni() As ZavazkyPodmineneDlouhodobeLeasingType
            Get
                Return Me.zavazkyPodmineneDlouhodobeLeasingOperativniField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeLeasingType)
                Me.zavazkyPodmineneDlouhodobeLeasingOperativniField = value
            End Set
        End Property

        ''' <summary>
        ''' On read, this property and ZavazkyPodmineneKratkodobeLeasingOperativni are told apart
        ''' only by element name. If an input file carries the two names swapped, both values are
        ''' accepted into each other's property with no error, because the content type is the same.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeLeasingFinancni() As ZavazkyPodmineneKratkodobeLeasingType
            Get
                Return Me.zavazkyPodmineneKratkodobeLeasingFinancniField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeLeasingType)
                Me.zavazkyPodmineneKratkodobeLeasingFinancniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeLeasingFinancni() As ZavazkyPodmineneDlouhodobeLeasingType
            Get
                Return Me.zavazkyPodmineneDlouhodobeLeasingFinancniField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeLeasingType)
                Me.zavazkyPodmineneDlouhodobeLeasingFinancniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeMajetekCiziVypujcka() As ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType
            Get
                Return Me.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType)
                Me.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeMajetekCiziVypujcka() As ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType
            Get
                Return Me.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType)
                Me.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJine() As ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJineType
            Get
                Return Me.zavazkyPodmineneKratkodobeMajetekCiziDuvodyJineField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJineType)
                Me.zavazkyPodmineneKratkodobeMajetekCiziDuvodyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJine() As ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineType
            Get
                Return Me.zavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineType)
                Me.zavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDalsiSoucet() As ZavazkyPodmineneDalsiSoucetType
            Get
                Return Me.zavazkyPodmineneDalsiSoucetField
            End Get
            Set(value As ZavazkyPodmineneDalsiSoucetType)
                Me.zavazkyPodmineneDalsiSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodoby() As ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType
            Get
                Return Me.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType)
                Me.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodoby() As ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType
            Get
                Return Me.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType)
                Me.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeSmlouvyJine() As ZavazkyPodmineneKratkodobeSmlouvyJineType
            Get
                Return Me.zavazkyPodmineneKratkodobeSmlouvyJineField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeSmlouvyJineType)
                Me.zavazkyPodmineneKratkodobeSmlouvyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeSmlouvyJine() As ZavazkyPodmineneDlouhodobeSmlouvyJineType
            Get
                Return Me.zavazkyPodmineneDlouhodobeSmlouvyJineField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeSmlouvyJineType)
                Me.zavazkyPodmineneDlouhodobeSmlouvyJineField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobePredpisyPravni() As ZavazkyPodmineneKratkodobePredpisyPravniType
            Get
                Return Me.zavazkyPodmineneKratkodobePredpisyPravniField
            End Get
            Set(value As ZavazkyPodmineneKratkodobePredpisyPravniType)
                Me.zavazkyPodmineneKratkodobePredpisyPravniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobePredpisyPravni() As ZavazkyPodmineneDlouhodobePredpisyPravniType
            Get
                Return Me.zavazkyPodmineneDlouhodobePredpisyPravniField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobePredpisyPravniType)
                Me.zavazkyPodmineneDlouhodobePredpisyPravniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeGaranceJednorazove() As ZavazkyPodmineneKratkodobeGaranceJednorazoveType
            Get
                Return Me.zavazkyPodmineneKratkodobeGaranceJednorazoveField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeGaranceJednorazoveType)
                Me.zavazkyPodmineneKratkodobeGaranceJednorazoveField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeGaranceJednorazove() As ZavazkyPodmineneDlouhodobeGaranceJednorazoveType
            Get
                Return Me.zavazkyPodmineneDlouhodobeGaranceJednorazoveField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeGaranceJednorazoveType)
                Me.zavazkyPodmineneDlouhodobeGaranceJednorazoveField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeGaranceOstatni() As ZavazkyPodmineneKratkodobeGaranceOstatniType
            Get
                Return Me.zavazkyPodmineneKratkodobeGaranceOstatniField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeGaranceOstatniType)
                Me.zavazkyPodmineneKratkodobeGaranceOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeGaranceOstatni() As ZavazkyPodmineneDlouhodobeGaranceOstatniType
            Get
                Return Me.zavazkyPodmineneDlouhodobeGaranceOstatniField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeGaranceOstatniType)
                Me.zavazkyPodmineneDlouhodobeGaranceOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneKratkodobeRizeni() As ZavazkyPodmineneKratkodobeRizeniType
            Get
                Return Me.zavazkyPodmineneKratkodobeRizeniField
            End Get
            Set(value As ZavazkyPodmineneKratkodobeRizeniType)
                Me.zavazkyPodmineneKratkodobeRizeniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property ZavazkyPodmineneDlouhodobeRizeni() As ZavazkyPodmineneDlouhodobeRizeniType
            Get
                Return Me.zavazkyPodmineneDlouhodobeRizeniField
            End Get
            Set(value As ZavazkyPodmineneDlouhodobeRizeniType)
                Me.zavazkyPodmineneDlouhodobeRizeniField = value
            End Set
        End Property

        ''' <summary>
        ''' The UcetVyrovnavaci run written from here is a total, the Aktiva pair, the Pasiva pair,
        ''' and then UcetVyrovnavaciUctyPodrozvahove. Unlike the other runs, it closes with a member
        ''' that has no Kratkodoba or Dlouhodoba partner.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UcetVyrovnavaciSoucet() As UcetVyrovnavaciSoucetType
            Get
                Return Me.ucetVyrovnavaciSoucetField
            End Get
            Set(value As UcetVyrovnavaciSoucetType)
                Me.ucetVyrovnavaciSoucetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property AktivaPodminenaKratkodobaOstatni() As AktivaPodminenaKratkodobaOstatniType
            Get
                Return Me.aktivaPodminenaKratkodobaOstatniField
            End Get
            Set(value As AktivaPodminenaKratkodobaOstatniType)
                Me.aktivaPodminenaKratkodobaOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property AktivaPodminenaDlouhodobaOstatni() As AktivaPodminenaDlouhodobaOstatniType
            Get
                Return Me.aktivaPodminenaDlouhodobaOstatniField
            End Get
            Set(value As AktivaPodminenaDlouhodobaOstatniType)
                Me.aktivaPodminenaDlouhodobaOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PasivaPodminenaKratkodobaOstatni() As PasivaPodminenaKratkodobaOstatniType
            Get
                Return Me.pasivaPodminenaKratkodobaOstatniField
            End Get
            Set(value As PasivaPodminenaKratkodobaOstatniType)
                Me.pasivaPodminenaKratkodobaOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property PasivaPodminenaDlouhodobaOstatni() As PasivaPodminenaDlouhodobaOstatniType
            Get
                Return Me.pasivaPodminenaDlouhodobaOstatniField
            End Get
            Set(value As PasivaPodminenaDlouhodobaOstatniType)
                Me.pasivaPodminenaDlouhodobaOstatniField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property UcetVyrovnavaciUctyPodrozvahove() As UcetVyrovnavaciUctyPodrozvahoveType
            Get
                Return Me.ucetVyrovnavaciUctyPodrozvahoveField
            End Get
            Set(value As UcetVyrovnavaciUctyPodrozvahoveType)
                Me.ucetVyrovnavaciUctyPodrozvahoveField = value
            End Set
        End Property
    End Class


End Namespace
