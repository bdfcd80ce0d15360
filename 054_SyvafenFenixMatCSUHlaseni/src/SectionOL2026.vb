' Holds one record as flat string values and maps it to XML attributes through XmlSerializer; the
' same object is exposed to COM clients. Each public property reads and writes one private field,
' so whatever a caller assigns is exactly what gets serialized, and fields never assigned keep
' their initializer defaults. The Boolean ...Specified properties follow the XmlSerializer
' convention: a companion flag decides whether its attribute is written and is set to True on
' reading when the attribute is present. Properties ending in Z read the mZenich fields and those
' ending in N read the matching mNevesta fields. No validation or conversion is done anywhere.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel


''' <summary>
''' Serializable lets binary or remoting serializers copy the private fields directly, while
''' XmlSerializer goes through the public properties below. ComClassAttribute exposes the public
''' properties to COM under the three identifiers declared next. DebuggerStepThrough makes the
''' debugger step over these accessors, and DesignerCategory("code") makes the IDE open the file as
''' code rather than in a designer.
''' </summary>
<System.Serializable(),  _
 Microsoft.VisualBasic.ComClassAttribute(SectionOL2026.ClassId, SectionOL2026.InterfaceId, SectionOL2026.EventsId),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42"),  _
 System.ComponentModel.DesignerCategory("code")>  _
Public Class SectionOL2026
    Inherits Object
    
    ''' <summary>
    ''' ClassId, InterfaceId and EventsId are handed to ComClassAttribute, so COM clients bind to
    ''' these exact values; changing any of them makes registered clients lose the class, interface
    ''' or event interface.
    ''' </summary>
    Public Const ClassId As String = "4407BDAE-0FCA-4ADF-B467-EAE6E2D053BF"
    
    Public Const InterfaceId As String = "A44366C8-FDED-4426-881B-DEBE43FD77AA"
    
    Public Const EventsId As String = "8D29FE4E-7791-40C3-A3DE-224D470438CD"
    
    ''' <summary>
    ''' This field is assigned only by this initializer, because the lang setter discards its value,
    ''' so lang always returns "cz".
    ''' </summary>
    Private mLanguageField As String = "cz"
    
    ''' <summary>
    ''' Fields initialised to "" or "0" whose properties have no ...Specified companion are written
    ''' with that default whenever the caller leaves them alone, for example MATROC="0" or
    ''' vykaz_ID="".
    ''' </summary>
    Private mVykaz_ID As String = ""
    
    Private mMatrikaOkres As String = ""
    
    Private mMatrikaZUJ As String = "0"
    
    Private mMatrikaObec As String = ""
    
    Private mZM As String = ""
    
    ''' <summary>
    ''' While this flag stays False, ZM is left out of the XML even when mZM holds a value.
    ''' </summary>
    Private mZMSpecified As Boolean = false
    
    ''' <summary>
    ''' Several backing fields are declared in a different order from their properties and under
    ''' different names: mDatumSnatku is reached through DASNA, mMistoSnatku through OBEC,
    ''' mMistoPorizeni through KDE and mDatumPorizeni through KDY.
    ''' </summary>
    Private mObdobi As String = ""
    
    Private mDatumSnatku As String = ""
    
    Private mMistoSnatku As String = ""
    
    Private mMistoPorizeni As String = ""
    
    Private mDatumPorizeni As String = ""
    
    Private mMatrikaSvazek As String = ""
    
    Private mMatrikaRocnik As String = "0"
    
    Private mList As String = "0"
    
    Private mCislo As String = "0"
    
    ''' <summary>
    ''' mMatrikar is read and written only through the JMENO property.
    ''' </summary>
    Private mMatrikar As String = ""
    
    Private mZenichPohlavi As String = ""
    
    Private mZenichJmeno As String = ""
    
    Private mZenichPrijmeni As String = ""
    
    ''' <summary>
    ''' RCZ, STAVZ and VZDEZ start as "0" and have no ...Specified flag, so each of them is written
    ''' as "0" unless a value is set.
    ''' </summary>
    Private mZenichRodneCislo As String = "0"
    
    Private mZenichRodinnyStav As String = "0"
    
    Private mZenichVzdelani As String = "0"
    
    Private mZenichObcanstvi As String = ""
    
    Private mZenichStatNarozeni As String = ""
    
    Private mZenichStatNarozeniSpecified As Boolean = false
    
    ''' <summary>
    ''' mZenichCizinec is reachable only through STPRZ, which carries XmlIgnore, so its value stays
    ''' in memory and on the COM surface and never reaches the XML.
    ''' </summary>
    Private mZenichCizinec As String = "0"
    
    Private mZenichCizinecSpecified As Boolean = false
    
    ''' <summary>
    ''' mZenichTPStat is the field behind STATZ, while mZenichStatNarozeni belongs to STANAZ. The
    ''' similar names are easy to swap when mapping data.
    ''' </summary>
    Private mZenichTPStat As String = ""
    
    Private mZenichTPStatSpecified As Boolean = false
    
    Private mZenichTPOkres As String = ""
    
    Private mZenichTPObec As String = ""
    
    Private mZenichTPCastObce As String = ""
    
    Private mZenichTPCastObceSpecified As Boolean = false
    
    Private mZenichTPMestskaCast As String = ""
    
    Private mZenichTPMestskaCastSpecified As Boolean = false
    
    Private mZenichTPUlice As String = ""
    
    Private mZenichTPCisloDomovni As String = "0"
    
    Private mZenichTPCisloDomovniSpecified As Boolean = false
    
    ''' <summary>
    ''' The default "P" is written only after ZNAKDCZSpecified is set to True. Until then the
    ''' attribute is omitted, even though the field is not empty.
    ''' </summary>
    Private mZenichTPZnakCislaDomovniho As String = "P"
    
    Private mZenichTPZnakCislaDomovnihoSpecified As Boolean = false
    
    Private mZenichTPCisloOrientacni As String = "0"
    
    Private mZenichTPCisloOrientacniSpecified As Boolean = false
    
    Private mZenichTPZnakCislaOrientacniho As String = ""
    
    Private mZenichDatumRozvoduOvdoveni As String = ""
    
    Private mZenichDatumRozvoduOvdoveniSpecified As Boolean = false
    
    ''' <summary>
    ''' The mNevesta fields mirror the mZenich fields one for one, with the same defaults and the
    ''' same pairing with ...Specified flags. A change to one group usually has to be repeated in
    ''' the other.
    ''' </summary>
    Private mNevestaPohlavi As String = ""
    
    Private mNevestaJmeno As String = ""
    
    Private mNevestaPrijmeni As String = ""
    
    Private mNevestaRodneCislo As String = "0"
    
    Private mNevestaRodinnyStav As String = "0"
    
    Private mNevestaVzdelani As String = "0"
    
    Private mNevestaObcanstvi As String = ""
    
    Private mNevestaStatNarozeni As String = ""
    
    Private mNevestaStatNarozeniSpecified As Boolean = false
    
    Private mNevestaCizinec As String = "0"
    
    Private mNevestaCizinecSpecified As Boolean = false
    
    Private mNevestaTPStat As String = ""
    
    Private mNevestaTPStatSpecified As Boolean = false
    
    Private mNevestaTPOkres As String = ""
    
    Private mNevestaTPObec As String = ""
    
    Private mNevestaTPCastObce As String = ""
    
    Private mNevestaTPCastObceSpecified As Boolean = false
    
    Private mNevestaTPMestskaCast As String = ""
    
    Private mNevestaTPMestskaCastSpecified As Boolean = false
    
    Private mNevestaTPUlice As String = ""
    
    Private mNevestaTPCisloDomovni As String = "0"
    
    Private mNevestaTPCisloDomovniSpecified As Boolean = false
    
    ''' <summary>
    ''' As with the first group, the "P" default appears in the XML only once ZNAKDCNSpecified is
    ''' True.
    ''' </summary>
    Private mNevestaTPZnakCislaDomovniho As String = "P"
    
    Private mNevestaTPZnakCislaDomovnihoSpecified As Boolean = false
    
    Private mNevestaTPCisloOrientacni As String = "0"
    
    Private mNevestaTPCisloOrientacniSpecified As Boolean = false
    
    Private mNevestaTPZnakCislaOrientacniho As String = ""
    
    Private mNevestaDatumRozvoduOvdoveni As String = ""
    
    Private mNevestaDatumRozvoduOvdoveniSpecified As Boolean = false
    
    ''' <summary>
    ''' The setter is kept but ignores its value because XmlSerializer writes only properties that
    ''' have both a getter and a setter. With it, lang="cz" appears in every output, and reading a
    ''' document with a different lang still leaves "cz".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property lang() As String
        Get
            Return Me.mLanguageField
        End Get
        Set
            'Ignore changes
        End Set
    End Property
    
    ''' <summary>
    ''' The plain String properties are written as XML attributes whenever their value is not
    ''' Nothing. On reading, a missing attribute leaves the field at its initializer value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property vykaz_ID() As String
        Get
            Return Me.mVykaz_ID
        End Get
        Set
            Me.mVykaz_ID = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MATOKR() As String
        Get
            Return Me.mMatrikaOkres
        End Get
        Set
            Me.mMatrikaOkres = value
        End Set
    End Property
    
    ''' <summary>
    ''' MATZUJ starts as "0", so output produced without ever setting it carries MATZUJ="0" and not
    ''' an empty attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MATZUJ() As String
        Get
            Return Me.mMatrikaZUJ
        End Get
        Set
            Me.mMatrikaZUJ = value
        End Set
    End Property
    
    ''' <summary>
    ''' NAZEVS is stored in mMatrikaObec, not in a field carrying its own name. The OBEC property
    ''' further down uses a different field.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property NAZEVS() As String
        Get
            Return Me.mMatrikaObec
        End Get
        Set
            Me.mMatrikaObec = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property ZM() As String
        Get
            Return Me.mZM
        End Get
        Set
            Me.mZM = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer recognises a Boolean named after a member plus "Specified". If ZM="X" and
    ''' ZMSpecified=False, no ZM attribute is written; with True, ZM="X" is written. XmlIgnore keeps
    ''' the flag itself out of the XML, and on reading the serializer sets it to True when ZM is
    ''' present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ZMSpecified() As Boolean
        Get
            Return Me.mZMSpecified
        End Get
        Set
            Me.mZMSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property OBDOBI() As String
        Get
            Return Me.mObdobi
        End Get
        Set
            Me.mObdobi = value
        End Set
    End Property
    
    ''' <summary>
    ''' OBEC reads and writes mMistoSnatku, which is separate from mMatrikaObec behind NAZEVS.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property OBEC() As String
        Get
            Return Me.mMistoSnatku
        End Get
        Set
            Me.mMistoSnatku = value
        End Set
    End Property
    
    ''' <summary>
    ''' KDE and KDY are stored in mMistoPorizeni and mDatumPorizeni. Both are plain strings, so any
    ''' date format the caller supplies is written unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property KDE() As String
        Get
            Return Me.mMistoPorizeni
        End Get
        Set
            Me.mMistoPorizeni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property KDY() As String
        Get
            Return Me.mDatumPorizeni
        End Get
        Set
            Me.mDatumPorizeni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MATSV() As String
        Get
            Return Me.mMatrikaSvazek
        End Get
        Set
            Me.mMatrikaSvazek = value
        End Set
    End Property
    
    ''' <summary>
    ''' MATROC, MATLIST and MATCIS default to "0" and are always emitted. Because they are strings,
    ''' a caller can set any text, including non-numeric values.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MATROC() As String
        Get
            Return Me.mMatrikaRocnik
        End Get
        Set
            Me.mMatrikaRocnik = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MATLIST() As String
        Get
            Return Me.mList
        End Get
        Set
            Me.mList = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MATCIS() As String
        Get
            Return Me.mCislo
        End Get
        Set
            Me.mCislo = value
        End Set
    End Property
    
    ''' <summary>
    ''' DASNA is the accessor for mDatumSnatku, even though that field is declared well before this
    ''' property. It keeps the caller's text as it is.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property DASNA() As String
        Get
            Return Me.mDatumSnatku
        End Get
        Set
            Me.mDatumSnatku = value
        End Set
    End Property
    
    ''' <summary>
    ''' JMENO stores its value in mMatrikar, and the first-group first name is held separately by
    ''' JMENOZ.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property JMENO() As String
        Get
            Return Me.mMatrikar
        End Get
        Set
            Me.mMatrikar = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Z-suffixed block from here to DAROZ covers the first person and keeps the same
    ''' attribute-or-flag pattern as the N-suffixed block that follows.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property POHZ() As String
        Get
            Return Me.mZenichPohlavi
        End Get
        Set
            Me.mZenichPohlavi = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property JMENOZ() As String
        Get
            Return Me.mZenichJmeno
        End Get
        Set
            Me.mZenichJmeno = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property PRIJMENIZ() As String
        Get
            Return Me.mZenichPrijmeni
        End Get
        Set
            Me.mZenichPrijmeni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property RCZ() As String
        Get
            Return Me.mZenichRodneCislo
        End Get
        Set
            Me.mZenichRodneCislo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property STAVZ() As String
        Get
            Return Me.mZenichRodinnyStav
        End Get
        Set
            Me.mZenichRodinnyStav = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property VZDEZ() As String
        Get
            Return Me.mZenichVzdelani
        End Get
        Set
            Me.mZenichVzdelani = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property STOBZ() As String
        Get
            Return Me.mZenichObcanstvi
        End Get
        Set
            Me.mZenichObcanstvi = value
        End Set
    End Property
    
    ''' <summary>
    ''' STATZ is written only while STATZSpecified is True, so assigning a value alone is not enough
    ''' to make it appear.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property STATZ() As String
        Get
            Return Me.mZenichTPStat
        End Get
        Set
            Me.mZenichTPStat = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STATZSpecified() As Boolean
        Get
            Return Me.mZenichTPStatSpecified
        End Get
        Set
            Me.mZenichTPStatSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' No DataType is given here, but a String property maps to xs:string by default, so the
    ''' attribute is written the same way as the others.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property STANAZ() As String
        Get
            Return Me.mZenichStatNarozeni
        End Get
        Set
            Me.mZenichStatNarozeni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STANAZSpecified() As Boolean
        Get
            Return Me.mZenichStatNarozeniSpecified
        End Get
        Set
            Me.mZenichStatNarozeniSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' STPRZ and STPRZSpecified both carry XmlIgnore, so setting the flag to True has no effect on
    ''' the XML. The value is available only to code and COM callers.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STPRZ() As String
        Get
            Return Me.mZenichCizinec
        End Get
        Set
            Me.mZenichCizinec = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STPRZSpecified() As Boolean
        Get
            Return Me.mZenichCizinecSpecified
        End Get
        Set
            Me.mZenichCizinecSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' KROKZ and OBECZ have no ...Specified flags, so they are written as empty strings when unset,
    ''' unlike COBCEZ and MESTCZ, which are omitted by default.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property KROKZ() As String
        Get
            Return Me.mZenichTPOkres
        End Get
        Set
            Me.mZenichTPOkres = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property OBECZ() As String
        Get
            Return Me.mZenichTPObec
        End Get
        Set
            Me.mZenichTPObec = value
        End Set
    End Property
    
    ''' <summary>
    ''' COBCEZ and MESTCZ each need their own flag set to True; otherwise they are dropped from the
    ''' output regardless of their text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property COBCEZ() As String
        Get
            Return Me.mZenichTPCastObce
        End Get
        Set
            Me.mZenichTPCastObce = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property COBCEZSpecified() As Boolean
        Get
            Return Me.mZenichTPCastObceSpecified
        End Get
        Set
            Me.mZenichTPCastObceSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MESTCZ() As String
        Get
            Return Me.mZenichTPMestskaCast
        End Get
        Set
            Me.mZenichTPMestskaCast = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MESTCZSpecified() As Boolean
        Get
            Return Me.mZenichTPMestskaCastSpecified
        End Get
        Set
            Me.mZenichTPMestskaCastSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property ULICEZ() As String
        Get
            Return Me.mZenichTPUlice
        End Get
        Set
            Me.mZenichTPUlice = value
        End Set
    End Property
    
    ''' <summary>
    ''' CISDOMZ starts as "0" but is omitted until CISDOMZSpecified is True. Setting CISDOMZ="12"
    ''' together with the flag produces CISDOMZ="12".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property CISDOMZ() As String
        Get
            Return Me.mZenichTPCisloDomovni
        End Get
        Set
            Me.mZenichTPCisloDomovni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CISDOMZSpecified() As Boolean
        Get
            Return Me.mZenichTPCisloDomovniSpecified
        End Get
        Set
            Me.mZenichTPCisloDomovniSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property ZNAKDCZ() As String
        Get
            Return Me.mZenichTPZnakCislaDomovniho
        End Get
        Set
            Me.mZenichTPZnakCislaDomovniho = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ZNAKDCZSpecified() As Boolean
        Get
            Return Me.mZenichTPZnakCislaDomovnihoSpecified
        End Get
        Set
            Me.mZenichTPZnakCislaDomovnihoSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' CISOZ follows the same rule: the "0" default and any assigned number stay out of the XML
    ''' while CISOZSpecified is False.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property CISOZ() As String
        Get
            Return Me.mZenichTPCisloOrientacni
        End Get
        Set
            Me.mZenichTPCisloOrientacni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CISOZSpecified() As Boolean
        Get
            Return Me.mZenichTPCisloOrientacniSpecified
        End Get
        Set
            Me.mZenichTPCisloOrientacniSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' DAROZ is left out unless DAROZSpecified is True, so a record without a date carries no DAROZ
    ''' attribute at all instead of an empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property DAROZ() As String
        Get
            Return Me.mZenichDatumRozvoduOvdoveni
        End Get
        Set
            Me.mZenichDatumRozvoduOvdoveni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DAROZSpecified() As Boolean
        Get
            Return Me.mZenichDatumRozvoduOvdoveniSpecified
        End Get
        Set
            Me.mZenichDatumRozvoduOvdoveniSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' The N-suffixed properties from here to DARONSpecified repeat the Z-suffixed set against the
    ''' mNevesta fields, in the same order and with the same flags.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property POHN() As String
        Get
            Return Me.mNevestaPohlavi
        End Get
        Set
            Me.mNevestaPohlavi = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property JMENON() As String
        Get
            Return Me.mNevestaJmeno
        End Get
        Set
            Me.mNevestaJmeno = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property PRIJMENIN() As String
        Get
            Return Me.mNevestaPrijmeni
        End Get
        Set
            Me.mNevestaPrijmeni = value
        End Set
    End Property
    
    ''' <summary>
    ''' RCN, STAVN and VZDEN default to "0" and lack flags, so they always appear in the output
    ''' unless set to Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property RCN() As String
        Get
            Return Me.mNevestaRodneCislo
        End Get
        Set
            Me.mNevestaRodneCislo = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property STAVN() As String
        Get
            Return Me.mNevestaRodinnyStav
        End Get
        Set
            Me.mNevestaRodinnyStav = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property VZDEN() As String
        Get
            Return Me.mNevestaVzdelani
        End Get
        Set
            Me.mNevestaVzdelani = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property STOBN() As String
        Get
            Return Me.mNevestaObcanstvi
        End Get
        Set
            Me.mNevestaObcanstvi = value
        End Set
    End Property
    
    ''' <summary>
    ''' STATN is stored in mNevestaTPStat and written only while STATNSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property STATN() As String
        Get
            Return Me.mNevestaTPStat
        End Get
        Set
            Me.mNevestaTPStat = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STATNSpecified() As Boolean
        Get
            Return Me.mNevestaTPStatSpecified
        End Get
        Set
            Me.mNevestaTPStatSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' STANAN, like STANAZ, omits DataType and still maps to xs:string. Its presence is controlled
    ''' by STANANSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property STANAN() As String
        Get
            Return Me.mNevestaStatNarozeni
        End Get
        Set
            Me.mNevestaStatNarozeni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STANANSpecified() As Boolean
        Get
            Return Me.mNevestaStatNarozeniSpecified
        End Get
        Set
            Me.mNevestaStatNarozeniSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' STPRN and its flag are both XmlIgnore, so mNevestaCizinec never appears in XML, whatever the
    ''' flag says.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STPRN() As String
        Get
            Return Me.mNevestaCizinec
        End Get
        Set
            Me.mNevestaCizinec = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property STPRNSpecified() As Boolean
        Get
            Return Me.mNevestaCizinecSpecified
        End Get
        Set
            Me.mNevestaCizinecSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property KROKN() As String
        Get
            Return Me.mNevestaTPOkres
        End Get
        Set
            Me.mNevestaTPOkres = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property OBECN() As String
        Get
            Return Me.mNevestaTPObec
        End Get
        Set
            Me.mNevestaTPObec = value
        End Set
    End Property
    
    ''' <summary>
    ''' COBCEN and MESTCN are optional attributes governed by their flags, while the neighbouring
    ''' KROKN, OBECN and ULICEN are always emitted.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property COBCEN() As String
        Get
            Return Me.mNevestaTPCastObce
        End Get
        Set
            Me.mNevestaTPCastObce = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property COBCENSpecified() As Boolean
        Get
            Return Me.mNevestaTPCastObceSpecified
        End Get
        Set
            Me.mNevestaTPCastObceSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property MESTCN() As String
        Get
            Return Me.mNevestaTPMestskaCast
        End Get
        Set
            Me.mNevestaTPMestskaCast = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MESTCNSpecified() As Boolean
        Get
            Return Me.mNevestaTPMestskaCastSpecified
        End Get
        Set
            Me.mNevestaTPMestskaCastSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property ULICEN() As String
        Get
            Return Me.mNevestaTPUlice
        End Get
        Set
            Me.mNevestaTPUlice = value
        End Set
    End Property
    
    ''' <summary>
    ''' CISDOMN keeps its "0" default out of the XML until CISDOMNSpecified becomes True, either
    ''' when a caller sets it or when the serializer reads the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property CISDOMN() As String
        Get
            Return Me.mNevestaTPCisloDomovni
        End Get
        Set
            Me.mNevestaTPCisloDomovni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CISDOMNSpecified() As Boolean
        Get
            Return Me.mNevestaTPCisloDomovniSpecified
        End Get
        Set
            Me.mNevestaTPCisloDomovniSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' ZNAKDCN returns "P" from a new instance, but the attribute is written only when
    ''' ZNAKDCNSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property ZNAKDCN() As String
        Get
            Return Me.mNevestaTPZnakCislaDomovniho
        End Get
        Set
            Me.mNevestaTPZnakCislaDomovniho = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ZNAKDCNSpecified() As Boolean
        Get
            Return Me.mNevestaTPZnakCislaDomovnihoSpecified
        End Get
        Set
            Me.mNevestaTPZnakCislaDomovnihoSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' CISON and CISONSpecified work as a pair: on reading, the flag turns True only when a CISON
    ''' attribute was present.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property CISON() As String
        Get
            Return Me.mNevestaTPCisloOrientacni
        End Get
        Set
            Me.mNevestaTPCisloOrientacni = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CISONSpecified() As Boolean
        Get
            Return Me.mNevestaTPCisloOrientacniSpecified
        End Get
        Set
            Me.mNevestaTPCisloOrientacniSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="string")>  _
    Public Property DARON() As String
        Get
            Return Me.mNevestaDatumRozvoduOvdoveni
        End Get
        Set
            Me.mNevestaDatumRozvoduOvdoveni = value
        End Set
    End Property
    
    ''' <summary>
    ''' DARONSpecified is the last flag in the N group, and DARON appears in the XML only while it
    ''' is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DARONSpecified() As Boolean
        Get
            Return Me.mNevestaDatumRozvoduOvdoveniSpecified
        End Get
        Set
            Me.mNevestaDatumRozvoduOvdoveniSpecified = value
        End Set
    End Property
    
End Class
