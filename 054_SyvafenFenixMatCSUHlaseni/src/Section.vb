' Holds one record as a flat set of string values that XmlSerializer writes and reads as
' attributes of a single element, and that COM clients can also reach through the ComClass
' identity. Each public property wraps one private field. Properties ending in Z read and write
' the mZenich fields, those ending in N the mNevesta fields, and the rest cover the mMatrika and
' other record-level fields. The constructor gives every field a default, so an attribute the
' caller never assigns is written with that default. Optional attributes follow the XmlSerializer
' Specified pattern: a Boolean companion marked XmlIgnore decides whether its attribute is
' written, and every such flag starts False.
Imports System.Xml.Serialization

''' <summary>
''' ComClass takes its class, interface and events GUIDs from the three constants below, so every
''' public property also appears on the COM interface. No XmlRoot is given, so XmlSerializer names
''' the root element after the class, Section.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<Microsoft.VisualBasic.ComClass(Section.ClassId, Section.InterfaceId, Section.EventsId)> _
Public Class Section

    ''' <summary>
    ''' These GUIDs identify the class, its default interface and its events interface to COM.
    ''' Clients bound to the registered type depend on them, so they must stay unchanged and must
    ''' not be reused by another class.
    ''' </summary>
    Public Const ClassId As String = "8C069A0A-5CAB-4d1b-8B10-C09B57706C8F"
    Public Const InterfaceId As String = "B27B63B9-6BC2-45fd-8064-7B1A55F0ED26"
    Public Const EventsId As String = "8B96DCAE-24D9-4e2f-B6F5-C9F9D87FCC12"

    ''' <summary>
    ''' Backs lang. The constructor is the only code that assigns it, because the lang setter keeps
    ''' nothing.
    ''' </summary>
    Private mLanguageField As String
    Private mVykaz_ID As String
    Private mMatrikaOkres As String
    Private mMatrikaZUJ As String
    Private mMatrikaObec As String
    Private mZM As String
    Private mZMSpecified As Boolean
    Private mObdobi As String
    Private mDatumSnatku As String
    Private mMistoSnatku As String
    Private mMistoPorizeni As String
    Private mDatumPorizeni As String
    Private mMatrikaSvazek As String
    Private mMatrikaRocnik As String
    Private mList As String
    Private mCislo As String
    Private mMatrikar As String

    ''' <summary>
    ''' Backing fields for the properties whose names end in Z. The mNevesta block below mirrors
    ''' this block field for field and in the same order.
    ''' </summary>
    Private mZenichJmeno As String
    Private mZenichPrijmeni As String
    Private mZenichRodneCislo As String
    Private mZenichRodinnyStav As String
    Private mZenichVzdelani As String
    Private mZenichObcanstvi As String
    Private mZenichCizinec As String
    Private mZenichCizinecSpecified As Boolean
    Private mZenichTPStat As String
    Private mZenichTPStatSpecified As Boolean
    Private mZenichTPOkres As String
    Private mZenichTPObec As String
    Private mZenichTPCastObce As String
    Private mZenichTPCastObceSpecified As Boolean
    Private mZenichTPMestskaCast As String
    Private mZenichTPMestskaCastSpecified As Boolean
    Private mZenichTPUlice As String
    Private mZenichTPCisloDomovni As String
    Private mZenichTPCisloDomovniSpecified As Boolean
    Private mZenichTPZnakCislaDomovniho As String
    Private mZenichTPZnakCislaDomovnihoSpecified As Boolean
    Private mZenichTPCisloOrientacni As String
    Private mZenichTPCisloOrientacniSpecified As Boolean
    Private mZenichTPZnakCislaOrientacniho As String
    Private mZenichPoradiManzelstvi As String
    Private mZenichDatumRozvoduOvdoveni As String
    Private mZenichDatumRozvoduOvdoveniSpecified As Boolean

    Private mNevestaJmeno As String
    Private mNevestaPrijmeni As String
    Private mNevestaRodneCislo As String
    Private mNevestaRodinnyStav As String
    Private mNevestaVzdelani As String
    Private mNevestaObcanstvi As String
    Private mNevestaCizinec As String
    Private mNevestaCizinecSpecified As Boolean
    Private mNevestaTPStat As String
    Private mNevestaTPStatSpecified As Boolean
    Private mNevestaTPOkres As String
    Private mNevestaTPObec As String
    Private mNevestaTPCastObce As String
    Private mNevestaTPCastObceSpecified As Boolean
    Private mNevestaTPMestskaCast As String
    Private mNevestaTPMestskaCastSpecified As Boolean
    Private mNevestaTPUlice As String
    Private mNevestaTPCisloDomovni As String
    Private mNevestaTPCisloDomovniSpecified As Boolean
    Private mNevestaTPZnakCislaDomovniho As String
    Private mNevestaTPZnakCislaDomovnihoSpecified As Boolean
    Private mNevestaTPCisloOrientacni As String
    Private mNevestaTPCisloOrientacniSpecified As Boolean
    Private mNevestaTPZnakCislaOrientacniho As String
    Private mNevestaPoradiManzelstvi As String
    Private mNevestaDatumRozvoduOvdoveni As String
    Private mNevestaDatumRozvoduOvdoveniSpecified As Boolean

    ''' <summary>
    ''' XmlSerializer and the ComClass attribute both need this public parameterless constructor. It
    ''' assigns every field, so no string starts as Nothing. XmlSerializer omits a string attribute
    ''' that is Nothing, so these defaults make each unflagged attribute appear even when the caller
    ''' never sets it.
    ''' </summary>
    Public Sub New()
        ' The lang setter discards its value, so this is the only place lang gets its value.
        Me.mLanguageField = "cz"
        Me.mVykaz_ID = ""
        Me.mMatrikaOkres = ""
        ' Number-like values default to the text "0". A new instance therefore serializes
        ' MATZUJ="0", MATROC="0", MATLIST="0" and MATCIS="0".
        Me.mMatrikaZUJ = "0"
        Me.mMatrikaObec = ""
        Me.mZM = ""
        ' Every Specified flag starts False, so ZM and every other flagged attribute stays out of
        ' the XML until a caller sets its flag to True.
        Me.mZMSpecified = False
        Me.mObdobi = ""
        Me.mDatumSnatku = ""
        Me.mMistoSnatku = ""
        Me.mMistoPorizeni = ""
        Me.mDatumPorizeni = ""
        Me.mMatrikaSvazek = ""
        Me.mMatrikaRocnik = "0"
        Me.mList = "0"
        Me.mCislo = "0"
        Me.mMatrikar = ""
        Me.mZenichJmeno = ""
        Me.mZenichPrijmeni = ""
        Me.mZenichRodneCislo = "0"
        Me.mZenichRodinnyStav = "0"
        Me.mZenichVzdelani = "0"
        Me.mZenichObcanstvi = ""
        Me.mZenichCizinec = "0"
        Me.mZenichCizinecSpecified = False
        Me.mZenichTPStat = ""
        Me.mZenichTPStatSpecified = False
        Me.mZenichTPOkres = ""
        Me.mZenichTPObec = ""
        Me.mZenichTPCastObce = ""
        Me.mZenichTPCastObceSpecified = False
        Me.mZenichTPMestskaCast = ""
        Me.mZenichTPMestskaCastSpecified = False
        Me.mZenichTPUlice = ""
        Me.mZenichTPCisloDomovni = "0"
        Me.mZenichTPCisloDomovniSpecified = False
        ' This "P" default is written only once ZNAKDCZSpecified is True. Setting that flag alone
        ' on a new instance yields ZNAKDCZ="P".
        Me.mZenichTPZnakCislaDomovniho = "P"
        Me.mZenichTPZnakCislaDomovnihoSpecified = False
        Me.mZenichTPCisloOrientacni = "0"
        Me.mZenichTPCisloOrientacniSpecified = False
        Me.mZenichTPZnakCislaOrientacniho = ""
        Me.mZenichPoradiManzelstvi = "0"
        Me.mZenichDatumRozvoduOvdoveni = ""
        Me.mZenichDatumRozvoduOvdoveniSpecified = False
        Me.mNevestaJmeno = ""
        Me.mNevestaPrijmeni = ""
        Me.mNevestaRodneCislo = "0"
        Me.mNevestaRodinnyStav = "0"
        Me.mNevestaVzdelani = "0"
        Me.mNevestaObcanstvi = ""
        Me.mNevestaCizinec = "0"
        Me.mNevestaCizinecSpecified = False
        Me.mNevestaTPStat = ""
        Me.mNevestaTPStatSpecified = False
        Me.mNevestaTPOkres = ""
        Me.mNevestaTPObec = ""
        Me.mNevestaTPCastObce = ""
        Me.mNevestaTPCastObceSpecified = False
        Me.mNevestaTPMestskaCast = ""
        Me.mNevestaTPMestskaCastSpecified = False
        Me.mNevestaTPUlice = ""
        Me.mNevestaTPCisloDomovni = "0"
        Me.mNevestaTPCisloDomovniSpecified = False
        ' Same "P" default as the Z side. It appears only after ZNAKDCNSpecified is set True.
        Me.mNevestaTPZnakCislaDomovniho = "P"
        Me.mNevestaTPZnakCislaDomovnihoSpecified = False
        Me.mNevestaTPCisloOrientacni = "0"
        Me.mNevestaTPCisloOrientacniSpecified = False
        Me.mNevestaTPZnakCislaOrientacniho = ""
        Me.mNevestaPoradiManzelstvi = "0"
        Me.mNevestaDatumRozvoduOvdoveni = ""
        Me.mNevestaDatumRozvoduOvdoveniSpecified = False
    End Sub

    ''' <summary>
    ''' XmlSerializer writes only public read-write properties, so the Set block must exist for lang
    ''' to be emitted. It stores nothing, so lang always reads as "cz", and deserializing lang="en"
    ''' still leaves "cz".
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property lang() As String
        Get
            Return Me.mLanguageField
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' DataType string maps to xs:string, so the value passes through as text with no format check.
    ''' The same holds for every attribute property below.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property vykaz_ID() As String
        Get
            Return Me.mVykaz_ID
        End Get
        Set(ByVal value As String)
            Me.mVykaz_ID = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property MATOKR() As String
        Get
            Return Me.mMatrikaOkres
        End Get
        Set(ByVal value As String)
            Me.mMatrikaOkres = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property MATZUJ() As String
        Get
            Return Me.mMatrikaZUJ
        End Get
        Set(ByVal value As String)
            Me.mMatrikaZUJ = value
        End Set
    End Property

    ''' <summary>
    ''' NAZEVS reads and writes mMatrikaObec. The XML name and the field name differ here, so find
    ''' the backing field from the property body, not from the name.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property NAZEVS() As String
        Get
            Return Me.mMatrikaObec
        End Get
        Set(ByVal value As String)
            Me.mMatrikaObec = value
        End Set
    End Property

    ''' <summary>
    ''' ZM is written only while ZMSpecified is True. When reading, XmlSerializer sets ZMSpecified
    ''' to True if the attribute is present, so callers can tell an absent ZM from one that was
    ''' sent.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property ZM() As String
        Get
            Return Me.mZM
        End Get
        Set(ByVal value As String)
            Me.mZM = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer pairs it with ZM by the name
    ''' ZM plus Specified, so renaming either side breaks the pairing.
    ''' </summary>
    <XmlIgnore()> _
    Public Property ZMSpecified() As Boolean
        Get
            Return Me.mZMSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZMSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property OBDOBI() As String
        Get
            Return Me.mObdobi
        End Get
        Set(ByVal value As String)
            Me.mObdobi = value
        End Set
    End Property

    ''' <summary>
    ''' OBEC stores into mMistoSnatku. OBECZ and OBECN, further down, use their own address fields.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property OBEC() As String
        Get
            Return Me.mMistoSnatku
        End Get
        Set(ByVal value As String)
            Me.mMistoSnatku = value
        End Set
    End Property

    ''' <summary>
    ''' KDE and KDY store mMistoPorizeni and mDatumPorizeni as plain strings, so whatever date or
    ''' place text a caller supplies is written unchanged.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property KDE() As String
        Get
            Return Me.mMistoPorizeni
        End Get
        Set(ByVal value As String)
            Me.mMistoPorizeni = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property KDY() As String
        Get
            Return Me.mDatumPorizeni
        End Get
        Set(ByVal value As String)
            Me.mDatumPorizeni = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property MATSV() As String
        Get
            Return Me.mMatrikaSvazek
        End Get
        Set(ByVal value As String)
            Me.mMatrikaSvazek = value
        End Set
    End Property
    ''' <summary>
    ''' MATROC, MATLIST and MATCIS keep their numbers as strings. A value such as "007" serializes
    ''' exactly as given, leading zeros included.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property MATROC() As String
        Get
            Return Me.mMatrikaRocnik
        End Get
        Set(ByVal value As String)
            Me.mMatrikaRocnik = value
        End Set
    End Property
    <XmlAttribute(DataType:="string")> _
    Public Property MATLIST() As String
        Get
            Return Me.mList
        End Get
        Set(ByVal value As String)
            Me.mList = value
        End Set
    End Property
    <XmlAttribute(DataType:="string")> _
    Public Property MATCIS() As String
        Get
            Return Me.mCislo
        End Get
        Set(ByVal value As String)
            Me.mCislo = value
        End Set
    End Property
    ''' <summary>
    ''' DASNA has no Specified companion. Its attribute is written whatever its value, unless it is
    ''' set to Nothing.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property DASNA() As String
        Get
            Return Me.mDatumSnatku
        End Get
        Set(ByVal value As String)
            Me.mDatumSnatku = value
        End Set
    End Property

    ''' <summary>
    ''' JMENO maps to mMatrikar, not to either party's name. JMENOZ and JMENON below carry those
    ''' fields.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property JMENO() As String
        Get
            Return Me.mMatrikar
        End Get
        Set(ByVal value As String)
            Me.mMatrikar = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property JMENOZ() As String
        Get
            Return Me.mZenichJmeno
        End Get
        Set(ByVal value As String)
            Me.mZenichJmeno = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property PRIJMENIZ() As String
        Get
            Return Me.mZenichPrijmeni
        End Get
        Set(ByVal value As String)
            Me.mZenichPrijmeni = value
        End Set
    End Property

    ''' <summary>
    ''' RCZ defaults to "0" and has no flag, so a new instance always serializes RCZ="0".
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property RCZ() As String
        Get
            Return Me.mZenichRodneCislo
        End Get
        Set(ByVal value As String)
            Me.mZenichRodneCislo = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property STAVZ() As String
        Get
            Return Me.mZenichRodinnyStav
        End Get
        Set(ByVal value As String)
            Me.mZenichRodinnyStav = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property VZDEZ() As String
        Get
            Return Me.mZenichVzdelani
        End Get
        Set(ByVal value As String)
            Me.mZenichVzdelani = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property STOBZ() As String
        Get
            Return Me.mZenichObcanstvi
        End Get
        Set(ByVal value As String)
            Me.mZenichObcanstvi = value
        End Set
    End Property

    ''' <summary>
    ''' STATZ is written only when STATZSpecified is True. A caller who sets STATZ but not the flag
    ''' gets no STATZ attribute.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property STATZ() As String
        Get
            Return Me.mZenichTPStat
        End Get
        Set(ByVal value As String)
            Me.mZenichTPStat = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property STATZSpecified() As Boolean
        Get
            Return Me.mZenichTPStatSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichTPStatSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' STPRZ is marked XmlIgnore rather than XmlAttribute. Its value is never written to the XML or
    ''' filled by deserialization, and STPRZSpecified has nothing to control in serialization.
    ''' </summary>
    <XmlIgnore()> _
    Public Property STPRZ() As String
        Get
            Return Me.mZenichCizinec
        End Get
        Set(ByVal value As String)
            Me.mZenichCizinec = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property STPRZSpecified() As Boolean
        Get
            Return Me.mZenichCizinecSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichCizinecSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' KROKZ, OBECZ and ULICEZ have no flags, so they are always emitted, even when left at their
    ''' defaults.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property KROKZ() As String
        Get
            Return Me.mZenichTPOkres
        End Get
        Set(ByVal value As String)
            Me.mZenichTPOkres = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property OBECZ() As String
        Get
            Return Me.mZenichTPObec
        End Get
        Set(ByVal value As String)
            Me.mZenichTPObec = value
        End Set
    End Property

    ''' <summary>
    ''' COBCEZ and MESTCZ each have their own flag, so either can be emitted without the other.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property COBCEZ() As String
        Get
            Return Me.mZenichTPCastObce
        End Get
        Set(ByVal value As String)
            Me.mZenichTPCastObce = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property COBCEZSpecified() As Boolean
        Get
            Return Me.mZenichTPCastObceSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichTPCastObceSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property MESTCZ() As String
        Get
            Return Me.mZenichTPMestskaCast
        End Get
        Set(ByVal value As String)
            Me.mZenichTPMestskaCast = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property MESTCZSpecified() As Boolean
        Get
            Return Me.mZenichTPMestskaCastSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichTPMestskaCastSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property ULICEZ() As String
        Get
            Return Me.mZenichTPUlice
        End Get
        Set(ByVal value As String)
            Me.mZenichTPUlice = value
        End Set
    End Property

    ''' <summary>
    ''' CISDOMZ defaults to "0" but stays out of the XML until CISDOMZSpecified is True. Setting
    ''' CISDOMZ = "12" alone writes nothing; adding CISDOMZSpecified = True then writes
    ''' CISDOMZ="12".
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property CISDOMZ() As String
        Get
            Return Me.mZenichTPCisloDomovni
        End Get
        Set(ByVal value As String)
            Me.mZenichTPCisloDomovni = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CISDOMZSpecified() As Boolean
        Get
            Return Me.mZenichTPCisloDomovniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichTPCisloDomovniSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property ZNAKDCZ() As String
        Get
            Return Me.mZenichTPZnakCislaDomovniho
        End Get
        Set(ByVal value As String)
            Me.mZenichTPZnakCislaDomovniho = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ZNAKDCZSpecified() As Boolean
        Get
            Return Me.mZenichTPZnakCislaDomovnihoSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichTPZnakCislaDomovnihoSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' CISOZ follows the same rule as CISDOMZ. Its "0" default appears only after CISOZSpecified is
    ''' set True.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property CISOZ() As String
        Get
            Return Me.mZenichTPCisloOrientacni
        End Get
        Set(ByVal value As String)
            Me.mZenichTPCisloOrientacni = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CISOZSpecified() As Boolean
        Get
            Return Me.mZenichTPCisloOrientacniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichTPCisloOrientacniSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' POMAZ has no flag and defaults to "0", so it is always emitted.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property POMAZ() As String
        Get
            Return Me.mZenichPoradiManzelstvi
        End Get
        Set(ByVal value As String)
            Me.mZenichPoradiManzelstvi = value
        End Set
    End Property

    ''' <summary>
    ''' DAROZ is optional. Reading XML without it leaves DAROZ at its constructor default and
    ''' DAROZSpecified False, because XmlSerializer runs the constructor first and then assigns only
    ''' the attributes it finds.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property DAROZ() As String
        Get
            Return Me.mZenichDatumRozvoduOvdoveni
        End Get
        Set(ByVal value As String)
            Me.mZenichDatumRozvoduOvdoveni = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property DAROZSpecified() As Boolean
        Get
            Return Me.mZenichDatumRozvoduOvdoveniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mZenichDatumRozvoduOvdoveniSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' From here down, the N properties repeat the Z block one for one against the mNevesta fields,
    ''' with the same defaults and the same Specified rules.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property JMENON() As String
        Get
            Return Me.mNevestaJmeno
        End Get
        Set(ByVal value As String)
            Me.mNevestaJmeno = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property PRIJMENIN() As String
        Get
            Return Me.mNevestaPrijmeni
        End Get
        Set(ByVal value As String)
            Me.mNevestaPrijmeni = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property RCN() As String
        Get
            Return Me.mNevestaRodneCislo
        End Get
        Set(ByVal value As String)
            Me.mNevestaRodneCislo = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property STAVN() As String
        Get
            Return Me.mNevestaRodinnyStav
        End Get
        Set(ByVal value As String)
            Me.mNevestaRodinnyStav = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property VZDEN() As String
        Get
            Return Me.mNevestaVzdelani
        End Get
        Set(ByVal value As String)
            Me.mNevestaVzdelani = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property STOBN() As String
        Get
            Return Me.mNevestaObcanstvi
        End Get
        Set(ByVal value As String)
            Me.mNevestaObcanstvi = value
        End Set
    End Property

    ''' <summary>
    ''' STATN is emitted only with STATNSpecified True, as with STATZ.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property STATN() As String
        Get
            Return Me.mNevestaTPStat
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPStat = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property STATNSpecified() As Boolean
        Get
            Return Me.mNevestaTPStatSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaTPStatSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' As with STPRZ, XmlIgnore keeps STPRN and its flag out of the XML, so they exist only on the
    ''' object and its COM interface.
    ''' </summary>
    <XmlIgnore()> _
    Public Property STPRN() As String
        Get
            Return Me.mNevestaCizinec
        End Get
        Set(ByVal value As String)
            Me.mNevestaCizinec = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property STPRNSpecified() As Boolean
        Get
            Return Me.mNevestaCizinecSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaCizinecSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property KROKN() As String
        Get
            Return Me.mNevestaTPOkres
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPOkres = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property OBECN() As String
        Get
            Return Me.mNevestaTPObec
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPObec = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property COBCEN() As String
        Get
            Return Me.mNevestaTPCastObce
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPCastObce = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property COBCENSpecified() As Boolean
        Get
            Return Me.mNevestaTPCastObceSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaTPCastObceSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property MESTCN() As String
        Get
            Return Me.mNevestaTPMestskaCast
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPMestskaCast = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property MESTCNSpecified() As Boolean
        Get
            Return Me.mNevestaTPMestskaCastSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaTPMestskaCastSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property ULICEN() As String
        Get
            Return Me.mNevestaTPUlice
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPUlice = value
        End Set
    End Property

    ''' <summary>
    ''' CISDOMN keeps its "0" default out of the XML until CISDOMNSpecified is True.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property CISDOMN() As String
        Get
            Return Me.mNevestaTPCisloDomovni
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPCisloDomovni = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CISDOMNSpecified() As Boolean
        Get
            Return Me.mNevestaTPCisloDomovniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaTPCisloDomovniSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property ZNAKDCN() As String
        Get
            Return Me.mNevestaTPZnakCislaDomovniho
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPZnakCislaDomovniho = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ZNAKDCNSpecified() As Boolean
        Get
            Return Me.mNevestaTPZnakCislaDomovnihoSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaTPZnakCislaDomovnihoSpecified = value
        End Set
    End Property

    <XmlAttribute(DataType:="string")> _
    Public Property CISON() As String
        Get
            Return Me.mNevestaTPCisloOrientacni
        End Get
        Set(ByVal value As String)
            Me.mNevestaTPCisloOrientacni = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CISONSpecified() As Boolean
        Get
            Return Me.mNevestaTPCisloOrientacniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaTPCisloOrientacniSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' POMAN, like POMAZ, has no flag and is always written.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property POMAN() As String
        Get
            Return Me.mNevestaPoradiManzelstvi
        End Get
        Set(ByVal value As String)
            Me.mNevestaPoradiManzelstvi = value
        End Set
    End Property

    ''' <summary>
    ''' DARON is written only after DARONSpecified is set True, and that flag comes back True after
    ''' reading XML that carries DARON.
    ''' </summary>
    <XmlAttribute(DataType:="string")> _
    Public Property DARON() As String
        Get
            Return Me.mNevestaDatumRozvoduOvdoveni
        End Get
        Set(ByVal value As String)
            Me.mNevestaDatumRozvoduOvdoveni = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property DARONSpecified() As Boolean
        Get
            Return Me.mNevestaDatumRozvoduOvdoveniSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mNevestaDatumRozvoduOvdoveniSpecified = value
        End Set
    End Property
End Class
