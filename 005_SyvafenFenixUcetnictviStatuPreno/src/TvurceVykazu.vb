' Builds the partner-identification elements and the attachment item arrays for a report that a
' TvurceVykazu instance assembles across several generated schema versions. Each per-version
' partner wrapper only chooses that version's classes and hands them to one generic body, which
' fills them through the shared interfaces IPartnerIdentifikaceType,
' IPartnerSubjektOsobaIdentifikaceType and IValueString. The Naplnit_Inbox38 helpers read rows or
' attachments of one report part from UcetniVykaz and copy them into Inbox38 objects. They return
' Nothing when the part has nothing to copy. The shared string arrays list fixed dotted item
' labels for use elsewhere in the class.
Option Strict Off
Option Explicit On

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

#Region "Pomocne funkce"

#Region "Identifikace partnera"
#Region "Inbox-verze 43"
    ''' <summary>
    ''' The wrappers for the other versions differ only in which namespace supplies the type
    ''' arguments. A new version needs a wrapper that passes its own four classes in this same
    ''' order: container, ICO, text, non-resident id.
    ''' </summary>
    Private Function DejPartneraIdentifikace_Inbox43(partner As String, nazev As String) As Inbox43.PartnerIdentifikaceType
        Return DejPartneraIdentifikace_Ifc(Of Inbox43.PartnerIdentifikaceType, Inbox43.SubjektICOType, Inbox43.TextType, Inbox43.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Inbox-verze 46"
    Private Function DejPartneraIdentifikace_Inbox46(partner As String, nazev As String) As Inbox46.PartnerIdentifikaceType
        Return DejPartneraIdentifikace_Ifc(Of Inbox46.PartnerIdentifikaceType, Inbox46.SubjektICOType, Inbox46.TextType, Inbox46.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Inbox-verze 50 (0001_0025_current)"
    Private Function DejPartneraIdentifikace_Inbox50(partner As String, nazev As String) As Inbox50.PartnerIdentifikaceType
        Return DejPartneraIdentifikace_Ifc(Of Inbox50.PartnerIdentifikaceType, Inbox50.SubjektICOType, Inbox50.TextType, Inbox50.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Inbox-verze 52 (0062)"
    Private Function DejPartneraIdentifikace_Inbox52(partner As String, nazev As String) As Inbox52.PartnerIdentifikaceType
        Return DejPartneraIdentifikace_Ifc(Of Inbox52.PartnerIdentifikaceType, Inbox52.SubjektICOType, Inbox52.TextType, Inbox52.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Inbox-verze 54 (0062)"
    Private Function DejPartneraIdentifikace_Inbox54(partner As String, nazev As String) As Inbox54.PartnerIdentifikaceType
        Return DejPartneraIdentifikace_Ifc(Of Inbox54.PartnerIdentifikaceType, Inbox54.SubjektICOType, Inbox54.TextType, Inbox54.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Inbox-verze 56 (0002_0032_current)"
    Private Function DejPartneraIdentifikace_Inbox56(partner As String, nazev As String) As Inbox56.PartnerIdentifikaceType
        Return DejPartneraIdentifikace_Ifc(Of Inbox56.PartnerIdentifikaceType, Inbox56.SubjektICOType, Inbox56.TextType, Inbox56.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Univerzální implementace"
    ''' <summary>
    ''' Items is an Object array, so each element's concrete class decides which choice the
    ''' serialized element becomes. A numeric partner yields one ICO item. Any other partner yields
    ''' a non-resident id and, when a name is present, a text item after it.
    ''' </summary>
    Private Function DejPartneraIdentifikace_Ifc(Of TPartnerIdentifikace As {Class, New, IPartnerIdentifikaceType}, TSubjektICO As {Class, New, IValueString}, TText As {Class, New, IValueString}, TPartnerNerezidentVT As {Class, New, IValueString})(partner As String, nazev As String) As TPartnerIdentifikace
        Dim me_partner = New TPartnerIdentifikace
        If IsNumeric(partner) Then ' resp. IsNumeric jako nahrada za lYZ01.UcetniJednotkaList.JePripustnaHodnotaICO(partner) (podle FFv10) - viz UloDok.xml
            ' jde o ICO ve standardnim tvaru (stredovaci 0 nahrazena jinou numerickou hodnotou), bud zadam
            ' pouze ICO nebo kombinaci ICO a nazev
            me_partner.Items = New Object(0) {}
            ' The ICO goes into Items(0) as the only item. Its value is the result of F8(partner),
            ' not the raw string, and the name is not written at all in this case.
            Dim e_partner = New TSubjektICO
            e_partner.Value = F8(partner)
            me_partner.Items(0) = e_partner
        Else
            ' After this replacement nazev is never empty. Every non-numeric partner therefore
            ' reaches the two-item branch below. Trim later reduces the single space back to an
            ' empty string.
            If nazev = "" Then
                nazev = " "
            End If
            If nazev = "" Then
                me_partner.Items = New Object(0) {}
                Dim e_partner2 = New TPartnerNerezidentVT
                e_partner2.Value = partner
                me_partner.Items(0) = e_partner2
            Else
                ' The order is the id first, then the name. For example, partner "X1" with nazev "
                ' Abc " gives Items = {non-resident "X1", text "Abc"}.
                me_partner.Items = New Object(1) {}
                Dim nazev_el = New TText
                Dim e_partner2 = New TPartnerNerezidentVT
                nazev_el.Value = Trim(nazev)
                e_partner2.Value = partner
                me_partner.Items(0) = e_partner2
                me_partner.Items(1) = nazev_el
            End If
        End If
        Return me_partner
    End Function
