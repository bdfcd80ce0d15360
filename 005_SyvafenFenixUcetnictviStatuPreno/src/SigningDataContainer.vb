''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaDataUcrDokladPopis

	''' <summary>
	''' Both properties have no XML attribute, so XmlSerializer reads and writes them as child
	''' elements named Id and Txt, in declaration order, in namespace urn:gordic:cz:gxml:0:0.
	''' </summary>
	Private idField As String

	''' <summary>
	''' A Nothing Txt is left out when written.
	''' </summary>
	Private txtField As String

	'''<remarks/>
	Public Property Id() As String
		Get
			Return Me.idField
		End Get
		Set(ByVal value As String)
			Me.idField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Txt() As String
		Get
			Return Me.txtField
		End Get
		Set(ByVal value As String)
			Me.txtField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaDataUcrDokladPrvotnidoklad

	''' <summary>
	''' Child elements follow declaration order: PID, CJ, Agenda, AgCislo, Popis, then the Polozka
	''' items.
	''' </summary>
	Private pIDField As String

	Private cjField As String

	Private agendaField As String

	Private agCisloField As String

	Private popisField As String

	''' <summary>
	''' Because of XmlElementAttribute("Polozka"), each array entry is written as its own Polozka
	''' element directly under the parent, with no wrapping element. A Nothing array writes no
	''' Polozka elements.
	''' </summary>
	Private polozkaField() As GXMLDavkaDataUcrDokladPrvotnidokladPolozka

	'''<remarks/>
	Public Property PID() As String
		Get
			Return Me.pIDField
		End Get
		Set(ByVal value As String)
			Me.pIDField = value
		End Set
	End Property

	'''<remarks/>
	Public Property CJ() As String
		Get
			Return Me.cjField
		End Get
		Set(ByVal value As String)
			Me.cjField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Agenda() As String
		Get
			Return Me.agendaField
		End Get
		Set(ByVal value As String)
			Me.agendaField = value
		End Set
	End Property

	'''<remarks/>
	Public Property AgCislo() As String
		Get
			Return Me.agCisloField
		End Get
		Set(ByVal value As String)
			Me.agCisloField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Popis() As String
		Get
			Return Me.popisField
		End Get
		Set(ByVal value As String)
			Me.popisField = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlElementAttribute("Polozka")> _
	Public Property Polozka() As GXMLDavkaDataUcrDokladPrvotnidokladPolozka()
		Get
			' Returns the stored array itself, so changing its entries changes this object.
			Return Me.polozkaField
		End Get
		Set(ByVal value As GXMLDavkaDataUcrDokladPrvotnidokladPolozka())
			Me.polozkaField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaDataUcrDokladPrvotnidokladPolozka

	''' <summary>
	''' Each Polozka element carries Id, Stav, Popis, an optional Dat and Ref as child elements.
	''' </summary>
	Private idField As String

	Private stavField As String

	Private popisField As String

	Private datField As Date

	''' <summary>
	''' This flag controls Dat. The serializer writes Dat only when the flag is True and sets it to
	''' True when Dat is present on read. Setting Dat without also setting DatSpecified = True drops
	''' the date from the output.
	''' </summary>
	Private datFieldSpecified As Boolean

	Private refField As String

	'''<remarks/>
	Public Property Id() As String
		Get
			Return Me.idField
		End Get
		Set(ByVal value As String)
			Me.idField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Stav() As String
		Get
			Return Me.stavField
		End Get
		Set(ByVal value As String)
			Me.stavField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Popis() As String
		Get
			Return Me.popisField
		End Get
		Set(ByVal value As String)
			Me.popisField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Dat() As Date
		Get
			Return Me.datField
		End Get
		Set(ByVal value As Date)
			Me.datField = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property DatSpecified() As Boolean
		Get
			' XmlIgnoreAttribute keeps the flag itself out of the XML.
			Return Me.datFieldSpecified
		End Get
		Set(ByVal value As Boolean)
			Me.datFieldSpecified = value
		End Set
	End Property

	'''<remarks/>
	Public Property Ref() As String
		Get
			Return Me.refField
		End Get
		Set(ByVal value As String)
			Me.refField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaDataUcrDokladKlic

	''' <summary>
	''' Typ is written as an attribute and Value as the element's text, giving an element with a Typ
	''' attribute and plain text content.
	''' </summary>
	Private typField As String

	Private valueField As String

	'''<remarks/>
	<System.Xml.Serialization.XmlAttributeAttribute()> _
	Public Property Typ() As String
		Get
			Return Me.typField
		End Get
		Set(ByVal value As String)
			Me.typField = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlTextAttribute()> _
	Public Property Value() As String
		Get
			Return Me.valueField
		End Get
		Set(ByVal value As String)
			' Here value is the setter parameter, which shadows the property because VB names are
			' case-insensitive; valueField is the backing store.
			Me.valueField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaDataUcrDokladZapis

	''' <summary>
	''' All members except Stav and Sys are child elements in declaration order from Radek to Ref.
	''' Stav and Sys are attributes.
	''' </summary>
	Private radekField As String

	Private nKSField As String

	Private ueaField As String

	Private uebField As String

	Private uecField As String

	Private uedField As String

	Private ueeField As String

	Private uefField As String

	Private uegField As String

	Private uehField As String

	Private ueiField As String

	Private uejField As String

	Private te0Field As String

	Private te1Field As String

	Private te2Field As String

	Private te3Field As String

	Private te4Field As String

	''' <summary>
	''' C0 and C1 have no Specified flag, so they are written even when they hold 0.
	''' </summary>
	Private c0Field As Long

	Private c1Field As Long

	Private m0Field As Long

	''' <summary>
	''' M0 is written only when M0Specified is True and is optional on read, unlike C0 and C1.
	''' </summary>
	Private m0FieldSpecified As Boolean

	Private m1Field As Long

	''' <summary>
	''' Same pairing for M1: set M1Specified to True, or M1 is not written.
	''' </summary>
	Private m1FieldSpecified As Boolean

	Private rokDPHField As String

	Private mesicDPHField As String

	Private popisField As String

	''' <summary>
	''' This Date has no Specified flag and is always written; an unset value appears as
	''' 0001-01-01T00:00:00.
	''' </summary>
	Private datField As Date

	Private refField As String

	''' <summary>
	''' Stav is written as an attribute on the element, not as a child.
	''' </summary>
	Private stavField As String

	''' <summary>
	''' Sys is also an attribute, so neither Stav nor Sys changes the order of the child elements.
	''' </summary>
	Private sysField As String

	'''<remarks/>
	Public Property Radek() As String
		Get
			Return Me.radekField
		End Get
		Set(ByVal value As String)
			Me.radekField = value
		End Set
	End Property

	'''<remarks/>
	Public Property NKS() As String
		Get
			Return Me.nKSField
		End Get
		Set(ByVal value As String)
			Me.nKSField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Uea() As String
		Get
			Return Me.ueaField
		End Get
		Set(ByVal value As String)
			Me.ueaField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Ueb() As String
		Get
			Return Me.uebField
		End Get
		Set(ByVal value As String)
			Me.uebField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Uec() As String
		Get
			Return Me.uecField
		End Get
		Set(ByVal value As String)
			Me.uecField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Ued() As String
		Get
			Return Me.uedField
		End Get
		Set(ByVal value As String)
			Me.uedField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Uee() As String
		Get
			Return Me.ueeField
		End Get
		Set(ByVal value As String)
			Me.ueeField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Uef() As String
		Get
			Return Me.uefField
		End Get
		Set(ByVal value As String)
			Me.uefField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Ueg() As String
		Get
			Return Me.uegField
		End Get
		Set(ByVal value As String)
			Me.uegField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Ueh() As String
		Get
			Return Me.uehField
		End Get
		Set(ByVal value As String)
			Me.uehField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Uei() As String
		Get
			Return Me.ueiField
		End Get
		Set(ByVal value As String)
			Me.ueiField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Uej() As String
		Get
			Return Me.uejField
		End Get
		Set(ByVal value As String)
			Me.uejField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Te0() As String
		Get
			Return Me.te0Field
		End Get
		Set(ByVal value As String)
			Me.te0Field = value
		End Set
	End Property

	'''<remarks/>
	Public Property Te1() As String
		Get
			Return Me.te1Field
		End Get
		Set(ByVal value As String)
			Me.te1Field = value
		End Set
	End Property

	'''<remarks/>
	Public Property Te2() As String
		Get
			Return Me.te2Field
		End Get
		Set(ByVal value As String)
			Me.te2Field = value
		End Set
	End Property

	'''<remarks/>
	Public Property Te3() As String
		Get
			Return Me.te3Field
		End Get
		Set(ByVal value As String)
			Me.te3Field = value
		End Set
	End Property

	'''<remarks/>
	Public Property Te4() As String
		Get
			Return Me.te4Field
		End Get
		Set(ByVal value As String)
			Me.te4Field = value
		End Set
	End Property

	'''<remarks/>
	Public Property C0() As Long
		Get
			Return Me.c0Field
		End Get
		Set(ByVal value As Long)
			Me.c0Field = value
		End Set
	End Property

	'''<remarks/>
	Public Property C1() As Long
		Get
			Return Me.c1Field
		End Get
		Set(ByVal value As Long)
			Me.c1Field = value
		End Set
	End Property

	'''<remarks/>
	Public Property M0() As Long
		Get
			Return Me.m0Field
		End Get
		Set(ByVal value As Long)
			Me.m0Field = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property M0Specified() As Boolean
		Get
			Return Me.m0FieldSpecified
		End Get
		Set(ByVal value As Boolean)
			Me.m0FieldSpecified = value
		End Set
	End Property

	'''<remarks/>
	Public Property M1() As Long
		Get
			Return Me.m1Field
		End Get
		Set(ByVal value As Long)
			Me.m1Field = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public Property M1Specified() As Boolean
		Get
			Return Me.m1FieldSpecified
		End Get
		Set(ByVal value As Boolean)
			Me.m1FieldSpecified = value
		End Set
	End Property

	'''<remarks/>
	Public Property RokDPH() As String
		Get
			Return Me.rokDPHField
		End Get
		Set(ByVal value As String)
			Me.rokDPHField = value
		End Set
	End Property

	'''<remarks/>
	Public Property MesicDPH() As String
		Get
			Return Me.mesicDPHField
		End Get
		Set(ByVal value As String)
			Me.mesicDPHField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Popis() As String
		Get
			Return Me.popisField
		End Get
		Set(ByVal value As String)
			Me.popisField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Dat() As Date
		Get
			Return Me.datField
		End Get
		Set(ByVal value As Date)
			Me.datField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Ref() As String
		Get
			Return Me.refField
		End Get
		Set(ByVal value As String)
			Me.refField = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlAttributeAttribute()> _
	Public Property Stav() As String
		Get
			' Written as an attribute because of XmlAttributeAttribute.
			Return Me.stavField
		End Get
		Set(ByVal value As String)
			Me.stavField = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlAttributeAttribute()> _
	Public Property Sys() As String
		Get
			Return Me.sysField
		End Get
		Set(ByVal value As String)
			Me.sysField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaDataLimBU

	''' <summary>
	''' IC, UCS and Rok are child elements, followed by the accounts as repeated Ucet elements with
	''' no wrapper.
	''' </summary>
	Private icField As String

	Private uCSField As String

	Private rokField As String

	''' <summary>
	''' A Nothing array writes no Ucet elements.
	''' </summary>
	Private ucetField() As GXMLDavkaDataLimBUUcet

	'''<remarks/>
	Public Property IC() As String
		Get
			Return Me.icField
		End Get
		Set(ByVal value As String)
			Me.icField = value
		End Set
	End Property

	'''<remarks/>
	Public Property UCS() As String
		Get
			Return Me.uCSField
		End Get
		Set(ByVal value As String)
			Me.uCSField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Rok() As String
		Get
			Return Me.rokField
		End Get
		Set(ByVal value As String)
			Me.rokField = value
		End Set
	End Property

	'''<remarks/>
	<System.Xml.Serialization.XmlElementAttribute("Ucet")> _
	Public Property Ucet() As GXMLDavkaDataLimBUUcet()
		Get
			Return Me.ucetField
		End Get
		Set(ByVal value As GXMLDavkaDataLimBUUcet())
			Me.ucetField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaDataLimBUUcet

	Private predcisliUctuField As String

	Private cisloUctuField As String

	Private smerovyKodField As String

	Private iSPROFINField As String

	''' <summary>
	''' PuvLim and NovLim are Long values with no Specified flag, so both are written, as 0 when
	''' unset.
	''' </summary>
	Private puvLimField As Long

	Private novLimField As Long

	''' <summary>
	''' Datum and Dat are both always written; an unset one appears as 0001-01-01T00:00:00.
	''' </summary>
	Private datumField As Date

	Private pokynField As String

	Private datField As Date

	Private refField As String

	'''<remarks/>
	Public Property PredcisliUctu() As String
		Get
			Return Me.predcisliUctuField
		End Get
		Set(ByVal value As String)
			Me.predcisliUctuField = value
		End Set
	End Property

	'''<remarks/>
	Public Property CisloUctu() As String
		Get
			Return Me.cisloUctuField
		End Get
		Set(ByVal value As String)
			Me.cisloUctuField = value
		End Set
	End Property

	'''<remarks/>
	Public Property SmerovyKod() As String
		Get
			Return Me.smerovyKodField
		End Get
		Set(ByVal value As String)
			Me.smerovyKodField = value
		End Set
	End Property

	'''<remarks/>
	Public Property ISPROFIN() As String
		Get
			Return Me.iSPROFINField
		End Get
		Set(ByVal value As String)
			Me.iSPROFINField = value
		End Set
	End Property

	'''<remarks/>
	Public Property PuvLim() As Long
		Get
			Return Me.puvLimField
		End Get
		Set(ByVal value As Long)
			Me.puvLimField = value
		End Set
	End Property

	'''<remarks/>
	Public Property NovLim() As Long
		Get
			Return Me.novLimField
		End Get
		Set(ByVal value As Long)
			Me.novLimField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Datum() As Date
		Get
			Return Me.datumField
		End Get
		Set(ByVal value As Date)
			Me.datumField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Pokyn() As String
		Get
			Return Me.pokynField
		End Get
		Set(ByVal value As String)
			Me.pokynField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Dat() As Date
		Get
			Return Me.datField
		End Get
		Set(ByVal value As Date)
			Me.datField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Ref() As String
		Get
			Return Me.refField
		End Get
		Set(ByVal value As String)
			Me.refField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaVykazy

	''' <summary>
	''' IC, UCS, Rok and Mesic are text elements, followed by the IISSP and Gordic child objects. A
	''' child left as Nothing is omitted.
	''' </summary>
	Private icField As String

	Private uCSField As String

	Private rokField As String

	Private mesicField As String

	Private iISSPField As GXMLDavkaVykazyIISSP

	Private gordicField As GXMLDavkaVykazyGordic

	'''<remarks/>
	Public Property IC() As String
		Get
			Return Me.icField
		End Get
		Set(ByVal value As String)
			Me.icField = value
		End Set
	End Property

	'''<remarks/>
	Public Property UCS() As String
		Get
			Return Me.uCSField
		End Get
		Set(ByVal value As String)
			Me.uCSField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Rok() As String
		Get
			Return Me.rokField
		End Get
		Set(ByVal value As String)
			Me.rokField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Mesic() As String
		Get
			Return Me.mesicField
		End Get
		Set(ByVal value As String)
			Me.mesicField = value
		End Set
	End Property

	'''<remarks/>
	Public Property IISSP() As GXMLDavkaVykazyIISSP
		Get
			Return Me.iISSPField
		End Get
		Set(ByVal value As GXMLDavkaVykazyIISSP)
			Me.iISSPField = value
		End Set
	End Property

	'''<remarks/>
	Public Property Gordic() As GXMLDavkaVykazyGordic
		Get
			Return Me.gordicField
		End Get
		Set(ByVal value As GXMLDavkaVykazyGordic)
			Me.gordicField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaVykazyIISSP

	''' <summary>
	''' XmlAnyElementAttribute collects every child element of IISSP into this array as an
	''' XmlElement, so any content is read and written back without a typed class.
	''' </summary>
	Private anyField() As System.Xml.XmlElement

	'''<remarks/>
	<System.Xml.Serialization.XmlAnyElementAttribute()> _
	Public Property Any() As System.Xml.XmlElement()
		Get
			Return Me.anyField
		End Get
		Set(ByVal value As System.Xml.XmlElement())
			Me.anyField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:gordic:cz:gxml:0:0")> _
Partial Public Class GXMLDavkaVykazyGordic

	''' <summary>
	''' Works the same way as IISSP: Gordic's child elements are kept as raw XmlElement objects.
	''' </summary>
	Private anyField() As System.Xml.XmlElement

	'''<remarks/>
	<System.Xml.Serialization.XmlAnyElementAttribute()> _
	Public Property Any() As System.Xml.XmlElement()
		Get
			Return Me.anyField
		End Get
		Set(ByVal value As System.Xml.XmlElement())
			' Replacing the array replaces all child elements written for Gordic.
			Me.anyField = value
		End Set
	End Property
End Class
