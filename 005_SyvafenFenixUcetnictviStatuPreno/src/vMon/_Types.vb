' Defines plain data classes that the .NET XmlSerializer maps to and from XML elements, most in
' the UcetniZaverkaPriloha namespace and four members of CastLRadekType in the StatementTypes
' namespace. Every class keeps each value in a private field behind a get/set property with no
' checks or arithmetic, so any totals, yearly splits or balances in the amounts are exactly what
' the caller assigns. The row classes nest: a fund item holds an opening amount, a child object of
' additions, a child object of withdrawals and a closing amount. PolozkaFEFType wraps one of two
' such items in an Object property whose runtime type picks the element name. The serializer
' follows declaration order and the names and namespaces given in the attributes, so moving,
' renaming or retyping a member changes the XML that is written and what is accepted on read.
Namespace vMon

#Region "Příloha Cast L"
    ''' <summary>
    ''' XmlTypeAttribute places this type and, by default, all its child elements in the
    ''' UcetniZaverkaPriloha namespace. Serializable permits runtime (non-XML) serialization, which
    ''' also needs each field's type to be serializable. DebuggerStepThrough makes the debugger step
    ''' over these accessors. DesignerCategory("code") keeps the class from opening in a visual
    ''' designer. The class has no constructor, so XmlSerializer and callers get the implicit
    ''' parameterless one, and every field starts at its type's default value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastLRadekType

        ''' <summary>
        ''' Each private field is read and written only through the property of the matching name
        ''' below. XmlSerializer serializes the properties, not the fields, so a new field needs a
        ''' public property before it appears in the XML.
        ''' </summary>
        Private verejnaZakazkaCisloEvidencniVestnikField As VerejnaZakazkaCisloEvidencniVestnikType

        Private verejnaZakazkaCisloEvidencniProfilField As VerejnaZakazkaCisloEvidencniProfilType

        Private verejnaZakazkaCisloEvidencniEtrzisteField As VerejnaZakazkaCisloEvidencniEtrzisteType

        Private verejnaZakazkaNazevField As TextType

        Private projektDruhField As ProjektDruhType

        Private smlouvaDatumField As DatumType

        Private dodavatelNazevField As TextType

        Private dodavatelICField As SubjektICOType

        Private rokZahajeniField As RokType

        Private rokUkonceniField As RokType

        Private majetekPorizovanyOceneniSmlouvaField As FinancniCastkaType

        ''' <summary>
        ''' The four yearly expenditure fields run from RokMinus4 to RokMinus1, and the properties
        ''' keep that same order. Each year is set on its own; nothing here links one year to
        ''' another.
        ''' </summary>
        Private vydajePorizeniRokMinus4Field As FinancniCastkaType

        Private vydajePorizeniRokMinus3Field As FinancniCastkaType

        Private vydajePorizeniRokMinus2Field As FinancniCastkaType

        Private vydajePorizeniRokMinus1Field As FinancniCastkaType

        ''' <summary>
        ''' Stored as given. Nothing in this class adds up the yearly expenditure fields to fill it
        ''' or compares it with them. For example, with the four years set to 10, 20, 30 and 40,
        ''' this still holds whatever the caller assigned, not 100.
        ''' </summary>
        Private vydajePorizeniCelkemField As FinancniCastkaType

        ''' <summary>
        ''' A pair of RokType values kept apart from the monetary fields. Nothing checks that the
        ''' start year comes before the end year.
        ''' </summary>
        Private platbaDostupnostPocatekField As RokType

        Private platbaDostupnostKonecField As RokType

        ''' <summary>
        ''' For each year the plain amount and the PorizeniMajetku amount sit side by side. The
        ''' properties below follow the same interleaved order, and it is that order, not the field
        ''' order, that sets the element sequence in the output.
        ''' </summary>
        Private platbaDostupnostRokMinus4Field As FinancniCastkaType

        Private platbaDostupnostPorizeniMajetkuRokMinus4Field As FinancniCastkaType

        Private platbaDostupnostRokMinus3Field As FinancniCastkaType

        Private platbaDostupnostPorizeniMajetkuRokMinus3Field As FinancniCastkaType

        Private platbaDostupnostRokMinus2Field As FinancniCastkaType

        Private platbaDostupnostPorizeniMajetkuRokMinus2Field As FinancniCastkaType

        Private platbaDostupnostRokMinus1Field As FinancniCastkaType

        Private platbaDostupnostPorizeniMajetkuRokMinus1Field As FinancniCastkaType

        ''' <summary>
        ''' The only total in the PlatbaDostupnost group. Like the other totals, it is a plain
        ''' stored value that no code here computes.
        ''' </summary>
        Private platbaDostupnostPorizeniMajetkuCelkemField As FinancniCastkaType

        ''' <summary>
        ''' The PlatbyDalsi group repeats the RokMinus4 to RokMinus1 plus Celkem layout of the
        ''' expenditure group. It has its own fields, so its values are independent of the
        ''' expenditure amounts.
        ''' </summary>
        Private platbyDalsiRokMinus4Field As FinancniCastkaType

        Private platbyDalsiRokMinus3Field As FinancniCastkaType

        Private platbyDalsiRokMinus2Field As FinancniCastkaType

        Private platbyDalsiRokMinus1Field As FinancniCastkaType

        Private platbyDalsiCelkemField As FinancniCastkaType

        ''' <summary>
        ''' The Namespace argument writes this element in the StatementTypes namespace instead of
        ''' the class's own namespace. A reader that expects it elsewhere will not match it, and on
        ''' deserialization the property stays at its default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VerejnaZakazkaCisloEvidencniVestnik() As VerejnaZakazkaCisloEvidencniVestnikType
            Get
                ' Returns the field exactly as stored. No default is supplied, so code that reads
                ' an unset property gets the type's default value.
                Return Me.verejnaZakazkaCisloEvidencniVestnikField
            End Get
            Set(value As VerejnaZakazkaCisloEvidencniVestnikType)
                Me.verejnaZakazkaCisloEvidencniVestnikField = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same StatementTypes namespace override as the previous property. These
        ''' reference-number properties differ only in their type, which sets the content written
        ''' inside each element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VerejnaZakazkaCisloEvidencniProfil() As VerejnaZakazkaCisloEvidencniProfilType
            Get
                Return Me.verejnaZakazkaCisloEvidencniProfilField
            End Get
            Set(value As VerejnaZakazkaCisloEvidencniProfilType)
                Me.verejnaZakazkaCisloEvidencniProfilField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the third of the consecutive reference-number properties that carry the
        ''' StatementTypes namespace. Their element order here fixes the order in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VerejnaZakazkaCisloEvidencniEtrziste() As VerejnaZakazkaCisloEvidencniEtrzisteType
            Get
                Return Me.verejnaZakazkaCisloEvidencniEtrzisteField
            End Get
            Set(value As VerejnaZakazkaCisloEvidencniEtrzisteType)
                Me.verejnaZakazkaCisloEvidencniEtrzisteField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last property with the StatementTypes namespace override. All later
        ''' properties have no XmlElementAttribute, so their elements fall back to the
        ''' UcetniZaverkaPriloha namespace declared on the class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:cz:isvs:micr:schemas:StatementTypes:v1")> _
        Public Property VerejnaZakazkaNazev() As TextType
            Get
                Return Me.verejnaZakazkaNazevField
            End Get
            Set(value As TextType)
                Me.verejnaZakazkaNazevField = value
            End Set
        End Property

        ''' <summary>
        ''' From this property on, each element name is the property name and its namespace is the
        ''' class's namespace. Renaming a property therefore renames its XML element.
        ''' </summary>
        Public Property ProjektDruh() As ProjektDruhType
            Get
                Return Me.projektDruhField
            End Get
            Set(value As ProjektDruhType)
                Me.projektDruhField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a DatumType value as given. Any date format or range rule belongs to that type,
        ''' not to this class.
        ''' </summary>
        Public Property SmlouvaDatum() As DatumType
            Get
                Return Me.smlouvaDatumField
            End Get
            Set(value As DatumType)
                Me.smlouvaDatumField = value
            End Set
        End Property

        Public Property DodavatelNazev() As TextType
            Get
                Return Me.dodavatelNazevField
            End Get
            Set(value As TextType)
                Me.dodavatelNazevField = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the supplier identifier in its own type, apart from the supplier name above.
        ''' Nothing here checks that the two describe the same party.
        ''' </summary>
        Public Property DodavatelIC() As SubjektICOType
            Get
                Return Me.dodavatelICField
            End Get
            Set(value As SubjektICOType)
                Me.dodavatelICField = value
            End Set
        End Property

        ''' <summary>
        ''' This property and RokUkonceni are independent RokType values. No ordering between the
        ''' start year and the end year is enforced.
        ''' </summary>
        Public Property RokZahajeni() As RokType
            Get
                Return Me.rokZahajeniField
            End Get
            Set(value As RokType)
                Me.rokZahajeniField = value
            End Set
        End Property

        Public Property RokUkonceni() As RokType
            Get
                Return Me.rokUkonceniField
            End Get
            Set(value As RokType)
                Me.rokUkonceniField = value
            End Set
        End Property

        ''' <summary>
        ''' A single contract valuation amount. It is not tied in code to the expenditure or payment
        ''' series that follow.
        ''' </summary>
        Public Property MajetekPorizovanyOceneniSmlouva() As FinancniCastkaType
            Get
                Return Me.majetekPorizovanyOceneniSmlouvaField
            End Get
            Set(value As FinancniCastkaType)
                Me.majetekPorizovanyOceneniSmlouvaField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the first of the yearly expenditure properties. Its declaration position puts
        ''' its element right after MajetekPorizovanyOceneniSmlouva in the output.
        ''' </summary>
        Public Property VydajePorizeniRokMinus4() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus4Field
            End Get
            Set(value As FinancniCastkaType)
                Me.vydajePorizeniRokMinus4Field = value
            End Set
        End Property

        Public Property VydajePorizeniRokMinus3() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus3Field
            End Get
            Set(value As FinancniCastkaType)
                Me.vydajePorizeniRokMinus3Field = value
            End Set
        End Property

        Public Property VydajePorizeniRokMinus2() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus2Field
            End Get
            Set(value As FinancniCastkaType)
                Me.vydajePorizeniRokMinus2Field = value
            End Set
        End Property

        Public Property VydajePorizeniRokMinus1() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus1Field
            End Get
            Set(value As FinancniCastkaType)
                Me.vydajePorizeniRokMinus1Field = value
            End Set
        End Property

        ''' <summary>
        ''' This closes the expenditure group in the element order. Its value is whatever the caller
        ''' set, because nothing here derives it from RokMinus4 through RokMinus1.
        ''' </summary>
        Public Property VydajePorizeniCelkem() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniCelkemField
            End Get
            Set(value As FinancniCastkaType)
                Me.vydajePorizeniCelkemField = value
            End Set
        End Property

        ''' <summary>
        ''' This property and PlatbaDostupnostKonec bracket the PlatbaDostupnost amount series. Both
        ''' are stored as given, with no check against the yearly amounts.
        ''' </summary>
        Public Property PlatbaDostupnostPocatek() As RokType
            Get
                Return Me.platbaDostupnostPocatekField
            End Get
            Set(value As RokType)
                Me.platbaDostupnostPocatekField = value
            End Set
        End Property

        Public Property PlatbaDostupnostKonec() As RokType
            Get
                Return Me.platbaDostupnostKonecField
            End Get
            Set(value As RokType)
                Me.platbaDostupnostKonecField = value
            End Set
        End Property

        ''' <summary>
        ''' The yearly pairs start here. The plain amount comes first and the PorizeniMajetku amount
        ''' for the same year follows, repeating from RokMinus4 down to RokMinus1.
        ''' </summary>
        Public Property PlatbaDostupnostRokMinus4() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus4Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostRokMinus4Field = value
            End Set
        End Property

        ''' <summary>
        ''' This is the PorizeniMajetku counterpart of the amount above for the same year. Nothing
        ''' requires it to be smaller than or equal to the plain amount.
        ''' </summary>
        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus4() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus4Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostPorizeniMajetkuRokMinus4Field = value
            End Set
        End Property

        Public Property PlatbaDostupnostRokMinus3() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus3Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostRokMinus3Field = value
            End Set
        End Property

        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus3() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus3Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostPorizeniMajetkuRokMinus3Field = value
            End Set
        End Property

        Public Property PlatbaDostupnostRokMinus2() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus2Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostRokMinus2Field = value
            End Set
        End Property

        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus2() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus2Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostPorizeniMajetkuRokMinus2Field = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last plain yearly amount in the PlatbaDostupnost series. No total property
        ''' exists for this plain series in this class.
        ''' </summary>
        Public Property PlatbaDostupnostRokMinus1() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus1Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostRokMinus1Field = value
            End Set
        End Property

        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus1() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus1Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostPorizeniMajetkuRokMinus1Field = value
            End Set
        End Property

        ''' <summary>
        ''' Its position after all the yearly pairs fixes its place in the output. Its value is not
        ''' derived from the PorizeniMajetku yearly amounts.
        ''' </summary>
        Public Property PlatbaDostupnostPorizeniMajetkuCelkem() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuCelkemField
            End Get
            Set(value As FinancniCastkaType)
                Me.platbaDostupnostPorizeniMajetkuCelkemField = value
            End Set
        End Property

        ''' <summary>
        ''' This starts the PlatbyDalsi series, serialized after the whole PlatbaDostupnost block.
        ''' </summary>
        Public Property PlatbyDalsiRokMinus4() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus4Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbyDalsiRokMinus4Field = value
            End Set
        End Property

        Public Property PlatbyDalsiRokMinus3() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus3Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbyDalsiRokMinus3Field = value
            End Set
        End Property

        Public Property PlatbyDalsiRokMinus2() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus2Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbyDalsiRokMinus2Field = value
            End Set
        End Property

        Public Property PlatbyDalsiRokMinus1() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus1Field
            End Get
            Set(value As FinancniCastkaType)
                Me.platbyDalsiRokMinus1Field = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last property, so its element closes the row. Like the other totals, nothing
        ''' here computes it.
        ''' </summary>
        Public Property PlatbyDalsiCelkem() As FinancniCastkaType
            Get
                Return Me.platbyDalsiCelkemField
            End Get
            Set(value As FinancniCastkaType)
                Me.platbyDalsiCelkemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A row type in the same namespace with the same attribute set as CastLRadekType. It pairs two
    ''' parties, each given by an identifier and a name, with dates and amounts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastkKRadekType

        ''' <summary>
        ''' The creditor fields and the debtor fields are stored separately. Nothing checks that the
        ''' two parties differ or that each identifier matches its name.
        ''' </summary>
        Private veritelICField As SubjektICOType

        Private veritelNazevField As TextType

        Private dluznikICField As SubjektICOType

        Private dluznikNazevField As TextType

        ''' <summary>
        ''' Two independent dates. No order between the guarantee date and the performance date is
        ''' enforced.
        ''' </summary>
        Private garanceDatumField As DatumType

        Private pohledavkaZajistenaHodnotaNominalniField As FinancniCastkaType

        Private plneniDatumField As DatumType

        ''' <summary>
        ''' This single amount is kept next to a separate total field. Neither one is derived from
        ''' the other.
        ''' </summary>
        Private plneniHodnotaField As FinancniCastkaType

        Private plneniHodnotaCelkemField As FinancniCastkaType

        ''' <summary>
        ''' The field is typed NastrojDluhovyType, so the allowed values come from that type. This
        ''' class accepts whatever is assigned.
        ''' </summary>
        Private nastrojDluhovyField As NastrojDluhovyType

        ''' <summary>
        ''' Serialized first, because XmlSerializer writes these properties in declaration order.
        ''' </summary>
        Public Property VeritelIC() As SubjektICOType
            Get
                Return Me.veritelICField
            End Get
            Set(value As SubjektICOType)
                Me.veritelICField = value
            End Set
        End Property

        Public Property VeritelNazev() As TextType
            Get
                Return Me.veritelNazevField
            End Get
            Set(value As TextType)
                Me.veritelNazevField = value
            End Set
        End Property

        Public Property DluznikIC() As SubjektICOType
            Get
                Return Me.dluznikICField
            End Get
            Set(value As SubjektICOType)
                Me.dluznikICField = value
            End Set
        End Property

        Public Property DluznikNazev() As TextType
            Get
                Return Me.dluznikNazevField
            End Get
            Set(value As TextType)
                Me.dluznikNazevField = value
            End Set
        End Property

        Public Property GaranceDatum() As DatumType
            Get
                Return Me.garanceDatumField
            End Get
            Set(value As DatumType)
                Me.garanceDatumField = value
            End Set
        End Property

        ''' <summary>
        ''' This is a nominal amount held as given, with no link in code to the performance amounts.
        ''' </summary>
        Public Property PohledavkaZajistenaHodnotaNominalni() As FinancniCastkaType
            Get
                Return Me.pohledavkaZajistenaHodnotaNominalniField
            End Get
            Set(value As FinancniCastkaType)
                Me.pohledavkaZajistenaHodnotaNominalniField = value
            End Set
        End Property

        Public Property PlneniDatum() As DatumType
            Get
                Return Me.plneniDatumField
            End Get
            Set(value As DatumType)
                Me.plneniDatumField = value
            End Set
        End Property

        Public Property PlneniHodnota() As FinancniCastkaType
            Get
                Return Me.plneniHodnotaField
            End Get
            Set(value As FinancniCastkaType)
                Me.plneniHodnotaField = value
            End Set
        End Property

        ''' <summary>
        ''' This is a stored total, set apart from PlneniHodnota. It is not computed in the class.
        ''' </summary>
        Public Property PlneniHodnotaCelkem() As FinancniCastkaType
            Get
                Return Me.plneniHodnotaCelkemField
            End Get
            Set(value As FinancniCastkaType)
                Me.plneniHodnotaCelkemField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last element of the row. Its content is written in the form
        ''' NastrojDluhovyType defines.
        ''' </summary>
        Public Property NastrojDluhovy() As NastrojDluhovyType
            Get
                Return Me.nastrojDluhovyField
            End Get
            Set(value As NastrojDluhovyType)
                Me.nastrojDluhovyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A three-amount item class in the same namespace. It has no behaviour beyond storing the
    ''' values for XmlSerializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastJPolozkaType

        ''' <summary>
        ''' The first field is kept apart from the two more specific fields that follow. Nothing
        ''' here checks that the specific amounts add up to it.
        ''' </summary>
        Private vynosyPreceneniHodnotaRealnaField As FinancniCastkaType

        Private vynosyPreceneniHodnotaRealnaMajetekProdej64Field As FinancniCastkaType

        Private vynosyPreceneniHodnotaRealnaOstatniField As FinancniCastkaType

        ''' <summary>
        ''' This property comes first in the output, before the MajetekProdej64 and Ostatni
        ''' breakdown elements.
        ''' </summary>
        Public Property VynosyPreceneniHodnotaRealna() As FinancniCastkaType
            Get
                Return Me.vynosyPreceneniHodnotaRealnaField
            End Get
            Set(value As FinancniCastkaType)
                Me.vynosyPreceneniHodnotaRealnaField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name is taken directly from the property name, including its digits, so
        ''' renaming the property breaks matching on read.
        ''' </summary>
        Public Property VynosyPreceneniHodnotaRealnaMajetekProdej64() As FinancniCastkaType
            Get
                Return Me.vynosyPreceneniHodnotaRealnaMajetekProdej64Field
            End Get
            Set(value As FinancniCastkaType)
                Me.vynosyPreceneniHodnotaRealnaMajetekProdej64Field = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last element of the item. It is stored independently of the other two
        ''' amounts.
        ''' </summary>
        Public Property VynosyPreceneniHodnotaRealnaOstatni() As FinancniCastkaType
            Get
                Return Me.vynosyPreceneniHodnotaRealnaOstatniField
            End Get
            Set(value As FinancniCastkaType)
                Me.vynosyPreceneniHodnotaRealnaOstatniField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This class has the same layout as CastJPolozkaType but holds Naklady amounts instead of
    ''' Vynosy amounts. The two classes share no base type, so a change to one does not carry over
    ''' to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class CastIPolozkaType

        ''' <summary>
        ''' As in CastJPolozkaType, the broad amount and its two narrower amounts are three separate
        ''' fields, with no arithmetic between them.
        ''' </summary>
        Private nakladyPreceneniHodnotaRealnaField As FinancniCastkaType

        Private nakladyPreceneniHodnotaRealnaMajetekProdej64Field As FinancniCastkaType

        Private nakladyPreceneniHodnotaRealnaOstatniField As FinancniCastkaType

        ''' <summary>
        ''' This element is serialized first. An element name that does not match this property will
        ''' not bind to it during deserialization.
        ''' </summary>
        Public Property NakladyPreceneniHodnotaRealna() As FinancniCastkaType
            Get
                Return Me.nakladyPreceneniHodnotaRealnaField
            End Get
            Set(value As FinancniCastkaType)
                Me.nakladyPreceneniHodnotaRealnaField = value
            End Set
        End Property

        ''' <summary>
        ''' The name of this property is also its XML element name. It must match the incoming
        ''' element exactly, digits included.
        ''' </summary>
        Public Property NakladyPreceneniHodnotaRealnaMajetekProdej64() As FinancniCastkaType
            Get
                Return Me.nakladyPreceneniHodnotaRealnaMajetekProdej64Field
            End Get
            Set(value As FinancniCastkaType)
                Me.nakladyPreceneniHodnotaRealnaMajetekProdej64Field = value
            End Set
        End Property

        ''' <summary>
        ''' This is the final element of the item and is stored as given.
        ''' </summary>
        Public Property NakladyPreceneniHodnotaRealnaOstatni() As FinancniCastkaType
            Get
                Return Me.nakladyPreceneniHodnotaRealnaOstatniField
            End Get
            Set(value As FinancniCastkaType)
                Me.nakladyPreceneniHodnotaRealnaOstatniField = value
            End Set
        End Property
    End Class
