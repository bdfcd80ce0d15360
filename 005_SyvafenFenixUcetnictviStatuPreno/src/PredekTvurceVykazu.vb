' Builds the shared parts of statement XML. It tracks how far building of the current statement
' may go, pads numeric codes and fills the common header plus the responsible and contact persons.
' It also wraps a serialized statement into an envelope, signed when a certificate is given. The
' Kontrola functions check one person's data, asking the user through message boxes, and return a
' state; the Set methods record that state per person and raise the overall state, which only
' grows until ResetStavTvorbyVykazu. The Nastav header methods copy a person into the header only
' while the gating state is still Pokracovat. SestavitStringXmlZpravaVykazu serializes envelope
' and statement separately, then splices them together as text before optional signing.
Imports System.Collections.Generic
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.Security.Cryptography.X509Certificates
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base
Imports System.Xml
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Holds the build state per instance, so the same instance carries escalated states from one
''' statement to the next until it is reset.
''' </summary>
Public Class PredekTvurceVykazu

    Friend Const DATUM_FORMAT_MESSAGE As String = "yyyy-MM-ddTHH:mm:ss.0Z"
    ''' <summary>
    ''' Eight zero placeholders pad shorter numbers with leading zeros, e.g. 1234567 becomes
    ''' 01234567; longer numbers are kept whole, not cut.
    ''' </summary>
    Friend Const ICO_FORMAT As String = "00000000"
    ''' <summary>
    ''' Date-only pattern; formatting a date through it and parsing the text back with CDate drops
    ''' the time of day.
    ''' </summary>
    Friend Const DATUM_FORMAT_ISO = "yyyy-MM-dd"

#Region " Členské proměnné "

    ''' <summary>
    '''     Obsahuje výčet kódů platných měn.
    ''' </summary>
    Public Enum EMenaKodVycet As Integer
        ''' <summary>
        ''' The header receives the member name produced by ToString, and only CZK is ever written
        ''' in the shown code.
        ''' </summary>
        CZK = 0
        EUR = 1
    End Enum

    ''' <summary>
    '''     Řádovost finanční částky
    ''' </summary>
    Public Enum EFinancniCastkaRad As Integer
        ''' <summary>
        ''' The header gets either Jednotky or Tisice depending on a per-year setting; Miliony is
        ''' not chosen anywhere in the shown code.
        ''' </summary>
        Jednotky = 1
        Tisice = 1000
        Miliony = 1000000
    End Enum
    ''' <summary>
    '''     Výčet stavu, který z dané tvorby vyplývá
    ''' </summary>
    Public Enum EStavTvorbyVykazu
        ''' <summary>
        '''     Pokračuje se v tvorbě výkazu.
        ''' </summary>
        Pokracovat = 0
        ''' <summary>
        '''     Pokračuje se v tvorbě výkazu. Některé části jsou vynechány.
        ''' </summary>
        PokracovatVynechatUdajKontaktniOsoba = 1
        ''' <summary>
        '''     Tvorba výkazu je zastavena.
        ''' </summary>
        VynechatVykaz = 2
        ''' <summary>
        '''     Celá tvorba hromadné dávky je ukončena.
        ''' </summary>
        Zastavit = 3
        ' The same values under the names the main program (058) uses.
        JePripraven = Pokracovat
        ''' <summary>
        ''' The aliases share the underlying values, so = and &lt; comparisons treat them exactly
        ''' like the originals; the numeric order 0 to 3 is a severity scale that the escalation and
        ''' the header gating rely on.
        ''' </summary>
        TvorbaPrerusena = Zastavit
        Prerusen = Zastavit
    End Enum


    ''' <summary>
    '''     Stavy hlavičky výkazu
    ''' </summary>
    Friend Enum ETypHlavicky As Integer
        ''' <summary>
        '''     Účetní závěrka
        ''' </summary>
        Ucetni
        ''' <summary>
        '''     KONS 01-04
        ''' </summary>
        Konsolidacni
    End Enum
    ''' <summary>
    '''     Stav tvorby výkazu.
    ''' </summary>
    Private _StavTvorbyVykazu As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
    ''' <summary>
    ''' Per-person results of the last check; each one is written only through its Set method or by
    ''' the reset, and every Set call also escalates the overall state.
    ''' </summary>
    Private _stavTvorbyTestOsobaVyplnujici As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
    Private _stavTvorbyTestOsobaKontrolujici As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
    Private _stavTvorbyTestOsobaKontaktni As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
    Private _stavTvorbyTestOsobaKontaktniRozpocet As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat

#End Region

