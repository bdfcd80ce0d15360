' Loads parsed XML reports into the accounting-statement store: the PAPr parts XV, XVI and XVII,
' and the SEZK list of package 54. Each loader first saves a report header through
' UlozNovouHlavickuVykazu. If that returns a negative id, the loader returns False. Otherwise it
' opens a UcetniVykaz on that id and writes each present cell through ZapisHodnotuVykazu (numbers)
' or ZapisJinouHodnotuVykazu (text). A cell is addressed by section, row, column, a sequence
' number and up to three partner codes, so most of the work is mapping XML records to these
' coordinates. Bad PAPr records raise an exception whose Czech message names the subject's ICO and
' compile date, instead of making the loader return False.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.SpolecneKlient

Partial Public Class NahravacVykazu

    ''' <summary>
    ''' Loads PAPr part XV into section 1500 with no partner breakdown, copying columns 1 and 4 of
    ''' each record.
    ''' </summary>
    Private Shared Function Pap15Naplnit(ObjVykazu As Csuis.Inbox46.VykazPAPDetailP15, TypHodnoty As UcetniVykaz.EHodnotaUkazatele, Rok As Short, Obdobi As Short) As Boolean

        Dim Uspech As Boolean = True

        With ObjVykazu

            Dim IdVykazu As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAPr15, Rok, Obdobi, TypHodnoty)

            ' A negative id means the header was not saved; nothing is written and the caller gets
            ' False.
            If IdVykazu < 0 Then Return False

            Dim Vykaz As New UcetniVykaz(IdVykazu)
            Dim Radek As Integer = 0

            If .Radek IsNot Nothing Then

                For i As Integer = 0 To .Radek.Length - 1

                    ' Every record needs an item number. A missing one aborts the whole load after
                    ' the earlier records have already been written, and the message counts
                    ' records from 1.
                    If .Radek(i).PolozkaCislo Is Nothing Then
                        Throw New Exception("Ve výkazu PAPr, část XV, pro IČO " & ObjVykazu.VykazHlavicka.SubjektICO.Value & " sestaveném " & ObjVykazu.VykazHlavicka.DatumSestaveni.Value & " v záznamu č. " & (i + 1).ToString & " chybí číslo položky - nahrávání výkazu je přerušeno!")
                    End If

                    ' The item number is scaled into the internal row key. Val reads leading
                    ' digits only, so item "3" becomes row 300000 and a non-numeric item becomes
                    ' row 0.
                    Radek = Val(.Radek(i).PolozkaCislo.Value) * 100000

                    If .Radek(i).Sloupec01 IsNot Nothing Then
                        ' Absent columns are skipped rather than written as zero. The three
                        ' partner codes are single spaces because this part has no partner.
                        Vykaz.ZapisHodnotuVykazu(.Radek(i).Sloupec01.Value, TypHodnoty, 1500, Radek, 1, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                    End If

                    If .Radek(i).Sloupec04 IsNot Nothing Then
                        Vykaz.ZapisHodnotuVykazu(.Radek(i).Sloupec04.Value, TypHodnoty, 1500, Radek, 4, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                    End If

                Next

            End If

        End With

        ' Uspech is never changed, so every path that gets past the header save returns True.
        Return Uspech

    End Function

    ''' <summary>
    ''' Loads PAPr part XVI into section 1600 the same way as part XV, except that each record must
    ''' also carry a partner code that is admissible for the given year.
    ''' </summary>
    Private Shared Function Pap16Naplnit(ObjVykazu As Csuis.Inbox46.VykazPAPDetailP16, TypHodnoty As UcetniVykaz.EHodnotaUkazatele, Rok As Short, Obdobi As Short) As Boolean

        Dim Uspech As Boolean = True

        With ObjVykazu

            Dim IdVykazu As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAPr16, Rok, Obdobi, TypHodnoty)

            If IdVykazu < 0 Then Return False

            Dim Vykaz As New UcetniVykaz(IdVykazu)
            Dim Radek As Integer = 0
            Dim Partner As String = "000"
            Dim popisRadku As String = ""

            If .Radek IsNot Nothing Then

                For i As Integer = 0 To .Radek.Length - 1

                    ' The message prefix is rebuilt for each record, so an error names only its
                    ' own record or line.
                    popisRadku = "Ve výkazu PAPr, část XVI, pro IČO " & ObjVykazu.VykazHlavicka.SubjektICO.Value & " sestaveném " & ObjVykazu.VykazHlavicka.DatumSestaveni.Value

                    If .Radek(i).PolozkaCislo Is Nothing Then
                        popisRadku = popisRadku & " v záznamu č. " & (i + 1).ToString & " chybí číslo položky - nahrávání výkazu je přerušeno!"
                        Throw New Exception(popisRadku)
                    End If

                    Radek = Val(.Radek(i).PolozkaCislo.Value) * 100000
                    popisRadku = popisRadku & " v řádku " & .Radek(i).PolozkaCislo.Value & " "

                    ' The partner is read from the off-balance account partner element with "" as
                    ' the fallback argument; an empty result is treated as no partner and stops
                    ' the load.
                    Partner = dejPartneryIdentifikace_Inbox46(.Radek(i).PartnerUcetPodrozvahovy, "")

                    If Partner <> "" Then
                        ' JePripustnaHodnotaPartnera checks the code against the reporting year,
                        ' so the same code can pass in one year and fail in another.
                        If Not Vykaz.JePripustnaHodnotaPartnera(Rok, Partner, True) Then
                            Throw New Exception(popisRadku & "je zadána nepřípustná hodnota partnera " & Partner & " - nahrávání výkazu je přerušeno!")
                        End If
                    Else
                        Throw New Exception(popisRadku & "není zadána hodnota partnera" & " - nahrávání výkazu je přerušeno!")
                    End If

                    If .Radek(i).Sloupec01 IsNot Nothing Then
                        ' The partner goes into the first partner slot, so values of the same line
                        ' for different partners do not overwrite one another.
                        Vykaz.ZapisHodnotuVykazu(.Radek(i).Sloupec01.Value, TypHodnoty, 1600, Radek, 1, 0, Partner, " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                    End If

                    If .Radek(i).Sloupec04 IsNot Nothing Then
                        Vykaz.ZapisHodnotuVykazu(.Radek(i).Sloupec04.Value, TypHodnoty, 1600, Radek, 4, 0, Partner, " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                    End If

                Next

            End If

        End With

        Return Uspech

    End Function

    ''' <summary>
    ''' Loads PAPr part XVII into section 1700: per record an organisation name (column 1, text), an
    ''' explained amount (column 2) and an explanation (column 3), each tied to a partner that must
    ''' be present and admissible.
    ''' </summary>
    Private Shared Function Pap17Naplnit(ObjVykazu As Csuis.Inbox46.VykazPAPDetailP17, TypHodnoty As UcetniVykaz.EHodnotaUkazatele, Rok As Short, Obdobi As Short) As Boolean

        Dim Uspech As Boolean = True

        With ObjVykazu

            Dim IdVykazu As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAPr17, Rok, Obdobi, TypHodnoty)

            If IdVykazu < 0 Then Return False

            Dim Vykaz As New UcetniVykaz(IdVykazu)
            Dim rs As Inbox46.VykazPAPDetailP17Radek

            Dim Partner As String = "000"
            Dim popisRadku As String = ""
            Dim Radek As Integer = 0

            If .Radek IsNot Nothing Then

                For i As Integer = 0 To .Radek.Length - 1

                    rs = .Radek(i)
                    popisRadku = "Ve výkazu PAPr, část XVII, pro IČO " & ObjVykazu.VykazHlavicka.SubjektICO.Value & " sestaveném " & ObjVykazu.VykazHlavicka.DatumSestaveni.Value

                    With rs
                        If .PolozkaCislo Is Nothing Then
                            popisRadku = popisRadku & " v záznamu č. " & (i + 1).ToString & " chybí číslo položky - nahrávání výkazu je přerušeno!"
                            Throw New Exception(popisRadku)
                        End If
                        ' Unlike parts XV and XVI, the item number is used as the row without
                        ' scaling, so item "3" stays row 3.
                        Radek = Val(.PolozkaCislo.Value)

                        popisRadku = popisRadku & " v řádku " & rs.PolozkaCislo.Value & " "

                        Partner = dejPartneryIdentifikace_Inbox46(.Partner, "")

                        If Partner <> "" Then
                            If Not Vykaz.JePripustnaHodnotaPartnera(Rok, Partner, True) Then
                                Throw New Exception(popisRadku & "je zadána nepřípustná hodnota partnera " & Partner & " - nahrávání výkazu je přerušeno!")
                            End If
                        Else
                            Throw New Exception(popisRadku & "není zadána hodnota partnera" & " - nahrávání výkazu je přerušeno!")
                        End If

                        If .OrganizaceNazev IsNot Nothing Then
                            ' The record's 1-based position i + 1 is the sequence for all three
                            ' columns. Several records with the same line and partner therefore
                            ' stay distinct, and the three cells of one record share a key. Note
                            ' that ZapisJinouHodnotuVykazu takes TypHodnoty after the column and
                            ' the sequence last, unlike ZapisHodnotuVykazu.
                            Vykaz.ZapisJinouHodnotuVykazu(.OrganizaceNazev.Value, 1700, Radek, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", Partner, " ", i + 1)
                        End If

                        If .CastkaVysvetlovana IsNot Nothing Then
                            Vykaz.ZapisHodnotuVykazu(.CastkaVysvetlovana.Value, TypHodnoty, 1700, Radek, 2, i + 1, Partner, " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                        End If

                        If .Vysvetleni IsNot Nothing Then
                            Vykaz.ZapisJinouHodnotuVykazu(.Vysvetleni.Value, 1700, Radek, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", Partner, " ", i + 1)
                        End If

                    End With

                Next

            End If

        End With

        Return Uspech

    End Function

#Region " balíček 54 "

    ''' <summary>
    ''' Loads the SEZK list into four sections: 101 for the summary materiality thresholds, 102 for
    ''' accounting units, 200 for co-owners and 300 for members of a voluntary association of
    ''' municipalities.
    ''' </summary>
    Private Shared Function SEZKNaplnit_Balicek54(ObjVykazu As Csuis.Inbox54.SeznamUJDKCS, TypHodnoty As UcetniVykaz.EHodnotaUkazatele, Rok As Short, Obdobi As Short) As Boolean

        Dim Uspech As Boolean = True

        Dim ICO As String
        Dim RCnebo_ICO As String
        Dim Text1 As String = ""
        Dim Text2 As String = ""

        With ObjVykazu

            Dim IdVykazu As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.SEZK, Rok, Obdobi, TypHodnoty)

            If IdVykazu < 0 Then Return False

            Dim obj As New UcetniVykaz(IdVykazu)

            'Souhrnné údaje - ty se zadávají bez prefixu partnera
            If .JednotkyUcetniPrehled.PohledavkyVyznamnostHladina IsNot Nothing Then
                ' Summary values sit at row 1, columns 2 and 3, with sequence 0 and blank partner
                ' codes.
                obj.ZapisHodnotuVykazu(getSafeDecimal(.JednotkyUcetniPrehled.PohledavkyVyznamnostHladina, 0), TypHodnoty, 101, 1, 2, 0, " ", " ", " ")
            End If

            If .JednotkyUcetniPrehled.ZavazkyVyznamnostHladina IsNot Nothing Then
                obj.ZapisHodnotuVykazu(getSafeDecimal(.JednotkyUcetniPrehled.ZavazkyVyznamnostHladina, 0), TypHodnoty, 101, 1, 3, 0, " ", " ", " ")
            End If

            ' j is the sequence number written with each unit or co-owner. Poradi is the running
            ' counter it is taken from, reset before sections 102 and 200, so numbering restarts
            ' at 1 in each.
            Dim j As Integer = 0
            Dim Poradi As Integer = 0

            If .JednotkyUcetniPrehled.JednotkyUcetni IsNot Nothing Then

                Poradi = 0

                For i As Integer = 0 To .JednotkyUcetniPrehled.JednotkyUcetni.Length - 1

                    ' Per-unit defaults are a blank partner code, the name "-" and sequence 0.
                    ' Sequence 0 is kept when the unit is identified by ICO alone.
                    RCnebo_ICO = " "
                    Text1 = "-"
                    j = 0

                    With .JednotkyUcetniPrehled.JednotkyUcetni(i)

                        If .PartnerIdentifikace.Items IsNot Nothing Then

                            For k = 0 To .PartnerIdentifikace.Items.Length - 1

                                Dim Polozka As Object = .PartnerIdentifikace.Items(k)

                                ' An ICO item sets the partner code outright and replaces a
                                ' non-resident code read earlier in the same list.
                                If TypeOf Polozka Is Inbox54.SubjektICOType Then
                                    RCnebo_ICO = CType(Polozka, Inbox54.SubjektICOType).Value
                                End If

                                If Polozka.GetType.Name = "PartnerNerezidentVycetType" Then
                                    ' A non-resident code is taken only when no numeric ICO has
                                    ' been found; the blank default reads as 0 through Val.
                                    ' Non-resident and text items each take the next sequence. For
                                    ' example, a unit with ICO only, then one with a non-resident
                                    ' code plus a name, then one with a name only get j = 0, 2 and
                                    ' 3.
                                    If Val(RCnebo_ICO) = 0 Then
                                        RCnebo_ICO = CType(Polozka, Inbox54.PartnerNerezidentVycetType).Value
                                    End If
                                    Poradi += 1
                                    j = Poradi
                                End If

                                If Polozka.GetType.Name = "TextType" Then
                                    Text1 = CType(Polozka, Inbox54.TextType).Value
                                    Poradi += 1
                                    j = Poradi
                                End If

                            Next

                        End If

                        ' Columns 1, 2, 3, 9, 12 and 13 are written for every unit, the others
                        ' only when their element is present. The getSafe calls pass 0, "" or
                        ' False as fallbacks.
                        obj.ZapisJinouHodnotuVykazu(Text1, 102, 1, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", RCnebo_ICO, " ", j)

                        obj.ZapisHodnotuVykazu(getSafeDecimal(.VlivProcentni, 0), TypHodnoty, 102, 1, 2, j, RCnebo_ICO, " ", " ")
                        obj.ZapisJinouHodnotuVykazu(getSafeString(.VlivKod, ""), 102, 1, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", RCnebo_ICO, " ", j)
                        If .AktivaNetto IsNot Nothing Then obj.ZapisHodnotuVykazu(getSafeDecimal(.AktivaNetto, 0), TypHodnoty, 102, 1, 4, j, RCnebo_ICO, " ", " ")
                        If .ZdrojeCizi IsNot Nothing Then obj.ZapisHodnotuVykazu(getSafeDecimal(.ZdrojeCizi, 0), TypHodnoty, 102, 1, 5, j, RCnebo_ICO, " ", " ")
                        If .NakladyCelkove IsNot Nothing Then obj.ZapisHodnotuVykazu(getSafeDecimal(.NakladyCelkove, 0), TypHodnoty, 102, 1, 6, j, RCnebo_ICO, " ", " ")
                        If .VynosyCelkove IsNot Nothing Then obj.ZapisHodnotuVykazu(getSafeDecimal(.VynosyCelkove, 0), TypHodnoty, 102, 1, 7, j, RCnebo_ICO, " ", " ")
                        ' The consolidation flag is stored as the text "1" or "0" rather than as a
                        ' number.
                        If .ZaverkaUcetniKonsolidovana IsNot Nothing Then obj.ZapisJinouHodnotuVykazu(IIf(getSafeBoolean(.ZaverkaUcetniKonsolidovana, False), "1", "0").ToString, 102, 1, 8, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", RCnebo_ICO, " ", j)

                        obj.ZapisHodnotuVykazu(getSafeDecimal(.KapitalZakladniPodil, 0), TypHodnoty, 102, 1, 9, j, RCnebo_ICO, " ", " ")

                        If .PohledavkyVyznamnostHladina IsNot Nothing Then obj.ZapisHodnotuVykazu(getSafeDecimal(.PohledavkyVyznamnostHladina, 0), TypHodnoty, 102, 1, 10, j, RCnebo_ICO, " ", " ")
                        If .ZavazkyVyznamnostHladina IsNot Nothing Then obj.ZapisHodnotuVykazu(getSafeDecimal(.ZavazkyVyznamnostHladina, 0), TypHodnoty, 102, 1, 11, j, RCnebo_ICO, " ", " ")
                        obj.ZapisHodnotuVykazu(getSafeDecimal(.VlivProcentniNeprimy, 0), TypHodnoty, 102, 1, 12, j, RCnebo_ICO, " ", " ")
                        obj.ZapisHodnotuVykazu(getSafeDecimal(.KapitalZakladniPodilNeprimy, 0), TypHodnoty, 102, 1, 13, j, RCnebo_ICO, " ", " ")

                    End With

                Next

            End If

            If .SpoluvlastniciPrehled IsNot Nothing Then

                ' Restarting Poradi means co-owner sequences overlap those of section 102; they
                ' are told apart by section number.
                Poradi = 0

                For i As Integer = 0 To .SpoluvlastniciPrehled.Length - 1

                    ' For each co-owner, RCnebo_ICO holds the code from the partner identification
                    ' and ICO the code from the co-owner identification. Both start blank, and
                    ' both texts start as "-".
                    RCnebo_ICO = " "
                    ICO = " "
                    Text1 = "-"
                    Text2 = "-"
                    j = 0

                    With .SpoluvlastniciPrehled(i)

                        If .PartnerIdentifikace.Items IsNot Nothing Then

                            For k = 0 To .PartnerIdentifikace.Items.Length - 1

                                Dim Polozka As Object = .PartnerIdentifikace.Items(k)

                                If TypeOf Polozka Is Inbox54.SubjektICOType Then
                                    RCnebo_ICO = CType(Polozka, Inbox54.SubjektICOType).Value
                                End If

                                If Polozka.GetType.Name = "PartnerNerezidentVycetType" Then
                                    If Val(RCnebo_ICO) = 0 Then
                                        RCnebo_ICO = CType(Polozka, Inbox54.PartnerNerezidentVycetType).Value
                                    End If
                                    Poradi += 1
                                    j = Poradi
                                End If

                                If Polozka.GetType.Name = "TextType" Then
                                    ' ICO still holds its blank reset value here because the
                                    ' co-owner list is read afterwards, so the partner text is
                                    ' taken. A null text becomes a single space.
                                    If Val(ICO) = 0 Then
                                        Text1 = CType(Polozka, Inbox54.TextType).Value
                                        Poradi += 1
                                        j = Poradi
                                        If Text1 Is Nothing Then Text1 = " "
                                    End If
                                End If

                            Next

                        End If

                        If .SpoluvlastnikIdentifikace.Items IsNot Nothing Then

                            For k = 0 To .SpoluvlastnikIdentifikace.Items.Length - 1

                                Dim Polozka As Object = .SpoluvlastnikIdentifikace.Items(k)

                                If TypeOf Polozka Is Inbox54.SubjektICOType Then
                                    ICO = CType(Polozka, Inbox54.SubjektICOType).Value
                                End If

                                If Polozka.GetType.Name = "PartnerNerezidentVycetType" Then
                                    ' Co-owner items advance Poradi too. A record with non-ICO
                                    ' items on both sides therefore consumes two or more sequence
                                    ' numbers and keeps the last one as j.
                                    Poradi += 1
                                    j = Poradi
                                    If Val(ICO) = 0 Then
                                        ICO = CType(Polozka, Inbox54.PartnerNerezidentVycetType).Value
                                    End If
                                End If

                                If Polozka.GetType.Name = "TextType" Then
                                    Poradi += 1
                                    j = Poradi

                                    ' Text2 is filled only while no numeric co-owner ICO is known,
                                    ' so whether a name is kept depends on whether the ICO item
                                    ' comes earlier or later in the list.
                                    If Val(ICO) = 0 Then
                                        Text2 = CType(Polozka, Inbox54.TextType).Value
                                        If Text2 Is Nothing Then Text2 = "-"
                                    End If
                                End If

                            Next

                        End If

                        ' Both identifiers go into the first two partner slots, so cells of
                        ' different partner and co-owner pairs stay separate.
                        obj.ZapisJinouHodnotuVykazu(Text1, 200, 1, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", RCnebo_ICO, ICO, j)
                        obj.ZapisJinouHodnotuVykazu(Text2, 200, 1, 2, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", RCnebo_ICO, ICO, j)

                        obj.ZapisHodnotuVykazu(getSafeDecimal(.VlivProcentni, 0), TypHodnoty, 200, 1, 3, j, RCnebo_ICO, ICO, " ")
                        obj.ZapisHodnotuVykazu(getSafeDecimal(.KapitalZakladniPodil, 0), TypHodnoty, 200, 1, 4, j, RCnebo_ICO, ICO, " ")

                    End With

                Next

            End If

            If .DobrovolnySvazekObciClenovePrehled IsNot Nothing Then

                For i As Integer = 0 To .DobrovolnySvazekObciClenovePrehled.Length - 1

                    With .DobrovolnySvazekObciClenovePrehled(i)

                        ' Members are keyed only by their identifier in the first partner slot,
                        ' with row 1 and sequence 0. CType throws InvalidCastException if ClenIC
                        ' holds another type.
                        obj.ZapisHodnotuVykazu(getSafeDecimal(.ClenPodil, 0), TypHodnoty, 300, 1, 1, 0, CType(.ClenIC, Inbox54.IdentifikatorType).Value, " ", " ")

                    End With

                Next

            End If

        End With

        Return Uspech
    End Function

#End Region

End Class
