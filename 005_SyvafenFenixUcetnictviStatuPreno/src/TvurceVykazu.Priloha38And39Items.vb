' Converts the stored parts of an accounting statement into arrays and single items of two XML
' export schemas, one reached through the nsV38 aliases and one through the nsV39 aliases. Each
' builder asks the UcetniVykaz for one part (or a range of parts), either as labelled rows from
' DejSeznamRadkuSTextem or as attachments from DejSeznamPrilohVykazu. It wraps each value in a
' fresh schema object and returns Nothing when the part has no data, so callers can leave that
' element out. The builders share no state and can be called in any order.
Imports csdzSeznamVykazu = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.DatovaStruktura.Zaznam.SeznamVykazu

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Zaznam
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Cis

Imports nsV38Odd = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38
Imports nsV38Prv = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38

Imports nsV39Out = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39
Imports nsV39Prv = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39

Partial Public Class TvurceVykazu
    Inherits Bussines.PredekTvurceVykazu

    ''' <summary>
    ''' Builds one schema row per labelled row of the given part, in the order DejSeznamRadkuSTextem
    ''' returns them. The four amounts come from DejHodnotuVykazu with 1, 2, 3 and 4 as the third
    ''' argument, for the brutto, korekce, netto and previous-period fields in that order.
    ''' </summary>
    Private Function Naplnit_Inbox38_UcetniZaverkaPrilohaRadek1(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazu As Short) As nsV38Prv.UcetniZaverkaPrilohaRadek1()
        Dim vysledek As nsV38Prv.UcetniZaverkaPrilohaRadek1()
        Dim seznamRadku As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)
        Dim index As Integer
        Dim pole As nsV38Prv.UcetniZaverkaPrilohaRadek1()

        ' An empty part gives Nothing, not a zero-length array.
        If seznamRadku.Count > 0 Then
            index = 0
            ' The array is sized exactly to the row count, and index advances alongside the For
            ' Each, so every slot gets filled.
            pole = New nsV38Prv.UcetniZaverkaPrilohaRadek1(seznamRadku.Count - 1) {}
            For Each radek As RadekSOznacenim In seznamRadku
                pole(index) = New nsV38Prv.UcetniZaverkaPrilohaRadek1()
                With pole(index)
                    .PolozkaCislo = New nsV38Prv.PolozkaVykazUcetniType()
                    .PolozkaCislo.Value = GetNoEmptyString(radek.Oznaceni)
                    .ObdobiBezneBrutto = New nsV38Prv.FinancniCastkaType()
                    .ObdobiBezneBrutto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 1, 0, "", "", "")
                    .ObdobiBezneKorekce = New nsV38Prv.FinancniCastkaType()
                    .ObdobiBezneKorekce.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 2, 0, "", "", "")
                    .ObdobiBezneNetto = New nsV38Prv.FinancniCastkaType()
                    .ObdobiBezneNetto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 3, 0, "", "", "")
                    .ObdobiMinule = New nsV38Prv.FinancniCastkaType()
                    .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 4, 0, "", "", "")
                End With
                index += 1
            Next
            vysledek = pole
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Reads only the first attachment of the part, and produces an item only when that attachment
    ''' has text.
    ''' </summary>
    Private Function Naplnit_Inbox39_PolozkaTextType(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As nsV39Prv.PolozkaTextType
        Dim vysledek As nsV39Prv.PolozkaTextType
        Dim seznamPriloh As List(Of PrilohaVykazu) = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)

        If seznamPriloh.Count > 0 Then
            ' In Visual Basic, a Nothing string compares equal to "" here, so a missing text also
            ' yields Nothing.
            If seznamPriloh(0).TextPrilohy = "" Then
                vysledek = Nothing
            Else
                Dim polozka As New nsV39Prv.PolozkaTextType With {.Text = New nsV39Prv.DokumentObsahType1()}
                ' Text is declared with a more general type, so it is cast to TextType to reach
                ' Value. This works only because DokumentObsahType1 derives from TextType;
                ' otherwise DirectCast throws.
                DirectCast(polozka.Text, nsV39Prv.TextType).Value = seznamPriloh(0).TextPrilohy
                vysledek = polozka
            End If
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Same row-building pattern as the four-amount builders, but with two amounts: argument 1
    ''' feeds the current period and argument 2 the previous one.
    ''' </summary>
    Private Function Naplnit_Inbox39_PolozkaObdobiBezneMinuleRadekType(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazu As Short) As nsV39Prv.PolozkaObdobiBezneMinuleRadekType()
        Dim vysledek As nsV39Prv.PolozkaObdobiBezneMinuleRadekType()
        Dim seznamRadku As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)
        Dim index As Integer
        Dim pole As nsV39Prv.PolozkaObdobiBezneMinuleRadekType()

        If seznamRadku.Count > 0 Then
            index = 0
            pole = New nsV39Prv.PolozkaObdobiBezneMinuleRadekType(seznamRadku.Count - 1) {}
            For Each radek As RadekSOznacenim In seznamRadku
                pole(index) = New nsV39Prv.PolozkaObdobiBezneMinuleRadekType()
                With pole(index)
                    .PolozkaCislo = New nsV39Prv.PolozkaVykazUcetniType()
                    ' PolozkaCislo is cast to IdentifikatorType to set Value, which requires
                    ' PolozkaVykazUcetniType to inherit from it.
                    DirectCast(.PolozkaCislo, nsV39Prv.IdentifikatorType).Value = GetNoEmptyString(radek.Oznaceni)
                    .ObdobiBezne = New nsV39Prv.FinancniCastkaType()
                    .ObdobiBezne.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 1, 0, "", "", "")
                    .ObdobiMinule = New nsV39Prv.FinancniCastkaType()
                    .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 2, 0, "", "", "")
                End With
                index += 1
            Next
            vysledek = pole
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Unlike Naplnit_Inbox39_PolozkaTextType, this returns an item whenever at least one
    ''' attachment exists, even with empty text, because the text goes through GetNoEmptyString
    ''' instead of being tested. Only the first attachment is used.
    ''' </summary>
    Private Function Naplnit_Inbox39_PolozkaHodnotaTextType(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As nsV39Prv.PolozkaHodnotaTextType
        Dim vysledek As nsV39Prv.PolozkaHodnotaTextType
        Dim seznamPriloh As List(Of PrilohaVykazu) = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)

        If seznamPriloh.Count > 0 Then
            Dim polozka As New nsV39Prv.PolozkaHodnotaTextType With {.Text = New nsV39Prv.DokumentObsahType1()}
            DirectCast(polozka.Text, nsV39Prv.TextType).Value = GetNoEmptyString(seznamPriloh(0).TextPrilohy)
            polozka.Hodnota = New nsV39Prv.HodnotaType()
            ' The amount comes from the attachment itself, taking the statement year; it is not
            ' read from DejHodnotuVykazu.
            polozka.Hodnota.Value = seznamPriloh(0).HodnotaVTisNeboKc(Vykaz.Rok)
            vysledek = polozka
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Value-only variant: the first attachment's amount, or Nothing when the part has no
    ''' attachments.
    ''' </summary>
    Private Function Naplnit_Inbox39_PolozkaDHodnotaType(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As nsV39Prv.PolozkaDHodnotaType
        Dim vysledek As nsV39Prv.PolozkaDHodnotaType
        Dim seznamPriloh As List(Of PrilohaVykazu) = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)

        If seznamPriloh.Count > 0 Then
            Dim polozka As New nsV39Prv.PolozkaDHodnotaType With {.Hodnota = New nsV39Prv.HodnotaType()}
            polozka.Hodnota.Value = seznamPriloh(0).HodnotaVTisNeboKc(Vykaz.Rok)
            vysledek = polozka
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Unlike the single-item builders, this emits one row for every attachment of the part,
    ''' pairing its comment text, related indicator label and amount.
    ''' </summary>
    Private Function Naplnit_Inbox39_PolozkaETypeRadek(Vykaz As UcetniVykaz, KodCastiVykazu As Short) As nsV39Prv.PolozkaETypeRadek()
        Dim vysledek As nsV39Prv.PolozkaETypeRadek()
        Dim seznamPriloh As List(Of PrilohaVykazu) = Vykaz.DejSeznamPrilohVykazu(KodCastiVykazu)
        Dim pole As nsV39Prv.PolozkaETypeRadek()
        ' index is a Short, so the part must have fewer than 32768 attachments or the increment
        ' overflows.
        Dim index As Short = 0

        If seznamPriloh.Count > 0 Then
            pole = New nsV39Prv.PolozkaETypeRadek(seznamPriloh.Count - 1) {}
            For Each priloha As PrilohaVykazu In seznamPriloh
                pole(index) = New nsV39Prv.PolozkaETypeRadek()
                pole(index).Komentar = New nsV39Prv.DokumentObsahType1()
                DirectCast(pole(index).Komentar, nsV39Prv.TextType).Value = GetNoEmptyString(priloha.TextPrilohy)
                pole(index).PolozkaSouvisejici = New nsV39Prv.PolozkaVykazUcetniType()
                DirectCast(pole(index).PolozkaSouvisejici, nsV39Prv.IdentifikatorType).Value = GetNoEmptyString(priloha.OznaceniUkazatele)
                pole(index).Castka = New nsV39Prv.FinancniCastkaType()
                ' seznamPriloh(index) refers to the same object as priloha, because index counts
                ' the loop iterations.
                pole(index).Castka.Value = seznamPriloh(index).HodnotaVTisNeboKc(Vykaz.Rok)
                index += 1S
            Next
            vysledek = pole
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Concatenates rows of every part from KodCastiVykazuOd to KodCastiVykazuDo inclusive into one
    ''' array, using only the current-period amount. If Od is greater than Do, the loop never runs
    ''' and the result is Nothing.
    ''' </summary>
    Private Function Naplnit_Inbox39_PolozkaFRadekType(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazuOd As Short, KodCastiVykazuDo As Short) As nsV39Prv.PolozkaFRadekType()
        Dim seznamRadku As List(Of RadekSOznacenim)
        ' The initial one-element array is only a placeholder. It is replaced when the first
        ' non-empty part is found, or discarded at the end.
        Dim pole(0) As nsV39Prv.PolozkaFRadekType
        Dim index As Integer = 0

        For kodCasti As Short = KodCastiVykazuOd To KodCastiVykazuDo
            seznamRadku = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, kodCasti)
            ' Parts without rows are skipped and do not affect index.
            If seznamRadku.Count > 0 Then
                ' Example: parts 3 to 5 with 2, 0 and 3 rows. Part 3 creates a 2-slot array
                ' (indexes 0 and 1). Part 4 is skipped. Part 5 runs ReDim Preserve to 2 + 3 - 1 =
                ' 4, giving 5 slots, and fills indexes 2 to 4.
                If index = 0 Then
                    pole = New nsV39Prv.PolozkaFRadekType(seznamRadku.Count - 1) {}
                Else
                    ReDim Preserve pole(index + seznamRadku.Count - 1)
                End If
                For Each radek As RadekSOznacenim In seznamRadku
                    pole(index) = New nsV39Prv.PolozkaFRadekType()
                    With pole(index)
                        .PolozkaCislo = New nsV39Prv.PolozkaVykazUcetniType()
                        DirectCast(.PolozkaCislo, nsV39Prv.IdentifikatorType).Value = GetNoEmptyString(radek.Oznaceni)
                        .ObdobiBezne = New nsV39Prv.FinancniCastkaType()
                        ' The amount is read with kodCasti, the part currently being looped, so
                        ' each row keeps the values of its own part.
                        .ObdobiBezne.Value = Vykaz.DejHodnotuVykazu(kodCasti, radek.Radek, 1, 0, "", "", "")
                    End With
                    index += 1
                Next
            End If
        Next
        ' Without this check, a range with no rows would return the placeholder array with a
        ' Nothing element instead of Nothing.
        If index = 0 Then
            pole = Nothing
        End If
        Return pole
    End Function

    ''' <summary>
    ''' Has the same logic as the nsV38 four-amount builder above, but targets the nsV39
    ''' UcetniZaverkaPrilohaRadek type, whose PolozkaCislo needs the IdentifikatorType cast.
    ''' </summary>
    Private Function Naplnit_Inbox39_UcetniZaverkaPrilohaRadek(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazu As Short) As nsV39Prv.UcetniZaverkaPrilohaRadek()
        Dim vysledek As nsV39Prv.UcetniZaverkaPrilohaRadek()
        Dim seznamRadku As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)
        Dim index As Integer
        Dim pole As nsV39Prv.UcetniZaverkaPrilohaRadek()

        ' No rows in the part gives Nothing.
        If seznamRadku.Count > 0 Then
            index = 0
            pole = New nsV39Prv.UcetniZaverkaPrilohaRadek(seznamRadku.Count - 1) {}
            For Each radek As RadekSOznacenim In seznamRadku
                pole(index) = New nsV39Prv.UcetniZaverkaPrilohaRadek()
                With pole(index)
                    .PolozkaCislo = New nsV39Prv.PolozkaVykazUcetniType()
                    DirectCast(.PolozkaCislo, nsV39Prv.IdentifikatorType).Value = GetNoEmptyString(radek.Oznaceni)
                    .ObdobiBezneBrutto = New nsV39Prv.FinancniCastkaType()
                    .ObdobiBezneBrutto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 1, 0, "", "", "")
                    .ObdobiBezneKorekce = New nsV39Prv.FinancniCastkaType()
                    .ObdobiBezneKorekce.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 2, 0, "", "", "")
                    .ObdobiBezneNetto = New nsV39Prv.FinancniCastkaType()
                    .ObdobiBezneNetto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 3, 0, "", "", "")
                    .ObdobiMinule = New nsV39Prv.FinancniCastkaType()
                    .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 4, 0, "", "", "")
                End With
                index += 1
            Next
            vysledek = pole
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Same as Naplnit_Inbox39_UcetniZaverkaPrilohaRadek except for the returned row type. Both
    ''' must stay in step if the column mapping changes.
    ''' </summary>
    Private Function Naplnit_Inbox39_UcetniZaverkaPrilohaRadek1(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazu As Short) As nsV39Prv.UcetniZaverkaPrilohaRadek1()
        Dim vysledek As nsV39Prv.UcetniZaverkaPrilohaRadek1()
        Dim seznamRadku As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)
        Dim index As Integer
        Dim pole As nsV39Prv.UcetniZaverkaPrilohaRadek1()

        If seznamRadku.Count > 0 Then
            index = 0
            pole = New nsV39Prv.UcetniZaverkaPrilohaRadek1(seznamRadku.Count - 1) {}
            For Each radek As RadekSOznacenim In seznamRadku
                pole(index) = New nsV39Prv.UcetniZaverkaPrilohaRadek1()
                With pole(index)
                    .PolozkaCislo = New nsV39Prv.PolozkaVykazUcetniType()
                    DirectCast(.PolozkaCislo, nsV39Prv.IdentifikatorType).Value = GetNoEmptyString(radek.Oznaceni)
                    .ObdobiBezneBrutto = New nsV39Prv.FinancniCastkaType()
                    ' Arguments 1 to 4 map to brutto, korekce, netto and previous period, matching
                    ' the other four-amount builders.
                    .ObdobiBezneBrutto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 1, 0, "", "", "")
                    .ObdobiBezneKorekce = New nsV39Prv.FinancniCastkaType()
                    .ObdobiBezneKorekce.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 2, 0, "", "", "")
                    .ObdobiBezneNetto = New nsV39Prv.FinancniCastkaType()
                    .ObdobiBezneNetto.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 3, 0, "", "", "")
                    .ObdobiMinule = New nsV39Prv.FinancniCastkaType()
                    .ObdobiMinule.Value = Vykaz.DejHodnotuVykazu(KodCastiVykazu, radek.Radek, 4, 0, "", "", "")
                End With
                index += 1
            Next
            vysledek = pole
        Else
            vysledek = Nothing
        End If
        Return vysledek
    End Function

End Class
