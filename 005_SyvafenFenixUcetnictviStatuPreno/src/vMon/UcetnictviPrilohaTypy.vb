' Define data classes that XmlSerializer maps to and from elements in the
' urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1 namespace, with each property a stored field
' behind a plain Get and Set. The FA item and the FB, FC and FD items share one shape:
' FondStavPocatecni and FondStavKonecny amounts of FinancniCastkaType placed around a FondTvorba
' object and a FondCerpani object. Those nested objects list FinancniCastkaType members, starting
' with a Soucet member. PolozkaFBCDType carries one of FB, FC or FD through its Object-typed Item,
' picked by element name when reading and by runtime type when writing. Nothing in these
' declarations sums, checks or links the amounts, so any agreement between a Soucet member and its
' neighbours, or between balances and flows, depends on the code that fills them.
Option Explicit On
Option Infer Off
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization


Namespace vMon
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFEFTypePolozkaFFFondTvorba

		''' <summary>
		''' This property has no XmlElement attribute, so XmlSerializer names its element after the
		''' property and reads and writes an element called FondTvorbaSoucet. Renaming a property
		''' changes the XML it matches. Renaming only the private field does not affect
		''' XmlSerializer.
		''' </summary>
		Private fondTvorbaSoucetField As FinancniCastkaType

		''' <summary>
		''' The class is marked AnonymousType, so XmlSerializer treats it as the content of whatever
		''' element encloses it rather than as a named schema type of its own.
		''' </summary>
		Private majetekDlouhodobyOdpisyField As FinancniCastkaType

		''' <summary>
		''' When an element is missing from the input, the matching field keeps the default it was
		''' created with. Nothing here records whether an element was present.
		''' </summary>
		Private dotaceInvesticniRozpocetZrizovateleField As FinancniCastkaType

		''' <summary>
		''' SerializableAttribute lets runtime formatters such as BinaryFormatter save these private
		''' fields by their names. Renaming a field changes that stored form, even though
		''' XmlSerializer only sees the properties.
		''' </summary>
		Private prispevkyInvesticniFondyStatniField As FinancniCastkaType

		Private vynosMajetekDlouhodobySverenyField As FinancniCastkaType

		''' <summary>
		''' XmlSerializer includes a property like this only because it has both Get and Set.
		''' Removing the setter would make the serializer skip the member on both reading and
		''' writing.
		''' </summary>
		Private darySubjektyJineField As FinancniCastkaType

		''' <summary>
		''' XmlSerializer creates the class through a public parameterless constructor. This part
		''' declares none, so the implicit one is used. Any part that adds a constructor with
		''' parameters must also keep a parameterless one, or the type can no longer be
		''' deserialized.
		''' </summary>
		Private vynosMajetekOrganizacePrispevkovaField As FinancniCastkaType

		''' <summary>
		''' RezervniFondPrevody is stored independently of FondTvorbaSoucet. Setting it does not
		''' change the total, and setting the total does not change it.
		''' </summary>
		Private rezervniFondPrevodyField As FinancniCastkaType

		'''<remarks/>
		Public Property FondTvorbaSoucet() As FinancniCastkaType
			Get
				' Returns the field as stored, with no lazy creation. A member that was never set
				' or deserialized comes back as its type's default.
				Return Me.fondTvorbaSoucetField
			End Get
			Set
				' Accepts any value, including Nothing, with no range check and no change
				' notification. The last assignment wins.
				Me.fondTvorbaSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property MajetekDlouhodobyOdpisy() As FinancniCastkaType
			Get
				Return Me.majetekDlouhodobyOdpisyField
			End Get
			Set
				Me.majetekDlouhodobyOdpisyField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DotaceInvesticniRozpocetZrizovatele() As FinancniCastkaType
			Get
				Return Me.dotaceInvesticniRozpocetZrizovateleField
			End Get
			Set
				Me.dotaceInvesticniRozpocetZrizovateleField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PrispevkyInvesticniFondyStatni() As FinancniCastkaType
			Get
				Return Me.prispevkyInvesticniFondyStatniField
			End Get
			Set
				Me.prispevkyInvesticniFondyStatniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property VynosMajetekDlouhodobySvereny() As FinancniCastkaType
			Get
				Return Me.vynosMajetekDlouhodobySverenyField
			End Get
			Set
				Me.vynosMajetekDlouhodobySverenyField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DarySubjektyJine() As FinancniCastkaType
			Get
				Return Me.darySubjektyJineField
			End Get
			Set
				Me.darySubjektyJineField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property VynosMajetekOrganizacePrispevkova() As FinancniCastkaType
			Get
				Return Me.vynosMajetekOrganizacePrispevkovaField
			End Get
			Set
				Me.vynosMajetekOrganizacePrispevkovaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property RezervniFondPrevody() As FinancniCastkaType
			Get
				Return Me.rezervniFondPrevodyField
			End Get
			Set
				Me.rezervniFondPrevodyField = Value
			End Set
		End Property
	End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFEFTypePolozkaFFFondCerpani

		''' <summary>
		''' This FondCerpani class follows the same pattern as the FondTvorba class above:
		''' FondCerpaniSoucet comes first, then the itemised amounts. None of them is derived from
		''' the others.
		''' </summary>
		Private fondCerpaniSoucetField As FinancniCastkaType

		Private potrebaInvesticniField As FinancniCastkaType

		Private uhradaUveryInvesticniPujckyField As FinancniCastkaType

		Private odvodRozpocetZrizovateleField As FinancniCastkaType

		''' <summary>
		''' Because XmlSerializer matches elements by exact property name,
		''' ZdrojeUdrzbaOpravaPosileni only reads an element spelled exactly that way. Any other
		''' casing or spelling is ignored on input.
		''' </summary>
		Private zdrojeUdrzbaOpravaPosileniField As FinancniCastkaType

		'''<remarks/>
		Public Property FondCerpaniSoucet() As FinancniCastkaType
			Get
				Return Me.fondCerpaniSoucetField
			End Get
			Set
				Me.fondCerpaniSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PotrebaInvesticni() As FinancniCastkaType
			Get
				' Returns the stored value unchanged. Two reads with no assignment in between
				' return the same value.
				Return Me.potrebaInvesticniField
			End Get
			Set
				Me.potrebaInvesticniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property UhradaUveryInvesticniPujcky() As FinancniCastkaType
			Get
				Return Me.uhradaUveryInvesticniPujckyField
			End Get
			Set
				Me.uhradaUveryInvesticniPujckyField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property OdvodRozpocetZrizovatele() As FinancniCastkaType
			Get
				Return Me.odvodRozpocetZrizovateleField
			End Get
			Set
				Me.odvodRozpocetZrizovateleField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ZdrojeUdrzbaOpravaPosileni() As FinancniCastkaType
			Get
				Return Me.zdrojeUdrzbaOpravaPosileniField
			End Get
			Set
				Me.zdrojeUdrzbaOpravaPosileniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDType

		''' <summary>
		''' The choice is backed by a single field, so an instance carries at most one of polozkaFB,
		''' polozkaFC or polozkaFD. Assigning a new object replaces the earlier choice.
		''' </summary>
		Private itemField As Object

		'''<remarks/>
		<System.Xml.Serialization.XmlElementAttribute("polozkaFB", GetType(PolozkaFBCDTypePolozkaFB)),  _
		 System.Xml.Serialization.XmlElementAttribute("polozkaFC", GetType(PolozkaFBCDTypePolozkaFC)),  _
		 System.Xml.Serialization.XmlElementAttribute("polozkaFD", GetType(PolozkaFBCDTypePolozkaFD))>  _
		Public Property Item() As Object
			Get
				' The getter is typed Object. Under Option Strict On, callers must test and cast
				' it before reading any member, for example TypeOf item Is
				' PolozkaFBCDTypePolozkaFC followed by DirectCast. After an input containing a
				' polozkaFD element is read, this returns a PolozkaFBCDTypePolozkaFD instance.
				Return Me.itemField
			End Get
			Set
				' The setter accepts any object, but XmlSerializer writes only the three types
				' listed in the attributes, emitting polozkaFB, polozkaFC or polozkaFD according
				' to the runtime type. An object of an unlisted type makes serialization throw
				' InvalidOperationException, and Nothing writes no element.
				Me.itemField = value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFB

		''' <summary>
		''' FB groups two FinancniCastkaType amounts, FondStavPocatecni and FondStavKonecny, with
		''' nested FondTvorba and FondCerpani objects of FB's own classes. The same four property
		''' names recur in FC, FD and PolozkaFAType, but the nested types differ in each.
		''' </summary>
		Private fondStavPocatecniField As FinancniCastkaType

		''' <summary>
		''' Holds an instance of a class declared in this file, so it stays Nothing until assigned
		''' or filled from a present element. A chain such as fb.FondTvorba.DaryUcelove throws
		''' NullReferenceException while it is Nothing.
		''' </summary>
		Private fondTvorbaField As PolozkaFBCDTypePolozkaFBFondTvorba

		Private fondCerpaniField As PolozkaFBCDTypePolozkaFBFondCerpani

		''' <summary>
		''' FondStavKonecny is stored exactly as given. No code here derives it from
		''' FondStavPocatecni, FondTvorba and FondCerpani, so agreement between them depends on
		''' whoever fills the four members.
		''' </summary>
		Private fondStavKonecnyField As FinancniCastkaType

		'''<remarks/>
		Public Property FondStavPocatecni() As FinancniCastkaType
			Get
				Return Me.fondStavPocatecniField
			End Get
			Set
				Me.fondStavPocatecniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondTvorba() As PolozkaFBCDTypePolozkaFBFondTvorba
			Get
				' Returns the nested object itself. Changes made through it show up in this FB
				' item without assigning it back.
				Return Me.fondTvorbaField
			End Get
			Set
				' Assigning replaces the whole nested object together with every amount it held.
				' The previous object is no longer reachable through this item.
				Me.fondTvorbaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondCerpani() As PolozkaFBCDTypePolozkaFBFondCerpani
			Get
				Return Me.fondCerpaniField
			End Get
			Set
				Me.fondCerpaniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondStavKonecny() As FinancniCastkaType
			Get
				Return Me.fondStavKonecnyField
			End Get
			Set
				Me.fondStavKonecnyField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFBFondTvorba

		''' <summary>
		''' FB's FondTvorba class pairs Ucelove and Neucelove members for both ProstredkyZahranici
		''' and Dary. Each of the four is a separate element with its own value.
		''' </summary>
		Private fondTvorbaSoucetField As FinancniCastkaType

		''' <summary>
		''' The property is spelled ProstredkyZahraniciUcelove, while FC's classes use
		''' ProstredkyZahranicniUcelove. Element names come from property names, so the two match
		''' different XML elements. Code that copies values between FB and FC must map the names
		''' explicitly.
		''' </summary>
		Private prostredkyZahraniciUceloveField As FinancniCastkaType

		Private daryUceloveField As FinancniCastkaType

		Private prostredkyZahraniciNeuceloveField As FinancniCastkaType

		Private daryNeuceloveField As FinancniCastkaType

		Private odvodyProstredkyNeopravneneZadrzeneField As FinancniCastkaType

		Private prijmyMajetekProdejNabytDaremField As FinancniCastkaType

		''' <summary>
		''' PrijmyMajetekStatu and PrijmyMajetekProdejNabytDarem are separate members. Neither is a
		''' part of the other in any code here.
		''' </summary>
		Private prijmyMajetekStatuField As FinancniCastkaType

		'''<remarks/>
		Public Property FondTvorbaSoucet() As FinancniCastkaType
			Get
				' Reading FondTvorbaSoucet returns whatever was last stored. It is not
				' recalculated from the other members of this class.
				Return Me.fondTvorbaSoucetField
			End Get
			Set
				Me.fondTvorbaSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ProstredkyZahraniciUcelove() As FinancniCastkaType
			Get
				Return Me.prostredkyZahraniciUceloveField
			End Get
			Set
				Me.prostredkyZahraniciUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DaryUcelove() As FinancniCastkaType
			Get
				Return Me.daryUceloveField
			End Get
			Set
				Me.daryUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ProstredkyZahraniciNeucelove() As FinancniCastkaType
			Get
				Return Me.prostredkyZahraniciNeuceloveField
			End Get
			Set
				Me.prostredkyZahraniciNeuceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DaryNeucelove() As FinancniCastkaType
			Get
				Return Me.daryNeuceloveField
			End Get
			Set
				Me.daryNeuceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property OdvodyProstredkyNeopravneneZadrzene() As FinancniCastkaType
			Get
				Return Me.odvodyProstredkyNeopravneneZadrzeneField
			End Get
			Set
				Me.odvodyProstredkyNeopravneneZadrzeneField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PrijmyMajetekProdejNabytDarem() As FinancniCastkaType
			Get
				Return Me.prijmyMajetekProdejNabytDaremField
			End Get
			Set
				Me.prijmyMajetekProdejNabytDaremField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PrijmyMajetekStatu() As FinancniCastkaType
			Get
				Return Me.prijmyMajetekStatuField
			End Get
			Set
				Me.prijmyMajetekStatuField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFBFondCerpani

		''' <summary>
		''' FB's FondCerpani class shares four member names with FB's FondTvorba class:
		''' ProstredkyZahraniciUcelove, DaryUcelove, ProstredkyZahraniciNeucelove and DaryNeucelove.
		''' A name that appears in both classes still holds two unrelated values, one on each side.
		''' </summary>
		Private fondCerpaniSoucetField As FinancniCastkaType

		Private prostredkyZahraniciUceloveField As FinancniCastkaType

		Private daryUceloveField As FinancniCastkaType

		Private prostredkyZahraniciNeuceloveField As FinancniCastkaType

		Private daryNeuceloveField As FinancniCastkaType

		Private majetekReprodukceField As FinancniCastkaType

		''' <summary>
		''' MajetekReprodukce and MajetekReprodukceMinisterstvoObrany are independent fields.
		''' Setting one leaves the other untouched.
		''' </summary>
		Private majetekReprodukceMinisterstvoObranyField As FinancniCastkaType

		''' <summary>
		''' Ostatni is declared in FB's FondCerpani class but not in FB's FondTvorba class.
		''' </summary>
		Private ostatniField As FinancniCastkaType

		'''<remarks/>
		Public Property FondCerpaniSoucet() As FinancniCastkaType
			Get
				Return Me.fondCerpaniSoucetField
			End Get
			Set
				Me.fondCerpaniSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ProstredkyZahraniciUcelove() As FinancniCastkaType
			Get
				Return Me.prostredkyZahraniciUceloveField
			End Get
			Set
				Me.prostredkyZahraniciUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DaryUcelove() As FinancniCastkaType
			Get
				Return Me.daryUceloveField
			End Get
			Set
				Me.daryUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ProstredkyZahraniciNeucelove() As FinancniCastkaType
			Get
				Return Me.prostredkyZahraniciNeuceloveField
			End Get
			Set
				Me.prostredkyZahraniciNeuceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DaryNeucelove() As FinancniCastkaType
			Get
				Return Me.daryNeuceloveField
			End Get
			Set
				Me.daryNeuceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property MajetekReprodukce() As FinancniCastkaType
			Get
				Return Me.majetekReprodukceField
			End Get
			Set
				Me.majetekReprodukceField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property MajetekReprodukceMinisterstvoObrany() As FinancniCastkaType
			Get
				Return Me.majetekReprodukceMinisterstvoObranyField
			End Get
			Set
				Me.majetekReprodukceMinisterstvoObranyField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Ostatni() As FinancniCastkaType
			Get
				Return Me.ostatniField
			End Get
			Set
				Me.ostatniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFC

		''' <summary>
		''' FC uses the same four property names as FB, but FondTvorba and FondCerpani are typed as
		''' FC's own classes. An FB nested object therefore cannot be assigned into an FC item, even
		''' though the member names overlap.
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
			Set
				Me.fondStavPocatecniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondTvorba() As PolozkaFBCDTypePolozkaFCFondTvorba
			Get
				Return Me.fondTvorbaField
			End Get
			Set
				Me.fondTvorbaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondCerpani() As PolozkaFBCDTypePolozkaFCFondCerpani
			Get
				' Returns Nothing until a FondCerpani object is assigned or read from the input.
				' Callers should test it before reading its amounts.
				Return Me.fondCerpaniField
			End Get
			Set
				Me.fondCerpaniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondStavKonecny() As FinancniCastkaType
			Get
				Return Me.fondStavKonecnyField
			End Get
			Set
				Me.fondStavKonecnyField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFCFondTvorba

		''' <summary>
		''' FC's FondTvorba class declares nine members here. These include
		''' HospodareniVysledekZlepseny and the two DotaceNespotrebovane members, none of which FB's
		''' FondTvorba class has.
		''' </summary>
		Private fondTvorbaSoucetField As FinancniCastkaType

		Private hospodareniVysledekZlepsenyField As FinancniCastkaType

		Private dotaceNespotrebovaneEUField As FinancniCastkaType

		''' <summary>
		''' DotaceNespotrebovaneEU and DotaceNespotrebovaneSmlouvyMezinarodni are distinct elements,
		''' and each keeps its own value.
		''' </summary>
		Private dotaceNespotrebovaneSmlouvyMezinarodniField As FinancniCastkaType

		Private prostredkyZahranicniUceloveField As FinancniCastkaType

		Private prostredkyZahranicniNeuceloveField As FinancniCastkaType

		''' <summary>
		''' This class uses the names PenezniDaryUcelove and PenezniDaryNeucelove. FB uses
		''' DaryUcelove, and FC's FondCerpani class uses DaryPenezniUcelove. Each spelling is a
		''' distinct XML element name, so values do not carry across between them by name.
		''' </summary>
		Private penezniDaryUceloveField As FinancniCastkaType

		Private penezniDaryNeuceloveField As FinancniCastkaType

		''' <summary>
		''' Ostatni here is a plain stored member, not a remainder computed from FondTvorbaSoucet
		''' minus the other items.
		''' </summary>
		Private ostatniField As FinancniCastkaType

		'''<remarks/>
		Public Property FondTvorbaSoucet() As FinancniCastkaType
			Get
				Return Me.fondTvorbaSoucetField
			End Get
			Set
				Me.fondTvorbaSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property HospodareniVysledekZlepseny() As FinancniCastkaType
			Get
				Return Me.hospodareniVysledekZlepsenyField
			End Get
			Set
				Me.hospodareniVysledekZlepsenyField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DotaceNespotrebovaneEU() As FinancniCastkaType
			Get
				Return Me.dotaceNespotrebovaneEUField
			End Get
			Set
				Me.dotaceNespotrebovaneEUField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DotaceNespotrebovaneSmlouvyMezinarodni() As FinancniCastkaType
			Get
				Return Me.dotaceNespotrebovaneSmlouvyMezinarodniField
			End Get
			Set
				Me.dotaceNespotrebovaneSmlouvyMezinarodniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ProstredkyZahranicniUcelove() As FinancniCastkaType
			Get
				Return Me.prostredkyZahranicniUceloveField
			End Get
			Set
				Me.prostredkyZahranicniUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ProstredkyZahranicniNeucelove() As FinancniCastkaType
			Get
				Return Me.prostredkyZahranicniNeuceloveField
			End Get
			Set
				Me.prostredkyZahranicniNeuceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PenezniDaryUcelove() As FinancniCastkaType
			Get
				Return Me.penezniDaryUceloveField
			End Get
			Set
				Me.penezniDaryUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PenezniDaryNeucelove() As FinancniCastkaType
			Get
				Return Me.penezniDaryNeuceloveField
			End Get
			Set
				Me.penezniDaryNeuceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Ostatni() As FinancniCastkaType
			Get
				Return Me.ostatniField
			End Get
			Set
				Me.ostatniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFCFondCerpani

		''' <summary>
		''' FC's FondCerpani class starts with FondCerpaniSoucet, like the other FondCerpani
		''' classes. Its items differ from FD's FondCerpani class, even though several names match.
		''' </summary>
		Private fondCerpaniSoucetField As FinancniCastkaType

		Private hospodareniVysledekZhorsenyUhradaField As FinancniCastkaType

		Private sankceUhradaField As FinancniCastkaType

		Private fondReprodukceMajetkuDoplneniField As FinancniCastkaType

		Private nesouladCasovyVynosyNakladyPreklenutiField As FinancniCastkaType

		''' <summary>
		''' This class has ProstredkyZahranicniUcelove and DaryPenezniUcelove but no Neucelove
		''' counterparts, unlike FC's FondTvorba class.
		''' </summary>
		Private prostredkyZahranicniUceloveField As FinancniCastkaType

		Private daryPenezniUceloveField As FinancniCastkaType

		Private ostatniField As FinancniCastkaType

		'''<remarks/>
		Public Property FondCerpaniSoucet() As FinancniCastkaType
			Get
				Return Me.fondCerpaniSoucetField
			End Get
			Set
				Me.fondCerpaniSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property HospodareniVysledekZhorsenyUhrada() As FinancniCastkaType
			Get
				Return Me.hospodareniVysledekZhorsenyUhradaField
			End Get
			Set
				Me.hospodareniVysledekZhorsenyUhradaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property SankceUhrada() As FinancniCastkaType
			Get
				Return Me.sankceUhradaField
			End Get
			Set
				Me.sankceUhradaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondReprodukceMajetkuDoplneni() As FinancniCastkaType
			Get
				Return Me.fondReprodukceMajetkuDoplneniField
			End Get
			Set
				Me.fondReprodukceMajetkuDoplneniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property NesouladCasovyVynosyNakladyPreklenuti() As FinancniCastkaType
			Get
				Return Me.nesouladCasovyVynosyNakladyPreklenutiField
			End Get
			Set
				Me.nesouladCasovyVynosyNakladyPreklenutiField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property ProstredkyZahranicniUcelove() As FinancniCastkaType
			Get
				Return Me.prostredkyZahranicniUceloveField
			End Get
			Set
				Me.prostredkyZahranicniUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DaryPenezniUcelove() As FinancniCastkaType
			Get
				Return Me.daryPenezniUceloveField
			End Get
			Set
				Me.daryPenezniUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Ostatni() As FinancniCastkaType
			Get
				Return Me.ostatniField
			End Get
			Set
				Me.ostatniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFD

		''' <summary>
		''' FD repeats the four-member shape of FB and FC, with FondTvorba and FondCerpani typed as
		''' FD's own nested classes.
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
			Set
				Me.fondStavPocatecniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondTvorba() As PolozkaFBCDTypePolozkaFDFondTvorba
			Get
				Return Me.fondTvorbaField
			End Get
			Set
				Me.fondTvorbaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondCerpani() As PolozkaFBCDTypePolozkaFDFondCerpani
			Get
				Return Me.fondCerpaniField
			End Get
			Set
				Me.fondCerpaniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondStavKonecny() As FinancniCastkaType
			Get
				Return Me.fondStavKonecnyField
			End Get
			Set
				Me.fondStavKonecnyField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFDFondTvorba

		''' <summary>
		''' FD's FondTvorba class matches FC's FondTvorba class except that it lacks
		''' ProstredkyZahranicniUcelove and ProstredkyZahranicniNeucelove. The two remain separate
		''' classes, so shared code must handle each type on its own.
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
			Set
				Me.fondTvorbaSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property HospodareniVysledekZlepseny() As FinancniCastkaType
			Get
				Return Me.hospodareniVysledekZlepsenyField
			End Get
			Set
				Me.hospodareniVysledekZlepsenyField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DotaceNespotrebovaneEU() As FinancniCastkaType
			Get
				Return Me.dotaceNespotrebovaneEUField
			End Get
			Set
				Me.dotaceNespotrebovaneEUField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DotaceNespotrebovaneSmlouvyMezinarodni() As FinancniCastkaType
			Get
				Return Me.dotaceNespotrebovaneSmlouvyMezinarodniField
			End Get
			Set
				Me.dotaceNespotrebovaneSmlouvyMezinarodniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PenezniDaryUcelove() As FinancniCastkaType
			Get
				Return Me.penezniDaryUceloveField
			End Get
			Set
				Me.penezniDaryUceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PenezniDaryNeucelove() As FinancniCastkaType
			Get
				Return Me.penezniDaryNeuceloveField
			End Get
			Set
				Me.penezniDaryNeuceloveField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Ostatni() As FinancniCastkaType
			Get
				Return Me.ostatniField
			End Get
			Set
				Me.ostatniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFBCDTypePolozkaFDFondCerpani

		''' <summary>
		''' In place of FC's FondReprodukceMajetkuDoplneni, ProstredkyZahranicniUcelove and
		''' DaryPenezniUcelove, this class declares FondInvesticniPosileni.
		''' </summary>
		Private fondCerpaniSoucetField As FinancniCastkaType

		Private hospodareniVysledekZhorsenyUhradaField As FinancniCastkaType

		Private sankceUhradaField As FinancniCastkaType

		''' <summary>
		''' FondInvesticniPosileni is declared only in this class within this file, so an input
		''' containing that element inside any other FondCerpani element is not picked up.
		''' </summary>
		Private fondInvesticniPosileniField As FinancniCastkaType

		Private nesouladCasovyVynosyNakladyPreklenutiField As FinancniCastkaType

		Private ostatniField As FinancniCastkaType

		'''<remarks/>
		Public Property FondCerpaniSoucet() As FinancniCastkaType
			Get
				Return Me.fondCerpaniSoucetField
			End Get
			Set
				Me.fondCerpaniSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property HospodareniVysledekZhorsenyUhrada() As FinancniCastkaType
			Get
				Return Me.hospodareniVysledekZhorsenyUhradaField
			End Get
			Set
				Me.hospodareniVysledekZhorsenyUhradaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property SankceUhrada() As FinancniCastkaType
			Get
				Return Me.sankceUhradaField
			End Get
			Set
				Me.sankceUhradaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondInvesticniPosileni() As FinancniCastkaType
			Get
				Return Me.fondInvesticniPosileniField
			End Get
			Set
				Me.fondInvesticniPosileniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property NesouladCasovyVynosyNakladyPreklenuti() As FinancniCastkaType
			Get
				Return Me.nesouladCasovyVynosyNakladyPreklenutiField
			End Get
			Set
				Me.nesouladCasovyVynosyNakladyPreklenutiField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Ostatni() As FinancniCastkaType
			Get
				Return Me.ostatniField
			End Get
			Set
				Me.ostatniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFAType

		''' <summary>
		''' PolozkaFAType carries no AnonymousType flag, unlike the nested classes, so XmlSerializer
		''' maps it to a named schema type in the namespace.
		''' </summary>
		Private fondStavPocatecniField As FinancniCastkaType

		''' <summary>
		''' Typed as PolozkaFATypeFondTvorba, a class, so it is Nothing until assigned or read from
		''' a present element.
		''' </summary>
		Private fondTvorbaField As PolozkaFATypeFondTvorba

		Private fondCerpaniField As PolozkaFATypeFondCerpani

		Private fondStavKonecnyField As FinancniCastkaType

		'''<remarks/>
		Public Property FondStavPocatecni() As FinancniCastkaType
			Get
				Return Me.fondStavPocatecniField
			End Get
			Set
				Me.fondStavPocatecniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondTvorba() As PolozkaFATypeFondTvorba
			Get
				Return Me.fondTvorbaField
			End Get
			Set
				Me.fondTvorbaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondCerpani() As PolozkaFATypeFondCerpani
			Get
				Return Me.fondCerpaniField
			End Get
			Set
				Me.fondCerpaniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondStavKonecny() As FinancniCastkaType
			Get
				Return Me.fondStavKonecnyField
			End Get
			Set
				Me.fondStavKonecnyField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFATypeFondTvorba

		''' <summary>
		''' FA's FondTvorba class has an item list that shares no names with the FB, FC and FD
		''' FondTvorba classes apart from FondTvorbaSoucet.
		''' </summary>
		Private fondTvorbaSoucetField As FinancniCastkaType

		Private pridelZakladniField As FinancniCastkaType

		Private splatkyPujcekBytField As FinancniCastkaType

		Private nahradySkodField As FinancniCastkaType

		Private daryField As FinancniCastkaType

		''' <summary>
		''' The catch-all member here is named FondTvorbaOstatni, not Ostatni as in the FC and FD
		''' classes, so it matches an element called FondTvorbaOstatni.
		''' </summary>
		Private fondTvorbaOstatniField As FinancniCastkaType

		'''<remarks/>
		Public Property FondTvorbaSoucet() As FinancniCastkaType
			Get
				Return Me.fondTvorbaSoucetField
			End Get
			Set
				Me.fondTvorbaSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PridelZakladni() As FinancniCastkaType
			Get
				Return Me.pridelZakladniField
			End Get
			Set
				Me.pridelZakladniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property SplatkyPujcekByt() As FinancniCastkaType
			Get
				Return Me.splatkyPujcekBytField
			End Get
			Set
				Me.splatkyPujcekBytField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property NahradySkod() As FinancniCastkaType
			Get
				Return Me.nahradySkodField
			End Get
			Set
				Me.nahradySkodField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Dary() As FinancniCastkaType
			Get
				Return Me.daryField
			End Get
			Set
				Me.daryField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondTvorbaOstatni() As FinancniCastkaType
			Get
				Return Me.fondTvorbaOstatniField
			End Get
			Set
				Me.fondTvorbaOstatniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaFATypeFondCerpani

		''' <summary>
		''' FA's FondCerpani class declares ten members, the longest item list in this file. All of
		''' them are FinancniCastkaType, and none is computed from the others.
		''' </summary>
		Private fondCerpaniSoucetField As FinancniCastkaType

		Private pujckyUcelBytovyField As FinancniCastkaType

		Private stravovaniField As FinancniCastkaType

		Private rekreaceField As FinancniCastkaType

		Private kulturaField As FinancniCastkaType

		''' <summary>
		''' PujckyVypomociSocialni is kept apart from PujckyUcelBytovy. Each holds its own value,
		''' and neither feeds the other.
		''' </summary>
		Private pujckyVypomociSocialniField As FinancniCastkaType

		Private daryPoskytnuteField As FinancniCastkaType

		Private uhradaPripojisteniPenzijniField As FinancniCastkaType

		Private uhradaPojisteniSoukromeZivotniField As FinancniCastkaType

		''' <summary>
		''' The catch-all member is named FondUzitiOstatni here, a name that differs both from FA's
		''' FondTvorbaOstatni and from the plain Ostatni used elsewhere.
		''' </summary>
		Private fondUzitiOstatniField As FinancniCastkaType

		'''<remarks/>
		Public Property FondCerpaniSoucet() As FinancniCastkaType
			Get
				Return Me.fondCerpaniSoucetField
			End Get
			Set
				Me.fondCerpaniSoucetField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PujckyUcelBytovy() As FinancniCastkaType
			Get
				Return Me.pujckyUcelBytovyField
			End Get
			Set
				Me.pujckyUcelBytovyField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Stravovani() As FinancniCastkaType
			Get
				Return Me.stravovaniField
			End Get
			Set
				Me.stravovaniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Rekreace() As FinancniCastkaType
			Get
				Return Me.rekreaceField
			End Get
			Set
				Me.rekreaceField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property Kultura() As FinancniCastkaType
			Get
				Return Me.kulturaField
			End Get
			Set
				Me.kulturaField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property PujckyVypomociSocialni() As FinancniCastkaType
			Get
				Return Me.pujckyVypomociSocialniField
			End Get
			Set
				Me.pujckyVypomociSocialniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property DaryPoskytnute() As FinancniCastkaType
			Get
				Return Me.daryPoskytnuteField
			End Get
			Set
				Me.daryPoskytnuteField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property UhradaPripojisteniPenzijni() As FinancniCastkaType
			Get
				Return Me.uhradaPripojisteniPenzijniField
			End Get
			Set
				Me.uhradaPripojisteniPenzijniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property UhradaPojisteniSoukromeZivotni() As FinancniCastkaType
			Get
				Return Me.uhradaPojisteniSoukromeZivotniField
			End Get
			Set
				Me.uhradaPojisteniSoukromeZivotniField = Value
			End Set
		End Property

		'''<remarks/>
		Public Property FondUzitiOstatni() As FinancniCastkaType
			Get
				Return Me.fondUzitiOstatniField
			End Get
			Set
				Me.fondUzitiOstatniField = Value
			End Set
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
	Partial Public Class PolozkaDHodnotaType

		''' <summary>
		''' PolozkaDHodnotaType wraps a single HodnotaType value in a named type. No other class in
		''' this file refers to it.
		''' </summary>
		Private hodnotaField As HodnotaType

		'''<remarks/>
		Public Property Hodnota() As HodnotaType
			Get
				' Returns the stored HodnotaType value unchanged, or its default if nothing was
				' set or read.
				Return Me.hodnotaField
			End Get
			Set
				' Stores the value as given, with no validation.
				Me.hodnotaField = Value
			End Set
		End Property
	End Class

End Namespace
