' Turns arrays of column values, each paired with a parallel array of column descriptions, into
' INSERT, UPDATE and DELETE statements, and runs them on one open ADO.NET connection. The
' constructor opens the connection and records the database kind, which GetMaxId reads to pick the
' NULL-replacement function. ZapsatDoDbPodleStavu reads an object's state and calls the matching
' write method, then moves the state on. Every command is enlisted in the shared mTransakce when
' one is open. The three Transakce methods keep a nesting counter, so only the outermost start and
' commit touch the real transaction.
Imports System
Imports System.Data
Imports System.Data.OracleClient

Imports Syvafen.Fenix
Imports Syvafen.Fenix.Spol
Imports System.Runtime.InteropServices

Public Class CDbServer
    Private Const conNazTridy As String = "CDbServer."
    Public Enum enTypDatabaze
        enTypDatabaze_neurcen = 0
        enTypDatabaze_Oracle = 1
        enTypDatabaze_MsSql = 2
        enTypDatabaze_OdbcMsSql = 3
        enTypDatabaze_OdbcOra = 4
    End Enum
    ''' <summary>
    ''' Set once by the constructor; GetMaxId uses it to choose NVL for Oracle and ODBC-Oracle and
    ''' IsNull for everything else.
    ''' </summary>
    Private mTypDatabaze As enTypDatabaze
    Private mConnection As IDbConnection
    ''' <summary>
    ''' Open transaction that ProvestSqlPrikaz and ProvestSqlDotaz attach to each command; Nothing
    ''' when none is active.
    ''' </summary>
    Private mTransakce As IDbTransaction
    ''' <summary>
    ''' Nesting depth of TransakceStart calls not yet matched by TransakceCommit. Only the step from
    ''' 0 to 1 opens a transaction and only the step from 1 to 0 commits it.
    ''' </summary>
    Private mPocetStartuTransakce_Minus_PocetUkonceni As Integer


    Public Function DatTypDatabaze() As enTypDatabaze
        Return mTypDatabaze
    End Function


    Public Function DatJmenoDbSchematuSTeckou() As String
        Return ""
    End Function

    Private Function DatConnection() As IDbConnection
        Return Me.mConnection
    End Function

    ''' <summary>
    ''' Fills only the first description of type CPopisDbHodnotySlozkaUnikatnihoKlice and leaves any
    ''' later key parts as the caller set them. It reads MAX of that column from the table and
    ''' stores max+1, or 1 when the table is empty. For example, a stored maximum of 41 gives 42.
    ''' </summary>
    Private Sub VyplnitSlozkyUnikatnihoKlice(ByVal PopisHodnot As CPolePopisuDbHodnot, ByVal Hodnoty As CPoleDbHodnot)
        Dim PopisKlice As CPopisDbHodnoty = Nothing
        Dim HodnotaKlice As CDbHodnota = Nothing

        Dim i As Integer
        For i = 0 To PopisHodnot.DatPocetHodnot - 1
            Dim popis As CPopisDbHodnoty = PopisHodnot.DatPopis(i)
            If TypeOf popis Is CPopisDbHodnotySlozkaUnikatnihoKlice Then
                PopisKlice = popis
                HodnotaKlice = Hodnoty.DatHodnotu(i)
                Exit For
            End If
        Next

        ' There must be a key part, and it must be Int32, because the value is written through
        ' CDbHodnotaInt32 below.
        If (PopisKlice Is Nothing) Then
            Throw New System.Exception("VyplnitSlozkyUnikatnihoKlice-popis neobsahuje zadnou polozku typu unikatni klic.")
        ElseIf (PopisKlice.TypHodnoty <> enTypDbHodnoty.enTypDbHodnoty_Int32) Then
            Throw New System.Exception("VyplnitSlozkyUnikatnihoKlice-unikatni klic je nedovoleneho typu.")
        End If

        ' do HodnotaKlice se nacte maximum z vyskytu v DB a zvysi se o jedna

        Dim Sql As String = "SELECT MAX(" & PopisKlice.NazSloupceVDatabazi & ")" & " FROM " & DatJmenoDbSchematuSTeckou() & PopisHodnot.DatNazevTabulky
        Dim reader As IDataReader = ProvestSqlDotaz(Sql)
        ' An aggregate query returns one row even on an empty table, so a missing row is treated
        ' as a read error.
        If Not reader.Read Then
            Throw New System.Exception("VyplnitSlozkyUnikatnihoKlice-chyba pri cteni max.hodnoty primarniho klice.")
        End If

        ' i prazdny soubor musi mit v sobe klic aspon 1
        Dim HodnotaKliceInt As Integer = 1
        ' MAX over no rows is NULL, and in that case the starting value 1 is kept.
        If Not reader.IsDBNull(0) Then
            HodnotaKliceInt = reader.GetInt32(0) + 1
        End If
        reader.Close()

        ' nactena hodnota se updatuje do instance
        CType(HodnotaKlice, CDbHodnotaInt32).Hodnota = HodnotaKliceInt

    End Sub

    ''' <summary>
    ''' Index i walks both arrays together, and the count comes from the descriptions, so the value
    ''' array must have at least that many entries. Each value formats itself for SQL using its own
    ''' description. With three values the result is "v0,v1,v2", with no trailing comma.
    ''' </summary>
    Private Function DatHodnotyProSqlOddeleneCarkou(ByVal aPoleHodnot As CPoleDbHodnot, ByVal aPopisHodnot As CPolePopisuDbHodnot) As String
        Dim Sql As String = ""
        Dim i As Short
        For i = 0 To aPopisHodnot.DatPocetHodnot - 1
            If (i > 0) Then Sql &= ","
            Sql &= aPoleHodnot.DatHodnotu(i).DatHodnotuProSqlDotaz(Me, aPopisHodnot.DatPopis(i))
        Next

        Return Sql
    End Function

    ''' <summary>
    ''' The key is filled before the SQL is built so that the generated key appears in the VALUES
    ''' list. The column list and the value list both follow description order, which keeps each
    ''' value paired with its column.
    ''' </summary>
    Public Sub UlozitNovyObjektDoDb(ByVal aPoleHodnot As CPoleDbHodnot, ByVal aPopisHodnot As CPolePopisuDbHodnot, Optional ByVal VyplnitAutomatickySlozkyUnikatnihoKlice As Boolean = True)
        Dim Sql As String = ""

        ' vyplni se pod sebou prvni slozky unikatnich klicu - ty s autoinkrementem
        If VyplnitAutomatickySlozkyUnikatnihoKlice Then VyplnitSlozkyUnikatnihoKlice(aPopisHodnot, aPoleHodnot)

        ' vyplni se ostatni hodnoty
        Sql = "INSERT INTO " & DatJmenoDbSchematuSTeckou() & aPopisHodnot.DatNazevTabulky & "(" & aPopisHodnot.DatSeznamSloupcuTabulky(False) & ") VALUES ("
        Sql &= DatHodnotyProSqlOddeleneCarkou(aPoleHodnot, aPopisHodnot)
        Sql = Sql & ")"

        ' provedeni zapisu do DB
        ProvestSqlPrikaz(Sql)

    End Sub


    ''' <summary>
    ''' Key parts become an AND-joined WHERE, and all other columns become the SET list. For
    ''' example, keys K1 and K2 plus columns A and B give "UPDATE T SET A=…, B=… WHERE (K1=…) AND
    ''' (K2=…)".
    ''' </summary>
    Public Sub UpdatovatObjektVDb(ByVal aPoleHodnot As CPoleDbHodnot, ByVal aPopisHodnot As CPolePopisuDbHodnot)
        Dim Sql As String = ""
        Dim sqlWhereKriterium As String = ""

        Dim i As Integer
        For i = 0 To aPopisHodnot.DatPocetHodnot - 1
            Dim lPopisHodnoty As CPopisDbHodnoty = aPopisHodnot.DatPopis(i)
            Dim lHodnota As CDbHodnota = aPoleHodnot.DatHodnotu(i)

            If TypeOf (lPopisHodnoty) Is CPopisDbHodnotySlozkaUnikatnihoKlice Then
                If (sqlWhereKriterium.Length > 0) Then sqlWhereKriterium &= " AND "
                sqlWhereKriterium &= "(" & lPopisHodnoty.NazSloupceVDatabazi & "=" & lHodnota.DatHodnotuProSqlDotaz(Me, lPopisHodnoty) & ")"
            Else
                If (Sql.Length > 0) Then Sql &= ", "
                Sql &= lPopisHodnoty.NazSloupceVDatabazi & "=" & lHodnota.DatHodnotuProSqlDotaz(Me, lPopisHodnoty)
            End If
        Next

        ' provedeni zapisu do DB
        If (sqlWhereKriterium.Length <= 0) Then
            Throw New System.Exception(conNazTridy & "UpdatovatObjektVDb: pro tabulku " & aPopisHodnot.DatNazevTabulky & " neni nastaven v programu unikatni klic.")
        Else
            ProvestSqlPrikaz("UPDATE " & DatJmenoDbSchematuSTeckou() & aPopisHodnot.DatNazevTabulky & " SET " & Sql & " WHERE " & sqlWhereKriterium)
        End If
    End Sub


    ''' <summary>
    ''' Builds the same AND-joined key WHERE as UpdatovatObjektVDb but ignores the non-key values.
    ''' Having no key part throws, so a table is never deleted whole.
    ''' </summary>
    Public Sub SmazatObjektVDb(ByVal aPoleHodnot As CPoleDbHodnot, ByVal aPopisHodnot As CPolePopisuDbHodnot)
        Dim sqlWhereKriterium As String = ""

        Dim i As Integer
        For i = 0 To aPopisHodnot.DatPocetHodnot - 1
            Dim lPopisHodnoty As CPopisDbHodnoty = aPopisHodnot.DatPopis(i)
            If TypeOf (lPopisHodnoty) Is CPopisDbHodnotySlozkaUnikatnihoKlice Then
                Dim lHodnota As CDbHodnota = aPoleHodnot.DatHodnotu(i)
                If (sqlWhereKriterium.Length > 0) Then sqlWhereKriterium &= " AND "
                sqlWhereKriterium &= "(" & lPopisHodnoty.NazSloupceVDatabazi & "=" & lHodnota.DatHodnotuProSqlDotaz(Me, lPopisHodnoty) & ")"
            End If
        Next

        ' provedeni zapisu do DB
        If (sqlWhereKriterium.Length <= 0) Then
            Throw New System.Exception(conNazTridy & "SmazatObjektVDb: pro tabulku " & aPopisHodnot.DatNazevTabulky & " neni nastaven v programu unikatni klic.")
        Else
            ProvestSqlPrikaz("DELETE FROM " & DatJmenoDbSchematuSTeckou() & aPopisHodnot.DatNazevTabulky & " WHERE " & sqlWhereKriterium)
        End If
    End Sub

    ''' <summary>
    ''' Persisted and absent objects need no write. The ByRef state is reassigned only after the
    ''' command returns, so if the command throws, the state stays as it was and the write can be
    ''' retried.
    ''' </summary>
    Public Sub ZapsatDoDbPodleStavu(ByVal aPoleHodnot As CPoleDbHodnot, ByVal aPopisHodnot As CPolePopisuDbHodnot, ByRef aStavDbObjektu As enStavDbObjektu, Optional ByVal PriUkladaniNovehoVyplnitAutomatickySlozkyUnikatnihoKlice As Boolean = True)
        Select Case aStavDbObjektu
            Case enStavDbObjektu.enStavDbObjektu_JeVDb, enStavDbObjektu.enStavDbObjektu_NeniVDb
            Case enStavDbObjektu.enStavDbObjektu_ZmenenyJeVDb
                UpdatovatObjektVDb(aPoleHodnot, aPopisHodnot)
                aStavDbObjektu = enStavDbObjektu.enStavDbObjektu_JeVDb
            Case enStavDbObjektu.enStavDbObjektu_SmazanyJeVDb
                SmazatObjektVDb(aPoleHodnot, aPopisHodnot)
                aStavDbObjektu = enStavDbObjektu.enStavDbObjektu_NeniVDb
            Case enStavDbObjektu.enStavDbObjektu_NoveVytvoreny
                UlozitNovyObjektDoDb(aPoleHodnot, aPopisHodnot, PriUkladaniNovehoVyplnitAutomatickySlozkyUnikatnihoKlice)
                aStavDbObjektu = enStavDbObjektu.enStavDbObjektu_JeVDb
            Case Else
                Throw New ArgumentException("Parametr 'aStavDbObjektu' má neošetrenou hodnotu (" & aStavDbObjektu.ToString & ") ")
        End Select

    End Sub

    ''' <summary>
    ''' Runs a statement with a 15-second timeout, enlisted in the open transaction if there is one.
    ''' </summary>
    Public Sub ProvestSqlPrikaz(ByVal sSql As String)
        Dim ocom As IDbCommand = Me.DatConnection.CreateCommand()
        ocom.CommandTimeout = 15
        ocom.CommandText = sSql
        If Not mTransakce Is Nothing Then
            ocom.Transaction = mTransakce
        End If
        ocom.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns an open reader that the caller must close. VyplnitSlozkyUnikatnihoKlice, GetScalar
    ''' and ExistujeTabulkaDual each close theirs.
    ''' </summary>
    Public Function ProvestSqlDotaz(ByVal sSql As String) As IDataReader
        Dim ocom As IDbCommand = Me.DatConnection.CreateCommand()
        ocom.CommandTimeout = 15
        ocom.CommandText = sSql
        If Not mTransakce Is Nothing Then
            ocom.Transaction = mTransakce
        End If
        Return ocom.ExecuteReader()
    End Function

    <ComVisible(False)> _
    Public Function GetMaxId(ByVal tableName As String, ByVal columnName As String) As Integer
        ' An empty table makes MAX return NULL, and the wrapper turns that into 0. GetNextId
        ' therefore yields 1 on an empty table and max+1 otherwise.
        Dim isNull As String = "IsNull"
        If Me.DatTypDatabaze = enTypDatabaze.enTypDatabaze_Oracle Or Me.DatTypDatabaze = enTypDatabaze.enTypDatabaze_OdbcOra Then isNull = "NVL"
        Dim sql As String = String.Format("Select {2}(MAX({0}),0) as max From {1}", columnName, tableName, isNull)
        Return Me.GetScalar(sql)
    End Function


    <ComVisible(False)> _
    Public Function GetNextId(ByVal tableName As String, ByVal columnName As String) As Integer
        Return Me.GetMaxId(tableName, columnName) + 1
    End Function


    <ComVisible(False)> _
    Public Function GetScalar(ByVal sql As String) As Integer
        GetScalar = -1
        Dim reader As IDataReader = Me.ProvestSqlDotaz(sql)
        Try
            If reader.Read Then
                GetScalar = reader.GetInt32(0)
            End If
        Finally
            If Not reader Is Nothing Then
                reader.Close()
            End If
        End Try
    End Function

    <ComVisible(False)> _
   Public Function GetScalarDec(ByVal sql As String) As Decimal
        GetScalarDec = Decimal.MinusOne
        Dim reader As IDataReader = Me.ProvestSqlDotaz(sql)
        Try
            If reader.Read Then
                GetScalarDec = reader.GetDecimal(0)
            End If
        Finally
            If Not reader Is Nothing Then
                reader.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Example: Start, Start, Commit, Commit moves the counter through 1, 2, 1, 0. Only the first
    ''' Start begins the transaction and only the last Commit commits it.
    ''' </summary>
    Public Sub TransakceStart()
        If TypeOf Me.mConnection Is Syvafen.Fenix.Spol.CFenOdbcPripojeni Then
            If (Me.mPocetStartuTransakce_Minus_PocetUkonceni = 0) Then
                Dim fenOdbc As Syvafen.Fenix.Spol.CFenOdbcPripojeni = CType(Me.mConnection, Syvafen.Fenix.Spol.CFenOdbcPripojeni)
                ' When the Fenix ODBC connection reports that a transaction was already begun
                ' elsewhere, none is opened here, but the counter still rises. The matching commit
                ' then finds mTransakce Nothing and leaves the commit to whoever began it.
                If (fenOdbc.TransakceBylaZahajenaPomociKnihovnyFenOdbcForNet Or fenOdbc.TransakceBylaZahajenaVeStaremKodu) Then
                    'transakci uz ma zahajenou to volajici cfenodbc
                Else
                    If Me.mTransakce Is Nothing Then
                        'if not allready started
                        Me.mTransakce = Me.mConnection.BeginTransaction()
                    Else
                        ' At depth 0 no transaction should exist; finding one means the counter
                        ' and mTransakce have diverged.
                        Throw New System.Exception("Me.mTransakce neni nothing a (Me.mPocetStartuTransakce_Minus_PocetUkonceni = 0)")
                    End If
                End If
            End If
        Else
            If (Me.mPocetStartuTransakce_Minus_PocetUkonceni = 0) Then
                If Me.mTransakce Is Nothing Then
                    'if not allready started
                    Me.mTransakce = Me.mConnection.BeginTransaction()
                Else
                    Throw New System.Exception("Me.mTransakce neni nothing a (Me.mPocetStartuTransakce_Minus_PocetUkonceni = 0)")
                End If
            End If
        End If

        Me.mPocetStartuTransakce_Minus_PocetUkonceni += 1
    End Sub

    Public Sub TransakceCommit()
        ' Decrements first, so a commit with no matching start drives the counter below zero and
        ' throws.
        Me.mPocetStartuTransakce_Minus_PocetUkonceni -= 1
        If (Me.mPocetStartuTransakce_Minus_PocetUkonceni < 0) Then Throw New System.Exception("(mPocetStartuTransakce_Minus_PocetUkonceni < 0)")

        If (Me.mPocetStartuTransakce_Minus_PocetUkonceni = 0) Then
            If Not Me.mTransakce Is Nothing Then
                Me.mTransakce.Commit()
                Me.mTransakce = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Rolls back the whole transaction whatever the nesting depth. The Finally resets both the
    ''' transaction and the counter even if Rollback throws, so the next TransakceStart begins
    ''' fresh.
    ''' </summary>
    Public Sub TransakceRollback()
        Try
            If Not Me.mTransakce Is Nothing Then
                Me.mTransakce.Rollback()
            End If
        Finally
            Me.mTransakce = Nothing
            Me.mPocetStartuTransakce_Minus_PocetUkonceni = 0
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from the probe query counts as "no DUAL table".
    ''' </summary>
    Private Function ExistujeTabulkaDual() As Boolean
        Try
            Dim reader As IDataReader = Me.ProvestSqlDotaz("SELECT (1+1) FROM dual")
            reader.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The transaction fields are set before the database kind is detected, because the DUAL probe
    ''' runs through ProvestSqlDotaz, which reads mTransakce.
    ''' </summary>
    Public Sub New(ByVal Con As IDbConnection)
        If Con Is Nothing Then Throw New Exception("Connection Is Nothing")

        Me.mConnection = Con
        If Me.mConnection.State <> ConnectionState.Open Then Me.mConnection.Open()
        Me.mTransakce = Nothing
        Me.mPocetStartuTransakce_Minus_PocetUkonceni = 0

        'podpora pro Oracle
        If TypeOf Con Is System.Data.OracleClient.OracleConnection Then
            Me.mTypDatabaze = enTypDatabaze.enTypDatabaze_Oracle
            Exit Sub
        End If


        If TypeOf Con Is System.Data.SqlClient.SqlConnection Then
            Me.mTypDatabaze = enTypDatabaze.enTypDatabaze_MsSql
            Exit Sub
        End If


        ' This connection type can front either Oracle or MS SQL. A successful query against DUAL
        ' is taken to mean Oracle.
        If TypeOf Con Is Syvafen.Fenix.Spol.CFenOdbcPripojeni Then
            'To, že je připojení předané jako CFenOdbcPripojeni neznamená, že musí jít o OraOdbc. Může jít i o OdbcSql
            'Proto chceme zjistit databázi
            'Pokud existuje tabulka DUAL tak předpokládáme, že jde o Oracle
            'Pokud nebude existovat tabulka DUAL tak předpokládáme, že jde o MsSql
            If Me.ExistujeTabulkaDual Then
                Me.mTypDatabaze = enTypDatabaze.enTypDatabaze_OdbcOra
            Else
                Me.mTypDatabaze = enTypDatabaze.enTypDatabaze_OdbcMsSql
            End If
            Exit Sub
        End If


        ' A connection of any other type is rejected, so every constructed instance has a known
        ' database kind.
        Throw New Exception("Neznamy typ databaze.")
    End Sub
End Class
