' Loads, edits and saves one responsible-person record and its links, using three tables: the
' person row in usp_zodpovedna_osoba, a certificate state row in usp_zo_certifikat, and the ICO
' links in usp_zo_pro_uj. The Id-based and login-based constructors fill the object through
' NaplnDleID. Callers then change it through the properties and through PridatUcetniJednotky and
' OdebratUcetniJednotky. DbUlozit writes all three tables back. The assigned list and the lazily
' loaded unassigned list are kept as a pair, so moving units between them relies on both being
' present. Each database method opens and closes its own OleDb connection from
' ConnectionKeeper.ConnString and binds values positionally to the ? placeholders.
Imports System.Data.OleDb
Imports Syvafen.Fenix.File2Db
Imports Syvafen.Fenix.SpolecneKlient
Public Class ZodpovednaOsoba
#Region "Datove atributy"
    ''' <summary>
    ''' Certificate state held in memory. Several names share one underlying value, so Select Case
    ''' and comparisons treat aliases such as CertifikatDb and JeUlozen as the same state.
    ''' </summary>
    Public Enum StavCertifikatuCsuisEnum
        Neaktivni
        AktivniLokalni
        AktivniUlozenyVDatabazi
        ' The same values under the names the main program (058) uses. HeslaAIdentifikatoryDb: sign-in by the name and password stored in the database.
        CertifikatLokalni = AktivniLokalni
        JineZarizeni = AktivniLokalni
        CertifikatDb = AktivniUlozenyVDatabazi
        JeUlozen = AktivniUlozenyVDatabazi
        StejnyJakoUDivize = Neaktivni
        HeslaAIdentifikatoryDb = 3
    End Enum

    ''' <summary>
    ''' Zero means the record has not been saved yet; DbUlozit inserts when this is not positive.
    ''' </summary>
    Private _Id As Int32 '(interni cislo)
    Private _IdKod As String
    Private _Jmeno As String
    Private _Prijmeni As String
    Private _Email As String
    Private _Telefon As String
    Private _Mobil As String
    Private _Funkce As String
    ''' <summary>
    ''' Only the numeric ID is filled when loaded from the database; the full constructor copies ID,
    ''' Login, JeAdmin and Popis into a new instance.
    ''' </summary>
    Private _UzivatelFx As UzivatelFenix
    Private _Nahradni As Boolean
    Private _Neaktivni As Boolean

    ''' <summary>
    ''' Starts as an empty list, so DbUlozit rewrites the links even for an object built with the
    ''' parameterless constructor.
    ''' </summary>
    Private _UcetniJednotky As New List(Of UcetniJednotka)
    ''' <summary>
    ''' Stays Nothing until the NeprirazeneUJ property is first read, which loads it from the
    ''' database.
    ''' </summary>
    Private _NeprirazeneUJ As List(Of UcetniJednotka)

    Private _LoginRisre As String = Nothing
    ''' <summary>
    ''' Tri-state cache: Nothing means not yet checked; PersonalCodesStoredInDB fills it on first
    ''' read.
    ''' </summary>
    Private _PersonalCodesStoredInDB As Boolean? = Nothing

    Private _StavCertifikatuCsuis As StavCertifikatuCsuisEnum = StavCertifikatuCsuisEnum.Neaktivni
    Private _IdCertifikat As Int32 = 0


#End Region

#Region "Konstruktory"

    Sub New()

    End Sub

    ''' <summary>
    ''' Builds the object from values already in hand, without a database call. UzivatelFx must not
    ''' be Nothing, because its members are read to build a copy. An omitted idCertifikat becomes 0.
    ''' A UcetniJednotky list passed in is kept by reference rather than copied, so later additions
    ''' through this object also appear in the caller's list.
    ''' </summary>
    Sub New(ByVal Id As Int32, ByVal IdKod As String, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal Email As String,
            ByVal Telefon As String, ByVal Mobil As String, ByVal Funkce As String, ByVal UzivatelFx As UzivatelFenix,
            ByVal Nahradni As Boolean, ByVal Neaktivni As Boolean, ByVal LoginRisre As String,
            Optional stavCertifikatuCsuis As StavCertifikatuCsuisEnum = StavCertifikatuCsuisEnum.Neaktivni, Optional idCertifikat As Int32 = Nothing, Optional ByVal UcetniJednotky As List(Of UcetniJednotka) = Nothing)

        _Id = Id
        _IdKod = IdKod
        _Jmeno = Jmeno
        _Prijmeni = Prijmeni
        ' Only Email is trimmed here. The other strings are stored as given.
        _Email = Trim(Email)
        _Telefon = Telefon
        _Mobil = Mobil
        _Funkce = Funkce
        _UzivatelFx = New UzivatelFenix(UzivatelFx.ID, UzivatelFx.Login, UzivatelFx.JeAdmin, UzivatelFx.Popis)
        _Nahradni = Nahradni
        _Neaktivni = Neaktivni
        _LoginRisre = LoginRisre

        _StavCertifikatuCsuis = stavCertifikatuCsuis
        _IdCertifikat = idCertifikat

        If UcetniJednotky IsNot Nothing Then
            _UcetniJednotky = UcetniJednotky
        End If

    End Sub

    ''' <summary>
    ''' Loads the person with this id. If no row matches, the fields keep their defaults and the
    ''' unit list is empty.
    ''' </summary>
    Sub New(ByVal Id As Int32)
        NaplnDleID(Me, Id)
    End Sub

    ''' <summary>
    ''' Finds the person linked to a Fenix login and loads it. The part after the first backslash is
    ''' upper-cased and matched against UPPER(login_uziv), so "DOM\novak" searches for "NOVAK" and a
    ''' name without a backslash is used whole.
    ''' </summary>
    Sub New(ByVal UzivatelFenix As String)
        Dim Id As Int32
        Dim Sql As String
        Sql = "SELECT  id_zodpovedna_osoba FROM usp_zodpovedna_osoba zo LEFT JOIN uzivatel u ON "
        Sql &= "(zo.id_uzivatel=u.id_uziv) WHERE UPPER(login_uziv)=?"

        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()
            Using Prikaz As New OleDbCommand(Sql, Spojeni)
                Prikaz.Parameters.Add(New OleDbParameter("login_uziv", OleDbType.VarChar)).Value = UCase(Mid(UzivatelFenix, InStr(UzivatelFenix, "\") + 1))
                ' With no matching row ExecuteScalar returns Nothing, which converts to 0.
                ' NaplnDleID then finds nothing and the object stays empty.
                Id = Prikaz.ExecuteScalar
                NaplnDleID(Me, Id)
            End Using
            Spojeni.Close()
        End Using
    End Sub
#End Region

#Region "Vlastnosti"
    Public Property Id() As Int32
        Get
            Return _Id
        End Get
        Set(ByVal value As Int32)
            _Id = value
        End Set

    End Property

    Public Property IdKod() As String
        Get
            Return _IdKod
        End Get
        Set(ByVal value As String)
            _IdKod = value
        End Set

    End Property

    Public Property Jmeno() As String
        Get
            Return _Jmeno
        End Get
        Set(ByVal value As String)
            _Jmeno = value
        End Set

    End Property

    Public Property Prijmeni() As String
        Get
            Return _Prijmeni
        End Get
        Set(ByVal value As String)
            _Prijmeni = value
        End Set

    End Property

    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal value As String)
            _Email = value
        End Set

    End Property

    Public Property Telefon() As String
        Get
            ' Returned in the stripped form, so "+420 601-123/456" reads back as "420601123456".
            ' DbUlozit saves this form, not the original.
            Return DejTelCisloProCSUIS(_Telefon)
        End Get
        Set(ByVal value As String)
            _Telefon = value
        End Set

    End Property

    Public Property Mobil() As String
        Get
            Return DejTelCisloProCSUIS(_Mobil)
        End Get
        Set(ByVal value As String)
            _Mobil = value
        End Set

    End Property

    Public Property Funkce() As String
        Get
            Return _Funkce
        End Get
        Set(ByVal value As String)
            _Funkce = value
        End Set
    End Property

    Public Property UzivatelFx() As UzivatelFenix
        Get
            Return _UzivatelFx
        End Get
        Set(ByVal value As UzivatelFenix)
            _UzivatelFx = value
        End Set
    End Property

    Public Property Nahradni() As Boolean
        Get
            Return _Nahradni
        End Get
        Set(ByVal value As Boolean)
            _Nahradni = value
        End Set
    End Property

    Public Property Neaktivni() As Boolean
        Get
            Return _Neaktivni
        End Get
        Set(ByVal value As Boolean)
            _Neaktivni = value
        End Set
    End Property

    ''' <summary>
    ''' Pokud načtutu metodou DbNactiZO jako GetUcetniJednotky = 1 (obsahuje plný retezec
    ''' ozanceni)
    ''' </summary>
    Public Property UcetniJednotky() As List(Of UcetniJednotka)
        Get
            Return _UcetniJednotky
        End Get
        Set(ByVal value As List(Of UcetniJednotka))
            _UcetniJednotky = value
        End Set
    End Property

    ''' <summary>
    ''' Loaded from the database once, then cached. Later database changes are not seen unless the
    ''' setter replaces the list.
    ''' </summary>
    Public Property NeprirazeneUJ() As List(Of UcetniJednotka)
        Get
            If _NeprirazeneUJ Is Nothing Then
                _NeprirazeneUJ = DejSeznamNEPrirazenychUJ()
            End If
            Return _NeprirazeneUJ
        End Get
        Set(ByVal value As List(Of UcetniJednotka))
            _NeprirazeneUJ = value
        End Set
    End Property

    Public Property LoginRisre() As String
        Get
            Return _LoginRisre
        End Get
        Set(ByVal value As String)
            _LoginRisre = value
        End Set
    End Property

    ''' <summary>
    ''' Vrací TRUE - pokud osCis z neci_prac a povCep z neci_pov (v neci) daného loginu
    ''' existuje v USP_ZO_PERSONAL_CODES (ve WS - uložen login a osCis z neci_prac; uložen
    ''' login a povCep z neci_pov)
    ''' </summary>
    Public ReadOnly Property PersonalCodesStoredInDB() As Boolean
        Get
            ' Only the first read queries the database; later reads return the cached answer.
            If Not _PersonalCodesStoredInDB.HasValue Then
                _PersonalCodesStoredInDB = DetectIfPersonalCodesStoredInDB()

            End If
            Return _PersonalCodesStoredInDB.Value

        End Get
    End Property

    ''' <summary>
    ''' Cislo certifikatu v CA (v tabulce usp_zo_certifikat)
    ''' </summary>
    Public Property IdCertifikat() As Int32
        Get
            Return _IdCertifikat
        End Get
        Set(value As Int32)
            _IdCertifikat = value
        End Set
    End Property

    ''' <summary>
    ''' Stav certifikátu do CSUIS (v tabulce usp_zo_certifikat)
    ''' </summary>
    Public Property StavCertifikatuCsuis() As StavCertifikatuCsuisEnum
        Get
            Return _StavCertifikatuCsuis
        End Get
        Set(value As StavCertifikatuCsuisEnum)
            _StavCertifikatuCsuis = value
        End Set
    End Property

    ''' <summary>
    ''' True for every state other than Neaktivni. That includes HeslaAIdentifikatoryDb (value 3)
    ''' but not StejnyJakoUDivize, which equals Neaktivni.
    ''' </summary>
    Public ReadOnly Property CertifikatCsuisAktivni() As Boolean
        Get
            Return _StavCertifikatuCsuis <> StavCertifikatuCsuisEnum.Neaktivni
        End Get
    End Property

#End Region

#Region "Cinnosti s DB"
    ''' <summary>
    ''' Fills ZO from three queries run on one connection and one command. The single id parameter
    ''' is reused because each query has exactly one placeholder. When a query returns several rows,
    ''' the last row wins. _Id is set only when the person row exists. The unit list is always
    ''' replaced with a new list, so any unsaved changes to it are lost.
    ''' </summary>
    Private Sub NaplnDleID(ByRef ZO As ZodpovednaOsoba, ByVal Id As Int32)

        Dim Sql As String
        Sql = "SELECT id_kod,jmeno,prijmeni,email ,telefon, mobil ,"
        Sql &= "funkce,id_uzivatel , nahradni, neaktivni, login_risre FROM usp_zodpovedna_osoba zo LEFT JOIN uzivatel u ON "
        Sql &= "(zo.id_uzivatel=u.id_uziv) WHERE id_zodpovedna_osoba=?"

        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()
            Using Prikaz As New OleDbCommand(Sql, Spojeni)
                Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = Id

                Using Reader As OleDbDataReader = Prikaz.ExecuteReader()
                    With Reader
                        While .Read()
                            ' Columns are read by position, so the order must follow the SELECT
                            ' list above.
                            ZO._IdKod = .Item(0)
                            ZO._Jmeno = .Item(1)
                            ZO._Prijmeni = .Item(2)
                            'Email trimuju protože se do něj z AD načítá i mezera. Nikdy však nesmí mít první
                            'znak mezeru, tj. misto trim() staci ltrim()
                            ZO._Email = Trim(.Item(3))
                            ZO._Telefon = .Item(4)
                            ZO._Mobil = .Item(5)
                            ZO._Funkce = .Item(6)
                            ZO._UzivatelFx = New UzivatelFenix(DbVal.ToInt(.Item(7)), "")
                            ZO._Nahradni = .Item(8)
                            ZO._Neaktivni = .Item(9)
                            ZO._LoginRisre = DbNaString(.Item(10))
                            ZO._Id = Id
                        End While
                    End With
                End Using
                '##### Načtení stavu certifikatu v CA
                Prikaz.CommandText = "SELECT stav, id_certifikat FROM usp_zo_certifikat WHERE id_zodpovedna_osoba=?"
                Using Reader As OleDbDataReader = Prikaz.ExecuteReader()
                    With Reader
                        While .Read()
                            ' Accepts both letter and digit codes, in any case. "L" or "1" gives
                            ' AktivniLokalni, "D" or "2" gives AktivniUlozenyVDatabazi, and
                            ' anything else, such as "N", gives Neaktivni. When no row exists, the
                            ' state already in the object is kept.
                            Select Case .Item(0).ToString.ToUpper
                                Case "L", "1" : ZO.StavCertifikatuCsuis = StavCertifikatuCsuisEnum.AktivniLokalni
                                Case "D", "2" : ZO.StavCertifikatuCsuis = StavCertifikatuCsuisEnum.AktivniUlozenyVDatabazi
                                Case Else : ZO.StavCertifikatuCsuis = StavCertifikatuCsuisEnum.Neaktivni
                            End Select
                            ZO.IdCertifikat = .Item(1)

                        End While
                    End With
                End Using
                ' Only the ICO is loaded for each unit, without its name; DejSeznamPrirazenychUJ
                ' also returns names.
                Prikaz.CommandText = "SELECT ico FROM usp_zo_pro_uj WHERE id_zodpovedna_osoba=?"
                ZO._UcetniJednotky = New List(Of UcetniJednotka)
                Using Reader As OleDbDataReader = Prikaz.ExecuteReader()
                    With Reader
                        While .Read()
                            ZO._UcetniJednotky.Add(New UcetniJednotka(.Item(0)))
                        End While
                    End With
                End Using
            End Using
            Spojeni.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Vrací z původního formátovaného čísla telefonického čísla (obhaující +420 601 123 456)
    ''' číslo ve tvaru: 420601123456
    ''' </summary>
    Private Function DejTelCisloProCSUIS(ByVal FormatovaneCislo As String) As String
        ' Removes spaces, plus signs, slashes and hyphens and keeps every other character. Nothing
        ' here checks that the result contains only digits.
        Return Replace(Replace(Replace(Replace(FormatovaneCislo, " ", ""), "+", ""), "/", ""), "-", "")
    End Function
    Public Function NazevSlozeny() As String
        ' Example: IdKod "A12", surname S and first name J give "<A12; S J>". Used in the
        ' deactivation prompt.
        Return "<" & IdKod & "; " & Prijmeni & " " & Jmeno & ">"
    End Function

    ''' <summary>
    ''' Uloží a pokud se jedná o novou ZO, pak vrátí nové id
    ''' </summary>
    Public Function DbUlozit() As Int32
        Dim Sql As String
        Dim NovaZO As Boolean = False
        Dim IdZO As Int32 = -1
        Sql = ""

        If _Id > 0 Then
            ' Pokud TÁ nemá přiřazené id, pak vložíme nového uživatele, jinak aktualizujeme stávajícího
            Sql = "UPDATE usp_zodpovedna_osoba SET id_kod = ? ,jmeno = ? ,prijmeni = ? ,email = ? ,telefon = ?,"
            Sql &= "mobil = ? ,funkce = ? ,id_uzivatel = ? ,nahradni = ? ,neaktivni = ?, login_risre = ? "
            Sql &= "WHERE id_zodpovedna_osoba = ?"
        Else
            NovaZO = True
            ' id_zodpovedna_osoba is the last column here as well as in the UPDATE's WHERE. That
            ' lets the same parameter list serve both statements.
            Sql = "INSERT INTO usp_zodpovedna_osoba (id_kod,jmeno,prijmeni,email,telefon,mobil,funkce,id_uzivatel"
            Sql &= ",nahradni,neaktivni, login_risre, id_zodpovedna_osoba) VALUES(?, ?, ?, ?, ?, ?, ?,  "
            Sql &= "  ?, ?, ?, ?, ?)"
        End If

        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()
            If _Id > 0 Then
                IdZO = _Id
            Else
                ' A new id is taken from SpojeniDb.GetNextID on the open connection before the
                ' insert runs.
                IdZO = SpojeniDb.GetNextID("usp_zodpovedna_osoba", "id_zodpovedna_osoba", Spojeni)
            End If

            Using Prikaz As New OleDbCommand(Sql, Spojeni)
                ' OleDb binds by position. These Add calls must stay in the order of the ? marks
                ' in both statements, whatever the parameter names say.
                Prikaz.Parameters.Add(New OleDbParameter("id_kod", OleDbType.VarChar)).Value = IdKod
                ' Jmeno, Email, Telefon, Mobil, Funkce and the user id are written with one
                ' trailing space. On load only Email is trimmed back.
                Prikaz.Parameters.Add(New OleDbParameter("jmeno", OleDbType.VarChar)).Value = Trim(Jmeno) & " "
                Prikaz.Parameters.Add(New OleDbParameter("prijmeni", OleDbType.VarChar)).Value = Trim(Prijmeni)
                Prikaz.Parameters.Add(New OleDbParameter("email", OleDbType.VarChar)).Value = Trim(Email) & " "
                Prikaz.Parameters.Add(New OleDbParameter("telefon", OleDbType.VarChar)).Value = Trim(Telefon) & " "
                Prikaz.Parameters.Add(New OleDbParameter("mobil", OleDbType.VarChar)).Value = Trim(Mobil) & " "
                Prikaz.Parameters.Add(New OleDbParameter("funkce", OleDbType.VarChar)).Value = Trim(Funkce) & " "
                Prikaz.Parameters.Add(New OleDbParameter("id_uzivatel", OleDbType.VarChar)).Value = UzivatelFx.ID & " "
                'Pro VFP to vyplnime na char a v metodach se prekopiruje
                Prikaz.Parameters.Add(New OleDbParameter("nahradni", OleDbType.SmallInt)).Value = Nahradni
                Prikaz.Parameters.Add(New OleDbParameter("neaktivni", OleDbType.SmallInt)).Value = Neaktivni
                Prikaz.Parameters.Add(New OleDbParameter("login_risre", OleDbType.VarChar)).Value = LoginRisre
                Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = IdZO
                Prikaz.ExecuteNonQuery()
                ' The parameters are cleared so that the DELETE below binds only the id.
                Prikaz.Parameters.Clear()

                Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = IdZO
                Prikaz.CommandText = "DELETE usp_zo_certifikat WHERE id_zodpovedna_osoba=?"
                Prikaz.ExecuteNonQuery()

                ' Written as a single character: L, D or N. Any other value, including
                ' HeslaAIdentifikatoryDb, is stored as N and reads back as Neaktivni. A row is
                ' written even when the state is Neaktivni.
                Select Case _StavCertifikatuCsuis
                    Case StavCertifikatuCsuisEnum.AktivniLokalni
                        Prikaz.Parameters.Add(New OleDbParameter("stav", OleDbType.Char, 1)).Value = "L"
                    Case StavCertifikatuCsuisEnum.AktivniUlozenyVDatabazi
                        Prikaz.Parameters.Add(New OleDbParameter("stav", OleDbType.Char, 1)).Value = "D"
                    Case Else
                        Prikaz.Parameters.Add(New OleDbParameter("stav", OleDbType.Char, 1)).Value = "N"
                End Select
                ' The collection now holds id, stav and id_certifikat, in the same order as the
                ' INSERT's VALUES list.
                Prikaz.Parameters.Add(New OleDbParameter("id_certifikat", OleDbType.Integer)).Value = _IdCertifikat
                Prikaz.CommandText = "INSERT INTO usp_zo_certifikat (id_zodpovedna_osoba, stav, id_certifikat) VALUES (?,?,?)"
                Prikaz.ExecuteNonQuery()


                ' A Nothing list leaves the stored links untouched. An empty list deletes all of
                ' them.
                If _UcetniJednotky IsNot Nothing Then
                    Prikaz.Parameters.Clear()
                    Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = IdZO
                    Prikaz.CommandText = "DELETE usp_zo_pro_uj WHERE id_zodpovedna_osoba=?"
                    Prikaz.ExecuteNonQuery()
                    ' Placeholder at index 1, overwritten with each ICO before each insert. Index
                    ' 0 keeps the person id.
                    Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = 0
                    For Each UJ As UcetniJednotka In _UcetniJednotky
                        Prikaz.Parameters(1).Value = UJ.ICO
                        Prikaz.CommandText = "INSERT INTO usp_zo_pro_uj  (id_zodpovedna_osoba,ico) VALUES (?,?)"
                        Prikaz.ExecuteNonQuery()
                    Next
                End If

            End Using
            Spojeni.Close()
        End Using

        ' Only creation is logged here; updates write no event.
        If NovaZO Then
            UdalostList.ZapisUdalost("Byla vytvořena Zodpovědná Osoba: " & Jmeno & " " & Prijmeni & "(" & IdKod & ")", Udalost.ETypUdalosti.NastaveniZO)
        End If

        Return IdZO
    End Function
    ''' <summary>
    ''' Asks for confirmation and then sets or clears the neaktivni flag directly in the database,
    ''' without saving other edits. An unsaved object (Id 0) or a No answer returns the object
    ''' unchanged. Afterwards the object is reloaded through NaplnDleID, so unsaved edits in memory
    ''' are replaced by the stored values. Returns the same instance.
    ''' </summary>
    Public Function DbDeaktivovat(Optional ByVal Reaktivovat As Boolean = False) As ZodpovednaOsoba
        If _Id = 0 Then
            Return Me
        Else
            ' DefaultButton2 makes No the preselected answer.
            If MsgBox("Opravdu chcete " & IIf(Reaktivovat, "reaktivovat", "DEAKTIVOVAT") & " zodpovědnou osobu " & NazevSlozeny() & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                Return Me
            End If
        End If
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()
            Dim Sql As String = "UPDATE usp_zodpovedna_osoba SET neaktivni=? WHERE id_zodpovedna_osoba=?"
            Using Prikaz As New OleDbCommand(Sql, Spojeni)
                ' Reactivation writes 0 and deactivation writes 1.
                Prikaz.Parameters.Add(New OleDbParameter("neaktivni", OleDbType.SmallInt)).Value = IIf(Reaktivovat, 0, 1)
                Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = Id
                Prikaz.ExecuteNonQuery()
            End Using
            Spojeni.Close()
        End Using
        NaplnDleID(Me, Id)
        UdalostList.ZapisUdalost("Byla " & IIf(Reaktivovat, "znovu aktivována", "deaktivována") & " Zodpovědná Osoba: " & Jmeno & " " & Prijmeni & "(" & IdKod & ")", Udalost.ETypUdalosti.NastaveniZO)
        Return Me
    End Function

    Public Function DejSeznamPrirazenychUJ() As List(Of UcetniJednotka)
        Return DejSeznamPrirazenychUJ(Nothing, Nothing)
    End Function
    Public Function DejSeznamPrirazenychUJ(ByVal ProSOR As SkupinaOrganizaci) As List(Of UcetniJednotka)
        Return DejSeznamPrirazenychUJ(ProSOR, Nothing)
    End Function
    ''' <summary>
    ''' Lists the units linked to this person in the database, not in memory, together with their
    ''' names. The extra filters are added to the JOIN conditions. A SkupinaOrganizaci limits the
    ''' list to units whose skup_org1 equals its Cislo. A non-empty filter string is matched with
    ''' LIKE against the ICO when IsNumeric accepts it, and against the name otherwise.
    ''' </summary>
    Public Function DejSeznamPrirazenychUJ(ByVal ProSOR As SkupinaOrganizaci, ByVal FiltrIcoNazev As String) As List(Of UcetniJednotka)
        Dim Seznam As New List(Of UcetniJednotka)
        Dim Sql As String
        Sql = "SELECT m.ico, naz_org FROM majitel m"
        Sql &= " JOIN usp_zo_pro_uj z ON (m.ico=z.ico) AND id_zodpovedna_osoba=?"
        If ProSOR IsNot Nothing Then
            Sql &= " JOIN uc_skupina s ON (m.ico=s.ico) AND skup_org1 =?"
        End If

        If (Not (FiltrIcoNazev Is Nothing)) AndAlso (FiltrIcoNazev <> "") Then
            ' Example: "4512" becomes m.ico LIKE '%4512%', and "mesto" becomes naz_org LIKE
            ' '%mesto%'.
            If IsNumeric(FiltrIcoNazev) Then
                Sql = Sql & " AND m.ico LIKE ?"
            Else
                Sql = Sql & " AND naz_org LIKE ?"
            End If
        End If

        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()

            ' Parameters are added in the same order that the ? marks are appended to Sql: person
            ' id, group, filter, then the licensed ICOs.
            Using Prikaz As New OleDbCommand
                Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = Id
                If ProSOR IsNot Nothing Then
                    Prikaz.Parameters.Add(New OleDbParameter("skup_org1", OleDbType.SmallInt)).Value = ProSOR.Cislo
                End If
                If (Not (FiltrIcoNazev Is Nothing)) AndAlso (FiltrIcoNazev <> "") Then
                    Prikaz.Parameters.Add(New OleDbParameter("filtr_ico_nazev", OleDbType.VarChar)).Value = "%" & FiltrIcoNazev & "%"
                End If

                'musim doplnit filtr na ICO ze soupistky uzivatele
                If UcetniJednotkaList.SeznamLicencovanychIcoZaUCV IsNot Nothing Then
                    ' For three licensed ICOs the loop appends "?, ?, ?, ". Left then drops the
                    ' final ", " and the closing bracket gives "IN(?, ?, ?)".
                    Sql = Sql & " AND m.ico IN("
                    For i As Int32 = 0 To UcetniJednotkaList.SeznamLicencovanychIcoZaUCV.Length - 1
                        Sql = Sql & "?, "
                        'Pozor nutná ještě konverze Val, protože Int32 nestačí
                        Prikaz.Parameters.Add(New OleDbParameter("majitel_ico_" & i.ToString, OleDbType.Decimal)).Value = CDec(Val(UcetniJednotkaList.SeznamLicencovanychIcoZaUCV(i)))
                    Next

                    Sql = Left(Sql, (Sql.Length() - 2)) & ")"
                End If


                Prikaz.CommandText = Sql
                Prikaz.Connection = Spojeni
                Using Reader As OleDbDataReader = Prikaz.ExecuteReader()
                    With Reader
                        While .Read()
                            Seznam.Add(New UcetniJednotka(.Item(0), .Item(1)))
                        End While
                    End With
                End Using
            End Using
            Spojeni.Close()
        End Using
        Return Seznam
    End Function

    ''' <summary>
    ''' Lists units that the logged-in user, PrihlasenaOsobaUSP rather than this person's
    ''' UzivatelFx, holds for the current application, minus those already linked to this person in
    ''' the database. Unsaved changes made through PridatUcetniJednotky are not seen here. The
    ''' result is sorted by name.
    ''' </summary>
    Public Function DejSeznamNEPrirazenychUJ() As List(Of UcetniJednotka)
        Dim Seznam As New List(Of UcetniJednotka)
        'Ve vybiru vypisu UJ, ktere jsou v majitelich u uživatele pro aktuální aplikaci, ale nejsou přiřazeny k této ZO
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()
            Dim Sql As String
            Sql = "SELECT m.ico, naz_org FROM majitel m JOIN apl_maj_uziv a ON (m.ico=a.ico)"
            ' The application id is concatenated into the text; only the user and person ids are
            ' bound as parameters.
            Sql &= " AND a.id_apl=" & Aplikace.DejAplikaci.Id & " WHERE id_uziv=?"
            Sql = Sql & " AND m.ico NOT IN (SELECT ico FROM usp_zo_pro_uj WHERE id_zodpovedna_osoba=?)"

            Using Prikaz As New OleDbCommand
                ' This order follows the ? marks: id_uziv first, then the person id in the
                ' subquery.
                Prikaz.Parameters.Add(New OleDbParameter("id_uziv", OleDbType.Integer)).Value = PrihlasenaOsobaUSP.UzivatelFx.ID
                Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = Id

                'musim doplnit filtr na ICO ze soupistky uzivatele
                If UcetniJednotkaList.SeznamLicencovanychIcoZaUCV IsNot Nothing Then
                    Sql = Sql & " AND m.ico IN("
                    For i As Int32 = 0 To UcetniJednotkaList.SeznamLicencovanychIcoZaUCV.Length - 1
                        Sql = Sql & "?, "
                        'Pozor nutná ještě konverze Val, protože Int32 nestačí
                        Prikaz.Parameters.Add(New OleDbParameter("majitel_ico_" & i.ToString, OleDbType.Decimal)).Value = CDec(Val(UcetniJednotkaList.SeznamLicencovanychIcoZaUCV(i)))
                    Next

                    Sql = Left(Sql, (Sql.Length() - 2)) & ")"
                End If

                ' ORDER BY is appended after the optional IN list so that it stays last in the
                ' statement.
                Sql = Sql & " ORDER BY naz_org"
                Prikaz.CommandText = Sql
                Prikaz.Connection = Spojeni
                Using Reader As OleDbDataReader = Prikaz.ExecuteReader()
                    With Reader
                        While .Read()
                            Seznam.Add(New UcetniJednotka(.Item(0), .Item(1)))
                        End While
                    End With
                End Using
            End Using
            Spojeni.Close()
        End Using
        Return Seznam
    End Function

#End Region

#Region "Ostatní"

    Public Overrides Function ToString() As String
        ' Trim drops the joining space when one part is empty. An empty first name gives just the
        ' surname.
        Return Trim(_Jmeno & " " & _Prijmeni)
    End Function
#End Region
#Region "Metody pro prirazovani neprirazenych UJ pres formular"
    ''' <summary>
    ''' Moves each given ICO from the unassigned list to the assigned list in memory only; DbUlozit
    ''' persists the change. It works on the list loaded by the NeprirazeneUJ property, so that
    ''' property must have been read first. Whether a new UcetniJednotka matches an existing entry
    ''' depends on that class's equality.
    ''' </summary>
    Public Sub PridatUcetniJednotky(ByVal SeznamIC As List(Of Decimal))
        Dim UJ As UcetniJednotka
        For Each Ico As Decimal In SeznamIC
            UJ = New UcetniJednotka(Ico)
            If Not _UcetniJednotky.Contains(UJ) Then
                _UcetniJednotky.Add(UJ)
                _NeprirazeneUJ.Remove(UJ)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirror of PridatUcetniJednotky: ICOs not in the assigned list are skipped, and removed units
    ''' are added back to the unassigned list.
    ''' </summary>
    Public Sub OdebratUcetniJednotky(ByVal SeznamIC As List(Of Decimal))
        Dim UJ As UcetniJednotka
        For Each Ico As Decimal In SeznamIC
            UJ = New UcetniJednotka(Ico)
            If _UcetniJednotky.Contains(UJ) Then
                _UcetniJednotky.Remove(UJ)
                _NeprirazeneUJ.Add(UJ)
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Vrací TRUE - pokud osCis z neci_prac a povCep z neci_pov (v neci) daného loginu
    ''' existuje v USP_ZO_PERSONAL_CODES (ve WS - uložen login a osCis z neci_prac; uložen
    ''' login a povCep z neci_pov)
    ''' </summary>
    Public Function DetectIfPersonalCodesStoredInDB() As Boolean
        Dim Ret As Boolean
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()
            Dim Sql As String = "SELECT COUNT(id_zodpovedna_osoba) FROM usp_zo_personal_codes WHERE id_zodpovedna_osoba=?"
            Using Prikaz As New OleDbCommand(Sql, Spojeni)
                Prikaz.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = Id
                Ret = (Prikaz.ExecuteScalar = 1)
            End Using
            Spojeni.Close()
        End Using
        Me._PersonalCodesStoredInDB = Ret
        Return Ret
    End Function


End Class
