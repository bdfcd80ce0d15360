' Reads and writes one accounting report kept in database tables: a header, its cell values keyed
' by part, row, column, partners and supplements, attachment texts, and a log of actions. A header
' is either passed in ready-made or loaded by ID, or by year, period, IČO and type. The instance
' readers and writers then use the loaded ID, Rok and InterniCisloTypu, so a header must be loaded
' before they are called. Writers replace a cell by deleting its key and inserting it again.
' Readers pick the crowns or thousands column per year through Nastaveni.Globalni. Every call
' opens its own OleDb connection and binds the '?' markers by position, so the order of the
' parameters must follow the SQL text.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb

Public Class UcetniVykaz
  Inherits PredekUcetniVykaz

#Region " Datové typy a konstanty"
  ''' <summary>
  ''' Chooses which value column ZapisHodnotuVykazu fills. vTisicich puts the amount into
  ''' hodnota_tis and vKorunach into hodnota_kc; the other column gets 0.
  ''' </summary>
  Public Enum EHodnotaUkazatele
    vTisicich = 0
    vKorunach = 1
    ' Names the loaders of the attachment (NahravacVykazu) test for the value kept in thousands.
    HodnotaVUJ = vTisicich
    ''' <summary>
    ''' ObdobiPredchozi_B is also 0, so it, HodnotaVUJ and vTisicich compare equal. Passing any of
    ''' them to ZapisHodnotuVykazu writes to hodnota_tis.
    ''' </summary>
    ObdobiPredchozi_B = vTisicich
  End Enum

  ''' <summary>
  ''' Selects a row-number or part filter in Dotaz_DoplnitPodminku_CastVykazu. Vse matches no Case
  ''' there, so it adds no condition at all.
  ''' </summary>
  Public Enum ETypRadkuVykazu
    Vse = 0
    ROZ_Aktiva = 1
    ROZ_Pasiva = 2
    VYS_Naklady = 3
    VYS_Vynosy = 4
    VYS_Hospodareni = 5
    PRI_CastXY = 6
  End Enum
  ''' <summary>
  ''' Stored in the typ_hodnoty column. On reading, DejJinouHodnotuVykazu returns the numeric column
  ''' for Finance rows and the hodnota_jina text for the other two kinds.
  ''' </summary>
  Public Enum ETypJineHodnoty
    Finance = 0
    JinyText = 1
    Datum = 2
  End Enum

#End Region

