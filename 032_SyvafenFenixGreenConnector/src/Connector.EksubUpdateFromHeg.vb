' Synchronizes economic subjects (eksubs) between Fenix and HEG in both directions.
' AktualizujEksubsFenix takes EksubFx objects and writes them into Fenix's kdf_ekosub and related
' tables, updating existing rows or inserting new ones. After each commit it hands bank
' connections, addresses and contact persons to their own AktualizovatDleHeg methods.
' AktualizujOrganizaceDleEksubu goes the other way: it first calls nastavitTypyAdres to load
' address types from HEG into the shared _TypAdresy fields, then reads pending ids from
' heg_eksub_changed and passes each to AktualizovatEksubDoGreenu. Both paths call
' VymazatDatumZmeny for each subject they finish and log successes and final counts to a file and
' through LogToDb.
Imports Noris.Clients.ServiceGate
Imports Syvafen.Fenix.SpolecneKlient


Partial Public Class Connector

    ''' <summary>
    ''' Pushes each EksubFx into Fenix. Items whose subject already exists (DejIdEksubIfExists above
    ''' zero) are updated in place; the others are inserted with fresh IDs. Each item runs in its
    ''' own Try, so a failing item is logged and the loop moves on to the next one. Child records
    ''' are written only after the main transaction commits, and one summary entry is logged at the
    ''' end when at least one item succeeded.
    ''' </summary>
    Private Sub AktualizujEksubsFenix(ByVal seznamEksub As List(Of EksubFx), ByVal LogFileName As String)
        Dim idKdfEksubNew As Integer = 0
        Dim idEksubFx As Integer = 0
        ' Counts the items that reached the end of either branch; items that threw are not
        ' counted.
        Dim pocetAktualizovano As Integer = 0

        ' Declared outside the loop, so it keeps the previous item's transaction until the next
        ' BeginTransaction replaces it; the Catch blocks only test it for Nothing.
        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        For Each eksubFx As EksubFx In seznamEksub

            ' A result above zero is used as the existing ek_sub key and selects the update
            ' branch; zero or less means insert.
            idEksubFx = DejIdEksubIfExists(eksubFx)

            If idEksubFx > 0 Then

                'update existujiciho záznamu ekonomického subjektu a příslunsých položek

                Try
                    ' A new connection and ReadCommitted transaction are opened for every item, so
                    ' one item's failure leaves no open state for the next.
                    Using connAdr As New System.Data.OleDb.OleDbConnection(_ConStrFenix)
                        connAdr.Open()
                        trans = connAdr.BeginTransaction(IsolationLevel.ReadCommitted)
                        ' The SQL is built piecewise because the two DIC columns are left out when
                        ' Dic is an empty string, so an empty value does not overwrite what Fenix
                        ' already stores.
                        Dim CommandText As String = "UPDATE kdf_ekosub SET naz_org=?,  "
                        ' True for Nothing and for any non-empty Dic; only "" skips the DIC
                        ' columns. This test must agree with the parameter logic below, because
                        ' OleDb binds ? placeholders by position, not by name.
                        If eksubFx.Dic Is Nothing OrElse eksubFx.Dic <> "" Then
                            CommandText = CommandText + " dic_ico=?, dic_eu=?,"
                        End If
                        CommandText = CommandText + " pldph=?, telefon=?, fax=?, internet_strana=?, internet_adresa=?, stav=?, poznamka=?, id_ds=?, cislo_subjektu_ext=?, typ_os=? WHERE ek_sub=?"
                        Using cmdAdr As New System.Data.OleDb.OleDbCommand(CommandText, connAdr, trans)

                            ' Parameters must be added in exactly the order of the ? marks in
                            ' CommandText; the names given to OleDbParameter play no part in
                            ' binding.
                            With cmdAdr
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("naz_org", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Nazev
                                If Not eksubFx.Dic Is Nothing Then
                                    ' IsNumeric("") is False, so an empty Dic falls through to the
                                    ' Else branch.
                                    If IsNumeric(eksubFx.Dic) Then 'Neobsahuje kód státu
                                        .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_ico", System.Data.OleDb.OleDbType.VarChar)).Value = DejStringHodnotu(eksubFx.Dic)
                                        .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_eu", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                    Else
                                        ' An empty Dic adds no parameters, which matches the SQL
                                        ' built above. Otherwise the first two characters go to
                                        ' dic_eu, and the rest is trimmed and cut to CLS_ORG
                                        ' characters for dic_ico. For example, "XY 123" gives
                                        ' dic_eu "XY" and dic_ico "123".
                                        If eksubFx.Dic <> "" Then
                                            .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_ico", System.Data.OleDb.OleDbType.VarChar)).Value = Left(Trim(Mid(eksubFx.Dic, 3)), CLS_ORG)
                                            .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_eu", System.Data.OleDb.OleDbType.VarChar)).Value = Left(eksubFx.Dic, 2)
                                        End If
                                    End If
                                Else
                                    ' Nothing clears both DIC columns to empty strings.
                                    .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_ico", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                    .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_eu", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                End If

                                ' IIf returns Object, hence the ToString call; PlatceDPH True is
                                ' stored as "A" and False as "N".
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("pldph", System.Data.OleDb.OleDbType.VarChar)).Value = IIf(eksubFx.PlatceDPH, "A", "N").ToString
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("telefon", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Telefon
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("fax", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Fax
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("internet_strana", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Www
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("internet_adresa", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Email
                                ' stav is 2 for an inactive subject and 1 otherwise.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("stav", System.Data.OleDb.OleDbType.SmallInt)).Value = CShort(IIf(eksubFx.Neaktivni = True, 2, 1))
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("poznamka", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Poznamka
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("id_ds", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.IdDS
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("cislo_subjektu_ext", System.Data.OleDb.OleDbType.Integer)).Value = eksubFx.CisloSubjektuHeg
                                ' Only the first character of TypOsoby is written on update,
                                ' whereas the insert branch writes the whole value.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("typ_os", System.Data.OleDb.OleDbType.VarChar)).Value = Left(eksubFx.TypOsoby, 1)
                                ' This parameter fills the WHERE key, so it must stay last.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ek_sub", System.Data.OleDb.OleDbType.Integer)).Value = idEksubFx
                                ' The commit follows right after this statement and before any
                                ' child work. Nothing after it is covered by trans, so a later
                                ' failure cannot undo this UPDATE.
                                .ExecuteNonQuery()

                                'uložit do následcního transakce kvuli ID
                                trans.Commit()

                                'kontaktni adresa FX <= adresa HEG
                                Dim eFx = eksubFx
                                ' The subject's own address fields are wrapped in a new Adresa
                                ' with ID 0 and mode Nedefinováno and synchronized as the contact
                                ' address. It is keyed by eFx.Id, not by idEksubFx.
                                Dim kontaktAdresa As New Adresa(0, eFx.Ulice, eFx.PSC, eFx.PObox, eFx.Misto, eFx.Zeme, eFx.CisloOrientacni, eFx.CisloPopisne, 1, 0, eFx.CisloSubjektuHeg, Nothing, eFx.Okres, eFx.CastObce, eFx.ZnakCisDom, eFx.DodaciPosta, Adresa.EModAdresy.Nedefinováno)
                                kontaktAdresa.AktualizovatDleHeg(eFx.Id, LogFileName)
                                ' Only clears the local alias; eksubFx itself is still used below.
                                eFx = Nothing

                                ' Called after the commit, so it is not part of the UPDATE's
                                ' transaction.
                                eksubFx.UlozitPfoDoFx()

                                'bankovní spojení FX <= BankovniSpojeni HEG
                                For Each bs In eksubFx.BankovniSpojeni
                                    ' Bank connections and addresses are synchronized against the
                                    ' existing key idEksubFx. Contact persons are handled only in
                                    ' the insert branch.
                                    bs.AktualizovatDleHeg(idEksubFx, LogFileName)
                                Next

                                'adresy FX <= Adresy HEG
                                For Each adresa In eksubFx.Adresy
                                    adresa.AktualizovatDleHeg(idEksubFx, LogFileName)
                                Next
                            End With
                        End Using
                        connAdr.Close()

                        ' Reached only when every step above succeeded, so the ExportEksubu change
                        ' marker is cleared only for fully processed subjects.
                        VymazatDatumZmeny(idEksubFx, ETypUdalosti.ExportEksubu)

                        LogToFile(LogFileName, "Fenix: aktualizován Eksub " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")", True, False)
                        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Fenix: aktualizován Eksub " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")")
                        pocetAktualizovano = pocetAktualizovano + 1
                    End Using
                Catch ex As Exception
                    Try
                        ' Rollback throws if the failure happened after the Commit or if trans
                        ' still holds an earlier item's transaction. The empty Catch swallows
                        ' that, so the original exception is the one that gets logged.
                        If Not trans Is Nothing Then trans.Rollback()
                    Catch
                    End Try
                    ' The file entry carries the full exception text followed by an 80-dash
                    ' separator. The DB entry has the same text without the separator, under the
                    ' error event type.
                    LogToFile(LogFileName, "!!! Fenix: chyba při aktualizaci Eksub: " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                    LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Fenix: chyba při aktualizaci Eksub: " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")" & vbNewLine & ex.ToString)
                End Try

            Else

                'přidání nového ekonomického subjektu a příslunsých položek
                Try
                    Using connAdr As New System.Data.OleDb.OleDbConnection(_ConStrFenix)
                        connAdr.Open()
                        ' Every insert for the new subject (main row, supplier, customer, address
                        ' and address link) shares this transaction, and they are committed
                        ' together further down.
                        trans = connAdr.BeginTransaction(IsolationLevel.ReadCommitted)


                        'eksub
                        idKdfEksubNew = SpojeniDb.GetNextID("kdf_ekosub", "ek_sub", connAdr, trans)
                        ' The new key comes from GetNextID inside the same transaction and is
                        ' written back to eksubFx.Id, so the logs and later calls on eksubFx see
                        ' the new ID.
                        eksubFx.Id = idKdfEksubNew
                        ' 26 columns and 26 placeholders; the parameters below follow the column
                        ' list exactly.
                        Using cmdAdr As New System.Data.OleDb.OleDbCommand("INSERT INTO kdf_ekosub (ek_sub, evid_cis, naz_org, naz_org2r, ico, dic, dic_ico, dic_eu, typ_os, dat_zap, pldph, zamereni, telefon, fax, internet_strana, internet_adresa, pol_konto, hod_konto, stav, ek_sub_vazebni, typ_vazby, poznamka, id_zeme, typ_cinnosti, id_ds,cislo_subjektu_ext) VALUES (?,?,?,?,?, ?,?,?,?,?, ?,?,?,?,?, ?,?,?,?,?, ?,?,?,?,?,?)", connAdr, trans)
                            With cmdAdr
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ek_sub", System.Data.OleDb.OleDbType.Integer)).Value = idKdfEksubNew
                                ' Columns not fed from the source object get fixed values here:
                                ' zeros, empty strings and id_zeme 29.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("evid_cis", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("naz_org", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Nazev
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("naz_org2r", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.DoplnujiciNazev
                                ' Val reads the leading numeric part of Ico and yields 0 for
                                ' non-numeric text; for example, "12AB" becomes 12.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ico", System.Data.OleDb.OleDbType.Decimal)).Value = CDec(Val(eksubFx.Ico))
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic", System.Data.OleDb.OleDbType.SmallInt)).Value = 0
                                ' Unlike the update branch, the DIC is neither trimmed nor
                                ' truncated here. An empty Dic still adds both parameters, because
                                ' Mid and Left of "" return "". That is required, since this
                                ' INSERT always lists dic_ico and dic_eu.
                                If Not eksubFx.Dic Is Nothing Then
                                    If IsNumeric(eksubFx.Dic) Then 'Neobsahuje kód státu
                                        .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_ico", System.Data.OleDb.OleDbType.VarChar)).Value = DejStringHodnotu(eksubFx.Dic)
                                        .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_eu", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                    Else
                                        .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_ico", System.Data.OleDb.OleDbType.VarChar)).Value = Mid(eksubFx.Dic, 3)
                                        .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_eu", System.Data.OleDb.OleDbType.VarChar)).Value = Left(eksubFx.Dic, 2)
                                    End If
                                Else
                                    .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_ico", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                    .Parameters.Add(New System.Data.OleDb.OleDbParameter("dic_eu", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                End If
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("typ_os", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.TypOsoby
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("dat_zap", System.Data.OleDb.OleDbType.Date)).Value = Now
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("pldph", System.Data.OleDb.OleDbType.VarChar)).Value = IIf(eksubFx.PlatceDPH, "A", "N").ToString
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("zamereni", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("telefon", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Telefon
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("fax", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Fax
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("internet_strana", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Www
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("internet_adresa", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Email
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("pol_konto", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("hod_konto", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("stav", System.Data.OleDb.OleDbType.SmallInt)).Value = CShort(IIf(eksubFx.Neaktivni = True, 2, 1))
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ek_sub_vazebni", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("typ_vazby", System.Data.OleDb.OleDbType.SmallInt)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("poznamka", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Poznamka
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("id_zeme", System.Data.OleDb.OleDbType.Integer)).Value = 29
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("typ_cinnosti", System.Data.OleDb.OleDbType.SmallInt)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("id_ds", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.IdDS
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("cislo_subjektu_ext", System.Data.OleDb.OleDbType.Integer)).Value = eksubFx.CisloSubjektuHeg
                                .ExecuteNonQuery()
                            End With

                            'kdf_dodavatel
                            With cmdAdr
                                ' The command object is reused, and clearing removes the 26
                                ' parameters of the previous INSERT before the single ek_sub
                                ' parameter is added.
                                .Parameters.Clear()
                                .CommandText = "INSERT INTO kdf_dodavatel (ek_sub) VALUES (?)"
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ek_sub", System.Data.OleDb.OleDbType.Integer)).Value = idKdfEksubNew
                                .ExecuteNonQuery()
                            End With

                            'kdd_odberatel
                            With cmdAdr
                                ' There is no Parameters.Clear here, so the ek_sub parameter added
                                ' for kdf_dodavatel is reused and the subject becomes both
                                ' supplier and customer under the same key. Clearing here would
                                ' leave the ? unbound.
                                .CommandText = "INSERT INTO kdd_odberatel (ek_sub) VALUES (?)"
                                .ExecuteNonQuery()
                            End With

                            ' Runs while trans is still open, before the commit.
                            eksubFx.UlozitPfoDoFx()


                            Dim idKdfAdresaNew As Integer
                            ' A second ID is drawn in the same transaction for the subject's
                            ' primary address, which is built from the EksubFx fields themselves.
                            idKdfAdresaNew = SpojeniDb.GetNextID("kdf_adresa", "adresa", connAdr, trans)
                            'adresa
                            cmdAdr.CommandText = "INSERT INTO kdf_adresa (adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast,   dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr, prostrednik, platnost_od, id_centralni_reg, id_lokalni_reg) VALUES (?,?,?,?,?, ?,?,?,?,?, ?,?,?,?,?, ?,?,?,?)"
                            ' The command already carries trans from its constructor; setting it
                            ' again keeps the command bound to it after the CommandText change.
                            cmdAdr.Transaction = trans
                            With cmdAdr
                                .Parameters.Clear()
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("adresa", System.Data.OleDb.OleDbType.Integer)).Value = idKdfAdresaNew
                                ' A non-numeric PSC becomes 0, and a numeric one goes through Val;
                                ' for example, "11000" gives 11000.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("psc", System.Data.OleDb.OleDbType.Integer)).Value = CInt(IIf(IsNumeric(eksubFx.PSC), Val(eksubFx.PSC), 0))
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("obec", System.Data.OleDb.OleDbType.VarChar)).Value = DejStringHodnotu(eksubFx.Misto)
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("nazco", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.CastObce
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ulice", System.Data.OleDb.OleDbType.VarChar)).Value = DejStringHodnotu(eksubFx.Ulice)
                                ' Val gives 0 for empty or non-numeric house numbers. ciso also
                                ' goes through Val even though it is bound as VarChar.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("cisdom", System.Data.OleDb.OleDbType.Integer)).Value = Val(eksubFx.CisloPopisne)
                                ' Only the first character of ZnakCisDom is kept.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("znakdc", System.Data.OleDb.OleDbType.VarChar)).Value = Left(eksubFx.ZnakCisDom, 1)
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ciso", System.Data.OleDb.OleDbType.VarChar)).Value = Val(eksubFx.CisloOrientacni)
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("porc", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("nazmescast", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("dodaci_posta", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.DodaciPosta
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("po_box", System.Data.OleDb.OleDbType.VarChar)).Value = DejStringHodnotu(eksubFx.PObox)
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("typ_adresy", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("cislo_bytu", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("naz_okr", System.Data.OleDb.OleDbType.VarChar)).Value = eksubFx.Okres
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("prostrednik", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("platnost_od", System.Data.OleDb.OleDbType.Date)).Value = Now
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("id_centralni_reg", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("id_lokalni_reg", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .ExecuteNonQuery()
                            End With


                            'adresa vazba
                            Dim idKdfAdresaVazbaNew As Integer
                            ' The link row ties the new address to the new subject. Its ID is kept
                            ' because contact persons are attached to it after the commit.
                            idKdfAdresaVazbaNew = SpojeniDb.GetNextID("kdf_adresa_vazba", "id_adresa_vazba", connAdr, trans)
                            'adresa vazba
                            With cmdAdr
                                .CommandText = "INSERT INTO kdf_adresa_vazba (id_adresa_vazba, adresa, ek_sub, adr_typ, adr_master, " & _
                                                " misto_sidlo_pod, izm, scz, idl, idn, " & _
                                                "   idp, stav) VALUES (?,?,?,?,?, ?,?,?,?,?, ?,?)"
                                .Transaction = trans
                                .Parameters.Clear()
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("id_adresa_vazba", System.Data.OleDb.OleDbType.Integer)).Value = idKdfAdresaVazbaNew
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("adresa", System.Data.OleDb.OleDbType.Integer)).Value = idKdfAdresaNew
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("ek_sub", System.Data.OleDb.OleDbType.Integer)).Value = idKdfEksubNew
                                ' adr_typ 1 and stav 1 are fixed for this link; the other columns
                                ' are zeroed or left empty.
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("adr_typ", System.Data.OleDb.OleDbType.SmallInt)).Value = 1
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("adr_master", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("misto_sidlo_pod", System.Data.OleDb.OleDbType.VarChar)).Value = ""
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("izm", System.Data.OleDb.OleDbType.SmallInt)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("scz", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("idl", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("idn", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("idp", System.Data.OleDb.OleDbType.Integer)).Value = 0
                                .Parameters.Add(New System.Data.OleDb.OleDbParameter("stav", System.Data.OleDb.OleDbType.SmallInt)).Value = 1
                                .ExecuteNonQuery()
                            End With

                            ' All five inserts take effect together here. The bank connections,
                            ' further addresses and contact persons below are written after the
                            ' commit, so a failure there does not undo the inserted subject.
                            trans.Commit()

                            'bankovni spojeni
                            For Each bs In eksubFx.BankovniSpojeni
                                bs.AktualizovatDleHeg(idKdfEksubNew, LogFileName)
                            Next

                            'adresy
                            For Each adresa In eksubFx.Adresy
                                adresa.AktualizovatDleHeg(idKdfEksubNew, LogFileName)
                            Next


                            'kontaktní osoby
                            For Each ko In eksubFx.KontaktniOsoby
                                ' Contact persons receive both the new subject ID and the new
                                ' address-link ID.
                                ko.AktualizovatDleHeg(idKdfEksubNew, idKdfAdresaVazbaNew, LogFileName)
                            Next
                        End Using


                        connAdr.Close()

                        ' Cleared under the new key, and reached only when the inserts and all
                        ' child calls finished without an exception.
                        VymazatDatumZmeny(idKdfEksubNew, ETypUdalosti.ExportEksubu)

                        LogToFile(LogFileName, "Fenix: přidán Eksub " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")", True, False)
                        LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Fenix: přidán Eksub " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")")
                        pocetAktualizovano = pocetAktualizovano + 1
                    End Using
                Catch ex As Exception
                    Try
                        ' Same pattern as in the update branch: a failed Rollback is ignored so
                        ' that the original error is what gets logged.
                        If Not trans Is Nothing Then trans.Rollback()
                    Catch
                    End Try
                    ' If the failure came after GetNextID, eksubFx.Id in these messages already
                    ' holds the new key.
                    LogToFile(LogFileName, "!!! Fenix: chyba při přidání Eksub: " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")" & vbNewLine & ex.ToString & vbNewLine & StrDup(80, "-"), True, False)
                    LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Fenix: chyba při přidání Eksub: " & eksubFx.Id & " (" & eksubFx.Ico & "-" & eksubFx.Nazev & ")" & vbNewLine & ex.ToString)
                End Try
            End If

        Next

        ' The summary counts updates and inserts together.
        If pocetAktualizovano > 0 Then
            LogToFile(LogFileName, "Fenix: bylo aktualizováno " & pocetAktualizovano.ToString & " ekonomických subjektů hodnotami z Helios Green", True, False)
            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Fenix: bylo aktualizováno " & pocetAktualizovano.ToString & " ekonomických subjektů hodnotami z Helios Green")
        End If
    End Sub


    ''' <summary>
    ''' Looks up the HEG subjects for five address-type names and stores them in the _TypAdresy
    ''' fields. All lookups run within one logon scope on _HegConnection, which ends with the Using
    ''' block.
    ''' </summary>
    Private Sub nastavitTypyAdres(ByVal LogFileName As String)
        Using New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)

            _TypAdresyNedefinovano = DejHegSubjektTypuAdresy("Nedefinováno", LogFileName)
            _TypAdresySidlo = DejHegSubjektTypuAdresy("Sídlo", LogFileName)
            _TypAdresyTrvala = DejHegSubjektTypuAdresy("Trvalá", LogFileName)
            _TypAdresyDorucovaci = DejHegSubjektTypuAdresy("Doručovací", LogFileName)
            _TypAdresyDodaci1 = DejHegSubjektTypuAdresy("Dodací 1", LogFileName)

        End Using
    End Sub


    '''' <summary>
    '''' Aktualizuje organizace v Heliosu Green dle eksubů ve Fenixu
    '''' </summary>
    Private Sub AktualizujOrganizaceDleEksubu(ByVal LogFileName As String, ByVal frmP As frmProgress)
        ' Items are taken from heg_eksub_changed with typ 0 and a positive id and processed one at
        ' a time in order of name, with the progress form updated when one is given. There is no
        ' Try here, so an exception from a callee ends the whole run; the Using blocks still
        ' dispose the reader and the connection.
        Dim idEksub As Integer = 0
        Dim pocetAktualizovano As Integer = 0
        Dim pocetUdalosti As Integer = 0

        ' Address types are loaded once per run, before any eksub is transferred.
        nastavitTypyAdres(LogFileName)

        ' Uses ConnectionKeeper.ConnString, not the _ConStrFenix used by the opposite direction.
        Using connAdr As New System.Data.OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            connAdr.Open()


            Using cmdAdr As New System.Data.OleDb.OleDbCommand("SELECT COUNT(*) FROM heg_eksub_changed WHERE typ=0 AND id > 0", connAdr)
                ' The count is read first only to scale the progress bar and to skip the reader
                ' when nothing is pending.
                pocetUdalosti = CInt(cmdAdr.ExecuteScalar)

                If pocetUdalosti > 0 Then

                    With cmdAdr
                        ' The LEFT JOIN to kdf_ekosub is there only to sort by naz_org; ids with
                        ' no matching subject are still returned.
                        .CommandText = "SELECT id FROM heg_eksub_changed h LEFT JOIN kdf_ekosub e ON (h.id=e.ek_sub) WHERE typ=0 AND id > 0 ORDER BY naz_org"

                        Using drAdr As System.Data.OleDb.OleDbDataReader = .ExecuteReader
                            With drAdr
                                Do While .Read()
                                    ' Item(0) is h.id, and the id > 0 filter keeps NULL out of
                                    ' CInt.
                                    idEksub = CInt(.Item(0))

                                    ' Repeats the query's id > 0 filter as a guard against a zero
                                    ' key.
                                    If idEksub > 0 Then

                                        If Not (frmP Is Nothing) Then
                                            ' Progress is done/total of Maximum; for example,
                                            ' Maximum 100 with 3 of 12 done gives 25. The label
                                            ' shows the item now being worked on, here "(4/12)".
                                            frmP.pgbPrubeh.Value = CInt(frmP.pgbPrubeh.Maximum * pocetAktualizovano / pocetUdalosti)
                                            frmP.lblAkce.Text = "Přenos Eksubů do Organizací (" & (pocetAktualizovano + 1).ToString & "/" & pocetUdalosti.ToString & ")"
                                        End If

                                        AktualizovatEksubDoGreenu(idEksub, LogFileName, frmP)

                                        ' Cleared after every AktualizovatEksubDoGreenu call that
                                        ' returns without an exception.
                                        VymazatDatumZmeny(idEksub, ETypUdalosti.ExportEksubu)

                                        pocetAktualizovano += 1

                                    End If
                                Loop
                            End With
                        End Using

                    End With

                End If

            End Using

            connAdr.Close()
        End Using


        ' Either a count summary or a note that nothing was pending is logged, both to the file
        ' and to the DB.
        If pocetAktualizovano > 0 Then
            LogToFile(LogFileName, "Green: bylo aktualizováno " & pocetAktualizovano.ToString & " organizací z Fenix", True, False)
            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: bylo aktualizováno " & pocetAktualizovano.ToString & " organizací z Fenix")
        Else
            LogToFile(LogFileName, "Green: v Helios Fenix nebyly zjištěny žádné přidané či změněné ekonomické subjekty k synchronizaci", True, False)
            LogToDb(Udalost.ETypUdalosti.Org_synchronizace, "Green: v Helios Fenix nebyly zjištěny žádné přidané či změněné ekonomické subjekty k synchronizaci")
        End If
    End Sub
    
End Class
