' Holds one person's record as a read-only object that COM clients can create and read. The Friend
' constructor fills every field once from a RobNetOsoba, passing each value through the conversion
' helpers and mapping three text codes to enums; nothing changes the fields afterwards. Most data
' fields have a companion ...Stav string copied from the matching source member. The document and
' certificate arrays are exposed both as whole arrays and through count-and-index method pairs,
' which guard against an empty or Nothing array.
Imports Syvafen.KzrCom.srKzr

''' <summary>
''' The ComClass attribute publishes the class to COM under the three fixed GUIDs below. Changing
''' any of them gives the class a new COM identity, so clients registered against the old ids would
''' no longer find it.
''' </summary>
<Microsoft.VisualBasic.ComClass(RobOsoba.ClassId, RobOsoba.InterfaceId, RobOsoba.EventsId)> Public Class RobOsoba

#Region "ComClass ID"
    Public Const ClassId As String = "1d6a4784-5a5c-4465-8f8e-74c6653d17d9"
    Public Const InterfaceId As String = "4077c3cd-f113-4b9f-ae9b-2af74c3c5d0a"
    Public Const EventsId As String = "176f78a3-07c4-42c6-b6f0-4b3d572d59d1"
#End Region

    Private _Aifo As String
    Private _Jmeno As String
    Private _Prijmeni As String
    Private _NarozeniDatum As Date
    Private _NarozeniMistoText As String
    Private _NarozeniOkresText As String
    Private _NarozeniStatText As String
    Private _UmrtiDatum As Date
    Private _UmrtiMistoText As String
    Private _UmrtiOkresText As String
    Private _UmrtiStatText As String
    Private _UmrtiDatumPmRozhodnuti As Date
    Private _StatniObcanstvi As String
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so an instance made with the parameterless
    ''' constructor reports zero documents. The converting constructor replaces it with whatever
    ''' DejPoleDokladu returns, and DokladColObjPocet also accepts Nothing.
    ''' </summary>
    Private _DokladColObj() As RobDoklad = New RobDoklad() {}
    Private _Idds As String
    Private _TypNazevDs As String
    Private _DorucovaciAdresaText As String
    Private _TrvalyPobytObj As RuianAdresa
    Private _DorucovaciAdresaObj As RuianAdresa
    ''' <summary>
    ''' Each ...Stav field holds a string copied through NaString from the source member of the same
    ''' name. This class stores these strings without reading or checking them.
    ''' </summary>
    Private _AifoStav As String
    Private _JmenoStav As String
    Private _PrijmeniStav As String
    Private _NarozeniDatumStav As String
    Private _NarozeniMistoTextStav As String
    Private _UmrtiDatumStav As String
    Private _UmrtiMistoTextStav As String
    Private _UmrtiDatumPmRozhodnutiStav As String
    Private _StatniObcanstviStav As String
    Private _DokladyCislaStav As String
    Private _IddsStav As String
    Private _TrvalyPobytStav As String
    Private _DorucovaciAdresaStav As String
    Private _DatumAktualizace As Date
    Private _DatumOvereni As Date
    Private _Zpusobilost As Integer
    Private _DorucovaciAdresaPostovniPrihradka As String
    Private _DorucovaciAdresaDodavaciSchranka As String
    ''' <summary>
    ''' Created up front so the Status property returns an object even when the parameterless
    ''' constructor is used or the source passed in is Nothing.
    ''' </summary>
    Private _Status As New Status
    Private _DatumZmenyTrvalyPobyt As Date
    Private _JeAdresaUradu As Boolean
    Private _RodnePrijmeni As String
    Private _Pohlavi As Enums.EPohlavi
    Private _RodinnyStavPartnerstvi As Enums.ERodinnyStavPartnerstvi
    Private _OmezeniSvepravnosti As Enums.EOmezeniSvepravnosti
    Private _Email As String
    Private _Telefon As String
    Private _RodnePrijmeniStav As String
    Private _PohlaviStav As String
    Private _RodinnyStavPartnerstviStav As String
    Private _OmezeniSvepravnostiStav As String
    Private _EmailStav As String
    Private _TelefonStav As String
    Private _CertifikatyStav As String
    ''' <summary>
    ''' Same empty-array default as _DokladColObj, for the certificate count and item methods.
    ''' </summary>
    Private _CertifikatColObj() As RobCertifikat = New RobCertifikat() {}

    ''' <summary>
    ''' A public parameterless constructor lets COM clients create the class. It leaves every field
    ''' at its declared or type default: strings Nothing, dates at the Date default, both arrays
    ''' empty and a fresh Status.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Friend, so only code in this assembly can build a filled instance. If osoba is Nothing it
    ''' exits at once, leaving the same defaults as the parameterless constructor. Otherwise it
    ''' assigns each field exactly once and does not keep osoba.
    ''' </summary>
    Friend Sub New(osoba As RobNetOsoba)
        If (osoba Is Nothing) Then
            Exit Sub
        End If
        With osoba
            ' Aifo is the only value converted with GuidNaString; the other text values go through
            ' NaString.
            _Aifo = GuidNaString(.Aifo)
            _AifoStav = NaString(.AifoStav)
            ' The helper turns the source document collection into the array that DokladColObj,
            ' DokladColObjPocet and DokladColObjGetItem read.
            _DokladColObj = RobDokladList.DejPoleDokladu(.DokladColObj)
            _DokladyCislaStav = NaString(.DokladyCislaStav)
            ' A new RuianAdresa is constructed from the source address here, and the same is done
            ' for TrvalyPobytObj below. The properties therefore return objects built by this
            ' class, not the source's own address objects.
            _DorucovaciAdresaObj = New RuianAdresa(.DorucovaciAdresaObj)
            _DorucovaciAdresaStav = NaString(.DorucovaciAdresaStav)
            _DorucovaciAdresaText = NaString(.DorucovaciAdresaText)
            _Idds = NaString(.Idds)
            _IddsStav = NaString(.IddsStav)
            _Jmeno = NaString(.Jmeno)
            _JmenoStav = NaString(.JmenoStav)
            _NarozeniDatum = NaDatum(.NarozeniDatum)
            _NarozeniDatumStav = NaString(.NarozeniDatumStav)
            _NarozeniMistoText = NaString(.NarozeniMistoText)
            _NarozeniMistoTextStav = NaString(.NarozeniMistoTextStav)
            _NarozeniOkresText = NaString(.NarozeniOkresText)
            _NarozeniStatText = NaString(.NarozeniStatText)
            _Prijmeni = NaString(.Prijmeni)
            _PrijmeniStav = NaString(.PrijmeniStav)
            _StatniObcanstvi = NaString(.StatniObcanstvi)
            _StatniObcanstviStav = NaString(.StatniObcanstviStav)
            ' Replaces the default Status created at the field declaration with one built from the
            ' source status.
            _Status = New Status(.Status)
            _TrvalyPobytObj = New RuianAdresa(.TrvalyPobytObj)
            _TrvalyPobytStav = NaString(.TrvalyPobytStav)
            _TypNazevDs = NaString(.TypNazevDs)
            _UmrtiDatum = NaDatum(.UmrtiDatum)
            _UmrtiDatumPmRozhodnuti = NaDatum(.UmrtiDatumPmRozhodnuti)
            _UmrtiDatumPmRozhodnutiStav = NaString(.UmrtiDatumPmRozhodnutiStav)
            _UmrtiDatumStav = NaString(.UmrtiDatumStav)
            _UmrtiMistoText = NaString(.UmrtiMistoText)
            _UmrtiMistoTextStav = NaString(.UmrtiMistoTextStav)
            _UmrtiOkresText = NaString(.UmrtiOkresText)
            _UmrtiStatText = NaString(.UmrtiStatText)
            _DatumAktualizace = NaDatum(.DatumAktualizace)
            _DatumOvereni = NaDatum(.DatumOvereni)
            _DorucovaciAdresaDodavaciSchranka = NaString(.DorucovaciAdresaDodavaciSchranka)
            _DorucovaciAdresaPostovniPrihradka = NaString(.DorucovaciAdresaPostovniPrihradka)
            ' Zpusobilost is the only integer value and is converted with NaInt.
            _Zpusobilost = NaInt(.Zpusobilost)
            _DatumZmenyTrvalyPobyt = NaDatum(.DatumZmenyTrvalyPobyt)
            ' Copied directly without a helper, since it is already a Boolean.
            _JeAdresaUradu = .JeAdresaUradu
            _RodnePrijmeni = NaString(.RodnePrijmeni)
            ' These three values arrive as text codes and are stored as enums through the
            ' DejEnum... functions below. An unrecognised code becomes neuvedeno rather than
            ' raising an error.
            _Pohlavi = DejEnumPohlavi(.Pohlavi)
            _RodinnyStavPartnerstvi = DejEnumRodinnyStavPartnerstvi(.RodinnyStavPartnerstvi)
            _OmezeniSvepravnosti = DejEnumOmezeniSvepravnosti(.OmezeniSvepravnosti)
            _Email = NaString(.Email)
            _Telefon = NaString(.Telefon)
            _RodnePrijmeniStav = NaString(.RodnePrijmeniStav)
            _PohlaviStav = NaString(.PohlaviStav)
            _RodinnyStavPartnerstviStav = NaString(.RodinnyStavPartnerstviStav)
            _OmezeniSvepravnostiStav = NaString(.OmezeniSvepravnostiStav)
            _EmailStav = NaString(.EmailStav)
            _TelefonStav = NaString(.TelefonStav)
            _CertifikatyStav = NaString(.CertifikatyStav)
            ' Certificates are converted last, the same way as documents, into the array read by
            ' CertifikatColObjPocet and CertifikatColObjGetItem.
            _CertifikatColObj = RobCertifikatList.DejPoleCertifikatu(.CertifikatColObj)

        End With
    End Sub

    ''' <summary>
    ''' Matches whole strings against exactly the spellings listed. For example "M" or "muz" gives
    ''' muž, and "Z" or "zena" gives žena. Nothing compares equal to an empty string in VB, so
    ''' Nothing, empty or any other code falls to neuvedeno.
    ''' </summary>
    Private Function DejEnumPohlavi(pohlavi As String) As Enums.EPohlavi
        Select Case pohlavi
            Case "M", "muz"
                Return Enums.EPohlavi.muž
            Case "Z", "zena"
                Return Enums.EPohlavi.žena
            Case Else
                Return Enums.EPohlavi.neuvedeno
        End Select
    End Function
    ''' <summary>
    ''' Accepts three spellings for each answer: "A", "ano" or "ANO" give ano, and "N", "ne" or "NE"
    ''' give ne. Every other value, including Nothing, gives neuvedeno.
    ''' </summary>
    Private Function DejEnumOmezeniSvepravnosti(omezeni As String) As Enums.EOmezeniSvepravnosti
        Select Case omezeni
            Case "A", "ano", "ANO"
                Return Enums.EOmezeniSvepravnosti.ano
            Case "N", "ne", "NE"
                Return Enums.EOmezeniSvepravnosti.ne
            Case Else
                Return Enums.EOmezeniSvepravnosti.neuvedeno
        End Select
    End Function

    ''' <summary>
    ''' Maps the marital or partnership code to one enum member, merging the masculine and feminine
    ''' codes into one value. For example "ZENATY" and "VDANA" both give ženatý_vdaná. Select Case
    ''' compares whole strings, so "ZANIKLEPARTNERSTVISMRTI" reaches its own case and is not caught
    ''' by the shorter "ZANIKLEPARTNERSTVI". The one-letter codes "B" and "C" map to members
    ''' separate from "PARTNERSTVI". Any unlisted code gives neuvedeno.
    ''' </summary>
    Private Function DejEnumRodinnyStavPartnerstvi(omezeni As String) As Enums.ERodinnyStavPartnerstvi
        Select Case omezeni
            Case "SVOBODNY", "SVOBODNA"
                Return Enums.ERodinnyStavPartnerstvi.svobodný_svobodná
            Case "ZENATY", "VDANA"
                Return Enums.ERodinnyStavPartnerstvi.ženatý_vdaná
            Case "ROZVEDENY", "ROZVEDENA"
                Return Enums.ERodinnyStavPartnerstvi.rozvedený_rozvedená
            Case "ZANIKLEMANZELSTVI"
                Return Enums.ERodinnyStavPartnerstvi.zaniklé_manželsetví
            Case "VDOVEC", "VDOVA"
                Return Enums.ERodinnyStavPartnerstvi.vdovec_vdova
            Case "PARTNERSTVI"
                Return Enums.ERodinnyStavPartnerstvi.registovane_partnerství
            Case "ZANIKLEPARTNERSTVIROZHODNUTIM"
                Return Enums.ERodinnyStavPartnerstvi.zaniklé_reg_partnerství_rozhodnutím
            Case "ZANIKLEPARTNERSTVI"
                Return Enums.ERodinnyStavPartnerstvi.zaniklé_reg_partnerství
            Case "ZANIKLEPARTNERSTVISMRTI"
                Return Enums.ERodinnyStavPartnerstvi.zaniklé_reg_partnerství_smrtí
            Case "ODLOUCENY", "ODLOUCENA"
                Return Enums.ERodinnyStavPartnerstvi.odloucený_odloucená
            Case "B"
                Return Enums.ERodinnyStavPartnerstvi.partnerství
            Case "C"
                Return Enums.ERodinnyStavPartnerstvi.zaniklé_partnerství
            Case Else
                Return Enums.ERodinnyStavPartnerstvi.neuvedeno
        End Select

    End Function

    Public ReadOnly Property Aifo() As String
        Get
            Return _Aifo
        End Get
    End Property

    Public ReadOnly Property Prijmeni() As String
        Get
            Return _Prijmeni
        End Get
    End Property

    ''' <summary>
    ''' Holds whatever NaDatum produced in the constructor. On a default-built instance it holds the
    ''' Date type's default value, as do the other date properties.
    ''' </summary>
    Public ReadOnly Property NarozeniDatum() As Date
        Get
            Return _NarozeniDatum
        End Get
    End Property

    Public ReadOnly Property NarozeniMistoText() As String
        Get
            Return _NarozeniMistoText
        End Get
    End Property

    Public ReadOnly Property NarozeniOkresText() As String
        Get
            Return _NarozeniOkresText
        End Get
    End Property

    Public ReadOnly Property NarozeniStatText() As String
        Get
            Return _NarozeniStatText
        End Get
    End Property

    Public ReadOnly Property UmrtiDatum() As Date
        Get
            Return _UmrtiDatum
        End Get
    End Property

    Public ReadOnly Property UmrtiMistoText() As String
        Get
            Return _UmrtiMistoText
        End Get
    End Property

    Public ReadOnly Property UmrtiOkresText() As String
        Get
            Return _UmrtiOkresText
        End Get
    End Property

    Public ReadOnly Property UmrtiStatText() As String
        Get
            Return _UmrtiStatText
        End Get
    End Property

    Public ReadOnly Property UmrtiDatumPmRozhodnuti() As Date
        Get
            Return _UmrtiDatumPmRozhodnuti
        End Get
    End Property

    Public ReadOnly Property StatniObcanstvi() As String
        Get
            Return _StatniObcanstvi
        End Get
    End Property

    ''' <summary>
    ''' For .NET callers this returns the instance's own array, so changing its elements changes
    ''' what this object reports. COM clients can use DokladColObjPocet and DokladColObjGetItem
    ''' instead.
    ''' </summary>
    Public ReadOnly Property DokladColObj() As RobDoklad()
        Get
            Return _DokladColObj
        End Get
    End Property

    Public ReadOnly Property Idds() As String
        Get
            Return _Idds
        End Get
    End Property

    Public ReadOnly Property TypNazevDs() As String
        Get
            Return _TypNazevDs
        End Get
    End Property

    Public ReadOnly Property DorucovaciAdresaText() As String
        Get
            Return _DorucovaciAdresaText
        End Get
    End Property

    ''' <summary>
    ''' Nothing on an instance made with the parameterless constructor. Otherwise it is the
    ''' RuianAdresa built in the converting constructor; the same holds for DorucovaciAdresaObj.
    ''' </summary>
    Public ReadOnly Property TrvalyPobytObj() As RuianAdresa
        Get
            Return _TrvalyPobytObj
        End Get
    End Property

    Public ReadOnly Property DorucovaciAdresaObj() As RuianAdresa
        Get
            Return _DorucovaciAdresaObj
        End Get
    End Property

    Public ReadOnly Property AifoStav() As String
        Get
            Return _AifoStav
        End Get
    End Property

    Public ReadOnly Property JmenoStav() As String
        Get
            Return _JmenoStav
        End Get
    End Property

    Public ReadOnly Property PrijmeniStav() As String
        Get
            Return _PrijmeniStav
        End Get
    End Property

    Public ReadOnly Property NarozeniDatumStav() As String
        Get
            Return _NarozeniDatumStav
        End Get
    End Property

    Public ReadOnly Property NarozeniMistoTextStav() As String
        Get
            Return _NarozeniMistoTextStav
        End Get
    End Property

    Public ReadOnly Property UmrtiDatumStav() As String
        Get
            Return _UmrtiDatumStav
        End Get
    End Property

    Public ReadOnly Property UmrtiMistoTextStav() As String
        Get
            Return _UmrtiMistoTextStav
        End Get
    End Property

    Public ReadOnly Property UmrtiDatumPmRozhodnutiStav() As String
        Get
            Return _UmrtiDatumPmRozhodnutiStav
        End Get
    End Property

    Public ReadOnly Property StatniObcanstviStav() As String
        Get
            Return _StatniObcanstviStav
        End Get
    End Property

    Public ReadOnly Property DokladyCislaStav() As String
        Get
            Return _DokladyCislaStav
        End Get
    End Property

    Public ReadOnly Property IddsStav() As String
        Get
            Return _IddsStav
        End Get
    End Property

    Public ReadOnly Property TrvalyPobytStav() As String
        Get
            Return _TrvalyPobytStav
        End Get
    End Property

    Public ReadOnly Property DorucovaciAdresaStav() As String
        Get
            Return _DorucovaciAdresaStav
        End Get
    End Property

    Public ReadOnly Property DatumAktualizace() As Date
        Get
            Return _DatumAktualizace
        End Get
    End Property

    Public ReadOnly Property DatumOvereni() As Date
        Get
            Return _DatumOvereni
        End Get
    End Property

    Public ReadOnly Property Jmeno() As String
        Get
            Return _Jmeno
        End Get
    End Property

    Public ReadOnly Property DorucovaciAdresaPostovniPrihradka() As String
        Get
            Return _DorucovaciAdresaPostovniPrihradka
        End Get
    End Property

    Public ReadOnly Property DorucovaciAdresaDodavaciSchranka() As String
        Get
            Return _DorucovaciAdresaDodavaciSchranka
        End Get
    End Property

    ''' <summary>
    ''' Holds whatever NaInt produced in the constructor, or 0 on a default-built instance.
    ''' </summary>
    Public ReadOnly Property Zpusobilost() As Integer
        Get
            Return _Zpusobilost
        End Get
    End Property


    Public ReadOnly Property Status() As Status
        Get
            Return _Status
        End Get
    End Property


    Public ReadOnly Property DatumZmenyTrvalyPobyt() As Date
        Get
            Return _DatumZmenyTrvalyPobyt
        End Get
    End Property
    Public ReadOnly Property JeAdresaUradu() As Boolean
        Get
            Return _JeAdresaUradu
        End Get
    End Property

    Public ReadOnly Property RodnePrijmeni() As String
        Get
            Return _RodnePrijmeni
        End Get
    End Property
    ''' <summary>
    ''' Holds the enum chosen by DejEnumPohlavi. The original text code is not kept; only
    ''' PohlaviStav keeps its companion string.
    ''' </summary>
    Public ReadOnly Property Pohlavi() As Enums.EPohlavi
        Get
            Return _Pohlavi
        End Get
    End Property
    Public ReadOnly Property RodinnyStavPartnerstvi() As Enums.ERodinnyStavPartnerstvi
        Get
            Return _RodinnyStavPartnerstvi
        End Get
    End Property
    Public ReadOnly Property OmezeniSvepravnosti() As Enums.EOmezeniSvepravnosti
        Get
            Return _OmezeniSvepravnosti
        End Get
    End Property
    Public ReadOnly Property Email() As String
        Get
            Return _Email
        End Get
    End Property
    Public ReadOnly Property Telefon() As String
        Get
            Return _Telefon
        End Get
    End Property
    Public ReadOnly Property RodnePrijmeniStav() As String
        Get
            Return _RodnePrijmeniStav
        End Get
    End Property
    Public ReadOnly Property PohlaviStav() As String
        Get
            Return _PohlaviStav
        End Get
    End Property
    Public ReadOnly Property RodinnyStavPartnerstviStav() As String
        Get
            Return _RodinnyStavPartnerstviStav
        End Get
    End Property
    Public ReadOnly Property OmezeniSvepravnostiStav() As String
        Get
            Return _OmezeniSvepravnostiStav
        End Get
    End Property
    Public ReadOnly Property EmailStav() As String
        Get
            Return _EmailStav
        End Get
    End Property
    Public ReadOnly Property TelefonStav() As String
        Get
            Return _TelefonStav
        End Get
    End Property
    Public ReadOnly Property CertifikatyStav() As String
        Get
            Return _CertifikatyStav
        End Get
    End Property
    ''' <summary>
    ''' Returns the instance's own array, just as DokladColObj does for documents.
    ''' </summary>
    Public ReadOnly Property CertifikatColObj() As RobCertifikat()
        Get
            Return _CertifikatColObj
        End Get
    End Property


    ''' <summary>
    ''' Returns 0 when the array is Nothing, otherwise its Length. DokladColObjGetItem relies on
    ''' this so that a Nothing array is treated as an empty one.
    ''' </summary>
    Public Function DokladColObjPocet() As Integer

        Dim aPocet As Integer = 0

        Try
            ' Needed because the field can be replaced by the converting constructor with whatever
            ' DejPoleDokladu returns.
            If _DokladColObj Is Nothing Then
                aPocet = 0
            Else
                aPocet = _DokladColObj.Length
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return aPocet
    End Function

    ''' <summary>
    ''' Returns the document at a zero-based index. With 3 documents, index 2 returns the third one,
    ''' while index 3 fails the check 3 &gt; 2 and throws a message naming 2 as the maximum index.
    ''' When the list is empty or Nothing, it returns Nothing for any index without throwing.
    ''' </summary>
    Public Function DokladColObjGetItem(aIndex As Integer) As RobDoklad

        Dim aPocet As Integer = 0
        Dim aDoklad As RobDoklad = Nothing

        Try
            aPocet = DokladColObjPocet()

            If (aPocet > 0) Then
                ' Only the upper bound is tested here. A negative index passes this check and
                ' reaches the array access, which raises the runtime's own index exception.
                If aIndex > aPocet - 1 Then
                    Throw New Exception("Dotaz na prvek " & aIndex & " ze seznamu RobDoklad je mimo rozsah. Maximální index v seznamu RobDoklad je " & aPocet - 1 & ".")
                End If
                ' Returns the stored element itself, so for .NET callers changes made to it show
                ' through DokladColObj too.
                aDoklad = _DokladColObj(aIndex)
            End If

        Catch ex As Exception
            ' Every exception, including the range message above, is passed on to the caller
            ' unchanged in type and message.
            Throw ex
        End Try
        Return aDoklad
    End Function

    ''' <summary>
    ''' Same logic as DokladColObjPocet, applied to the certificate array.
    ''' </summary>
    Public Function CertifikatColObjPocet() As Integer

        Dim aPocet As Integer = 0

        Try
            If _CertifikatColObj Is Nothing Then
                aPocet = 0
            Else
                aPocet = _CertifikatColObj.Length
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return aPocet
    End Function

    ''' <summary>
    ''' Follows the same rules as DokladColObjGetItem. An empty or Nothing certificate list gives
    ''' Nothing, an index above Length - 1 throws with the maximum index in the message, and a
    ''' negative index fails at the array access.
    ''' </summary>
    Public Function CertifikatColObjGetItem(aIndex As Integer) As RobCertifikat

        Dim aPocet As Integer = 0
        Dim aCertifikat As RobCertifikat = Nothing

        Try
            aPocet = CertifikatColObjPocet()

            If (aPocet > 0) Then
                If aIndex > aPocet - 1 Then
                    ' For example, with one certificate, index 1 fails 1 > 0 and the message
                    ' reports 0 as the maximum index.
                    Throw New Exception("Dotaz na prvek " & aIndex & " ze seznamu RobCertifikat je mimo rozsah. Maximální index v seznamu RobCertifikat je " & aPocet - 1 & ".")
                End If
                aCertifikat = _CertifikatColObj(aIndex)
            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return aCertifikat
    End Function

End Class
