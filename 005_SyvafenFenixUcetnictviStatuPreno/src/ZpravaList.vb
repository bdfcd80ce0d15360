' Keeps XML messages (Zprava) in a sortable binding list and provides shared database routines
' that create and load them. Sorting goes through ApplySortCore, which orders the inner List(Of
' Zprava) with a PropertyComparer and raises a Reset change; the private fields hold the state
' that the Core properties report back. Each Ulozit function opens its own OLE DB connection,
' takes the next id_zprava from SpojeniDb.GetNextID, inserts a usp_zprava row, writes that id into
' the owning header table and records a creation action on the object. Loading goes through
' prDejSeznamZprav, which builds SQL from the period, sanitized IN lists, an envelope filter and
' an optional latest-message subquery.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis


''' <summary>
''' Přidá sort do kolekce Zprava. Nelze dát do Syvafen.Fenix.SpolecneKlient, ani do 
''' Syvafen.Fenix.UcetnictviStatuPrenosy.DB, protože Zprava má Bussines metodu DejcDo a těžko ji lze zapsat
''' do SQL parametru kterékoliv property. Não v kolekci se metoda dejcDo používá ( u kolekce System.Collections.Generic.List(Of Zprava)
''' metoda nevstoupí)
''' </summary>
''' <remarks>Půjde použít pro všechny kolekce, jejichž datový typ je property</remarks>
Public Class ZpravaList
    Inherits BindingList(Of Zprava)

    ''' <summary>
    ''' Only ApplySortCore sets these three fields; RemoveSortCore clears the flag alone, so the
    ''' direction and property keep their last values.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' BindingList can wrap any IList handed to its constructor, so TryCast gives Nothing when
        ' the wrapped list is not a List(Of Zprava); in that case nothing is sorted, _Sorted
        ' becomes False, and a Reset notification is still raised.
        Dim items As List(Of Zprava) = TryCast(Me.Items, List(Of Zprava))

        If items Is Nothing = False Then
            _SortDirection = direction
            _SortProperty = prop

            ' Items is sorted in place, so bound views see the new order only after the Reset
            ' notification raised at the end of this method.
            Dim Comparer As New PropertyComparer(Of Zprava)(prop, direction)
            items.Sort(Comparer)

            _Sorted = True

        Else
            _Sorted = False
        End If

        ' Send an update
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub
    ''' <summary>
    ''' Returning True tells binding consumers that this list can be sorted, so a sort request
    ''' reaches ApplySortCore.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _Sorted
        End Get
    End Property
    ''' <summary>
    ''' Only the flag is cleared: the items stay in their last sorted order, because nothing
    ''' restores the original order.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub


    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

#Region "Ukládání nové zprávy do db"

    ''' <summary>
    ''' Uloží nová XML zpravu a vrátí její id. Uložení se musí řešit ve třídě List() protože se změna musí projevit do kolekce
    ''' kterou tato kolekce používá
    ''' </summary>
    ''' <param name="Vykaz">Objekt vykazu, do kterého se má XML zpráva připojit. Od něj se berou rok, obdobi, IČO</param>
    ''' <param name="XmlZprava">Text XML zprávy</param>
    ''' <param name="DruhyVykaz">Zadává se, pokud zpráva obsahuje jeden typ výkazu - CAP nebo BV</param>
    ''' ''' <param name="TretiVykaz">Zadává se, pokud zpráva obsahuje jeden typ výkazu - KAP, pokud se má v XML udělat odkaz na zpávu s CAP </param>
    ''' <remarks>Tabulky body, mapa nejsou typově propojeny s dalšími, takže je lze zde umístit</remarks>
    Public Shared Function UlozitNovouXMLZpravuVykazu(ByVal Vykaz As UcetniVykaz, ByVal XmlZprava As String,
                                                      Optional ByVal DruhyVykaz As UcetniVykaz = Nothing, Optional ByVal TretiVykaz As UcetniVykaz = Nothing,
                                                      Optional ByVal VykazPap As TvurceVykazu.EVykazPap = TvurceVykazu.EVykazPap.Zadny, Optional ByVal VykazPKP As TvurceVykazu.EVykazPKP = TvurceVykazu.EVykazPKP.Zadny) As Integer

        Dim IdVloz As Integer = 0
        ' The time is taken once, so every row written by this call carries the same creation
        ' timestamp.
        Dim HodCas As DateTime = Now
        Dim PouziTypVykazu As TypVykazu.EOznaceniTypu = Vykaz.InterniCisloTypu

        ' PAP and PKP kinds take precedence over the second report, and PKP wins when both are
        ' set. With neither set, a second report of CAP_PO, BV_PO or CAPaBV_PO turns the message
        ' type into CASH_KAP; for example, Vykaz plus a CAP_PO DruhyVykaz stores CASH_KAP, while a
        ' DruhyVykaz of any other type keeps the first report's type.
        If VykazPap = TvurceVykazu.EVykazPap.Zadny And VykazPKP = TvurceVykazu.EVykazPKP.Zadny Then
            If DruhyVykaz Is Nothing Then
                PouziTypVykazu = Vykaz.InterniCisloTypu
            Else
                Select Case DruhyVykaz.InterniCisloTypu
                    Case TypVykazu.EOznaceniTypu.CAP_PO, TypVykazu.EOznaceniTypu.BV_PO, TypVykazu.EOznaceniTypu.CAPaBV_PO
                        PouziTypVykazu = TypVykazu.EOznaceniTypu.CASH_KAP
                    Case Else
                        PouziTypVykazu = Vykaz.InterniCisloTypu
                End Select

            End If

        Else
            If VykazPKP <> TvurceVykazu.EVykazPKP.Zadny Then
                PouziTypVykazu = TypVykazu.DejOznaceniTypuPKP(VykazPKP)
            Else
                PouziTypVykazu = TypVykazu.DejOznaceniTypuPap(VykazPap)
            End If

        End If


        Dim Sql As String
        ' OLE DB placeholders are positional, so the parameters below must be added in exactly the
        ' column order of this list.
        Sql = "INSERT INTO usp_zprava (id_zprava, rok , obdobi, ico, typ_vykazu,"
        Sql &= " xml_zprava, vytvoreno, vytvoril, typ_castky_vykazu) VALUES (?,?,?,?, ?,?,?,?,?)"

        Using Db As New OleDbConnection(ConnectionKeeper.ConnString)
            ' Otevřu spojení
            Db.Open()

            ' The new id is read on this connection before the insert and written explicitly into
            ' id_zprava, because it is also the value this function returns and links to the
            ' headers.
            Dim IdZprava As Integer = SpojeniDb.GetNextID("usp_zprava", "id_zprava", Db)

            Using CommD As New OleDbCommand(Sql, Db)
                CommD.Parameters.Add(New OleDbParameter("id_zprava", OleDbType.Integer)).Value = IdZprava
                CommD.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Vykaz.Rok
                CommD.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Vykaz.Obdobi
                CommD.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Vykaz.Ico
                CommD.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = PouziTypVykazu
                CommD.Parameters.Add(New OleDbParameter("xml_zprava", OleDbType.LongVarChar)).Value = XmlZprava
                CommD.Parameters.Add(New OleDbParameter("vytvoreno", OleDbType.Date)).Value = HodCas
                ' Left returns at most 30 characters of the login and a shorter login unchanged.
                CommD.Parameters.Add(New OleDbParameter("vytvoril", OleDbType.VarChar)).Value = Left(Bussines.PrihlasenaOsobaUSP.UzivatelFx.Login, 30)
                ' The global setting for the report's year decides whether the message is marked
                ' as holding amounts in crowns or in thousands.
                If Nastaveni.Globalni.CenyDoVykazuvKc(Vykaz.Rok) = True Then
                    CommD.Parameters.Add(New OleDbParameter("typ_castky_vykazu", OleDbType.SmallInt)).Value = Zprava.ETypCastkyVykazu.VKorunách
                Else
                    CommD.Parameters.Add(New OleDbParameter("typ_castky_vykazu", OleDbType.SmallInt)).Value = Zprava.ETypCastkyVykazu.VTisících
                End If


                CommD.ExecuteNonQuery()
            End Using

            Db.Close()

            IdVloz = IdZprava
        End Using

        ' Linking runs after the insert connection is closed. The first report is logged with the
        ' derived type, which may be CASH_KAP, and each optional extra report is logged with its
        ' own type, all pointing at the same message id.
        ZapisVytvoreniXmlZpravyVykazu(IdVloz, Vykaz, PouziTypVykazu)
        If DruhyVykaz IsNot Nothing Then

            ZapisVytvoreniXmlZpravyVykazu(IdVloz, DruhyVykaz, DruhyVykaz.InterniCisloTypu)
        End If

        If TretiVykaz IsNot Nothing Then
            ZapisVytvoreniXmlZpravyVykazu(IdVloz, TretiVykaz, TretiVykaz.InterniCisloTypu)
        End If

        Return IdVloz
    End Function

    ''' <summary>
    ''' Points the uc_vykaz_hlavicka row with Vykaz.ID at the message and then records the creation
    ''' action with the given type; when Vykaz is Nothing, it does nothing.
    ''' </summary>
    Private Shared Sub ZapisVytvoreniXmlZpravyVykazu(ByVal IdZprava As Integer, ByVal Vykaz As UcetniVykaz, ByVal InterniTypZpravy As TypVykazu.EOznaceniTypu)

        If Vykaz IsNot Nothing Then

            Using Db As New OleDbConnection(ConnectionKeeper.ConnString)
                ' Otevřu spojení
                Db.Open()

                Dim Sql As String
                Sql = "UPDATE uc_vykaz_hlavicka SET id_xml_zprava=? WHERE id_vykaz=?"

                Using CommD As New OleDbCommand(Sql, Db)
                    CommD.Parameters.Add(New OleDbParameter("id_xml_zprava", OleDbType.Integer)).Value = IdZprava
                    CommD.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = Vykaz.ID
                    CommD.ExecuteNonQuery()
                End Using

                Db.Close()

            End Using
            Vykaz.PridejAkciVykazu(AkceVykazu.EAkceVykazu.VytvořeníXmlZprávy, InterniTypZpravy)

        End If

    End Sub


    ''' <summary>
    ''' Uloží nová XML zpravu a vrátí její id. Uložení se musí řešit ve třídě List() protože se změna musí projevit do kolekce
    ''' kterou tato kolekce používá
    ''' </summary>
    ''' <param name="OZ">Objekt vykazu, do kterého se má XML zpráva připojit. Od něj se berou rok, obdobi, IČO</param>
    ''' <param name="XmlZprava">Text XML zprávy</param>
    ''' <remarks>Tabulky body, mapa nejsou typově propojeny s dalšími, takže je lze zde umístit</remarks>
    Public Shared Function UlozitNovouXMLZpravuOperativnihoZaznamu(ByVal OZ As OperativniZaznam, ByVal XmlZprava As String) As Integer
        ' Unlike the report variant, it takes the type straight from the record and reuses one
        ' command on one connection for both the insert and the header update.
        Dim IdVloz As Integer = 0
        Dim HodCas As DateTime = Now
        Dim Sql As String
        Sql = "INSERT INTO usp_zprava (id_zprava, rok , obdobi, ico, typ_vykazu,"
        Sql &= " xml_zprava, vytvoreno, vytvoril, typ_castky_vykazu) VALUES (?,?,?,?, ?,?,?,?,?)"

        Using Db As New OleDbConnection(ConnectionKeeper.ConnString)
            ' Otevřu spojení
            Db.Open()

            Dim IdZprava As Integer = SpojeniDb.GetNextID("usp_zprava", "id_zprava", Db)

            Using CommD As New OleDbCommand(Sql, Db)
                CommD.Parameters.Add(New OleDbParameter("id_zprava", OleDbType.Integer)).Value = IdZprava
                CommD.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = OZ.Rok
                CommD.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = OZ.Obdobi
                CommD.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = OZ.Ico
                CommD.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = OZ.InterniCisloTypu
                CommD.Parameters.Add(New OleDbParameter("xml_zprava", OleDbType.LongVarChar)).Value = XmlZprava
                CommD.Parameters.Add(New OleDbParameter("vytvoreno", OleDbType.Date)).Value = HodCas
                CommD.Parameters.Add(New OleDbParameter("vytvoril", OleDbType.VarChar)).Value = Left(Bussines.PrihlasenaOsobaUSP.UzivatelFx.Login, 30)
                If Nastaveni.Globalni.CenyDoVykazuvKc(OZ.Rok) = True Then
                    CommD.Parameters.Add(New OleDbParameter("typ_castky_vykazu", OleDbType.SmallInt)).Value = Zprava.ETypCastkyVykazu.VKorunách
                Else
                    CommD.Parameters.Add(New OleDbParameter("typ_castky_vykazu", OleDbType.SmallInt)).Value = Zprava.ETypCastkyVykazu.VTisících
                End If
                CommD.ExecuteNonQuery()

                ' The old nine positional parameters must be removed; otherwise they would be
                ' bound to the two placeholders of the UPDATE.
                CommD.Parameters.Clear()

                CommD.CommandText = "UPDATE uc_oper_zaznam_hlavicka SET id_xml_zprava=? WHERE id_oper_zaznam=?"
                CommD.Parameters.Add(New OleDbParameter("id_xml_zprava", OleDbType.Integer)).Value = IdZprava
                CommD.Parameters.Add(New OleDbParameter("id_oper_zaznam", OleDbType.Integer)).Value = OZ.ID
                CommD.ExecuteNonQuery()

                OZ.PridejAkciOperativnihoZaznamu(AkceVykazu.EAkceVykazu.VytvořeníXmlZprávy)
            End Using

            Db.Close()

            IdVloz = IdZprava

        End Using

        Return IdVloz
    End Function

    ''' <summary>
    ''' Uloží nová XML zpravu a vrátí její id. Uložení se musí řešit ve třídě List() protože se změna musí projevit do kolekce
    ''' kterou tato kolekce používá
    ''' </summary>
    ''' <param name="VykazPKZ">Objekt vykazu, do kterého se má XML zpráva připojit. Od něj se berou rok, obdobi, IČO</param>
    ''' <param name="XmlZprava">Text XML zprávy</param>
    ''' <remarks>Tabulky body, mapa nejsou typově propojeny s dalšími, takže je lze zde umístit</remarks>
    Public Shared Function UlozitNovouXMLZpravuPKZ(ByVal VykazPKZ As UcetniVykazPKZ, ByVal XmlZprava As String) As Integer
        ' Same flow as for the operative record, but the link is written into uc_vykaz_pkz and the
        ' action is logged with the PKZ report's type.
        Dim IdVloz As Integer = 0
        Dim HodCas As DateTime = Now
        Dim PouziTypVykazu As TypVykazu.EOznaceniTypu = VykazPKZ.InterniCisloTypu
        Dim Sql As String
        Sql = "INSERT INTO usp_zprava (id_zprava, rok , obdobi, ico, typ_vykazu,"
        Sql &= " xml_zprava, vytvoreno, vytvoril, typ_castky_vykazu) VALUES (?,?,?,?,?,?,?,?,?)"

        Using Db As New OleDbConnection(ConnectionKeeper.ConnString)
            ' Otevřu spojení
            Db.Open()

            Dim IdZprava As Integer = SpojeniDb.GetNextID("usp_zprava", "id_zprava", Db)

            Using CommD As New OleDbCommand(Sql, Db)
                CommD.Parameters.Add(New OleDbParameter("id_zprava", OleDbType.Integer)).Value = IdZprava
                CommD.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = VykazPKZ.Rok
                CommD.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = VykazPKZ.Obdobi
                CommD.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = VykazPKZ.Ico
                CommD.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = PouziTypVykazu
                CommD.Parameters.Add(New OleDbParameter("xml_zprava", OleDbType.LongVarChar)).Value = XmlZprava
                CommD.Parameters.Add(New OleDbParameter("vytvoreno", OleDbType.Date)).Value = HodCas
                CommD.Parameters.Add(New OleDbParameter("vytvoril", OleDbType.VarChar)).Value = Left(Bussines.PrihlasenaOsobaUSP.UzivatelFx.Login, 30)
                If Nastaveni.Globalni.CenyDoVykazuvKc(VykazPKZ.Rok) = True Then
                    CommD.Parameters.Add(New OleDbParameter("typ_castky_vykazu", OleDbType.SmallInt)).Value = Zprava.ETypCastkyVykazu.VKorunách
                Else
                    CommD.Parameters.Add(New OleDbParameter("typ_castky_vykazu", OleDbType.SmallInt)).Value = Zprava.ETypCastkyVykazu.VTisících
                End If

                CommD.ExecuteNonQuery()

                CommD.Parameters.Clear()

                CommD.CommandText = "UPDATE uc_vykaz_pkz SET id_xml_zprava=? WHERE id_vykaz=?"
                CommD.Parameters.Add(New OleDbParameter("id_xml_zprava", OleDbType.Integer)).Value = IdZprava
                CommD.Parameters.Add(New OleDbParameter("id_vykaz", OleDbType.Integer)).Value = VykazPKZ.ID
                CommD.ExecuteNonQuery()

                VykazPKZ.PridejAkciVykazu(AkceVykazu.EAkceVykazu.VytvořeníXmlZprávy, PouziTypVykazu)
            End Using

            Db.Close()

            IdVloz = IdZprava

        End Using

        Return IdVloz
    End Function

#End Region

#Region "Načítání zpráv do kolekce"


    ''' <summary>Vrací zprávy které jsou aktuální nebo odeslané/doručené</summary>
    Public Shared Function DejSeznamZpravSouhrnny(ByVal Rok As Short, ByVal Obdobi As Short, SeznamTypuVykazu As String, SeznamIco As String, ByVal Filtr As ZpravaList.EFiltrZprav, ByVal JenAktualni As Boolean) As ZpravaList
        Return prDejSeznamZprav(Rok, Obdobi, SeznamTypuVykazu, SeznamIco, Filtr, JenAktualni)

    End Function

    ''' <summary>Vrací zprávy které ke generování vzniknou k odeslání</summary>
    Public Shared Function DejSeznamZpravPripravenychKOdeslani(ByVal Rok As Short, ByVal Obdobi As Short, SeznamTypuVykazu As String, SeznamIco As String) As ZpravaList
        ' Asks for every message not yet put into an envelope, without the latest-only
        ' restriction; this filter is also the one that makes prDejSeznamZprav drop rows for types
        ' the organisation does not compile.
        Return prDejSeznamZprav(Rok, Obdobi, SeznamTypuVykazu, SeznamIco, ZpravaList.EFiltrZprav.NevlozeneDoObalky, False)

    End Function

    ''' <summary>
    ''' Counts messages not yet in an envelope for the current accounting period returned by
    ''' UcetniObdobi.VratUcetniObdobi. It applies no organisation or type filter and no check of
    ''' which report types the organisation compiles.
    ''' </summary>
    Public Shared Function DejpocetZpravKOdeslani(ByVal JenAktualni As Boolean) As Integer
        Dim kol As Integer

        Dim obdobi As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)
        Dim Sql As String
        Sql = "SELECT COUNT(*)"
        Sql &= " FROM usp_zprava  WHERE rok = ? AND obdobi = ?"
        Sql &= " AND vlozeno_do_obalky IS NULL"
        If JenAktualni = True Then
            ' Among the messages of the period, the one with the largest id_zprava for each ico
            ' and report type is taken as the current one.
            Sql &= " AND id_zprava IN (SELECT MAX(id_zprava) FROM usp_zprava WHERE rok = ? AND obdobi = ? "
            Sql &= " GROUP BY ico, typ_vykazu)"
        End If

        Using Db As New OleDbConnection(ConnectionKeeper.ConnString)
            Db.Open()
            Using Comm As New OleDbCommand(Sql, Db)
                Comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = obdobi.Rok
                Comm.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = obdobi.Obdobi
                If JenAktualni = True Then
                    ' The subquery has its own two placeholders, which come after the outer pair,
                    ' so the year and period are bound a second time.
                    Comm.Parameters.Add(New OleDbParameter("rok1", OleDbType.SmallInt)).Value = obdobi.Rok
                    Comm.Parameters.Add(New OleDbParameter("obdobi1", OleDbType.SmallInt)).Value = obdobi.Obdobi
                End If

                kol = DbVal.ToInt(Comm.ExecuteScalar)

            End Using

            Db.Close()

        End Using
        Return kol
    End Function

    ''' <summary>
    ''' Only the year and period are bound as parameters; the report type and ICO lists are inlined
    ''' after prOverSeznam filters them. The subquery repeats the ICO filter but not the type
    ''' filter, so the latest message per ico and type is chosen before the outer type filter
    ''' applies. Results come back newest first.
    ''' </summary>
    Private Shared Function prDejSeznamZprav(ByVal Rok As Short, ByVal Obdobi As Short, SeznamTypuVykazu As String, SeznamIco As String, ByVal Filtr As ZpravaList.EFiltrZprav, ByVal JenAktualni As Boolean) As ZpravaList
        Dim kol As New ZpravaList

        Dim Sql As String
        Sql = "SELECT id_zprava, rok, obdobi, ico, typ_vykazu, "
        Sql &= " vytvoreno, vytvoril,vlozeno_do_obalky, typ_castky_vykazu"
        Sql &= " FROM usp_zprava  WHERE rok = ? AND obdobi = ?"
        If Len(SeznamTypuVykazu) > 0 Then
            sql &= " AND typ_vykazu IN (" & prOverSeznam(SeznamTypuVykazu) & ")"

        End If
        If Len(SeznamIco) > 0 Then
            sql &= " AND ico IN (" & prOverSeznam(SeznamIco) & ")"
        End If

        Select Case Filtr
            Case EFiltrZprav.VlozeneDoObalky
                Sql &= " AND vlozeno_do_obalky IS NOT NULL"
            Case EFiltrZprav.NevlozeneDoObalky
                Sql &= " AND vlozeno_do_obalky IS NULL"
        End Select
        If JenAktualni = True Then
            Sql &= " AND id_zprava IN (SELECT MAX(id_zprava) FROM usp_zprava WHERE rok = ? AND obdobi = ? "
            If Len(SeznamIco) > 0 Then Sql &= " AND ico IN (" & prOverSeznam(SeznamIco) & ")"
            Sql &= " GROUP BY ico, typ_vykazu)"
        End If
        Sql &= " ORDER BY vytvoreno DESC"

        Using Db As New OleDbConnection(ConnectionKeeper.ConnString)
            ' Otevřu spojení
            Db.Open()

            Using Comm As New OleDbCommand(Sql, Db)
                Comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                Comm.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                If JenAktualni = True Then
                    Comm.Parameters.Add(New OleDbParameter("rok1", OleDbType.SmallInt)).Value = Rok
                    Comm.Parameters.Add(New OleDbParameter("obdobi1", OleDbType.SmallInt)).Value = Obdobi
                End If

                Using readerVystup As OleDbDataReader = Comm.ExecuteReader()
                    With readerVystup
                        Dim TypVykaz As TypVykazu.EOznaceniTypu
                        Dim VyhovujeFilteru As Boolean = True
                        Dim ico As Decimal
                        Dim uj As UcetniJednotka = Nothing
                        ' sem se ukládají ičo, pro jejichž zprávy ještě neexistuje objekt, obsahující vypsané zprávy a jejich čast
                        Dim ICAParKontrolujici As New System.Collections.Generic.List(Of UcetniJednotka)
                        ico = 0
                        Do While .Read
                            ' Column indexes follow the SELECT order: 0 id, 1 year, 2 period, 3
                            ' ico, 4 type, 5 created, 6 author, 7 envelope, 8 amount type.
                            TypVykaz = DbVal.ToShort(.Item(4))
                            ' ICO is read as text and turned into a number with Val, matching the
                            ' numeric comparison against the cached organisations' ICO below.
                            ico = Val(DbVal.ToStr(.Item(3)))

                            If Filtr = EFiltrZprav.NevlozeneDoObalky Then


                                ' najdu organizaci
                                ' projdu organizace, jejichž objekt jezte neexistuje
                                uj = ICAParKontrolujici.Find(Function(itemUj As UcetniJednotka) CDec(Val(itemUj.ICO)) = ico)
                                If uj Is Nothing Then
                                    uj = New UcetniJednotka(ico)
                                    ICAParKontrolujici.Add(uj)
                                End If
                                ' A message not yet in an envelope is kept only when its
                                ' organisation compiles that report type for the row's year.
                                VyhovujeFilteru = uj.OrganizaceSestavujeTypVykazuACast(DbVal.ToInt(.Item(1)), TypVykaz, 0)

                            Else
                                VyhovujeFilteru = True
                            End If

                            If VyhovujeFilteru = True Then
                                ' A DBNull envelope becomes Nothing, and a missing amount type
                                ' becomes Nezjištěno; IIf evaluates both branches, which is
                                ' harmless here because both only read the current row.
                                kol.Add(New Zprava(DbVal.ToInt(.Item(0)), DbVal.ToShort(.Item(1)), DbVal.ToShort(.Item(2)),
                                                   DbVal.ToStr(.Item(3)), TypVykaz, Nothing, DbVal.ToDate(.Item(5)),
                                                   DbVal.ToStr(.Item(6)), IIf(.Item(7) Is DBNull.Value, Nothing, .Item(7)),
                                                   IIf(.Item(8) Is DBNull.Value, Zprava.ETypCastkyVykazu.Nezjištěno, .Item(8))))
                            End If

                        Loop
                    End With
                End Using
            End Using

            Db.Close()
        End Using

        Return kol


    End Function

    ''' <summary>Ze seznamu hodnot oddělených čárkou ponechá jen číselné hodnoty (případně v apostrofech)</summary>
    Private Shared Function prOverSeznam(ByVal Seznam As String) As String
        ' Splits on commas, trims each item, and strips one pair of enclosing apostrophes; an item
        ' survives only if it is non-empty and made of the digits 0 to 9, and it regains its
        ' apostrophes if it had them. For example, "12, '345', abc, '', '6a'" becomes "12,'345'",
        ' while signs and decimal points are rejected.
        Dim Polozky As New List(Of String)
        For Each Polozka As String In Split(Seznam, ",")
            Dim Hodnota As String = Trim(Polozka)
            Dim VApostrofech As Boolean = Len(Hodnota) > 1 AndAlso Hodnota.StartsWith("'") AndAlso Hodnota.EndsWith("'")
            If VApostrofech Then Hodnota = Mid(Hodnota, 2, Len(Hodnota) - 2)
            If Len(Hodnota) > 0 AndAlso Not (Hodnota Like "*[!0-9]*") Then
                Polozky.Add(If(VApostrofech, "'" & Hodnota & "'", Hodnota))
            End If
        Next
        ' With no value left, NULL keeps the IN list valid and matches no row.
        Return If(Polozky.Count > 0, Strings.Join(Polozky.ToArray(), ","), "NULL")
    End Function

#End Region

    ''' <summary>
    ''' Vsechny adds no envelope condition, and the other two test vlozeno_do_obalky for NOT NULL or
    ''' NULL; only NevlozeneDoObalky also triggers the per-organisation report type check while
    ''' loading.
    ''' </summary>
    Public Enum EFiltrZprav As Integer
        Vsechny
        VlozeneDoObalky
        NevlozeneDoObalky
    End Enum

End Class