#Region " Vlastnosti "

    ''' <summary>
    '''     Označuje stav, který z dané tvorby vyplývá
    ''' </summary>
    Public Property StavTvorbyVykazu As EStavTvorbyVykazu
        Get
            Return _StavTvorbyVykazu
        End Get
        Set(value As EStavTvorbyVykazu)
            ' Direct assignment bypasses escalation, so unlike the Set methods this setter can
            ' lower the overall state.
            _StavTvorbyVykazu = value
        End Set
    End Property
    ''' <summary>
    '''     Stav, který z dané tvorby, získaný z kontroly dat vyplňující osoby a osoby odpovědí.
    ''' </summary>
    Public ReadOnly Property StavTvorbyTestOsobaVyplnujici As EStavTvorbyVykazu
        Get
            Return _stavTvorbyTestOsobaVyplnujici
        End Get
    End Property
    ''' <summary>
    '''     Stav, který z dané tvorby, získaný z kontroly dat vyplňující osoby a osoby odpovědí.
    ''' </summary>
    Public ReadOnly Property StavTvorbyTestOsobaKontrolujici As EStavTvorbyVykazu
        Get
            Return _stavTvorbyTestOsobaKontrolujici
        End Get
    End Property

    ''' <summary>
    ''' The overall state is escalated first and then the per-person value is stored; both are
    ''' needed because the header methods for responsible persons read the per-person value, while
    ''' NastavHlavickuVykazu_Ifc reads the overall one.
    ''' </summary>
    Public Sub SetStavTvorbyTestOsobaVyplnujici(ByVal value As EStavTvorbyVykazu)
        SetStavTvorbyTestOsobaOdpovedna(value)
        _stavTvorbyTestOsobaVyplnujici = value
    End Sub

    Public Sub SetStavTvorbyTestOsobaKontrolujici(ByVal value As EStavTvorbyVykazu)
        SetStavTvorbyTestOsobaOdpovedna(value)
        _stavTvorbyTestOsobaKontrolujici = value
    End Sub

    ''' <summary>
    ''' Raises the overall state to value only when value is more severe and never lowers it.
    ''' Example: overall VynechatVykaz (2) with value PokracovatVynechatUdajKontaktniOsoba (1): 2
    ''' &lt; 1 is false, so it stays 2. A value of Pokracovat matches no branch and changes nothing.
    ''' </summary>
    Private Sub SetStavTvorbyTestOsobaOdpovedna(ByVal value As EStavTvorbyVykazu)

        ' Each branch tests value for equality, so at most one branch fires and the order of the
        ' three checks makes no difference.
        If value = EStavTvorbyVykazu.Zastavit And _StavTvorbyVykazu < EStavTvorbyVykazu.Zastavit Then
            _StavTvorbyVykazu = EStavTvorbyVykazu.Zastavit
        End If

        If value = EStavTvorbyVykazu.VynechatVykaz And _StavTvorbyVykazu < EStavTvorbyVykazu.VynechatVykaz Then
            _StavTvorbyVykazu = EStavTvorbyVykazu.VynechatVykaz
        End If

        If value = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba And _StavTvorbyVykazu < EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then
            _StavTvorbyVykazu = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba
        End If

    End Sub
    ''' <summary>
    '''     Stav, který z dané tvorby, získaný z kontroly dat kontaktní osoby.
    ''' </summary>
    Public ReadOnly Property StavTvorbyTestOsobaKontaktni As EStavTvorbyVykazu
        Get
            Return _stavTvorbyTestOsobaKontaktni
        End Get
    End Property

    Public ReadOnly Property StavTvorbyTestOsobaKontaktniRozpocet As EStavTvorbyVykazu
        Get
            Return _stavTvorbyTestOsobaKontaktniRozpocet
        End Get
    End Property

    ''' <summary>
    ''' Contact persons share the same escalation as responsible persons, so a failed contact check
    ''' also raises the overall state.
    ''' </summary>
    Public Sub SetStavTvorbyTestOsobaKontaktni(ByVal value As EStavTvorbyVykazu)
        SetStavTvorbyTestOsobaOdpovedna(value)
        _stavTvorbyTestOsobaKontaktni = value
    End Sub

    Public Sub SetStavTvorbyTestOsobaKontaktniRozpocet(ByVal value As EStavTvorbyVykazu)
        SetStavTvorbyTestOsobaOdpovedna(value)
        _stavTvorbyTestOsobaKontaktniRozpocet = value
    End Sub


#End Region

