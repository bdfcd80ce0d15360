' Fills a List of CPredpis either for one CPohledavka or from debt-collection searches over legal
' or natural persons. The three per-claim loaders clear the list, let CPredpisDataSez read the raw
' records and wrap each one in a CPredpis bound to the claim; the all-years loader also keeps at
' most one balance record per year. The two search methods build an address condition and a debtor
' condition and hand them, with payment-symbol, claim-type and date filters, to a private builder
' that returns a complete SELECT over seven joined tables. They then run that query and add the
' rows. The search methods do not clear the list, so their rows are appended to whatever it
' already holds.
Imports System.Collections.Generic
Imports Syvafen.Fenix.Poh.Data

Public Class CPredpisSez
  Inherits List(Of CPredpis)

  ''' <summary>
  ''' Replaces the list with the claim's records from every year, the current one included. Ordinary
  ''' records are all kept. A record flagged as a balance from earlier years is kept only when
  ''' VazbaNaMinulyRokJePovinna is False and no balance with the same dat_spl year has been kept
  ''' before it. Example: balances due 2019-03-01, 2019-06-30 and 2020-01-15, met in that order,
  ''' keep the first and the third; the second shares the year 2019 and is dropped. A balance whose
  ''' link is mandatory is dropped outright.
  ''' </summary>
  Public Sub NaplnitSeVsemiPredpisyZeVsechLetJednePohledavkyBezZustatku( _
                    ByVal aDbServer As Syvafen.Fenix.Data.CDbServer, ByVal aPohledavka As CPohledavka)
    ' Years of the balances already kept; it grows by one entry per kept balance and is searched
    ' linearly.
    Dim JizDanRokyHledaneId As New Generic.List(Of Integer)
    Dim PredpisDataSez As CPredpisDataSez
    Dim Vazba_na_minuly_rok As Integer
    Dim JizExistujeNactenyZustatekSRokem As Boolean

    ' Precondition: the claim passed in must have rok equal to zero, otherwise an exception is
    ' raised before anything is loaded.
    If aPohledavka.rok <> 0 Then
      Throw New Exception("(aPohledavka.rok <> 0).")
    End If

    ' Cleared before loading, so a repeated call replaces the contents rather than adding to them.
    Me.Clear()

    PredpisDataSez = New CPredpisDataSez()
    ' The ascending pohl id order matters: when two balances share a year, the one reached first
    ' in this order is the one kept.
    PredpisDataSez.NaplnitSeVsemiPredpisyDleSeznamuIdPohledavekSeraditDlePohlIdVzestupne( _
            aPohledavka.DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku(aDbServer), aDbServer)

    For Each PredpisDat In PredpisDataSez
      Dim Predpis As New CPredpis(PredpisDat, aPohledavka)
      ' Balances go through the per-year filter below; every other record falls to the Else branch
      ' and is added unconditionally.
      If Predpis.JeToZustatekZMinulychLet_DleUdajeVydano Then
        If Predpis.VazbaNaMinulyRokJePovinna() = False Then
          ' The year of the due date is the key, so two balances count as duplicates when their
          ' dat_spl fall in the same calendar year, whatever the day.
          Vazba_na_minuly_rok = Year(Predpis.dat_spl)
          '-------kontrola, jestli mám (zda se mi) načíst tento zůstatek------
          JizExistujeNactenyZustatekSRokem = False
          For Each PolozkaTabulky In JizDanRokyHledaneId
            If PolozkaTabulky = Vazba_na_minuly_rok Then
              JizExistujeNactenyZustatekSRokem = True
              Exit For
            End If
          Next
          ' Recording the year right after adding the record makes every later balance of that
          ' year fail the check above.
          If JizExistujeNactenyZustatekSRokem = False Then
            Me.Add(Predpis)
            JizDanRokyHledaneId.Add(Vazba_na_minuly_rok)
          End If
        End If
      Else
        Me.Add(Predpis)
      End If
    Next

  End Sub

  ''' <summary>
  ''' Replaces the list with all records of this one claim, looked up by its Id with balances
  ''' included, each wrapped in a CPredpis tied to aPohledavka. No filtering or de-duplication is
  ''' done here.
  ''' </summary>
  Public Sub NaplnitSePredpisyJednePohledavkyVcetneZustatku( _
                 ByVal aDbServer As Syvafen.Fenix.Data.CDbServer, _
                ByVal aPohledavka As CPohledavka)
    Dim PredpisDataSez As CPredpisDataSez

    Me.Clear()

    PredpisDataSez = New CPredpisDataSez()
    PredpisDataSez.NaplnitVsemiPredpisyJednePohledavkyVcetneZustatku(aDbServer, aPohledavka.Id)

    '-------načtení do objektů---------
    For Each PredpisDat In PredpisDataSez
      Me.Add(New CPredpis(PredpisDat, aPohledavka))
    Next
  End Sub

  ''' <summary>
  ''' Same as the loader above, except that CPredpisDataSez is asked for the records without
  ''' balances; the two differ only in the data method called when fetching.
  ''' </summary>
  Public Sub NaplnitSePredpisyJednePohledavkyBezZustatku( _
                 ByVal aDbServer As Syvafen.Fenix.Data.CDbServer, _
                ByVal aPohledavka As CPohledavka)
    Dim PredpisDataSez As CPredpisDataSez

    Me.Clear()

    PredpisDataSez = New CPredpisDataSez()
    PredpisDataSez.NaplnitVsemiPredpisyJednePohledavkyBezZustatku(aDbServer, aPohledavka.Id)

    '-------načtení do objektů---------
    For Each PredpisDat In PredpisDataSez
      Me.Add(New CPredpis(PredpisDat, aPohledavka))
    Next
  End Sub

  ''' <summary>
  ''' Searches debt-collection records where the debtor is a legal person, matched by owner ICO,
  ''' firm ICO, firm name and address, plus the symbol, claim-type and date filters. Found records
  ''' are appended without clearing the list. aDbServer is passed ByRef on to the builder.
  ''' </summary>
  Public Sub DatSeznamPredpisuKVymahaniProPravnickeOsoby(ByVal aIcoMajitele As Decimal, _
                                                         ByVal aVarSym As Decimal, _
                                                         ByVal aZpusobHledaniDleVS As Com.CParametryProVyberPredpisu.enVyberDleVarSym, _
                                                         ByVal aSpecSym As Decimal, _
                                                         ByVal aTypPohledavkyId As Short, _
                                                         ByVal aDatumVystaveniOd As Date, _
                                                         ByVal aDatumVystavenoDo As Date, _
                                                         ByVal aDatumSplatnostiOd As Date, _
                                                         ByVal aDatumSplatnostiDo As Date, _
                                                         ByVal aNazevFirmy As String, ByVal aIcoFirmy As String, ByVal aAdresa As CKdfAdresa, _
                                                         ByRef aDbServer As Syvafen.Fenix.Data.CDbServer)
    Dim PodminkaWhere As String = ""
    Dim PredpisDataSez As CPredpisDataSez
    Dim Sql As String = ""
    Dim SqlPodminkaDluznika As String


    ' A missing address becomes an empty CKdfAdresa, so the property reads on the next line do not
    ' fail on Nothing; its fields then feed the address condition with the values a fresh object
    ' holds.
    If aAdresa Is Nothing Then aAdresa = New CKdfAdresa()

    ' For legal persons the last address argument is porc; the natural-person variant passes
    ' znakdc in that place.
    PodminkaWhere = CKdfAdresaData.DatSqlPodminkuProVyhledaniAdresy(aDbServer, aAdresa.ulice, aAdresa.obec, aAdresa.psc, aAdresa.nazco, aAdresa.nazmescast, aAdresa.cisdom, aAdresa.DruhDomovnihoCisla, aAdresa.ciso, aAdresa.porc)
    SqlPodminkaDluznika = CDluznikData.DatSqlPodminkuProPravnickouOsobu(aDbServer, aIcoMajitele, aIcoFirmy, aNazevFirmy)
    ' The address and debtor conditions are combined with enOperatorSqlDotazu.AuObd; the builder
    ' below extends this same string through its ByRef parameter.
    PodminkaWhere = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(PodminkaWhere, SqlPodminkaDluznika, Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AuObd)


    ' Pravnicka_Osoba selects the legal-person mode of the payer search; Sql comes back as the
    ' finished query text.
    DatPodminkuNaPredpisProSeznamPredpisuKVymahani(aIcoMajitele, aVarSym, aZpusobHledaniDleVS, Com.CParametryProVyberPredpisu.enVyberPodlePlatce.Pravnicka_Osoba, _
                                                    aSpecSym, _
                                                   aTypPohledavkyId, _
                                                   aDatumVystaveniOd, _
                                                   aDatumVystavenoDo, _
                                                   aDatumSplatnostiOd, _
                                                   aDatumSplatnostiDo, _
                                                   aDbServer, _
                                                   PodminkaWhere, _
                                                   Sql)

    PredpisDataSez = New CPredpisDataSez
    PredpisDataSez.NaplnitSePodleSqlDotazu(aDbServer, Sql)
    For Each PredpisDat In PredpisDataSez
      ' Records are built with the one-argument CPredpis constructor, so, unlike in the per-claim
      ' loaders, no CPohledavka is attached.
      Me.Add(New CPredpis(PredpisDat))
    Next
  End Sub

  ''' <summary>
  ''' Natural-person counterpart of the search above. The debtor is matched by owner ICO, birth
  ''' number without the slash, birth date, surname and first name, and two further arguments are
  ''' passed as empty strings. The rest of the flow is the same, including appending to the list
  ''' without clearing it.
  ''' </summary>
  Public Sub DatSeznamPredpisuKVymahaniProFyzickeOsoby(ByVal aIcoMajitele As Decimal, _
                                                       ByVal aVarSym As Decimal, _
                                                        ByVal aZpusobHledaniDleVS As Com.CParametryProVyberPredpisu.enVyberDleVarSym, _
                                                        ByVal aSpecSym As Decimal, _
                                                       ByVal aTypPohledavkyId As Short, _
                                                       ByVal aDatumVystaveniOd As Date, _
                                                       ByVal aDatumVystavenoDo As Date, _
                                                       ByVal aDatumSplatnostiOd As Date, _
                                                       ByVal aDatumSplatnostiDo As Date, _
                                                       ByVal aRodneCisloBezLomitka As String, _
                                                       ByVal aDatumNarozeni As Date, _
                                                       ByVal aPrijmeni As String, ByVal aJmeno As String, ByVal aAdresa As CKdfAdresa, _
                                                       ByRef aDbServer As Syvafen.Fenix.Data.CDbServer)
    Dim PodminkaWhere As String = ""
    Dim PredpisDataSez As CPredpisDataSez
    Dim Sql As String = ""
    Dim SqlPodminkaDluznika As String


    If aAdresa Is Nothing Then aAdresa = New CKdfAdresa()

    PodminkaWhere = CKdfAdresaData.DatSqlPodminkuProVyhledaniAdresy(aDbServer, aAdresa.ulice, aAdresa.obec, aAdresa.psc, aAdresa.nazco, aAdresa.nazmescast, aAdresa.cisdom, aAdresa.DruhDomovnihoCisla, aAdresa.ciso, aAdresa.znakdc)
    SqlPodminkaDluznika = CDluznikData.DatSqlPodminkuProFyzickouOsobu(aDbServer, aIcoMajitele, aRodneCisloBezLomitka, aDatumNarozeni, aPrijmeni, aJmeno, "", "")

    PodminkaWhere = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(PodminkaWhere, SqlPodminkaDluznika, Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AuObd)


    ' Fyzicka_Osoba is the only payer-mode difference from the legal-person call.
    DatPodminkuNaPredpisProSeznamPredpisuKVymahani(aIcoMajitele, aVarSym, aZpusobHledaniDleVS, Com.CParametryProVyberPredpisu.enVyberPodlePlatce.Fyzicka_Osoba, _
                                                   aSpecSym, _
                                                   aTypPohledavkyId, _
                                                   aDatumVystaveniOd, _
                                                   aDatumVystavenoDo, _
                                                   aDatumSplatnostiOd, _
                                                   aDatumSplatnostiDo, _
                                                   aDbServer, _
                                                   PodminkaWhere, _
                                                   Sql)

    PredpisDataSez = New CPredpisDataSez
    PredpisDataSez.NaplnitSePodleSqlDotazu(aDbServer, Sql)
    For Each PredpisDat In PredpisDataSez
      Me.Add(New CPredpis(PredpisDat))
    Next
  End Sub


  ''' <summary>
  ''' Builds the full SELECT text for both search methods. It extends aPodminkaWhere with the claim
  ''' parameters and the date condition. It then joins the tables described by CPredpisData,
  ''' CPohledavkaData, CDluznikData, CKdfAdresaData, CPohUkonData, CPohAsUkonOcplatData and
  ''' CPohAdrDluznikData through fixed equality predicates and keeps only actions with a fixed type
  ''' code and a fixed cancellation date. Finally it writes SELECT, FROM and WHERE joined together
  ''' into aSql.
  ''' </summary>
  Private Sub DatPodminkuNaPredpisProSeznamPredpisuKVymahani(ByVal aIcoMajitele As Decimal, _
                                                              ByVal aVarSym As Decimal, _
                                                             ByVal aZpusobHledaniDleVS As Com.CParametryProVyberPredpisu.enVyberDleVarSym, _
                                                              ByVal aParametryProVyberPredpisu As Com.CParametryProVyberPredpisu.enVyberPodlePlatce, _
                                                              ByVal aSpecSym As Decimal, _
                                                              ByVal aTypPohledavkyId As Short, _
                                                              ByVal aDatumVystaveniOd As Date, _
                                                              ByVal aDatumVystavenoDo As Date, _
                                                              ByVal aDatumSplatnostiOd As Date, _
                                                              ByVal aDatumSplatnostiDo As Date, _
                                                              ByRef aDbServer As Syvafen.Fenix.Data.CDbServer, _
                                                              ByRef aPodminkaWhere As String, _
                                                              ByRef aSql As String)
    Try
      Dim DefPostupneNacitanehoSeznamu As Syvafen.Fenix.Data.IDefinicePostupneNacitanehoSeznamu
      Dim ParametryProVyberPredpisu As New Com.CParametryProVyberPredpisu()
      Dim PodminkaVybranehoData As String
      Dim SqlSestavovanehoDotazu As String
      Dim SqlTabulky As String
      Dim SqlWhere As String
      Dim SqlSloupcePredpisu As Syvafen.Fenix.Data.CPolePopisuDbHodnot
      Dim SqlSloupcePohledavky As Syvafen.Fenix.Data.CPolePopisuDbHodnot
      Dim SqlSloupceDluznika As Syvafen.Fenix.Data.CPolePopisuDbHodnot
      Dim SqlSloupceAdresy As Syvafen.Fenix.Data.CPolePopisuDbHodnot
      Dim SqlSloupcePohUkonu As Syvafen.Fenix.Data.CPolePopisuDbHodnot
      Dim SqlSloupcePohAsUkonOcplatu As Syvafen.Fenix.Data.CPolePopisuDbHodnot
      Dim SqlSloupcePohAdrDluznika As Syvafen.Fenix.Data.CPolePopisuDbHodnot

      Dim PohAs_X_PohUkon_Urad_Provedl As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou
      Dim PohUkon_Urad_Provedl As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou

      Dim PohledavkaData_Urad_Puv As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou
      Dim PohUkon_Urad_Provedl2 As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou

      Dim PohledavkaData_Urad_Zodp As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou
      Dim PohAdrDluznikData_PohlId As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou
      Dim AdresaData_Adr_Id As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou
      Dim PohAs_X_PohUkon_Puv As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou
      Dim PohUkon_Puv As Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou

      Dim StavUkonu As Syvafen.Fenix.Data.CDbHodnotaInt32
      Dim DatumUkonu As Syvafen.Fenix.Data.CDbHodnotaDatumCas


      ' CDefinicePNS_Pohledavka supplies the table description that the parameter condition is
      ' written into and read back from.
      DefPostupneNacitanehoSeznamu = New CDefinicePNS_Pohledavka()

      With ParametryProVyberPredpisu
        .VyhledavaniDleUdajuOPlatci = aParametryProVyberPredpisu
        ' The owner ICO is always set, even when zero. The symbols and the claim type below are
        ' set only when positive, so passing 0 leaves that filter unset.
        .IcoMajitele = New Spol.CIco() With {.Hodnota = aIcoMajitele.ToString}
        If aVarSym > 0 Then
          .VarSym = New Com.CPlatebniSymbol() With {.Hodnota = aVarSym.ToString}
        End If
        If aSpecSym > 0 Then
          .SpecSym = New Com.CPlatebniSymbol() With {.Hodnota = aSpecSym.ToString}
        End If
        If aTypPohledavkyId > 0 Then
          .TypPohledavkyId = New Spol.CFenInt() With {.Hodnota = aTypPohledavkyId}
        End If
        .ZpusobHledaniDleVariabilnihoSymbolu = aZpusobHledaniDleVS
        ' The record-year restriction is fixed to Aktualni_Rok for every search.
        .OmezeniDleRokuPredpisu = Com.CParametryProVyberPredpisu.enOmezeniDleRokuPredpisu.Aktualni_Rok
      End With

      ' Called as a statement; the next line reads the resulting condition from
      ' DatPopisTabulky.SqlPodminkaJednoducha.
      CPohledavkaData.DatSqlPodminkuPodleParametruProVyberPredpisu(ParametryProVyberPredpisu, aDbServer, DefPostupneNacitanehoSeznamu.DatPopisTabulky())
      aPodminkaWhere = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(aPodminkaWhere, DefPostupneNacitanehoSeznamu.DatPopisTabulky.SqlPodminkaJednoducha, Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AuObd)

      ' Adds the issue-date and due-date range condition that CPredpisData builds from the four
      ' dates.
      PodminkaVybranehoData = CPredpisData.DatSqlPodminkuPodleData(aDatumVystaveniOd, aDatumVystavenoDo, aDatumSplatnostiOd, aDatumSplatnostiDo, aDbServer)
      aPodminkaWhere = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(aPodminkaWhere, PodminkaVybranehoData, Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AuObd)

      SqlSestavovanehoDotazu = ""
      SqlTabulky = ""
      SqlWhere = ""
      '--------------------------------principal informace o poli a tabulkach databaze
      SqlSloupcePredpisu = CPredpisData.PopisDbHodnot
      SqlSloupcePohledavky = CPohledavkaData.PopisDbHodnot
      SqlSloupceDluznika = CDluznikData.PopisDbHodnot
      SqlSloupceAdresy = CKdfAdresaData.PopisDbHodnot
      SqlSloupcePohUkonu = CPohUkonData.PopisDbHodnot
      SqlSloupcePohAsUkonOcplatu = CPohAsUkonOcplatData.PopisDbHodnot
      SqlSloupcePohAdrDluznika = CPohAdrDluznikData.PopisDbHodnot

      ' Only the prescription table's columns are selected, and DISTINCT collapses the rows the
      ' joins repeat for one prescription, such as when several actions or addresses match.
      SqlSestavovanehoDotazu = "SELECT DISTINCT " & SqlSloupcePredpisu.DatSeznamSloupcuTabulky(True)

      ' Seven tables in a comma-separated list; they are tied together by the equality predicates
      ' written into SqlWhere below.
      SqlTabulky = " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & SqlSloupcePredpisu.DatNazevTabulky & "," & _
                               SqlSloupcePohledavky.DatNazevTabulky & "," & _
                               SqlSloupceDluznika.DatNazevTabulky & "," & _
                               SqlSloupceAdresy.DatNazevTabulky & "," & _
                               SqlSloupcePohUkonu.DatNazevTabulky & "," & _
                               SqlSloupcePohAsUkonOcplatu.DatNazevTabulky & "," & _
                               SqlSloupcePohAdrDluznika.DatNazevTabulky


      ' The enUdaj member given to CPopisDbHodnotySTabulkou picks a column by its position in
      ' that table's description.
      PohAs_X_PohUkon_Urad_Provedl = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePredpisu, CPredpisData.enUdaj.pohl)
      PohledavkaData_Urad_Puv = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePohledavky, CPohledavkaData.enUdaj.pohl)
      SqlSloupcePredpisu.DatNazevTabulky()

      ' Join: prescription pohl equals claim pohl. Each CPopisDbHodnotySTabulkou object supplies
      ' the table name and the database column name for one side.
      SqlWhere = " WHERE " & PohAs_X_PohUkon_Urad_Provedl.NazevTabulky & "." & PohAs_X_PohUkon_Urad_Provedl.PopisHodnoty.NazSloupceVDatabazi & "=" & PohledavkaData_Urad_Puv.NazevTabulky & "." & PohledavkaData_Urad_Puv.PopisHodnoty.NazSloupceVDatabazi


      PohUkon_Urad_Provedl = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePredpisu, CPredpisData.enUdaj.ocplat)
      PohUkon_Urad_Provedl2 = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePohAsUkonOcplatu, CPohAsUkonOcplatData.enUdaj.ocplat_id)
      ' Join: prescription ocplat equals ocplat_id of the CPohAsUkonOcplatData table.
      SqlWhere &= " AND " & PohUkon_Urad_Provedl.NazevTabulky & "." & PohUkon_Urad_Provedl.PopisHodnoty.NazSloupceVDatabazi & "=" & PohUkon_Urad_Provedl2.NazevTabulky & "." & PohUkon_Urad_Provedl2.PopisHodnoty.NazSloupceVDatabazi

      PohledavkaData_Urad_Zodp = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePohledavky, CPohledavkaData.enUdaj.dluznik)
      PohAdrDluznikData_PohlId = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupceDluznika, CDluznikData.enUdaj.dluznik)
      ' Join: claim dluznik equals dluznik of the CDluznikData table.
      SqlWhere &= " AND " & PohledavkaData_Urad_Zodp.NazevTabulky & "." & PohledavkaData_Urad_Zodp.PopisHodnoty.NazSloupceVDatabazi & "=" & PohAdrDluznikData_PohlId.NazevTabulky & "." & PohAdrDluznikData_PohlId.PopisHodnoty.NazSloupceVDatabazi

      AdresaData_Adr_Id = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupceDluznika, CDluznikData.enUdaj.adresa)
      PohAdrDluznikData_PohlId = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePohAdrDluznika, CPohAdrDluznikData.enUdaj.adresa)
      ' Join: debtor adresa equals adresa of the CPohAdrDluznikData table. The two variables are
      ' reused for several joins, so each pair is rebuilt just before its predicate.
      SqlWhere &= " AND " & AdresaData_Adr_Id.NazevTabulky & "." & AdresaData_Adr_Id.PopisHodnoty.NazSloupceVDatabazi & "=" & PohAdrDluznikData_PohlId.NazevTabulky & "." & PohAdrDluznikData_PohlId.PopisHodnoty.NazSloupceVDatabazi


      AdresaData_Adr_Id = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePohAdrDluznika, CPohAdrDluznikData.enUdaj.adresa)
      PohAdrDluznikData_PohlId = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupceAdresy, CKdfAdresaData.enUdaj.adresa)
      ' Join: CPohAdrDluznikData adresa equals CKdfAdresaData adresa, which completes the chain
      ' from the debtor to the address row.
      SqlWhere &= " AND " & AdresaData_Adr_Id.NazevTabulky & "." & AdresaData_Adr_Id.PopisHodnoty.NazSloupceVDatabazi & "=" & PohAdrDluznikData_PohlId.NazevTabulky & "." & PohAdrDluznikData_PohlId.PopisHodnoty.NazSloupceVDatabazi

      PohAs_X_PohUkon_Puv = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePohAsUkonOcplatu, CPohAsUkonOcplatData.enUdaj.ukon_id)
      PohUkon_Puv = New Syvafen.Fenix.Data.CPopisDbHodnotySTabulkou(SqlSloupcePohUkonu, CPohUkonData.enUdaj.id_ukon)
      ' Join: ukon_id of CPohAsUkonOcplatData equals id_ukon of CPohUkonData, which ties each
      ' prescription to its actions.
      SqlWhere &= " AND " & PohAs_X_PohUkon_Puv.NazevTabulky & "." & PohAs_X_PohUkon_Puv.PopisHodnoty.NazSloupceVDatabazi & "=" & PohUkon_Puv.NazevTabulky & "." & PohUkon_Puv.PopisHodnoty.NazSloupceVDatabazi

      '-------------podminka, ktera da pouze stav jiz provedene akce
      StavUkonu = New Syvafen.Fenix.Data.CDbHodnotaInt32()
      StavUkonu.Hodnota = 26
      ' Only rows where typ_ukonu_kod of the action table equals this state are kept.
      SqlWhere &= " AND " & StavUkonu.DatSqlPodminku_Rovno(aDbServer, SqlSloupcePohUkonu.DatPopisSTabulkou(CPohUkonData.enUdaj.typ_ukonu_kod))

      ' The caller's address and debtor conditions, the claim parameters and the date condition,
      ' all gathered in aPodminkaWhere, come after the fixed joins.
      SqlWhere &= " AND " & aPodminkaWhere


      DatumUkonu = New Syvafen.Fenix.Data.CDbHodnotaDatumCas()
      DatumUkonu.Hodnota = #1/1/1800#
      ' zruseni_ukonu_datum of the action table must equal this fixed date. It is compared through the same
      ' DatSqlPodminku_Rovno call as the state.
      SqlWhere &= " AND " & DatumUkonu.DatSqlPodminku_Rovno(aDbServer, SqlSloupcePohUkonu.DatPopisSTabulkou(CPohUkonData.enUdaj.zruseni_ukonu_datum))

      ' The finished query goes back through the ByRef aSql; nothing is executed here.
      aSql = SqlSestavovanehoDotazu & SqlTabulky & SqlWhere
    Catch ex As System.Exception
      Throw (ex)
    End Try
  End Sub

End Class
