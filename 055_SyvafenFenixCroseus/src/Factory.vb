' Turns a document id into the request objects of the svcCroseus service (PrkPoVZContent,
' PrkPoVNContent, PrkPredVZContent and the small DokladContent wrappers) by reading document
' tables over OLE DB. Each of the three Prk builders first reads a header row for one id. It then
' calls private helpers that fetch the subject with its address, attachment ids, related-document
' ids and a DynamickyFormular made of several tables. Every helper opens its own connection from
' ConnectionKeeper.ConnString, so nested calls run while the caller's reader is still open. Table
' rows travel as '|'-joined strings that are split into TabulkaRadek.BUNKY arrays. Caller-supplied
' tables arrive as string arrays whose element 0 is the header row. The payment-mode code of the
' DoslaFaktura case flows back from getZpusobyPlatbyFakturyDosle to GetPrkPoVZ through a ByRef
' argument.
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Holds only Shared members and no fields, so nothing is carried between calls. All state lives in
''' the connections and readers each method opens and disposes.
''' </summary>
Friend Class Factory

    ''' <summary>
    ''' Selects the document kind. getPrilohyNazvy maps it to the jm_tabulky value,
    ''' getDynamickyFormular to the set and order of tables, and getSouvisejiciDoklady to the query
    ''' and its parameter count.
    ''' </summary>
    Friend Enum ETypDokladu
        VydanaFaktura
        DoslaFaktura
        Objednavka
    End Enum

    ''' <summary>
    ''' Tests whether a column exists by running a query that can return no rows (WHERE 0=1), so
    ''' only the schema is checked. Any exception from executing it is read as "column missing" and
    ''' gives False. Opening the connection sits outside the Try, so a connection failure propagates
    ''' instead of returning False. Both names are pasted into the SQL text, so callers pass fixed
    ''' identifiers; the only caller passes "obj_obj" and "dat_lp_od".
    ''' </summary>
    Private Shared Function ExistujeSloupecVTabulce(ByVal Tabulka As String, ByVal Sloupec As String) As Boolean
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New System.Data.OleDb.OleDbCommand("SELECT " & Sloupec & " FROM " & Tabulka & " WHERE 0=1", conn)
                Try
                    cmd.ExecuteReader()
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the id_soubor values linked to one document in vazba_soubor; the table-name filter
    ''' depends on TypDokladu. With no linked rows the result is a one-element array holding
    ''' Nothing, not an empty array. With three rows it has length 3.
    ''' </summary>
    Private Shared Function getPrilohyNazvy(ByVal IdDoklad As Integer, ByVal TypDokladu As ETypDokladu) As String()
        ' Upper bound 0 means one element; it is returned as is when the query finds nothing.
        Dim res(0) As String
        Dim lst As New List(Of String)
        Dim S As String = "SELECT id_soubor" & _
            " FROM vazba_soubor WHERE id_x=? AND jm_tabulky=? "
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                ' OLE DB binds '?' markers by position, so the parameter names are ignored and the
                ' order matters: id_x first, then jm_tabulky.
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                ' Every enum value adds the second parameter here. A new ETypDokladu value without
                ' its own Case would leave the second '?' unbound.
                Select Case TypDokladu
                    Case ETypDokladu.DoslaFaktura
                        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("jm_tabulky", System.Data.OleDb.OleDbType.VarChar)).Value = "kdf_dofaa1"
                    Case ETypDokladu.VydanaFaktura
                        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("jm_tabulky", System.Data.OleDb.OleDbType.VarChar)).Value = "kdd_dadofa"
                    Case ETypDokladu.Objednavka
                        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("jm_tabulky", System.Data.OleDb.OleDbType.VarChar)).Value = "obj_obj"
                End Select
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        While rd.Read
                            lst.Add(DbVal.ToStr(rd(0)))
                        End While
                    End With
                End Using
            End Using
        End Using
        ' Copies the collected ids into an array sized exactly to the row count, replacing the
        ' one-slot default.
        If lst.Count > 0 Then
            ReDim res(lst.Count - 1)
            For i As Integer = 0 To lst.Count - 1
                res(i) = lst(i)
            Next
        End If
        Return res
    End Function

    ''' <summary>
    ''' Reads the item lines of a VydanaFaktura (kdd_dodavk filtered on dadofa) and left-joins
    ''' kdd_predod only for majitel_kdd 0, so lines without such a match still appear. Each row
    ''' becomes nine '|'-separated cells that must line up with the nine-cell header built in
    ''' getDynamickyFormular's VydanaFaktura branch.
    ''' </summary>
    Private Shared Function getRadkyFakturyVydane(ByVal IdDoklad As Integer) As svcCroseus.TabulkaRadek()
        Dim lst As New List(Of String)
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            ' Column order is the cell order. The DPH column is derived in SQL as cenacel_sd minus
            ' canacel, e.g. 121 - 100 gives 21.
            Dim S As String = "SELECT pcdod, d.predmdod, mno, d.mer_jedn, d.dan_saz, canacel, cenacel_sd, cenacel_sd - canacel AS DPH, kod_preneseni_dph"
            S &= " FROM kdd_dodavk d LEFT JOIN kdd_predod p ON (d.preddod = p.preddod AND p.majitel_kdd = 0) WHERE dadofa = ? "
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("dadofa", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        While rd.Read
                            ' Numeric cells go through Decimal.ToString without a format provider,
                            ' so the decimal separator follows the current thread culture. A '|'
                            ' inside a text value would add an extra cell and shift the ones after
                            ' it.
                            lst.Add(DbVal.ToInt(rd(0)).ToString & "|" & _
                                    DbVal.ToStr(rd(1)) & "|" & _
                                    DbVal.ToStr(rd(2)) & "|" & _
                                    DbVal.ToStr(rd(3)) & "|" & _
                                    DbVal.ToDec(rd(4)).ToString & "|" & _
                                    DbVal.ToDec(rd(5)).ToString & "|" & _
                                    DbVal.ToDec(rd(6)).ToString & "|" & _
                                    DbVal.ToDec(rd(7)).ToString & _
                                    "|" & DbVal.ToStr(rd(8)))
                        End While
                    End With
                End Using
            End Using
        End Using
        ' With no lines the result is a one-element array holding Nothing, the same convention as
        ' the other row readers.
        Dim res(0) As svcCroseus.TabulkaRadek
        If lst.Count > 0 Then
            ReDim res(lst.Count - 1)
            Dim i As Integer = 0
            For Each Radek As String In lst
                res(i) = New svcCroseus.TabulkaRadek
                ' Splits on '|'. A row like "1|Chair|2|ks|21|100|121|21|" yields nine cells, the
                ' last one empty.
                res(i).BUNKY = Radek.Split("|")
                i += 1
            Next
        End If

        Return res
    End Function

    ''' <summary>
    ''' Reads the item lines of a DoslaFaktura from kdf_dofaa2 by its a1 key. Each line becomes ten
    ''' cells, matching the ten-cell header that ends with the description ("T:Popis") in the
    ''' DoslaFaktura branch.
    ''' </summary>
    Private Shared Function getRadkyFakturyDosle(ByVal IdDoklad As Integer) As svcCroseus.TabulkaRadek()
        Dim lst As New List(Of String)
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim S As String = "SELECT a2.pv as cislo_radku, a2.preddod as predmet_plneni, a2.mn_dod as mnozstvi, a2.jednotka"
            S &= " , a2.sazba_dph, a2.zaklad_dph, a2.propcast as castka_s_dph, a2.preneseni_dph"
            ' The PDP code from kdd_predod is taken only when preneseni_dph is 1; otherwise the
            ' CASE yields NULL and the cell comes from DbVal.ToStr of a null.
            S &= " , CASE WHEN a2.preneseni_dph =1 THEN pd.kod_preneseni_dph ELSE NULL END as kod_predmetu_plneni_pdp, a2.txt_radfa as popis "
            S &= " FROM kdf_dofaa2 a2 LEFT JOIN kdd_predod pd ON pd.preddod=a2.id_preddod WHERE a1=? "
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("a1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        While rd.Read
                            ' The quantity (index 2) is written with ToStr here, while
                            ' getRadkyObjednavky formats the same column with ToDec. The two cells
                            ' can therefore look different for equal values.
                            lst.Add(DbVal.ToInt(rd(0)).ToString & "|" & _
                                    DbVal.ToStr(rd(1)) & "|" & _
                                    DbVal.ToStr(rd(2)) & "|" & _
                                    DbVal.ToStr(rd(3)) & "|" & _
                                    DbVal.ToDec(rd(4)).ToString & "|" & _
                                    DbVal.ToDec(rd(5)).ToString & "|" & _
                                    DbVal.ToDec(rd(6)).ToString & "|" & _
                                    DbVal.ToDec(rd(7)).ToString & "|" & _
                                    DbVal.ToStr(rd(8)) & "|" & _
                                    DbVal.ToStr(rd(9)))
                        End While
                    End With
                End Using
            End Using
        End Using
        Dim res(0) As svcCroseus.TabulkaRadek
        If lst.Count > 0 Then
            ReDim res(lst.Count - 1)
            Dim i As Integer = 0
            For Each Radek As String In lst
                res(i) = New svcCroseus.TabulkaRadek
                res(i).BUNKY = Radek.Split("|")
                i += 1
            Next
        End If
        Return res
    End Function
    ''' <summary>
    ''' Reads the item lines of an order from obj_rad by its obj key into nine cells matching the
    ''' Objednavka header. kod_cpv serves as the PDP code only when preneseni_dph is 1.
    ''' </summary>
    Private Shared Function getRadkyObjednavky(ByVal IdDoklad As Integer) As svcCroseus.TabulkaRadek()
        Dim lst As New List(Of String)
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim S As String = "SELECT rad.cis_rad_obj as cislo_radku, rad.predm_obj as predmet_plneni, rad.mn_dod as mnozstvi, rad.mer_jedn as jednotka"
            S &= " , rad.sazbadph as sazba_dph, rad.zaklad_dph, rad.predp_cen_obj as castka_s_dph, rad.preneseni_dph"
            S &= " , CASE WHEN rad.preneseni_dph =1 THEN rad.kod_cpv ELSE NULL END as kod_predmetu_plneni_pdp"
            S &= " FROM obj_rad rad WHERE rad.obj=? "
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("obj", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        While rd.Read
                            lst.Add(DbVal.ToInt(rd(0)).ToString & "|" & _
                                    DbVal.ToStr(rd(1)) & "|" & _
                                    DbVal.ToDec(rd(2)).ToString & "|" & _
                                    DbVal.ToStr(rd(3)) & "|" & _
                                    DbVal.ToDec(rd(4)).ToString & "|" & _
                                    DbVal.ToDec(rd(5)).ToString & "|" & _
                                    DbVal.ToDec(rd(6)).ToString & "|" & _
                                    DbVal.ToDec(rd(7)).ToString & "|" & _
                                    DbVal.ToStr(rd(8)))
                        End While
                    End With
                End Using
            End Using
        End Using
        Dim res(0) As svcCroseus.TabulkaRadek
        If lst.Count > 0 Then
            ReDim res(lst.Count - 1)
            Dim i As Integer = 0
            For Each Radek As String In lst
                res(i) = New svcCroseus.TabulkaRadek
                res(i).BUNKY = Radek.Split("|")
                i += 1
            Next
        End If

        Return res
    End Function

    ''' <summary>
    ''' Reads the payment lines (kdf_plat_veta) of a DoslaFaktura as five cells: mode code, mode
    ''' text, amount, own account and partner account. Through ZpusobPlatbyFakturyDosle it also
    ''' reports the single mode code shared by all lines. It reports 0 when the lines disagree or
    ''' when there are none.
    ''' </summary>
    Private Shared Function getZpusobyPlatbyFakturyDosle(ByVal IdDoklad As Integer, ByRef ZpusobPlatbyFakturyDosle As Integer) As svcCroseus.TabulkaRadek()
        Dim lst As New List(Of String)
        ' Reset first so a value left by the caller can never survive an empty result.
        ZpusobPlatbyFakturyDosle = 0
        ' Becomes False as soon as two lines carry different mode codes.
        Dim platnyZpusob As Boolean = True
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            ' id_zp_uhr 1 and 5 become 1, 3 and 7 become 2, and every other value, including NULL,
            ' becomes 3. The next CASE gives the text for the same grouping.
            Dim S As String = "SELECT CASE pv.id_zp_uhr WHEN 1 THEN 1 WHEN 5 THEN 1 WHEN 3 THEN 2 WHEN 7 THEN 2 ELSE 3 END as zpusob_platby"
            S &= " , CASE pv.id_zp_uhr WHEN 1 THEN 'Převodem' WHEN 5 THEN 'Převodem' WHEN 3 THEN 'Hotovostí' WHEN 7 THEN 'Hotovostí' ELSE 'Ostatní' END as zpusob_platby_popis"
            ' Lines with druh_plat_vety 2 are negated, so a kc_castka of 500 on such a line
            ' appears as -500.
            S &= " , CASE WHEN pv.druh_plat_vety=2 THEN -pv.kc_castka ELSE pv.kc_castka END as castka"
            S &= " , um.ucet1 as ucet_organizace, um.kod_ban as kod_banky_organizace"
            ' A foreign currency (id_mena > 0) switches the partner account to ucet_zahranici and
            ' the bank code to the BIC. Otherwise the domestic account and the numeric bank code
            ' cast to text are used.
            S &= " , CASE WHEN a1.id_mena>0 THEN ud.ucet_zahranici ELSE ud.ucet1 END as ucet_dodavatele"
            S &= " , CASE WHEN a1.id_mena>0 THEN ud.bic ELSE CAST(ud.kod_ban as varchar) END as kod_banky_dodavatele"
            S &= " , a1.id_mena as id_mena "
            S &= " FROM kdf_plat_veta pv JOIN kdf_dofaa1 a1 ON a1.a1=pv.a1"
            S &= " LEFT JOIN ban_ucmaj um ON um.uc_maj=pv.uc_maj"
            S &= " LEFT JOIN kdd_ucet ud ON ud.ucet=pv.ucet "
            S &= " WHERE pv.a1=? "
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("a1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        While rd.Read
                            ' The own bank code is read as an integer so it can be zero-padded
                            ' below, e.g. 800 becomes "0800".
                            Dim kodBankyOrganizace As Integer = DbVal.ToInt(rd(4))

                            Dim kodBankyDodavatele As String
                            ' rd(7) is id_mena. For foreign currency the BIC text is kept as is;
                            ' otherwise the code is parsed as an integer and padded to four
                            ' digits, e.g. "100" becomes "0100".
                            If DbVal.ToInt(rd(7)) > 0 Then
                                kodBankyDodavatele = DbVal.ToStr(rd(6))
                            Else
                                Dim kodBanky As Integer = DbVal.ToInt(rd(6))
                                kodBankyDodavatele = kodBanky.ToString("0000")
                            End If

                            ' Account cells are built as "account/bank", e.g. ucet1 "123456789"
                            ' with code 800 gives "123456789/0800".
                            lst.Add(DbVal.ToInt(rd(0)).ToString & "|" & _
                                    DbVal.ToStr(rd(1)) & "|" & _
                                    DbVal.ToDec(rd(2)).ToString & "|" & _
                                    DbVal.ToStr(rd(3)) & "/" & kodBankyOrganizace.ToString("0000") & "|" & _
                                    DbVal.ToStr(rd(5)) & "/" & kodBankyDodavatele)
                            ' The first line fixes the mode; each later line is compared with it.
                            ' Lines with codes 1,1 report 1; lines with 1,2 report 0 after the
                            ' check below.
                            If ZpusobPlatbyFakturyDosle = 0 Then
                                ZpusobPlatbyFakturyDosle = DbVal.ToInt(rd(0))
                            Else
                                If ZpusobPlatbyFakturyDosle <> DbVal.ToInt(rd(0)) Then
                                    platnyZpusob = False
                                End If
                            End If
                        End While
                    End With
                End Using
            End Using
        End Using
        Dim res(0) As svcCroseus.TabulkaRadek
        If lst.Count > 0 Then
            ReDim res(lst.Count - 1)
            Dim i As Integer = 0
            For Each Radek As String In lst
                res(i) = New svcCroseus.TabulkaRadek
                res(i).BUNKY = Radek.Split("|")
                i += 1
            Next
        End If

        ' Mixed modes are reported as 0, which GetPrkPoVZ treats as "leave ZPUSOB_PLATBY unset".
        If Not platnyZpusob Then
            ZpusobPlatbyFakturyDosle = 0
        End If
        Return res
    End Function

    ''' <summary>
    ''' Builds the form tables for one document in a fixed order per type. DoslaFaktura gets
    ''' payment, items, kontace, číselník, účetní doklad and an optional asset table (five or six
    ''' tables). VydanaFaktura gets items, kontace, číselník and účetní doklad (four). Objednavka
    ''' gets items, kontace and číselník (three). Only the DoslaFaktura branch writes
    ''' ZpusobPlatbyFakturyDosle.
    ''' </summary>
    Private Shared Function getDynamickyFormular(ByVal IdDoklad As Integer, ByVal TypDokladu As ETypDokladu,
                                                 ByVal RadkyKontace As String(),
                                                 ByVal ObecnyCiselnikNadpis As String, ByVal ObecnyCiselnikObsah As Object,
                                                 ByVal UcetniDokladNadpis As String, ByVal UcetniDokladObsah As String(),
                                                 ByRef ZpusobPlatbyFakturyDosle As Integer) As svcCroseus.DynamickyFormular
        Dim res As New svcCroseus.DynamickyFormular
        ' Every Case below resizes this array. A value matching no Case would leave TABULKY as one
        ' Nothing element.
        Dim tabulky(0) As svcCroseus.Tabulka
        Select Case TypDokladu
            Case ETypDokladu.DoslaFaktura
                ' The asset query runs first because its result decides the array size: Nothing
                ' gives ReDim(4), five slots; a table gives ReDim(5), six slots, with the assets
                ' last.
                Dim tabDataMajetku As svcCroseus.Tabulka = getTabulkaDataMajetek(IdDoklad)
                If tabDataMajetku Is Nothing Then
                    ReDim tabulky(4)
                Else
                    ReDim tabulky(5)
                End If

                tabulky(0) = New svcCroseus.Tabulka
                With tabulky(0)
                    .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnaTabulka
                    .NADPIS = "Způsob platby"
                    .HLAVICKA = New svcCroseus.TabulkaRadek
                    ' Header cells use a one-letter prefix and a colon before the caption, one
                    ' cell per data column of the matching reader.
                    .HLAVICKA.BUNKY = {"I:Kód ZP",
                                       "T:Způsob platby",
                                       "M:Částka zp.",
                                       "T:Účet vlastní",
                                       "T:Účet partnera"}
                    ' Passes the caller's ByRef variable straight through, so the mode computed
                    ' from the payment lines reaches GetPrkPoVZ.
                    .RADKY = getZpusobyPlatbyFakturyDosle(IdDoklad, ZpusobPlatbyFakturyDosle)
                End With

                tabulky(1) = New svcCroseus.Tabulka
                With tabulky(1)
                    .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnaTabulka
                    .NADPIS = "Položky věcného plnění"
                    .HLAVICKA = New svcCroseus.TabulkaRadek
                    .HLAVICKA.BUNKY = {"I:Číslo řádku",
                                       "T:Předmět plnění",
                                       "F:Množství",
                                       "T:Jednotka",
                                       "F:Sazba DPH",
                                       "M:Základ DPH",
                                       "M:Částka s DPH",
                                       "M:Přenesená DPH",
                                       "I:Kód PDP",
                                       "T:Popis"}
                    .RADKY = getRadkyFakturyDosle(IdDoklad)
                End With

                ' Slots 2 to 4 hold the caller-supplied tables; their positions are fixed whether
                ' or not the asset table follows.
                tabulky(2) = getTabulkaKontace(RadkyKontace)

                tabulky(3) = getTabulkaObecnyCiselnik(ObecnyCiselnikNadpis, ObecnyCiselnikObsah)

                tabulky(4) = getTabulkaUcetniDoklad(UcetniDokladNadpis, UcetniDokladObsah)

                If Not tabDataMajetku Is Nothing Then
                    tabulky(5) = tabDataMajetku
                End If

            Case ETypDokladu.VydanaFaktura
                ' Four slots, no payment table. ZpusobPlatbyFakturyDosle is left untouched in this
                ' branch.
                ReDim tabulky(3)
                tabulky(0) = New svcCroseus.Tabulka
                With tabulky(0)
                    .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnaTabulka
                    .NADPIS = "Položky věcného plnění"
                    .HLAVICKA = New svcCroseus.TabulkaRadek
                    .HLAVICKA.BUNKY = {"I:Číslo řádku",
                                       "T:Předmět plnění",
                                       "F:Množství",
                                       "T:Jednotka",
                                       "F:Sazba DPH",
                                       "M:Základ DPH",
                                       "M:Částka s DPH",
                                       "M:Přenesená DPH",
                                       "I:Kód PDP"}
                    .RADKY = getRadkyFakturyVydane(IdDoklad)
                End With

                tabulky(1) = getTabulkaKontace(RadkyKontace)

                tabulky(2) = getTabulkaObecnyCiselnik(ObecnyCiselnikNadpis, ObecnyCiselnikObsah)

                tabulky(3) = getTabulkaUcetniDoklad(UcetniDokladNadpis, UcetniDokladObsah)

            Case ETypDokladu.Objednavka
                ' Three slots: the účetní doklad arguments are accepted but produce no table for
                ' orders.
                ReDim tabulky(2)
                tabulky(0) = New svcCroseus.Tabulka
                With tabulky(0)
                    .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnaTabulka
                    .NADPIS = "Položky věcného plnění"
                    .HLAVICKA = New svcCroseus.TabulkaRadek
                    .HLAVICKA.BUNKY = {"I:Číslo řádku",
                                       "T:Předmět plnění ",
                                       "F:Množství",
                                       "T:Jednotka",
                                       "F:Sazba DPH",
                                       "M:Základ DPH",
                                       "M:Částka s DPH",
                                       "M:Přenesená DPH",
                                       "I:Kód PDP"}
                    .RADKY = getRadkyObjednavky(IdDoklad)
                End With

                tabulky(1) = getTabulkaKontace(RadkyKontace)

                tabulky(2) = getTabulkaObecnyCiselnik(ObecnyCiselnikNadpis, ObecnyCiselnikObsah)

        End Select

        ' The array is attached as is, so callers see exactly the slot count chosen above.
        res.TABULKY = tabulky
        Return res
    End Function


    ''' <summary>
    ''' Builds the číselník table from an Object that is used only when it is a String array. Any
    ''' other value, including Nothing, gives a table with a title and an empty header whose BUNKY
    ''' and RADKY stay unset. Element 0 is the header and must split into exactly three cells;
    ''' otherwise an exception reports the count found. Each later element becomes one row.
    ''' </summary>
    Private Shared Function getTabulkaObecnyCiselnik(ByVal nadpis As String, ByVal vRadkyCiselniku As Object) As svcCroseus.Tabulka
        Dim radkyCiselniku As String() = Nothing
        If TypeOf vRadkyCiselniku Is String() Then
            ' The TypeOf check above is what makes this implicit Object-to-array assignment
            ' succeed.
            radkyCiselniku = vRadkyCiselniku
        End If
        Dim res As New svcCroseus.Tabulka
        With res
            .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnyCiselnik
            .NADPIS = nadpis
            .HLAVICKA = New svcCroseus.TabulkaRadek
            If Not radkyCiselniku Is Nothing Then
                .HLAVICKA.BUNKY = radkyCiselniku(0).Split("|")
                If .HLAVICKA.BUNKY.Length() <> 3 Then
                    Throw New Exception("Obecný číselník musí obsahovat právě tři sloupce! V dokladu byl předán obecný číselník s nesprávným počtem sloupců: " & _
                                        .HLAVICKA.BUNKY.Length().ToString())
                End If
                ' Rows are elements 1 to UBound, so the row array has UBound - 1 as its upper
                ' bound. {"A|B|C","1|x|y","2|z|w"} gives two rows. A header-only array gives
                ' ReDim(-1), a zero-length RADKY, and the loop does not run.
                ReDim .RADKY(UBound(radkyCiselniku) - 1)
                For Radek As Integer = 0 To UBound(radkyCiselniku) - 1
                    .RADKY(Radek) = New svcCroseus.TabulkaRadek
                    .RADKY(Radek).BUNKY = radkyCiselniku(Radek + 1).Split("|")
                Next
            End If
        End With
        Return res
    End Function

    ''' <summary>
    ''' Same layout as the číselník table (element 0 header, the rest rows) but with a fixed title
    ''' and no column-count check. Nothing yields a titled table with an empty header.
    ''' </summary>
    Private Shared Function getTabulkaKontace(ByVal radkyKontace As String()) As svcCroseus.Tabulka
        Dim res As New svcCroseus.Tabulka
        With res
            .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnaTabulka
            .NADPIS = "Položky finančního krytí"
            .HLAVICKA = New svcCroseus.TabulkaRadek
            If Not radkyKontace Is Nothing Then
                .HLAVICKA.BUNKY = radkyKontace(0).Split("|")
                ReDim .RADKY(UBound(radkyKontace) - 1)
                For Radek As Integer = 0 To UBound(radkyKontace) - 1
                    .RADKY(Radek) = New svcCroseus.TabulkaRadek
                    .RADKY(Radek).BUNKY = radkyKontace(Radek + 1).Split("|")
                Next
            End If
        End With
        Return res
    End Function
    ''' <summary>
    ''' Same layout again with a caller-given title. GetPrkPredVZ passes Nothing, but that table is
    ''' never used for orders.
    ''' </summary>
    Private Shared Function getTabulkaUcetniDoklad(ByVal nadpis As String, ByVal radkyDokladu As String()) As svcCroseus.Tabulka
        Dim res As New svcCroseus.Tabulka
        With res
            .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnaTabulka
            .NADPIS = nadpis
            .HLAVICKA = New svcCroseus.TabulkaRadek
            If Not radkyDokladu Is Nothing Then
                .HLAVICKA.BUNKY = radkyDokladu(0).Split("|")
                ReDim .RADKY(UBound(radkyDokladu) - 1)
                For Radek As Integer = 0 To UBound(radkyDokladu) - 1
                    .RADKY(Radek) = New svcCroseus.TabulkaRadek
                    .RADKY(Radek).BUNKY = radkyDokladu(Radek + 1).Split("|")
                Next
            End If
        End With
        Return res
    End Function

    ''' <summary>
    ''' Returns the asset rows linked to a DoslaFaktura, or Nothing when there are none.
    ''' getDynamickyFormular relies on that Nothing to choose between five and six tables. The UNION
    ''' merges rows from maj_zmena (evidence 1) and maj_dimzmena (evidence 2), each labelled with
    ''' its own typ_evidence text. As SQL UNION it drops duplicate rows.
    ''' </summary>
    Private Shared Function getTabulkaDataMajetek(ByVal IdDoklad As Integer) As svcCroseus.Tabulka
        Dim tabulkaDataMajetku As svcCroseus.Tabulka = Nothing

        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            ' vazba_ren codes N, P and B are turned into text in SQL; any other code passes
            ' through unchanged.
            Dim S As String = "SELECT ic, nazev, pho AS cena, z.obdobi , z.skup, z.pod_skup as podskup, z.stredis," &
                " case WHEN vazba_ren = 'N' THEN 'movitý majetek' WHEN vazba_ren = 'P' THEN 'parcela' WHEN vazba_ren = 'B' THEN 'budova' ELSE vazba_ren end as vazba_ren, 'dlouhodobý' as typ_evidence FROM maj_kdf_dofaa2 k" &
                " INNER JOIN maj_zmena z ON(k.ico = z.ico AND k.org_clanek = z.org_clanek AND k.id = z.id AND k.zmena = z.zmena AND k.obdobi = z.obdobi AND k.evidence = 1)" &
                " WHERE k.a1 = ?" &
                " UNION" &
                " SELECT ic, nazev, cena_celk AS cena, dz.obdobi, dz.skup, dz.podskup, dz.stredis, 'movitý majetek' AS vazba_ren, 'drobný' as typ_evidence FROM maj_kdf_dofaa2 dk" &
                " INNER JOIN maj_dimzmena dz ON(dk.ico = dz.ico AND dk.org_clanek = dz.org_clanek AND dk.id = dz.id AND dk.zmena = dz.id_oper AND dk.obdobi = dz.obdobi AND dk.evidence = 2)" &
                " WHERE dk.a1 = ?"

            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                ' Each half of the UNION has its own '?', so the same id is bound twice, in order.
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID2", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad

                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    ' Both this check and the Count check below must pass before a table is
                    ' created; otherwise the method returns Nothing.
                    If rd.HasRows() Then
                        Dim lst As New List(Of String)
                        With rd
                            While rd.Read()
                                ' Nine cells in the order of the header set below. Price, group
                                ' and subgroup go through CStr, which follows the current culture
                                ' for the decimal separator.
                                lst.Add(DbVal.ToStr(rd.Item(0)) & "|" &
                                        DbVal.ToStr(rd.Item(1)) & "|" &
                                        CStr(DbVal.ToDec(rd.Item(2))) & "|" &
                                        DbVal.ToStr(rd.Item(3)) & "|" &
                                        CStr(DbVal.ToInt(rd.Item(4))) & "|" &
                                        CStr(DbVal.ToInt(rd.Item(5))) & "|" &
                                        DbVal.ToStr(rd.Item(6)) & "|" &
                                        DbVal.ToStr(rd.Item(7)) & "|" &
                                        DbVal.ToStr(rd.Item(8)))
                            End While
                        End With

                        If lst.Count > 0 Then
                            tabulkaDataMajetku = New svcCroseus.Tabulka
                            With tabulkaDataMajetku
                                .TYP_TABULKY = svcCroseus.TypTabulkyEnumDTO.ObecnaTabulka
                                .NADPIS = "Evidence majetku s informacemi převzatými z karty majetku"
                                .HLAVICKA = New svcCroseus.TabulkaRadek
                                .HLAVICKA.BUNKY() = {"T:Inv.č.", "T:Název", "M:Cena", "T:Období", "I:Skupina", "I:Podskupina", "T:Středisko", "T:Vazba na REN", "T:Typ evidence"}
                                Dim poslPrvek As Integer = lst.Count - 1
                                ReDim .RADKY(poslPrvek)
                                For i As Integer = 0 To poslPrvek
                                    .RADKY(i) = New svcCroseus.TabulkaRadek
                                    .RADKY(i).BUNKY = lst(i).Split("|")
                                Next
                            End With
                        End If
                    End If
                End Using
            End Using
        End Using

        Return tabulkaDataMajetku
    End Function

    ''' <summary>
    ''' Returns the identifiers of documents related to one document, or a one-element array holding
    ''' Nothing when there are none. For a DoslaFaktura it lists linked orders as "LP" or "OBJ" plus
    ''' the order id; order 42 with typ_oss -4 gives "LP42". For a VydanaFaktura it lists linked
    ''' kdd_dadofa documents in both link directions as "KDD" plus dadofa. For Objednavka the query
    ''' yields no rows.
    ''' </summary>
    Private Shared Function getSouvisejiciDoklady(ByVal IdDoklad As Integer, ByVal TypDokladu As ETypDokladu) As String()
        Dim res(0) As String
        Dim lst As New List(Of String)
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim Skript As String = "SELECT "
            Select Case TypDokladu
                Case ETypDokladu.DoslaFaktura
                    Skript &= "CASE WHEN om.typ_oss=-4 THEN 'LP' ELSE 'OBJ' END + CAST(vfo.obj as varchar) AS externi_identifikator_souvisejiciho_dokladu  "
                    Skript &= " FROM kdf_obj vfo JOIN obj_obj o ON o.obj=vfo.obj JOIN obj_maj om ON om.majitel_obj=o.majitel_obj WHERE vfo.a1 = ?"
                Case ETypDokladu.VydanaFaktura
                    ' The first half follows links where this document is the pr side of
                    ' kdd_prvodokl; the half after UNION follows links where it is the dr side.
                    ' UNION removes an id reached both ways.
                    Skript &= " 'KDD' + CAST(dr.dadofa as varchar) FROM kdd_dadofa fa"
                    Skript &= " JOIN kdd_prvodokl pr ON pr.pr_majitel_kdd = fa.majitel_kdd And pr.pr_pcdd = fa.pcdd"
                    Skript &= " JOIN kdd_dadofa dr ON dr.majitel_kdd = pr.dr_majitel_kdd And dr.pcdd = pr.dr_pcdd"
                    Skript &= " WHERE fa.dadofa = ?"
                    Skript &= " UNION"
                    Skript &= " SELECT 'KDD' + CAST(pr.dadofa as varchar) FROM kdd_dadofa fa "
                    Skript &= " JOIN kdd_prvodokl dr ON dr.dr_majitel_kdd = fa.majitel_kdd And dr.dr_pcdd = fa.pcdd"
                    Skript &= " JOIN kdd_dadofa pr ON pr.majitel_kdd = dr.pr_majitel_kdd And pr.pcdd = dr.pr_pcdd"
                    Skript &= " WHERE fa.dadofa = ?"
                Case ETypDokladu.Objednavka
                    ' The WHERE 1=0 clause guarantees no rows, so this branch needs no parameter.
                    Skript &= " '' WHERE 1=0"
            End Select

            Using cmd As New System.Data.OleDb.OleDbCommand(Skript, conn)
                ' The parameters bound here must match the '?' count of each branch's SQL: one,
                ' two and none.
                Select Case TypDokladu
                    Case ETypDokladu.DoslaFaktura
                        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                    Case ETypDokladu.VydanaFaktura
                        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ID2", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                    Case ETypDokladu.Objednavka
                End Select

                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        While rd.Read
                            lst.Add(DbVal.ToStr(rd(0)))
                        End While
                    End With
                End Using
            End Using

        End Using

        If lst.Count > 0 Then
            ReDim res(lst.Count - 1)
            For i As Integer = 0 To lst.Count - 1
                res(i) = lst(i)
            Next
        End If
        Return res
    End Function

    ''' <summary>
    ''' Wraps an external id and data source into a DokladContent; no database access.
    ''' </summary>
    Friend Shared Function getDokladContent(ByVal ExterniId As String, ByVal dataSource As String) As svcCroseus.DokladContent
        Dim res = New svcCroseus.DokladContent
        res.EXTERNI_IDENTIFIKATOR = ExterniId
        res.DATA_SOURCE = dataSource
        Return res
    End Function

    ''' <summary>
    ''' Same as getDokladContent plus the payment date, passed through as a nullable value.
    ''' </summary>
    Friend Shared Function getUhradDokladContent(ByVal ExterniId As String, ByVal dataSource As String, ByVal datumUhrazeni As DateTime?) As svcCroseus.DatumUhradyContent
        Dim res = New svcCroseus.DatumUhradyContent
        res.EXTERNI_IDENTIFIKATOR = ExterniId
        res.DATA_SOURCE = dataSource
        res.DATUM_UHRAZENI = datumUhrazeni
        Return res
    End Function

    ''' <summary>
    ''' Builds the PrkPoVZ content for a DoslaFaktura (kdf_dofaa1 keyed by a1). It runs two queries
    ''' on one connection: first the header with all nested helper lookups, then the amount still to
    ''' pay. The outer reader stays open while helpers open their own connections. If no header row
    ''' matches, CONTENT keeps its default values. If the joins return several rows, each row
    ''' overwrites the fields and the last one wins.
    ''' </summary>
    Friend Shared Function GetPrkPoVZ(ByVal IdDoklad As Integer, ByVal RadkyKontace As String(), ByVal ObecnyCiselnikNadpis As String, ByVal ObecnyCiselnikObsah As Object, ByVal UcetniDokladNadpis As String, ByVal UcetniDokladObsah As String()) As svcCroseus.PrkPoVZContent
        Dim res As New svcCroseus.PrkPoVZContent
        res.CONTENT = New svcCroseus.PrkPoVZ
        Dim zpusobPlatbyFakturyDosle As Integer = 0

        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim S As String = "SELECT a1.dat_dsplfa as datum_splatnosti, a1.dat_odfadod as datum_vystaveni, a1.dat_povfa as datum_zdanitelneho_plneni, "
            S &= " a1.kon_symkdf as konstantni_symbol, a1.poznamka as poznamka, a1.spec_sym as specificky_symbol, a1.ek_sub as subjekt_id,  "
            S &= " a1.var_sym as variabilni_symbol , a1.fck as castka_s_dph, "
            S &= " a1.a1 as externi_identifikator,"
            S &= " mu.cis_rad_kdf, mu.rok_kdf , td.naz_pol, a1.pcf, "
            ' Fields are read by position: 9 is a1, 10 to 13 form the title, 15 the document-type
            ' EID, 17 the creator, 18 to 20 the receipt date, foreign amount and currency code.
            ' The constant columns 14 and 16 are never read; organisation unit and zadavatel come
            ' from Connector instead. Inserting a column shifts every later index.
            S &= " 'EIDOrj1' as organizacni_jednotka_eid,"
            S &= " CASE WHEN a1.fa_druh_dokl=1 THEN 'EIDFakDod' ELSE 'EIDPlatPou' END as typ_dokumentu_eid,"
            S &= " 'EIDVeliky' as zadavatel_eid, a1.login_poriz as zalozil_EID,"
            S &= " a1.dat_fado, a1.c_fck as castka_v_cm, cm.mena_kod"
            S &= " FROM kdf_dofaa1 a1"
            S &= " JOIN kdf_majulo mu ON (mu.majitel_kdf=a1.majitel_kdf)"
            S &= " JOIN kdf_typ_dokl td ON (td.fa_druh_dokl=a1.fa_druh_dokl AND td.fa_typ_dokladu=a1.fa_typ_dokladu)"
            S &= " LEFT JOIN kdf_mena cm ON (a1.id_mena=cm.id_mena)"
            S &= " WHERE a1=?"
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("a1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        With res.CONTENT
                            While rd.Read
                                .DATUM_SPLATNOSTI = DbVal.ToNullDate(rd(0))
                                .DATUM_VYSTAVENI = DbVal.ToNullDate(rd(1))
                                .DATUM_ZDANITELNEHO_PLNENI = DbVal.ToNullDate(rd(2))
                                .KONSTANTNI_SYMBOL = DbVal.ToStr(rd(3))
                                .POZNAMKA = DbVal.ToStr(rd(4))
                                .SPECIFICKY_SYMBOL = DbVal.ToStr(rd(5))
                                .SUBJEKT = getSubjekt(DbVal.ToInt(rd(6)))
                                .VARIABILNI_SYMBOL = DbVal.ToStr(rd(7))
                                .CASTKA_S_DPH = DbVal.ToDec(rd(8))
                                ' The external id is "KDF" plus a1, e.g. a1 = 5012 gives
                                ' "KDF5012".
                                .EXTERNI_IDENTIFIKATOR = "KDF" & DbVal.ToInt(rd(9)).ToString
                                ' Produces text such as "Kniha 3 rok N, <trimmed naz_pol>
                                ' ev.č.17". Only naz_pol is trimmed.
                                .NAZEV_PRUVODNIHO_DOKLADU = "Kniha " & DbVal.ToInt(rd(10)).ToString & " rok " & DbVal.ToInt(rd(11)).ToString & ", " & Trim(DbVal.ToStr(rd(12))) & " ev.č." & DbVal.ToInt(rd(13)).ToString
                                .ORGANIZACNI_JEDNOTKA_EID = Connector.orgJednotka
                                .TYP_DOKUMENTU_EID = DbVal.ToStr(rd(15))
                                .ZADAVATEL_EID = Connector.UserName
                                .ZALOZIL_EID = DbVal.ToStr(rd(17))
                                ' Each helper call opens a further connection while this reader is
                                ' open.
                                .SOUVISEJICI_DOKLADY = getSouvisejiciDoklady(IdDoklad, ETypDokladu.DoslaFaktura)
                                ' Reset before each call because the same ByRef variable is reused
                                ' on every row.
                                zpusobPlatbyFakturyDosle = 0
                                .DYNAMICKY_FORMULAR = getDynamickyFormular(IdDoklad, ETypDokladu.DoslaFaktura, RadkyKontace, ObecnyCiselnikNadpis, ObecnyCiselnikObsah, UcetniDokladNadpis, UcetniDokladObsah, zpusobPlatbyFakturyDosle)
                                ' 0 means mixed or missing modes and leaves ZPUSOB_PLATBY at its
                                ' default. Positive codes are capped at 3 and cast to
                                ' TypZpusobPlatby by numeric value.
                                If zpusobPlatbyFakturyDosle > 0 Then
                                    If zpusobPlatbyFakturyDosle > 3 Then
                                        zpusobPlatbyFakturyDosle = 3
                                    End If
                                    .ZPUSOB_PLATBY = CType(zpusobPlatbyFakturyDosle, svcCroseus.TypZpusobPlatby)
                                End If
                                .PRILOHY = getPrilohyNazvy(IdDoklad, ETypDokladu.DoslaFaktura)
                                .PRIJETI_DOKLADU = DbVal.ToNullDate(rd(18))
                                .KOD_MENY = DbVal.ToStr(rd(20))
                                ' CZK is sent as an empty currency code, matched
                                ' case-insensitively, so "czk" also becomes empty.
                                If .KOD_MENY.ToUpper = "CZK" Then
                                    .KOD_MENY = ""
                                End If
                                .CASTKA_V_CIZI_MENE = DbVal.ToDec(rd(19))
                            End While
                        End With
                    End With
                End Using
            End Using

            ' The amount to pay is fck minus two sums from kdf_plat_veta: amounts with id_zp_uhr
            ' 4, 9 or 11, and amounts with druh_plat_vety 2. A missing sum counts as 0. For
            ' example fck 1000, sums 200 and 100 give 700. The currency columns are computed but
            ' only rd(1) is read.
            S = "SELECT a1.fck, a1.fck - CASE WHEN sumz_kc IS NOT NULL THEN sumz_kc ELSE 0 END - CASE WHEN sump_kc IS NOT NULL THEN sump_kc ELSE 0 END as k_uhrade_kc"
            S &= ", a1.c_fck, a1.c_fck - CASE WHEN sumz_cm IS NOT NULL THEN sumz_cm ELSE 0 END - CASE WHEN sump_cm IS NOT NULL THEN sump_cm ELSE 0 END as k_uhrade_cm"
            S &= ", CASE WHEN m.mena_kod IS NOT NULL THEN m.mena_kod ELSE 'CZK' END as kod_meny"
            S &= " FROM kdf_dofaa1 a1"
            S &= " LEFT JOIN (SELECT pv.a1, SUM(CASE WHEN pv.kc_castka IS NOT NULL THEN pv.kc_castka ELSE 0 END) as sumz_kc FROM fenix.kdf_plat_veta pv WHERE pv.id_zp_uhr IN(4,9,11) GROUP BY pv.a1) pvz ON pvz.a1 = a1.a1"
            S &= " LEFT JOIN (SELECT pv.a1, SUM(CASE WHEN pv.cm_castka IS NOT NULL THEN pv.cm_castka ELSE 0 END) as sumz_cm FROM fenix.kdf_plat_veta pv WHERE pv.id_zp_uhr IN(4,9,11) GROUP BY pv.a1) pvzcm ON pvzcm.a1 = a1.a1"
            S &= " LEFT JOIN (SELECT pv.a1, SUM(CASE WHEN pv.kc_castka IS NOT NULL THEN pv.kc_castka ELSE 0 END) as sump_kc FROM fenix.kdf_plat_veta pv WHERE pv.druh_plat_vety=2 GROUP BY pv.a1) pvp ON pvp.a1 = a1.a1"
            S &= " LEFT JOIN (SELECT pv.a1, SUM(CASE WHEN pv.cm_castka IS NOT NULL THEN pv.cm_castka ELSE 0 END) as sump_cm FROM fenix.kdf_plat_veta pv WHERE pv.druh_plat_vety=2 GROUP BY pv.a1) pvpcm ON pvpcm.a1 = a1.a1"
            S &= " LEFT JOIN fenix.kdf_mena m ON m.id_mena = a1.id_mena"
            S &= " WHERE a1.a1=?"
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                ' The odd parameter name has no effect because OLE DB binds by position.
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("a1.a1", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        With res.CONTENT
                            While rd.Read
                                .CASTKA_K_UHRADE = DbVal.ToDec(rd(1))
                                ' The amount is in CZK, and the currency of the amount to pay is
                                ' fixed accordingly whatever the document currency.
                                .KOD_MENY_K_UHRADE = "CZK"
                            End While
                        End With
                    End With
                End Using
            End Using

        End Using
        Return res
    End Function


    ''' <summary>
    ''' Builds the PrkPoVN content for a VydanaFaktura (kdd_dadofa keyed by dadofa). It reads the
    ''' header with its helper lookups, then sums advance lines to derive the amount to pay. The
    ''' left join to kdd_komfa (druh 2) can return several rows, and each row overwrites the fields.
    ''' </summary>
    Friend Shared Function GetPrkPoVN(ByVal IdDoklad As Integer, ByVal RadkyKontace As String(), ByVal ObecnyCiselnikNadpis As String, ByVal ObecnyCiselnikObsah As Object, ByVal UcetniDokladNadpis As String, ByVal UcetniDokladObsah As String()) As svcCroseus.PrkPoVNContent
        Dim res As New svcCroseus.PrkPoVNContent
        res.CONTENT = New svcCroseus.PrkPoVN
        Dim den As Integer
        Dim zpusobPlatby As Integer

        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            ' Indices used below: 7 payment mode, 10 and 11 own account and bank code, 12 total,
            ' 13 dadofa, 14 to 17 title, 19 popis, 20 document-type EID, 21 subject, 22 and 23
            ' currency. Columns 8, 9 and 18 are not read.
            Dim S As String = "SELECT dat_spl, dat_vysdo, dat_zdpl, kon_sym, txt_kom, f.spec_sym, var_sym, id_zp_uhr, "
            S &= " u.ucet1, u.kod_ban, um.ucet1, um.kod_ban ,f.cel_cast, f.dadofa,"
            S &= " mu.cis_rad_kdd , mu.akt_rok , td.naz_dokl, f.pcdd, "
            S &= " 'EIDOrj1', '' AS popis, 'EIDFakOdb' AS TYP_DOKUMENTU_EID, f.ek_sub,"
            S &= " cm.kod_mena, cm.cast_cpoh"
            S &= " FROM kdd_dadofa f LEFT JOIN kdd_komfa k ON (f.dadofa = k.dadofa AND k.druh=2) " _
                & " LEFT JOIN ban_ucmaj um ON (f.uc_maj=um.uc_maj)" _
                & " LEFT JOIN kdd_ucet u ON (f.ucet=u.ucet)" _
                & " LEFT JOIN kdd_cmena cm ON (f.kdd_mena=cm.kdd_mena)" _
                & " JOIN kdd_majulo mu ON (mu.majitel_kdd = f.majitel_kdd)" _
                & " JOIN kdd_typdokl td ON (td.kdd_typ_dokl = f.kdd_typ_dokl ) WHERE f.dadofa=?"
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("dadofa", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        With res.CONTENT
                            While rd.Read
                                .DATUM_SPLATNOSTI = DbVal.ToNullDate(rd(0))
                                .DATUM_VYSTAVENI = DbVal.ToNullDate(rd(1))
                                .DATUM_ZDANITELNEHO_PLNENI = DbVal.ToNullDate(rd(2))
                                .KONSTANTNI_SYMBOL = DbVal.ToStr(rd(3))
                                .POZNAMKA = DbVal.ToStr(rd(4))
                                .SPECIFICKY_SYMBOL = DbVal.ToStr(rd(5))
                                .VARIABILNI_SYMBOL = DbVal.ToStr(rd(6))
                                ' id_zp_uhr is used directly, without the 1/5 and 3/7 grouping
                                ' applied to DoslaFaktura payments; only values above 3 are
                                ' capped, so 5 becomes 3 and 2 stays 2.
                                zpusobPlatby = DbVal.ToInt(rd(7))
                                If zpusobPlatby > 3 Then
                                    zpusobPlatby = 3
                                End If
                                .ZPUSOB_PLATBY = CType(zpusobPlatby, svcCroseus.TypZpusobPlatby)

                                den = DbVal.ToInt(rd(11))
                                ' Gives "account/code" with the bank code zero-padded, e.g. code
                                ' 800 gives ".../0800".
                                .UCET_ORGANIZACE = DbVal.ToStr(rd(10)) & "/" & den.ToString("0000")
                                .CASTKA_S_DPH = DbVal.ToDec(rd(12))
                                .EXTERNI_IDENTIFIKATOR = "KDD" & DbVal.ToInt(rd(13)).ToString
                                .NAZEV_PRUVODNIHO_DOKLADU = "Kniha " & DbVal.ToInt(rd(14)).ToString & " rok " & DbVal.ToInt(rd(15)).ToString & ", " & DbVal.ToStr(rd(16)) & " ev.č." & DbVal.ToInt(rd(17)).ToString
                                .ORGANIZACNI_JEDNOTKA_EID = Connector.orgJednotka
                                .POPIS = DbVal.ToStr(rd(19))
                                ' PRILOHY is set to Nothing here and replaced a few steps later.
                                ' SOUVISEJICI_DOKLADY is sent as one Nothing element.
                                .PRILOHY = Nothing
                                ReDim .SOUVISEJICI_DOKLADY(0)
                                .TYP_DOKUMENTU_EID = DbVal.ToStr(rd(20))
                                .ZADAVATEL_EID = Connector.UserName
                                ' getZakladatelFV throws when no creation log entry exists, which
                                ' aborts the whole build for this invoice.
                                .ZALOZIL_EID = getZakladatelFV(IdDoklad)
                                .SUBJEKT = getSubjekt(DbVal.ToInt(rd(21)))
                                ' A literal is passed for the ByRef argument; the VydanaFaktura
                                ' branch never writes it anyway.
                                .DYNAMICKY_FORMULAR = getDynamickyFormular(IdDoklad, ETypDokladu.VydanaFaktura, RadkyKontace, ObecnyCiselnikNadpis, ObecnyCiselnikObsah, UcetniDokladNadpis, UcetniDokladObsah, 0)

                                .PRILOHY = getPrilohyNazvy(IdDoklad, ETypDokladu.VydanaFaktura)
                                .KOD_MENY = DbVal.ToStr(rd(22))
                                If .KOD_MENY.ToUpper = "CZK" Then
                                    .KOD_MENY = ""
                                End If
                                If rd(23) IsNot Nothing Then
                                    .CASTKA_V_CIZI_MENE = DbVal.ToDec(rd(23))
                                End If
                            End While
                        End With
                    End With

                End Using
            End Using

            ' The advance total is the SUM of cenacel_sd over lines flagged zaloha 'A'.
            ' ExecuteScalar returns Nothing only when there is no result row; a NULL sum reaches
            ' DbVal.ToDec.
            Dim zalohaKc As Decimal = 0
            Dim k_uhrade_kc As Decimal = 0
            S = "SELECT SUM(cenacel_sd) " _
                & " FROM kdd_dodavk d WHERE d.dadofa=? AND zaloha = 'A'"
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("dadofa", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Dim objZalohaKc = cmd.ExecuteScalar
                If Not objZalohaKc Is Nothing Then
                    zalohaKc = DbVal.ToDec(objZalohaKc)
                End If
            End Using

            With res.CONTENT
                ' With advances, to-pay is the total minus the absolute advance, rounded to two
                ' decimals. Math.Round defaults to banker's rounding. For example 1210 and an
                ' advance of -200 give 1010. Without a header row CASTKA_S_DPH has no value and
                ' counts as 0.
                If Math.Abs(zalohaKc) > 0 Then
                    k_uhrade_kc = Math.Round(.CASTKA_S_DPH.GetValueOrDefault() - Math.Abs(zalohaKc), 2)
                Else
                    k_uhrade_kc = .CASTKA_S_DPH.GetValueOrDefault()
                End If

                .CASTKA_K_UHRADE = k_uhrade_kc
                .KOD_MENY_K_UHRADE = "CZK"
            End With
        End Using

        Return res
    End Function

    ''' <summary>
    ''' Builds the PrkPredVZ content for an order (obj_obj keyed by obj). TypPrislibu decides
    ''' whether names, ids and EIDs use the "OBJ" or "LP" form. The amount is the SUM of
    ''' predp_cen_obj over the order's obj_rad rows. Because obj_rad is an inner join, an order
    ''' without rows returns nothing and CONTENT keeps its defaults.
    ''' </summary>
    Friend Shared Function GetPrkPredVZ(ByVal IdDoklad As Integer, ByVal RadkyKontace As String(), ByVal ObecnyCiselnikNadpis As String, ByVal ObecnyCiselnikObsah As Object, ByVal TypPrislibu As Connector.ETypPrislibu) As svcCroseus.PrkPredVZContent
        Dim res As New svcCroseus.PrkPredVZContent
        res.CONTENT = New svcCroseus.PrkPredVZ
        ' Checked before the main query because dat_lp_od and dat_lp_do must be added to both the
        ' SELECT and the GROUP BY, and are then read as indices 13 and 14.
        Dim jeVneespOtherPrice As Boolean = ExistujeSloupecVTabulce("obj_obj", "dat_lp_od")

        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            ' Indices read below: 0 to 2 title, 4 obj, 8 issue date, 9 note, 10 subject, 11 summed
            ' amount, 12 popis. The constant columns 3 and 5 and the names 6 and 7 are not read.
            Dim S As String = "SELECT om.cis_rad, om.rok, obj.cis_obj,  "
            S &= " 'EIDOrj1' as organizacni_jednotka_eid, obj.obj, "
            S &= " 'EIDObjD' as typ_dokumentu_eid, cv.jmeno, cv.prijmeni, "
            S &= " obj.dat_vys_obj as datum_vystaveni, obj.poznamka as poznamka, obj.ek_sub"
            S &= " , sum(rad.predp_cen_obj)  AS castka_s_dph, txt_obj"
            If jeVneespOtherPrice Then
                S &= ", dat_lp_od, dat_lp_do"
            End If
            S &= " FROM obj_obj obj " _
                & " JOIN obj_maj om ON (om.majitel_obj=obj.majitel_obj)" _
                & " JOIN obj_rad rad ON (rad.obj = obj.obj)" _
                & " LEFT JOIN clovek cv ON (cv.clovek = obj.clovek_vystav) " _
                & " WHERE obj.obj=? GROUP BY om.cis_rad, om.rok, obj.cis_obj, obj.obj, cv.jmeno, cv.prijmeni, obj.dat_vys_obj, obj.poznamka, obj.ek_sub, txt_obj "
            If jeVneespOtherPrice Then
                S &= ", dat_lp_od, dat_lp_do"
            End If
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("obj", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        With res.CONTENT
                            While rd.Read
                                ' For example Individualni with cis_rad 2 and cis_obj "15" gives
                                ' "Kniha 2 rok N, OBJ ev.č. 15"; any other TypPrislibu uses "LP".
                                .NAZEV_PRUVODNIHO_DOKLADU = "Kniha " & DbVal.ToInt(rd(0)).ToString & " rok " & DbVal.ToInt(rd(1)).ToString & ", " & _
                                IIf(TypPrislibu = Connector.ETypPrislibu.Individualni, "OBJ", "LP").ToString & " ev.č. " & DbVal.ToStr(rd(2))
                                .ORGANIZACNI_JEDNOTKA_EID = Connector.orgJednotka
                                ' Converts between the two enums by numeric value, so their
                                ' members must keep matching numbers.
                                .TYP_PRISLIBU = CType(TypPrislibu, svcCroseus.TypPrislibu)
                                .EXTERNI_IDENTIFIKATOR = _
                                    IIf(TypPrislibu = Connector.ETypPrislibu.Individualni, "OBJ", "LP").ToString & DbVal.ToInt(rd(4)).ToString
                                .TYP_DOKUMENTU_EID = _
                                    IIf(TypPrislibu = Connector.ETypPrislibu.Individualni, "EIDObjD", "EIDLP").ToString
                                .ZALOZIL_EID = Connector.UserName
                                .DATUM_VYSTAVENI = DbVal.ToNullDate(rd(8))
                                .POZNAMKA = DbVal.ToStr(rd(9))
                                .SUBJEKT = getSubjekt(DbVal.ToInt(rd(10)))
                                .CASTKA_S_DPH = DbVal.ToDec(rd(11))
                                .POPIS = DbVal.ToStr(rd(12))
                                If jeVneespOtherPrice Then
                                    .DATUM_OD = DbVal.ToNullDate(rd(13))
                                    .DATUM_DO = DbVal.ToNullDate(rd(14))
                                End If
                                .ZADAVATEL_EID = Connector.UserName
                                ' The Objednavka query of getSouvisejiciDoklady returns no rows,
                                ' so this is always a single Nothing element.
                                .SOUVISEJICI_DOKLADY = getSouvisejiciDoklady(IdDoklad, ETypDokladu.Objednavka)
                                ' No účetní doklad data is passed because the Objednavka branch
                                ' builds no such table.
                                .DYNAMICKY_FORMULAR = getDynamickyFormular(IdDoklad, ETypDokladu.Objednavka, RadkyKontace, ObecnyCiselnikNadpis, ObecnyCiselnikObsah, String.Empty, Nothing, 0)

                                .PRILOHY = getPrilohyNazvy(IdDoklad, ETypDokladu.Objednavka)
                            End While
                        End With
                    End With
                End Using
            End Using
        End Using

        Return res
    End Function

    ''' <summary>
    ''' Loads one economic subject (kdf_ekosub) with its optional person details and address. With
    ''' no matching row the returned Subjekt keeps defaults, including no address and no external
    ''' id. Several person rows make the last one win.
    ''' </summary>
    Private Shared Function getSubjekt(ByVal IdSubjekt As Integer) As svcCroseus.Subjekt
        Dim res As New svcCroseus.Subjekt
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim S As String = "SELECT naz_org as firma, ico as ic, eks.pldph as platce_dph, CASE WHEN eks.typ_os='P' THEN 2 ELSE 3 END as typ_subjektu ,pfo.jmeno, pfo.prijmeni, pfo.titul_pred, pfo.titul_za, eks.telefon, eks.internet_adresa ,eks.dic_eu+eks.dic_ico AS dico, eks.dic_ico AS diccislo " _
                & " FROM kdf_ekosub eks LEFT JOIN kdf_ekosub_pfo pfo ON pfo.ek_sub=eks.ek_sub WHERE eks.ek_sub=?"

            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("ek_sub", System.Data.OleDb.OleDbType.Integer)).Value = IdSubjekt
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        With res
                            While rd.Read
                                .FIRMA = DbVal.ToStr(rd(0))
                                ' Val reads the leading numeric part, so "00012345" gives 12345
                                ' and keeps the IC, while "" or "0" clear it; "12AB" would give 12
                                ' and also keep it.
                                If Val(DbVal.ToStr(rd(1))) > 0 Then
                                    .IC = DbVal.ToStr(rd(1))
                                Else
                                    .IC = ""
                                End If

                                ' Only the exact text "A" marks a VAT payer; "a" or a null count
                                ' as not.
                                .PLATCE_DPH = IIf(DbVal.ToStr(rd(2)) = "A", True, False)
                                ' The SQL maps typ_os 'P' to 2 and every other value to 3.
                                .TYP_SUBJEKTU = DbVal.ToInt(rd(3))
                                .JMENO = DbVal.ToStr(rd(4))
                                .PRIJMENI = DbVal.ToStr(rd(5))
                                .TITUL_PRED = DbVal.ToStr(rd(6))
                                .TITUL_ZA = DbVal.ToStr(rd(7))
                                ' Phone and web address of the subject are handed to getAdresa,
                                ' which stores them as TELEFON and EMAIL of the address.
                                .ADRESA = getAdresa(IdSubjekt, DbVal.ToStr(rd(8)), DbVal.ToStr(rd(9)))
                                .EXTERNI_IDENTIFIKATOR = "EKS" & IdSubjekt.ToString
                                ' The test uses the numeric part (dic_ico), but the stored value
                                ' is the combined column dic_eu+dic_ico, e.g. "CZ" + "12345678".
                                ' An empty or zero numeric part clears DIC.
                                If Val(DbVal.ToStr(rd(11))) > 0 Then
                                    .DIC = DbVal.ToStr(rd(10))
                                Else
                                    .DIC = ""
                                End If

                            End While
                        End With
                    End With
                End Using
            End Using
        End Using
        Return res
    End Function

    ''' <summary>
    ''' Loads the address of type 1 linked to a subject. Foreign house number and postal code from
    ''' kdf_adresa2 win over the domestic ones when non-empty. The country is turned into an ISO
    ''' code by its Czech name, with "CZE" as fallback. With no row the Adresa keeps all defaults,
    ''' including no country code; with several rows the last wins.
    ''' </summary>
    Private Shared Function getAdresa(ByVal IdEksub As Integer, Optional ByVal Telefon As String = "", Optional ByVal Email As String = "") As svcCroseus.Adresa
        Dim res As New svcCroseus.Adresa
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim S As String = "SELECT a.ulice, a2.cisdom_zahranicni, a.cisdom, a.obec, a2.psc_zahranicni, a.psc, a2.nazev_statu_cesky" _
                & " FROM kdf_adresa a " _
                & " JOIN kdf_adresa_vazba av ON (av.adresa=a.adresa) AND av.adr_typ=1 " _
                & " LEFT JOIN kdf_adresa2 a2 ON (a2.adresa=a.adresa)" _
                & " WHERE av.ek_sub=?"
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("adresa", System.Data.OleDb.OleDbType.Integer)).Value = IdEksub
                Using rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader
                    With rd
                        With res
                            While rd.Read
                                .ULICE = DbVal.ToStr(rd(0))
                                If DbVal.ToStr(rd(1)) <> String.Empty Then
                                    .CISLO = DbVal.ToStr(rd(1))
                                Else
                                    .CISLO = DbVal.ToStr(rd(2))
                                End If
                                .OBEC = DbVal.ToStr(rd(3))
                                If DbVal.ToStr(rd(4)) <> String.Empty Then
                                    .PSC = DbVal.ToStr(rd(4))
                                Else
                                    .PSC = DbVal.ToStr(rd(5))
                                End If
                                .EMAIL = Email
                                .TELEFON = Telefon
                                ' Runs one more query per address row, on its own connection,
                                ' while this reader is open.
                                .STAT_ALPHA_3 = getIsoKodZeme(DbVal.ToStr(rd(6)))
                                If .STAT_ALPHA_3 = "" Then
                                    .STAT_ALPHA_3 = "CZE"
                                End If
                            End While
                        End With
                    End With
                End Using
            End Using
        End Using
        Return res
    End Function

    ''' <summary>
    ''' Returns the login recorded in sau_logfenix for the creation of a VydanaFaktura, found by
    ''' uloha 'KDD' and the LIKE pattern on popis. ExecuteScalar takes the first column of the first
    ''' matching row. No row raises an exception naming the dadofa key, and a NULL login becomes ""
    ''' through DBNull.ToString.
    ''' </summary>
    Private Shared Function getZakladatelFV(ByVal IdDoklad As Integer) As String
        Dim res As String = ""
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim S As String = "SELECT login_uziv FROM sau_logfenix l JOIN kdd_dadofa f ON (l.vazba_id = f.dadofa)" _
                & " WHERE uloha = 'KDD' And popis Like '%Dokl.-> Nová:%' AND f.dadofa=?"
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("dadofa", System.Data.OleDb.OleDbType.Integer)).Value = IdDoklad
                Dim value As Object = cmd.ExecuteScalar
                If value Is Nothing Then
                    Throw New Exception("Na dokladu vydaná faktura (klíč dadofa " & IdDoklad.ToString & ") nebyla nalezena osoba, která doklad založila. Nebyl nalezen záznam v tabulce sau_logfenix.")
                Else
                    res = value.ToString
                End If
            End Using
        End Using
        Return res
    End Function

    ''' <summary>
    ''' Looks up the ISO code by exact country name in ban_zeme and returns "" when no row matches,
    ''' which getAdresa replaces with "CZE".
    ''' </summary>
    Private Shared Function getIsoKodZeme(ByVal NazevCesky As String) As String
        Dim res As String = ""
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Dim S As String = "SELECT iso_kod FROM ban_zeme WHERE nazev=?"
            Using cmd As New System.Data.OleDb.OleDbCommand(S, conn)
                cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("nazev", System.Data.OleDb.OleDbType.VarChar)).Value = NazevCesky
                Dim value As Object = cmd.ExecuteScalar
                If Not value Is Nothing Then
                    res = value.ToString
                End If
            End Using
        End Using
        Return res
    End Function

    ''' <summary>
    ''' Executes arbitrary non-query SQL on a fresh connection. Any failure is rethrown as a new
    ''' exception whose message contains the full script text, with the original error as
    ''' InnerException. Opening the connection is outside the Try, so connection errors surface
    ''' unwrapped.
    ''' </summary>
    Friend Shared Sub VykonejSkript(ByVal Skript As String)
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New System.Data.OleDb.OleDbCommand(Skript, conn)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception("Nastala chyba při vykonávání skriptu:" & vbCrLf & Skript, ex)
                End Try
            End Using
        End Using
    End Sub
End Class
