' Defines the object tree that XmlSerializer maps to and from one XML item in the namespace given
' on each XmlType attribute. PolozkaFBCDType is the entry point. Its single Item property holds
' one of three variant classes at a time, and the XML element name written or read tells which
' one. Each variant carries an opening amount, a nested creation group, a nested drawing group and
' a closing amount, and the leaves are FinancniCastkaType objects. The variant and group
' constructors create every child up front, so a fresh tree has no Nothing members and
' deserialization replaces only the children present in the input. No class here computes or
' validates a figure; totals and balances are stored exactly as assigned.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Inbox

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDType

    ''' <summary>
    ''' Backing store for Item. It is typed as Object because it may hold any of the three variant
    ''' classes, and it stays Nothing until a caller or the deserializer assigns one.
    ''' </summary>
    Private itemField As Object

    ''' <summary>
    ''' Leaves Item as Nothing, so a fresh instance serializes with no child element at all, unlike
    ''' the variant classes below that pre-create their children. XmlSerializer needs a public
    ''' parameterless constructor such as this one to build the object before reading.
    ''' </summary>
    Public Sub New()
    End Sub

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("polozkaFB", GetType(PolozkaFBCDTypePolozkaFB)),
     System.Xml.Serialization.XmlElementAttribute("polozkaFC", GetType(PolozkaFBCDTypePolozkaFC)),
     System.Xml.Serialization.XmlElementAttribute("polozkaFD", GetType(PolozkaFBCDTypePolozkaFD))>
    Public Property Item() As Object
      Get
        ' The three XmlElement attributes map element names to runtime types. When writing,
        ' XmlSerializer picks polozkaFB, polozkaFC or polozkaFD from the type of the stored
        ' object; when reading, the element name decides which class is instantiated. For example,
        ' storing a PolozkaFBCDTypePolozkaFC writes a polozkaFC element, while storing an object
        ' of any other type makes serialization throw an InvalidOperationException.
        Return Me.itemField
      End Get
      Set(value As Object)
        ' No type check happens on assignment, so an unsupported object is accepted here and only
        ' rejected when the serializer runs. Code reading Item must test and cast it, for example
        ' with TypeOf, before it can reach the variant's properties.
        Me.itemField = value
      End Set
    End Property

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFB

    ''' <summary>
    ''' AnonymousType means this class has no named schema type and appears only as the content of
    ''' the polozkaFB element. Its properties carry no XmlElement attribute, so each child element
    ''' is named after its property, and renaming a property changes the XML it reads and writes.
    ''' </summary>
    Private fondStavPocatecniField As FinancniCastkaType

    ''' <summary>
    ''' Holds the creation group object. It is written as a nested element whose children are that
    ''' group's own amounts, not as a single amount.
    ''' </summary>
    Private fondTvorbaField As PolozkaFBCDTypePolozkaFBFondTvorba

    Private fondCerpaniField As PolozkaFBCDTypePolozkaFBFondCerpani

    ''' <summary>
    ''' Closing amount. Nothing here derives it from the opening amount plus creation minus drawing,
    ''' so the four values are serialized exactly as the caller left them, whether they balance or
    ''' not.
    ''' </summary>
    Private fondStavKonecnyField As FinancniCastkaType

    '''<remarks/>
    Public Property FondStavPocatecni() As FinancniCastkaType
      Get
        ' Returns the stored reference itself, so callers usually fill the amount by changing the
        ' returned object rather than by assigning a new one. It is Nothing only if a caller has
        ' assigned Nothing.
        Return Me.fondStavPocatecniField
      End Get
      Set(value As FinancniCastkaType)
        ' Assigning Nothing makes XmlSerializer leave this element out of the output, because a
        ' null reference member without IsNullable is skipped rather than written as nil.
        Me.fondStavPocatecniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondTvorba() As PolozkaFBCDTypePolozkaFBFondTvorba
      Get
        ' Replacing the group through the setter discards every amount in the previous group
        ' object. Code still holding the old reference keeps editing an object that is no longer
        ' part of this tree.
        Return Me.fondTvorbaField
      End Get
      Set(value As PolozkaFBCDTypePolozkaFBFondTvorba)
        Me.fondTvorbaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondCerpani() As PolozkaFBCDTypePolozkaFBFondCerpani
      Get
        Return Me.fondCerpaniField
      End Get
      Set(value As PolozkaFBCDTypePolozkaFBFondCerpani)
        Me.fondCerpaniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondStavKonecny() As FinancniCastkaType
      Get
        Return Me.fondStavKonecnyField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondStavKonecnyField = value
      End Set
    End Property

    ''' <summary>
    ''' XmlSerializer runs this constructor before reading and then assigns only the elements it
    ''' finds. An element missing from the XML therefore leaves the empty instance created here, not
    ''' Nothing. The order of the assignments has no effect because no field depends on another.
    ''' </summary>
    Public Sub New()
      Me.fondStavKonecnyField = New FinancniCastkaType()
      Me.fondCerpaniField = New PolozkaFBCDTypePolozkaFBFondCerpani()
      Me.fondTvorbaField = New PolozkaFBCDTypePolozkaFBFondTvorba()
      Me.fondStavPocatecniField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFBFondTvorba

    ''' <summary>
    ''' Total of this creation group. Nothing in the class sums the other seven amounts into it or
    ''' compares it with them; whatever the caller stores is what gets serialized.
    ''' </summary>
    Private fondTvorbaSoucetField As FinancniCastkaType

    ''' <summary>
    ''' XmlSerializer writes child elements in the declaration order of the properties, so this
    ''' element follows FondTvorbaSoucet in the output. Moving a property declaration changes the
    ''' element sequence.
    ''' </summary>
    Private prostredkyZahraniciUceloveField As FinancniCastkaType

    Private daryUceloveField As FinancniCastkaType

    Private prostredkyZahraniciNeuceloveField As FinancniCastkaType

    Private daryNeuceloveField As FinancniCastkaType

    Private odvodyProstredkyNeopravneneZadrzeneField As FinancniCastkaType

    Private prijmyMajetekProdejNabytDaremField As FinancniCastkaType

    Private prijmyMajetekStatuField As FinancniCastkaType

    '''<remarks/>
    Public Property FondTvorbaSoucet() As FinancniCastkaType
      Get
        Return Me.fondTvorbaSoucetField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondTvorbaSoucetField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ProstredkyZahraniciUcelove() As FinancniCastkaType
      Get
        Return Me.prostredkyZahraniciUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.prostredkyZahraniciUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DaryUcelove() As FinancniCastkaType
      Get
        Return Me.daryUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.daryUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ProstredkyZahraniciNeucelove() As FinancniCastkaType
      Get
        Return Me.prostredkyZahraniciNeuceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.prostredkyZahraniciNeuceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DaryNeucelove() As FinancniCastkaType
      Get
        Return Me.daryNeuceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.daryNeuceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property OdvodyProstredkyNeopravneneZadrzene() As FinancniCastkaType
      Get
        Return Me.odvodyProstredkyNeopravneneZadrzeneField
      End Get
      Set(value As FinancniCastkaType)
        Me.odvodyProstredkyNeopravneneZadrzeneField = value
      End Set
    End Property

    '''<remarks/>
    Public Property PrijmyMajetekProdejNabytDarem() As FinancniCastkaType
      Get
        Return Me.prijmyMajetekProdejNabytDaremField
      End Get
      Set(value As FinancniCastkaType)
        Me.prijmyMajetekProdejNabytDaremField = value
      End Set
    End Property

    '''<remarks/>
    Public Property PrijmyMajetekStatu() As FinancniCastkaType
      Get
        Return Me.prijmyMajetekStatuField
      End Get
      Set(value As FinancniCastkaType)
        Me.prijmyMajetekStatuField = value
      End Set
    End Property

    ''' <summary>
    ''' Allocates all eight amounts, so code can use instance.DaryUcelove straight after
    ''' construction without a null check. Eight objects are created for each instance even when
    ''' only a few amounts are ever filled.
    ''' </summary>
    Public Sub New()
      Me.prijmyMajetekStatuField = New FinancniCastkaType()
      Me.prijmyMajetekProdejNabytDaremField = New FinancniCastkaType()
      Me.odvodyProstredkyNeopravneneZadrzeneField = New FinancniCastkaType()
      Me.daryNeuceloveField = New FinancniCastkaType()
      Me.prostredkyZahraniciNeuceloveField = New FinancniCastkaType()
      Me.daryUceloveField = New FinancniCastkaType()
      Me.prostredkyZahraniciUceloveField = New FinancniCastkaType()
      Me.fondTvorbaSoucetField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFBFondCerpani

    ''' <summary>
    ''' Total of the drawing group. As with the creation group, it is a plain stored value and is
    ''' never checked against the seven breakdown amounts that follow.
    ''' </summary>
    Private fondCerpaniSoucetField As FinancniCastkaType

    Private prostredkyZahraniciUceloveField As FinancniCastkaType

    Private daryUceloveField As FinancniCastkaType

    Private prostredkyZahraniciNeuceloveField As FinancniCastkaType

    Private daryNeuceloveField As FinancniCastkaType

    Private majetekReprodukceField As FinancniCastkaType

    Private majetekReprodukceMinisterstvoObranyField As FinancniCastkaType

    Private ostatniField As FinancniCastkaType

    '''<remarks/>
    Public Property FondCerpaniSoucet() As FinancniCastkaType
      Get
        Return Me.fondCerpaniSoucetField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondCerpaniSoucetField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ProstredkyZahraniciUcelove() As FinancniCastkaType
      Get
        Return Me.prostredkyZahraniciUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.prostredkyZahraniciUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DaryUcelove() As FinancniCastkaType
      Get
        Return Me.daryUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.daryUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ProstredkyZahraniciNeucelove() As FinancniCastkaType
      Get
        Return Me.prostredkyZahraniciNeuceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.prostredkyZahraniciNeuceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DaryNeucelove() As FinancniCastkaType
      Get
        Return Me.daryNeuceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.daryNeuceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property MajetekReprodukce() As FinancniCastkaType
      Get
        Return Me.majetekReprodukceField
      End Get
      Set(value As FinancniCastkaType)
        Me.majetekReprodukceField = value
      End Set
    End Property

    '''<remarks/>
    Public Property MajetekReprodukceMinisterstvoObrany() As FinancniCastkaType
      Get
        Return Me.majetekReprodukceMinisterstvoObranyField
      End Get
      Set(value As FinancniCastkaType)
        Me.majetekReprodukceMinisterstvoObranyField = value
      End Set
    End Property

    '''<remarks/>
    Public Property Ostatni() As FinancniCastkaType
      Get
        Return Me.ostatniField
      End Get
      Set(value As FinancniCastkaType)
        Me.ostatniField = value
      End Set
    End Property

    ''' <summary>
    ''' Pre-creates all eight amounts for the same reason as the creation group. Input that omits,
    ''' for example, MajetekReprodukce still yields a non-Nothing object here after deserialization.
    ''' </summary>
    Public Sub New()
      Me.ostatniField = New FinancniCastkaType()
      Me.majetekReprodukceMinisterstvoObranyField = New FinancniCastkaType()
      Me.majetekReprodukceField = New FinancniCastkaType()
      Me.daryNeuceloveField = New FinancniCastkaType()
      Me.prostredkyZahraniciNeuceloveField = New FinancniCastkaType()
      Me.daryUceloveField = New FinancniCastkaType()
      Me.prostredkyZahraniciUceloveField = New FinancniCastkaType()
      Me.fondCerpaniSoucetField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFC

    ''' <summary>
    ''' Has the same four-part shape as the polozkaFB variant, but its creation and drawing groups
    ''' are different classes with different member sets. Group objects cannot be moved between
    ''' variants, and code handling several variants must treat each group type separately.
    ''' </summary>
    Private fondStavPocatecniField As FinancniCastkaType

    Private fondTvorbaField As PolozkaFBCDTypePolozkaFCFondTvorba

    Private fondCerpaniField As PolozkaFBCDTypePolozkaFCFondCerpani

    Private fondStavKonecnyField As FinancniCastkaType

    '''<remarks/>
    Public Property FondStavPocatecni() As FinancniCastkaType
      Get
        Return Me.fondStavPocatecniField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondStavPocatecniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondTvorba() As PolozkaFBCDTypePolozkaFCFondTvorba
      Get
        Return Me.fondTvorbaField
      End Get
      Set(value As PolozkaFBCDTypePolozkaFCFondTvorba)
        Me.fondTvorbaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondCerpani() As PolozkaFBCDTypePolozkaFCFondCerpani
      Get
        Return Me.fondCerpaniField
      End Get
      Set(value As PolozkaFBCDTypePolozkaFCFondCerpani)
        Me.fondCerpaniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondStavKonecny() As FinancniCastkaType
      Get
        Return Me.fondStavKonecnyField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondStavKonecnyField = value
      End Set
    End Property

    ''' <summary>
    ''' Creates both group objects and both amounts, so FondTvorba.Ostatni and similar paths can be
    ''' used on a new instance without null checks.
    ''' </summary>
    Public Sub New()
      Me.fondStavKonecnyField = New FinancniCastkaType()
      Me.fondCerpaniField = New PolozkaFBCDTypePolozkaFCFondCerpani()
      Me.fondTvorbaField = New PolozkaFBCDTypePolozkaFCFondTvorba()
      Me.fondStavPocatecniField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFCFondTvorba

    ''' <summary>
    ''' Creation total for this variant. Like the others, it is stored as given and never derived
    ''' from the eight amounts below it.
    ''' </summary>
    Private fondTvorbaSoucetField As FinancniCastkaType

    Private hospodareniVysledekZlepsenyField As FinancniCastkaType

    Private dotaceNespotrebovaneEUField As FinancniCastkaType

    Private dotaceNespotrebovaneSmlouvyMezinarodniField As FinancniCastkaType

    Private prostredkyZahranicniUceloveField As FinancniCastkaType

    Private prostredkyZahranicniNeuceloveField As FinancniCastkaType

    Private penezniDaryUceloveField As FinancniCastkaType

    Private penezniDaryNeuceloveField As FinancniCastkaType

    Private ostatniField As FinancniCastkaType

    '''<remarks/>
    Public Property FondTvorbaSoucet() As FinancniCastkaType
      Get
        Return Me.fondTvorbaSoucetField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondTvorbaSoucetField = value
      End Set
    End Property

    '''<remarks/>
    Public Property HospodareniVysledekZlepseny() As FinancniCastkaType
      Get
        Return Me.hospodareniVysledekZlepsenyField
      End Get
      Set(value As FinancniCastkaType)
        Me.hospodareniVysledekZlepsenyField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DotaceNespotrebovaneEU() As FinancniCastkaType
      Get
        Return Me.dotaceNespotrebovaneEUField
      End Get
      Set(value As FinancniCastkaType)
        Me.dotaceNespotrebovaneEUField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DotaceNespotrebovaneSmlouvyMezinarodni() As FinancniCastkaType
      Get
        Return Me.dotaceNespotrebovaneSmlouvyMezinarodniField
      End Get
      Set(value As FinancniCastkaType)
        Me.dotaceNespotrebovaneSmlouvyMezinarodniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ProstredkyZahranicniUcelove() As FinancniCastkaType
      Get
        Return Me.prostredkyZahranicniUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.prostredkyZahranicniUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ProstredkyZahranicniNeucelove() As FinancniCastkaType
      Get
        Return Me.prostredkyZahranicniNeuceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.prostredkyZahranicniNeuceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property PenezniDaryUcelove() As FinancniCastkaType
      Get
        Return Me.penezniDaryUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.penezniDaryUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property PenezniDaryNeucelove() As FinancniCastkaType
      Get
        Return Me.penezniDaryNeuceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.penezniDaryNeuceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property Ostatni() As FinancniCastkaType
      Get
        Return Me.ostatniField
      End Get
      Set(value As FinancniCastkaType)
        Me.ostatniField = value
      End Set
    End Property

    ''' <summary>
    ''' Creates all nine amounts. After deserialization, any of them that the XML lacked remain as
    ''' these empty objects and are written back out as elements if the tree is serialized again.
    ''' </summary>
    Public Sub New()
      Me.ostatniField = New FinancniCastkaType()
      Me.penezniDaryNeuceloveField = New FinancniCastkaType()
      Me.penezniDaryUceloveField = New FinancniCastkaType()
      Me.prostredkyZahranicniNeuceloveField = New FinancniCastkaType()
      Me.prostredkyZahranicniUceloveField = New FinancniCastkaType()
      Me.dotaceNespotrebovaneSmlouvyMezinarodniField = New FinancniCastkaType()
      Me.dotaceNespotrebovaneEUField = New FinancniCastkaType()
      Me.hospodareniVysledekZlepsenyField = New FinancniCastkaType()
      Me.fondTvorbaSoucetField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFCFondCerpani

    ''' <summary>
    ''' Drawing total for this variant. It is not computed from, or checked against, the seven
    ''' amounts that follow.
    ''' </summary>
    Private fondCerpaniSoucetField As FinancniCastkaType

    Private hospodareniVysledekZhorsenyUhradaField As FinancniCastkaType

    Private sankceUhradaField As FinancniCastkaType

    Private fondReprodukceMajetkuDoplneniField As FinancniCastkaType

    Private nesouladCasovyVynosyNakladyPreklenutiField As FinancniCastkaType

    Private prostredkyZahranicniUceloveField As FinancniCastkaType

    Private daryPenezniUceloveField As FinancniCastkaType

    Private ostatniField As FinancniCastkaType

    '''<remarks/>
    Public Property FondCerpaniSoucet() As FinancniCastkaType
      Get
        Return Me.fondCerpaniSoucetField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondCerpaniSoucetField = value
      End Set
    End Property

    '''<remarks/>
    Public Property HospodareniVysledekZhorsenyUhrada() As FinancniCastkaType
      Get
        Return Me.hospodareniVysledekZhorsenyUhradaField
      End Get
      Set(value As FinancniCastkaType)
        Me.hospodareniVysledekZhorsenyUhradaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property SankceUhrada() As FinancniCastkaType
      Get
        Return Me.sankceUhradaField
      End Get
      Set(value As FinancniCastkaType)
        Me.sankceUhradaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondReprodukceMajetkuDoplneni() As FinancniCastkaType
      Get
        Return Me.fondReprodukceMajetkuDoplneniField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondReprodukceMajetkuDoplneniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property NesouladCasovyVynosyNakladyPreklenuti() As FinancniCastkaType
      Get
        Return Me.nesouladCasovyVynosyNakladyPreklenutiField
      End Get
      Set(value As FinancniCastkaType)
        Me.nesouladCasovyVynosyNakladyPreklenutiField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ProstredkyZahranicniUcelove() As FinancniCastkaType
      Get
        Return Me.prostredkyZahranicniUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.prostredkyZahranicniUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DaryPenezniUcelove() As FinancniCastkaType
      Get
        Return Me.daryPenezniUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.daryPenezniUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property Ostatni() As FinancniCastkaType
      Get
        Return Me.ostatniField
      End Get
      Set(value As FinancniCastkaType)
        Me.ostatniField = value
      End Set
    End Property

    ''' <summary>
    ''' Creates all eight drawing amounts. The assignment order differs from the declaration order,
    ''' which is harmless because the assignments do not depend on one another.
    ''' </summary>
    Public Sub New()
      Me.ostatniField = New FinancniCastkaType()
      Me.daryPenezniUceloveField = New FinancniCastkaType()
      Me.prostredkyZahranicniUceloveField = New FinancniCastkaType()
      Me.nesouladCasovyVynosyNakladyPreklenutiField = New FinancniCastkaType()
      Me.fondReprodukceMajetkuDoplneniField = New FinancniCastkaType()
      Me.sankceUhradaField = New FinancniCastkaType()
      Me.hospodareniVysledekZhorsenyUhradaField = New FinancniCastkaType()
      Me.fondCerpaniSoucetField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFD

    ''' <summary>
    ''' Third variant, selected when Item holds this type or when the input element is polozkaFD.
    ''' Its creation group has fewer members than the polozkaFC one, so the two cannot be mapped
    ''' into each other directly.
    ''' </summary>
    Private fondStavPocatecniField As FinancniCastkaType

    Private fondTvorbaField As PolozkaFBCDTypePolozkaFDFondTvorba

    Private fondCerpaniField As PolozkaFBCDTypePolozkaFDFondCerpani

    Private fondStavKonecnyField As FinancniCastkaType

    '''<remarks/>
    Public Property FondStavPocatecni() As FinancniCastkaType
      Get
        Return Me.fondStavPocatecniField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondStavPocatecniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondTvorba() As PolozkaFBCDTypePolozkaFDFondTvorba
      Get
        Return Me.fondTvorbaField
      End Get
      Set(value As PolozkaFBCDTypePolozkaFDFondTvorba)
        Me.fondTvorbaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondCerpani() As PolozkaFBCDTypePolozkaFDFondCerpani
      Get
        Return Me.fondCerpaniField
      End Get
      Set(value As PolozkaFBCDTypePolozkaFDFondCerpani)
        Me.fondCerpaniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondStavKonecny() As FinancniCastkaType
      Get
        Return Me.fondStavKonecnyField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondStavKonecnyField = value
      End Set
    End Property

    ''' <summary>
    ''' Pre-creates both groups and both amounts, matching the other variants, so all four
    ''' properties are non-Nothing on a fresh or freshly deserialized instance.
    ''' </summary>
    Public Sub New()
      Me.fondStavKonecnyField = New FinancniCastkaType()
      Me.fondCerpaniField = New PolozkaFBCDTypePolozkaFDFondCerpani()
      Me.fondTvorbaField = New PolozkaFBCDTypePolozkaFDFondTvorba()
      Me.fondStavPocatecniField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFBCDTypePolozkaFDFondTvorba

    ''' <summary>
    ''' Creation total for this variant. It is a plain stored amount that no member keeps in step
    ''' with the six breakdown amounts.
    ''' </summary>
    Private fondTvorbaSoucetField As FinancniCastkaType

    Private hospodareniVysledekZlepsenyField As FinancniCastkaType

    Private dotaceNespotrebovaneEUField As FinancniCastkaType

    Private dotaceNespotrebovaneSmlouvyMezinarodniField As FinancniCastkaType

    Private penezniDaryUceloveField As FinancniCastkaType

    Private penezniDaryNeuceloveField As FinancniCastkaType

    Private ostatniField As FinancniCastkaType

    '''<remarks/>
    Public Property FondTvorbaSoucet() As FinancniCastkaType
      Get
        Return Me.fondTvorbaSoucetField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondTvorbaSoucetField = value
      End Set
    End Property

    '''<remarks/>
    Public Property HospodareniVysledekZlepseny() As FinancniCastkaType
      Get
        Return Me.hospodareniVysledekZlepsenyField
      End Get
      Set(value As FinancniCastkaType)
        Me.hospodareniVysledekZlepsenyField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DotaceNespotrebovaneEU() As FinancniCastkaType
      Get
        Return Me.dotaceNespotrebovaneEUField
      End Get
      Set(value As FinancniCastkaType)
        Me.dotaceNespotrebovaneEUField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DotaceNespotrebovaneSmlouvyMezinarodni() As FinancniCastkaType
      Get
        Return Me.dotaceNespotrebovaneSmlouvyMezinarodniField
      End Get
      Set(value As FinancniCastkaType)
        Me.dotaceNespotrebovaneSmlouvyMezinarodniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property PenezniDaryUcelove() As FinancniCastkaType
      Get
        Return Me.penezniDaryUceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.penezniDaryUceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property PenezniDaryNeucelove() As FinancniCastkaType
      Get
        Return Me.penezniDaryNeuceloveField
      End Get
      Set(value As FinancniCastkaType)
        Me.penezniDaryNeuceloveField = value
      End Set
    End Property

    '''<remarks/>
    Public Property Ostatni() As FinancniCastkaType
      Get
        Return Me.ostatniField
      End Get
      Set(value As FinancniCastkaType)
        Me.ostatniField = value
      End Set
    End Property

    ''' <summary>
    ''' Creates all seven amounts. Serializing a fresh instance therefore writes all seven child
    ''' elements with whatever empty content FinancniCastkaType produces, rather than omitting them.
    ''' </summary>
    Public Sub New()
      Me.ostatniField = New FinancniCastkaType()
      Me.penezniDaryNeuceloveField = New FinancniCastkaType()
      Me.penezniDaryUceloveField = New FinancniCastkaType()
      Me.dotaceNespotrebovaneSmlouvyMezinarodniField = New FinancniCastkaType()
      Me.dotaceNespotrebovaneEUField = New FinancniCastkaType()
      Me.hospodareniVysledekZlepsenyField = New FinancniCastkaType()
      ' The total is created last, but it gets no special treatment and stays independent of the
      ' other six objects.
      Me.fondTvorbaSoucetField = New FinancniCastkaType()
    End Sub

  End Class

End Namespace
