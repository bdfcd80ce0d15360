' Declares four more XmlSerializer-mapped classes in the same schema namespace, each an anonymous
' type that exists only inside a parent element. PolozkaFEFTypePolozkaFF groups an opening amount,
' a creation group, a drawing group and a closing amount. PolozkaFEFTypePolozkaFEFondCerpani and
' the two FF group classes hold flat sets of FinancniCastkaType amounts. Every constructor
' allocates all of its children, so reading fills in only the elements present in the XML and
' leaves empty amounts for the rest. Totals are plain stored values, and no member adds up or
' checks the other amounts.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Inbox

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFEFTypePolozkaFEFondCerpani

    ''' <summary>
    ''' Drawing total of this group. It is written and read like any other amount and is never
    ''' recomputed from the four breakdown amounts declared after it.
    ''' </summary>
    Private fondCerpaniSoucetField As FinancniCastkaType

    Private majetekDlouhodobyPorizeniField As FinancniCastkaType

    Private majetekDlouhodobyOpravaUdrzbaField As FinancniCastkaType

    Private majetekKratkodobyPorizeniField As FinancniCastkaType

    Private uveryPrijateUhradaField As FinancniCastkaType

    '''<remarks/>
    Public Property FondCerpaniSoucet() As FinancniCastkaType
      Get
        ' Returns the live object, so changes made through it are part of what is serialized next.
        ' Assigning Nothing through the setter drops the element from the output.
        Return Me.fondCerpaniSoucetField
      End Get
      Set(value As FinancniCastkaType)
        Me.fondCerpaniSoucetField = value
      End Set
    End Property

    '''<remarks/>
    Public Property MajetekDlouhodobyPorizeni() As FinancniCastkaType
      Get
        Return Me.majetekDlouhodobyPorizeniField
      End Get
      Set(value As FinancniCastkaType)
        Me.majetekDlouhodobyPorizeniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property MajetekDlouhodobyOpravaUdrzba() As FinancniCastkaType
      Get
        Return Me.majetekDlouhodobyOpravaUdrzbaField
      End Get
      Set(value As FinancniCastkaType)
        Me.majetekDlouhodobyOpravaUdrzbaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property MajetekKratkodobyPorizeni() As FinancniCastkaType
      Get
        Return Me.majetekKratkodobyPorizeniField
      End Get
      Set(value As FinancniCastkaType)
        Me.majetekKratkodobyPorizeniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property UveryPrijateUhrada() As FinancniCastkaType
      Get
        Return Me.uveryPrijateUhradaField
      End Get
      Set(value As FinancniCastkaType)
        Me.uveryPrijateUhradaField = value
      End Set
    End Property

    ''' <summary>
    ''' Creates all five amounts before XmlSerializer assigns the ones found in the input. A
    ''' document that omits, for example, UveryPrijateUhrada still leaves a non-Nothing amount here.
    ''' </summary>
    Public Sub New()
      Me.uveryPrijateUhradaField = New FinancniCastkaType()
      Me.majetekKratkodobyPorizeniField = New FinancniCastkaType()
      Me.majetekDlouhodobyOpravaUdrzbaField = New FinancniCastkaType()
      Me.majetekDlouhodobyPorizeniField = New FinancniCastkaType()
      Me.fondCerpaniSoucetField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFEFTypePolozkaFF

    ''' <summary>
    ''' Child elements take their names from the property names because no XmlElement attribute
    ''' overrides them. Renaming FondStavPocatecni or any other property therefore changes the XML
    ''' contract.
    ''' </summary>
    Private fondStavPocatecniField As FinancniCastkaType

    Private fondTvorbaField As PolozkaFEFTypePolozkaFFFondTvorba

    Private fondCerpaniField As PolozkaFEFTypePolozkaFFFondCerpani

    ''' <summary>
    ''' Closing amount. It is not derived from the opening amount and the two groups, so the class
    ''' accepts values that do not balance.
    ''' </summary>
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
    Public Property FondTvorba() As PolozkaFEFTypePolozkaFFFondTvorba
      Get
        Return Me.fondTvorbaField
      End Get
      Set(value As PolozkaFEFTypePolozkaFFFondTvorba)
        Me.fondTvorbaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property FondCerpani() As PolozkaFEFTypePolozkaFFFondCerpani
      Get
        Return Me.fondCerpaniField
      End Get
      Set(value As PolozkaFEFTypePolozkaFFFondCerpani)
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
    ''' Creates both groups and both amounts, so code can reach FondTvorba.RezervniFondPrevody or
    ''' any similar path on a new instance without null checks.
    ''' </summary>
    Public Sub New()
      Me.fondStavKonecnyField = New FinancniCastkaType()
      Me.fondCerpaniField = New PolozkaFEFTypePolozkaFFFondCerpani()
      Me.fondTvorbaField = New PolozkaFEFTypePolozkaFFFondTvorba()
      Me.fondStavPocatecniField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFEFTypePolozkaFFFondTvorba

    ''' <summary>
    ''' Creation total for this group. Like the drawing totals, it is stored as given and not kept
    ''' consistent with the seven amounts below.
    ''' </summary>
    Private fondTvorbaSoucetField As FinancniCastkaType

    Private majetekDlouhodobyOdpisyField As FinancniCastkaType

    Private dotaceInvesticniRozpocetZrizovateleField As FinancniCastkaType

    Private prispevkyInvesticniFondyStatniField As FinancniCastkaType

    Private vynosMajetekDlouhodobySverenyField As FinancniCastkaType

    Private darySubjektyJineField As FinancniCastkaType

    Private vynosMajetekOrganizacePrispevkovaField As FinancniCastkaType

    Private rezervniFondPrevodyField As FinancniCastkaType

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
    Public Property MajetekDlouhodobyOdpisy() As FinancniCastkaType
      Get
        Return Me.majetekDlouhodobyOdpisyField
      End Get
      Set(value As FinancniCastkaType)
        Me.majetekDlouhodobyOdpisyField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DotaceInvesticniRozpocetZrizovatele() As FinancniCastkaType
      Get
        Return Me.dotaceInvesticniRozpocetZrizovateleField
      End Get
      Set(value As FinancniCastkaType)
        Me.dotaceInvesticniRozpocetZrizovateleField = value
      End Set
    End Property

    '''<remarks/>
    Public Property PrispevkyInvesticniFondyStatni() As FinancniCastkaType
      Get
        Return Me.prispevkyInvesticniFondyStatniField
      End Get
      Set(value As FinancniCastkaType)
        Me.prispevkyInvesticniFondyStatniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property VynosMajetekDlouhodobySvereny() As FinancniCastkaType
      Get
        Return Me.vynosMajetekDlouhodobySverenyField
      End Get
      Set(value As FinancniCastkaType)
        Me.vynosMajetekDlouhodobySverenyField = value
      End Set
    End Property

    '''<remarks/>
    Public Property DarySubjektyJine() As FinancniCastkaType
      Get
        Return Me.darySubjektyJineField
      End Get
      Set(value As FinancniCastkaType)
        Me.darySubjektyJineField = value
      End Set
    End Property

    '''<remarks/>
    Public Property VynosMajetekOrganizacePrispevkova() As FinancniCastkaType
      Get
        Return Me.vynosMajetekOrganizacePrispevkovaField
      End Get
      Set(value As FinancniCastkaType)
        Me.vynosMajetekOrganizacePrispevkovaField = value
      End Set
    End Property

    '''<remarks/>
    Public Property RezervniFondPrevody() As FinancniCastkaType
      Get
        Return Me.rezervniFondPrevodyField
      End Get
      Set(value As FinancniCastkaType)
        Me.rezervniFondPrevodyField = value
      End Set
    End Property

    ''' <summary>
    ''' Allocates all eight amounts, in reverse declaration order, which has no effect since the
    ''' assignments are independent. Elements missing from the input keep these empty objects.
    ''' </summary>
    Public Sub New()
      Me.rezervniFondPrevodyField = New FinancniCastkaType()
      Me.vynosMajetekOrganizacePrispevkovaField = New FinancniCastkaType()
      Me.darySubjektyJineField = New FinancniCastkaType()
      Me.vynosMajetekDlouhodobySverenyField = New FinancniCastkaType()
      Me.prispevkyInvesticniFondyStatniField = New FinancniCastkaType()
      Me.dotaceInvesticniRozpocetZrizovateleField = New FinancniCastkaType()
      Me.majetekDlouhodobyOdpisyField = New FinancniCastkaType()
      Me.fondTvorbaSoucetField = New FinancniCastkaType()
    End Sub

  End Class

  '''<remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
   System.SerializableAttribute(),
   System.Diagnostics.DebuggerStepThroughAttribute(),
   System.ComponentModel.DesignerCategoryAttribute("code"),
   System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
  Public Class PolozkaFEFTypePolozkaFFFondCerpani

    ''' <summary>
    ''' Drawing total for this group. XmlSerializer writes it first because it is the first property
    ''' declared.
    ''' </summary>
    Private fondCerpaniSoucetField As FinancniCastkaType

    Private potrebaInvesticniField As FinancniCastkaType

    Private uhradaUveryInvesticniPujckyField As FinancniCastkaType

    Private odvodRozpocetZrizovateleField As FinancniCastkaType

    Private zdrojeUdrzbaOpravaPosileniField As FinancniCastkaType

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
    Public Property PotrebaInvesticni() As FinancniCastkaType
      Get
        Return Me.potrebaInvesticniField
      End Get
      Set(value As FinancniCastkaType)
        Me.potrebaInvesticniField = value
      End Set
    End Property

    '''<remarks/>
    Public Property UhradaUveryInvesticniPujcky() As FinancniCastkaType
      Get
        Return Me.uhradaUveryInvesticniPujckyField
      End Get
      Set(value As FinancniCastkaType)
        Me.uhradaUveryInvesticniPujckyField = value
      End Set
    End Property

    '''<remarks/>
    Public Property OdvodRozpocetZrizovatele() As FinancniCastkaType
      Get
        Return Me.odvodRozpocetZrizovateleField
      End Get
      Set(value As FinancniCastkaType)
        Me.odvodRozpocetZrizovateleField = value
      End Set
    End Property

    '''<remarks/>
    Public Property ZdrojeUdrzbaOpravaPosileni() As FinancniCastkaType
      Get
        Return Me.zdrojeUdrzbaOpravaPosileniField
      End Get
      Set(value As FinancniCastkaType)
        Me.zdrojeUdrzbaOpravaPosileniField = value
      End Set
    End Property

    ''' <summary>
    ''' Creates all five amounts. The assignment order here does not follow the declaration order,
    ''' which is harmless because none depends on another.
    ''' </summary>
    Public Sub New()
      Me.potrebaInvesticniField = New FinancniCastkaType()
      Me.fondCerpaniSoucetField = New FinancniCastkaType()
      Me.odvodRozpocetZrizovateleField = New FinancniCastkaType()
      Me.uhradaUveryInvesticniPujckyField = New FinancniCastkaType()
      ' This field is assigned last, but the serialized element order comes from the property
      ' declarations, not from this constructor.
      Me.zdrojeUdrzbaOpravaPosileniField = New FinancniCastkaType()
    End Sub

  End Class

End Namespace
