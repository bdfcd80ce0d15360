Namespace Inbox
	
	''' <summary>
	''' One item of a reservation change. XmlSerializer writes the seventeen elements in declaration
	''' order, so reordering these properties changes the XML output. No property has a namespace
	''' argument, so every element is in the Risre namespace. Element names come from the property
	''' names, not the field names, so renaming a property renames its element. No member has a
	''' Specified companion, so whether an element is written depends only on the member's value.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
	Public Class RezervaceZmenaPolozkaType
		
		''' <summary>
		''' Private backing fields are ignored by XmlSerializer, which reads and writes only through
		''' the public properties, so field order and field names have no effect on the XML.
		''' </summary>
		Private cisloField As RezervacePolozkaCisloType
		
		''' <summary>
		''' Shares PriznakType with three flags in RezervaceZmenaType; in the output, only the
		''' element name taken from each property tells these flags apart.
		''' </summary>
		Private polozkaUzavreniPriznakField As PriznakType
		
		Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceZmenaType
		
		''' <summary>
		''' No constructor assigns any field, so every member of a new instance holds its type's
		''' default value until a caller sets it.
		''' </summary>
		Private splatnostDatumField As SplatnostDatumType
		
		Private castkaField As CastkaType
		
		Private textField As RezervacePolozkaTextType
		
		Private mistoFinancniField As MistoFinancniType
		
		Private zdrojField As ZdrojType
		
		Private paragrafField As ParagrafType
		
		Private polozkaRozpoctovaField As PolozkaRozpoctovaType
		
		Private edsSmvsAkceField As EdsSmvsAkceType
		
		Private edsSmvsDokladCisloField As EdsSmvsDokladCisloType
		
		Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
		
		Private ucelField As UcelType
		
		Private jednotkaZaznamovaField As JednotkaZaznamovaType
		
		Private jednotkaUzemniField As JednotkaUzemniType
		
		Private znakUcelovyField As _ZnakUcelovyType

        ''' <summary>
        ''' RezervacePolozkaCisloType is one of the types PocetType lists with XmlInclude. The same
        ''' type is used for PolozkaCislo inside ReferenceRezervaceViceleta. The two numbers are
        ''' separate elements and are not compared with each other here.
        ''' </summary>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                ' Returns the stored value as it is; nothing here computes a default or checks the
                ' value.
                Return Me.cisloField
            End Get
            Set
                ' Stores the value without validation, so a value that breaks the schema is
                ' accepted here and only shows up in the written XML.
                Me.cisloField = value
            End Set
        End Property

        Public Property PolozkaUzavreniPriznak() As PriznakType
            Get
                Return Me.polozkaUzavreniPriznakField
            End Get
            Set
                ' Nothing here compares this flag with the header's RezervaceUzavreniPriznak, so
                ' an item and its parent change can hold different flag values.
                Me.polozkaUzavreniPriznakField = value
            End Set
        End Property

        ''' <summary>
        ''' A nested element with its own Cislo and PolozkaCislo children. Leaving it null omits the
        ''' whole element.
        ''' </summary>
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceZmenaType
            Get
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                ' Replacing this value replaces the whole nested element, including both of its
                ' children, in the next serialization.
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property

        ''' <summary>
        ''' SplatnostDatum is the fourth element of the item. Because the element order is fixed, it
        ''' always comes before Castka and after ReferenceRezervaceViceleta.
        ''' </summary>
        Public Property SplatnostDatum() As SplatnostDatumType
            Get
                Return Me.splatnostDatumField
            End Get
            Set
                Me.splatnostDatumField = value
            End Set
        End Property

        Public Property Castka() As CastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property

        ''' <summary>
        ''' Without an XmlTextAttribute, a property named Text is written as an ordinary child
        ''' element called Text. It is not written as the character content of the item element.
        ''' </summary>
        Public Property Text() As RezervacePolozkaTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property

        ''' <summary>
        ''' MistoFinancni, Zdroj, Paragraf and PolozkaRozpoctova are written one after another in
        ''' this order. Inserting a property among them shifts every later element of the item.
        ''' </summary>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property

        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property

        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property

        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property

        ''' <summary>
        ''' EdsSmvsAkce and EdsSmvsDokladCislo are independent, and the class does not require both
        ''' to be set together. Either one can appear in the XML without the other.
        ''' </summary>
        Public Property EdsSmvsAkce() As EdsSmvsAkceType
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property

        Public Property EdsSmvsDokladCislo() As EdsSmvsDokladCisloType
            Get
                Return Me.edsSmvsDokladCisloField
            End Get
            Set
                Me.edsSmvsDokladCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' StrukturaPrijmovaVydajova is the thirteenth element, so it comes before Ucel and after
        ''' the two EdsSmvs elements.
        ''' </summary>
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property

        ''' <summary>
        ''' Ucel and ZnakUcelovy are separate elements at positions fourteen and seventeen. Nothing
        ''' in this class keeps their values consistent with each other.
        ''' </summary>
        Public Property Ucel() As UcelType
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property

        ''' <summary>
        ''' JednotkaZaznamova and JednotkaUzemni are adjacent and are written in that order, just
        ''' before ZnakUcelovy closes the item.
        ''' </summary>
        Public Property JednotkaZaznamova() As JednotkaZaznamovaType
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property

        Public Property JednotkaUzemni() As JednotkaUzemniType
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property

        ''' <summary>
        ''' The leading underscore belongs to the type name only. The element is still written as
        ''' ZnakUcelovy, taken from the property name.
        ''' </summary>
        Public Property ZnakUcelovy() As _ZnakUcelovyType
            Get
                ' Returns the stored reference directly; the getter does not create an instance
                ' when the value is unset.
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Change request for one reservation. The header fields come first, in declaration order, and
    ''' the items follow at the end as repeated Polozka elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceZmenaType

        ''' <summary>
        ''' RezervaceCislo comes first in the change header. The 1 in the type name does not reach
        ''' the XML, because the element name is taken from the property.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type

        Private rezervaceUzavreniPriznakField As PriznakType

        ''' <summary>
        ''' DokladPuvodniCislo is written third, between RezervaceUzavreniPriznak and Poznamka. Its
        ''' value is stored without any lookup or check.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCisloType

        Private poznamkaField As PoznamkaType

        ''' <summary>
        ''' As with ZnakUcelovy, the underscore-prefixed type still produces an element named Popis.
        ''' </summary>
        Private popisField As _PopisType

        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencniType

        ''' <summary>
        ''' KontrolaRidiciPriznak and RezervaceInkasniPriznak are both PriznakType. Swapping their
        ''' property order would swap their positions in the output even though their types match.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType

        Private rezervaceInkasniPriznakField As PriznakType

        ''' <summary>
        ''' The account number and the bank code are stored separately. Nothing here checks that
        ''' they are set together, or that RezervaceInkasniPriznak agrees with them.
        ''' </summary>
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType

        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType

        ''' <summary>
        ''' SymbolVariabilni and SymbolSpecificky are the last two header elements and are written
        ''' directly before any Polozka items.
        ''' </summary>
        Private symbolVariabilniField As SymbolVariabilniType

        Private symbolSpecifickyField As SymbolSpecifickyType

        ''' <summary>
        ''' The array is declared last, so every Polozka element follows all twelve header elements.
        ''' Moving this property earlier would move the items into the middle of the header.
        ''' </summary>
        Private polozkaField() As RezervaceZmenaPolozkaType

        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property

        Public Property RezervaceUzavreniPriznak() As PriznakType
            Get
                Return Me.rezervaceUzavreniPriznakField
            End Get
            Set
                Me.rezervaceUzavreniPriznakField = value
            End Set
        End Property

        Public Property DokladPuvodniCislo() As DokladPuvodniCisloType
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
            End Set
        End Property

        Public Property Poznamka() As PoznamkaType
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property

        Public Property Popis() As _PopisType
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property

        Public Property ZakazkaVerejnaCisloEvidencni() As ZakazkaVerejnaCisloEvidencniType
            Get
                Return Me.zakazkaVerejnaCisloEvidencniField
            End Get
            Set
                Me.zakazkaVerejnaCisloEvidencniField = value
            End Set
        End Property

        Public Property KontrolaRidiciPriznak() As PriznakType
            Get
                Return Me.kontrolaRidiciPriznakField
            End Get
            Set
                Me.kontrolaRidiciPriznakField = value
            End Set
        End Property

        Public Property RezervaceInkasniPriznak() As PriznakType
            Get
                Return Me.rezervaceInkasniPriznakField
            End Get
            Set
                Me.rezervaceInkasniPriznakField = value
            End Set
        End Property

        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCisloType
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property

        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKodType
            Get
                Return Me.organizaceInkasujiciUcetBankaKodField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankaKodField = value
            End Set
        End Property

        Public Property SymbolVariabilni() As SymbolVariabilniType
            Get
                Return Me.symbolVariabilniField
            End Get
            Set
                Me.symbolVariabilniField = value
            End Set
        End Property

        Public Property SymbolSpecificky() As SymbolSpecifickyType
            Get
                Return Me.symbolSpecifickyField
            End Get
            Set
                Me.symbolSpecifickyField = value
            End Set
        End Property

        ''' <summary>
        ''' Items appear as sibling Polozka elements with no wrapper. Unlike in
        ''' ZpracovaniHlaseniType, this array is not initialized, so a new instance has null here
        ''' and writes no items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>
        Public Property Polozka() As RezervaceZmenaPolozkaType()
            Get
                ' Returns the array itself, not a copy. Assigning to an element of the returned
                ' array therefore changes this instance's items directly.
                Return Me.polozkaField
            End Get
            Set
                ' Arrays have a fixed size, so adding or removing an item means building a new
                ' array and assigning it here. The caller's array is kept by reference, so later
                ' edits to it appear in the output.
                Me.polozkaField = value
            End Set
        End Property
    End Class

End Namespace