#End Region
#End Region ' identifikace partnera

#Region "Univerzální funkce pro spojení částí do komplexního ID"
    ''' <summary>
    ''' Joins the parts with "_" and skips any optional part that is empty. i1 is always kept, even
    ''' when empty. For example, complexId("A", "", "C") returns "A_C", and complexId("", "B")
    ''' returns "_B".
    ''' </summary>
    Private Function complexId(i1 As String, Optional i2 As String = "", Optional i3 As String = "", Optional i4 As String = "", Optional i5 As String = "") As String
        Dim retVal As String

        retVal = i1
        ' Each check is independent, so an empty middle part leaves no doubled separator.
        ' complexId("A", "B", "", "D") gives "A_B_D".
        If i2 <> "" Then
            retVal = retVal & "_" & i2
        End If
        If i3 <> "" Then
            retVal = retVal & "_" & i3
        End If
        If i4 <> "" Then
            retVal = retVal & "_" & i4
        End If
        If i5 <> "" Then
            retVal = retVal & "_" & i5
        End If
        Return retVal
    End Function
#End Region

#Region "Univerzalni funkce pro vraceni skupiny a číslo položky na základě zadaného čísla"

#Region "Mikropodnik"
    ''' <summary>
    ''' An ordered list of hierarchical item labels. Each label ends with a dot, and the nested
    ''' levels are joined by dots, as in "A.1.III.2.". The order matters to any code that indexes
    ''' into it.
    ''' </summary>
    Friend Shared CislaPolozekM As String() = {"A.", "A.1.", "A.1.I.", "A.1.II.", "A.1.III.", "A.1.III.1.",
                                   "A.1.III.2.", "A.1.III.3.", "A.1.III.4.", "A.1.III.5.", "A.1.III.6.",
                                   "A.1.IV.", "A.1.IV.1.", "A.1.IV.2.", "A.1.IV.3.", "A.1.IV.4.", "A.1.IV.5.",
                                   "A.1.IV.6.", "A.1.IV.7.", "A.1.IV.8.", "A.1.IV.9.", "A.1.IV.10.", "A.1.IV.11.",
                                   "A.2.", "A.2.V.", "A.2.V.1.", "A.2.V.2.", "A.2.V.3.", "A.2.VI.", "A.2.VII.",
                                   "A.2.VII.1.", "A.2.VII.2.", "A.2.VIII.", "A.2.IX.", "A.2.IX.1.", "A.2.IX.2.",
                                   "A.2.IX.3.", "A.2.IX.4.", "A.2.IX.5.", "A.2.IX.6.", "A.2.X.", "A.2.X.1.",
                                   "A.2.X.2.", "A.2.X.3.", "A.2.XI.", "A.2.XI.1.", "A.2.XI.2.", "A.2.XI.3.",
                                   "A.2.XI.4.", "B.", "B.1.", "B.1.I.", "B.1.II.", "B.1.III.", "B.2.", "B.2.I.",
                                   "B.2.II.", "B.2.III.", "C.", "D.", "D.1.", "D.1.I.", "D.1.II.", "D.1.III.",
                                   "D.1.IV.", "D.2.", "D.2.I.", "D.2.II.", "D.2.III.", "D.2.IV.", "E."
                                  }
