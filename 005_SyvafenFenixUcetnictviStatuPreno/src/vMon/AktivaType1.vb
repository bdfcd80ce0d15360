' Holds one XML element per asset line item and lets XmlSerializer write the whole group as a
' single AktivaType element in the RozvahaPO schema namespace, or read it back from one. All state
' sits in private fields, each reached only through a matching public get/set property. No
' property reads, computes from or checks another, so the object holds whatever the caller or the
' deserializer last stored. On output the serializer walks the public properties and writes a
' child element for each one that holds a value. On input it builds the object through the
' parameterless constructor, then calls the setters for the child elements it recognises. Each
' child element is qualified in either the StatementTypes or the AccountTypes namespace, chosen
' property by property, while the type itself sits in the RozvahaPO namespace.
Namespace vMon
	''' <summary>
	''' TypeName pins the XML type name to AktivaType, so the serialized name does not follow the
	''' CLR class name AktivaType1. Renaming the class leaves the XML unchanged, but editing
	''' TypeName or its namespace changes which documents match. Serializable lets runtime
	''' formatters copy the private fields. DebuggerStepThrough makes the debugger step over the
	''' trivial accessors. DesignerCategory set to code makes the designer tooling open the file as
	''' plain code.
	''' </summary>
	<System.SerializableAttribute(),
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),
	 System.Diagnostics.DebuggerStepThroughAttribute(),
	 System.ComponentModel.DesignerCategoryAttribute("code"),
	 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AktivaType", [Namespace]:="urn:cz:isvs:micr:schemas:RozvahaPO:v1")>
	Public Class AktivaType1

		''' <summary>
		''' Every field starts at the default value of its type and keeps it until a setter or the
		''' deserializer assigns one. Serializable makes runtime formatters store these fields under
		''' their own names, so renaming a field can break previously saved binary data even though
		''' the XML, which follows property names, stays the same.
		''' </summary>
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
		''' <summary>
		''' The field type is UmeleckaDilaType although the field and its property are named
		''' PredmetyKulturni. The XML element takes its name from the property, so the type can be
		''' renamed without changing the output, but the property cannot.
		''' </summary>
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
		''' <summary>
		''' The field is typed PapiryCenneDluzneType while its name uses Dluhove. Changing the type
		''' means changing the property signature too, while the element name stays tied to the
		''' property name.
		''' </summary>
		Private papiryCenneDluhoveField As PapiryCenneDluzneType
		Private vkladyTerminovaneDlouhodobeField As VkladyTerminovaneDlouhodobeType
		Private majetekFinancniOstatniField As MajetekFinancniOstatniType
		Private pohledavkyDlouhodobeSoucetField As PohledavkyDlouhodobeSoucetType
		Private vypomociPoskytnuteDlouhodobeFinancniNavratneField As VypomociPoskytnuteDlouhodobeFinancniNavratneType
		Private pohledavkyUverPostoupenyDlouhodobeField As PohledavkyUverPostoupenyDlouhodobeType
		Private zalohyDlouhodobePoskytnuteField As ZalohyDlouhodobePoskytnuteType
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
		Private zalohyKratkodobePoskytnuteField As ZalohyKratkodobePoskytnuteType
		Private pohledavkyJineCinnostHlavniField As PohledavkyJineCinnostHlavniType
		Private vypomocPoskytnutaKratkodobaNavratnaField As VypomocPoskytnutaKratkodobaNavratnaType
		Private pohledavkyZamestnanciField As PohledavkyZamestnanciType
		Private zabezpeceniSocialniField As ZabezpeceniSocialniType
		Private pojisteniZdravotniField As PojisteniZdravotniType
		Private sporeniDuchodoveField As SporeniDuchodoveType
		Private danPrijemTrida3Field As DanPrijemTrida3Type
		Private danePrimeJineField As DanePrimeJineType
		''' <summary>
		''' The field is spelled dPHField, the lower-case-first form of the property DPH. Only the
		''' property name reaches the XML, so this spelling has no effect on documents.
		''' </summary>
		Private dPHField As DPHType
		Private danePoplatkyJineField As DanePoplatkyJineType
		Private pohledavkyInstituceVladniUstredniField As PohledavkyInstituceVladniUstredniType
		Private pohledavkyInstituceVladniMistniField As PohledavkyInstituceVladniMistniType
		Private pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType
		Private zalohyKratkodobeTransferyPoskytnuteField As ZalohyKratkodobeTransferyPoskytnuteType
		Private nakladyPristiObdobiField As NakladyPristiObdobiType
		Private prijmyPristiObdobiField As PrijmyPristiObdobiType
		Private uctyDohadneAktivniField As UctyDohadneAktivniType
		Private pohledavkyOstatniKratkodobeField As PohledavkyOstatniKratkodobeType
		Private majetekFinancniKratkodobySoucetField As MajetekFinancniKratkodobySoucetType
		Private papiryCenneMajetkoveField As PapiryCenneMajetkoveType
		''' <summary>
		''' Another field whose type name uses Dluzne where the field name uses Dluhove. The XML
		''' element still takes the property's spelling.
		''' </summary>
		Private papiryCenneDluhoveObchodovatelneField As PapiryCenneDluzneObchodovatelneType
		Private papiryCenneJineField As PapiryCenneJineType
		Private vkladyTerminovaneKratkodobeField As VkladyTerminovaneKratkodobeType
		Private uctyBezneJineField As UctyBezneJineType
		Private ucetBeznyField As UcetBeznyType
		Private ucetBeznyFKSPField As UcetBeznyFKSPType
		Private ceninyField As CeninyType
		Private penizeCestaField As PenizeCestaType
		''' <summary>
		''' Fields are declared in the same sequence as the properties below, which makes a missing
		''' field or property easy to spot. Only the property sequence affects the serialized
		''' output.
		''' </summary>
		Private pokladnaField As PokladnaType

		''' <summary>
		''' Public and parameterless because XmlSerializer must construct the object before filling
		''' it. Removing this constructor, or leaving only constructors with parameters, makes the
		''' serializer reject the type. Nothing is assigned here, so every property holds its type's
		''' default until set. For any class-typed property that means its element is omitted when a
		''' fresh instance is written.
		''' </summary>
		Public Sub New()
			MyBase.New()
		End Sub

