' Loads, creates and updates envelope rows in usp_obalka, together with their action log in
' usp_akce_obalky and their inbox states in usp_inbox_zprava_stav. One constructor takes values
' already in memory. Two others read one row by id or by tran_id and also build the linked Zprava,
' and Ico and TypVykazu are copied from that Zprava. The other methods read actions and inbox
' states, append an action inside a transaction, and write the stav column. Each query written out
' here opens its own OleDbConnection from ConnectionKeeper.ConnString, while the lazy XML load
' goes through DbVal.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb
Imports System.Collections.Generic

''' <summary>Obalka ve funkci vstupniho nebo vystupniho adresare</summary>
Public Class Obalka

    ''' <summary>
    ''' Database key of the envelope; every query, insert and update below filters by it, so it must
    ''' be set before those methods run.
    ''' </summary>
    Private _Id As Integer
    Private _TranId As Guid
    ''' <summary>
    ''' Nothing means the XML is not loaded yet; the XmlObalka property then fetches it from the
    ''' database on first read.
    ''' </summary>
    Private _XmlObalka As String 'nemáme důvod udržovat ve více instancích
    Private _ZO As ZodpovednaOsoba
    Private _DatumCas As DateTime
    Private _Zprava As Zprava
    ''' <summary>
    ''' Starts as Nezjisteno, so an instance whose id or tran_id matched no row keeps that state,
    ''' while the other fields stay at their type defaults.
    ''' </summary>
    Private _Stav As EStavObalky = EStavObalky.Nezjisteno
    ''' <summary>
    ''' _Ico and _TypVykazu are copies taken from _Zprava when the instance is built, not read
    ''' through it later.
    ''' </summary>
    Private _Ico As String
    Private _TypVykazu As TypVykazu.EOznaceniTypu

    ''' <summary>pro nové obálky (točí se nám v paměti) vyžadujeme kompletace - datumCas atd.</summary>
    ''' <remarks>Je zbytečné pokoušet se provádět čtení stavu obálky v db při konstruování (je to prázdná obálka, pro kterou stav
    ''' reprezentuje jiný proces než načtení z databáze.</remarks>
    Public Sub New(ByVal Id As Integer, ByVal TranId As Guid, ByVal XmlObalka As String, ByVal ZO As ZodpovednaOsoba, ByVal DatumCas As DateTime, ByVal Zprava As Zprava, ByVal Stav As EStavObalky)

        ' Values are stored as given and nothing is read from or written to the database, so the
        ' caller is responsible for a consistent Stav.
        Me._Id = Id
        Me._TranId = TranId
        Me._XmlObalka = XmlObalka
        Me._ZO = ZO
        Me._DatumCas = DatumCas
        Me._Zprava = Zprava
        ' Zprava must not be Nothing, because Ico and TypVykazu are read from it at once.
        Me._Ico = Me._Zprava.Ico
        Me._TypVykazu = Me._Zprava.TypVykazu

        Me._Stav = Stav
    End Sub

    ''' <summary>Konstruktor načítající obálku z DB</summary>
    Public Sub New(ByVal IdObalky As Integer)

        ' Column order here matches the Item indexes 0 to 4 used below.
        Dim sSql As String = "SELECT tran_id,xml_obalka,id_zodpovedna_osoba,obalka_vytvoreno,stav"
        sSql &= " FROM usp_obalka WHERE id_obalka = ?"

        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()
            Using oCommand As New OleDbCommand(sSql, oConnection)
                ' OleDb binds ? placeholders by position, so the parameter name is only a label.
                oCommand.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = IdObalky
                Using oReader As OleDbDataReader = oCommand.ExecuteReader
                    ' With no matching row the body never runs and the fields keep their defaults;
                    ' with several rows the last one read wins.
                    While oReader.Read

                        Me._Id = IdObalky 'znám
                        ' tran_id is read as text and parsed into a Guid, so a value not in Guid
                        ' format throws here.
                        Me._TranId = New Guid(oReader.Item(0).ToString)
                        Me._XmlObalka = DbFunkce.DbNaString(oReader.Item(1))
                        Me._ZO = New ZodpovednaOsoba(CInt(oReader.Item(2)))
                        Me._DatumCas = DbFunkce.DbNaDatum(oReader.Item(3))

                        ' A NULL stav becomes Nezjisteno (-1); otherwise the stored number is
                        ' taken as the enum value.
                        Me._Stav = CInt(IIf((oReader.Item(4) Is DBNull.Value), EStavObalky.Nezjisteno, (oReader.Item(4))))

                        ' The linked Zprava is loaded by the same id, which makes another database
                        ' call while this reader is still open.
                        Me._Zprava = New Zprava(IdObalky)
                        Me._Ico = Me._Zprava.Ico
                        Me._TypVykazu = Me._Zprava.TypVykazu

                    End While
                    oReader.Close()
                End Using
            End Using
            oConnection.Close()
        End Using
    End Sub

    ''' <summary>Konstruktor pro načtení na základě trans_id (to je unikátní)
    ''' Má uživatel prostředky jak zjistit id, jen na trans_id ví, proto pohodlní
    ''' - potřebujeme pro dávku 1005 načíst, eventuelně ještě danou obálku!
    ''' </summary>
    ''' <param name="TranId">Guid jako string</param>
    Public Sub New(ByVal TranId As String)

        ' Same load as by id, but keyed by the tran_id text; id_obalka is selected first, which
        ' shifts every Item index below up by one.
        Dim sSql As String = "SELECT id_obalka, tran_id,xml_obalka,id_zodpovedna_osoba,obalka_vytvoreno,stav"
        sSql &= " FROM usp_obalka WHERE tran_id = ?"

        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()
            Using oCommand As New OleDbCommand(sSql, oConnection)
                ' tran_id is compared exactly as passed, unlike DejIdObalkyDleTransactionId, which
                ' lowercases both sides.
                oCommand.Parameters.Add(New OleDbParameter("tran_id", OleDbType.VarChar)).Value = TranId
                Using oReader As OleDbDataReader = oCommand.ExecuteReader
                    While oReader.Read

                        ' The id read here is then used to load the linked Zprava.
                        Me._Id = DbFunkce.DbNaInt(oReader.Item(0)) 'ani ho neznáme, nem měl jak vyplnit - vazba ne
                        Me._TranId = New Guid(oReader.Item(1).ToString)
                        Me._XmlObalka = DbFunkce.DbNaString(oReader.Item(2))
                        Me._ZO = New ZodpovednaOsoba(CInt(oReader.Item(3)))
                        Me._DatumCas = DbFunkce.DbNaDatum(oReader.Item(4))

                        Me._Stav = CInt(IIf((oReader.Item(5) Is DBNull.Value), EStavObalky.Nezjisteno, (oReader.Item(5))))

                        Me._Zprava = New Zprava(Me._Id)
                        Me._Ico = Me._Zprava.Ico
                        Me._TypVykazu = Me._Zprava.TypVykazu

                    End While
                    oReader.Close()
                End Using

            End Using
            oConnection.Close()
        End Using
    End Sub

    Public ReadOnly Property Id() As Integer
        Get
            Return Me._Id
        End Get
    End Property

    Public ReadOnly Property TranId() As Guid
        Get
            Return (Me._TranId)
        End Get
    End Property

    Public ReadOnly Property XmlObalka() As String
        Get
            ' Only a Nothing field triggers the load, not an empty string; if the query returns
            ' Nothing the field stays Nothing and the next read queries again.
            If (Me._XmlObalka Is Nothing) Then
                Me.naplnXmlProperty()
            End If
            Return (Me._XmlObalka)
        End Get
    End Property

    Public ReadOnly Property ZO() As ZodpovednaOsoba
        Get
            Return (Me._ZO)
        End Get
    End Property

    Public ReadOnly Property DatumCas() As DateTime
        Get
            Return (Me._DatumCas)
        End Get
    End Property

    Public ReadOnly Property Zprava() As Zprava
        Get
            Return (Me._Zprava)
        End Get
    End Property

    ''' <summary>
    ''' Příznak stavu obálky
    ''' </summary>
    Public ReadOnly Property Stav() As EStavObalky
        Get
            ' Returns the cached value only; SetStavObalky writes the database without changing
            ' it.
            Return (Me._Stav)
        End Get
    End Property

    Public ReadOnly Property Ico() As String
        Get
            Return (Me._Ico)
        End Get
    End Property

    Public ReadOnly Property TypVykazu() As TypVykazu.EOznaceniTypu
        Get
            Return (Me._TypVykazu)
        End Get
    End Property

    ''' <summary>Dej seznam akcí patřící k obálce</summary>
    Public Function DejSeznamAkciObalky(TypAkce As AkceObalky.ETypAkce) As List(Of AkceObalky)
        ' The optional typ_akce filter is added to the SQL text and to the parameter list under
        ' the same condition, since OleDb matches parameters by position.
        Dim oList As New List(Of AkceObalky)
        Dim sSql As String = "SELECT id_akce_obalky, typ_akce, id_zodpovedna_osoba, vytvoreno, popis"
        sSql &= " FROM usp_akce_obalky WHERE id_obalka=?"
        ' bez_vyberu means no filter, so all actions of the envelope are returned.
        If TypAkce <> AkceObalky.ETypAkce.bez_vyberu Then
            sSql &= " AND typ_akce=?"
        End If
        ' Oldest action first.
        sSql &= " ORDER BY vytvoreno"
        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()

            Using oCommand As New OleDbCommand(sSql, oConnection)
                oCommand.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = Me.Id
                If TypAkce <> AkceObalky.ETypAkce.bez_vyberu Then
                    oCommand.Parameters.Add(New OleDbParameter("typ_akce", OleDbType.SmallInt)).Value = TypAkce
                End If
                Using oReader As OleDbDataReader = oCommand.ExecuteReader
                    While oReader.Read
                        ' Each row becomes an AkceObalky tied to this envelope's id, with the
                        ' responsible person loaded by its id.
                        oList.Add(New AkceObalky( _
                        DbFunkce.DbNaInt(oReader.Item(0)), _
                        Me.Id, _
                        CType(oReader.Item(1), AkceObalky.ETypAkce), _
                        New ZodpovednaOsoba(CInt(oReader.Item(2))), _
                        DbFunkce.DbNaDatum(oReader.Item(3)), _
                        DbFunkce.DbNaString(oReader.Item(4)) _
                        ))
                    End While
                    oReader.Close()
                End Using
            End Using
            oConnection.Close()
        End Using
        Return oList
    End Function

    'Přetížení. Vrací všechny akce.
    Public Function DejSeznamAkciObalky() As List(Of AkceObalky)
        Return DejSeznamAkciObalky(AkceObalky.ETypAkce.bez_vyberu)
    End Function

    ''' <summary>Dej poslední akci patřící k obálce</summary>
    Public Function DejPosledniAkciObalky() As AkceObalky
        Dim oAkce As AkceObalky = Nothing
        Dim sSql As String = "SELECT id_akce_obalky, typ_akce, id_zodpovedna_osoba, vytvoreno, popis"
        sSql &= " FROM usp_akce_obalky ao WHERE ao.id_obalka=?"
        ' The correlated subquery keeps only the row or rows with the latest vytvoreno for this
        ' envelope.
        sSql &= " AND vytvoreno = (SELECT MAX(vytvoreno) FROM usp_akce_obalky WHERE id_obalka=ao.id_obalka)"

        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()

            Using oCommand As New OleDbCommand(sSql, oConnection)
                oCommand.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = Me.Id
                Using oReader As OleDbDataReader = oCommand.ExecuteReader
                    ' If several actions share the latest timestamp, the loop keeps the last one
                    ' read; with no actions the method returns Nothing.
                    While oReader.Read

                        oAkce = New AkceObalky( _
                        CInt(oReader.Item(0)), _
                        Me.Id, _
                        CType(oReader.Item(1), AkceObalky.ETypAkce), _
                        New ZodpovednaOsoba(CInt(oReader.Item(2))), _
                        CDate(oReader.Item(3)), _
                        If(oReader.IsDBNull(4), Nothing, CStr(oReader.Item(4))) _
                        )

                    End While
                    oReader.Close()
                End Using
            End Using
            oConnection.Close()
        End Using

        Return oAkce
    End Function

    ''' <summary>
    '''   zpravy spjate s obalkou a ve stavu (InboxZpraveStav) - přístupné ZO
    '''   dotaz stahuje všechny instance, jak v DELVD, tak i následně vůči PROCOK
    '''   - nechávat na uživateli, co se mu bude líbit
    ''' </summary>
    Public Function DejSeznamZpravStavKObalce(ByVal PocetDni As Int16) As List(Of InboxStavZpracovani)
        Dim oList As New List(Of InboxStavZpracovani)
        Dim sSql As String = "SELECT id_inbox_zprava_stav, zprava_stav_id, stav_id, stav_nazev, stav_popis, stav_typ, ref_id_prenosu, datum_vytvoreni"

        ' The day window is a SQL fragment from DbFunkce.SQLPocetDniKDnesku, appended to the text
        ' rather than bound as a parameter.
        sSql &= " FROM usp_inbox_zprava_stav WHERE id_obalka=? AND " & DbFunkce.SQLPocetDniKDnesku("datum_vytvoreni", PocetDni)
        sSql &= " ORDER BY datum_vytvoreni"

        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()
            Using oCommand As New OleDbCommand(sSql, oConnection)
                oCommand.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = Me.Id
                Using oReader As OleDbDataReader = oCommand.ExecuteReader
                    While oReader.Read
                        ' Columns are read by name, so the select list order does not matter here;
                        ' the constructor takes them in a different order from the select list.
                        oList.Add(New InboxStavZpracovani( _
                         DbFunkce.DbNaString(oReader("stav_id")), _
                         DbFunkce.DbNaString(oReader("stav_nazev")), _
                         DbFunkce.DbNaString(oReader("stav_popis")), _
                         DbFunkce.DbNaString(oReader("stav_typ")), _
                         DbFunkce.DbNaString(oReader("ref_id_prenosu")), _
                         DbFunkce.DbNaDatum(oReader("datum_vytvoreni")), _
                         DbFunkce.DbNaString(oReader("zprava_stav_id")), _
                         DbFunkce.DbNaInt(oReader("id_inbox_zprava_stav")) _
                        ))
                    End While
                    oReader.Close()
                End Using
            End Using
            oConnection.Close()
        End Using
        Return oList
    End Function

    ''' <summary>Aktualizace příznaku stav obalky</summary>
    Public Sub SetStavObalky(ByVal Stav As EStavObalky)
        ' Writes stav as a SmallInt; an instance read before this call still reports the old Stav
        ' until it is loaded again.
        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()

            Dim sSql As String = "UPDATE usp_obalka SET stav=? WHERE id_obalka=?"

            Using oCommand As New OleDbCommand(sSql, oConnection)
                oCommand.Parameters.Add(New OleDbParameter("stav", OleDbType.SmallInt)).Value = Stav
                oCommand.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = Me.Id
                oCommand.ExecuteNonQuery()
            End Using
            oConnection.Close()
        End Using
    End Sub

    ''' <summary>Detekce výstupní stavu obálky na základě vazeb na InboxZpravaStav</summary>
    <Obsolete("Nahrazeno property Stav", True)>
    Public Function DejStavObalky() As EStavObalky
        ' Obsolete with error set, so any call fails to compile; the body derives a state from the
        ' latest action and the latest inbox state instead of reading the stored stav column.
        Dim eStav As EStavObalky

        Dim sSql As String = "SELECT ao.typ_akce, ao.vytvoreno, iz.stav_id, iz.datum_vytvoreni"
        sSql &= " FROM usp_akce_obalky ao"
        sSql &= " JOIN usp_inbox_zprava_stav iz ON (iz.id_obalka=ao.id_obalka "
        sSql &= " AND iz.datum_vytvoreni=(SELECT MAX(datum_vytvoreni) FROM usp_inbox_zprava_stav WHERE id_obalka=iz.id_obalka))"
        sSql &= " WHERE ao.id_obalka = ?"
        sSql &= " AND ao.vytvoreno=(SELECT MAX(vytvoreno) FROM usp_akce_obalky WHERE id_obalka=ao.id_obalka)"
        sSql &= " UNION"
        ' This half has no MAX filter, so every action of an envelope without inbox states comes
        ' back, and the loop's last row decides.
        sSql &= " SELECT ao.typ_akce, ao.vytvoreno, NULL, NULL"
        sSql &= " FROM usp_akce_obalky ao"
        sSql &= " WHERE ao.id_obalka = ?"
        sSql &= " AND NOT EXISTS (SELECT * FROM usp_inbox_zprava_stav WHERE id_obalka = ao.id_obalka)"

        'Union musí zajistit detekci případů, kdy objekt Obalky už existuje, ale není dosud subjektem InboxZpravaStav,
        'tzn. ještě není žádné jednání s CSUIS.

        eStav = EStavObalky.Nezjisteno
        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()
            Using oCommand As New OleDbCommand(sSql, oConnection)

                ' The same id is bound twice because the query has two ? placeholders; duplicate
                ' names do no harm because binding is positional.
                oCommand.Parameters.Add(New OleDbParameter("ao.id_obalka", OleDbType.Integer)).Value = Me.Id
                oCommand.Parameters.Add(New OleDbParameter("ao.id_obalka", OleDbType.Integer)).Value = Me.Id
                Using oReader As OleDbDataReader = oCommand.ExecuteReader
                    While oReader.Read

                        ' A NULL stav_id comes from the second half of the UNION, so the state
                        ' depends on the action type alone.
                        If IsDBNull(oReader("stav_id")) Then
                            If Not IsDBNull(oReader("typ_akce")) Then
                                eStav = StavObalkyDleTypuPosledniAkce(CType(oReader("typ_akce"), AkceObalky.ETypAkce))
                            Else
                                eStav = EStavObalky.Nezjisteno
                            End If
                        Else
                            Select Case (oReader("stav_id"))
                                Case "DELVD", "VVKOK", "MVKOK"
                                    eStav = EStavObalky.VeZpracovaniCsuis
                                Case "PROCOK"
                                    eStav = EStavObalky.ZPRACOVANAvCsuis
                                Case Else
                                    ' For any other stav_id the newer event wins: an inbox state
                                    ' at 10:05 against an action at 10:00 gives
                                    ' ChybaZpracovaniCsuis, while an action at 10:10 falls back to
                                    ' the action mapping; equal times count for the inbox side.
                                    If oReader("datum_vytvoreni") >= oReader("vytvoreno") Then
                                        eStav = EStavObalky.ChybaZpracovaniCsuis
                                    ElseIf Not IsDBNull(oReader("typ_akce")) Then
                                        eStav = StavObalkyDleTypuPosledniAkce(CType(oReader("typ_akce"), AkceObalky.ETypAkce))
                                    Else
                                        eStav = EStavObalky.Nezjisteno
                                    End If
                            End Select
                        End If
                    End While
                    oReader.Close()
                End Using
            End Using
            oConnection.Close()
        End Using

        'vždy rovnou nastavme příznak stav
        Me._Stav = eStav

        Return eStav
    End Function

    ''' <summary>
    ''' Maps an action type to the state it leaves the envelope in, e.g. Zasifrovani gives
    ''' Zasifrovana (7); any type not listed, bez_vyberu included, gives Nezjisteno.
    ''' </summary>
    Private Function StavObalkyDleTypuPosledniAkce(TypAkce As AkceObalky.ETypAkce) As EStavObalky
        Dim eStav As EStavObalky
        Select Case TypAkce
            Case AkceObalky.ETypAkce.InboxChyba : eStav = EStavObalky.ChybaZpracovaniCsuis
            Case AkceObalky.ETypAkce.InboxOK : eStav = EStavObalky.ZPRACOVANAvCsuis
            Case AkceObalky.ETypAkce.InboxZpracovavaSe : eStav = EStavObalky.VeZpracovaniCsuis
            Case AkceObalky.ETypAkce.NeuspesneOdeslani : eStav = EStavObalky.ChybaOdeslaniDoCsuis
            Case AkceObalky.ETypAkce.OdesláníDoCsuis : eStav = EStavObalky.OdeslanaDoCsuis
            Case AkceObalky.ETypAkce.UlozeniSouboru : eStav = EStavObalky.UlozenaDoSouboru
            Case AkceObalky.ETypAkce.UloženíZašifrovanéhoSouboru : eStav = EStavObalky.UlozenaVZasifrovanemSouboru
            Case AkceObalky.ETypAkce.Vytvoreni : eStav = EStavObalky.Vytvorena
            Case AkceObalky.ETypAkce.Zasifrovani : eStav = EStavObalky.Zasifrovana
            Case Else
                eStav = EStavObalky.Nezjisteno
        End Select
        Return eStav
    End Function

    ''' <summary>
    ''' Matches tran_id ignoring letter case on both sides and returns 0 when no row matches,
    ''' because ExecuteScalar then yields Nothing and CInt(Nothing) is 0.
    ''' </summary>
    Public Shared Function DejIdObalkyDleTransactionId(ByVal TranId As String) As Integer
        Dim id As Integer = 0
        Dim sSql As String = "SELECT id_obalka FROM usp_obalka WHERE LOWER(tran_id) = ?"
        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()
            Using oCommand As New OleDbCommand(sSql, oConnection)
                oCommand.Parameters.Add(New OleDbParameter("tran_id", OleDbType.Char)).Value = LCase(TranId)
                id = CInt(oCommand.ExecuteScalar)
            End Using
            oConnection.Close()
        End Using
        Return id
    End Function

    ''' <summary>
    ''' Values fall from Vytvorena (9) to ZPRACOVANAvCsuis (1), with Nezjisteno at -1. The alias
    ''' members share these numbers, so a stored value cannot tell an alias from its original name.
    ''' </summary>
    Public Enum EStavObalky
        Vytvorena = 9
        UlozenaDoSouboru = 8
        Zasifrovana = 7
        UlozenaVZasifrovanemSouboru = 6
        ChybaOdeslaniDoCsuis = 5
        OdeslanaDoCsuis = 4
        VeZpracovaniCsuis = 3
        ChybaZpracovaniCsuis = 2
        ZPRACOVANAvCsuis = 1
        Nezjisteno = -1
        ' The same values under the names the main program (058) uses. DataVygenerovana: the inbox reports the data generated.
        NeplatnaXML = Nezjisteno
        Ulozena = UlozenaDoSouboru
        XmlVlozeno = Vytvorena
        XM6Ulozeno = UlozenaVZasifrovanemSouboru
        DataAkceptovana = ZPRACOVANAvCsuis
        ZpracovanoSUchybami = ChybaZpracovaniCsuis
        DataVygenerovana = 0
    End Enum

    ''' <summary>Pridani akce obalky</summary>
    Public Function PridatAkciObalky(ByVal TypAkce As AkceObalky.ETypAkce, Optional ByVal Popis As String = "") As Integer
        ' Inserts one action stamped with the current time and the logged-in person from
        ' PrihlasenaOsobaUSP, and returns the new id, or 0 on any failure.
        Dim id As Integer = Nothing
        Dim Vytvoreno As DateTime = Now
        Dim sSql As String = "INSERT INTO usp_akce_obalky (id_akce_obalky,id_obalka,typ_akce,"
        sSql &= "id_zodpovedna_osoba,vytvoreno,popis) VALUES (?,?,?, ?,?,?)"
        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            Dim oTran As OleDbTransaction = Nothing
            Try
                oConnection.Open()
                oTran = oConnection.BeginTransaction(IsolationLevel.ReadCommitted)
                ' The next id is taken inside the same transaction as the insert, so both are
                ' committed or rolled back together.
                id = CInt(SpojeniDb.GetNextID("usp_akce_obalky", "id_akce_obalky", oConnection, oTran))
                Using oCommand As New OleDbCommand(sSql, oConnection)
                    oCommand.Transaction = oTran
                    oCommand.Parameters.Add(New OleDbParameter("id_akce_obalky", OleDbType.Integer)).Value = id
                    oCommand.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = Me.Id
                    oCommand.Parameters.Add(New OleDbParameter("typ_akce", OleDbType.SmallInt)).Value = TypAkce
                    oCommand.Parameters.Add(New OleDbParameter("id_zodpovedna_osoba", OleDbType.Integer)).Value = PrihlasenaOsobaUSP.ZodpovednaOsoba.Id
                    oCommand.Parameters.Add(New OleDbParameter("vytvoreno", OleDbType.Date)).Value = Vytvoreno
                    ' Popis gets a trailing space and is cut to 255 characters, so the default
                    ' empty text is stored as a single space.
                    oCommand.Parameters.Add(New OleDbParameter("popis", OleDbType.VarChar)).Value = Left(Popis & " ", 255)
                    oCommand.ExecuteNonQuery()
                End Using
                oTran.Commit()
                oConnection.Close()
                Return id
            Catch ex As Exception
                Try
                    ' Errors are shown in a message box and not rethrown; the inner Try swallows
                    ' any failure of the rollback itself, including when Open failed and no
                    ' transaction was begun.
                    MsgBox("Nastala chyba při zápisu akce obálky" & vbCrLf & ex.Message & If(ex.InnerException Is Nothing, "", vbCrLf & ex.InnerException.Message), MsgBoxStyle.Exclamation, "Pozor")
                    oTran.Rollback()
                Catch
                End Try
            End Try
        End Using
        ' Reached only through the Catch path, because success returns inside the Try.
        Return 0
    End Function

    <Obsolete("Nepoužívá se - odstraněno z DB", True)>
    Friend Sub UlozSifrovanouObalku(ByVal PoleBajtu() As Byte)
        ' Obsolete with error set, so it cannot be called; the body writes the encrypted bytes and
        ' then logs a Zasifrovani action through PridatAkciObalky.
        Dim sSql As String = "UPDATE usp_obalka SET xml_encrypted=? WHERE id_obalka=?"
        Using oConnection As New OleDbConnection(ConnectionKeeper.ConnString)
            oConnection.Open()
            Using oCommand As New OleDbCommand(sSql, oConnection)
                oCommand.Parameters.Add(New OleDbParameter("xml_encrypted", OleDbType.VarBinary)).Value = PoleBajtu
                oCommand.Parameters.Add(New OleDbParameter("id_obalka", OleDbType.Integer)).Value = Me.Id
                oCommand.ExecuteNonQuery()
            End Using
            oConnection.Close()
        End Using
        Me.PridatAkciObalky(AkceObalky.ETypAkce.Zasifrovani)
    End Sub

    ''' <summary>Dotaz do db na nacteni xml-atributu obalky</summary>
    Private Sub naplnXmlProperty()
        Dim result As Object
        ' The id is joined into the SQL text rather than bound; being an Integer, it contributes
        ' only digits and possibly a minus sign.
        result = DbVal.dejVysledekDotazu("SELECT xml_obalka FROM usp_obalka WHERE id_obalka = " + Me.Id.ToString)
        If result IsNot Nothing Then
            Me._XmlObalka = result.ToString
        End If
    End Sub


End Class
