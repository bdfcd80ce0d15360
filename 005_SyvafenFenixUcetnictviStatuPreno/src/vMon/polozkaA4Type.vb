Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Diagnostics

Namespace vMon
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234")>  _
	<System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
	Partial Public Class polozkaA4Type
		
		''' <summary>
		''' XmlSerializer writes these members in the order their properties are declared below, so
		''' moving a property moves its element in the output; keep the declaration order matching
		''' the element order of the schema this class was generated from.
		''' </summary>
		Private majetekJednotkaUcetniSoucetField As MajetekJednotkaUcetniSoucetType
		
		''' <summary>
		''' Because the class is marked Serializable, field-based serializers key on these private
		''' field names, while the XML output depends only on property names and their attributes;
		''' renaming a field changes the former, not the latter.
		''' </summary>
		Private majetekNehmotnyDlouhodobyDrobnyJinyField As MajetekNehmotnyDlouhodobyDrobnyJinyType
		
		''' <summary>
		''' Starts out as Nothing, and neither accessor creates a default instance or checks what it
		''' is given, so this field holds only what a caller or the deserializer last assigned
		''' through MajetekHmotnyDlouhodobyDrobnyJiny.
		''' </summary>
		Private majetekHmotnyDlouhodobyDrobnyJinyField As MajetekHmotnyDlouhodobyDrobnyJinyType
		
		''' <summary>
		''' The field's type must stay identical to the type of the MajetekOstatni property, because
		''' the getter and setter hand the value across with a plain assignment and no conversion.
		''' </summary>
		Private majetekOstatniField As MajetekOstatniType
		
		''' <summary>
		''' The ...Soucet members are stored exactly as assigned. Nothing in this class adds up the
		''' members that follow them or checks one against the other, so any agreement between them
		''' is up to the code that fills the object.
		''' </summary>
		Private pohledavkyZavazkyOdepsaneSoucetField As PohledavkyZavazkyOdepsaneSoucetType
		
		''' <summary>
		''' Named after the property PohledavkyOdepsane but typed PohledavkyVyrazeneType. Only the
		''' property name reaches the XML, so this field can be renamed freely for XML purposes,
		''' though not for field-based serialization.
		''' </summary>
		Private pohledavkyOdepsaneField As PohledavkyVyrazeneType
		
		''' <summary>
		''' This field and the next two belong to the Odepsane group, whose properties carry no
		''' namespace override. They are independent slots, and setting one does not affect the
		''' others.
		''' </summary>
		Private pohledavkyOdepsanePojistneDluzneField As pohledavkyOdepsanePojistneDluzneType
		
		Private pohledavkyOdepsaneSankcePojisteniZdravotniVerejneField As pohledavkyOdepsaneSankcePojisteniZdravotniVerejneType
		
		Private pohledavkyOdepsaneOstatniField As pohledavkyOdepsaneOstatniType
		
		''' <summary>
		''' Closes the Odepsane group; its property is the last one before the run that goes back to
		''' the StatementTypes:v1 override.
		''' </summary>
		Private zavazkyOdepsaneField As ZavazkyVyrazeneType
		
		''' <summary>
		''' Heads a run of seven fields: this Soucet field, then three Kratkodobe/Dlouhodobe pairs
		''' (Uplatne, Vypujcka, Jine). Their elements are written in that same order.
		''' </summary>
		Private pohledavkyPodmineneUzivaniMajetkuJineSoucetField As PohledavkyPodmineneUzivaniMajetkuJineSoucetType
		
		''' <summary>
		''' Each Kratkodobe field here has its Dlouhodobe counterpart on the next declaration, but
		''' nothing links them, so either can be Nothing while the other is set.
		''' </summary>
		Private pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField As PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType
		
		Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType
		
		Private pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField As PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType
		
		Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType
		
		Private pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField As PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType
		
		Private pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField As PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType
		
		''' <summary>
		''' Heads the longest run on the Pohledavky side: this Soucet field followed by seven
		''' Kratkodobe/Dlouhodobe pairs, ending with the Aktiva pair.
		''' </summary>
		Private pohledavkyPodmineneDalsiSoucetField As PohledavkyPodmineneDalsiSoucetType
		
		Private pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField As PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType
		
		Private pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField As PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType
		
		Private pohledavkyPodmineneKratkodobeSmlouvyJineField As PohledavkyPodmineneKratkodobeSmlouvyJineType
		
		Private pohledavkyPodmineneDlouhodobeSmlouvyJineField As PohledavkyPodmineneDlouhodobeSmlouvyJineType
		
		''' <summary>
		''' The EU in this name, and in the Dlouhodobe field after it, has no bearing on
		''' serialization. The element namespace is set only by the attribute on the matching
		''' property, and here that attribute is present.
		''' </summary>
		Private pohledavkyKratkodobeVztahProstredkyEUField As PohledavkyKratkodobeVztahProstredkyEUType
		
		Private pohledavkyDlouhodobeVztahProstredkyEUField As PohledavkyDlouhodobeVztahProstredkyEUType
		
		Private pohledavkyPodmineneKratkodobeZdrojeJineField As PohledavkyPodmineneKratkodobeZdrojeJineType
		
		Private pohledavkyPodmineneDlouhodobeZdrojeJineField As PohledavkyPodmineneDlouhodobeZdrojeJineType
		
		''' <summary>
		''' The Uhrady pair does not use the Pohledavky prefix but sits inside the same run, so its
		''' elements fall between the ZdrojeJine pair and the Rizeni pair.
		''' </summary>
		Private uhradyPohledavekPodmineneKratkodobeField As UhradyPohledavekPodmineneKratkodobeType
		
		Private uhradyPohledavekPodmineneDlouhodobeField As UhradyPohledavekPodmineneDlouhodobeType
		
		Private pohledavkyPodmineneKratkodobeRizeniField As PohledavkyPodmineneKratkodobeRizeniType
		
		Private pohledavkyPodmineneDlouhodobeRizeniField As PohledavkyPodmineneDlouhodobeRizeniType
		
		''' <summary>
		''' The Aktiva pair closes the Pohledavky side; the field after the next one begins the
		''' Zavazky side.
		''' </summary>
		Private aktivaPodminenaKratkodobaOstatniField As AktivaPodminenaKratkodobaOstatniType
		
		Private aktivaPodminenaDlouhodobaOstatniField As AktivaPodminenaDlouhodobaOstatniType
		
		''' <summary>
		''' Heads nine fields: this Soucet field, then four Kratkodobe/Dlouhodobe pairs (Leasing,
		''' MajetekCiziJine, MajetekCiziVypujcka, MajetekCiziPredpisyPravni).
		''' </summary>
		Private zavazkyPodmineneKratkodobeMajetekCiziSoucetField As ZavazkyPodmineneKratkodobeMajetekCiziSoucetType
		
		Private zavazkyPodmineneKratkodobeLeasingField As ZavazkyPodmineneKratkodobeLeasingType
		
		Private zavazkyPodmineneDlouhodobeLeasingField As ZavazkyPodmineneDlouhodobeLeasingType
		
		Private zavazkyPodmineneKratkodobeMajetekCiziJineField As ZavazkyPodmineneKratkodobeMajetekCiziJineType
		
		Private zavazkyPodmineneDlouhodobeMajetekCiziJineField As ZavazkyPodmineneDlouhodobeMajetekCiziJineType
		
		Private zavazkyPodmineneKratkodobeMajetekCiziVypujckaField As ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType
		
		Private zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField As ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType
		
		''' <summary>
		''' This MajetekCiziPredpisyPravni pair is separate from the
		''' ZavazkyPodminene...PredpisyPravni pair further down. Each pair has its own fields and
		''' elements, and nothing copies between them.
		''' </summary>
		Private zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField As ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType
		
		Private zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField As ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType
		
		''' <summary>
		''' Heads a run that mirrors the PohledavkyPodmineneDalsiSoucet run: this Soucet field
		''' followed by seven Kratkodobe/Dlouhodobe pairs, ending with the Pasiva pair.
		''' </summary>
		Private zavazkyPodmineneDalsiSoucetField As ZavazkyPodmineneDalsiSoucetType
		
		Private zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField As ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType
		
		Private zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField As ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType
		
		Private zavazkyPodmineneKratkodobeSmlouvyJineField As ZavazkyPodmineneKratkodobeSmlouvyJineType
		
		Private zavazkyPodmineneDlouhodobeSmlouvyJineField As ZavazkyPodmineneDlouhodobeSmlouvyJineType
		
		''' <summary>
		''' The field and its property are named EU, but the type is named Zahranici. The element
		''' takes the property's EU name, so renaming the type leaves the XML unchanged.
		''' </summary>
		Private zavazkyPodmineneKratkodobeEUField As ZavazkyPodmineneKratkodobeZahraniciType
		
		Private zavazkyPodmineneDlouhodobeEUField As ZavazkyPodmineneDlouhodobeZahraniciType
		
		Private zavazkyPodmineneKratkodobePredpisyPravniField As ZavazkyPodmineneKratkodobePredpisyPravniType
		
		Private zavazkyPodmineneDlouhodobePredpisyPravniField As ZavazkyPodmineneDlouhodobePredpisyPravniType
		
		''' <summary>
		''' The ZajisteniPoskytnuta pair, like every pair here, is two separate slots. A value in
		''' the Kratkodobe one says nothing about whether the Dlouhodobe one is set.
		''' </summary>
		Private zavazkyPodmineneKratkodobeZajisteniPoskytnutaField As ZavazkyPodmineneKratkodobeZajisteniPoskytnutaType
		
		Private zavazkyPodmineneDlouhodobeZajisteniPoskytnutaField As ZavazkyPodmineneDlouhodobeZajisteniPoskytnutaType
		
		Private zavazkyPodmineneKratkodobeRizeniField As ZavazkyPodmineneKratkodobeRizeniType
		
		Private zavazkyPodmineneDlouhodobeRizeniField As ZavazkyPodmineneDlouhodobeRizeniType
		
		Private pasivaPodminenaKratkodobaOstatniField As PasivaPodminenaKratkodobaOstatniType
		
		Private pasivaPodminenaDlouhodobaOstatniField As PasivaPodminenaDlouhodobaOstatniType
		
		''' <summary>
		''' The two Ucet fields come last, so their properties, and therefore their elements, follow
		''' everything else in the class.
		''' </summary>
		Private ucetVyrovnavaciSoucetField As UcetVyrovnavaciSoucetType
		
		Private ucetVyrovnavaciUctyPodrozvahoveField As UcetVyrovnavaciUctyPodrozvahoveType
		
		''' <summary>
		''' This attribute puts the element in the StatementTypes:v1 namespace rather than the
		''' UcetniZaverkaPrilohaVyhlaska503:v1 namespace of the class's own XmlType, so serialized
		''' output always involves both namespaces.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property MajetekJednotkaUcetniSoucet() As MajetekJednotkaUcetniSoucetType
			Get
				' Returns the stored value unchanged. If the element was absent when reading, this
				' is Nothing, and reading a member of the result without checking throws a
				' NullReferenceException.
				Return Me.majetekJednotkaUcetniSoucetField
			End Get
			Set
				' The setter only stores the value, with no validation and no change notification.
				' Assigning Nothing drops this element from the next serialized output, because
				' XmlSerializer writes no element for a member that holds Nothing unless the
				' element is marked nullable.
				Me.majetekJednotkaUcetniSoucetField = value
			End Set
		End Property
		
		''' <summary>
		''' When reading, an element that is absent from the input leaves its property as Nothing,
		''' so any code that uses a value from this object has to handle Nothing for each member
		''' separately.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property MajetekNehmotnyDlouhodobyDrobnyJiny() As MajetekNehmotnyDlouhodobyDrobnyJinyType
			Get
				' This getter is also what XmlSerializer calls when writing, so a value read here
				' is exactly the value that would be serialized.
				Return Me.majetekNehmotnyDlouhodobyDrobnyJinyField
			End Get
			Set
				' During reading, XmlSerializer assigns the parsed element through this setter, so
				' deserialized and hand-assigned values end up in the same field by the same path.
				Me.majetekNehmotnyDlouhodobyDrobnyJinyField = value
			End Set
		End Property
		
		''' <summary>
		''' Worked example: if only this property and MajetekOstatni are set, the output has two
		''' child elements, MajetekHmotnyDlouhodobyDrobnyJiny followed by MajetekOstatni, both
		''' qualified with StatementTypes:v1, and no elements at all for the unset members.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property MajetekHmotnyDlouhodobyDrobnyJiny() As MajetekHmotnyDlouhodobyDrobnyJinyType
			Get
				Return Me.majetekHmotnyDlouhodobyDrobnyJinyField
			End Get
			Set
				Me.majetekHmotnyDlouhodobyDrobnyJinyField = value
			End Set
		End Property
		
		''' <summary>
		''' The attribute gives a Namespace but no ElementName, so the local name stays
		''' MajetekOstatni. Renaming the property would rename the element, and input using the old
		''' name would then be ignored.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property MajetekOstatni() As MajetekOstatniType
			Get
				Return Me.majetekOstatniField
			End Get
			Set
				Me.majetekOstatniField = value
			End Set
		End Property
		
		''' <summary>
		''' This property and the five after it carry no XmlElement attribute, so their elements
		''' take the class's own XmlType namespace, UcetniZaverkaPrilohaVyhlaska503:v1, unlike most
		''' of their neighbours. Adding or removing the attribute moves the element into another
		''' namespace, and a reader that matches by qualified name will then not find it.
		''' </summary>
		Public Property PohledavkyZavazkyOdepsaneSoucet() As PohledavkyZavazkyOdepsaneSoucetType
			Get
				' Worked example: input with a PohledavkyZavazkyOdepsaneSoucet element qualified
				' with StatementTypes:v1 does not match this property, which expects the class's
				' own namespace. XmlSerializer by default passes over unmatched elements without
				' an error, so this would read back as Nothing.
				Return Me.pohledavkyZavazkyOdepsaneSoucetField
			End Get
			Set
				Me.pohledavkyZavazkyOdepsaneSoucetField = value
			End Set
		End Property
		
		''' <summary>
		''' The element name comes from the property name PohledavkyOdepsane, not from its type
		''' PohledavkyVyrazeneType. Renaming the property renames the XML element, while renaming
		''' the type does not.
		''' </summary>
		Public Property PohledavkyOdepsane() As PohledavkyVyrazeneType
			Get
				Return Me.pohledavkyOdepsaneField
			End Get
			Set
				Me.pohledavkyOdepsaneField = value
			End Set
		End Property
		
		''' <summary>
		''' The lowercase type name is used as it stands and has no effect on the element name,
		''' which is taken from the property.
		''' </summary>
		Public Property PohledavkyOdepsanePojistneDluzne() As pohledavkyOdepsanePojistneDluzneType
			Get
				' Element names are matched case-sensitively, so input must spell
				' PohledavkyOdepsanePojistneDluzne with an uppercase P, whatever the case of the
				' type name.
				Return Me.pohledavkyOdepsanePojistneDluzneField
			End Get
			Set
				Me.pohledavkyOdepsanePojistneDluzneField = value
			End Set
		End Property
		
		''' <summary>
		''' Like its neighbours in the Odepsane group, this element is written in the class's own
		''' namespace. A consumer that expects StatementTypes:v1 for it will not map it.
		''' </summary>
		Public Property PohledavkyOdepsaneSankcePojisteniZdravotniVerejne() As pohledavkyOdepsaneSankcePojisteniZdravotniVerejneType
			Get
				Return Me.pohledavkyOdepsaneSankcePojisteniZdravotniVerejneField
			End Get
			Set
				Me.pohledavkyOdepsaneSankcePojisteniZdravotniVerejneField = value
			End Set
		End Property
		
		''' <summary>
		''' When present, this element is written after
		''' PohledavkyOdepsaneSankcePojisteniZdravotniVerejne and before ZavazkyOdepsane.
		''' </summary>
		Public Property PohledavkyOdepsaneOstatni() As pohledavkyOdepsaneOstatniType
			Get
				Return Me.pohledavkyOdepsaneOstatniField
			End Get
			Set
				Me.pohledavkyOdepsaneOstatniField = value
			End Set
		End Property
		
		''' <summary>
		''' As with PohledavkyOdepsane, the element is written as ZavazkyOdepsane even though its
		''' type is ZavazkyVyrazeneType.
		''' </summary>
		Public Property ZavazkyOdepsane() As ZavazkyVyrazeneType
			Get
				' Returns ZavazkyVyrazeneType, the same kind of value the setter stores, without
				' any wrapping or copying step in this accessor.
				Return Me.zavazkyOdepsaneField
			End Get
			Set
				Me.zavazkyOdepsaneField = value
			End Set
		End Property
		
		''' <summary>
		''' From here on the elements are in the StatementTypes:v1 namespace again, through
		''' UcetVyrovnavaciUctyPodrozvahove, except for the two ...EU properties.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneUzivaniMajetkuJineSoucet() As PohledavkyPodmineneUzivaniMajetkuJineSoucetType
			Get
				Return Me.pohledavkyPodmineneUzivaniMajetkuJineSoucetField
			End Get
			Set
				Me.pohledavkyPodmineneUzivaniMajetkuJineSoucetField = value
			End Set
		End Property
		
		''' <summary>
		''' XmlSerializer handles a property like this, whose type is not a collection, only if it
		''' has both a public getter and a public setter. Removing the Set block would silently drop
		''' the element from both writing and reading.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatne() As PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType
			Get
				Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField
			End Get
			Set
				Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField = value
			End Set
		End Property
		
		''' <summary>
		''' This Dlouhodobe member is stored apart from its Kratkodobe counterpart. The output may
		''' contain either, both or neither, depending only on which were assigned.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatne() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType
			Get
				Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField
			End Get
			Set
				Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujcka() As PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType
			Get
				Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField
			End Get
			Set
				Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujcka() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType
			Get
				Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField
			End Get
			Set
				Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField = value
			End Set
		End Property
		
		''' <summary>
		''' The Jine pair ends the Soucet-led run that began with
		''' PohledavkyPodmineneUzivaniMajetkuJineSoucet. The next element written, if set, is
		''' PohledavkyPodmineneDalsiSoucet.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneKratkodobeUzivaniMajetkuJine() As PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType
			Get
				Return Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField
			End Get
			Set
				Me.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDlouhodobeUzivaniMajetkuJine() As PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType
			Get
				Return Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField
			End Get
			Set
				Me.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField = value
			End Set
		End Property
		
		''' <summary>
		''' This member is not computed from the properties that follow it; whatever value is
		''' assigned is written.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDalsiSoucet() As PohledavkyPodmineneDalsiSoucetType
			Get
				Return Me.pohledavkyPodmineneDalsiSoucetField
			End Get
			Set
				Me.pohledavkyPodmineneDalsiSoucetField = value
			End Set
		End Property
		
		''' <summary>
		''' The Kratkodobe and Dlouhodobe SmlouvyProdejMajetekDlouhodoby members are independent.
		''' Setting one leaves the other Nothing, and that one is then omitted from output.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodoby() As PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType
			Get
				Return Me.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField
			End Get
			Set
				Me.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodoby() As PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType
			Get
				Return Me.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField
			End Get
			Set
				Me.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneKratkodobeSmlouvyJine() As PohledavkyPodmineneKratkodobeSmlouvyJineType
			Get
				Return Me.pohledavkyPodmineneKratkodobeSmlouvyJineField
			End Get
			Set
				Me.pohledavkyPodmineneKratkodobeSmlouvyJineField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDlouhodobeSmlouvyJine() As PohledavkyPodmineneDlouhodobeSmlouvyJineType
			Get
				Return Me.pohledavkyPodmineneDlouhodobeSmlouvyJineField
			End Get
			Set
				Me.pohledavkyPodmineneDlouhodobeSmlouvyJineField = value
			End Set
		End Property
		
		''' <summary>
		''' Despite the EU suffix, this member and PohledavkyDlouhodobeVztahProstredkyEU keep the
		''' StatementTypes:v1 override, unlike ZavazkyPodmineneKratkodobeEU and
		''' ZavazkyPodmineneDlouhodobeEU, which have none.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyKratkodobeVztahProstredkyEU() As PohledavkyKratkodobeVztahProstredkyEUType
			Get
				Return Me.pohledavkyKratkodobeVztahProstredkyEUField
			End Get
			Set
				Me.pohledavkyKratkodobeVztahProstredkyEUField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyDlouhodobeVztahProstredkyEU() As PohledavkyDlouhodobeVztahProstredkyEUType
			Get
				Return Me.pohledavkyDlouhodobeVztahProstredkyEUField
			End Get
			Set
				Me.pohledavkyDlouhodobeVztahProstredkyEUField = value
			End Set
		End Property
		
		''' <summary>
		''' The ZdrojeJine pair is written immediately after the VztahProstredkyEU pair and before
		''' the Uhrady pair when those members are set.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneKratkodobeZdrojeJine() As PohledavkyPodmineneKratkodobeZdrojeJineType
			Get
				Return Me.pohledavkyPodmineneKratkodobeZdrojeJineField
			End Get
			Set
				Me.pohledavkyPodmineneKratkodobeZdrojeJineField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDlouhodobeZdrojeJine() As PohledavkyPodmineneDlouhodobeZdrojeJineType
			Get
				Return Me.pohledavkyPodmineneDlouhodobeZdrojeJineField
			End Get
			Set
				Me.pohledavkyPodmineneDlouhodobeZdrojeJineField = value
			End Set
		End Property
		
		''' <summary>
		''' Declaration order, not the name prefix, sets the position: these Uhrady elements come
		''' after the ZdrojeJine pair and before the Rizeni pair.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property UhradyPohledavekPodmineneKratkodobe() As UhradyPohledavekPodmineneKratkodobeType
			Get
				Return Me.uhradyPohledavekPodmineneKratkodobeField
			End Get
			Set
				Me.uhradyPohledavekPodmineneKratkodobeField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property UhradyPohledavekPodmineneDlouhodobe() As UhradyPohledavekPodmineneDlouhodobeType
			Get
				Return Me.uhradyPohledavekPodmineneDlouhodobeField
			End Get
			Set
				Me.uhradyPohledavekPodmineneDlouhodobeField = value
			End Set
		End Property
		
		''' <summary>
		''' The Rizeni pair here and the ZavazkyPodminene...Rizeni pair further down are separate
		''' members with separate elements, and assigning one pair does not fill the other.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneKratkodobeRizeni() As PohledavkyPodmineneKratkodobeRizeniType
			Get
				Return Me.pohledavkyPodmineneKratkodobeRizeniField
			End Get
			Set
				Me.pohledavkyPodmineneKratkodobeRizeniField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PohledavkyPodmineneDlouhodobeRizeni() As PohledavkyPodmineneDlouhodobeRizeniType
			Get
				Return Me.pohledavkyPodmineneDlouhodobeRizeniField
			End Get
			Set
				Me.pohledavkyPodmineneDlouhodobeRizeniField = value
			End Set
		End Property
		
		''' <summary>
		''' The Aktiva pair is the last on the Pohledavky side. If set, its elements are followed
		''' directly by ZavazkyPodmineneKratkodobeMajetekCiziSoucet.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property AktivaPodminenaKratkodobaOstatni() As AktivaPodminenaKratkodobaOstatniType
			Get
				Return Me.aktivaPodminenaKratkodobaOstatniField
			End Get
			Set
				Me.aktivaPodminenaKratkodobaOstatniField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property AktivaPodminenaDlouhodobaOstatni() As AktivaPodminenaDlouhodobaOstatniType
			Get
				Return Me.aktivaPodminenaDlouhodobaOstatniField
			End Get
			Set
				Me.aktivaPodminenaDlouhodobaOstatniField = value
			End Set
		End Property
		
		''' <summary>
		''' This member is written as assigned, with no relation to the properties after it enforced
		''' here.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeMajetekCiziSoucet() As ZavazkyPodmineneKratkodobeMajetekCiziSoucetType
			Get
				Return Me.zavazkyPodmineneKratkodobeMajetekCiziSoucetField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeMajetekCiziSoucetField = value
			End Set
		End Property
		
		''' <summary>
		''' The Leasing pair opens the pairs under ZavazkyPodmineneKratkodobeMajetekCiziSoucet. Each
		''' member of the pair is stored and written on its own.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeLeasing() As ZavazkyPodmineneKratkodobeLeasingType
			Get
				Return Me.zavazkyPodmineneKratkodobeLeasingField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeLeasingField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeLeasing() As ZavazkyPodmineneDlouhodobeLeasingType
			Get
				Return Me.zavazkyPodmineneDlouhodobeLeasingField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeLeasingField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeMajetekCiziJine() As ZavazkyPodmineneKratkodobeMajetekCiziJineType
			Get
				Return Me.zavazkyPodmineneKratkodobeMajetekCiziJineField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeMajetekCiziJineField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeMajetekCiziJine() As ZavazkyPodmineneDlouhodobeMajetekCiziJineType
			Get
				Return Me.zavazkyPodmineneDlouhodobeMajetekCiziJineField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeMajetekCiziJineField = value
			End Set
		End Property
		
		''' <summary>
		''' The Vypujcka pair sits between the MajetekCiziJine and MajetekCiziPredpisyPravni pairs,
		''' and it keeps that position in the output whenever it is set.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeMajetekCiziVypujcka() As ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType
			Get
				Return Me.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeMajetekCiziVypujcka() As ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType
			Get
				Return Me.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField = value
			End Set
		End Property
		
		''' <summary>
		''' Worked example: if both this member and ZavazkyPodmineneKratkodobePredpisyPravni are
		''' set, two distinct elements are written, this one inside the MajetekCizi run and the
		''' other after the two EU members.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravni() As ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType
			Get
				Return Me.zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravni() As ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType
			Get
				Return Me.zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField = value
			End Set
		End Property
		
		''' <summary>
		''' This member is written as assigned, with no relation to the properties after it enforced
		''' here.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDalsiSoucet() As ZavazkyPodmineneDalsiSoucetType
			Get
				Return Me.zavazkyPodmineneDalsiSoucetField
			End Get
			Set
				Me.zavazkyPodmineneDalsiSoucetField = value
			End Set
		End Property
		
		''' <summary>
		''' Heads the pairs under ZavazkyPodmineneDalsiSoucet. It is written right after that Soucet
		''' element when both are present.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodoby() As ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType
			Get
				Return Me.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodoby() As ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType
			Get
				Return Me.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField = value
			End Set
		End Property
		
		''' <summary>
		''' The SmlouvyJine pair is followed by the two EU members, which switch to the class's own
		''' namespace.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeSmlouvyJine() As ZavazkyPodmineneKratkodobeSmlouvyJineType
			Get
				Return Me.zavazkyPodmineneKratkodobeSmlouvyJineField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeSmlouvyJineField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeSmlouvyJine() As ZavazkyPodmineneDlouhodobeSmlouvyJineType
			Get
				Return Me.zavazkyPodmineneDlouhodobeSmlouvyJineField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeSmlouvyJineField = value
			End Set
		End Property
		
		''' <summary>
		''' This property has no XmlElement attribute, so its element goes in the class's own
		''' namespace and not in StatementTypes:v1. Its element name, ZavazkyPodmineneKratkodobeEU,
		''' comes from the property and not from ZavazkyPodmineneKratkodobeZahraniciType.
		''' </summary>
		Public Property ZavazkyPodmineneKratkodobeEU() As ZavazkyPodmineneKratkodobeZahraniciType
			Get
				' Worked example: with this member and ZavazkyPodmineneKratkodobePredpisyPravni
				' both set, the first is written qualified with UcetniZaverkaPrilohaVyhlaska503:v1
				' and the second, next to it, with StatementTypes:v1.
				Return Me.zavazkyPodmineneKratkodobeEUField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeEUField = value
			End Set
		End Property
		
		''' <summary>
		''' This property pairs with ZavazkyPodmineneKratkodobeEU. It also lacks the attribute and
		''' also takes its element name from the property rather than from
		''' ZavazkyPodmineneDlouhodobeZahraniciType.
		''' </summary>
		Public Property ZavazkyPodmineneDlouhodobeEU() As ZavazkyPodmineneDlouhodobeZahraniciType
			Get
				' As with every member, Nothing here means the element is left out on writing, and
				' an absent element leaves this Nothing after reading.
				Return Me.zavazkyPodmineneDlouhodobeEUField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeEUField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobePredpisyPravni() As ZavazkyPodmineneKratkodobePredpisyPravniType
			Get
				Return Me.zavazkyPodmineneKratkodobePredpisyPravniField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobePredpisyPravniField = value
			End Set
		End Property
		
		''' <summary>
		''' Stored independently of ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravni; the two
		''' have different property names and therefore different element names.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobePredpisyPravni() As ZavazkyPodmineneDlouhodobePredpisyPravniType
			Get
				Return Me.zavazkyPodmineneDlouhodobePredpisyPravniField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobePredpisyPravniField = value
			End Set
		End Property
		
		''' <summary>
		''' The ZajisteniPoskytnuta pair is written between the PredpisyPravni pair and the Rizeni
		''' pair when set.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeZajisteniPoskytnuta() As ZavazkyPodmineneKratkodobeZajisteniPoskytnutaType
			Get
				Return Me.zavazkyPodmineneKratkodobeZajisteniPoskytnutaField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeZajisteniPoskytnutaField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeZajisteniPoskytnuta() As ZavazkyPodmineneDlouhodobeZajisteniPoskytnutaType
			Get
				Return Me.zavazkyPodmineneDlouhodobeZajisteniPoskytnutaField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeZajisteniPoskytnutaField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneKratkodobeRizeni() As ZavazkyPodmineneKratkodobeRizeniType
			Get
				Return Me.zavazkyPodmineneKratkodobeRizeniField
			End Get
			Set
				Me.zavazkyPodmineneKratkodobeRizeniField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property ZavazkyPodmineneDlouhodobeRizeni() As ZavazkyPodmineneDlouhodobeRizeniType
			Get
				Return Me.zavazkyPodmineneDlouhodobeRizeniField
			End Get
			Set
				Me.zavazkyPodmineneDlouhodobeRizeniField = value
			End Set
		End Property
		
		''' <summary>
		''' The Pasiva pair closes the Zavazky side; only the two Ucet members can be written after
		''' it.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PasivaPodminenaKratkodobaOstatni() As PasivaPodminenaKratkodobaOstatniType
			Get
				Return Me.pasivaPodminenaKratkodobaOstatniField
			End Get
			Set
				Me.pasivaPodminenaKratkodobaOstatniField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property PasivaPodminenaDlouhodobaOstatni() As PasivaPodminenaDlouhodobaOstatniType
			Get
				Return Me.pasivaPodminenaDlouhodobaOstatniField
			End Get
			Set
				Me.pasivaPodminenaDlouhodobaOstatniField = value
			End Set
		End Property
		
		''' <summary>
		''' This member is written as assigned; nothing here ties it to
		''' UcetVyrovnavaciUctyPodrozvahove or to any other member.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property UcetVyrovnavaciSoucet() As UcetVyrovnavaciSoucetType
			Get
				' Returns only what was stored. No value here is derived from the Pasiva or
				' Zavazky members before it.
				Return Me.ucetVyrovnavaciSoucetField
			End Get
			Set
				' Assigning Nothing removes this element from the output, while
				' UcetVyrovnavaciUctyPodrozvahove is still written if it holds a value.
				Me.ucetVyrovnavaciSoucetField = value
			End Set
		End Property
		
		''' <summary>
		''' This is the last member, so its element is always written after every other element of
		''' this class that is present.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
		Public Property UcetVyrovnavaciUctyPodrozvahove() As UcetVyrovnavaciUctyPodrozvahoveType
			Get
				' Returns the stored value unchanged, so callers must handle Nothing when the
				' input had no such element.
				Return Me.ucetVyrovnavaciUctyPodrozvahoveField
			End Get
			Set
				' Stores the value without checks; the attribute above places this element in
				' StatementTypes:v1, like most of the members before it.
				Me.ucetVyrovnavaciUctyPodrozvahoveField = value
			End Set
		End Property
	End Class
	
End Namespace