#Region "Properties"

		''' <summary>
		''' As on every property here, only Namespace is given, so the element name defaults to the
		''' property name. AktivaSoucet is written as an AktivaSoucet element in the StatementTypes
		''' namespace. An incoming element with the same local name in any other namespace does not
		''' match and leaves this property unset.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property AktivaSoucet() As AktivaSoucetType
			Get
				' Returns the field as stored and creates nothing on first read. An unset property
				' therefore reads back as its type's default, and callers must handle that before
				' using the result.
				Return Me.aktivaSoucetField
			End Get
			Set(value As AktivaSoucetType)
				' Assigns without validation and without touching any other field. Assigning
				' Nothing clears the entry, and a property whose value is Nothing is left out of
				' the serialized output.
				Me.aktivaSoucetField = value
			End Set
		End Property

		''' <summary>
		''' No attribute in the class gives an Order argument, so the output sequence rests on the
		''' order in which the properties are declared. Moving a property block can therefore break
		''' a schema that expects a fixed element sequence.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property AktivaStalaSoucet() As AktivaStalaSoucetType
			Get
				Return Me.aktivaStalaSoucetField
			End Get
			Set(value As AktivaStalaSoucetType)
				Me.aktivaStalaSoucetField = value
			End Set
		End Property

		''' <summary>
		''' Assigning an instance of a class derived from the declared property type makes
		''' XmlSerializer fail unless that derived type is made known to it, for example through
		''' XmlInclude. The same holds for every property here.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekNehmotnySoucet() As MajetekNehmotnySoucetType
			Get
				Return Me.majetekNehmotnySoucetField
			End Get
			Set(value As MajetekNehmotnySoucetType)
				Me.majetekNehmotnySoucetField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property VyzkumVyvoj() As VyzkumVyvojType
			Get
				Return Me.vyzkumVyvojField
			End Get
			Set(value As VyzkumVyvojType)
				Me.vyzkumVyvojField = value
			End Set
		End Property

		''' <summary>
		''' Software is the first element qualified in AccountTypes rather than StatementTypes. The
		''' namespace is fixed per property, so switching it changes the qualified element name that
		''' is written and expected, not just its prefix.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property Software() As SoftwareType
			Get
				Return Me.softwareField
			End Get
			Set(value As SoftwareType)
				Me.softwareField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property OcenitelnaPrava() As OcenitelnaPravaType
			Get
				Return Me.ocenitelnaPravaField
			End Get
			Set(value As OcenitelnaPravaType)
				Me.ocenitelnaPravaField = value
			End Set
		End Property

		''' <summary>
		''' Back in StatementTypes after two AccountTypes elements. Namespaces alternate property by
		''' property, so copying a neighbouring attribute when adding an item is not enough: each
		''' new element's namespace has to be checked against the schema.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PovolenkyEmiseLimity() As PovolenkyEmiseLimityType
			Get
				Return Me.povolenkyEmiseLimityField
			End Get
			Set(value As PovolenkyEmiseLimityType)
				Me.povolenkyEmiseLimityField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekNehmotnyDrobny() As MajetekNehmotnyDrobnyType
			Get
				Return Me.majetekNehmotnyDrobnyField
			End Get
			Set(value As MajetekNehmotnyDrobnyType)
				Me.majetekNehmotnyDrobnyField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekNehmotnyOstatni() As MajetekNehmotnyOstatniType
			Get
				Return Me.majetekNehmotnyOstatniField
			End Get
			Set(value As MajetekNehmotnyOstatniType)
				Me.majetekNehmotnyOstatniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekNehmotnyNedokonceny() As MajetekNehmotnyNedokoncenyType
			Get
				Return Me.majetekNehmotnyNedokoncenyField
			End Get
			Set(value As MajetekNehmotnyNedokoncenyType)
				Me.majetekNehmotnyNedokoncenyField = value
			End Set
		End Property

		''' <summary>
		''' MajetekNehmotnyUcetUsporadaci uses StatementTypes although the properties on both sides
		''' of it use AccountTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekNehmotnyUcetUsporadaci() As MajetekNehmotnyUcetUsporadaciType
			Get
				Return Me.majetekNehmotnyUcetUsporadaciField
			End Get
			Set(value As MajetekNehmotnyUcetUsporadaciType)
				Me.majetekNehmotnyUcetUsporadaciField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekNehmotnyZalohy() As MajetekNehmotnyZalohyType
			Get
				Return Me.majetekNehmotnyZalohyField
			End Get
			Set(value As MajetekNehmotnyZalohyType)
				Me.majetekNehmotnyZalohyField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekNehmotnyDlouhodobyProdej() As MajetekNehmotnyDlouhodobyProdejType
			Get
				Return Me.majetekNehmotnyDlouhodobyProdejField
			End Get
			Set(value As MajetekNehmotnyDlouhodobyProdejType)
				Me.majetekNehmotnyDlouhodobyProdejField = value
			End Set
		End Property

		''' <summary>
		''' MajetekHmotnySoucet is stored like every other item. Nothing ties its value to the
		''' properties that follow, so whether it agrees with them is up to the code that fills this
		''' object.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekHmotnySoucet() As MajetekHmotnySoucetType
			Get
				Return Me.majetekHmotnySoucetField
			End Get
			Set(value As MajetekHmotnySoucetType)
				Me.majetekHmotnySoucetField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property Pozemky() As PozemkyType
			Get
				Return Me.pozemkyField
			End Get
			Set(value As PozemkyType)
				Me.pozemkyField = value
			End Set
		End Property

		''' <summary>
		''' PredmetyKulturni is written under its property name even though its value type is
		''' UmeleckaDilaType. It uses StatementTypes, while Pozemky and Stavby on either side use
		''' AccountTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PredmetyKulturni() As UmeleckaDilaType
			Get
				Return Me.predmetyKulturniField
			End Get
			Set(value As UmeleckaDilaType)
				Me.predmetyKulturniField = value
			End Set
		End Property

		''' <summary>
		''' From Stavby through MajetekHmotnyNedokonceny every element is qualified in AccountTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property Stavby() As StavbyType
			Get
				Return Me.stavbyField
			End Get
			Set(value As StavbyType)
				Me.stavbyField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property VeciMoviteSamostatne() As VeciMoviteSamostatneType
			Get
				Return Me.veciMoviteSamostatneField
			End Get
			Set(value As VeciMoviteSamostatneType)
				Me.veciMoviteSamostatneField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property PorostyTrvale() As PorostyTrvaleType
			Get
				Return Me.porostyTrvaleField
			End Get
			Set(value As PorostyTrvaleType)
				Me.porostyTrvaleField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekHmotnyDrobny() As MajetekHmotnyDrobnyType
			Get
				Return Me.majetekHmotnyDrobnyField
			End Get
			Set(value As MajetekHmotnyDrobnyType)
				Me.majetekHmotnyDrobnyField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekHmotnyOstatni() As MajetekHmotnyOstatniType
			Get
				Return Me.majetekHmotnyOstatniField
			End Get
			Set(value As MajetekHmotnyOstatniType)
				Me.majetekHmotnyOstatniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekHmotnyNedokonceny() As MajetekHmotnyNedokoncenyType
			Get
				Return Me.majetekHmotnyNedokoncenyField
			End Get
			Set(value As MajetekHmotnyNedokoncenyType)
				Me.majetekHmotnyNedokoncenyField = value
			End Set
		End Property

		''' <summary>
		''' Like MajetekNehmotnyUcetUsporadaci above, MajetekHmotnyUcetUsporadaci sits in
		''' StatementTypes among AccountTypes neighbours.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekHmotnyUcetUsporadaci() As MajetekHmotnyUcetUsporadaciType
			Get
				Return Me.majetekHmotnyUcetUsporadaciField
			End Get
			Set(value As MajetekHmotnyUcetUsporadaciType)
				Me.majetekHmotnyUcetUsporadaciField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekHmotnyZalohy() As MajetekHmotnyZalohyType
			Get
				Return Me.majetekHmotnyZalohyField
			End Get
			Set(value As MajetekHmotnyZalohyType)
				Me.majetekHmotnyZalohyField = value
			End Set
		End Property

		''' <summary>
		''' MajetekHmotnyDlouhodobyProdej uses StatementTypes, as MajetekNehmotnyDlouhodobyProdej
		''' does. Properties with parallel names do not always share a namespace with their
		''' surroundings, so each attribute has to be read on its own.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekHmotnyDlouhodobyProdej() As MajetekHmotnyDlouhodobyProdejType
			Get
				Return Me.majetekHmotnyDlouhodobyProdejField
			End Get
			Set(value As MajetekHmotnyDlouhodobyProdejType)
				Me.majetekHmotnyDlouhodobyProdejField = value
			End Set
		End Property

		''' <summary>
		''' When an incoming document lacks this element, the deserializer never calls the setter,
		''' so the property keeps its default from construction. The object cannot tell an absent
		''' element from one that was never set.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekFinancniSoucet() As MajetekFinancniSoucetType
			Get
				Return Me.majetekFinancniSoucetField
			End Get
			Set(value As MajetekFinancniSoucetType)
				Me.majetekFinancniSoucetField = value
			End Set
		End Property

		''' <summary>
		''' MajetekUcastOsobyRozhodujici and MajetekUcastOsobyPodstatne are AccountTypes elements.
		''' They are independent properties, and nothing stops both, one or neither from being set.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekUcastOsobyRozhodujici() As MajetekUcastOsobyRozhodujiciType
			Get
				Return Me.majetekUcastOsobyRozhodujiciField
			End Get
			Set(value As MajetekUcastOsobyRozhodujiciType)
				Me.majetekUcastOsobyRozhodujiciField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekUcastOsobyPodstatne() As MajetekUcastOsobyPodstatneType
			Get
				Return Me.majetekUcastOsobyPodstatneField
			End Get
			Set(value As MajetekUcastOsobyPodstatneType)
				Me.majetekUcastOsobyPodstatneField = value
			End Set
		End Property

		''' <summary>
		''' PapiryCenneDluhove takes a PapiryCenneDluzneType value. A document must use
		''' PapiryCenneDluhove as the local name, whatever the type is called.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PapiryCenneDluhove() As PapiryCenneDluzneType
			Get
				Return Me.papiryCenneDluhoveField
			End Get
			Set(value As PapiryCenneDluzneType)
				Me.papiryCenneDluhoveField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property VkladyTerminovaneDlouhodobe() As VkladyTerminovaneDlouhodobeType
			Get
				Return Me.vkladyTerminovaneDlouhodobeField
			End Get
			Set(value As VkladyTerminovaneDlouhodobeType)
				Me.vkladyTerminovaneDlouhodobeField = value
			End Set
		End Property

		''' <summary>
		''' MajetekFinancniOstatni is in AccountTypes, while the items before and after it use
		''' StatementTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MajetekFinancniOstatni() As MajetekFinancniOstatniType
			Get
				Return Me.majetekFinancniOstatniField
			End Get
			Set(value As MajetekFinancniOstatniType)
				Me.majetekFinancniOstatniField = value
			End Set
		End Property

		''' <summary>
		''' PohledavkyDlouhodobeSoucet starts a run of StatementTypes elements that lasts through
		''' ZasobySoucet; none of them uses AccountTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyDlouhodobeSoucet() As PohledavkyDlouhodobeSoucetType
			Get
				Return Me.pohledavkyDlouhodobeSoucetField
			End Get
			Set(value As PohledavkyDlouhodobeSoucetType)
				Me.pohledavkyDlouhodobeSoucetField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property VypomociPoskytnuteDlouhodobeFinancniNavratne() As VypomociPoskytnuteDlouhodobeFinancniNavratneType
			Get
				Return Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField
			End Get
			Set(value As VypomociPoskytnuteDlouhodobeFinancniNavratneType)
				Me.vypomociPoskytnuteDlouhodobeFinancniNavratneField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyUverPostoupenyDlouhodobe() As PohledavkyUverPostoupenyDlouhodobeType
			Get
				Return Me.pohledavkyUverPostoupenyDlouhodobeField
			End Get
			Set(value As PohledavkyUverPostoupenyDlouhodobeType)
				Me.pohledavkyUverPostoupenyDlouhodobeField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property ZalohyDlouhodobePoskytnute() As ZalohyDlouhodobePoskytnuteType
			Get
				Return Me.zalohyDlouhodobePoskytnuteField
			End Get
			Set(value As ZalohyDlouhodobePoskytnuteType)
				Me.zalohyDlouhodobePoskytnuteField = value
			End Set
		End Property

		''' <summary>
		''' Element names equal property names, however long. Shortening a property name such as
		''' this one changes the XML element name and stops existing documents from filling it.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyDlouhodobeNastrojeSpolufinancovaneZahranici() As PohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciType
			Get
				Return Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField
			End Get
			Set(value As PohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciType)
				Me.pohledavkyDlouhodobeNastrojeSpolufinancovaneZahraniciField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyDlouhodobeOstatni() As PohledavkyDlouhodobeOstatniType
			Get
				Return Me.pohledavkyDlouhodobeOstatniField
			End Get
			Set(value As PohledavkyDlouhodobeOstatniType)
				Me.pohledavkyDlouhodobeOstatniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property ZalohyDlouhodobePoskytnuteTransfery() As ZalohyDlouhodobePoskytnuteTransferyType
			Get
				Return Me.zalohyDlouhodobePoskytnuteTransferyField
			End Get
			Set(value As ZalohyDlouhodobePoskytnuteTransferyType)
				Me.zalohyDlouhodobePoskytnuteTransferyField = value
			End Set
		End Property

		''' <summary>
		''' Both accessors are public because XmlSerializer needs a public getter and setter to
		''' round-trip a non-collection member. Narrowing either accessor would drop
		''' AktivaObeznaSoucet from the XML without any error.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property AktivaObeznaSoucet() As AktivaObeznaSoucetType
			Get
				Return Me.aktivaObeznaSoucetField
			End Get
			Set(value As AktivaObeznaSoucetType)
				Me.aktivaObeznaSoucetField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property ZasobySoucet() As ZasobySoucetType
			Get
				Return Me.zasobySoucetField
			End Get
			Set(value As ZasobySoucetType)
				Me.zasobySoucetField = value
			End Set
		End Property

		''' <summary>
		''' MaterialPorizeni opens a run of AccountTypes elements through ZboziCesta, which
		''' ZasobyOstatni in StatementTypes then follows.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MaterialPorizeni() As MaterialPorizeniType
			Get
				Return Me.materialPorizeniField
			End Get
			Set(value As MaterialPorizeniType)
				Me.materialPorizeniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MaterialSklad() As MaterialSkladType
			Get
				Return Me.materialSkladField
			End Get
			Set(value As MaterialSkladType)
				Me.materialSkladField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property MaterialCesta() As MaterialCestaType
			Get
				Return Me.materialCestaField
			End Get
			Set(value As MaterialCestaType)
				Me.materialCestaField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property VyrobaNedokoncena() As VyrobaNedokoncenaType
			Get
				Return Me.vyrobaNedokoncenaField
			End Get
			Set(value As VyrobaNedokoncenaType)
				Me.vyrobaNedokoncenaField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property VyrobaPolotovary() As VyrobaPolotovaryType
			Get
				Return Me.vyrobaPolotovaryField
			End Get
			Set(value As VyrobaPolotovaryType)
				Me.vyrobaPolotovaryField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property Vyrobky() As VyrobkyType
			Get
				Return Me.vyrobkyField
			End Get
			Set(value As VyrobkyType)
				Me.vyrobkyField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property ZboziPorizeni() As ZboziPorizeniType
			Get
				Return Me.zboziPorizeniField
			End Get
			Set(value As ZboziPorizeniType)
				Me.zboziPorizeniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property ZboziSklad() As ZboziSkladType
			Get
				Return Me.zboziSkladField
			End Get
			Set(value As ZboziSkladType)
				Me.zboziSkladField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property ZboziCesta() As ZboziCestaType
			Get
				Return Me.zboziCestaField
			End Get
			Set(value As ZboziCestaType)
				Me.zboziCestaField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property ZasobyOstatni() As ZasobyOstatniType
			Get
				Return Me.zasobyOstatniField
			End Get
			Set(value As ZasobyOstatniType)
				Me.zasobyOstatniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyKratkodobeSoucet() As PohledavkyKratkodobeSoucetType
			Get
				Return Me.pohledavkyKratkodobeSoucetField
			End Get
			Set(value As PohledavkyKratkodobeSoucetType)
				Me.pohledavkyKratkodobeSoucetField = value
			End Set
		End Property

		''' <summary>
		''' Odberatele is the only AccountTypes element between PohledavkyKratkodobeSoucet and
		''' PohledavkyZamestnanci.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property Odberatele() As OdberateleType
			Get
				Return Me.odberateleField
			End Get
			Set(value As OdberateleType)
				Me.odberateleField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property ZalohyKratkodobePoskytnute() As ZalohyKratkodobePoskytnuteType
			Get
				Return Me.zalohyKratkodobePoskytnuteField
			End Get
			Set(value As ZalohyKratkodobePoskytnuteType)
				Me.zalohyKratkodobePoskytnuteField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyJineCinnostHlavni() As PohledavkyJineCinnostHlavniType
			Get
				Return Me.pohledavkyJineCinnostHlavniField
			End Get
			Set(value As PohledavkyJineCinnostHlavniType)
				Me.pohledavkyJineCinnostHlavniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property VypomocPoskytnutaKratkodobaNavratna() As VypomocPoskytnutaKratkodobaNavratnaType
			Get
				Return Me.vypomocPoskytnutaKratkodobaNavratnaField
			End Get
			Set(value As VypomocPoskytnutaKratkodobaNavratnaType)
				Me.vypomocPoskytnutaKratkodobaNavratnaField = value
			End Set
		End Property

		''' <summary>
		''' PohledavkyZamestnanci is in AccountTypes; the three properties after it return to
		''' StatementTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property PohledavkyZamestnanci() As PohledavkyZamestnanciType
			Get
				Return Me.pohledavkyZamestnanciField
			End Get
			Set(value As PohledavkyZamestnanciType)
				Me.pohledavkyZamestnanciField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property ZabezpeceniSocialni() As ZabezpeceniSocialniType
			Get
				Return Me.zabezpeceniSocialniField
			End Get
			Set(value As ZabezpeceniSocialniType)
				Me.zabezpeceniSocialniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PojisteniZdravotni() As PojisteniZdravotniType
			Get
				Return Me.pojisteniZdravotniField
			End Get
			Set(value As PojisteniZdravotniType)
				Me.pojisteniZdravotniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property SporeniDuchodove() As SporeniDuchodoveType
			Get
				Return Me.sporeniDuchodoveField
			End Get
			Set(value As SporeniDuchodoveType)
				Me.sporeniDuchodoveField = value
			End Set
		End Property

		''' <summary>
		''' DanPrijemTrida3 and DPH, two entries apart, are the only AccountTypes elements between
		''' SporeniDuchodove and NakladyPristiObdobi.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property DanPrijemTrida3() As DanPrijemTrida3Type
			Get
				Return Me.danPrijemTrida3Field
			End Get
			Set(value As DanPrijemTrida3Type)
				Me.danPrijemTrida3Field = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property DanePrimeJine() As DanePrimeJineType
			Get
				Return Me.danePrimeJineField
			End Get
			Set(value As DanePrimeJineType)
				Me.danePrimeJineField = value
			End Set
		End Property

		''' <summary>
		''' The property is written DPH in capitals, so the element is DPH as well. XML names are
		''' case-sensitive, so changing the property's casing would change the element and stop
		''' matching existing documents.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property DPH() As DPHType
			Get
				Return Me.dPHField
			End Get
			Set(value As DPHType)
				Me.dPHField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property DanePoplatkyJine() As DanePoplatkyJineType
			Get
				Return Me.danePoplatkyJineField
			End Get
			Set(value As DanePoplatkyJineType)
				Me.danePoplatkyJineField = value
			End Set
		End Property

		''' <summary>
		''' By default XmlSerializer skips unknown or wrongly namespaced child elements instead of
		''' reporting them, unless an UnknownElement handler is attached. A namespace mismatch on
		''' this or any property therefore shows up only as an unset value.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyInstituceVladniUstredni() As PohledavkyInstituceVladniUstredniType
			Get
				Return Me.pohledavkyInstituceVladniUstredniField
			End Get
			Set(value As PohledavkyInstituceVladniUstredniType)
				Me.pohledavkyInstituceVladniUstredniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyInstituceVladniMistni() As PohledavkyInstituceVladniMistniType
			Get
				Return Me.pohledavkyInstituceVladniMistniField
			End Get
			Set(value As PohledavkyInstituceVladniMistniType)
				Me.pohledavkyInstituceVladniMistniField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyKratkodobeNastrojeSpolufinancovaneZahranici() As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType
			Get
				Return Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField
			End Get
			Set(value As PohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciType)
				Me.pohledavkyKratkodobeNastrojeSpolufinancovaneZahraniciField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property ZalohyKratkodobeTransferyPoskytnute() As ZalohyKratkodobeTransferyPoskytnuteType
			Get
				Return Me.zalohyKratkodobeTransferyPoskytnuteField
			End Get
			Set(value As ZalohyKratkodobeTransferyPoskytnuteType)
				Me.zalohyKratkodobeTransferyPoskytnuteField = value
			End Set
		End Property

		''' <summary>
		''' NakladyPristiObdobi, PrijmyPristiObdobi and UctyDohadneAktivni form an AccountTypes run
		''' before PohledavkyOstatniKratkodobe returns to StatementTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property NakladyPristiObdobi() As NakladyPristiObdobiType
			Get
				Return Me.nakladyPristiObdobiField
			End Get
			Set(value As NakladyPristiObdobiType)
				Me.nakladyPristiObdobiField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property PrijmyPristiObdobi() As PrijmyPristiObdobiType
			Get
				Return Me.prijmyPristiObdobiField
			End Get
			Set(value As PrijmyPristiObdobiType)
				Me.prijmyPristiObdobiField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property UctyDohadneAktivni() As UctyDohadneAktivniType
			Get
				Return Me.uctyDohadneAktivniField
			End Get
			Set(value As UctyDohadneAktivniType)
				Me.uctyDohadneAktivniField = value
			End Set
		End Property

		''' <summary>
		''' Nothing synchronises the accessors. If one thread sets properties while another
		''' serializes this object, the output can mix old and new values.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PohledavkyOstatniKratkodobe() As PohledavkyOstatniKratkodobeType
			Get
				Return Me.pohledavkyOstatniKratkodobeField
			End Get
			Set(value As PohledavkyOstatniKratkodobeType)
				Me.pohledavkyOstatniKratkodobeField = value
			End Set
		End Property

		''' <summary>
		''' Equals and GetHashCode are not overridden here, so two instances with identical contents
		''' compare unequal. Comparing two snapshots of this data needs a field-by-field check.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property MajetekFinancniKratkodobySoucet() As MajetekFinancniKratkodobySoucetType
			Get
				Return Me.majetekFinancniKratkodobySoucetField
			End Get
			Set(value As MajetekFinancniKratkodobySoucetType)
				Me.majetekFinancniKratkodobySoucetField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property PapiryCenneMajetkove() As PapiryCenneMajetkoveType
			Get
				Return Me.papiryCenneMajetkoveField
			End Get
			Set(value As PapiryCenneMajetkoveType)
				Me.papiryCenneMajetkoveField = value
			End Set
		End Property

		''' <summary>
		''' Typed PapiryCenneDluzneObchodovatelneType but named PapiryCenneDluhoveObchodovatelne. As
		''' with PapiryCenneDluhove, the element follows the property name.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PapiryCenneDluhoveObchodovatelne() As PapiryCenneDluzneObchodovatelneType
			Get
				Return Me.papiryCenneDluhoveObchodovatelneField
			End Get
			Set(value As PapiryCenneDluzneObchodovatelneType)
				Me.papiryCenneDluhoveObchodovatelneField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property PapiryCenneJine() As PapiryCenneJineType
			Get
				Return Me.papiryCenneJineField
			End Get
			Set(value As PapiryCenneJineType)
				Me.papiryCenneJineField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property VkladyTerminovaneKratkodobe() As VkladyTerminovaneKratkodobeType
			Get
				Return Me.vkladyTerminovaneKratkodobeField
			End Get
			Set(value As VkladyTerminovaneKratkodobeType)
				Me.vkladyTerminovaneKratkodobeField = value
			End Set
		End Property

		''' <summary>
		''' The serializer picks the prefixes for StatementTypes and AccountTypes itself unless the
		''' caller supplies XmlSerializerNamespaces. Prefixes in the output are therefore not part
		''' of this class's contract; only the namespace URIs decide matching.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
		Public Property UctyBezneJine() As UctyBezneJineType
			Get
				Return Me.uctyBezneJineField
			End Get
			Set(value As UctyBezneJineType)
				Me.uctyBezneJineField = value
			End Set
		End Property

		''' <summary>
		''' From UcetBezny to the end of the class, every element is qualified in AccountTypes.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property UcetBezny() As UcetBeznyType
			Get
				Return Me.ucetBeznyField
			End Get
			Set(value As UcetBeznyType)
				Me.ucetBeznyField = value
			End Set
		End Property

		''' <summary>
		''' The capitals in FKSP carry into the element name. Because element names are matched
		''' case-sensitively, a document that spells it with different casing leaves this property
		''' unset.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property UcetBeznyFKSP() As UcetBeznyFKSPType
			Get
				Return Me.ucetBeznyFKSPField
			End Get
			Set(value As UcetBeznyFKSPType)
				Me.ucetBeznyFKSPField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property Ceniny() As CeninyType
			Get
				Return Me.ceninyField
			End Get
			Set(value As CeninyType)
				Me.ceninyField = value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property PenizeCesta() As PenizeCestaType
			Get
				Return Me.penizeCestaField
			End Get
			Set(value As PenizeCestaType)
				Me.penizeCestaField = value
			End Set
		End Property

		''' <summary>
		''' Pokladna is the last property, so under declaration order its element comes last within
		''' AktivaType. A new item appended after it would follow it in the output.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>
		Public Property Pokladna() As PokladnaType
			Get
				Return Me.pokladnaField
			End Get
			Set(value As PokladnaType)
				Me.pokladnaField = value
			End Set
		End Property

#End Region

	End Class

End Namespace
