' Represents one year of a receivables book and provides two lookups. A shared function uses the
' Heg connection's service gate to find the ID of the year record that matches a book and year. An
' instance method reads over OLE DB the years in which qualifying payments are already due. The
' class is exposed to COM, and the list method gives each object the year, the book ID and an
' archive value that the query always returns as 0.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports Noris.Clients
Imports Noris.Clients.Register

''' <summary>
''' The three GUID constants below fix the COM class, interface and event identities that registered
''' COM clients rely on.
''' </summary>
<ComClass(PohKnihaRokyFx.ClassId, PohKnihaRokyFx.InterfaceId, PohKnihaRokyFx.EventsId)>
Public Class PohKnihaRokyFx

    Public Const ClassId As String = "AABD2DCC-F342-471A-87DC-52E003B07ACD"
    Public Const InterfaceId As String = "5987D6E1-C714-4E5F-87A4-8DA1344B23BF"
    Public Const EventsId As String = "C22D84A9-CC70-4DC9-8325-A58FE806CAF4"

    Private _Rok As Integer = 0
    Private _IdKniha As Integer = 0
    Private _Archivni As Boolean = False
    Private _HegConnection As New HegConnection()

#Region "Konstruktory"
    ''' <summary>
    ''' COM clients create the object through this parameterless constructor, which leaves the year
    ''' and book at 0 and the archive flag false.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(rok As Integer, idKniha As Integer, jeArchiv As Boolean)
        _Rok = rok
        _IdKniha = idKniha
        _Archivni = jeArchiv
    End Sub
#End Region
    Public ReadOnly Property IdKniha As Integer
        Get
            Return _IdKniha
        End Get
    End Property
    Public Property Rok As Integer
        Get
            Return _Rok
        End Get
        Set(value As Integer)
            _Rok = value
        End Set
    End Property
    Public ReadOnly Property Archivni As Boolean
        Get
            Return _Archivni
        End Get
    End Property

#Region "Internal Metody"

    ''' <summary>
    ''' Najde ID roku z předpisu v rámci heg.PreEvidencniRok.cislo_nonsubjektu..
    ''' </summary>
    ''' <param name="knihaIdHeg">ID záznamu (z FENIXu)</param>
    ''' <param name="rokPredpis">Rok z předpisu</param>
    ''' <param name="hegConnection">Připojení k heglu</param>
    ''' <returns>ID z heg.PreEvidencniRok.cislo_nonsubjektu</returns>
    Friend Shared Function DejKnihaRokIdHeg(knihaIdHeg As Integer, rokPredpis As Integer, hegConnection As HegConnection) As Integer
        ' The logon scope stays open for the query and is disposed when the Using block ends,
        ' including on the return inside it.
        Using logon As New Noris.Clients.ServiceGate.LogOnScope(hegConnection.SGC, hegConnection.LogonInfo)
            Dim pomocID As Integer = 0, minRokID = 0

            Dim result = New Noris.WS.ServiceGate.QuerySelectRequest With {.SelectCommand = "SELECT cislo_nonsubjektu,rok FROM lcs.PreEvidencniRok where kniha = " & knihaIdHeg,
            .ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable}.Process(hegConnection.SGC).Table

            ' Rows are scanned in whatever order the query returns them, since it has no ORDER BY.
            ' The first row whose year equals rokPredpis wins, and any row that fails conversion
            ' is skipped by the empty Catch.
            For Each row As DataRow In result.Rows
                Try
                    If CInt(row(1)) = rokPredpis Then
                        pomocID = CInt(row(0))
                        Exit For
                    Else
                        ' Overwritten on each non-matching row, so it ends up holding the ID of
                        ' the last such row seen before a match or the end.
                        minRokID = CInt(row(0))
                    End If
                Catch ex As Exception
                End Try
            Next

            ' Falls back when no row matched; a matching row whose ID is 0 also lands here.
            ' Example: rows (10, 2021) and (11, 2022) return 11 for rokPredpis 2023 and 10 for
            ' 2021, and an empty result returns 0.
            If pomocID = 0 Then
                pomocID = minRokID
            End If

            Return pomocID
        End Using

    End Function

#End Region

#Region "Internal Metody"

    ''' <summary>
    ''' Načte z FENIXu všechny roky z předpisů (alespoň 1 předpis v tom roce). Parametrem je ID knihy v druhotném účetnictví.
    ''' </summary>
    ''' <param name="IdFx">ID knihy v druhotném účetnictví (=typ poh v Fx databázi)</param>
    Friend Function NaplnSeznamDleId(ByVal IdFx As Integer) As List(Of PohKnihaRokyFx)
        Dim seznamRoku As New List(Of PohKnihaRokyFx)
        Dim sql As String

        sql = "SELECT Year(dat_spl) rokknihy, 0 as archivni FROM poh_ocplat pr"
        sql += " JOIN poh_pohl ka On ka.pohl = pr.pohl"
        ' GETDATE() is the server's current time, so only payments already due count. Rows with
        ' NULL vydano or vymahat are dropped because these comparisons are not true for NULL.
        sql += " WHERE  pr.typ_ocplat <> 'Q' AND pr.dat_spl < GETDATE ()"
        sql += " AND (pr.vydano <> 2 And pr.vymahat <> '!')"
        sql += " AND ka.typ_pohl = " & IdFx & " GROUP BY year(dat_spl) ORDER BY rokknihy "

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(sql, conn)
                Using rdr As OleDbDataReader = cmd.ExecuteReader
                    While rdr.Read()
                        ' Builds one object per year, in ascending order from the ORDER BY, each
                        ' with the same IdFx; the state of the instance this is called on is not
                        ' used.
                        Dim rokFxItem As New PohKnihaRokyFx(DbVal.ToInt(rdr(0)), IdFx, DbVal.ToBool(rdr(1)))
                        seznamRoku.Add(rokFxItem)
                    End While
                End Using
            End Using
            conn.Close()
        End Using

        Return seznamRoku
    End Function
#End Region

End Class