#Region " Metody "

    ''' <summary>
    ''' Needed before each new statement: the Set methods only ever raise the overall state, so
    ''' without a reset a skipped statement would leave later statements built by this instance in
    ''' the raised state.
    ''' </summary>
    Public Sub ResetStavTvorbyVykazu()
        Me.StavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
        _stavTvorbyTestOsobaVyplnujici = EStavTvorbyVykazu.Pokracovat
        _stavTvorbyTestOsobaKontrolujici = EStavTvorbyVykazu.Pokracovat
        _stavTvorbyTestOsobaKontaktni = EStavTvorbyVykazu.Pokracovat
        _stavTvorbyTestOsobaKontaktniRozpocet = EStavTvorbyVykazu.Pokracovat
    End Sub


    ''' <summary>
    ''' String overloads convert with CInt first, so "7" gives "07"; text that is not numeric or
    ''' lies beyond the Int32 range makes CInt throw. Values wider than the pattern are not
    ''' truncated: 123 gives "123".
    ''' </summary>
    Protected Function F2(ByVal vstup As String) As String
        Return Format(CInt(vstup), "00")
    End Function

    ''' <summary>
    ''' F3 is Shared and Friend, unlike its sibling overloads, so code elsewhere in the assembly can
    ''' call it without an instance.
    ''' </summary>
    Friend Shared Function F3(ByVal vstup As String) As String
        Return Format(CInt(vstup), "000")
    End Function

    Protected Function F4(ByVal vstup As String) As String
        Return Format(CInt(vstup), "0000")
    End Function

    Protected Function F5(ByVal vstup As String) As String
        Return Format(CInt(vstup), "00000")
    End Function

    ''' <summary>
    ''' Pads through ICO_FORMAT, so "1234567" becomes "01234567".
    ''' </summary>
    Protected Function F8(ByVal vstup As String) As String
        Return Format(CInt(vstup), ICO_FORMAT)
    End Function

    ''' <summary>
    ''' Integer overloads format without conversion; a negative number keeps its sign before the
    ''' padding, e.g. -5 with "00" gives "-05".
    ''' </summary>
    Protected Function F2(ByVal vstup As Integer) As String
        Return Format(vstup, "00")
    End Function

    Friend Shared Function F3(ByVal vstup As Integer) As String
        Return Format(vstup, "000")
    End Function

    Protected Function F4(ByVal vstup As Integer) As String
        Return Format(vstup, "0000")
    End Function

    Protected Function F5(ByVal vstup As Integer) As String
        Return Format(vstup, "00000")
    End Function

    Protected Function F8(ByVal vstup As Integer) As String
        Return Format(vstup, ICO_FORMAT)
    End Function

    ''' <summary>
    ''' Double overloads round through CInt, which rounds halves to even: 2.5 gives "02" and 3.5
    ''' gives "04".
    ''' </summary>
    Protected Function F2(ByVal vstup As Double) As String
        Return Format(CInt(vstup), "00")
    End Function

    Friend Shared Function F3(ByVal vstup As Double) As String
        Return Format(CInt(vstup), "000")
    End Function

    Protected Function F4(ByVal vstup As Double) As String
        Return Format(CInt(vstup), "0000")
    End Function

    Protected Function F5(ByVal vstup As Double) As String
        Return Format(CInt(vstup), "00000")
    End Function

    Protected Function F8(ByVal vstup As Double) As String
        Return Format(CInt(vstup), ICO_FORMAT)
    End Function

#End Region

    ''' <summary>
    ''' The namespace is looked up from the runtime type, so an instance of a derived class gets its
    ''' own type's entry; a Nothing argument throws on GetType.
    ''' </summary>
    Protected Function PridatNamespaceDleTypuVykazu(ObjVykaz As Object) As String
        Return XMLTools.GetXmlNamespaceVykazu(ObjVykaz.GetType)
    End Function

    ''' <summary>
    ''' Metoda zajschová kopii existující metody v Tvůrcích některých typů výkazů.
    ''' </summary>
    Protected Function SestavitStringXmlZpravaVykazu(ByVal ObjVykaz As Object, ByVal Cert As X509Certificate2) As String

        ' A missing statement yields an empty string rather than an empty envelope.
        If ObjVykaz Is Nothing Then Return String.Empty

        Dim msg As New Inbox52.MessageType
        Dim hd As New Inbox52.MessageHeaderType
        Dim bd As New Inbox52.MessageBodyType
        Dim ft As New Inbox52.MessageFooterType

        ' The DatumCasType instance must exist before the With block assigns its Value.
        hd.DateTimeCreated = New Inbox52.DatumCasType
        With hd
            ' The seconds are always followed by a literal ".0" and "Z"; the time itself comes
            ' from UtcNow.
            .DateTimeCreated.Value = Format(DateTime.UtcNow, DATUM_FORMAT_MESSAGE)
            .MessageId = New Inbox52.MessageIdType
            ' A fresh GUID on every call, so each envelope gets a distinct message id even when
            ' the same statement is sent twice.
            .MessageId.Value = System.Guid.NewGuid.ToString
        End With

        bd.Item = ObjVykaz

        ' The footer goes out without attachments or a signature; a signature is added afterwards
        ' to the text, and only when a certificate is passed.
        ft.Prilohy = Nothing
        ft.Signature = Nothing

        With msg
            ' A fixed ID attribute on the envelope root, set before serialization so it is present
            ' in the text handed to the signer.
            .ID = "elementToSign"
            .MessageHeader = hd
            ' The envelope body stays an empty element, so the serialized envelope contains an
            ' empty MessageBody that the separately serialized statement replaces below.
            .MessageBody = New Inbox52.MessageBodyType
            .MessageFooter = ft
        End With

        Dim jmennyProstor As String = PridatNamespaceDleTypuVykazu(ObjVykaz)
        ' Statement and envelope are serialized separately, which lets the statement carry its own
        ' type-specific namespace.
        Dim xVykaz As String = TvurceXML.SerializujObjekt(ObjVykaz, TvurceXML.ETypKSerializaci.Vykaz, jmennyProstor)
        Dim xSchranka As String = TvurceXML.SerializujObjekt(msg, TvurceXML.ETypKSerializaci.Message)


        ' Records the application version and the local build time (Now, not UTC like the header
        ' stamp) as an XML comment.
        Dim FenixComment As String = vbNewLine & "<!-- Fenix-USP verze " & My.Application.Info.Version.ToString() & ", XML sestaveno " & Format(Now) & " -->"
        ' Only this exact declaration text is replaced. This removes the statement's own XML
        ' declaration, which may not appear inside an element, and puts the comment in its place.
        xVykaz = Replace(xVykaz, "<?xml version=""1.0"" encoding=""UTF-8"" ?>", FenixComment)
        xVykaz = "<cus:MessageBody>" & xVykaz & vbNewLine & "</cus:MessageBody>"

        ' A plain text splice: the empty body must serialize as exactly this self-closing tag,
        ' otherwise the statement is not inserted.
        xSchranka = Replace(xSchranka, "<cus:MessageBody />", xVykaz)

        ' Renames the root from the serialized class name to cus:Message in both the start and the
        ' end tag; the trailing space in the start pattern keeps the root's attributes in place.
        xSchranka = Replace(xSchranka, "<MessageType ", "<cus:Message ")
        xSchranka = Replace(xSchranka, "</MessageType>", "</cus:Message>")

        ' Without a certificate the unsigned envelope text is returned as built.
        If Cert IsNot Nothing Then
            ' The signer receives the envelope text, the certificate and the footer element name.
            Dim xPodepsana As String = Podepisovac.PodepsatZpravu(xSchranka, Cert, "cus:MessageFooter")
            ' Reparsing with whitespace preserved keeps the layout of the signed content intact,
            ' since changing whitespace inside signed XML changes its digest. LoadXml throws if
            ' the signer's output is not well-formed.
            Dim xmlDokument As New XmlDocument With {.PreserveWhitespace = True}
            xmlDokument.LoadXml(xPodepsana)
            xPodepsana = xmlDokument.OuterXml
            xSchranka = CStr(IIf(xPodepsana IsNot Nothing, xPodepsana, xSchranka))
        End If

        Dim xmlTmp As String = xSchranka
        SestavitStringXmlZpravaVykazu = xmlTmp

    End Function

    ''' <summary>
    ''' Metoda nastaví obecné proměnné pro všechny výkazy a údaje kontaktní osoby.
    ''' </summary>
    ''' <param name="hlavicka">Hlavička se nastavovanými hodnotami.</param>
    ''' <param name="vykaz">Objekt výkazu.</param>
    ''' <param name="typOrganizace">Typ organizace.</param>
    Friend Sub NastavHlavickuVykazu_Ifc(ByRef hlavicka As Base.IVykazHlavicka, vykaz As PredekUcetniVykaz, typOrganizace As UcetniJednotka.ETypOrg)

        ' The common header is filled first; that step throws when hlavicka is Nothing, before any
        ' person is touched.
        NastavObecnouHlavickuVykazu_Ifc(hlavicka, vykaz, typOrganizace)

        'Osoba kontaktní
        If Me.StavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat Then

            ' Reached only while the overall state is exactly Pokracovat. Unlike the other two
            ' header methods, any raised state blocks it, even one that came from another person's
            ' check.
            Dim kontaktniOsoba As IOsobaKontaktni = vykaz.GetOsobaKontaktni

            ' Incomplete contact data is skipped without notice; the header must implement
            ' IVykazHlavickaOsobaKontaktni or the cast throws.
            If KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(kontaktniOsoba) Then
                CType(hlavicka, IVykazHlavickaOsobaKontaktni).SetOsobaKontaktni(
                    kontaktniOsoba.JmenoValue,
                    kontaktniOsoba.EmailValue,
                    kontaktniOsoba.TelefonValue)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Metoda nastaví obecné proměnné pro Účetní závěrku a údaje osoby vyplňující a kontrolující.
    ''' </summary>
    ''' <param name="hlavicka">Hlavička se nastavovanými hodnotami.</param>
    ''' <param name="vykaz">Objekt výkazu.</param>
    ''' <param name="typOrganizace">Typ organizace.</param>
    Friend Sub NastavUcetStatniZaverecnyHlavickaVykazu_Ifc(ByRef hlavicka As Base.IVykazHlavicka, vykaz As PredekUcetniVykaz, typOrganizace As UcetniJednotka.ETypOrg)

        NastavObecnouHlavickuVykazu_Ifc(hlavicka, vykaz, typOrganizace)

        ' Because the states start at Pokracovat (0), "below PokracovatVynechatUdajKontaktniOsoba"
        ' means exactly Pokracovat. Each person is gated by its own recorded state, so a rejected
        ' checker does not drop the filler.
        If Me.StavTvorbyTestOsobaVyplnujici < EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then

            Dim osobaVyplnujici As IOsobaOdpovedna = vykaz.GetOsobaVyplnujici

            ' Written only for complete data; the cast throws if the header does not implement
            ' IVykazHlavickaOsobaOdpovedna.
            If KontrolaVykazu.JeOdpovednaOsobaVykazuKompletni(osobaVyplnujici) Then
                With osobaVyplnujici
                    CType(hlavicka, IVykazHlavickaOsobaOdpovedna).SetOsobaVyplnujici(
                        .JmenoValue,
                        .EmailValue,
                        .TelefonValue)
                End With
            End If

        End If

        ' Independent of the filler branch above, so both persons, one of them or neither may end
        ' up in the header.
        If Me.StavTvorbyTestOsobaKontrolujici < EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then

            Dim osobaKontrolujici As IOsobaOdpovedna = vykaz.GetOsobaKontrolujici

            If KontrolaVykazu.JeOdpovednaOsobaVykazuKompletni(osobaKontrolujici) Then
                With osobaKontrolujici
                    CType(hlavicka, IVykazHlavickaOsobaOdpovedna).SetOsobaKontrolujici(
                        .JmenoValue,
                        .EmailValue,
                        .TelefonValue)
                End With
            End If

        End If

    End Sub

    ''' <summary>
    ''' Metoda nastaví obecné proměnné výkazu a údaje kontaktní osoby a kontaktní osoby pro rozpočet.
    ''' </summary>
    ''' <param name="hlavicka">Hlavička se nastavovanými hodnotami.</param>
    ''' <param name="vykaz">Objekt výkazu.</param>
    ''' <param name="typOrganizace">Typ organizace.</param>
    Friend Sub NastavHlavickuVykazu_OsobaKontaktniRozpocet_Ifc(ByRef hlavicka As Base.IVykazHlavicka, vykaz As PredekUcetniVykaz, typOrganizace As UcetniJednotka.ETypOrg)

        NastavObecnouHlavickuVykazu_Ifc(hlavicka, vykaz, typOrganizace)

        'Osoba kontaktní
        If Me.StavTvorbyTestOsobaKontaktni < EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then

            ' Gated by the contact's own recorded state, not by the overall state as in
            ' NastavHlavickuVykazu_Ifc.
            Dim kontaktniOsoba As IOsobaKontaktni = vykaz.GetOsobaKontaktni

            If KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(kontaktniOsoba) Then
                With kontaktniOsoba
                    CType(hlavicka, IVykazHlavickaOsobaKontaktni).SetOsobaKontaktni(
                        kontaktniOsoba.JmenoValue,
                        kontaktniOsoba.EmailValue,
                        kontaktniOsoba.TelefonValue)
                End With
            End If

        End If

        ' The budget contact has its own state, its own getter and its own header interface,
        ' IVykazHlavickaOsobaKontaktniRozpocet.
        If Me.StavTvorbyTestOsobaKontaktniRozpocet < EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba Then

            Dim kontaktniOsobaRozpoctu As IOsobaKontaktni = vykaz.GetOsobaKontaktniRozpocet

            If KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(kontaktniOsobaRozpoctu) Then
                With kontaktniOsobaRozpoctu
                    CType(hlavicka, IVykazHlavickaOsobaKontaktniRozpocet).SetOsobaKontaktniRozpocet(
                        kontaktniOsobaRozpoctu.JmenoValue,
                        kontaktniOsobaRozpoctu.EmailValue,
                        kontaktniOsobaRozpoctu.TelefonValue)
                End With
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills the fields every statement shares; each of the three header methods calls it before
    ''' handling persons.
    ''' </summary>
    Private Sub NastavObecnouHlavickuVykazu_Ifc(ByRef hlavicka As Base.IVykazHlavicka, vykaz As PredekUcetniVykaz, typOrganizace As UcetniJednotka.ETypOrg)

        If hlavicka Is Nothing Then
            Throw New ArgumentNullException("hlavicka")
        End If

        With CType(hlavicka, IVykazHlavicka)
            ' Formatting to yyyy-MM-dd and parsing back leaves the same day at midnight; CDate
            ' parses the text using the current culture settings.
            .DatumSestaveniValue = CDate((vykaz.CasSestaveni.ToString(PredekTvurceVykazu.DATUM_FORMAT_ISO)))
            .DatumVykazValue = CDate(vykaz.DejDatumVykazu.ToString(PredekTvurceVykazu.DATUM_FORMAT_ISO))
            ' Ico goes through CDec and then eight-digit padding, e.g. 1234567 becomes "01234567";
            ' a non-numeric Ico makes CDec throw.
            .SubjektICOValue = Format(CDec(vykaz.Ico), PredekTvurceVykazu.ICO_FORMAT)

            ' The Kapitola value is looked up from Ico and year only for the two listed
            ' organization types; every other type gets Nothing.
            If typOrganizace = UcetniJednotka.ETypOrg.PrispevkoveCentralni Or typOrganizace = UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu Then
                .KapitolaValue = UcetniJednotka.DejKapitoluStRozpoctu(CDec(vykaz.Ico), vykaz.Rok)
            Else
                .KapitolaValue = Nothing
            End If

            ' Always the member name "CZK".
            .FinancniCastkaMenaValue = PredekTvurceVykazu.EMenaKodVycet.CZK.ToString

            ' IIf evaluates both branches and returns Object. When the per-year setting is true,
            ' amounts are in units (1); otherwise they are in thousands (1000).
            .FinancniCastkaRadValue = IIf(Nastaveni.Globalni.CenyDoVykazuvKc(vykaz.Rok), PredekTvurceVykazu.EFinancniCastkaRad.Jednotky, PredekTvurceVykazu.EFinancniCastkaRad.Tisice)

        End With

    End Sub

    ''' <summary>
    '''     Kontroluje v potřebné míře data kontaktní osoby.
    ''' </summary>
    ''' <param name="osobaKontaktni">Data kontaktní osoby k testování.</param>
    ''' <param name="interniCisloTypu">Označení typu výkazu.</param>
    ''' <param name="Rok">Aktuální rok.</param>
    ''' <param name="bOsobaRozpocet">Defaultní hodnota False = "Osoba kontaktní", True = "Osoba kontaktní rozpočet"-</param>
    ''' <returns>
    '''     Výsledek prověrky - vrací tyto hodnoty:
    '''     <list type="table">
    ''' <item>	<term>
    ''' Pokracovat = 0
    ''' 	</term><description>Pokračuje se v tvorbě výkazu.
    ''' </description></item>
    ''' <item>	<term>
    ''' PokracovatVynechatUdajKontaktniOsoba = 1
    ''' 	</term><description>Pokračuje se v tvorbě výkazu. Některé části nesplňují podmínky a jsou vynechány.
    ''' </description></item>
    ''' <item>	<term>
    ''' VynechatVykaz = 2
    ''' 	</term><description>Výkaz je ve stavu nevhodném k použití. K jeho vytvoření je potřeba kotaktní osoba a ta nevyhovuje podmínkám.
    ''' Tvorba tohoto výkazu je zastavena.
    ''' </description></item>
    '''     </list>
    ''' </returns>
    Protected Function KontrolaKontakniOsobaVykazu(osobaKontaktni As IOsobaKontaktni,
                                                   interniCisloTypu As TypVykazu.EOznaceniTypu,
                                                   Rok As Short,
                                                   Optional bOsobaRozpocet As Boolean = False) _
        As EStavTvorbyVykazu

        ' Overwritten on every path below; this function returns only 0, 1 or 2, never Zastavit.
        Dim vratSeFce As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
        ' Whether the contact is mandatory depends on both the statement type and the year.
        Dim PovinnyUdajKontaktniOsoba As Boolean = KontrolaVykazu.JeKontaktniOsobaVyzadovana(interniCisloTypu, Rok)
        Dim txt As String = String.Empty

        ' The suffix changes only the dialog wording for the budget contact; the decisions are the
        ' same.
        If bOsobaRozpocet Then
            txt = " pro rozpočet"
        End If

        ' The checks run as completeness, then email, then phone, and the first failure decides;
        ' with both email and phone invalid, only the email dialog appears.
        If KontrolaVykazu.JeKontaktniOsobaVykazuKompletni(osobaKontaktni) Then

            'Osoba kontaktní je kompletní.

            If KontrolaVykazu.JeKontaktniOsobaEmailPlatny(osobaKontaktni.EmailValue) Then

                'Kontaktní email je OK.

                If KontrolaVykazu.JeKontaktniOsobaTelefonPlatny(osobaKontaktni.TelefonValue) Then

                    'Kontaktní telefonní číslo je OK.

                    vratSeFce = EStavTvorbyVykazu.Pokracovat

                Else

                    'Kontaktní telefonní číslo není v pořádku
                    If PovinnyUdajKontaktniOsoba Then

                        ' Mandatory contact with an invalid phone: the user is only informed, gets
                        ' no choice, and the statement is skipped.
                        MsgBox("Zadané telefonní číslo (" & osobaKontaktni.TelefonValue & ") kontaktní osoby" & txt & " nesplňuje požadavky na jeho formát " _
                            & " ^(TE|FX)?(([0]{2}|[+])([0-9]{1,3}))?[0-9]{9} !" & vbNewLine _
                            & "Tento typ výkazu vyžaduje uvedení správných údajů o kontaktní osobě" & txt & ", a proto nemůže být dále zpracován." & vbNewLine _
                            & vbNewLine _
                            & "Opravte údaje kontaktní osoby" & txt & " a poté zopakujte sestavení výkazu.",
                            MsgBoxStyle.Exclamation, "Pozor")
                        vratSeFce = EStavTvorbyVykazu.VynechatVykaz

                    Else

                        Dim result As Integer
                        ' Optional contact: Yes keeps building without the contact data (1), No
                        ' skips the statement (2). DefaultButton2 makes No the default, so
                        ' pressing Enter skips.
                        result = MsgBox("Zadané telefonní číslo (" & osobaKontaktni.TelefonValue & ") kontaktní osoby" & txt & " nesplňuje požadavky na jeho formát " _
                            & " ^(TE|FX)?(([0]{2}|[+])([0-9]{1,3}))?[0-9]{9} !" & vbNewLine _
                            & "Proto všechny údaje kontaktní osoby" & txt & " nemohou být použity." & vbNewLine _
                            & vbNewLine _
                            & "Přejete si přesto pokračovat v sestavení tohoto výkazu BEZ údajů kontaktní osoby" & txt & "?" & vbNewLine _
                            & "Zvolte NE pro vynechání tohoto výkazu ze sestavování.",
                            MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
                            "Pozor")

                        If result = MsgBoxResult.Yes Then
                            vratSeFce = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba
                        Else
                            vratSeFce = EStavTvorbyVykazu.VynechatVykaz
                        End If

                    End If

                End If

            Else

                'Kontaktní email není v pořádku
                If PovinnyUdajKontaktniOsoba Then

                    ' Same split as in the phone case: a mandatory contact skips the statement, an
                    ' optional one lets the user choose.
                    MsgBox("Zadaný email (" & osobaKontaktni.EmailValue & ") kontaktní osoby" & txt & " nesplňuje požadavky na jeho formát!" & vbNewLine _
                        & "Tento typ výkazu vyžaduje uvedení správných údajů o kontaktní osobě" & txt & ", a proto nemůže být dále zpracován." & vbNewLine _
                        & vbNewLine _
                        & "Opravte údaje kontaktní osoby" & txt & " a poté zopakujte sestavení výkazu.",
                        MsgBoxStyle.Exclamation, "Pozor")
                    vratSeFce = EStavTvorbyVykazu.VynechatVykaz

                Else

                    Dim result As Integer
                    result = MsgBox("Zadaný email (" & osobaKontaktni.EmailValue & ") kontaktní osoby" & txt & " nesplňuje požadavky na jeho formát!" & vbNewLine _
                                   & "Proto všechny údaje kontaktní osoby" & txt & " nemohou být použity." & vbNewLine _
                                   & vbNewLine _
                                   & "Přejete si přesto pokračovat v sestavení tohoto výkazu BEZ údajů kontaktní osoby" & txt & "?" & vbNewLine _
                                   & "Zvolte NE pro vynechání tohoto výkazu ze sestavování.",
                                   MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
                                   "Pozor")

                    If result = MsgBoxResult.Yes Then
                        vratSeFce = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba
                    Else
                        vratSeFce = EStavTvorbyVykazu.VynechatVykaz
                    End If

                End If

            End If

        Else

            'Osoba kontaktní není kompletní.

            If PovinnyUdajKontaktniOsoba Then

                ' Mandatory and incomplete: the user is told what to fill in and the statement is
                ' skipped.
                MsgBox("Údaje o kontaktní osobě" & txt & " nejsou kompletní!" & vbNewLine _
                    & "Tento typ výkazu vyžaduje uvedení správných údajů o kontaktní osobě" & txt & ", a proto nemůže být dále zpracován." & vbNewLine _
                    & vbNewLine _
                    & "Doplňte informace o kontaktní osobě" & txt & " a poté zopakujte sestavení výkazu.",
                    MsgBoxStyle.Exclamation, "Pozor")
                vratSeFce = EStavTvorbyVykazu.VynechatVykaz

            Else

                ' An incomplete optional contact is dropped without any dialog.
                vratSeFce = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba

            End If

        End If

        ' Nothing here stores the result; it reaches the shared state only when passed to a Set
        ' method.
        Return vratSeFce

    End Function

    ''' <summary>
    '''     Kontroluje v potřebné míře data osoby odpovědné.
    ''' </summary>
    ''' <param name="osobaVyplnujici">Data osoby k testování.</param>
    ''' <param name="interniCisloTypu">Označení typu výkazu.</param>
    ''' <returns>
    '''     Výsledek prověrky - vrací tyto hodnoty:
    '''     <list type="table">
    ''' <item>	<term>
    ''' Pokracovat = 0
    ''' 	</term><description>Pokračuje se v tvorbě výkazu.
    ''' </description></item>
    ''' <item>	<term>
    ''' PokracovatVynechatUdajKontaktniOsoba = 1
    ''' 	</term><description>Pokračuje se v tvorbě výkazu. Některé části nesplňují podmínky a jsou vynechány.
    ''' </description></item>
    ''' <item>	<term>
    ''' VynechatVykaz = 2
    ''' 	</term><description>Výkaz je ve stavu nevhodném k použití. K jeho vytvoření je potřeba vyplňující a ta nevyhovuje podmínkám.
    ''' Tvorba tohoto výkazu je zastavena.
    ''' </description></item>
    '''     </list>
    ''' </returns>
    Protected Function KontrolaHlavickaVykazuOsobaVyplnujici(osobaVyplnujici As IOsobaOdpovedna,
                                                             interniCisloTypu As TypVykazu.EOznaceniTypu) _
        As EStavTvorbyVykazu

        Dim vratSeFce As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
        ' Unlike the contact check, whether the filler is mandatory depends on the statement type
        ' alone, not on the year.
        Dim PovinnyUdajVyplnujici As Boolean = KontrolaVykazu.JeOsobaVyplnujiciVyzadovana(interniCisloTypu)

        If KontrolaVykazu.JeOdpovednaOsobaVykazuKompletni(osobaVyplnujici) Then

            'Osoba vyplňující je kompletní.

            If Not String.IsNullOrWhiteSpace(osobaVyplnujici.EmailValue) AndAlso
               Not KontrolaVykazu.JeKontaktniOsobaEmailPlatny(osobaVyplnujici.EmailValue) Then

                ' A non-blank but invalid email counts as optional: the user is told, and the
                ' email is cleared on the passed object itself, so anything holding the same
                ' object sees it empty. A blank email passes untouched.
                MsgBox("Zadaný email (" & osobaVyplnujici.EmailValue & ") osoby vyplňující nesplňuje požadavky na jeho formát!" & vbNewLine _
                    & "Tento údaj proto nemůže být uveden ve výkazu. Vzhledem k tomu, že jde o nepovinný údaj, bude jeho hodnota odstraněna!",
                    MsgBoxStyle.Exclamation, "Pozor")

                osobaVyplnujici.EmailValue = String.Empty

            End If

            ' Only the phone decides the result; an invalid email never changes it, so invalid
            ' email with a valid phone still returns Pokracovat.
            If KontrolaVykazu.JeKontaktniOsobaTelefonPlatny(osobaVyplnujici.TelefonValue) Then

                'Kontaktní telefonní číslo je OK.

                vratSeFce = EStavTvorbyVykazu.Pokracovat

            Else

                'Kontaktní telefonní číslo není v pořádku
                If PovinnyUdajVyplnujici Then

                    MsgBox("Zadané telefonní číslo (" & osobaVyplnujici.TelefonValue & ") osoby vyplňující nesplňuje požadavky na jeho formát " _
                        & "^(TE|FX)?(([0]{2}|[+])([0-9]{1,3}))?[0-9]{9} !" & vbNewLine _
                        & "Tento typ výkazu vyžaduje uvedení správných údajů o osobě vyplňující, a proto nemůže být dále zpracován." & vbNewLine _
                        & vbNewLine _
                        & "Opravte údaje osoby vyplňující a poté zopakujte sestavení výkazu.",
                        MsgBoxStyle.Exclamation, "Pozor")
                    vratSeFce = EStavTvorbyVykazu.VynechatVykaz

                Else

                    Dim result As Integer
                    ' Optional filler with an invalid phone: Yes drops the filler data (1), while
                    ' No or Enter skips the statement (2).
                    result = MsgBox("Zadané telefonní číslo (" & osobaVyplnujici.TelefonValue & ") osoby vyplňující nesplňuje požadavky na jeho formát " _
                        & "^(TE|FX)?(([0]{2}|[+])([0-9]{1,3}))?[0-9]{9} !" & vbNewLine _
                        & "Proto všechny údaje kontaktní osoby nemohou být použity." & vbNewLine _
                        & vbNewLine _
                        & "Přejete si přesto pokračovat v sestavení tohoto výkazu BEZ údajů kontaktní osoby?" & vbNewLine _
                        & "Zvolte NE pro vynechání tohoto výkazu ze sestavování.",
                        MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
                        "Pozor")

                    If result = MsgBoxResult.Yes Then
                        vratSeFce = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba
                    Else
                        vratSeFce = EStavTvorbyVykazu.VynechatVykaz
                    End If

                End If

            End If

        Else

            'Osoba vyplňující není kompletní.

            If PovinnyUdajVyplnujici Then

                MsgBox("Údaje o osobě vyplňující nejsou kompletní!" & vbNewLine _
                    & "Tento typ výkazu vyžaduje uvedení správných údajů o osobě vyplňující, a proto nemůže být dále zpracován." & vbNewLine _
                    & vbNewLine _
                    & "Doplňte informace o osobě vyplňující a poté zopakujte sestavení výkazu.",
                    MsgBoxStyle.Exclamation, "Pozor")
                vratSeFce = EStavTvorbyVykazu.VynechatVykaz

            Else

                ' An incomplete optional filler is dropped without any dialog.
                vratSeFce = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba

            End If

        End If


        Return vratSeFce

    End Function

    ''' <summary>
    '''     Kontroluje v potřebné míře data osoby odpovědné.
    ''' </summary>
    ''' <param name="osobaKontrolujici">Data osoby k testování.</param>
    ''' <param name="interniCisloTypu">Označení typu výkazu.</param>
    ''' <returns>
    '''     Výsledek prověrky - vrací tyto hodnoty:
    '''     <list type="table">
    ''' <item>	<term>
    ''' Pokracovat = 0
    ''' 	</term><description>Pokračuje se v tvorbě výkazu.
    ''' </description></item>
    ''' <item>	<term>
    ''' PokracovatVynechatUdajKontaktniOsoba = 1
    ''' 	</term><description>Pokračuje se v tvorbě výkazu. Některé části nesplňují podmínky a jsou vynechány.
    ''' </description></item>
    ''' <item>	<term>
    ''' VynechatVykaz = 2
    ''' 	</term><description>Výkaz je ve stavu nevhodném k použití. K jeho vytvoření je potřeba kontrolující a ta nevyhovuje podmínkám.
    ''' Tvorba tohoto výkazu je zastavena.
    ''' </description></item>
    '''     </list>
    ''' </returns>
    Protected Function KontrolaHlavickaVykazuOsobaKontrolujici(osobaKontrolujici As IOsobaOdpovedna,
                                                             interniCisloTypu As TypVykazu.EOznaceniTypu) _
        As EStavTvorbyVykazu

        Dim vratSeFce As EStavTvorbyVykazu = EStavTvorbyVykazu.Pokracovat
        ' Mirrors the filler check, but the mandatory rule comes from the checker's own test on
        ' the statement type.
        Dim PovinnyUdajKontrolujici As Boolean = KontrolaVykazu.JeOsobaKontrolujiciVyzadovana(interniCisloTypu)

        If KontrolaVykazu.JeOdpovednaOsobaVykazuKompletni(osobaKontrolujici) Then

            'Osoba kontrolující je kompletní.

            If Not String.IsNullOrWhiteSpace(osobaKontrolujici.EmailValue) AndAlso
               Not KontrolaVykazu.JeKontaktniOsobaEmailPlatny(osobaKontrolujici.EmailValue) Then

                MsgBox("Zadaný email (" & osobaKontrolujici.EmailValue & ") osoby kontrolující nesplňuje požadavky na jeho formát!" & vbNewLine _
                    & "Tento údaj proto nemůže být uveden ve výkazu. Vzhledem k tomu, že jde o nepovinný údaj, bude jeho hodnota odstraněna!",
                    MsgBoxStyle.Exclamation, "Pozor")

                ' Clears the email on the caller's object, the same way as in the filler check.
                osobaKontrolujici.EmailValue = String.Empty

            End If

            ' As with the filler, only the phone decides the result; the email step above never
            ' changes it.
            If KontrolaVykazu.JeKontaktniOsobaTelefonPlatny(osobaKontrolujici.TelefonValue) Then

                'Kontaktní telefonní číslo je OK.

                vratSeFce = EStavTvorbyVykazu.Pokracovat

            Else

                'Kontaktní telefonní číslo není v pořádku
                If PovinnyUdajKontrolujici Then

                    MsgBox("Zadané telefonní číslo (" & osobaKontrolujici.TelefonValue & ") osoby kontrolující nesplňuje požadavky na jeho formát " _
                        & "^(TE|FX)?(([0]{2}|[+])([0-9]{1,3}))?[0-9]{9} !" & vbNewLine _
                        & "Tento typ výkazu vyžaduje uvedení správných údajů o osobě kontrolující, a proto nemůže být dále zpracován." & vbNewLine _
                        & vbNewLine _
                        & "Opravte údaje osoby kontrolující a poté zopakujte sestavení výkazu.",
                        MsgBoxStyle.Exclamation, "Pozor")
                    vratSeFce = EStavTvorbyVykazu.VynechatVykaz

                Else

                    Dim result As Integer
                    ' Optional checker with an invalid phone: Yes keeps building without this
                    ' person (1), while No or Enter skips the statement (2).
                    result = MsgBox("Zadané telefonní číslo (" & osobaKontrolujici.TelefonValue & ") osoby kontrolující nesplňuje požadavky na jeho formát " _
                        & "^(TE|FX)?(([0]{2}|[+])([0-9]{1,3}))?[0-9]{9} !" & vbNewLine _
                        & "Proto všechny údaje kontaktní osoby nemohou být použity." & vbNewLine _
                        & vbNewLine _
                        & "Přejete si přesto pokračovat v sestavení tohoto výkazu BEZ údajů kontaktní osoby?" & vbNewLine _
                        & "Zvolte NE pro vynechání tohoto výkazu ze sestavování.",
                        MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
                        "Pozor")

                    If result = MsgBoxResult.Yes Then
                        vratSeFce = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba
                    Else
                        vratSeFce = EStavTvorbyVykazu.VynechatVykaz
                    End If

                End If

            End If

        Else

            'Osoba kontrolující není kompletní.

            If PovinnyUdajKontrolujici Then

                MsgBox("Údaje o osobě kontrolující nejsou kompletní!" & vbNewLine _
                    & "Tento typ výkazu vyžaduje uvedení správných údajů o osobě kontrolující, a proto nemůže být dále zpracován." & vbNewLine _
                    & vbNewLine _
                    & "Doplňte informace o osobě kontrolující a poté zopakujte sestavení výkazu.",
                    MsgBoxStyle.Exclamation, "Pozor")
                vratSeFce = EStavTvorbyVykazu.VynechatVykaz

            Else

                ' An incomplete optional checker is dropped without any dialog.
                vratSeFce = EStavTvorbyVykazu.PokracovatVynechatUdajKontaktniOsoba

            End If

        End If


        ' Like the other checks, the result is not stored here; SetStavTvorbyTestOsobaKontrolujici
        ' records it and escalates the overall state.
        Return vratSeFce

    End Function

End Class