#End Region

#Region "Příloha"

#Region "Příloha Cast F"
    '################ Příloha Cast F ###########################
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFGType

        ''' <summary>
        ''' The fund item holds an opening amount, an additions object, a withdrawals object and a
        ''' closing amount. No code here works out the closing amount from the others, so any
        ''' balance between the four is the caller's job.
        ''' </summary>
        Private fondStavPocatecniField As FinancniCastkaType

        ''' <summary>
        ''' The field type is a nested anonymous type, so the additions serialize as child elements
        ''' inside a FondTvorba element, not as flat amounts on this item.
        ''' </summary>
        Private fondTvorbaField As PolozkaFGTypeFondTvorba

        Private fondCerpaniField As PolozkaFGTypeFondCerpani

        ''' <summary>
        ''' Stored directly. Changing FondTvorba or FondCerpani does not update this value.
        ''' </summary>
        Private fondStavKonecnyField As FinancniCastkaType

        ''' <summary>
        ''' This is the first element of the item. The serialized order is the opening amount, then
        ''' the additions, then the withdrawals, then the closing amount.
        ''' </summary>
        Public Property FondStavPocatecni() As FinancniCastkaType
            Get
                Return Me.fondStavPocatecniField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondStavPocatecniField = value
            End Set
        End Property

        ''' <summary>
        ''' If PolozkaFGTypeFondTvorba is left as Nothing, XmlSerializer leaves out the whole
        ''' FondTvorba element along with all its child amounts.
        ''' </summary>
        Public Property FondTvorba() As PolozkaFGTypeFondTvorba
            Get
                Return Me.fondTvorbaField
            End Get
            Set(value As PolozkaFGTypeFondTvorba)
                Me.fondTvorbaField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the withdrawals object. In this item that object carries only a sum, unlike the
        ''' richer withdrawals types used by the EF items.
        ''' </summary>
        Public Property FondCerpani() As PolozkaFGTypeFondCerpani
            Get
                Return Me.fondCerpaniField
            End Get
            Set(value As PolozkaFGTypeFondCerpani)
                Me.fondCerpaniField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last element of the item. It is read back as written, with no check against
        ''' the opening amount, the additions or the withdrawals.
        ''' </summary>
        Public Property FondStavKonecny() As FinancniCastkaType
            Get
                Return Me.fondStavKonecnyField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondStavKonecnyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AnonymousType:=True maps this class to an inline type inside its parent element rather than
    ''' to a named schema type. It is therefore used only through PolozkaFGType.FondTvorba.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFGTypeFondTvorba

        ''' <summary>
        ''' The sum and the itemized additions are separate fields. Nothing adds up the items into
        ''' the sum.
        ''' </summary>
        Private fondTvorbaSoucetField As FinancniCastkaType

        Private hospodareniPrebytekLetaMinulaField As FinancniCastkaType

        Private prijmyRokBeznyVyuzitiBudouciField As FinancniCastkaType

        Private rozpocetPrevodyUcelovePenezniFondyField As FinancniCastkaType

        Private ostatniField As FinancniCastkaType

        ''' <summary>
        ''' This sum serializes before the individual addition amounts. For example, items of 5, 7,
        ''' 0 and 3 still leave whatever sum the caller assigned here.
        ''' </summary>
        Public Property FondTvorbaSoucet() As FinancniCastkaType
            Get
                Return Me.fondTvorbaSoucetField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondTvorbaSoucetField = value
            End Set
        End Property

        Public Property HospodareniPrebytekLetaMinula() As FinancniCastkaType
            Get
                Return Me.hospodareniPrebytekLetaMinulaField
            End Get
            Set(value As FinancniCastkaType)
                Me.hospodareniPrebytekLetaMinulaField = value
            End Set
        End Property

        Public Property PrijmyRokBeznyVyuzitiBudouci() As FinancniCastkaType
            Get
                Return Me.prijmyRokBeznyVyuzitiBudouciField
            End Get
            Set(value As FinancniCastkaType)
                Me.prijmyRokBeznyVyuzitiBudouciField = value
            End Set
        End Property

        Public Property RozpocetPrevodyUcelovePenezniFondy() As FinancniCastkaType
            Get
                Return Me.rozpocetPrevodyUcelovePenezniFondyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetPrevodyUcelovePenezniFondyField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the catch-all additions amount and the last child element. It is stored
        ''' independently like the rest.
        ''' </summary>
        Public Property Ostatni() As FinancniCastkaType
            Get
                Return Me.ostatniField
            End Get
            Set(value As FinancniCastkaType)
                Me.ostatniField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An anonymous withdrawals type for PolozkaFGType that holds a single amount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFGTypeFondCerpani

        Private fondCerpaniSoucetField As FinancniCastkaType

        ''' <summary>
        ''' This is the only member, so the FondCerpani element contains at most this one child
        ''' element.
        ''' </summary>
        Public Property FondCerpaniSoucet() As FinancniCastkaType
            Get
                Return Me.fondCerpaniSoucetField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondCerpaniSoucetField = value
            End Set
        End Property
    End Class
#End Region

#Region "Příloha Cast EF"
    '################ Příloha Cast EF ###########################
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFEFType

        ''' <summary>
        ''' Holds whichever item object was assigned, typed only as Object. The setter accepts any
        ''' value, and the type is only resolved when the object is serialized.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' These two attributes form a choice. XmlSerializer writes a polozkaFE element when Item
        ''' is a PolozkaFEFTypePolozkaFE and a polozkaFF element when it is a
        ''' PolozkaFEFTypePolozkaFF. On read, the element name decides which class is created. For
        ''' example, setting Item to a new PolozkaFEFTypePolozkaFF writes a polozkaFF element. Any
        ''' other runtime type makes Serialize throw an InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("polozkaFE", GetType(PolozkaFEFTypePolozkaFE)), _
         System.Xml.Serialization.XmlElementAttribute("polozkaFF", GetType(PolozkaFEFTypePolozkaFF))> _
        Public Property Item() As Object
            Get
                ' Callers get back an Object and must test or cast it to one of the two item
                ' classes before they can reach the amounts.
                Return Me.itemField
            End Get
            Set(value As Object)
                ' Assigning Nothing is allowed, and then neither the polozkaFE element nor the
                ' polozkaFF element is written.
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the FE variant of the fund item. It has the same four-part layout as PolozkaFGType
    ''' but uses its own additions and withdrawals types, which carry more detailed amounts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFEFTypePolozkaFE

        Private fondStavPocatecniField As FinancniCastkaType

        ''' <summary>
        ''' Typed to the FE-specific additions class. An FG or FF additions object cannot be
        ''' assigned here.
        ''' </summary>
        Private fondTvorbaField As PolozkaFEFTypePolozkaFEFondTvorba

        Private fondCerpaniField As PolozkaFEFTypePolozkaFEFondCerpani

        Private fondStavKonecnyField As FinancniCastkaType

        ''' <summary>
        ''' The opening amount comes first in the polozkaFE element. The opening, additions,
        ''' withdrawals and closing order matches the FG item.
        ''' </summary>
        Public Property FondStavPocatecni() As FinancniCastkaType
            Get
                Return Me.fondStavPocatecniField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondStavPocatecniField = value
            End Set
        End Property

        Public Property FondTvorba() As PolozkaFEFTypePolozkaFEFondTvorba
            Get
                Return Me.fondTvorbaField
            End Get
            Set(value As PolozkaFEFTypePolozkaFEFondTvorba)
                Me.fondTvorbaField = value
            End Set
        End Property

        Public Property FondCerpani() As PolozkaFEFTypePolozkaFEFondCerpani
            Get
                Return Me.fondCerpaniField
            End Get
            Set(value As PolozkaFEFTypePolozkaFEFondCerpani)
                Me.fondCerpaniField = value
            End Set
        End Property

        Public Property FondStavKonecny() As FinancniCastkaType
            Get
                Return Me.fondStavKonecnyField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondStavKonecnyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the inline additions type used only under PolozkaFEFTypePolozkaFE.FondTvorba. It
    ''' holds a sum followed by seven specific additions and a catch-all amount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFEFTypePolozkaFEFondTvorba

        ''' <summary>
        ''' Kept separately from the itemized additions below. Nothing in the class adds them up
        ''' into this field.
        ''' </summary>
        Private fondTvorbaSoucetField As FinancniCastkaType

        Private vysledekHospodarskyZlepsenyField As FinancniCastkaType

        Private odpisDlouhodobyMajetekField As FinancniCastkaType

        Private vynosyProdejDlouhodobyMajetekField As FinancniCastkaType

        Private daryPenezniField As FinancniCastkaType

        Private vynosSbirkyVerejneZhodnoceniDlouhodobehoMajetkuField As FinancniCastkaType

        Private vynosProdejNemovitostiZhodnoceniDlouhodobehoMajetkuField As FinancniCastkaType

        Private prostredkyZahranicniUceloveZhodnoceniMajetekDlouhodobyField As FinancniCastkaType

        Private ostatniField As FinancniCastkaType

        ''' <summary>
        ''' This sum is serialized before every itemized addition. A reader that expects the same
        ''' order depends on this declaration position.
        ''' </summary>
        Public Property FondTvorbaSoucet() As FinancniCastkaType
            Get
                Return Me.fondTvorbaSoucetField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondTvorbaSoucetField = value
            End Set
        End Property

        Public Property VysledekHospodarskyZlepseny() As FinancniCastkaType
            Get
                Return Me.vysledekHospodarskyZlepsenyField
            End Get
            Set(value As FinancniCastkaType)
                Me.vysledekHospodarskyZlepsenyField = value
            End Set
        End Property

        Public Property OdpisDlouhodobyMajetek() As FinancniCastkaType
            Get
                Return Me.odpisDlouhodobyMajetekField
            End Get
            Set(value As FinancniCastkaType)
                Me.odpisDlouhodobyMajetekField = value
            End Set
        End Property

        Public Property VynosyProdejDlouhodobyMajetek() As FinancniCastkaType
            Get
                Return Me.vynosyProdejDlouhodobyMajetekField
            End Get
            Set(value As FinancniCastkaType)
                Me.vynosyProdejDlouhodobyMajetekField = value
            End Set
        End Property

        ''' <summary>
        ''' Stored like the others. Nothing here enforces a sign or a range on the amount.
        ''' </summary>
        Public Property DaryPenezni() As FinancniCastkaType
            Get
                Return Me.daryPenezniField
            End Get
            Set(value As FinancniCastkaType)
                Me.daryPenezniField = value
            End Set
        End Property

        Public Property VynosSbirkyVerejneZhodnoceniDlouhodobehoMajetku() As FinancniCastkaType
            Get
                Return Me.vynosSbirkyVerejneZhodnoceniDlouhodobehoMajetkuField
            End Get
            Set(value As FinancniCastkaType)
                Me.vynosSbirkyVerejneZhodnoceniDlouhodobehoMajetkuField = value
            End Set
        End Property

        Public Property VynosProdejNemovitostiZhodnoceniDlouhodobehoMajetku() As FinancniCastkaType
            Get
                Return Me.vynosProdejNemovitostiZhodnoceniDlouhodobehoMajetkuField
            End Get
            Set(value As FinancniCastkaType)
                Me.vynosProdejNemovitostiZhodnoceniDlouhodobehoMajetkuField = value
            End Set
        End Property

        Public Property ProstredkyZahranicniUceloveZhodnoceniMajetekDlouhodoby() As FinancniCastkaType
            Get
                Return Me.prostredkyZahranicniUceloveZhodnoceniMajetekDlouhodobyField
            End Get
            Set(value As FinancniCastkaType)
                Me.prostredkyZahranicniUceloveZhodnoceniMajetekDlouhodobyField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the catch-all additions amount and the last child element, stored independently.
        ''' </summary>
        Public Property Ostatni() As FinancniCastkaType
            Get
                Return Me.ostatniField
            End Get
            Set(value As FinancniCastkaType)
                Me.ostatniField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the inline withdrawals type under PolozkaFEFTypePolozkaFE.FondCerpani. Besides the
    ''' sum, it holds separate amounts for long-term assets, short-term assets and loan repayment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFEFTypePolozkaFEFondCerpani

        ''' <summary>
        ''' This is the sum of the withdrawals, not derived from the four amounts that follow. For
        ''' example, withdrawals of 10, 5, 2 and 3 leave this field at whatever the caller set.
        ''' </summary>
        Private fondCerpaniSoucetField As FinancniCastkaType

        Private majetekDlouhodobyPorizeniField As FinancniCastkaType

        Private majetekDlouhodobyOpravaUdrzbaField As FinancniCastkaType

        Private majetekKratkodobyPorizeniField As FinancniCastkaType

        Private uveryPrijateUhradaField As FinancniCastkaType

        ''' <summary>
        ''' Serialized first inside FondCerpani, ahead of the itemized withdrawals.
        ''' </summary>
        Public Property FondCerpaniSoucet() As FinancniCastkaType
            Get
                Return Me.fondCerpaniSoucetField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondCerpaniSoucetField = value
            End Set
        End Property

        Public Property MajetekDlouhodobyPorizeni() As FinancniCastkaType
            Get
                Return Me.majetekDlouhodobyPorizeniField
            End Get
            Set(value As FinancniCastkaType)
                Me.majetekDlouhodobyPorizeniField = value
            End Set
        End Property

        Public Property MajetekDlouhodobyOpravaUdrzba() As FinancniCastkaType
            Get
                Return Me.majetekDlouhodobyOpravaUdrzbaField
            End Get
            Set(value As FinancniCastkaType)
                Me.majetekDlouhodobyOpravaUdrzbaField = value
            End Set
        End Property

        Public Property MajetekKratkodobyPorizeni() As FinancniCastkaType
            Get
                Return Me.majetekKratkodobyPorizeniField
            End Get
            Set(value As FinancniCastkaType)
                Me.majetekKratkodobyPorizeniField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the last withdrawals element and holds the amount exactly as assigned.
        ''' </summary>
        Public Property UveryPrijateUhrada() As FinancniCastkaType
            Get
                Return Me.uveryPrijateUhradaField
            End Get
            Set(value As FinancniCastkaType)
                Me.uveryPrijateUhradaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the FF variant chosen by PolozkaFEFType.Item when the polozkaFF element is used. It
    ''' has the same four-part layout, with FF-specific additions and withdrawals types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")> _
    Public Class PolozkaFEFTypePolozkaFF

        Private fondStavPocatecniField As FinancniCastkaType

        ''' <summary>
        ''' Typed to the FF-specific additions class, so FE or FG additions objects cannot be
        ''' assigned to it.
        ''' </summary>
        Private fondTvorbaField As PolozkaFEFTypePolozkaFFFondTvorba

        ''' <summary>
        ''' Typed to the FF-specific withdrawals class. The amounts it can hold are set by that
        ''' class.
        ''' </summary>
        Private fondCerpaniField As PolozkaFEFTypePolozkaFFFondCerpani

        Private fondStavKonecnyField As FinancniCastkaType

        Public Property FondStavPocatecni() As FinancniCastkaType
            Get
                Return Me.fondStavPocatecniField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondStavPocatecniField = value
            End Set
        End Property

        Public Property FondTvorba() As PolozkaFEFTypePolozkaFFFondTvorba
            Get
                Return Me.fondTvorbaField
            End Get
            Set(value As PolozkaFEFTypePolozkaFFFondTvorba)
                Me.fondTvorbaField = value
            End Set
        End Property

        Public Property FondCerpani() As PolozkaFEFTypePolozkaFFFondCerpani
            Get
                Return Me.fondCerpaniField
            End Get
            Set(value As PolozkaFEFTypePolozkaFFFondCerpani)
                Me.fondCerpaniField = value
            End Set
        End Property

        ''' <summary>
        ''' This is the closing amount of the FF item, serialized last. It is not computed from the
        ''' opening amount, the additions or the withdrawals.
        ''' </summary>
        Public Property FondStavKonecny() As FinancniCastkaType
            Get
                Return Me.fondStavKonecnyField
            End Get
            Set(value As FinancniCastkaType)
                Me.fondStavKonecnyField = value
            End Set
        End Property
    End Class
#End Region

#End Region

End Namespace
