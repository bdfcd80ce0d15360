''' <summary>
''' Holds one record as a flat set of string values and exposes each value through a public property
''' that XmlSerializer writes and reads as an XML attribute of a single element, with the property
''' name used as the attribute name. The private fields start with defaults ("", "0", "P", "cz"), so
''' a new instance already produces a value for every attribute that has no Specified companion.
''' Properties paired with a Boolean XxxSpecified property follow the XmlSerializer convention: the
''' attribute is written only when the flag is True, and reading XML sets the flag to True when the
''' attribute is present. The ComClass and Serializable attributes let COM clients use the same
''' object and let runtime serialization store its fields.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.42")> _
<System.Diagnostics.DebuggerStepThrough()> _
<System.ComponentModel.DesignerCategory("code")> _
<ComClass(SectionUL.ClassId, SectionUL.InterfaceId, SectionUL.EventsId)> _
Public Class SectionUL

    ''' <summary>
    ''' These are the COM identities passed to ComClass for the class, its interface and its events.
    ''' COM clients registered against these GUIDs can no longer find the class if any of them
    ''' changes, so they must stay fixed and distinct from one another.
    ''' </summary>
    Public Const ClassId As String = "F58C8BF6-427D-44c8-89AC-1A9B50112810"
    Public Const InterfaceId As String = "ED2CF9D3-3E85-411f-98E3-D764B0A8A5F1"
    Public Const EventsId As String = "A2CE7DC3-83CB-4c73-823F-6362A0F36D64"

    ''' <summary>
    ''' The getter returns mLanguageField, which starts as "cz", so a freshly created instance
    ''' serializes lang="cz".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property lang() As String
        Get
            Return Me.mLanguageField
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Private mLanguageField As String = "cz"

    ''' <summary>
    ''' Empty-string defaults are still serialized. XmlSerializer writes attr="" for an empty string
    ''' and omits an attribute only when its value is Nothing, so a caller who wants an attribute
    ''' left out must assign Nothing to the property.
    ''' </summary>
    Private mVykaz_ID As String = ""

    Private mMatrikaOkres As String = ""

    ''' <summary>
    ''' Fields that default to "0" make a fresh instance emit "0" for attributes such as MATZUJ,
    ''' MATROC, MATLIST and MATCIS until the caller sets them. The value is kept as text and never
    ''' parsed here, so any string, including non-digits, passes through unchanged.
    ''' </summary>
    Private mMatrikaZUJ As String = "0"

    Private mMatrikaObec As String = ""

    Private mZM As String = ""

    Private mZMSpecified As Boolean = False

    Private mObdobi As String = ""

    Private mDatumUmrti As String = ""

    Private mMistoUmrti As String = ""

    Private mMatrikaSvazek As String = ""

    Private mMatrikaRocnik As String = "0"

    Private mList As String = "0"

    Private mCislo As String = "0"

    Private mZemrelyJmeno As String = ""

    Private mZemrelyPrijmeni As String = ""

    Private mZemrelyDatumNarozeni As String = ""

    Private mZemrelyRodneCislo As String = "0"

    Private mZemrelyStatNarozeni As String = ""

    Private mZemrelyPohlavi As String = "0"

    Private mZemrelyRodinnyStav As String = "0"

    Private mZemrelyVzdelani As String = "0"

    Private mZemrelyObcanstvi As String = ""

    Private mZemrelyTPStat As String = ""

    ''' <summary>
    ''' Every Specified flag starts as False. Each paired attribute, here STAT, is therefore left
    ''' out of the XML until the caller sets the flag to True, whatever its value field holds.
    ''' </summary>
    Private mZemrelyTPStatSpecified As Boolean = False

    Private mZemrelyTPOkres As String = ""

    Private mZemrelyTPObec As String = ""

    Private mZemrelyTPCastObce As String = ""

    Private mZemrelyTPCastObceSpecified As Boolean = False

    Private mZemrelyTPMestskaCast As String = ""

    Private mZemrelyTPMestskaCastSpecified As Boolean = False

    Private mZemrelyTPUlice As String = ""

    Private mZemrelyTPCisloDomovni As String = "0"

    Private mZemrelyTPCisloDomovniSpecified As Boolean = False

    ''' <summary>
    ''' This field defaults to "P", but mZemrelyTPZnakCislaDomovnihoSpecified starts as False, so
    ''' the ZNAKDC attribute is not written for a new instance. Setting ZNAKDCSpecified to True
    ''' writes ZNAKDC="P" unless ZNAKDC was changed first.
    ''' </summary>
    Private mZemrelyTPZnakCislaDomovniho As String = "P"

    Private mZemrelyTPZnakCislaDomovnihoSpecified As Boolean = False

    Private mZemrelyTPCisloOrientacni As String = "0"

    Private mZemrelyTPCisloOrientacniSpecified As Boolean = False

    Private mZemrelyTPZnakCislaOrientacniho As String = ""

    Private mPozustalyDatumNarozeni As String = ""

    Private mPozustalyDatumNarozeniSpecified As Boolean = False

    Private mPitva As String = "0"

    Private mNazevPoskytovateleZdravotnichSluzeb As String = ""

    Private mIcoPoskytovateleZdravotnichSluzeb As String = "0"

    Private mPoradoveCisloZarizeniPoskytovateleZdravotnichSluzeb As String = "0"

    Private mPoradoveCisloZarizeniPoskytovateleZdravotnichSluzebSpecified As Boolean = False

    Private mOddeleniPoskytovateleZdravotnichSluzeb As String = "0"

    Private mOddeleniPoskytovateleZdravotnichSluzebSpecified As Boolean = False

    Private mLekarJmenoPrijmeni As String = ""

    Private mLekarJmenoPrijmeniSpecified As Boolean = False

    Private mLekarTelefon As String = ""

    Private mLekarTelefonSpecified As Boolean = False

    Private mMistoPorizeni As String = ""

    Private mDatumPorizeni As String = ""

    Private mDatumPorizeniSpecified As Boolean = False

    Private mMatrikar As String = ""

    ''' <summary>
    ''' Property names are the XML attribute names verbatim. Renaming any property in this class
    ''' changes the documents it produces and stops existing XML from binding to that property on
    ''' read. XmlSerializer skips unknown attributes by default rather than failing, so a mismatched
    ''' name shows up as a silently empty or default value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property vykaz_ID() As String
        Get
            Return Me.mVykaz_ID
        End Get
        Set(ByVal value As String)
            Me.mVykaz_ID = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property MATOKR() As String
        Get
            Return Me.mMatrikaOkres
        End Get
        Set(ByVal value As String)
            Me.mMatrikaOkres = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property MATZUJ() As String
        Get
            Return Me.mMatrikaZUJ
        End Get
        Set(ByVal value As String)
            Me.mMatrikaZUJ = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property NAZEVS() As String
        Get
            Return Me.mMatrikaObec
        End Get
        Set(ByVal value As String)
            Me.mMatrikaObec = value
        End Set
    End Property


    ''' <summary>
    ''' OBDOBI has no Specified flag and defaults to "", so an unset instance still writes
    ''' OBDOBI="".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property OBDOBI() As String
        Get
            Return Me.mObdobi
        End Get
        Set(ByVal value As String)
            Me.mObdobi = value
        End Set
    End Property

    ''' <summary>
    ''' OBECU reads and writes mMistoUmrti. OBEC further down is backed by mZemrelyTPObec, so the
    ''' two attributes are stored independently despite their similar names.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property OBECU() As String
        Get
            Return Me.mMistoUmrti
        End Get
        Set(ByVal value As String)
            Me.mMistoUmrti = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property MATSV() As String
        Get
            Return Me.mMatrikaSvazek
        End Get
        Set(ByVal value As String)
            Me.mMatrikaSvazek = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property MATROC() As String
        Get
            Return Me.mMatrikaRocnik
        End Get
        Set(ByVal value As String)
            Me.mMatrikaRocnik = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property MATLIST() As String
        Get
            Return Me.mList
        End Get
        Set(ByVal value As String)
            Me.mList = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property MATCIS() As String
        Get
            Return Me.mCislo
        End Get
        Set(ByVal value As String)
            Me.mCislo = value
        End Set
    End Property

    ''' <summary>
    ''' Dates such as DAUMR, DANA, DANAP and KDY are plain strings with DataType string. The
    ''' serializer applies no date format or validation, so whatever text is stored is written as
    ''' is, and the caller decides the format.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property DAUMR() As String
        Get
            Return Me.mDatumUmrti
        End Get
        Set(ByVal value As String)
            Me.mDatumUmrti = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property JMENOZ() As String
        Get
            Return Me.mZemrelyJmeno
        End Get
        Set(ByVal value As String)
            Me.mZemrelyJmeno = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property PRIJMENIZ() As String
        Get
            Return Me.mZemrelyPrijmeni
        End Get
        Set(ByVal value As String)
            Me.mZemrelyPrijmeni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property DANA() As String
        Get
            Return Me.mZemrelyDatumNarozeni
        End Get
        Set(ByVal value As String)
            Me.mZemrelyDatumNarozeni = value
        End Set
    End Property

    ''' <summary>
    ''' RC defaults to "0" and has no Specified flag, so it is always emitted. A caller who leaves
    ''' it unset sends RC="0" rather than omitting it.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property RC() As String
        Get
            Return Me.mZemrelyRodneCislo
        End Get
        Set(ByVal value As String)
            Me.mZemrelyRodneCislo = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property STANA() As String
        Get
            Return Me.mZemrelyStatNarozeni
        End Get
        Set(ByVal value As String)
            Me.mZemrelyStatNarozeni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property POH() As String
        Get
            Return Me.mZemrelyPohlavi
        End Get
        Set(ByVal value As String)
            Me.mZemrelyPohlavi = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property STAVM() As String
        Get
            Return Me.mZemrelyRodinnyStav
        End Get
        Set(ByVal value As String)
            Me.mZemrelyRodinnyStav = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property VZDEL() As String
        Get
            Return Me.mZemrelyVzdelani
        End Get
        Set(ByVal value As String)
            Me.mZemrelyVzdelani = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property STOB() As String
        Get
            Return Me.mZemrelyObcanstvi
        End Get
        Set(ByVal value As String)
            Me.mZemrelyObcanstvi = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property STAT() As String
        Get
            Return Me.mZemrelyTPStat
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPStat = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer links the flag to STAT by the
    ''' name STAT plus Specified, so both names must change together. If they do not, the pairing
    ''' silently stops and STAT is written on every serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property STATSpecified() As Boolean
        Get
            Return Me.mZemrelyTPStatSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZemrelyTPStatSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property KROK() As String
        Get
            Return Me.mZemrelyTPOkres
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPOkres = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property OBEC() As String
        Get
            Return Me.mZemrelyTPObec
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPObec = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property COBCE() As String
        Get
            Return Me.mZemrelyTPCastObce
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPCastObce = value
        End Set
    End Property

    ''' <summary>
    ''' On deserialization XmlSerializer sets this flag to True when COBCE appears in the input and
    ''' leaves it False otherwise. A read-then-write round trip therefore keeps each optional
    ''' attribute present or absent as it was.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property COBCESpecified() As Boolean
        Get
            Return Me.mZemrelyTPCastObceSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZemrelyTPCastObceSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' MESTC is optional in the same way as COBCE. Its value field defaults to "", but nothing is
    ''' written until MESTCSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property MESTC() As String
        Get
            Return Me.mZemrelyTPMestskaCast
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPMestskaCast = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MESTCSpecified() As Boolean
        Get
            Return Me.mZemrelyTPMestskaCastSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZemrelyTPMestskaCastSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property ULICE() As String
        Get
            Return Me.mZemrelyTPUlice
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPUlice = value
        End Set
    End Property

    ''' <summary>
    ''' With the flag False, CISDOM stays out of the XML even though mZemrelyTPCisloDomovni holds
    ''' "0". A caller who sets CISDOM must also set CISDOMSpecified to True, or the value is
    ''' dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property CISDOM() As String
        Get
            Return Me.mZemrelyTPCisloDomovni
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPCisloDomovni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CISDOMSpecified() As Boolean
        Get
            Return Me.mZemrelyTPCisloDomovniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZemrelyTPCisloDomovniSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property ZNAKDC() As String
        Get
            Return Me.mZemrelyTPZnakCislaDomovniho
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPZnakCislaDomovniho = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ZNAKDCSpecified() As Boolean
        Get
            Return Me.mZemrelyTPZnakCislaDomovnihoSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZemrelyTPZnakCislaDomovnihoSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' CISO and CISDOM have separate flags, so either can be written without the other. For
    ''' example, CISOSpecified True with CISDOMSpecified False emits only CISO.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property CISO() As String
        Get
            Return Me.mZemrelyTPCisloOrientacni
        End Get
        Set(ByVal value As String)
            Me.mZemrelyTPCisloOrientacni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property CISOSpecified() As Boolean
        Get
            Return Me.mZemrelyTPCisloOrientacniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZemrelyTPCisloOrientacniSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' DANAP is emitted only when DANAPSpecified is True, so storing a value here has no effect on
    ''' the XML by itself.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property DANAP() As String
        Get
            Return Me.mPozustalyDatumNarozeni
        End Get
        Set(ByVal value As String)
            Me.mPozustalyDatumNarozeni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DANAPSpecified() As Boolean
        Get
            Return Me.mPozustalyDatumNarozeniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mPozustalyDatumNarozeniSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' PIT has no Specified flag, so an untouched instance always writes PIT="0".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property PIT() As String
        Get
            Return Me.mPitva
        End Get
        Set(ByVal value As String)
            Me.mPitva = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property POSKYT() As String
        Get
            Return Me.mNazevPoskytovateleZdravotnichSluzeb
        End Get
        Set(ByVal value As String)
            Me.mNazevPoskytovateleZdravotnichSluzeb = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike POSKYTPCZ and POSKYTODD below, POSKYT and POSKYTIC have no Specified flag. They are
    ''' written on every serialization, as "" and "0" respectively when unset.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property POSKYTIC() As String
        Get
            Return Me.mIcoPoskytovateleZdravotnichSluzeb
        End Get
        Set(ByVal value As String)
            Me.mIcoPoskytovateleZdravotnichSluzeb = value
        End Set
    End Property

    ''' <summary>
    ''' POSKYTPCZ defaults to "0", but it appears only with POSKYTPCZSpecified True. Serializing a
    ''' new instance therefore omits it, instead of writing "0" as POSKYTIC does.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property POSKYTPCZ() As String
        Get
            Return Me.mPoradoveCisloZarizeniPoskytovateleZdravotnichSluzeb
        End Get
        Set(ByVal value As String)
            Me.mPoradoveCisloZarizeniPoskytovateleZdravotnichSluzeb = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property POSKYTPCZSpecified() As Boolean
        Get
            Return Me.mPoradoveCisloZarizeniPoskytovateleZdravotnichSluzebSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mPoradoveCisloZarizeniPoskytovateleZdravotnichSluzebSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property POSKYTODD() As String
        Get
            Return Me.mOddeleniPoskytovateleZdravotnichSluzeb
        End Get
        Set(ByVal value As String)
            Me.mOddeleniPoskytovateleZdravotnichSluzeb = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property POSKYTODDSpecified() As Boolean
        Get
            Return Me.mOddeleniPoskytovateleZdravotnichSluzebSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mOddeleniPoskytovateleZdravotnichSluzebSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Even a non-empty LEKAR is dropped unless LEKARSpecified is True. On read, the flag becomes
    ''' True whenever the attribute is present, including when its value is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property LEKAR() As String
        Get
            Return Me.mLekarJmenoPrijmeni
        End Get
        Set(ByVal value As String)
            Me.mLekarJmenoPrijmeni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property LEKARSpecified() As Boolean
        Get
            Return Me.mLekarJmenoPrijmeniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mLekarJmenoPrijmeniSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property TELEFON() As String
        Get
            Return Me.mLekarTelefon
        End Get
        Set(ByVal value As String)
            Me.mLekarTelefon = value
        End Set
    End Property

    ''' <summary>
    ''' TELEFON and LEKAR have independent flags, so one can be sent without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TELEFONSpecified() As Boolean
        Get
            Return Me.mLekarTelefonSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mLekarTelefonSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' KDE has no flag and is always written, while KDY next to it is written only when
    ''' KDYSpecified is True. A record can therefore carry KDE="" with no KDY attribute at all.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property KDE() As String
        Get
            Return Me.mMistoPorizeni
        End Get
        Set(ByVal value As String)
            Me.mMistoPorizeni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property KDY() As String
        Get
            Return Me.mDatumPorizeni
        End Get
        Set(ByVal value As String)
            Me.mDatumPorizeni = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property KDYSpecified() As Boolean
        Get
            Return Me.mDatumPorizeniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mDatumPorizeniSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' JMENO reads mMatrikar, while JMENOZ above uses mZemrelyJmeno. The two attributes are stored
    ''' separately and are never copied into each other.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")> _
    Public Property JMENO() As String
        Get
            Return Me.mMatrikar
        End Get
        Set(ByVal value As String)
            Me.mMatrikar = value
        End Set
    End Property

End Class
