' Loads reservations matching a set of filters into a list that bound controls can sort, and
' builds and stores the XML batches that create or close reservations in RIS. DejSeznamRezervaci
' composes one SELECT with positional parameters, using DejHodnotySeznamu to parse comma-separated
' filter lists and PridejParametrySeznamu to bind them. The two batch functions number one XML
' item per reservation id through the private item builders and serialize the batch.
' UlozDavkuRezervaciDoDb must receive that XML afterwards: it assigns the batch id, writes it over
' the FX--- placeholder and stores the header and items. The three sort fields are the only state
' the list instances keep.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient.ConnectionKeeper
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.DbFunkce

''' <summary>
''' A BindingList of RezervaceFx that adds sorting by one property for bound grids; the Shared
''' members keep no state of their own.
''' </summary>
Public Class RezervaceFxList
  Inherits BindingList(Of RezervaceFx)

#Region "Zajištění podpory řazení"
  ''' <summary>
  ''' _Sorted, _SortDirection and _SortProperty are set together by ApplySortCore and reported back
  ''' through the *Core properties; RemoveSortCore resets only _Sorted, so the last direction and
  ''' property stay readable.
  ''' </summary>
  Private _Sorted As Boolean = False
Private _SortDirection As ListSortDirection
Private _SortProperty As PropertyDescriptor

Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
  ' A BindingList built with the default constructor wraps a List(Of RezervaceFx), so the cast
  ' succeeds and the list is sorted in place; if the cast fails, nothing is sorted and the list
  ' reports itself unsorted.
  Dim items As List(Of RezervaceFx) = TryCast(Me.Items, List(Of RezervaceFx))
  If items IsNot Nothing Then
    _SortDirection = direction
    _SortProperty = prop
    Dim pc As New PropertyComparer(Of RezervaceFx)(prop, direction)
    ' Sort reorders the stored items without adding or removing any, so no per-item change events
    ' are raised.
    items.Sort(pc)
    _Sorted = True
  Else
    _Sorted = False
  End If
  ' One Reset notification with index -1 makes bound controls reread the whole list, which the
  ' in-place sort needs; it is sent even when no sort took place.
  OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
End Sub

Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
  Get
    ' Returning True lets bound controls, such as grid column headers, call ApplySortCore.
    Return True
  End Get
End Property

Protected Overrides ReadOnly Property IsSortedCore() As Boolean
  Get
    Return _Sorted
  End Get
End Property

Protected Overrides Sub RemoveSortCore()
  ' The items keep the order of the last sort, and no ListChanged event is raised.
  _Sorted = False
End Sub

Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
  Get
    Return _SortDirection
  End Get
End Property

Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
  Get
    Return _SortProperty
  End Get
End Property
#End Region

  ''' <summary>
  ''' Vrací seznam rezervací dle zadaných parametrů
  ''' </summary>
  ''' <param name="vRok">Rok rezervací</param>
  ''' <param name="seznamIco">Seznam IČO, pro která se hledají rezervace, nebo Nothing pro všechna IČO</param>
  ''' <param name="stavRis">Stav, ve kterém se rezervace nacházejí v RISu</param>
  ''' <param name="stavEkis">Stav, ve kterém se rezervace nacházejí v EKIS</param>
  ''' <param name="typKnihy">Požadovaná kniha, ve které jsou rezervace vedeny</param>
  ''' <param name="seznamSrp">Seznam střediskových pracovišť, pro která se hledají rezervace, nebo Nothing pro všechna střediska</param>
  ''' <param name="CisloEkis">Požadované číslo EKIS, pokud je větší než nula</param>
  ''' <param name="IdentifRis">Požadováný identifikátor RIS dle RISRE nebo prázdný řetězec, pokud se nehledá podle identifikátoru</param>
  Public Shared Function DejSeznamRezervaci(vRok As Short, seznamIco As String, _
                                            stavRis As RezervaceFx.EStavRisFiltr, _
                                            stavEkis As RezervaceFx.EStavEkisFiltr, _
                                            typKnihy As RezervaceFx.ETypKnihyFiltr, _
                                            seznamSrp As String, _
                                            Optional CisloEkis As Integer = 0, _
                                            Optional IdentifRis As String = "") As RezervaceFxList
      ' The ? markers in the SQL are filled in this order: year, ICO values, SRP values, RIS
      ' identifier. OleDb binds by position, not by name, so parameters must be added in exactly
      ' that order.
      Dim seznamRezerv As New RezervaceFxList
      Dim SQL As String
      Dim hodnotyIco As List(Of Object) = Nothing
      Dim hodnotySrp As List(Of Object) = Nothing

      ' DISTINCT keeps one row per reservation when the join to obj_rezervace_radky returns
      ' several lines of the same reservation.
      SQL = "SELECT DISTINCT r.id_rezervace, r.ico AS ico, r.rok AS rok, rez_typ, rez_druh," & _
            " rez_cislo_ekis, r.rez_dat_aktrozp, rez_poznamka," & _
            "rez_popis, r.rez_zakazka, rez_kontrola, r.inkaso, inkaso_ucet_maj, inkaso_ucet, inkaso_kod_ban," & _
            "inkaso_var_sym, inkaso_spec_sym, rez_identifikator_ris, rezervace_stav_ris, rezervace_stav_ekis," & _
            "login_poriz, dat_poriz, d.rezervace AS typknihy, s.sr AS srid, s.srp AS srkod, cis_obj, o.stav as stav_obj"
      ' Because these are inner joins, a reservation is listed only when its rez_cislo_ekis
      ' matches an order that also has rows in kdf_srp and obj_obj_doplnek.
      SQL += " FROM obj_rezervace_hl r" & _
             " JOIN obj_obj o ON (r.rez_cislo_ekis=o.obj)" & _
             " JOIN kdf_srp s ON (o.sr=s.sr)" & _
             " JOIN obj_obj_doplnek d ON (o.obj=d.obj)"

      ' The line table is joined only for the two due-date filters, which alone use
      ' rr.dat_splatnosti; an inner join here would otherwise drop reservations that have no
      ' lines.
      If stavRis = RezervaceFx.EStavRisFiltr.Neuzavřené_po_splatnosti Or stavRis = RezervaceFx.EStavRisFiltr.Neuzavřené_před_splatností Then

          SQL += " JOIN obj_rezervace_radky rr ON (r.id_rezervace=rr.id_rezervace)"

      End If

      SQL += " WHERE r.rok = ? "

      ' Len returns 0 for both Nothing and an empty string, so either one means no ICO filter.
      ' Example: 12345678, '00123' gives an Integer and a String, and the SQL gains AND r.ico IN
      ' (?,?).
      If Len(seznamIco) > 0 Then
          hodnotyIco = DejHodnotySeznamu(seznamIco)
          SQL = SQL & " AND r.ico IN (" & String.Join(",", hodnotyIco.ConvertAll(Function(h) "?")) & ")"
      End If
      ' The due-date variants compare each joined line's due date with the SQL text from
      ' SQLGetDate, so a reservation is listed when at least one of its lines matches.
      If stavRis <> RezervaceFx.EStavRisFiltr._Všechny_ Then
          SQL += " AND rezervace_stav_ris "
          Select Case stavRis
              Case RezervaceFx.EStavRisFiltr.Nepředané
                  SQL += "= ''"
              Case RezervaceFx.EStavRisFiltr.Založené
                  SQL += "= 'Z'"
              Case RezervaceFx.EStavRisFiltr.Uzavřené
                  SQL += "= 'U'"
              Case RezervaceFx.EStavRisFiltr.Neuzavřené
                  SQL += "<> 'U'"
              Case RezervaceFx.EStavRisFiltr.Neuzavřené_před_splatností
                  SQL += "<>'U' AND rr.dat_splatnosti >= " & Syvafen.Fenix.SpolecneKlient.DbFunkce.SQLGetDate()
              Case RezervaceFx.EStavRisFiltr.Neuzavřené_po_splatnosti
                  SQL += "<>'U' AND rr.dat_splatnosti < " & Syvafen.Fenix.SpolecneKlient.DbFunkce.SQLGetDate()
          End Select
      End If
      ' The column name is appended before the Select Case, so every filter value other than
      ' _Všechny_ needs its own case here, as it does in the RIS block above.
      If stavEkis <> RezervaceFx.EStavEkisFiltr._Všechny_ Then
          SQL += " AND rezervace_stav_ekis "
          Select Case stavEkis
              Case RezervaceFx.EStavEkisFiltr.Založené
                  SQL += "= 'Z'"
              Case RezervaceFx.EStavEkisFiltr.Pořízené
                  SQL += "= 'P'"
              Case RezervaceFx.EStavEkisFiltr.Opravené
                  SQL += "= 'O'"
              Case RezervaceFx.EStavEkisFiltr.Uzavřené
                  SQL += "= 'U'"
          End Select
      End If

      ' Centres are parsed like the ICO list and filter on s.sr; their markers follow the ICO
      ' markers in both the SQL and the parameter order.
      If Len(seznamSrp) > 0 Then
          hodnotySrp = DejHodnotySeznamu(seznamSrp)
          SQL = SQL & " AND s.sr IN (" & String.Join(",", hodnotySrp.ConvertAll(Function(h) "?")) & ")"
      End If

      ' Book type and EKIS number are written into the SQL as digits rather than bound, so they
      ' add no ? markers.
      If typKnihy <> RezervaceFx.ETypKnihyFiltr._Všechny_ Then
          SQL = SQL & " AND d.rezervace = " & CStr(CShort(typKnihy))
      End If

      If CisloEkis > 0 Then
          SQL = SQL & " AND rez_cislo_ekis=" & CisloEkis.ToString
      End If

      ' When an identifier is given, its marker is the last one in the SQL and its parameter is
      ' added last.
      If IdentifRis.Length > 0 Then
          SQL = SQL & " AND rez_identifikator_ris=?"
      End If

      ' The newest reservations by creation date come first.
      SQL += " ORDER BY dat_poriz DESC"

      ' Using blocks dispose the connection, command and reader even when reading throws.
      Using db As New OleDbConnection(ConnString)
          db.Open()

          Using cmd As New OleDbCommand(SQL, db)
              ' The year is bound first, to match the first marker; list parameters follow only
              ' when their IN clauses were added.
              cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = vRok
              If hodnotyIco IsNot Nothing Then PridejParametrySeznamu(cmd, "ico", hodnotyIco)
              If hodnotySrp IsNot Nothing Then PridejParametrySeznamu(cmd, "sr", hodnotySrp)
              If IdentifRis.Length > 0 Then
                  cmd.Parameters.Add(New OleDbParameter("rez_identifikator_ris", OleDbType.VarChar)).Value = IdentifRis
              End If

              Using reader As OleDbDataReader = cmd.ExecuteReader
                  With reader
                      Do While .Read
                          ' Each row becomes one RezervaceFx through the DbNa* conversions.
                          ' typknihy goes through CInt directly, so a NULL there throws; stav_obj
                          ' goes through DbNaInt before the cast to Objednavka.EStavObj.
                          seznamRezerv.Add(New RezervaceFx(DbNaInt(.Item("id_rezervace")), DbNaString(.Item("ico")),
                                             DbNaShort(.Item("rok")), DbNaShort(.Item("rez_typ")), _
                                             DbNaString(.Item("rez_druh")), DbNaInt(.Item("rez_cislo_ekis")), _
                                             DbNaDatum(.Item("rez_dat_aktrozp")), DbNaString(.Item("rez_poznamka")), _
                                             DbNaString(.Item("rez_popis")), DbNaString(.Item("rez_zakazka")), _
                                             DbNaShort(.Item("rez_kontrola")), DbNaShort(.Item("inkaso")), _
                                             DbNaString(.Item("inkaso_ucet_maj")), DbNaString(.Item("inkaso_ucet")), _
                                             DbNaNullableShort(.Item("inkaso_kod_ban")), DbNaString(.Item("inkaso_var_sym")), _
                                             DbNaString(.Item("inkaso_spec_sym")), DbNaString(.Item("rez_identifikator_ris")), _
                                              DbNaString(.Item("rezervace_stav_ris")), _
                                              DbNaString(.Item("rezervace_stav_ekis")), _
                                             DbNaString(.Item("login_poriz")), DbNaDatum(.Item("dat_poriz")), _
                                             Nothing, _
                                             CType(CInt(.Item("typknihy")), RezervaceFx.ETypKnihy), DbNaInt(.Item("srid")), DbNaString(.Item("srkod")), _
                                             DbNaString(.Item("cis_obj")), CType(DbNaInt(.Item("stav_obj")), Objednavka.EStavObj)))

                      Loop
                  End With
              End Using
          End Using
          db.Close()
      End Using

      Return seznamRezerv
  End Function

  ''' <summary>
  ''' Splits on commas and types each trimmed token. A quoted token becomes a String with doubled
  ''' quotes reduced, so 'A''B' gives A'B. A token that parses as Integer is added as an Integer.
  ''' Anything else throws ArgumentException, including an empty token from a trailing comma.
  ''' Splitting happens first, so a comma inside quotes breaks the value into two invalid tokens.
  ''' </summary>
  Private Shared Function DejHodnotySeznamu(seznam As String) As List(Of Object)
      Dim hodnoty As New List(Of Object)
      For Each cast As String In seznam.Split(","c)
          Dim hodnota As String = cast.Trim()
          Dim cislo As Integer
          ' The minimum length of 2 keeps a lone quote from counting as both the opening and the
          ' closing quote.
          If hodnota.Length >= 2 AndAlso hodnota.StartsWith("'") AndAlso hodnota.EndsWith("'") Then
              hodnoty.Add(hodnota.Substring(1, hodnota.Length - 2).Replace("''", "'"))
          ElseIf Integer.TryParse(hodnota, cislo) Then
              hodnoty.Add(cislo)
          Else
              Throw New ArgumentException("Neplatná hodnota v seznamu: " & hodnota)
          End If
      Next
      Return hodnoty
  End Function

  ''' <summary>
  ''' Adds one parameter per value, in list order, typed Integer or VarChar by the value's runtime
  ''' type; the shared name does no harm because binding is positional.
  ''' </summary>
  Private Shared Sub PridejParametrySeznamu(cmd As OleDbCommand, nazev As String, hodnoty As List(Of Object))
      For Each hodnota As Object In hodnoty
          If TypeOf hodnota Is Integer Then
              cmd.Parameters.Add(New OleDbParameter(nazev, OleDbType.Integer)).Value = hodnota
          Else
              cmd.Parameters.Add(New OleDbParameter(nazev, OleDbType.VarChar)).Value = hodnota
          End If
      Next
  End Sub

  ''' <summary>
  ''' Items are numbered 1, 2, 3 in list order. An empty list still serializes a batch with no
  ''' items, and a repeated id gives a repeated item.
  ''' </summary>
  Public Shared Function DejDavkuXMLZalozeni(listIdRez As List(Of Integer), davkaID As String) As String
      Dim data As New WsRisre.DataRezervaceZalozeniType
      Dim davka As New WsRisre.DavkaRezervaceZalozeniType
      Dim cisloPolozky As Integer = 0

      For Each idRez In listIdRez
          cisloPolozky += 1
          Call davka.Polozka.Add(DejPolozkuRezervaceZalozeni(idRez, cisloPolozky))
      Next

      ' The signature stays empty; UlozDavkuRezervaciDoDb later edits and stores the returned
      ' text.
      data.DavkaID = davkaID
      data.Davka = davka
      data.Signature = Nothing

      Return data.Serialize
  End Function

  ''' <summary>
  ''' Only reservations whose LzeUzavrit(True) is True are included, and the numbering counts only
  ''' those. Example: for ids 5, 7 and 9, with 7 not closable, 5 becomes item 1 and 9 becomes item
  ''' 2.
  ''' </summary>
  Public Shared Function DejDavkuXMLUzavreni(listIdRez As List(Of Integer), davkaID As String) As String
      Dim data As New WsRisre.DataRezervaceZmenaType
      Dim davka As New WsRisre.DavkaRezervaceZmenaType
      Dim cisloPolozky As Integer = 0
      Dim rez As RezervaceFx = Nothing

      For Each idRez In listIdRez
          rez = New RezervaceFx(idRez)
          If Not rez Is Nothing AndAlso rez.LzeUzavrit(True) Then
              cisloPolozky += 1
              Call davka.Polozka.Add(DejPolozkuRezervaceUzavreni(idRez, cisloPolozky))
          End If
      Next

      ' An empty string tells the caller that no reservation could be closed, so no batch exists
      ' to send or store.
      If davka.Polozka.Count = 0 Then
          Return ""
      End If

      data.DavkaID = davkaID
      data.Davka = davka
      data.Signature = Nothing

      Return data.Serialize
  End Function


  ''' <summary>
  ''' Vytvoření záznamu o dávce v RDB
  ''' </summary>
  ''' <param name="xmlDavka">xml s obsahem dávky (kvůli tomu se předává ByRef - v xml je potřeba doplnit)</param>
  ''' <param name="typDavky">Typ dávky</param>
  ''' <param name="listIdRez">List id rezervačí v dávce</param>
  ''' <returns>externí ID dávky, používané i v žádosti (FX00000....)</returns>
  Public Shared Function UlozDavkuRezervaciDoDb(ByRef xmlDavka As String, _
                                                typDavky As DavkaRezervaciFx.ETypDavkyRisre, _
                                                listIdRez As List(Of Integer)) As String
      Dim idDavky As Integer
      Dim idExterni As String = ""
      Dim sql As String
      Dim polozka As Short = 0

      sql = "INSERT INTO usp_risre_davka (id_risre_davka, typ_davky, vytvoreno, vytvoril, xml_zprava)"
      sql += " VALUES (?, ?, ?, ?, ?)"

      Using db As New OleDbConnection(ConnString)
          db.Open()
          ' The ID is taken before any insert. The header and item inserts run in one
          ' transaction, so a failing item insert leaves neither the header nor any items
          ' written.
          idDavky = CInt(SpojeniDb.GetNextID("usp_risre_davka", "id_risre_davka", db, Nothing))

          ' The external id is Fx, the database id padded to seven digits, and a type letter.
          ' Example: id 42 of a creation batch gives Fx0000042Z. An id above 9999999 just gets
          ' more digits, and a type missing from the Select Case gets no letter.
          idExterni = "Fx"
          idExterni &= Format(idDavky, "0000000")

          Select Case typDavky
              Case DavkaRezervaciFx.ETypDavkyRisre.ZalozeniRezervace
                  idExterni &= "Z"

              Case DavkaRezervaciFx.ETypDavkyRisre.AktualizaceRezervace
                  idExterni &= "A"

              Case DavkaRezervaciFx.ETypDavkyRisre.UzavreniRezervace
                  idExterni &= "U"
          End Select

          ' Every FX--- in the XML becomes the external id; because xmlDavka is ByRef, the caller
          ' receives the same edited XML that is stored below.
          xmlDavka = Replace(xmlDavka, "FX---", idExterni)

          Using tr As OleDbTransaction = db.BeginTransaction()
          ' One command, created with the transaction, runs both the header insert and the item
          ' inserts, so every ExecuteNonQuery happens inside that transaction.
          Using cmd As New OleDbCommand(sql, db, tr)
              cmd.Parameters.Add(New OleDbParameter("id_risre_davka", OleDbType.Integer)).Value = idDavky
              cmd.Parameters.Add(New OleDbParameter("typ_davky", OleDbType.SmallInt)).Value = CShort(typDavky)
              cmd.Parameters.Add(New OleDbParameter("vytvoreno", OleDbType.Date)).Value = Now
              ' Only the first 30 characters of the login are stored.
              cmd.Parameters.Add(New OleDbParameter("vytvoril", OleDbType.VarChar)).Value = _
                  Left(PrihlasenaOsobaUSP.UzivatelFx.Login, 30)

              cmd.Parameters.Add(New OleDbParameter("xml_zprava", OleDbType.LongVarChar)).Value = xmlDavka

              cmd.ExecuteNonQuery()

              ' Every id in listIdRez is stored, numbered from 1 in list order. polozka is a
              ' Short, so more than 32767 ids raise an overflow before the commit.
              For Each idRez In listIdRez

                  polozka += 1

                  'zápis položek
                  cmd.Parameters.Clear()
                  ' The parameters must be cleared before the text changes; otherwise the header's
                  ' five parameters would still be bound to this three-marker insert.
                  cmd.CommandText = "INSERT INTO usp_risre_davka_polozka (id_risre_davka, polozka, id_rezervace) " & _
                                  "VALUES (?, ?, ?)"

                  cmd.Parameters.Add(New OleDbParameter("id_risre_davka", OleDbType.Integer)).Value = idDavky
                  cmd.Parameters.Add(New OleDbParameter("polozka", OleDbType.SmallInt)).Value = polozka
                  cmd.Parameters.Add(New OleDbParameter("id_rezervace", OleDbType.Integer)).Value = idRez
                  cmd.ExecuteNonQuery()

              Next
          End Using
          tr.Commit()
          End Using

          db.Close()
      End Using


      Return idExterni
  End Function

  ''' <summary>
  ''' Připraví položku založení rezervace do dávky
  ''' </summary>
  ''' <param name="idRez">ID rezervace</param>
  ''' <param name="cisloPolozky">Číslo položky</param>
  Private Shared Function dejPolozkuRezervaceZalozeni(idRez As Integer, cisloPolozky As Integer) As WsRisre.DavkaPolozkaRezervaceZalozeniType
      ' Loads the reservation by id and lets it build its own RIS structure; the item number is
      ' sent as text.
      Dim polozka As New WsRisre.DavkaPolozkaRezervaceZalozeniType
      Dim rez As New RezervaceFx(idRez)

      polozka.Cislo = cisloPolozky.ToString
      polozka.Rezervace = rez.DejRezervaciRis

      Return polozka
  End Function


  ''' <summary>
  ''' Připraví položku uzavření rezervace do dávky
  ''' </summary>
  ''' <param name="idRez">ID rezervace</param>
  ''' <param name="cisloPolozky">Číslo položky</param>
  Private Shared Function dejPolozkuRezervaceUzavreni(idRez As Integer, cisloPolozky As Integer) As WsRisre.DavkaPolozkaRezervaceZmenaType
      Dim polozka As New WsRisre.DavkaPolozkaRezervaceZmenaType
      Dim rez As New RezervaceFx(idRez)

      With polozka
        .Cislo = cisloPolozky.ToString

        ' Inside this With, unqualified members such as .Polozka belong to RezervaceZmena, not to
        ' the outer polozka. Only the RIS identifier, the closing flag and the line entries are
        ' filled; the listed optional fields are set to Nothing.
        With .RezervaceZmena
          .RezervaceCislo.Value = rez.IdentifikatorRis

          .RezervaceUzavreniPriznak.Value = True

          .DokladPuvodniCislo = Nothing
          .KontrolaRidiciPriznak = Nothing
          .OrganizaceInkasujiciUcetBankaKod = Nothing
          .OrganizaceInkasujiciUcetBankovniCislo = Nothing
          .Popis = Nothing
          .Poznamka = Nothing
          .RezervaceInkasniPriznak = Nothing
          .SymbolSpecificky = Nothing
          .SymbolVariabilni = Nothing
          .UcetBankovniInkasovanyCislo = Nothing
          .ZakazkaVerejnaCisloEvidencni = Nothing

          Dim polzm As New WsRisre.RezervaceZmenaPolozkaType

          'polozky
          For Each r As RezervacePolozkaFx In rez.Polozky
            ' A new instance is made for each line, so every array entry is a separate object; the
            ' one created before the loop is replaced on the first pass.
            polzm = New WsRisre.RezervaceZmenaPolozkaType

            polzm.Cislo = New WsRisre.RezervacePolozkaCisloType
            With polzm

              polzm.Cislo.Value = r.CisloRadku.ToString

              polzm.Text = New WsRisre.RezervacePolozkaTextType
              polzm.Text.Value = "Uzavření položky"

              polzm.Uzavreni = New WsRisre.RezervacePolozkaUzavreniType

              polzm.Uzavreni.Priznak = New WsRisre.PriznakType
              polzm.Uzavreni.Priznak.Value = True

              polzm.Uzavreni.CerpaniCastka = New WsRisre.CastkaType
              ' The drawn amount is the sum of the line's four amounts. Example: 1000 + 250 + 0 +
              ' 50 gives 1300, always in CZK.
              polzm.Uzavreni.CerpaniCastka.Value = r.CastkaBlokaceKdf + r.CastkaVyuzitaKdf + r.CastkaVyuzitaBan + r.CastkaPreuctovani
              polzm.Uzavreni.CerpaniCastka.menaKod = "CZK"

            End With

            ' If supplies an empty array while Polozka is still Nothing. Concat then rebuilds the
            ' array with this line appended, which keeps the order of rez.Polozky.
            .Polozka = If(.Polozka, New WsRisre.RezervaceZmenaPolozkaType() {}).Concat({polzm}).ToArray()

          Next

        End With

      End With

      Return polozka
  End Function

End Class