#Region "Konstruktor"
  ''' <summary>
  ''' Konstruktor - naplnění výkazu z načtených dat hlavičky
  ''' </summary>
  ''' <param name="ID">Identifikátor hlavičky výkazu v databázi</param>
  ''' <param name="Rok">Vykazovaný rok</param>
  ''' <param name="Obdobi">Č.období vykazovaného období</param>
  ''' <param name="Ico">IČO organizace</param>
  ''' <param name="InterniCisloTypu">Interní číslo typu výkazu</param>
  ''' <param name="CasSestaveni">Okamžik vytvoření podkladu pro výkaz</param>
  ''' <param name="LoginSestaveni">Osoba, která výkaz sestavila</param>
  ''' <param name="IdXmlZprava">Identifikátor Xml zprávy</param>
  ''' <param name="OsobaKontaktni_Jmeno">Kontaktní osoba - jméno </param>
  ''' <param name="OsobaKontaktni_Email">Kontaktní osoba - email </param>
  ''' <param name="OsobaKontaktni_Telefon">Kontaktní osoba - telefon</param>
  ''' <remarks>Velmi rychlé načtení</remarks>
  Public Sub New(ByVal ID As Integer, ByVal Rok As Short, ByVal Obdobi As Short, ByVal Ico As String,
                  ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal CasSestaveni As Date, ByVal LoginSestaveni As String,
                  ByVal IdXmlZprava As Integer, _
                  ByVal OsobaKontaktni_Jmeno As String, ByVal OsobaKontaktni_Email As String, ByVal OsobaKontaktni_Telefon As String)
    ' Only copies the given header values into fields. No database access happens, so the values
    ' are taken as they are passed.
    MyBase.New()
    _ID = ID
    _Rok = Rok
    _Obdobi = Obdobi
    _Ico = Ico
    _InterniCisloTypu = InterniCisloTypu
    _CasSestaveni = CasSestaveni
    _LoginSestaveni = LoginSestaveni
    _IdXmlZprava = IdXmlZprava
    ' Contact details go through SetOsobaKontaktni, the same path NaplnDleID uses after reading
    ' the contact table.
    SetOsobaKontaktni(OsobaKontaktni_Jmeno, OsobaKontaktni_Email, OsobaKontaktni_Telefon)
  End Sub

  ''' <summary>
  ''' Konstruktor - naplnění výkazu z načtených dat hlavičky
  ''' </summary>
  ''' <param name="ID">Identifikátor hlavičky výkazu v databázi</param>
  ''' <param name="Rok">Vykazovaný rok</param>
  ''' <param name="Obdobi">Č.období vykazovaného období</param>
  ''' <param name="Ico">IČO organizace</param>
  ''' <param name="InterniCisloTypu">Interní číslo typu výkazu</param>
  ''' <param name="CasSestaveni">Okamžik vytvoření podkladu pro výkaz</param>
  ''' <param name="LoginSestaveni">Osoba, která výkaz sestavila</param>
  ''' <param name="IdXmlZprava">Identifikátor Xml zprávy</param>
  ''' <param name="PosledniAkce">Poslední akce s daným výkazem</param>
  ''' <param name="OsobaKontaktni_Jmeno">Kontaktní osoba - jméno </param>
  ''' <param name="OsobaKontaktni_Email">Kontaktní osoba - email </param>
  ''' <param name="OsobaKontaktni_Telefon">Kontaktní osoba - telefon</param>
  ''' <remarks>Velmi rychlé načtení</remarks>
  Public Sub New(ByVal ID As Integer, ByVal Rok As Short, ByVal Obdobi As Short, ByVal Ico As String,
                  ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu, ByVal CasSestaveni As Date, ByVal LoginSestaveni As String,
                  ByVal IdXmlZprava As Integer,
                  ByVal PosledniAkce As AkceVykazu,
                  ByVal OsobaKontaktni_Jmeno As String, ByVal OsobaKontaktni_Email As String, ByVal OsobaKontaktni_Telefon As String)
    MyBase.New()
    _ID = ID
    _Rok = Rok
    _Obdobi = Obdobi
    _Ico = Ico
    _InterniCisloTypu = InterniCisloTypu
    _CasSestaveni = CasSestaveni
    _LoginSestaveni = LoginSestaveni
    _IdXmlZprava = IdXmlZprava
    ' Only this overload stores the last action; the other header overload leaves _PosledniAkce at
    ' its default.
    _PosledniAkce = PosledniAkce
    SetOsobaKontaktni(OsobaKontaktni_Jmeno, OsobaKontaktni_Email, OsobaKontaktni_Telefon)
  End Sub

  ''' <summary>
  ''' Konstruktor - načte data na základě ID
  ''' </summary>
  ''' <param name="Id">ID výkazu</param>  
  Public Sub New(ByVal Id As Integer)
    ' If no header has this ID, the read loop in NaplnDleID never runs. The object then keeps its
    ' default field values and no error is raised.
    NaplnDleID(Id)
  End Sub

  Public Sub New(ByVal Rok As Short, ByVal Obdobi As Short, ByVal Ico As String, TypVykazu As TypVykazu.EOznaceniTypu)
    ' Stays 0 when the query returns no row, because ExecuteScalar then yields Nothing, which
    ' converts to 0 for an Integer.
    Dim id_vykazu As Integer
    'Načtení vrcholu vykazu na zaklade Aparametru konstruktoru
    Dim dotaz As String = "SELECT id_vykaz FROM uc_vykaz_hlavicka"
    dotaz &= "  WHERE rok = ? AND obdobi= ? AND ico = ? AND interni_cislo_typu_vyk = ?"
    ' The subquery takes the latest okamzik_sestaveni for the same four keys, so a report
    ' assembled several times resolves to its newest header. If two headers share that instant,
    ' ExecuteScalar takes whichever row comes first.
    dotaz &= "  AND okamzik_sestaveni = (SELECT MAX(okamzik_sestaveni) FROM uc_vykaz_hlavicka "
    dotaz &= "  WHERE rok = ? AND obdobi= ? AND ico = ? AND interni_cislo_typu_vyk = ?)"
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        ' OleDb binds '?' markers by position, not by name. These eight parameters must therefore
        ' follow the order of the markers, first in the outer WHERE and then in the subquery.
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
        cm.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
        ' Val reads the leading digits of the IČO text. Leading zeros are dropped, and a
        ' non-numeric text becomes 0, which matches no header.
        cm.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(Val(Ico))
        cm.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = TypVykazu
        ' dulezite aby byly prvky uvadeny 2x, pokazde se vyhodnocuji nezavisle
        cm.Parameters.Add(New OleDbParameter("rok1", OleDbType.SmallInt)).Value = Rok
        cm.Parameters.Add(New OleDbParameter("obdobi1", OleDbType.SmallInt)).Value = Obdobi
        cm.Parameters.Add(New OleDbParameter("ico1", OleDbType.Decimal)).Value = CDec(Val(Ico))
        cm.Parameters.Add(New OleDbParameter("typ_vykazu1", OleDbType.SmallInt)).Value = TypVykazu
        id_vykazu = cm.ExecuteScalar
      End Using
      cn.Close()
    End Using
    ' Only a found header is loaded. Otherwise ID stays 0, which DejDatumVykazuPodleHlavicky
    ' checks before querying.
    If id_vykazu <> 0 Then
      NaplnDleID(id_vykazu)
    End If

  End Sub
#End Region

#Region "Naplnění objektu"

  ''' <summary>
  ''' Získání dat z databáze
  ''' </summary>
  ''' <param name="IdVykazu">Identifikátor výkazu v databázi</param>
  Private Sub NaplnDleID(ByVal IdVykazu As Integer)
    Dim dotaz As String
    Dim osoba_jmeno As String
    Dim osoba_email As String
    Dim osoba_telefon As String
    ' The LEFT JOIN keeps the header when no contact row exists. Its three contact columns then
    ' arrive as DBNull and are turned into empty strings below.
    dotaz = "SELECT h.id_vykaz, h.rok, h.obdobi, h.ico, interni_cislo_typu_vyk, okamzik_sestaveni,login_sestaveni,id_xml_zprava"
    dotaz &= ", k.jmeno, k.email, k.telefon"
    dotaz &= " FROM uc_vykaz_hlavicka h LEFT JOIN uc_vykaz_hlavicka_kontakt k ON h.id_vykaz = k.id_vykaz WHERE h.id_vykaz=?"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = IdVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          With dr
            ' Normally one row is read. If the contact table held several rows for the ID, each
            ' pass overwrites the fields and the last row read wins.
            Do While .Read
              _ID = .Item(0)
              _Rok = .Item(1)
              _Obdobi = .Item(2)
              _Ico = .Item(3).ToString
              _InterniCisloTypu = CType(.Item(4), TypVykazu.EOznaceniTypu)
              ' A stored assembly time equal to the date literal in the code is read as no time
              ' and kept as Nothing; any other value is kept as read.
              _CasSestaveni = IIf(CDate(.Item(5)) = #1/1/1990#, Nothing, .Item(5))
              _LoginSestaveni = .Item(6).ToString
              _IdXmlZprava = .Item(7)

              osoba_jmeno = IIf(.Item(8) Is DBNull.Value, "", .Item(8)).ToString
              osoba_email = IIf(.Item(9) Is DBNull.Value, "", .Item(9)).ToString
              osoba_telefon = IIf(.Item(10) Is DBNull.Value, "", .Item(10)).ToString

              SetOsobaKontaktni(osoba_jmeno, osoba_email, osoba_telefon)
            Loop
          End With
        End Using
      End Using
      cn.Close()
    End Using
  End Sub

  ''' <summary>
  ''' Vrací seznam akcí, které jsou provedeny nad výkazem
  ''' </summary>
  ''' <returns>Kolekce akcí, které jsou provedeny nad výkazem </returns>
  Protected Overrides Function DejAkceVykazu() As List(Of AkceVykazu)
    Dim akce As List(Of AkceVykazu) = New List(Of AkceVykazu)
    Dim dotaz As String
    dotaz = "SELECT typ_akce, okamzik_akce, login_akce"
    ' The query has no ORDER BY, so the list keeps whatever order the database returns rather than
    ' a chronological one.
    dotaz &= " FROM  uc_vykaz_hlavicka_akce  WHERE id_vykaz=?"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        Using dr As OleDbDataReader = cm.ExecuteReader
          With dr
            Do While .Read
              ' Each row becomes an AkceVykazu tagged with this report's ID. typ_akce is cast
              ' straight to the enum and okamzik_akce to Date.
              akce.Add(New AkceVykazu(ID,
                                      CType(.Item(0), AkceVykazu.EAkceVykazu),
                                      CType(.Item(1), Date),
                                      .Item(2).ToString))
            Loop
          End With
        End Using
      End Using
      cn.Close()
    End Using
    Return akce
  End Function

  ''' <summary>
  ''' Vrací poslední akci, která je provedena nad výkazem
  ''' </summary>
  ''' <returns>Poslední akce, která je provedena nad výkazem </returns>
  Protected Overrides Function DejPosledniAkciVykazu() As AkceVykazu
    Dim result As AkceVykazu = Nothing
    Dim dotaz As String
    dotaz = "SELECT typ_akce, okamzik_akce, login_akce FROM  uc_vykaz_hlavicka_akce"
    ' The subquery finds the latest okamzik_akce for the report, and the outer query returns the
    ' action at that instant. The ID is bound twice because each '?' takes its own positional
    ' parameter.
    dotaz &= " WHERE id_vykaz=? AND okamzik_akce=(SELECT MAX(okamzik_akce) FROM uc_vykaz_hlavicka_akce WHERE id_vykaz=?)"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("id_vykaz1", OleDbType.Integer)).Value = ID
        Using dr As OleDbDataReader = cm.ExecuteReader
          With dr
            ' If several actions share the latest instant, the last row read replaces the earlier
            ' ones. With no actions at all, the result stays Nothing.
            Do While .Read
              result = New AkceVykazu(ID,
                                      CType(.Item(0), AkceVykazu.EAkceVykazu),
                                      CType(.Item(1), Date),
                                      .Item(2).ToString)
            Loop
          End With
        End Using
      End Using
      cn.Close()
    End Using
    Return result
  End Function

#End Region

#Region "Zápis dat"

  ''' <summary>
  ''' Zapíše data hodnoty výkazu do databáze
  ''' </summary>
  ''' <param name="Hodnota">Hodnota ukazatele, která se bude do tabulky ukládat</param>
  ''' <param name="TypHodnoty">Udává, zda je hodnota Hodnota uložena v tisících nebo v Kč</param>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Radek">Číslo řádku výkazu</param>
  ''' <param name="Sloupec">Číslo sloupce výkazu</param>
  ''' <param name="RDoplnek">Číslo dodatkového řádku ukazatele</param>
  ''' <param name="Partner1">Hodnota partnera 1</param>
  ''' <param name="Partner2">Hodnota partnera 2</param>
  ''' <param name="Doplnek2">Textový dodatek řádku</param>
  ''' <param name="TypHodnotyJine">Typ druhé hodnoty (text, datum)</param>
  ''' <param name="HodnotaJina">Druhá ne-finanční hodnota</param>  
  ''' <remarks>Výkaz musí být již vložen (načten)</remarks>
  Public Sub ZapisHodnotuVykazu(ByVal Hodnota As Decimal, ByVal TypHodnoty As EHodnotaUkazatele, _
                                ByVal CastVykazu As Int16, ByVal Radek As Integer, ByVal Sloupec As Int16, _
                                Optional ByVal RDoplnek As Integer = 0, _
                                Optional ByVal Partner1 As String = " ", Optional ByVal Partner2 As String = " ", _
                                Optional ByVal Doplnek2 As String = " ", _
                                Optional ByVal TypHodnotyJine As ETypJineHodnoty? = Nothing, _
                                Optional ByVal HodnotaJina As String = Nothing)

    ' Amounts whose absolute value is below 0.001 are skipped entirely, including the DELETE, so
    ' writing 0 does not clear a stored value for that key. Example: Hodnota 0.0004 does nothing,
    ' while Hodnota -0.002 is written.
    If Math.Abs(Hodnota) >= 0.001 Then
      Dim dotaz As String
      ' Writing replaces a cell. The first statement removes any row with the same full key
      ' (report, part, row, column, both partners, both supplements), and the INSERT then adds the
      ' new row. The key values must be identical in both steps.
      dotaz = "DELETE uc_vykaz_ukazatele "
      dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? AND radek=? AND sloupec=?"
      dotaz &= " AND partner1=? AND partner2=?"
      dotaz &= " AND radek_doplnek=?"
      dotaz &= " AND radek_doplnek2=?"
      ' ukazatel v poli 2 bez požadovaného textu je specificky o ostatnich odlis z duvodu 
      ' izolace stejnojmennych ukazatelu 
      If Trim(Doplnek2) = "" Then
        ' Blank supplement texts become one space before they enter both the key and the stored
        ' value. DejHodnotuVykazu compares RTRIM(radek_doplnek2), so a lookup with an empty
        ' Doplnek2 still finds such a row.
        Doplnek2 = " "
      End If
      Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
        cn.Open()
        Using cm As New OleDbCommand(dotaz, cn)
          With cm.Parameters
            ' aby byly parametry vzdy pevane ve stejnem poradi a velikosti, cuti se
            .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
            .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
            .Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
            .Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec
            .Add(New OleDbParameter("partner1", OleDbType.VarChar)).Value = Partner1
            .Add(New OleDbParameter("partner2", OleDbType.VarChar)).Value = Partner2
            .Add(New OleDbParameter("radek_doplnek", OleDbType.Integer)).Value = RDoplnek
            .Add(New OleDbParameter("radek_doplnek2", OleDbType.VarChar)).Value = Doplnek2

          End With

          cm.ExecuteNonQuery()
          ' vloz hodnotu 
          cm.Parameters.Clear()
          With cm.Parameters
            .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
            .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
            .Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
            .Add(New OleDbParameter("radek_doplnek", OleDbType.Integer)).Value = RDoplnek
            .Add(New OleDbParameter("partner1", OleDbType.VarChar)).Value = Partner1
            .Add(New OleDbParameter("partner2", OleDbType.VarChar)).Value = Partner2
            .Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec
            ' IIf returns the amount for the chosen unit and 0 for the other. Example: Hodnota
            ' 1250.50 with vKorunach stores hodnota_tis 0 and hodnota_kc 1250.50.
            .Add(New OleDbParameter("hodnota_tis", OleDbType.Decimal)).Value = IIf(TypHodnoty = EHodnotaUkazatele.vTisicich, Hodnota, 0)
            .Add(New OleDbParameter("hodnota_kc", OleDbType.Decimal)).Value = IIf(TypHodnoty = EHodnotaUkazatele.vKorunach, Hodnota, 0)
            .Add(New OleDbParameter("radek_doplnek2", OleDbType.VarChar)).Value = Doplnek2

            ' The ten base columns line up with the ten parameters just added. Each optional
            ' column is appended to the field list, the placeholder list and the parameter
            ' collection together, so the three stay in step.
            Dim dotaz_fields As String = "id_vykaz, cast_vykazu, radek, radek_doplnek, partner1, partner2, sloupec, hodnota_tis, hodnota_kc, radek_doplnek2"
            Dim dotaz_values As String = "?,?,?,?,?,?,?, ?,?,?"

            ' The column is left out when HodnotaJina is Nothing, so the row gets the table's own
            ' value for hodnota_jina. An empty string is still written as a value.
            If HodnotaJina IsNot Nothing Then
              dotaz_fields &= ", hodnota_jina"
              dotaz_values &= ", ?"
              .Add(New OleDbParameter("hodnota_jina", OleDbType.VarChar)).Value = HodnotaJina
            End If

            ' typ_hodnoty is written only when a kind was passed; the nullable parameter defaults
            ' to Nothing.
            If TypHodnotyJine.HasValue Then
              dotaz_fields &= ", typ_hodnoty"
              dotaz_values &= ", ?"
              .Add(New OleDbParameter("typ_hodnoty", OleDbType.SmallInt)).Value = TypHodnotyJine.Value
            End If

            cm.CommandText = "INSERT INTO uc_vykaz_ukazatele (" & dotaz_fields & ") VALUES (" & dotaz_values & ")"
          End With

          Try
            cm.ExecuteNonQuery()
          Catch ex As Exception
            Dim message As String = "Při načítání výkazu " & Me.InterniCisloTypu.ToString & " pro IČO " & Me.Ico & _
                                    " při pokusu o uložení ukazatele s hodnotou " & Format(Hodnota, "# ### ### ##0.00") & _
                                    " Do části výkazu: " & CastVykazu.ToString & ", řádek " & Radek.ToString & _
                                    ", sloupec " & Sloupec.ToString & vbCrLf & "nastala chyba"
            ' The provider's message text is searched for the duplicate-key phrase so that a hint
            ' about the source XML can be added. Every failure is rethrown with the report type,
            ' IČO, part, row, column and formatted amount, and the original exception is kept as
            ' InnerException.
            If ex.Message.Contains("duplicate key row") Then
              message &= " - pokus o vložení duplicitní hodnoty" & vbCrLf & _
                         "Je nutno opravit chybu ve načítaném XML souboru a pak opakovat načtení" & vbCrLf & vbCrLf & _
                         "Text původní výjimky je"
            End If
            message &= ":" & vbCrLf & ex.Message
            Throw New Exception(message, ex)
          End Try
        End Using
        cn.Close()
      End Using

    End If

  End Sub

  ''' <summary>
  ''' Zapíše data hodnoty jiné výkazu (nepeněžní) do databáze
  ''' </summary>
  ''' <param name="HodnotaJina">Hodnota ukazatele, která se bude do tabulky ukládat</param>
  ''' <param name="TypHodnoty">Udává, zda je hodnota Hodnota uložena v tisících nebo v Kč</param>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Radek">Číslo řádku výkazu</param>
  ''' <param name="Sloupec">Číslo sloupce výkazu</param>
  ''' <param name="RadekDoplnek">Číslo dodatkového řádku ukazatele</param>
  ''' <param name="Partner1">Hodnota partnera 1</param>
  ''' <param name="Partner2">Hodnota partnera 2</param>
  ''' <param name="TypHodnotyJine">Druh jiné hodnoty</param>
  ''' <param name="Doplnek2">Textový dodatek řádku</param>
  ''' <remarks>Výkaz musí být již vložen (načten)</remarks>
  Public Sub ZapisJinouHodnotuVykazu(ByVal HodnotaJina As String, _
                                ByVal CastVykazu As Int16, ByVal Radek As Integer, ByVal Sloupec As Int16, _
                                ByVal TypHodnoty As EHodnotaUkazatele, Optional ByVal TypHodnotyJine As ETypJineHodnoty = ETypJineHodnoty.JinyText, _
                                Optional ByVal Doplnek2 As String = "", _
                                Optional ByVal Partner1 As String = " ", Optional ByVal Partner2 As String = " ", _
                                Optional ByVal RadekDoplnek As Integer = 0
                               )
    ' Blank text and the text "0:00:00" count as no value, and nothing is deleted or inserted for
    ' them. Any other text is written, whatever TypHodnotyJine is.
    If Not (Trim(HodnotaJina).Length = 0 Or HodnotaJina = "0:00:00") Then
      Dim dotaz As String
      'smazeme hodnotu v databazi
      dotaz = "DELETE uc_vykaz_ukazatele "
      dotaz = dotaz & " WHERE id_vykaz=? AND cast_vykazu=? AND radek=? AND sloupec=?"
      dotaz = dotaz & " AND partner1=? AND partner2=?"

      Dim predpokladType As Boolean = False
      Dim predpokladDoplnek As Boolean = False

      ' For report kinds SEZK, PAPr17 and PKP5, and for PAPR part 1700 and PKP part 500, a cell is
      ' identified by the numeric radek_doplnek. Every other case uses the text radek_doplnek2.
      ' Example: PAPR with part 1700 deletes by radek_doplnek, while PAPR with part 100 deletes by
      ' radek_doplnek2.
      If InterniCisloTypu = TypVykazu.EOznaceniTypu.SEZK _
        Or InterniCisloTypu = TypVykazu.EOznaceniTypu.PAPr17 _
        Or (InterniCisloTypu = TypVykazu.EOznaceniTypu.PAPR And CastVykazu = 1700) _
        Or InterniCisloTypu = TypVykazu.EOznaceniTypu.PKP5 _
        Or (InterniCisloTypu = TypVykazu.EOznaceniTypu.PKP And CastVykazu = 500) Then

        predpokladType = True
      Else
        predpokladDoplnek = True
      End If

      If predpokladType Then
        dotaz = dotaz & " AND radek_doplnek=?"
      End If
      If predpokladDoplnek Then
        dotaz = dotaz & " AND radek_doplnek2=?"
      End If


      Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
        cn.Open()
        Using cm As New OleDbCommand(dotaz, cn)
          With cm.Parameters
            'smazeme hodnotu v databazi
            .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
            .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
            .Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
            .Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec

            .Add(New OleDbParameter("partner1", OleDbType.VarChar)).Value = Partner1
            .Add(New OleDbParameter("partner2", OleDbType.VarChar)).Value = Partner2

            ' Exactly one of the two flags is true. The matching supplement parameter is added
            ' last because its '?' is the last one appended to the DELETE text.
            If predpokladType Then
              .Add(New OleDbParameter("radek_doplnek", OleDbType.Integer)).Value = RadekDoplnek
            End If
            If predpokladDoplnek Then
              .Add(New OleDbParameter("radek_doplnek2", OleDbType.VarChar)).Value = Doplnek2
            End If

            cm.ExecuteNonQuery()

            'vlozime hodnotu
            cm.CommandText = "INSERT INTO uc_vykaz_ukazatele (id_vykaz, cast_vykazu, radek, radek_doplnek, partner1, partner2, sloupec, radek_doplnek2, hodnota_tis, hodnota_kc, hodnota_jina, typ_hodnoty) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            ' Clearing after the CommandText change discards the DELETE parameters. The twelve
            ' INSERT parameters below follow the column list order.
            .Clear()


            .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
            .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
            .Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
            .Add(New OleDbParameter("radek_doplnek", OleDbType.Integer)).Value = RadekDoplnek
            .Add(New OleDbParameter("partner1", OleDbType.VarChar)).Value = Partner1
            .Add(New OleDbParameter("partner2", OleDbType.VarChar)).Value = Partner2
            .Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec
            .Add(New OleDbParameter("radek_doplnek2", OleDbType.VarChar)).Value = Doplnek2

            ' For Finance, the text goes into the value column of the chosen unit and hodnota_jina
            ' gets an empty string. The text is handed to a Decimal parameter, so it must be
            ' convertible to a number when the command runs.
            If TypHodnotyJine = ETypJineHodnoty.Finance Then
              .Add(New OleDbParameter("hodnota_tis", OleDbType.Decimal)).Value = IIf(TypHodnoty = EHodnotaUkazatele.vTisicich, HodnotaJina, 0)
              .Add(New OleDbParameter("hodnota_kc", OleDbType.Decimal)).Value = IIf(TypHodnoty = EHodnotaUkazatele.vKorunach, HodnotaJina, 0)
              .Add(New OleDbParameter("hodnota_jina", OleDbType.VarChar)).Value = ""
            Else
              .Add(New OleDbParameter("hodnota_tis", OleDbType.Decimal)).Value = 0
              .Add(New OleDbParameter("hodnota_kc", OleDbType.Decimal)).Value = 0
              If TypHodnotyJine = ETypJineHodnoty.Datum Then
                ' CDate parses the text with the current culture. A year before 1900 is stored as
                ' NULL; any later date is stored as year-month-day text with hyphens, so the
                ' stored form does not depend on the culture that parsed it.
                If CDate(HodnotaJina).Year < 1900 Then
                  .Add(New OleDbParameter("hodnota_jina", OleDbType.VarChar)).Value = DBNull.Value
                Else
                  .Add(New OleDbParameter("hodnota_jina", OleDbType.VarChar)).Value = Format(CDate(HodnotaJina), "yyyy-MM-dd")
                End If
              Else
                .Add(New OleDbParameter("hodnota_jina", OleDbType.VarChar)).Value = HodnotaJina
              End If
            End If
            ' Unlike in ZapisHodnotuVykazu, the kind is always written here, and it defaults to
            ' JinyText.
            .Add(New OleDbParameter("typ_hodnoty", OleDbType.SmallInt)).Value = CType(TypHodnotyJine, Short)

          End With

          Try
            ' A failed insert is rethrown with the report type, IČO, part, row and text value, and
            ' the original exception is kept as InnerException.
            cm.ExecuteNonQuery()
          Catch ex As Exception
            Throw New Exception("Při načítání výkazu " & Me.InterniCisloTypu.ToString & " pro IČO " & Me.Ico & _
                                " při pokusu o uložení ukazatele s jinou hodnotou '" & HodnotaJina & _
                                "' do části výkazu: " & CastVykazu.ToString & ", řádek " & Radek.ToString & vbCrLf & _
                                "nastala chyba:" & vbCrLf & ex.Message, ex)
          End Try
        End Using
        cn.Close()
      End Using
    End If
  End Sub

  ''' <summary>
  ''' Zapíše texty příloh do databáze
  ''' </summary>
  ''' <param name="CastVykazu">Část výkazu, do které jsou příslušné údaje uloženy</param>
  ''' <param name="Poradi">Pořadí textu v rámci části výkazu</param>
  ''' <param name="HodnotaTis">Hodnota v tisících Kč</param>
  ''' <param name="HodnotaKc">Hodnota v <![CDATA[Kč]]> </param>
  ''' <param name="Oznaceni">Označení ukazatele v příloze</param>
  ''' <param name="Text">Text přílohy</param>
  Public Sub ZapisTextyPrilohy(ByVal CastVykazu As Int16, ByVal Poradi As Int16, _
                               ByVal HodnotaTis As Decimal, ByVal HodnotaKc As Decimal, _
                               ByVal Oznaceni As String, ByVal Text As String)
    Dim seznamTextu = New List(Of PrilohaVykazu)
    ' A plain INSERT with no preceding DELETE. Calling twice with the same part and order
    ' therefore adds a second row, unless a table key refuses it.
    Dim dotaz As String = "INSERT INTO uc_vykaz_priloha (id_vykaz,cast_vykazu,poradi_textu,hodnota_tis,hodnota_kc,oznaceni_ukazatele,text_prilohy) VALUES (?,?,?,?, ?,?,?)"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        With cm.Parameters
          .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
          .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
          .Add(New OleDbParameter("poradi_textu", OleDbType.SmallInt)).Value = Poradi
          .Add(New OleDbParameter("hodnota_tis", OleDbType.Decimal)).Value = HodnotaTis
          .Add(New OleDbParameter("hodnota_kc", OleDbType.Decimal)).Value = HodnotaKc
          .Add(New OleDbParameter("oznaceni_ukazatele", OleDbType.VarChar)).Value = Oznaceni
          .Add(New OleDbParameter("text_prilohy", OleDbType.LongVarChar)).Value = Text
        End With
        cm.ExecuteNonQuery()
      End Using
      cn.Close()
    End Using

  End Sub
#End Region

#Region "Výběr dat"
  ''' <summary>
  ''' Poskytne textovou hodnotu ulozenou pro vykaz
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Radek">Číslo řádku výkazu</param>
  ''' <param name="Sloupec">Číslo sloupce výkazu</param>
  ''' <returns>Uložena hodnota, která se nachazi v prvku databáze</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejHodnotuVykazu(ByVal CastVykazu As Short, ByVal Radek As Integer, ByVal Sloupec As Short, _
                                  Optional ByVal RDoplnek As Integer = 0, _
                                  Optional ByVal Partner1 As String = "", Optional ByVal Partner2 As String = "", Optional ByVal Doplnek2 As String = "") As Decimal
    Dim hodnota As Decimal = 0                                     ' Zde se bude nabírat načtená hodnota
    Dim dotaz As String                                            ' Dotaz
    ' The column read follows Nastaveni.Globalni.CenyDoVykazuvKc for the report's year: hodnota_kc
    ' when it returns True, hodnota_tis otherwise. A value written with the other
    ' EHodnotaUkazatele unit reads back as 0 here.
    dotaz = "SELECT hodnota_" & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(Rok), "kc", "tis").ToString
    dotaz &= " FROM uc_vykaz_ukazatele"
    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? AND radek=? AND sloupec=? AND radek_doplnek=? "
    'zrusil jsem rozliseni vychozi hodnoty radek_doplnek=0

    If Not (Partner1 = "" Or Partner1 = "000") Then
      dotaz &= " AND partner1=?"
    End If
    If Not (Partner2 = "" Or Partner2 = "000") Then
      dotaz &= " AND partner2=?"
    End If

    ' ukazatel v poli 2 bez požadovaného textu je specificky o ostatnich odlis z duvodu 
    ' izolace stejnojmennych ukazatelu 
    dotaz &= " AND (RTRIM(radek_doplnek2)=?" & IIf(Doplnek2 = "", " OR radek_doplnek2 IS NULL", "").ToString & ")"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        With cm.Parameters
          .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
          .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
          .Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
          .Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec
          .Add(New OleDbParameter("radek_doplnek", OleDbType.Integer)).Value = RDoplnek
          If Not (Partner1 = "" Or Partner1 = "000") Then
            .Add(New OleDbParameter("partner1", OleDbType.VarChar)).Value = Partner1
          End If
          If Not (Partner2 = "" Or Partner2 = "000") Then
            .Add(New OleDbParameter("partner2", OleDbType.VarChar)).Value = Partner2
          End If
          .Add(New OleDbParameter("radek_doplnek2", OleDbType.VarChar)).Value = Doplnek2
          ' ExecuteScalar returns the first matching row's value, or Nothing when no row matches,
          ' and CDec turns Nothing into 0. Example of the 0.01D step: 5 becomes 5.01 and then
          ' 5.00, while 3.125 keeps its three places.
          hodnota = CDec(cm.ExecuteScalar()) + 0.01D - 0.01D
        End With
      End Using
      cn.Close()
    End Using
    Return hodnota                                                 ' vrácení hodnoty
  End Function

  ''' <summary>
  ''' Returns a cell as text: the numeric column for Finance rows, hodnota_jina otherwise, and an
  ''' empty string when no row matches. Partners default to one space, like in
  ''' ZapisJinouHodnotuVykazu, and unlike in DejHodnotuVykazu they are always part of the WHERE
  ''' clause.
  ''' </summary>
  Public Function DejJinouHodnotuVykazu(ByVal CastVykazu As Short, ByVal Radek As Integer, ByVal Sloupec As Short, _
                                  Optional ByVal RDoplnek As Integer = 0, _
                                  Optional ByVal Partner1 As String = " ", Optional ByVal Partner2 As String = " ") As String

    Dim hodnota As String = ""               ' Zde se bude nabírat načtená hodnota
    Dim dotaz As String                                            ' Dotaz

    ' Column 1 is hodnota_kc or hodnota_tis, chosen by the same yearly switch as in
    ' DejHodnotuVykazu; typ_hodnoty is read by name below.
    dotaz = "SELECT hodnota_jina, hodnota_" & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(Rok), "kc", "tis").ToString
    dotaz &= ", typ_hodnoty FROM uc_vykaz_ukazatele"
    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? AND radek=? AND sloupec=? AND radek_doplnek=? "
    'zrusil jsem rozliseni vychozi hodnoty radek_doplnek=0
    dotaz &= " AND partner1=? AND partner2=?"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        With cm.Parameters
          .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
          .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
          .Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
          .Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec
          .Add(New OleDbParameter("radek_doplnek", OleDbType.Integer)).Value = RDoplnek
          .Add(New OleDbParameter("partner1", OleDbType.VarChar)).Value = Partner1
          .Add(New OleDbParameter("partner2", OleDbType.VarChar)).Value = Partner2
        End With
        Using dr As OleDbDataReader = cm.ExecuteReader
          With dr
            ' If several rows match, for example rows that differ only in radek_doplnek2, which is
            ' not filtered here, the last row read wins.
            Do While .Read
              If CType(.Item("typ_hodnoty"), Short) = ETypJineHodnoty.Finance Then
                hodnota = .Item(1).ToString
              Else
                hodnota = .Item(0).ToString
              End If
            Loop
          End With
        End Using
        If hodnota Is Nothing Then hodnota = ""
      End Using
      cn.Close()
    End Using

    Return hodnota

  End Function

  ''' <summary>
  ''' Poskytne textovou hodnotu ulozenou pro vykaz a to bez rozliseni doplnku (sumy vsech hodnot uloyenych pro rady a sloupce)
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Radek">Číslo řádku výkazu</param>
  ''' <param name="Sloupec">Číslo sloupce výkazu</param>
  ''' <returns>Uložena hodnota, která se nachazi v prvku databáze</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejHodnotuVykazuBezDoplnku(ByVal CastVykazu As Short, ByVal Radek As Integer, ByVal Sloupec As Short) As Decimal
    Dim hodnota As Decimal = 0                                     ' Zde se bude nabírat načtená hodnota
    Dim dotaz As String                                            ' Dotaz
    ' Partners are not filtered either, so amounts for different partners of the same row and
    ' column add up.
    dotaz = "SELECT SUM(hodnota_" & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(Rok), "kc", "tis").ToString & ")"
    dotaz &= " FROM uc_vykaz_ukazatele"
    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? AND radek=? AND sloupec=? "
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        With cm.Parameters
          .Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
          .Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
          .Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
          .Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec
          ' This uses the same 0.01D step as DejHodnotuVykazu: the value is unchanged and has at
          ' least two decimal places. The query sums all supplements of the cell. No row gives 0.
          Dim soucet As Object = cm.ExecuteScalar()
          ' SUM over no rows yields DBNull. It is replaced by Nothing because CDec accepts Nothing
          ' as 0 but cannot convert DBNull.
          If soucet Is DBNull.Value Then soucet = Nothing
          hodnota = CDec(soucet) + 0.01D - 0.01D
        End With
      End Using
      cn.Close()
    End Using
    Return hodnota                                                 ' vrácení hodnoty
  End Function

  ''' <summary>
  ''' Poskytne kolekci doplňků řádků pro daný výkaz
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Radek">Číslo řádku výkazu</param>
  ''' <returns>Seznam čísel řádků s doplňky</returns>  
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejSeznamDoplnku(ByVal CastVykazu As Int16, ByVal Radek As Integer) As List(Of Integer)
    Dim seznam_doplnku As List(Of Integer) = New List(Of Integer)

    Dim dotaz As String
    ' DISTINCT across all columns and partners of the row returns each supplement number once, in
    ' ascending order. A row with no stored cells gives an empty list.
    dotaz = "SELECT distinct radek_doplnek FROM uc_vykaz_ukazatele"
    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? AND radek=? ORDER BY radek_doplnek"
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        cm.Parameters.Add(New OleDbParameter("radek", OleDbType.Integer)).Value = Radek
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            seznam_doplnku.Add(dr.Item(0))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return seznam_doplnku

  End Function

  ''' <summary>
  ''' Poskytne kolekci řádků pro danou část výkazu, mohou se tam omezeni na minimální a maximální rádek a odstrani se z ní ty, co nejsou nutne
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="KromeRadku">Rádky, ktere se maji vypustit</param>
  ''' <param name="MinRadek">Minimalní rádek</param>
  ''' <param name="MaxRadek">Maximalní rádek</param>
  ''' <returns>Seznam čísel řádků</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejRadkyProCast(ByVal CastVykazu As Short _
                                 , Optional ByVal KromeRadku As String = _
                                 "", Optional ByVal MinRadek As Short = 0 _
                                 , Optional ByVal MaxRadek As Short = 0) As List(Of Integer)
    Dim seznamRadky As List(Of Integer) = New List(Of Integer)
    Dim dotaz As String

    dotaz = "SELECT DISTINCT radek FROM uc_vykaz_ukazatele"

    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? "
    If KromeRadku <> "" Then
      Dim vylouceneRadky As New List(Of String)
      ' Each comma-separated entry passes through Val and CLng before it goes into the SQL text,
      ' so only whole numbers reach the NOT IN list. Example: "5, 7,x" becomes NOT IN (5,7,0).
      For Each polozka As String In KromeRadku.Split(","c)
        vylouceneRadky.Add(CLng(Val(polozka)).ToString)
      Next
      dotaz &= " AND radek NOT IN (" & String.Join(",", vylouceneRadky) & ")"
    End If
    ' Both bounds are exclusive, and 0 switches a bound off. Example: MinRadek 10 and MaxRadek 20
    ' return rows 11 to 19.
    If MinRadek > 0 Then
      dotaz &= " AND radek >" & CStr(MinRadek)
    End If
    If MaxRadek > 0 Then
      dotaz &= " AND radek <" & CStr(MaxRadek)
    End If
    dotaz &= "  ORDER BY radek"


    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            seznamRadky.Add(dr.Item(0))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return seznamRadky
  End Function

  ''' <summary>
  ''' Poskytne kolekci rádků pro danou část výkazu a sloupec.
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Sloupec">sloupec</param>
  ''' <returns>Seznam čísel řádků</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejRadkyProCastASloupec(ByVal CastVykazu As Short, ByVal Sloupec As Short) As List(Of Integer)
    Dim seznamRadky As List(Of Integer) = New List(Of Integer)

    Dim dotaz As String
    dotaz = "SELECT DISTINCT radek FROM uc_vykaz_ukazatele"
    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? AND sloupec=?"
    dotaz &= "  ORDER BY radek"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        cm.Parameters.Add(New OleDbParameter("sloupec", OleDbType.SmallInt)).Value = Sloupec
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            seznamRadky.Add(dr.Item(0))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return seznamRadky
  End Function
  ''' <summary>
  ''' Poskytne kolekci duplexu řádků a partnerů pro danou část výkazu a sloupec.
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="typPap">Pořadí části výkazu</param>
  ''' <param name="TypZmeny">Pořadí části výkazu</param>
  ''' <param name="Sloupec">sloupec</param>
  ''' <returns>Seznam čísel řádků</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejRadkyAPartneryProCast(ByVal CastVykazu As Short, ByVal typPap As TvurceVykazu.EVykazPap, _
                                           Optional ByVal TypZmeny As Integer = 0, Optional ByVal Sloupec As Short = 0, _
                                           Optional ByVal Doplnek As Boolean = False) As List(Of RadekPartner)
    Dim seznamRadkuPartner As List(Of RadekPartner) = New List(Of RadekPartner)

    Dim dotaz As String
    ' DISTINCT over row, partners and both supplements gives one entry per combination, however
    ' many columns hold values for it.
    dotaz = "SELECT DISTINCT radek, partner1, partner2, radek_doplnek, radek_doplnek2 FROM uc_vykaz_ukazatele"

    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? "
    ' Sloupec 0 keeps every column. A positive column number is written into the SQL as a literal
    ' and adds no parameter.
    If Sloupec > 0 Then
      dotaz &= " AND sloupec=" & Sloupec.ToString
    End If
    dotaz &= " ORDER BY radek, radek_doplnek"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter(" id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            ' Doplnek only changes whether radek_doplnek is converted to Integer or to Short
            ' before it is handed to the RadekPartner constructor.
            If Doplnek Then
              seznamRadkuPartner.Add(New RadekPartner(dr.Item("radek"), dr.Item("partner1").ToString, dr.Item("partner2").ToString, CType(dr.Item("radek_doplnek"), Integer), dr.Item("radek_doplnek2").ToString))
            Else
              seznamRadkuPartner.Add(New RadekPartner(CInt(dr.Item("radek")), dr.Item("partner1").ToString, dr.Item("partner2").ToString, CType(dr.Item("radek_doplnek"), Short), dr.Item("radek_doplnek2").ToString))
            End If

          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return seznamRadkuPartner
  End Function
  ''' <summary>
  ''' Poskytne kolekci partneri pro danou část výkazu a sloupec.
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <returns>Seznam cisel partneri</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejPartneryProCast(ByVal CastVykazu As Short) As List(Of RadekPartner)
    Dim seznamRadkuPartner As List(Of RadekPartner) = New List(Of RadekPartner)

    Dim dotaz As String
    ' The constant 0 column becomes the second constructor argument as a Short, so every entry
    ' carries 0 there.
    dotaz = "Select DISTINCT radek, 0, partner1, partner2, radek_doplnek, radek_doplnek2 FROM uc_vykaz_ukazatele"

    dotaz &= " WHERE id_vykaz=? And cast_vykazu=? "
    dotaz &= "  ORDER BY radek, radek_doplnek"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            seznamRadkuPartner.Add(New RadekPartner(dr.Item("radek"), CType(dr.Item(1), Short), dr.Item("partner1").ToString, dr.Item("partner2").ToString, CType(dr.Item("radek_doplnek"), Short), dr.Item("radek_doplnek2").ToString))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return seznamRadkuPartner
  End Function
  ''' <summary>
  ''' Poskytne kolekci objektů RadekDoplnek, kde první číslo lze použít v SEZA pro uvedení čísla partnera a druhé jako radek_doplnek
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <returns>Seznam partnerů jako čísla řádků y objektu RadekPartner je v druhé položce pro jednoduchost pevná 0
  ''' </returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejSeznamRadekDoplnek(ByVal CastVykazu As Short) As List(Of RadekDoplnek)
    Dim seznamRadkuSDoplnkem As List(Of RadekDoplnek) = New List(Of RadekDoplnek)
    Dim dotaz As String
    ' Returns one entry per distinct pair of row and supplement, ordered by row and then
    ' supplement.
    dotaz = "Select DISTINCT radek, radek_doplnek FROM uc_vykaz_ukazatele"

    dotaz &= " WHERE id_vykaz=? And cast_vykazu=? "
    dotaz &= "  ORDER BY radek, radek_doplnek"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            seznamRadkuSDoplnkem.Add(New RadekDoplnek(dr.Item(0), dr.Item(1)))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return seznamRadkuSDoplnkem
  End Function
  ''' <summary>
  ''' Poskytne kolekci objektů RadekDoplnek, kde první číslo lze použít v SEZA pro uvedení čísla partnera a druhé jako radek_doplnek
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Radek">Číslo řádku</param>
  ''' <param name="Sloupec">Číslo sloupce </param>
  ''' <returns>Seznam partnerů jako čísla řádků y objektu RadekPartner je v druhé položce pro jednoduchost pevná 0
  ''' </returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejSeznamRadekDoplnekHodnota(ByVal CastVykazu As Short, Optional ByVal Radek As Integer = 0, Optional ByVal Sloupec As Short = 0) As List(Of RadekDoplnekHodnota)
    Dim seznamRadkuSDoplnkem As List(Of RadekDoplnekHodnota) = New List(Of RadekDoplnekHodnota)
    Dim dotaz As String
    ' There is no DISTINCT, so each stored cell gives one entry with its row, supplement and
    ' value, ordered by row, column and supplement. A Radek or Sloupec of 0 means no filter on
    ' that field.
    dotaz = "SELECT radek, radek_doplnek, hodnota_" & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(Rok), "kc", "tis").ToString & " FROM uc_vykaz_ukazatele"
    dotaz &= " WHERE id_vykaz=? AND cast_vykazu=? "
    If Radek > 0 Then
      dotaz &= " AND radek=" & Radek.ToString
    End If
    If Sloupec > 0 Then
      dotaz &= " AND sloupec=" & Sloupec.ToString
    End If
    dotaz &= " ORDER BY radek, sloupec, radek_doplnek"
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            seznamRadkuSDoplnkem.Add(New RadekDoplnekHodnota(dr.Item(0), dr.Item(1), dr.Item(2)))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return seznamRadkuSDoplnkem
  End Function
  ''' <summary>
  ''' Vrátí hodnotu doplňku 2 pro danou část výkazu. Předpokládá se, 
  ''' že část výkazu může mít pouze jeden doplňek 2. V opačném případě se 
  ''' vrátí hodnota, jaká se nalezne
  ''' </summary>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <returns> Doplnek 2</returns>  
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejDoplnek2(ByVal CastVykazu As Short) As String
    Dim doplnek2 As String = ""

    Dim dotaz As String
    dotaz = "Select DISTINCT  radek_doplnek2 FROM uc_vykaz_ukazatele"

    dotaz &= " WHERE id_vykaz=? And cast_vykazu=? "
    dotaz &= "  ORDER BY radek, radek_doplnek"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          ' Each distinct supplement text overwrites the previous one, so with several texts the
          ' last one read is returned; with none, the result is an empty string.
          Do While dr.Read
            doplnek2 = dr.Item(0).ToString
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return doplnek2
  End Function

  Public Function DejNutsDleUzemnihoCelku(ByVal UzemniCelek As Integer) As String
    Dim dotaz As String
    Dim kod As String = ""
    dotaz = "Select nuts FROM uc_c_zko"
    dotaz &= " WHERE rok=? And zko=? "
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.Integer)).Value = Rok
        cm.Parameters.Add(New OleDbParameter("zko", OleDbType.Integer)).Value = UzemniCelek
        ' The code is looked up for the report's year and trimmed of surrounding spaces.
        kod = Trim(cm.ExecuteScalar().ToString)
      End Using
      cn.Close()
    End Using
    Return kod
  End Function

  Public Function DejUzemniCelekDleNuts(ByVal Nuts As String) As Integer
    Dim dotaz As String
    Dim result As Integer = 0
    dotaz = "Select zko FROM uc_c_zko"
    dotaz &= " WHERE rok=? And nuts=? "
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.Integer)).Value = Rok
        cm.Parameters.Add(New OleDbParameter("nuts", OleDbType.VarChar)).Value = Nuts
        ' When no row matches, ExecuteScalar returns Nothing, which converts to 0.
        result = CType(cm.ExecuteScalar(), Integer)
      End Using
      cn.Close()
    End Using
    Return result
  End Function

  ''' <summary>
  ''' Vrací seznam ukazatelů tvořících výkaz
  ''' </summary>
  ''' <returns>Seznam celých výkazových montiorů</returns>
  ''' <remarks>Výkaz musí být již načten. Lze dále využít v rozšířeních - nápočtu vedlejších i"dodatečných" výkazů</remarks>
  Public Function DejSeznamUkazateluVykazu() As List(Of UkazatelVykazu)
    Dim ukazatele As List(Of UkazatelVykazu) _
      = New List(Of UkazatelVykazu)
    Dim dotaz As String
    ' DISTINCT works over all ten selected columns, so identical stored rows collapse into one
    ' entry; typ_hodnoty is not read.
    dotaz = "Select DISTINCT cast_vykazu,radek, radek_doplnek, sloupec, hodnota_tis, hodnota_kc, partner1, partner2, hodnota_jina, radek_doplnek2"
    dotaz &= " FROM uc_vykaz_ukazatele WHERE id_vykaz=?"
    dotaz &= " ORDER BY cast_vykazu, radek, sloupec, radek_doplnek"
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            ukazatele.Add(New UkazatelVykazu(CType(dr.Item(0), Short), CType(dr.Item(1), Integer), CType(dr.Item(2), Integer), CType(dr.Item(3), Short), CType(dr.Item(4), Decimal), CType(dr.Item(5), Decimal), DbVal.ToStr(dr.Item(6)), DbVal.ToStr(dr.Item(7)), DbVal.ToStr(dr.Item(8)), DbVal.ToStr(dr.Item(9))))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return ukazatele
  End Function


  Public Function DejSeznamUkazateluVykazu(castVykazu() As Integer, _
                                           Optional ByVal Sloupec As Integer? = Nothing, _
                                           Optional ByVal TypHodnoty As Integer? = Nothing, _
                                           Optional ByVal sortOrder As String = "cast_vykazu, radek, sloupec, radek_doplnek") As List(Of UkazatelVykazu)
    Dim ukazatele As List(Of UkazatelVykazu) _
      = New List(Of UkazatelVykazu)
    Dim dotaz As String
    dotaz = "Select DISTINCT cast_vykazu, radek, radek_doplnek, sloupec, hodnota_tis, hodnota_kc, partner1, partner2, hodnota_jina, radek_doplnek2"
    dotaz &= " FROM uc_vykaz_ukazatele WHERE id_vykaz=? And cast_vykazu In("
    ' One '?' is added per requested part, and then the trailing comma is cut. Example: parts
    ' {100, 200} give "cast_vykazu In(?,?)".
    For i = 0 To castVykazu.Length - 1
      dotaz &= "?,"
    Next
    dotaz = Left(dotaz, Len(dotaz) - 1)
    dotaz &= ")"
    If Sloupec.HasValue Then
      dotaz &= " And sloupec = ?"
    End If
    If TypHodnoty.HasValue Then
      dotaz &= " And typ_hodnoty = ?"
    End If
    ' The sort text is pasted into the SQL, so it is accepted only if it holds word characters,
    ' whitespace, commas and dots. Anything else, such as a parenthesis or semicolon, falls back
    ' to the default order. Example: "radek desc, sloupec" passes.
    If sortOrder IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(sortOrder, "^[\w\s,.]*$") Then
      sortOrder = "cast_vykazu, radek, sloupec, radek_doplnek"
    End If
    dotaz &= " ORDER BY " & sortOrder
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        ' Parameters follow the text: the report ID, then each part in array order, then column
        ' and value kind only when they were given.
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        For i = 0 To castVykazu.Length - 1
          cm.Parameters.Add(New OleDbParameter("cast_vykazu_" & i, OleDbType.Integer)).Value = castVykazu(i)
        Next
        If Sloupec.HasValue Then
          cm.Parameters.Add(New OleDbParameter("sloupec", OleDbType.Integer)).Value = Sloupec
        End If
        If TypHodnoty.HasValue Then
          cm.Parameters.Add(New OleDbParameter("typ_hodnoty", OleDbType.Integer)).Value = TypHodnoty
        End If
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            ukazatele.Add(New UkazatelVykazu(CType(dr.Item(0), Short), CType(dr.Item(1), Integer), CType(dr.Item(2), Integer), CType(dr.Item(3), Short), CType(dr.Item(4), Decimal), CType(dr.Item(5), Decimal), DbVal.ToStr(dr.Item(6)), DbVal.ToStr(dr.Item(7)), DbVal.ToStr(dr.Item(8)), DbVal.ToStr(dr.Item(9))))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return ukazatele
  End Function
  ''' <summary>
  ''' Vrací seznam ukazatelů tvořících výkaz zadané části
  ''' </summary>
  ''' <returns>Seznam celých výkazových montiorů</returns>
  ''' <remarks>Výkaz musí být již načten. Lze dále využít v rozšířeních - nápočtu vedlejších i"dodatečných" výkazů</remarks>
  Public Function DejSeznamUkazateluVykazuProCast(ByVal castVykazu As Short) As List(Of UkazatelVykazu)
    Dim ukazatele As List(Of UkazatelVykazu) _
      = New List(Of UkazatelVykazu)
    Dim dotaz As String
    dotaz = "Select DISTINCT cast_vykazu, radek, radek_doplnek, sloupec, hodnota_tis, hodnota_kc, partner1, partner2, hodnota_jina, radek_doplnek2"
    ' Uses the same columns and order as DejSeznamUkazateluVykazu, limited to one part.
    dotaz &= " FROM uc_vykaz_ukazatele WHERE id_vykaz=? And cast_vykazu=?"
    dotaz &= " ORDER BY cast_vykazu, radek, sloupec, radek_doplnek"
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = castVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            ukazatele.Add(New UkazatelVykazu(CType(dr.Item(0), Short), CType(dr.Item(1), Integer), CType(dr.Item(2), Integer), CType(dr.Item(3), Short), CType(dr.Item(4), Decimal), CType(dr.Item(5), Decimal), DbVal.ToStr(dr.Item(6)), DbVal.ToStr(dr.Item(7)), DbVal.ToStr(dr.Item(8)), DbVal.ToStr(dr.Item(9))))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return ukazatele
  End Function
  ''' <summary>
  ''' Provede dotaz dle Režimu načítání a poskytne kolekci příslušných položek=řádků
  ''' </summary>
  ''' <param name="TypRadku">Oznaceni typu rádku</param>
  ''' <param name="TypOrganizace">Typ organizace</param>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <returns> Seznam příslušných řádků</returns>  
  Public Function DejSeznamRadkuSTextem(ByVal TypRadku As ETypRadkuVykazu, _
                                        ByVal TypOrganizace As UcetniJednotka.ETypOrg, _
                                        Optional ByVal CastVykazu As Integer = 0) As List(Of RadekSOznacenim)
    Dim ukazatele As List(Of RadekSOznacenim) _
      = New List(Of RadekSOznacenim)
    Dim dotaz As String

    ' Lists catalogue rows that are valid for the report's year and type and have a permissibility
    ' record; the report period is not checked here. Both helper calls append literal conditions
    ' without '?', so only the two parameters below are bound.
    dotaz = "Select DISTINCT cr.radek, cr.radek_text" _
     & " FROM uc_vykaz_platnost pl" _
     & " JOIN uc_vykaz_cis_radku cr On (cr.id_vykaz_radky=pl.id_vykaz_radky)" _
     & " JOIN uc_vykaz_prip_radky pr On (pr.id_vykaz_radky = cr.id_vykaz_radky And pr.cast_vykazu=cr.cast_vykazu " _
     & " And pr.radek=cr.radek)" _
     & " WHERE pl.rok = ? And pl.interni_cislo_typu_vyk = ?"

    Dotaz_DoplnitPodminku_CastVykazu(dotaz, TypRadku, CastVykazu, "cr")
    Dotaz_DoplnitPodminku_PripRadkyDleTypuOrg(dotaz, TypOrganizace, "pr")

    dotaz &= " ORDER BY cr.radek"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
        cm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = InterniCisloTypu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            ukazatele.Add(New RadekSOznacenim(CType(dr.Item(0), Int32), DbVal.ToStr(dr.Item(1))))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return ukazatele
  End Function

  ''' <summary>
  ''' Appends a row range or a part condition for tblAlias to the query passed by reference.
  ''' ROZ_Aktiva takes rows below 1090 and ROZ_Pasiva rows from 1090. VYS_Naklady takes rows below
  ''' 600, VYS_Vynosy rows 600 to 1179, and VYS_Hospodareni rows from 1180. Example: row 1090 counts
  ''' as Pasiva and row 1180 as Hospodareni.
  ''' </summary>
  Private Shared Sub Dotaz_DoplnitPodminku_CastVykazu(ByRef Dotaz As String, ByVal TypRadku As ETypRadkuVykazu, _
  ByVal CastVykazu As Integer, ByVal tblAlias As String)

    Select Case TypRadku
      Case ETypRadkuVykazu.ROZ_Aktiva : Dotaz &= " AND " & tblAlias & ".radek < " & (1090).ToString
      Case ETypRadkuVykazu.ROZ_Pasiva : Dotaz &= " AND " & tblAlias & ".radek >= " & (1090).ToString
      Case ETypRadkuVykazu.VYS_Naklady : Dotaz &= " AND " & tblAlias & ".radek < " & (600).ToString
      Case ETypRadkuVykazu.VYS_Vynosy : Dotaz &= " AND " & tblAlias & ".radek >= " & (600).ToString _
             & " And " & tblAlias & ".radek < " & (1180).ToString
      Case ETypRadkuVykazu.VYS_Hospodareni : Dotaz &= " AND " & tblAlias & ".radek >= " & (1180).ToString
      Case ETypRadkuVykazu.PRI_CastXY : Dotaz &= " AND " & tblAlias & ".cast_vykazu = " & CastVykazu.ToString
    End Select
  End Sub

  ''' <summary>
  ''' Keeps only permissible rows flagged 1 in the column for the organization type. Any other type
  ''' adds no condition, so all permissible rows pass.
  ''' </summary>
  Private Shared Sub Dotaz_DoplnitPodminku_PripRadkyDleTypuOrg(ByRef Dotaz As String, _
                                                               ByVal TypOrganizace As UcetniJednotka.ETypOrg, _
                                                               ByVal tblAlias As String)
    Select Case TypOrganizace
      Case UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu : Dotaz &= " AND " & tblAlias & ".typ_oss = 1"
      Case UcetniJednotka.ETypOrg.PrispevkoveCentralni : Dotaz &= " AND " & tblAlias & ".typ_pc = 1"
      Case UcetniJednotka.ETypOrg.PrispevkoveMistni : Dotaz &= " AND " & tblAlias & ".typ_pm = 1"
      Case UcetniJednotka.ETypOrg.UzemniSamospravnyCelek : Dotaz &= " AND " & tblAlias & ".typ_usc = 1"
    End Select
  End Sub

  ''' <summary>
  ''' Pokud je PKP/6, patříme do typu organizace dle vyhlášky
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Private Function DejTypOrganizaceProPripustnost() As UcetniJednotka.ETypOrg
    ' Builds the unit from the numeric IČO and asks for its type in the report year.
    Dim uj = New UcetniJednotka(CDec(Val(Me.Ico)))
    Dim result As UcetniJednotka.ETypOrg = uj.DejTypOrganizace(Me.Rok)

    If result = UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu _
       OrElse result = UcetniJednotka.ETypOrg.PrispevkoveCentralni _
       OrElse result = UcetniJednotka.ETypOrg.PrispevkoveMistni _
       OrElse result = UcetniJednotka.ETypOrg.UzemniSamospravnyCelek Then
      ' For the listed PKP and PAPR kinds, a unit of one of the four public types is filtered as
      ' OrganizacniSlozkaStatu when OrganizaceSestavujePKP6 holds for the year. Otherwise the
      ' inner check maps HospodarskaOrganizace to PrispevkoveMistni and any other type to
      ' PrispevkoveCentralni. Other report kinds and unit types keep the type returned above.
      Select Case Me.InterniCisloTypu
        Case TypVykazu.EOznaceniTypu.PKP, TypVykazu.EOznaceniTypu.PAPRMF9_PU, TypVykazu.EOznaceniTypu.PAPRMF9_TU, _
          TypVykazu.EOznaceniTypu.PAPRMF9_JU, TypVykazu.EOznaceniTypu.PAPRMF9, TypVykazu.EOznaceniTypu.PAPRMF17, _
          TypVykazu.EOznaceniTypu.PAPr17
        If uj.OrganizaceSestavujePKP6(Me.Rok) Then
          result = UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu
        Else
          If result = UcetniJednotka.ETypOrg.HospodarskaOrganizace Then
            result = UcetniJednotka.ETypOrg.PrispevkoveMistni
          Else
            result = UcetniJednotka.ETypOrg.PrispevkoveCentralni
          End If
        End If
      End Select
    End If
    Return result
  End Function

  ''' <summary>
  ''' Vrací seznam ukazatelů výkazu doplněný o text řádku
  ''' </summary>
  ''' <param name="TypRadku">Oznaceni typu rádku</param>
  ''' <param name="CastVykazu">Pořadí části výkazu</param>
  ''' <param name="Sloupec">Číslo sloupce, nepovinné</param>
  ''' <param name="TypHodnoty">Typ hodnoty, nepovinný</param>
  ''' <returns>Seznam ukazatelů s označením řádku</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejSeznamUkazateluVykazuSOznacenimRadku(Optional ByVal TypRadku As ETypRadkuVykazu = ETypRadkuVykazu.PRI_CastXY, _
                                                          Optional ByVal CastVykazu As Integer = 0, _
                                                          Optional ByVal Sloupec As Integer? = Nothing, _
                                                          Optional ByVal TypHodnoty As Integer? = Nothing) As List(Of UkazatelVykazuSOznacenimRadku)
    Dim ukazatele As List(Of UkazatelVykazuSOznacenimRadku) _
      = New List(Of UkazatelVykazuSOznacenimRadku)
    Dim existujePripustnost As Boolean = False
    ' First step: count permissibility rows for this year, a period range containing the report
    ' period, the report type and the requested part. The period is bound twice because each '?'
    ' takes its own parameter. With the default CastVykazu 0, it counts part 0.
    Dim dotaz As String = "Select COUNT(*) FROM uc_vykaz_platnost pl JOIN uc_vykaz_prip_radky pr On (pl.id_vykaz_radky = pr.id_vykaz_radky)" _
     & " WHERE pl.rok = ? And pl.obdobi_od <= ? And ? <= pl.obdobi_do And pl.interni_cislo_typu_vyk = ? And pr.cast_vykazu = ?"
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
        cm.Parameters.Add(New OleDbParameter("obdobi1", OleDbType.Integer)).Value = Obdobi
        cm.Parameters.Add(New OleDbParameter("obdobi2", OleDbType.Integer)).Value = Obdobi
        cm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = InterniCisloTypu
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.Integer)).Value = CastVykazu
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            existujePripustnost = CInt(dr.Item(0)) > 0
          Loop
        End Using
      End Using
      cn.Close()
    End Using

    ' Cells are joined to their header and to the validity records covering the year, period and
    ' type. The LEFT JOIN to the row catalogue keeps cells whose row has no catalogue entry and
    ' gives them a NULL radek_text.
    dotaz = "Select u.cast_vykazu, u.radek, u.radek_doplnek, u.sloupec, hodnota_tis, hodnota_kc, partner1, partner2, hodnota_jina, radek_doplnek2, radek_text" _
     & " FROM uc_vykaz_ukazatele u JOIN uc_vykaz_hlavicka h On (u.id_vykaz = h.id_vykaz)" _
     & " JOIN uc_vykaz_platnost pl On (pl.rok = h.rok And pl.obdobi_od <= h.obdobi And h.obdobi <= pl.obdobi_do And pl.interni_cislo_typu_vyk = h.interni_cislo_typu_vyk)" _
     & "LEFT JOIN uc_vykaz_cis_radku cr On (cr.id_vykaz_radky = pl.id_vykaz_radky And cr.cast_vykazu=u.cast_vykazu And cr.radek=u.radek) "
    If existujePripustnost Then
      ' Only when permissibility exists, cells are inner-joined on the full key, including
      ' supplement and column, so a cell without a permitted combination disappears. This join
      ' also compares with cr.id_vykaz_radky, so cells without a catalogue row drop out in this
      ' case.
      dotaz &= " JOIN uc_vykaz_prip_radky pr On (pr.id_vykaz_radky = cr.id_vykaz_radky And pr.cast_vykazu = u.cast_vykazu And pr.radek = u.radek And pr.radek_doplnek = u.radek_doplnek And pr.sloupec = u.sloupec)"
    End If
    dotaz &= " WHERE u.id_vykaz = ? And pl.rok = ? And h.interni_cislo_typu_vyk = ? "
    If Sloupec.HasValue Then
      dotaz &= " And u.sloupec = ?"
    End If
    If TypHodnoty.HasValue Then
      dotaz &= " And u.typ_hodnoty = ?"
    End If
    ' The alias u makes the range apply to the cells. With the defaults PRI_CastXY and CastVykazu
    ' 0, the condition is u.cast_vykazu = 0.
    Dotaz_DoplnitPodminku_CastVykazu(dotaz, TypRadku, CastVykazu, "u")
    If existujePripustnost Then
      Dim typOrganizace As UcetniJednotka.ETypOrg = DejTypOrganizaceProPripustnost()
      Dotaz_DoplnitPodminku_PripRadkyDleTypuOrg(dotaz, typOrganizace, "pr")
    End If
    ' SEZK sorts partners before supplements. Other kinds sort by supplement first and also by
    ' radek_doplnek2.
    If InterniCisloTypu = TypVykazu.EOznaceniTypu.SEZK Then
      dotaz &= " ORDER BY cast_vykazu, radek, partner1, partner2, radek_doplnek, sloupec"
    Else
      dotaz &= " ORDER BY cast_vykazu, radek, radek_doplnek, partner1, partner2, radek_doplnek2, sloupec"
    End If

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        ' Parameters are bound in the order ID, year, type, then the optional column and value
        ' kind. The helper conditions were inlined as literals and need no parameters.
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
        cm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = InterniCisloTypu
        If Sloupec.HasValue Then
          cm.Parameters.Add(New OleDbParameter("sloupec", OleDbType.Integer)).Value = Sloupec
        End If
        If TypHodnoty.HasValue Then
          cm.Parameters.Add(New OleDbParameter("typ_hodnoty", OleDbType.Integer)).Value = TypHodnoty
        End If
        Using dr As OleDbDataReader = cm.ExecuteReader
          Do While dr.Read
            ukazatele.Add(New UkazatelVykazuSOznacenimRadku(CType(dr.Item(0), Short), CType(dr.Item(1), Integer), CType(dr.Item(2), Integer), CType(dr.Item(3), Short), CType(dr.Item(4), Decimal), CType(dr.Item(5), Decimal), DbVal.ToStr(dr.Item(6)), DbVal.ToStr(dr.Item(7)), DbVal.ToStr(dr.Item(8)), DbVal.ToStr(dr.Item(9)), DbVal.ToStr(dr.Item(10))))
          Loop
        End Using
      End Using
      cn.Close()
    End Using
    Return ukazatele
  End Function

  ''' <summary>
  ''' Zjistí číslo řádku výkazu podle textu řádku
  ''' </summary>
  ''' <param name="radekText">Text řádku</param>
  ''' <param name="CastVykazu">Pořadí části výkazu, nepovinné</param>
  ''' <returns>Číslo řádku</returns>
  ''' <remarks>Pokud řádek nelze zjistit, vyvolá výjimku</remarks>
  Friend Function DejCisloRadkuDleTextu(ByVal radekText As String, Optional ByVal CastVykazu As Integer = 0) As Integer
    Dim radek As Integer = 0
    Dim dotaz As String = "Select radek FROM uc_vykaz_platnost"
    dotaz &= " JOIN uc_vykaz_cis_radku On uc_vykaz_cis_radku.id_vykaz_radky=uc_vykaz_platnost.id_vykaz_radky"
    ' Matches the row text exactly for the report's type and year, optionally within one part; the
    ' validity period is not checked. ExecuteScalar takes the first row if several match.
    dotaz &= " WHERE interni_cislo_typu_vyk = ? And rok = ? And radek_text = ?"
    If CastVykazu <> 0 Then
      dotaz &= " And cast_vykazu= ?"
    End If
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.Integer)).Value = CInt(InterniCisloTypu)
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.Integer)).Value = CInt(Rok)
        cm.Parameters.Add(New OleDbParameter("radek_text", OleDbType.VarChar)).Value = radekText
        If CastVykazu <> 0 Then
          cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.Integer)).Value = CastVykazu
        End If
        radek = CInt(cm.ExecuteScalar())
      End Using
      cn.Close()
    End Using
    ' A missing row gives Nothing, which CInt turns into 0. That case and a stored row number 0
    ' both raise the exception naming the text, type and IČO.
    If radek = 0 Then
      Throw New Exception("Nepodařilo se zjistit číslo řádku pro položku '" & radekText & "' při načítání výkazu typu " & InterniCisloTypu.ToString & " pro IČO " & Ico)
    End If
    Return radek
  End Function

  ''' <summary>
  ''' Zjistí číslo části výkazu podle textu řádku v rozmezí částí
  ''' </summary>
  ''' <param name="TypOrganizace">Typ organizace</param>
  ''' <param name="radekText">Text řádku</param>
  ''' <param name="CastVykazuOd">Nejnižší část výkazu</param>
  ''' <param name="CastVykazuDo">Nejvyšší část výkazu</param>
  ''' <param name="Hodnota">Hodnota ukazatele</param>
  ''' <returns>Číslo části výkazu</returns>
  ''' <remarks>Pokud část nelze zjistit a hodnota je nenulová, vyvolá výjimku</remarks>
  Friend Function DejCisloCastiDleTextu(ByVal TypOrganizace As UcetniJednotka.ETypOrg, ByVal radekText As String, _
                                        ByVal CastVykazuOd As Integer, ByVal CastVykazuDo As Integer, ByVal Hodnota As Decimal) As Integer
    Dim cast As Integer = 0
    Dim dotaz As String = "SELECT cr.cast_vykazu FROM uc_vykaz_platnost pl"
    dotaz &= " JOIN uc_vykaz_cis_radku cr ON cr.id_vykaz_radky=pl.id_vykaz_radky"
    dotaz &= " JOIN uc_vykaz_prip_radky pr ON (pr.id_vykaz_radky = cr.id_vykaz_radky AND pr.cast_vykazu=cr.cast_vykazu AND pr.radek=cr.radek)"
    dotaz &= " WHERE interni_cislo_typu_vyk = ? AND rok = ? AND radek_text = ?"
    ' The part range includes both ends. The organization filter is the same switch as in
    ' Dotaz_DoplnitPodminku_PripRadkyDleTypuOrg, written inline here with the pr alias.
    dotaz &= " AND cr.cast_vykazu >= ? AND cr.cast_vykazu <= ?"
    Select Case TypOrganizace
      Case UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu : dotaz &= " AND pr.typ_oss = 1"
      Case UcetniJednotka.ETypOrg.PrispevkoveCentralni : dotaz &= " AND pr.typ_pc = 1"
      Case UcetniJednotka.ETypOrg.PrispevkoveMistni : dotaz &= " AND pr.typ_pm = 1"
      Case UcetniJednotka.ETypOrg.UzemniSamospravnyCelek : dotaz &= " AND pr.typ_usc = 1"
    End Select
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.Integer)).Value = CInt(InterniCisloTypu)
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.Integer)).Value = CInt(Rok)
        cm.Parameters.Add(New OleDbParameter("radek_text", OleDbType.VarChar)).Value = radekText
        cm.Parameters.Add(New OleDbParameter("cast_vykazu_od", OleDbType.Integer)).Value = CastVykazuOd
        cm.Parameters.Add(New OleDbParameter("cast_vykazu_do", OleDbType.Integer)).Value = CastVykazuDo
        cast = CInt(cm.ExecuteScalar())
      End Using
      cn.Close()
    End Using
    ' A part that cannot be found is an error only for a non-zero amount; with Hodnota 0, the
    ' method returns 0.
    If cast = 0 AndAlso Hodnota <> 0 Then
      Throw New Exception("Nepodařilo se zjistit číslo části výkazu pro položku '" & radekText & "' při načítání výkazu typu " & InterniCisloTypu.ToString & " pro IČO " & Ico)
    End If
    Return cast
  End Function

  ''' <summary>
  ''' Zjistí číslo řádku podle textu řádku pro zadaný typ výkazu
  ''' </summary>
  ''' <param name="TypOrganizace">Typ organizace</param>
  ''' <param name="interniCisloTypuVykazu">Interní číslo typu výkazu</param>
  ''' <param name="radekText">Text řádku</param>
  ''' <param name="CastVykazu">Pořadí části výkazu, nepovinné</param>
  ''' <returns>Číslo řádku, 0 pokud nebyl nalezen</returns>
  Friend Function DejCisloRadkuDleTextuAInternihoCislaTypu(ByVal TypOrganizace As UcetniJednotka.ETypOrg, _
                                                           ByVal interniCisloTypuVykazu As TypVykazu.EOznaceniTypu, _
                                                           ByVal radekText As String, _
                                                           Optional ByVal CastVykazu As Integer = 0) As Integer
    Dim radek As Integer = 0
    ' Unlike DejCisloRadkuDleTextu, the report type comes from the argument and rows must be
    ' permissible for the organization type. When nothing matches, the method returns 0 instead of
    ' throwing.
    Dim dotaz As String = "SELECT DISTINCT cr.radek"
    dotaz &= " FROM uc_vykaz_platnost pl"
    dotaz &= " JOIN uc_vykaz_cis_radku cr ON (cr.id_vykaz_radky=pl.id_vykaz_radky)"
    dotaz &= " JOIN uc_vykaz_prip_radky pr ON (pr.id_vykaz_radky = cr.id_vykaz_radky AND pr.cast_vykazu=cr.cast_vykazu  AND pr.radek=cr.radek)"
    dotaz &= " WHERE pl.rok = ? And pl.interni_cislo_typu_vyk = ? AND cr.radek_text = ?"
    If CastVykazu <> 0 Then
      dotaz &= " AND cr.cast_vykazu = ?"
    End If
    Select Case TypOrganizace
      Case UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu : dotaz &= " AND pr.typ_oss = 1"
      Case UcetniJednotka.ETypOrg.PrispevkoveCentralni : dotaz &= " AND pr.typ_pc = 1"
      Case UcetniJednotka.ETypOrg.PrispevkoveMistni : dotaz &= " AND pr.typ_pm = 1"
      Case UcetniJednotka.ETypOrg.UzemniSamospravnyCelek : dotaz &= " AND pr.typ_usc = 1"
    End Select
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("rok", OleDbType.Integer)).Value = CInt(Rok)
        cm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.Integer)).Value = CInt(interniCisloTypuVykazu)
        cm.Parameters.Add(New OleDbParameter("radek_text", OleDbType.VarChar)).Value = radekText
        If CastVykazu <> 0 Then
          cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.Integer)).Value = CastVykazu
        End If
        radek = CInt(cm.ExecuteScalar())
      End Using
      cn.Close()
    End Using
    Return radek
  End Function

  ''' <summary>
  ''' Při nulování akcí u starších akcí je nutné provést korekci jejich okamžiku v databázi
  ''' ve finále však před akcí výkazu, kterou následuje.Odečte se 1 sek., aby byl okamžik
  ''' větší menší.akce středně staré se posune o sek.
  ''' </summary>
  ''' <param name="TypAkce"></param>
  ''' <param name="CasAkce"></param>
  ''' <param name="TypVykazu">Jde o certifikaci PKP. Tam kvůli možnosti mít bokem jen CS se může bokem sejít více OK</param>
  Private Sub KorekceCasuPredchozichAkciVykazu(ByVal TypAkce As AkceVykazu.EAkceVykazu, ByVal TypVykazu As TypVykazu.EOznaceniTypu, ByVal CasAkce As Date)

    ' Only the three Csúis action types trigger the correction; any other type returns without
    ' touching the database.
    Select Case TypAkce
      Case AkceVykazu.EAkceVykazu.CsúisProbíháZpracování, AkceVykazu.EAkceVykazu.CsúisVrácenaChyba, AkceVykazu.EAkceVykazu.CsúisZpracovánoOK
        ' The target time is one second before the new action. Example: a Csúis action at 10:00:05
        ' moves a non-Csúis action stamped 10:00:07 to 10:00:04, so the Csúis action becomes the
        ' latest and DejPosledniAkciVykazu returns it.
        Dim cas As Date = DateAdd(DateInterval.Second, -1, CasAkce)
        Dim dotaz As String

        ' When the action table has no interni_cislo_typu_vyk column, the queries are built
        ' without that filter, so actions are then matched across report kinds.
        Dim podporaZruseniCS As Boolean = DatabaseChecker.ExistujeSloupecVTabulce("uc_vykaz_hlavicka_akce", "interni_cislo_typu_vyk")
        ' Selects the non-Csúis actions at or after the new time. The three excluded types are
        ' bound as parameters in the order of the NOT IN list.
        dotaz = "SELECT typ_akce FROM uc_vykaz_hlavicka_akce WHERE id_vykaz = ?" & IIf(podporaZruseniCS, " AND interni_cislo_typu_vyk = ?", "").ToString() & " AND typ_akce NOT IN (?, ?, ?) AND okamzik_akce >= ?"
        Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
          cn.Open()
          Using cm As New OleDbCommand(dotaz, cn)
            cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
            If podporaZruseniCS Then
              cm.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = TypVykazu
            End If
            cm.Parameters.Add(New OleDbParameter("typ_akce_CsuisProbihaZpracovani", OleDbType.SmallInt)).Value = AkceVykazu.EAkceVykazu.CsúisProbíháZpracování
            cm.Parameters.Add(New OleDbParameter("typ_akce_CsuisVracenaChyba", OleDbType.SmallInt)).Value = AkceVykazu.EAkceVykazu.CsúisVrácenaChyba
            cm.Parameters.Add(New OleDbParameter("typ_akce_CsuisZpracovanoOK", OleDbType.SmallInt)).Value = AkceVykazu.EAkceVykazu.CsúisZpracovánoOK
            cm.Parameters.Add(New OleDbParameter("okamzik_akce", OleDbType.Date)).Value = CasAkce
            Using dr As OleDbDataReader = cm.ExecuteReader()
              Do While dr.Read
                Dim typPredchoziAkce As Integer = CType(dr.Item("typ_akce"), Integer)

                ' The UPDATE sets every row of that action type for the report (and for the kind,
                ' when the column exists), not only the row just read.
                dotaz = "UPDATE uc_vykaz_hlavicka_akce SET okamzik_akce = ? WHERE id_vykaz = ? AND typ_akce = ?" & IIf(podporaZruseniCS, " AND interni_cislo_typu_vyk = ?", "").ToString()
                Using cm2 As New OleDbCommand(dotaz, cn)
                  cm2.Parameters.Add(New OleDbParameter("okamzik_akce", OleDbType.Date)).Value = cas
                  cm2.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
                  cm2.Parameters.Add(New OleDbParameter("typ_akce", OleDbType.SmallInt)).Value = typPredchoziAkce
                  If podporaZruseniCS Then
                    cm2.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = TypVykazu
                  End If
                  cm2.ExecuteNonQuery()
                End Using
              Loop
            End Using
          End Using
          cn.Close()
        End Using

    End Select

  End Sub

  ''' <summary>
  ''' Přidání akce výkazu - vystaven, odeslán, ...
  ''' </summary>
  ''' <param name="TypAkce">Typ akce</param>
  ''' <param name="TypVykazu">Jde o certifikaci PKP. Tam kvůli možnosti mít bokem jen CS se může bokem sejít více OK</param>
  ''' <param name="CasAkce">Čas akce. Nepovinný. Pokud nebude předán, bude použit aktuální čas</param>
  Public Sub PridejAkciVykazu(ByVal TypAkce As AkceVykazu.EAkceVykazu, ByVal TypVykazu As TypVykazu.EOznaceniTypu, Optional ByVal CasAkce As Date = Nothing)
    Dim podporaZruseniCS As Boolean = DatabaseChecker.ExistujeSloupecVTabulce("uc_vykaz_hlavicka_akce", "interni_cislo_typu_vyk")
    ' Deleting the same action type first keeps at most one row per type per report, and per kind
    ' when the column exists. The kind is inlined as an integer literal, so only the ID and type
    ' are '?' parameters.
    Dim dotaz As String = "DELETE uc_vykaz_hlavicka_akce WHERE id_vykaz=? AND typ_akce=? " & _
     IIf(podporaZruseniCS, " AND interni_cislo_typu_vyk = " & CInt(TypVykazu), "").ToString()

    ' An omitted CasAkce arrives as the Date default, which equals Nothing, and is replaced by the
    ' current local time.
    If CasAkce = Nothing Then
      CasAkce = Now
    End If
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("typ_akce", OleDbType.SmallInt)).Value = TypAkce
        cm.ExecuteNonQuery()

        ' The command keeps the ID and type parameters from the DELETE. The time and login are
        ' appended after them, matching the first four placeholders of the INSERT.
        cm.CommandText = "INSERT INTO uc_vykaz_hlavicka_akce (id_vykaz,typ_akce,okamzik_akce,login_akce" & _
             IIf(podporaZruseniCS, ",interni_cislo_typu_vyk", "").ToString() & _
             ") VALUES (?, ?, ?, ?" & _
             IIf(podporaZruseniCS, "," & CInt(TypVykazu), "").ToString() & _
             ")"
        cm.Parameters.Add(New OleDbParameter("okamzik_akce", OleDbType.Date)).Value = CasAkce
        cm.Parameters.Add(New OleDbParameter("login_akce", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login

        cm.ExecuteNonQuery()
      End Using
      cn.Close()
    End Using

    ' The correction runs after the insert with the same time. It skips Csúis types, so the row
    ' just written is not moved.
    KorekceCasuPredchozichAkciVykazu(TypAkce, TypVykazu, CasAkce)
  End Sub

  ''' <summary>
  ''' Načte přílohy. Pokud je vyplněn parametr CastVykazu(tj. >0), vrátí pouze texty té části, jinak vrátí všechny
  ''' </summary>
  ''' <returns>Kolekce textů příloh výkazu</returns>
  ''' <remarks>Výkaz musí být již načten. Lze dále využít v rozšířeních - nápočtu vedlejších i"dodatečných" výkazů</remarks>
  Public Function DejSeznamPrilohVykazu(Optional ByVal CastVykazu As Short = 0) As List(Of PrilohaVykazu)
    Dim seznamTextu = New List(Of PrilohaVykazu)
    Dim dotaz As String = "SELECT poradi_textu,hodnota_tis,"
    dotaz &= "hodnota_kc,oznaceni_ukazatele,text_prilohy FROM uc_vykaz_priloha"
    dotaz &= " WHERE id_vykaz=? "
    ' CastVykazu 0 reads the attachments of all parts, ordered only by poradi_textu, so texts from
    ' different parts interleave.
    If CastVykazu > 0 Then
      dotaz &= " AND cast_vykazu=? "
    End If
    dotaz &= " ORDER BY poradi_textu"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()

      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        If CastVykazu > 0 Then
          cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        End If
        Dim dr As OleDbDataReader = cm.ExecuteReader()
        Do While dr.Read
          With dr
            ' Each item gets the CastVykazu argument, not the stored part, so with 0 every item
            ' carries part 0. A NULL designation or text becomes an empty string.
            seznamTextu.Add(New PrilohaVykazu(CastVykazu, _
                                            .Item(0).ToString, _
                                            .Item(1), _
                                            .Item(2), _
                                            IIf(.Item(3) Is DBNull.Value, "", .Item(3)).ToString, _
                                            IIf(.Item(4) Is DBNull.Value, "", .Item(4)).ToString))
          End With
        Loop
      End Using
      cn.Close()
    End Using
    Return seznamTextu
  End Function

  ''' <summary>
  ''' Načte přílohu na základě ID části výkazu a Pořadí textu
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks>Výkaz musí být již načten. Lze dále využít v rozšířeních - nápočtu vedlejších i"dodatečných" výkazů</remarks>
  Public Function DejPrilohuVykazu(ByVal CastVykazu As Short, ByVal PoradiTextu As String) As PrilohaVykazu
    ' An empty PrilohaVykazu is returned when nothing matches; if several rows match, the last one
    ' read wins.
    Dim seznamTextu = New PrilohaVykazu
    Dim dotaz As String = "SELECT poradi_textu,hodnota_tis,"
    dotaz &= "hodnota_kc,oznaceni_ukazatele,text_prilohy FROM uc_vykaz_priloha"
    dotaz &= " WHERE id_vykaz=? "
    dotaz &= " AND cast_vykazu=? AND poradi_textu=? "

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()

      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        cm.Parameters.Add(New OleDbParameter("poradi_textu", OleDbType.VarChar)).Value = PoradiTextu
        Dim dr As OleDbDataReader = cm.ExecuteReader()
        Do While dr.Read
          With dr
            seznamTextu = New PrilohaVykazu(CastVykazu, _
                                            .Item(0).ToString, _
                                            .Item(1), _
                                            .Item(2), _
                                            IIf(.Item(3) Is DBNull.Value, "", .Item(3)).ToString, _
                                            IIf(.Item(4) Is DBNull.Value, "", .Item(4)).ToString)
          End With
        Loop
      End Using
      cn.Close()
    End Using
    Return seznamTextu
  End Function

  ''' <summary>
  ''' Načte kolekci označení ukazatelů
  ''' </summary>
  ''' <returns>Kolekce označení ukazatelů v textech příloh</returns>
  ''' <remarks>Výkaz musí být již načten. Lze dále využít v rozšířeních - nápočtu vedlejších i"dodatečných" výkazů</remarks>
  Public Function DejSeznamOznaceniUkazatelePrilohy(ByVal CastVykazu As Short, ByVal JenPoradiTextuVetsiNezJedna As Boolean) As List(Of String)
    Dim seznamOznaceni = New List(Of String)
    Dim dotaz As String = "SELECT oznaceni_ukazatele FROM uc_vykaz_priloha"
    dotaz &= " WHERE id_vykaz=?  AND cast_vykazu=? "
    ' When the flag is set, only texts with poradi_textu above 0 are listed; a NULL designation
    ' becomes an empty string through ToString.
    If JenPoradiTextuVetsiNezJedna Then
      dotaz &= " AND poradi_textu > 0"
    End If
    dotaz &= " ORDER BY poradi_textu"

    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = ID
        cm.Parameters.Add(New OleDbParameter("cast_vykazu", OleDbType.SmallInt)).Value = CastVykazu
        Dim dr As OleDbDataReader = cm.ExecuteReader()
        Do While dr.Read
          With dr
            seznamOznaceni.Add(.Item(0).ToString)
          End With
        Loop
      End Using
      cn.Close()
    End Using
    Return seznamOznaceni
  End Function

  ''' <summary>
  ''' Načte (dle akce) zprávu z databáze a převede na toto XML
  ''' </summary>
  ''' <returns>Xml jako text</returns>
  ''' <remarks>Výkaz musí být již načten</remarks>
  Public Function DejXmlZpravuVykazu() As String
    Dim xml As String = ""
    ' The message is built from IdXmlZprava. An empty or missing XML text is replaced by the
    ' placeholder "<Nezjištěno>", so the result is never empty.
    Dim zprava As Zprava = New Zprava(IdXmlZprava)
    If zprava IsNot Nothing Then
      xml = zprava.Xml
    End If
    If xml = "" Then xml = "<Nezjištěno>"
    Return xml
  End Function

  ''' <summary>
  ''' Ověří, zda je ičo přípustnou hodnotou jako partner
  ''' </summary>
  ''' <param name="Rok">Rok</param>
  ''' <param name="Partner">Partner jako text</param>
  ''' <returns>Je/není přípustná hodnota</returns>
  ''' <remarks>IČO partner nemůže nabýt hodnot jako ICO, ale je to trochu herdovská úvaha
  ''' jakou hodnotu bych zadal já</remarks>
  Public Function JePripustnaHodnotaPartnera(ByVal Rok As Short, ByVal Partner As String, _
                                             Optional jsouPripustneSpecialniHodnoty As Boolean = True) As Boolean
    Dim result As Boolean = False
    Dim hodnotaPartner As Integer
    Dim e As Exception

    Partner = Trim(Partner)

    ' Numeric text is checked as a number. Val reads it, and CInt fails on values beyond the
    ' Integer range, which makes the method return False.
    If IsNumeric(Partner) Then
      ' Některé hodnoty nelze udělat jako ICO pokud jsou číselné, jinak ano
      Try
        hodnotaPartner = CInt(Val(Partner))
      Catch e
        Return False
      End Try

      Select Case hodnotaPartner
        ' The values 111, 222, 333, 444 and 555 skip the IČO checksum and are accepted exactly
        ' when jsouPripustneSpecialniHodnoty is True. Every other number goes to
        ' JePripustnaHodnotaIco with the trimmed text.
        Case 111, 222, 333, 444, 555
          result = jsouPripustneSpecialniHodnoty
        Case Else
          result = JePripustnaHodnotaIco(Partner)
      End Select
    Else
      ' jsou další hodnoty tvaru PK99, které se ukládají do tabulky uc_c_ico_papmf
      Dim dotaz As String
      ' Non-numeric text is accepted only if exactly one flagged row exists for the given year.
      ' That year is the Rok argument, which hides the report's own Rok; zero or several rows
      ' reject the text.
      dotaz = "SELECT COUNT(*)" & " FROM uc_c_ico_papmf WHERE prizn = 1 AND rok = ? AND ico_pap_mf = ?"
      Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
        cn.Open()
        Using cm As New OleDbCommand(dotaz, cn)
          cm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
          cm.Parameters.Add(New OleDbParameter("ico_pap_mf", OleDbType.Char)).Value = Partner
          result = (CInt(cm.ExecuteScalar()) = 1)
        End Using
        cn.Close()
      End Using
    End If

    Return result
  End Function

  ''' <summary>
  ''' Ověří, zda je text jako ICO a) číselný, b) nejvýše osmimístný, c) podle ICO algoritmu má správný kontrolní ukazatel
  ''' </summary>
  ''' <param name="strIco">IČO</param>
  ''' <returns>Je/není přípustná hodnota</returns>
  ''' <remarks>Vylučuje jména PKxxyy</remarks>
  Public Function JePripustnaHodnotaIco(ByVal strIco As String) As Boolean
    Dim result As Boolean
    Dim Ico As Long = CLng(Val(strIco))
    ' Val reads the leading digits, so non-numeric text becomes 0. Only values below 100000000,
    ' meaning at most eight digits, are checked; larger values are rejected.
    If Ico < 100000000 Then
      ' ico1 is the last digit and ico2 to ico8 are the digits to its left. Each is found by
      ' removing the lower digits and dividing by a power of ten, and missing leading digits are
      ' 0.
      Dim ico1 As Long = Ico Mod 10
      Dim ico2 As Long = CLng((Ico - ico1) / 10 Mod 10)
      Dim ico3 As Long = CLng((Ico - ico1 - ico2 * 10) / 100 Mod 10)
      Dim ico4 As Long = CLng((Ico - ico1 - ico2 * 10 - ico3 * 100) / 1000 Mod 10)
      Dim ico5 As Long = CLng((Ico - ico1 - ico2 * 10 - ico3 * 100 - ico4 * 1000) / 10000 Mod 10)
      Dim ico6 As Long = CLng((Ico - ico1 - ico2 * 10 - ico3 * 100 - ico4 * 1000 - ico5 * 10000) / 100000 Mod 10)
      Dim ico7 As Long = CLng((Ico - ico1 - ico2 * 10 - ico3 * 100 - ico4 * 1000 - ico5 * 10000 - ico6 * 100000) / 1000000 Mod 10)
      Dim ico8 As Long = CLng((Ico - ico1 - ico2 * 10 - ico3 * 100 - ico4 * 1000 - ico5 * 10000 - ico6 * 100000 - ico7 * 1000000) / 10000000 Mod 10)
      ' Weights 8 down to 2 apply to the digits from the left. The check digit is the distance
      ' from the sum up to the next multiple of 11 strictly above it, with 10 mapped to 0 and 11
      ' to 1. Example: 12345679 gives a sum of 112, the next multiple is 121, and 121 minus 112 is
      ' 9, equal to the last digit, so it passes. "0" gives 1 and fails.
      Dim kontrolniSoucet As Long = 8 * ico8 + 7 * ico7 + 6 * ico6 + 5 * ico5 + 4 * ico4 + 3 * ico3 + 2 * ico2
      Dim pomocna As Long = kontrolniSoucet
      kontrolniSoucet = Int(kontrolniSoucet / 11) + 1
      kontrolniSoucet = kontrolniSoucet * 11 - pomocna
      If kontrolniSoucet > 9 Then
        kontrolniSoucet = kontrolniSoucet - 10
      End If
      If kontrolniSoucet = ico1 Then
        result = True
      Else
        result = False
      End If
    Else
      result = False
    End If
    Return result
  End Function

#End Region

#Region "Získání výkazových dat pro uživatelské rozhraní"

  Friend Overrides Function DejDatumVykazuPodleHlavicky() As Date?
    Dim datumVykazu As Object = Nothing
    ' A report not yet loaded (ID 0), or a database without the uc_vykaz_hlavicka_dopl table,
    ' gives Nothing without querying.
    If Me.ID <> 0 AndAlso DatabaseChecker.ExistujeTabulka("uc_vykaz_hlavicka_dopl") Then
      Dim sqlDotaz As String = "SELECT datum_vykazu FROM uc_vykaz_hlavicka_dopl WHERE id_vykaz = ?"
      Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
        cn.Open()
        Using cm As New OleDbCommand(sqlDotaz, cn)
          cm.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = Me.ID
          datumVykazu = cm.ExecuteScalar()
        End Using
        cn.Close()
      End Using
    End If
    ' ExecuteScalar gives Nothing when no row exists, which also returns Nothing. A found value is
    ' passed to DbVal.ToDate.
    If datumVykazu IsNot Nothing Then
      Return DbVal.ToDate(datumVykazu)
    Else
      Return Nothing
    End If
  End Function

#End Region

#Region "Metody pro práci s parametry uživatelského rozhraní na IČO"
  ''' <summary>
  ''' Poskytne text s hodnotou daného parametru pro dané IČO v daném období
  ''' </summary>
  ''' <param name="ico">IČO, pro které se parametr hledá</param>
  ''' <param name="rok">Rok, pro který je hledána hodnota</param>
  ''' <param name="nazev_par">název paramaru, poskytne prázdný řetězec, pokud nebude nalezen</param>
  ''' <returns>Text s hodnotou, prázdný řeztězec pokud není pro dané ičo a parametr nastaven</returns>
  ''' <remarks>V případě chyby při čtení vyvolá výjimku </remarks>
  Public Shared Function get_ParamValue_uc_param_ico(ico As String, ByVal rok As Short, ByVal nazev_par As String) As String
    Dim result As String = ""
    ' Matches a parameter whose year range rok_od to rok_do includes the year. If several ranges
    ' overlap, the last row read wins, and no match gives an empty string.
    Dim dotaz As String = "SELECT hodnota_par FROM uc_param_ico WHERE ico = ? AND rok_od <= ? AND rok_do >= ? AND nazev_par = ?"
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
      cn.Open()
      Using cm As New OleDbCommand(dotaz, cn)
        ' CDec converts the IČO text directly, so text that is not a number raises an exception
        ' instead of becoming 0 as Val does elsewhere in this class.
        cm.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(ico)
        cm.Parameters.Add(New OleDbParameter("rok_od", OleDbType.SmallInt)).Value = rok
        cm.Parameters.Add(New OleDbParameter("rok_do", OleDbType.SmallInt)).Value = rok
        cm.Parameters.Add(New OleDbParameter("nazev_par", OleDbType.VarChar)).Value = nazev_par
        Using dr As OleDbDataReader = cm.ExecuteReader
          With dr
            Do While .Read
              result = DbVal.ToStr(.Item(0))
            Loop
          End With
        End Using
      End Using
      cn.Close()
    End Using
    Return result
  End Function

  ''' <summary>
  ''' Nastaví hodnotu daného parametru pro dané IČO v daném období
  ''' Pokud existuje záznam v tabulce uc_param_ico, dojde k jeho úpravě
  ''' Pokud ne, bude vložen
  ''' </summary>
  ''' <param name="ico">IČO, pro které se parametr hledá</param>
  ''' <param name="rok">Rok, pro který se parametr hledá</param>
  ''' <param name="nazev_par">název paramaru</param>
  ''' <param name="value">text s hodnotou</param>
  ''' <remarks>V případě chyby při čtení vyvolá výjimku </remarks>
  Public Shared Function set_ParamValue_uc_param_ico(ico As String, rok As Short, nazev_par As String, value As String) As Boolean
    Try
      Dim dotaz As String = "SELECT COUNT(*) FROM uc_param_ico WHERE ico = ? AND rok_od <= ? AND rok_do >= ? AND nazev_par = ?"
      Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
        cn.Open()
        Using cm As New OleDbCommand(dotaz, cn)
          cm.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(ico)
          cm.Parameters.Add(New OleDbParameter("rok_od", OleDbType.SmallInt)).Value = rok
          cm.Parameters.Add(New OleDbParameter("rok_do", OleDbType.SmallInt)).Value = rok
          cm.Parameters.Add(New OleDbParameter("nazev_par", OleDbType.VarChar)).Value = nazev_par
          ' Existence is tested with the same year-range condition that the UPDATE uses, so the
          ' UPDATE changes every row covering the year.
          Dim existuje As Boolean = DbVal.ToInt(cm.ExecuteScalar) > 0
          cm.Parameters.Clear()
          If existuje Then
            cm.CommandText = "UPDATE uc_param_ico SET hodnota_par = ? WHERE ico = ? AND rok_od <= ? AND rok_do >= ? AND nazev_par = ?"
            cm.Parameters.Add(New OleDbParameter("hodnota_par", OleDbType.VarChar)).Value = value
            cm.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(ico)
            cm.Parameters.Add(New OleDbParameter("rok_od", OleDbType.SmallInt)).Value = rok
            cm.Parameters.Add(New OleDbParameter("rok_do", OleDbType.SmallInt)).Value = rok
            cm.Parameters.Add(New OleDbParameter("nazev_par", OleDbType.VarChar)).Value = nazev_par
          Else
            ' A new row takes its ID from SpojeniDb.GetNextID on the open connection. It is valid
            ' from the given year, with rok_do set to 9999 through the SmallInt parameter.
            Dim newId As Integer = CInt(SpojeniDb.GetNextID("uc_param_ico", "id_par", cn, Nothing))
            cm.CommandText = "INSERT INTO uc_param_ico (id_par,ico,rok_od,rok_do,nazev_par,hodnota_par)"
            cm.CommandText &= " VALUES(?, ?, ?, ?, ?, ?)"
            cm.Parameters.Add(New OleDbParameter("id_par", OleDbType.Integer)).Value = newId
            cm.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(ico)
            cm.Parameters.Add(New OleDbParameter("rok_od", OleDbType.SmallInt)).Value = rok
            cm.Parameters.Add(New OleDbParameter("rok_do", OleDbType.SmallInt)).Value = "9999"
            cm.Parameters.Add(New OleDbParameter("nazev_par", OleDbType.VarChar)).Value = nazev_par
            cm.Parameters.Add(New OleDbParameter("hodnota_par", OleDbType.VarChar)).Value = value
          End If
          cm.ExecuteNonQuery()
        End Using
        cn.Close()
      End Using
      ' Returns True on success. Any failure is rethrown as a new Exception carrying the parameter
      ' name and the original message, without an InnerException, so the function never returns
      ' False.
      Return True
    Catch ex As Exception
      Throw New Exception("Došlo k chybě při pokusu o uložení parametru """ & nazev_par & """ do tabulky ""uc_param_ico"":" & vbCrLf & ex.Message)
    End Try

  End Function

#End Region

End Class