#End Region

#Region "NO SS"
    ''' <summary>
    ''' Sixteen labels, "N.I.1." through "N.I.16.", in numeric order.
    ''' </summary>
    Friend Shared CislaPolozekNOSS As String() = {"N.I.1.", "N.I.2.", "N.I.3.", "N.I.4.", "N.I.5.", "N.I.6.",
                                   "N.I.7.", "N.I.8.", "N.I.9.", "N.I.10.", "N.I.11.", "N.I.12.", "N.I.13.",
                                   "N.I.14.", "N.I.15.", "N.I.16."}
#End Region


#Region "NO US"
    ''' <summary>
    ''' Ten labels, "N.II.1." through "N.II.10.", in numeric order.
    ''' </summary>
    Friend Shared CislaPolozekNUSC As String() = {"N.II.1.", "N.II.2.", "N.II.3.", "N.II.4.", "N.II.5.", "N.II.6.",
                                                  "N.II.7.", "N.II.8.", "N.II.9.", "N.II.10."}
#End Region

#End Region

#End Region


#Region "Identifikace SubjektOsobaIdentifikace partnera"
#Region "Inbox-verze 50 (0001_0025_current)"
    ''' <summary>
    ''' Only these two versions have a wrapper for this element. The type arguments come from
    ''' Inbox50 in the same order the generic method expects.
    ''' </summary>
    Private Function DejPartnerSubjektOsobaIdentifikace_Inbox50(partner As String, nazev As String) As Inbox50.PartnerSubjektOsobaIdentifikaceType
        Return DejPartnerSubjektOsobaIdentifikace_Ifc(Of Inbox50.PartnerSubjektOsobaIdentifikaceType, Inbox50.SubjektICOType, Inbox50.TextType, Inbox50.OsobaFyzickaJmenoType, Inbox50.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Inbox-verze 52 (0062)"
    Private Function DejPartnerSubjektOsobaIdentifikace_Inbox52(partner As String, nazev As String) As Inbox52.PartnerSubjektOsobaIdentifikaceType
        Return DejPartnerSubjektOsobaIdentifikace_Ifc(Of Inbox52.PartnerSubjektOsobaIdentifikaceType, Inbox52.SubjektICOType, Inbox52.TextType, Inbox52.OsobaFyzickaJmenoType, Inbox52.PartnerNerezidentVycetType)(partner, nazev)
    End Function
#End Region
#Region "Univerzální implementace"
    ''' <summary>
    ''' Chooses among three shapes. A value that UcetniJednotkaList accepts as an ICO gives one ICO
    ''' item. Any other value that parses as Int32 gives one person-name item holding nazev.
    ''' Anything else gives a non-resident id plus a name.
    ''' </summary>
    Private Function DejPartnerSubjektOsobaIdentifikace_Ifc(Of TPartnerSubjektOsobaIdentifikace As {Class, New, IPartnerSubjektOsobaIdentifikaceType},
                                                                TSubjektICO As {Class, New, IValueString},
                                                                TText As {Class, New, IValueString},
                                                                TOsobaFyzickaJmeno As {Class, New, IOsobaFyzickaJmenoType},
                                                                TPartnerNerezidentVT As {Class, New, IValueString}
                                                                )(partner As String, nazev As String) As TPartnerSubjektOsobaIdentifikace
        Dim me_partner = New TPartnerSubjektOsobaIdentifikace

        ' This check uses UcetniJednotkaList.JePripustnaHodnotaICO, not IsNumeric as the other
        ' partner method does. A number that fails this check falls through to the Int32 test.
        If UcetniJednotkaList.JePripustnaHodnotaICO(partner) Then
            me_partner.Items = New Object(0) {}
            Dim e_partner = New TSubjektICO
            e_partner.Value = F8(partner)
            me_partner.Items(0) = e_partner
        Else
            Dim nCisloVlastni As Integer
            ' nCisloVlastni is only parsed, never used. The branch depends only on whether partner
            ' is a whole number in Int32 range. For example, "42" that is not accepted as an ICO
            ' becomes a person-name item, while "AB42" becomes a non-resident id.
            If Int32.TryParse(partner, nCisloVlastni) Then
                ' je dána hodnota jména
                me_partner.Items = New Object(0) {}
                Dim osoba_jmeno = New TOsobaFyzickaJmeno
                ' The generic constraint only promises IOsobaFyzickaJmenoType, so Value is reached
                ' through IValueString. DirectCast throws InvalidCastException if the class does
                ' not also implement IValueString. The name is stored as given, without Trim.
                DirectCast(osoba_jmeno, IValueString).Value = nazev
                me_partner.Items(0) = osoba_jmeno
            Else
                ' Unlike the other partner method, the name is not trimmed here. An empty name is
                ' stored as a single space and is not reduced to an empty string.
                If nazev = "" Then
                    nazev = " "
                End If
                ' je dáno nečíselné ID
                me_partner.Items = New Object(1) {}
                Dim e_partner2 = New TPartnerNerezidentVT
                e_partner2.Value = partner
                me_partner.Items(0) = e_partner2

                Dim nazev_el = New TText
                nazev_el.Value = nazev
                me_partner.Items(1) = nazev_el
            End If
        End If
        Return me_partner
    End Function
#End Region
#End Region ' identifikace SubjektOsobaIdentifikace partnera

#Region "Pomocna metoda pro naplnění větví UcetniZaverkaPrilohaPolozka"
    ''' <summary>
    ''' Uses only the first attachment of the part. It returns Nothing when the part has no
    ''' attachments or when the first one has empty text, so callers must handle Nothing.
    ''' </summary>
    Private Function Naplnit_Inbox38_PolozkaTextType(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As Inbox38.PolozkaTextType
        Dim seznam As List(Of PrilohaVykazu)
        seznam = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)

        If seznam.Count > 0 Then
            ' Empty text is treated the same as a missing attachment. Later attachments are not
            ' checked.
            If seznam(0).TextPrilohy = "" Then
                Return Nothing
            Else
                Dim PolozkaTextTyp = New Inbox38.PolozkaTextType
                PolozkaTextTyp.Text = New Inbox38.DokumentObsahType
                ' The object created is a DokumentObsahType, but Value is set through TextType.
                ' The cast succeeds only if DokumentObsahType is a TextType. The same pattern
                ' appears in the helpers below.
                DirectCast(PolozkaTextTyp.Text, Inbox38.TextType).Value = seznam(0).TextPrilohy
                Return PolozkaTextTyp
            End If

        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Produces one array entry per PRI_CastXY row of the part, in list order. It returns Nothing,
    ''' not an empty array, when there are no rows.
    ''' </summary>
    Private Function Naplnit_Inbox38_PolozkaObdobiBezneMinuleRadekType(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazu As Short) As Inbox38.PolozkaObdobiBezneMinuleRadekType()
        Dim seznam As List(Of RadekSOznacenim)
        seznam = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)

        Dim item As RadekSOznacenim
        If seznam.Count > 0 Then
            Dim Pos = 0

            ' The bound is Count - 1, so the array has exactly Count slots. Pos advances once per
            ' item and fills every slot.
            Dim PolozkaTyp() As Inbox38.PolozkaObdobiBezneMinuleRadekType = New Inbox38.PolozkaObdobiBezneMinuleRadekType(seznam.Count - 1) {}
            For Each item In seznam
                PolozkaTyp(Pos) = New Inbox38.PolozkaObdobiBezneMinuleRadekType

                With PolozkaTyp(Pos)
                    .PolozkaCislo = New Inbox38.PolozkaVykazUcetniType
                    .PolozkaCislo.Value = GetNoEmptyString(item.Oznaceni)
                    .ObdobiBezne = New Inbox38.FinancniCastkaType
                    ' Column argument 1 feeds ObdobiBezne and column 2 feeds ObdobiMinule. Both
                    ' reads use the same part code and row, with the remaining arguments fixed at
                    ' 0 and empty strings.
                    .ObdobiBezne.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, item.Radek, 1, 0, "", "", "")
                    .ObdobiMinule = New Inbox38.FinancniCastkaType
                    .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, item.Radek, 2, 0, "", "", "")
                End With

                Pos = Pos + 1
            Next

            Return PolozkaTyp
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Like the text-only helper, this reads just the first attachment. Here empty text does not
    ''' lead to Nothing; GetNoEmptyString handles it. Nothing is returned only when the part has no
    ''' attachments.
    ''' </summary>
    Private Function Naplnit_Inbox38_PolozkaHodnotaTextType(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As Inbox38.PolozkaHodnotaTextType
        Dim seznam As List(Of PrilohaVykazu)
        seznam = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)

        If seznam.Count > 0 Then
            Dim PolozkaTextTyp = New Inbox38.PolozkaHodnotaTextType
            PolozkaTextTyp.Text = New Inbox38.DokumentObsahType
            DirectCast(PolozkaTextTyp.Text, Inbox38.TextType).Value = GetNoEmptyString(seznam(0).TextPrilohy)
            PolozkaTextTyp.Hodnota = New Inbox38.HodnotaType
            ' The amount comes from the attachment's HodnotaVTisNeboKc for the report year. The
            ' result can differ from year to year for the same attachment.
            PolozkaTextTyp.Hodnota.Value = seznam(0).HodnotaVTisNeboKc(Vykaz.Rok)
            Return PolozkaTextTyp

        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Fills only the value of the first attachment, with no text. It returns Nothing when the part
    ''' has no attachments.
    ''' </summary>
    Private Function Naplnit_Inbox38_PolozkaDHodnotaType(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As Inbox38.PolozkaDHodnotaType
        Dim seznam As List(Of PrilohaVykazu)
        seznam = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)

        If seznam.Count > 0 Then

            Dim PolozkaDHodnotyTyp = New Inbox38.PolozkaDHodnotaType
            PolozkaDHodnotyTyp.Hodnota = New Inbox38.HodnotaType
            PolozkaDHodnotyTyp.Hodnota.Value = seznam(0).HodnotaVTisNeboKc(Vykaz.Rok)
            Return PolozkaDHodnotyTyp

        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Produces one entry per attachment, carrying the comment text, the related item label and an
    ''' amount. Empty text and labels pass through GetNoEmptyString.
    ''' </summary>
    Private Function Naplnit_Inbox38_PolozkaETypeRadek(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As Inbox38.PolozkaETypeRadek()
        Dim seznamEd As List(Of PrilohaVykazu)
        seznamEd = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)


        If seznamEd.Count > 0 Then
            Dim PolozkaTyp() As Inbox38.PolozkaETypeRadek = New Inbox38.PolozkaETypeRadek(seznamEd.Count - 1) {}
            Dim Pos As Short = 0
            Dim item As PrilohaVykazu
            For Each item In seznamEd
                PolozkaTyp(Pos) = New Inbox38.PolozkaETypeRadek
                PolozkaTyp(Pos).Komentar = New Inbox38.DokumentObsahType
                DirectCast(PolozkaTyp(Pos).Komentar, Inbox38.TextType).Value = GetNoEmptyString(item.TextPrilohy)
                PolozkaTyp(Pos).PolozkaSouvisejici = New Inbox38.PolozkaVykazUcetniType
                PolozkaTyp(Pos).PolozkaSouvisejici.Value = GetNoEmptyString(item.OznaceniUkazatele)
                PolozkaTyp(Pos).Castka = New Inbox38.FinancniCastkaType
                ' The amount is read as seznamEd(Pos), not item. Pos advances in step with the For
                ' Each loop, so this is the same attachment. Pos is a Short, which caps the list
                ' at 32767 entries.
                PolozkaTyp(Pos).Castka.Value = seznamEd(Pos).HodnotaVTisNeboKc(Vykaz.Rok)

                Pos = Pos + 1
            Next
            Return PolozkaTyp
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Concatenates the rows of every part from KodCastiVykazuOd to KodCastiVykazuDo inclusive into
    ''' one array, keeping part order. Only the column 1 value is written for each row. It returns
    ''' Nothing if no part has rows or if Od is greater than Do.
    ''' </summary>
    Private Function Naplnit_Inbox38_PolozkaFRadekType(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazuOd As Short, KodCastiVykazuDo As Short) As Inbox38.PolozkaFRadekType()
        ' The initial one-slot array is only a placeholder. It is replaced by the first ReDim and
        ' returned only when Pos is above 0.
        Dim PolozkaFTyp() As Inbox38.PolozkaFRadekType = New Inbox38.PolozkaFRadekType(0) {}
        Dim Pos = 0
        Dim seznamRadku As List(Of RadekSOznacenim)
        For akt = KodCastiVykazuOd To KodCastiVykazuDo
            seznamRadku = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, akt)
            Dim item As RadekSOznacenim
            If seznamRadku.Count > 0 Then
                ' While Pos is 0 nothing needs to be kept, so a plain ReDim sizes the array to the
                ' first non-empty part. Later parts grow it with Preserve.
                If Pos = 0 Then
                    ReDim PolozkaFTyp(seznamRadku.Count - 1)
                Else
                    ' The array grows so that its upper bound is Pos + Count - 1. For example,
                    ' part 3 with 2 rows gives 2 slots and Pos = 2. If part 4 is empty and part 5
                    ' has 3 rows, ReDim Preserve to bound 4 gives 5 slots, and the new rows fill
                    ' positions 2 to 4.
                    ReDim Preserve PolozkaFTyp(Pos + seznamRadku.Count - 1)
                End If

                For Each item In seznamRadku
                    PolozkaFTyp(Pos) = New Inbox38.PolozkaFRadekType
                    With PolozkaFTyp(Pos)
                        .PolozkaCislo = New Inbox38.PolozkaVykazUcetniType
                        .PolozkaCislo.Value = GetNoEmptyString(item.Oznaceni)
                        .ObdobiBezne = New Inbox38.FinancniCastkaType
                        .ObdobiBezne.Value = Vykaz.DejHodnotuVykazu(akt, item.Radek, 1, 0, "", "", "")
                    End With

                    Pos = Pos + 1
                Next
            End If
        Next

        ' Pos equals the number of rows copied, so 0 means no part contributed anything. In that
        ' case the placeholder array is not returned.
        If Pos = 0 Then
            Return Nothing
        Else
            Return PolozkaFTyp
        End If
    End Function

    ''' <summary>
    ''' Like the two-column helper, but each row carries four amounts. It returns Nothing when the
    ''' part has no PRI_CastXY rows.
    ''' </summary>
    Private Function Naplnit_Inbox38_UcetniZaverkaPrilohaRadek(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazu As Short) As Inbox38.UcetniZaverkaPrilohaRadek()
        Dim seznam As List(Of RadekSOznacenim)
        seznam = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)

        Dim item As RadekSOznacenim
        If seznam.Count > 0 Then
            Dim Pos = 0

            Dim PolozkaTyp() As Inbox38.UcetniZaverkaPrilohaRadek = New Inbox38.UcetniZaverkaPrilohaRadek(seznam.Count - 1) {}
            For Each item In seznam
                PolozkaTyp(Pos) = New Inbox38.UcetniZaverkaPrilohaRadek

                With PolozkaTyp(Pos)
                    .PolozkaCislo = New Inbox38.PolozkaVykazUcetniType
                    .PolozkaCislo.Value = GetNoEmptyString(item.Oznaceni)
                    .ObdobiBezneBrutto = New Inbox38.FinancniCastkaType
                    ' Columns 1 to 4 map in order to ObdobiBezneBrutto, ObdobiBezneKorekce,
                    ' ObdobiBezneNetto and ObdobiMinule. Changing a column number moves the value
                    ' into a different element.
                    .ObdobiBezneBrutto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, item.Radek, 1, 0, "", "", "")
                    .ObdobiBezneKorekce = New Inbox38.FinancniCastkaType
                    .ObdobiBezneKorekce.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, item.Radek, 2, 0, "", "", "")
                    .ObdobiBezneNetto = New Inbox38.FinancniCastkaType
                    .ObdobiBezneNetto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, item.Radek, 3, 0, "", "", "")
                    .ObdobiMinule = New Inbox38.FinancniCastkaType
                    .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, item.Radek, 4, 0, "", "", "")
                End With

                Pos = Pos + 1
            Next

            Return PolozkaTyp
        Else
            Return Nothing
        End If
    End Function
#End Region

End Class
