' Holds one row of the poh_ukon table in the Fenix database, together with the ocplat associations
' to create or remove for it, and writes it back. NaplnSeDleTypu_a_VSVymahani looks the row up by
' type code and a pozn_syst key built from the variable symbol. It then sets StavZpracovani to
' OpravaUkonu or NovyUkon. ZalozAktualizujUkonFenix either updates only the amount of the found
' row or inserts a new row with a fresh id, then processes both association lists and commits.
' StavZpracovani is the state shared between the two, so the load must run before the write for an
' update to happen.
Imports System.Data.OleDb
Imports System.Collections.Generic

Imports Syvafen.Fenix.Pohl
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Struktura pro uložení dat při zakládání či opravě úkonu v poh_ukon
''' </summary>
Public Class PohUkonFx

    Private _IdUkon As Integer = 0
    ''' <summary>
    ''' Type code written on insert unless TypUkonuKod is set or a loaded row overwrites it.
    ''' </summary>
    Private _TypUkonuKod As Integer = 62
    Private _Urednik As String = String.Empty
    Private _DatumUkonu As Date = New Date()
    Private _Poznamka As String = String.Empty
    ''' <summary>
    ''' New Date() is DateTime.MinValue, and this field keeps that value when a loaded row carries
    ''' no cancellation (see the 1/1/1990 check in the load).
    ''' </summary>
    Private _ZruseniUkonuDatum As Date = New Date()
    Private _ZruseniUkonuDuvod As String = String.Empty
    Private _IdAdresa As Integer = 0
    Private _IdKontakt As Integer = 0
    Private _AdresaText As String = String.Empty
    Private _Castka As Double
    Private _Ico As Decimal
    Private _PoznSyst As String = String.Empty

    ''' <summary>
    ''' Nullable so that an unset manual state is written as DBNull on insert; the load fills it
    ''' only when the stored value is above zero.
    ''' </summary>
    Private _StavUkonuRucne As Integer?

    ''' <summary>
    ''' Decides the write path: only OpravaUkonu together with IdUkon above zero leads to an UPDATE,
    ''' and every other combination leads to an INSERT.
    ''' </summary>
    Private _StavZpracovani As EStavZpracovaniUkonu

    ''' <summary>
    ''' Seznam asociací s ocplat ve Fenixu
    ''' </summary>
    Public ListAsocUkonOcplatFx As New List(Of PohAsUkonOcplatFx)
    ''' <summary>
    ''' Associations to remove; like the list above, entries with IdUkon 0 receive this úkon's id
    ''' before ZalozAktualizujUkonFenix processes them.
    ''' </summary>
    Public ListAsocUkonOcplatFxSmazat As New List(Of PohAsUkonOcplatFx)

    ''' <summary>
    ''' Leaves StavZpracovani as Nenastaveno, so the first ZalozAktualizujUkonFenix call inserts a
    ''' new row.
    ''' </summary>
    Friend Sub New()
        _StavZpracovani = EStavZpracovaniUkonu.Nenastaveno
    End Sub

    ''' <summary>
    ''' Loads the matching row at once, so the caller gets an object already marked as OpravaUkonu
    ''' or NovyUkon.
    ''' </summary>
    Friend Sub New(typUkonuKod As Integer, varSymVyp As Decimal)
        NaplnSeDleTypu_a_VSVymahani(typUkonuKod, varSymVyp)
    End Sub

    Public Property IdUkon() As Integer
        Get
            Return _IdUkon
        End Get

        Set(ByVal value As Integer)
            _IdUkon = value
        End Set
    End Property

    Public Property TypUkonuKod() As Integer
        Get
            Return _TypUkonuKod
        End Get

        Set(ByVal value As Integer)
            _TypUkonuKod = value
        End Set
    End Property

    Public Property Urednik() As String
        Get
            Return _Urednik
        End Get

        Set(ByVal value As String)
            _Urednik = value
        End Set
    End Property

    Public Property DatumUkonu() As Date
        Get
            Return _DatumUkonu
        End Get

        Set(ByVal value As Date)
            _DatumUkonu = value
        End Set
    End Property

    Public Property Poznamka() As String
        Get
            Return _Poznamka
        End Get

        Set(ByVal value As String)
            _Poznamka = value
        End Set
    End Property

    Public Property ZruseniUkonuDatum() As Date
        Get
            Return _ZruseniUkonuDatum
        End Get

        Set(ByVal value As Date)
            _ZruseniUkonuDatum = value
        End Set
    End Property

    Public Property ZruseniUkonuDuvod() As String
        Get
            Return _ZruseniUkonuDuvod
        End Get

        Set(ByVal value As String)
            _ZruseniUkonuDuvod = value
        End Set
    End Property

    Public Property IdAdresa() As Integer
        Get
            Return _IdAdresa
        End Get

        Set(ByVal value As Integer)
            _IdAdresa = value
        End Set
    End Property

    Public Property IdKontakt() As Integer
        Get
            Return _IdKontakt
        End Get

        Set(ByVal value As Integer)
            _IdKontakt = value
        End Set
    End Property

    Public Property AdresaText() As String
        Get
            Return _AdresaText
        End Get

        Set(ByVal value As String)
            _AdresaText = value
        End Set
    End Property

    Public Property Castka() As Double
        Get
            Return _Castka
        End Get

        Set(ByVal value As Double)
            _Castka = value
        End Set
    End Property

    Public Property Ico() As Decimal
        Get
            Return _Ico
        End Get

        Set(ByVal value As Decimal)
            _Ico = value
        End Set
    End Property

    Public Property PoznSyst() As String
        Get
            Return _PoznSyst
        End Get

        Set(ByVal value As String)
            _PoznSyst = value
        End Set
    End Property

    Public Property StavUkonuRucne() As Integer?
        Get
            Return _StavUkonuRucne
        End Get

        Set(ByVal value As Integer?)
            _StavUkonuRucne = value
        End Set
    End Property

    Public Property StavZpracovani() As EStavZpracovaniUkonu
        Get
            Return _StavZpracovani
        End Get

        Set(ByVal value As EStavZpracovaniUkonu)
            _StavZpracovani = value
        End Set
    End Property

    ''' <summary>
    ''' Založí atribut IdUkon a zanese aktuální data do Fenixu; respektuje typ zpracování nového úkonu
    ''' </summary>
    ''' <returns>true,false</returns>
    Friend Function ZalozAktualizujUkonFenix(LogFileName As String,
                                             LogTextOK As String,
                                             LogTextChyba As String) As Boolean

        ' Stays False unless the command and both association loops finish; the Catch resets it,
        ' so a failed Commit also returns False.
        Dim ret = False

        ' Declared outside the Try so the Catch block can roll back whatever transaction was
        ' opened.
        Dim trans As OleDbTransaction = Nothing

        Dim sqlSTRIns As String = "INSERT INTO poh_ukon
                                        (id_ukon,typ_ukonu_kod,urednik,datum_ukonu,poznamka,zruseni_ukonu_datum,zruseni_ukonu_duvod,adresa_id,kontakt_id,adresa_text,castka,ico,pozn_syst,stav_ukonu_rucne)
                                        values (?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        ' The update path changes only castka; the other properties are not written back for an
        ' existing row.
        Dim sqlSTRUPD As String = "UPDATE poh_ukon SET castka = ? WHERE id_ukon = ?"

        Try
            Using connection As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                connection.Open()
                trans = connection.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim sqlSTR As String
                ' Example: after a load that found id_ukon 57, the state is OpravaUkonu and IdUkon
                ' is 57, so the UPDATE is chosen. A fresh object (Nenastaveno, IdUkon 0) takes the
                ' INSERT.
                If _StavZpracovani = EStavZpracovaniUkonu.OpravaUkonu And _IdUkon > 0 Then
                    sqlSTR = sqlSTRUPD
                Else
                    sqlSTR = sqlSTRIns
                End If

                Using cmd As OleDbCommand = New OleDbCommand(sqlSTR, connection, trans)

                    ' Same condition as above. Parameters must be added in the order of the ?
                    ' placeholders, because OleDb binds them by position, not by name.
                    If _StavZpracovani = EStavZpracovaniUkonu.OpravaUkonu And _IdUkon > 0 Then
                        cmd.Parameters.Clear()

                        cmd.Parameters.Add(New OleDbParameter("castka", OleDbType.Double)).Value = DbVal.ToDbl(Castka)

                        cmd.Parameters.Add(New OleDbParameter("id_ukon", OleDbType.Integer)).Value = _IdUkon
                    Else
                        ' The new key is taken inside the same connection and transaction as the
                        ' insert, and on this path it overwrites any IdUkon the caller set.
                        _IdUkon = SpojeniDb.GetNextID("poh_ukon", "id_ukon", connection, trans)

                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(New OleDbParameter("id_ukon", OleDbType.Integer)).Value = _IdUkon

                        cmd.Parameters.Add(New OleDbParameter("typ_ukonu_kod", OleDbType.SmallInt)).Value = TypUkonuKod
                        cmd.Parameters.Add(New OleDbParameter("urednik", OleDbType.VarChar)).Value = DbVal.ToStr(Urednik)
                        cmd.Parameters.Add(New OleDbParameter("datum_ukonu", OleDbType.Date)).Value = DbVal.ToDate(DatumUkonu)
                        cmd.Parameters.Add(New OleDbParameter("poznamka", OleDbType.VarChar)).Value = DbVal.ToStr(Poznamka)
                        cmd.Parameters.Add(New OleDbParameter("zruseni_ukonu_datum", OleDbType.Date)).Value = DbVal.ToDate(_ZruseniUkonuDatum)
                        cmd.Parameters.Add(New OleDbParameter("zruseni_ukonu_duvod", OleDbType.VarChar)).Value = DbVal.ToStr(ZruseniUkonuDuvod)
                        cmd.Parameters.Add(New OleDbParameter("adresa_id", OleDbType.Integer)).Value = DbVal.ToInt(Val(IdAdresa))
                        cmd.Parameters.Add(New OleDbParameter("kontakt_id", OleDbType.Integer)).Value = DbVal.ToInt(Val(IdKontakt))
                        cmd.Parameters.Add(New OleDbParameter("adresa_text", OleDbType.VarChar)).Value = DbVal.ToStr(AdresaText)
                        cmd.Parameters.Add(New OleDbParameter("castka", OleDbType.Double)).Value = DbVal.ToDbl(Castka)
                        cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = DbVal.ToDec(Ico)
                        cmd.Parameters.Add(New OleDbParameter("pozn_syst", OleDbType.VarChar)).Value = DbVal.ToStr(PoznSyst)

                        ' A null StavUkonuRucne is sent as DBNull; CObj boxes the value so both
                        ' branches of If share the Object type.
                        cmd.Parameters.Add(New OleDbParameter("stav_ukonu_rucne", OleDbType.Integer)).Value = If(StavUkonuRucne.HasValue, CObj(StavUkonuRucne.Value), DBNull.Value)

                    End If

                    cmd.ExecuteNonQuery()
                    ' Resetting the state means a further call on this object takes the insert
                    ' path unless StavZpracovani is set to OpravaUkonu again.
                    _StavZpracovani = EStavZpracovaniUkonu.Nenastaveno

                    ' Associations are processed after the úkon row is written, so the id from
                    ' GetNextID is available to fill their IdUkon; entries that already carry an
                    ' id keep it.
                    If ListAsocUkonOcplatFx.Count > 0 Then
                        For Each asUkonOcplatFx In ListAsocUkonOcplatFx
                            If asUkonOcplatFx.IdUkon = 0 Then asUkonOcplatFx.IdUkon = _IdUkon
                            asUkonOcplatFx.ZalozPohAsUkonOcplatDoFenixu(LogFileName)
                        Next
                    End If

                    If ListAsocUkonOcplatFxSmazat.Count > 0 Then
                        For Each asUkonOcplatFx In ListAsocUkonOcplatFxSmazat
                            If asUkonOcplatFx.IdUkon = 0 Then asUkonOcplatFx.IdUkon = _IdUkon
                            asUkonOcplatFx.SmazatPohAsUkonOcplatDoFenixu(LogFileName)
                        Next
                    End If

                    ret = True

                End Using

                ' Commit runs only after the association calls return; an exception from any of
                ' them ends in the Catch and rolls back the úkon write.
                trans.Commit()
                connection.Close()

                ' Success is logged only after the commit, both to the file and as a
                ' PRE_PREDPIS_FX_SYNCHRO event.
                Connector.LogToFile(LogFileName, LogTextOK, True, False)
                Connector.LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_FX_SYNCHRO, LogTextOK)

            End Using

        Catch ex As Exception
            ' Rollback can itself throw, for example when the transaction was already committed
            ' and the logging after it failed. That error is swallowed so the failure logging
            ' below still runs.
            Try
                If trans IsNot Nothing Then trans.Rollback()
            Catch
            End Try

            ' Only the caller's LogTextChyba text is logged, not the exception details.
            Connector.LogToFile(LogFileName, LogTextChyba, True, False)
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_FX_SYNCHRO, LogTextChyba)

            ret = False

        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Načte úkon z poh_ukon dle typu úkonu a variabilního symbolu vymáhání a nastaví stav zpracování
    ''' </summary>
    Public Sub NaplnSeDleTypu_a_VSVymahani(typUkonuKod As Integer, varSymVyp As Decimal)

        ' Rows are matched on type code and pozn_syst, which serves as the lookup key.
        Dim sqlSTR = "SELECT id_ukon, typ_ukonu_kod, urednik, datum_ukonu, poznamka, zruseni_ukonu_datum, zruseni_ukonu_duvod"
        sqlSTR += ", adresa_id, kontakt_id, adresa_text, castka, ico, pozn_syst, stav_ukonu_rucne"
        sqlSTR += " FROM poh_ukon u"
        sqlSTR += " WHERE u.typ_ukonu_kod = ? AND pozn_syst = ?"

        Using connection As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            connection.Open()
            Using cmd As OleDbCommand = New OleDbCommand(sqlSTR, connection)
                cmd.Parameters.Add(New OleDbParameter("typ_ukonu_kod", OleDbType.Integer)).Value = typUkonuKod
                ' Builds the key by prefixing the variable symbol, for example 12345 gives
                ' VSVYP12345.
                cmd.Parameters.Add(New OleDbParameter("pozn_syst", OleDbType.VarChar)).Value = "VSVYP" & varSymVyp
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    With reader
                        ' Every matching row overwrites the fields, so with several matches the
                        ' last row read wins; with no match the fields keep their previous values.
                        Do While .Read()
                            _IdUkon = DbVal.ToInt(.Item(0))
                            _TypUkonuKod = DbVal.ToInt(.Item(1))
                            _Urednik = Trim(DbVal.ToStr(.Item(2)))
                            _DatumUkonu = DbVal.ToDate(.Item(3))
                            _Poznamka = Trim(DbVal.ToStr(.Item(4)))
                            ' Only a date other than 1/1/1990 counts as a cancellation; otherwise
                            ' the cancellation date and reason keep their current values.
                            If DbVal.ToDate(.Item(5)) <> #1/1/1990# Then
                                _ZruseniUkonuDatum = DbVal.ToDate(.Item(5))
                                _ZruseniUkonuDuvod = Trim(DbVal.ToStr(.Item(6)))
                            End If
                            _IdAdresa = DbVal.ToInt(.Item(7))
                            _IdKontakt = DbVal.ToInt(.Item(8))
                            _AdresaText = DbVal.ToStr(.Item(9))
                            _Castka = DbVal.ToDbl(.Item(10))
                            _Ico = DbVal.ToDec(.Item(11))
                            _PoznSyst = Trim(DbVal.ToStr(.Item(12)))
                            ' A stored value of zero or less leaves StavUkonuRucne unchanged, so
                            ' on a fresh object it stays Nothing.
                            If DbVal.ToInt(.Item(13)) > 0 Then _StavUkonuRucne = DbVal.ToInt(.Item(13))
                        Loop
                    End With
                End Using
            End Using

            connection.Close()
        End Using

        ' IdUkon above zero after the loop means a row was found. Example: no match on a fresh
        ' object leaves IdUkon at 0, and the state becomes NovyUkon.
        If _IdUkon > 0 Then
            _StavZpracovani = EStavZpracovaniUkonu.OpravaUkonu
        Else
            _StavZpracovani = EStavZpracovaniUkonu.NovyUkon
        End If

    End Sub

End Class
