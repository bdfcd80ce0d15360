' Records that one expected payment, or a part of it given by the amount, belongs to one specific
' act, and writes or removes that link in the Fenix database. Callers inside the assembly fill
' IdUkon, IdOcplat and Castka, then call the insert or delete method with a log file name. Each
' method opens its own connection from ConnectionKeeper.ConnString and runs one ReadCommitted
' transaction. The outcome is logged to the file and to the database, and it is reported as a
' Boolean rather than as an exception.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient


''' <summary>
''' Třída zastřešující asociaci úkonu a očekávané platby - označuje očekávanou platbu jako platbu konkrétního úkonu
''' </summary>
Public Class PohAsUkonOcplatFx
    Private _IdAsUkonOcplat As Integer = 0
    ''' <summary>
    ''' ID asociace úkonu a platby (primary key)
    ''' </summary>
    Public Property IdAsUkonOcplat() As Integer
        Get
            Return _IdAsUkonOcplat
        End Get
        Set(ByVal Value As Integer)
            _IdAsUkonOcplat = Value
        End Set
    End Property

    Private _IdUkon As Integer = 0
    ''' <summary>
    ''' ID úkonu
    ''' </summary>
    Public Property IdUkon() As Integer
        Get
            Return _IdUkon
        End Get
        Set(ByVal Value As Integer)
            _IdUkon = Value
        End Set
    End Property

    Private _IdOcplat As Integer = 0
    ''' <summary>
    ''' ID očekávané platby
    ''' </summary>
    Public Property IdOcplat() As Integer
        Get
            Return _IdOcplat
        End Get
        Set(ByVal Value As Integer)
            _IdOcplat = Value
        End Set
    End Property

    Private _Castka As Double
    ''' <summary>
    ''' částka z očekávané platby vztahující se k úkonu
    ''' </summary>
    Public Property Castka() As Double
        Get
            Return _Castka
        End Get
        Set(ByVal Value As Double)
            _Castka = Value
        End Set
    End Property

    ''' <summary>
    ''' The constructor is Friend, so only code in this assembly can create instances.
    ''' </summary>
    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Returns True only when the insert and the commit both succeed. Any exception is caught,
    ''' logged and turned into False, so callers must check the result.
    ''' </summary>
    Friend Function ZalozPohAsUkonOcplatDoFenixu(ByVal LogFileName As String) As Boolean
        Dim uspech As Boolean = False
        ' This is declared outside the Try so the Catch block can still reach the transaction and
        ' roll it back.
        Dim tran As OleDbTransaction = Nothing
        Dim sql As String = "INSERT INTO poh_as_ukon_ocplat
                                        (id_as_ukon_ocplat,ukon_id,ocplat_id,castka)
                                        values (?,?,?,?)"

        Try
            Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                tran = conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Using cmd As OleDbCommand = New OleDbCommand(sql, conn, tran)
                    ' The new primary key is taken through the same connection and transaction as
                    ' the insert. The IdAsUkonOcplat property is not used here and is not updated
                    ' with the generated value.
                    Dim asUkonOcplat As Integer = SpojeniDb.GetNextID("poh_as_ukon_ocplat", "id_as_ukon_ocplat", conn, tran)
                    cmd.Parameters.Clear()
                    ' OleDb binds parameters by position, not by name, so the order of these Add
                    ' calls must match the column order and the ? placeholders in the INSERT.
                    cmd.Parameters.Add(New OleDbParameter("id_as_ukon_ocplat", OleDbType.Integer)).Value = asUkonOcplat
                    cmd.Parameters.Add(New OleDbParameter("ukon_id", OleDbType.Integer)).Value = IdUkon
                    cmd.Parameters.Add(New OleDbParameter("ocplat_id", OleDbType.Integer)).Value = IdOcplat
                    cmd.Parameters.Add(New OleDbParameter("castka", OleDbType.Double)).Value = DbVal.ToDbl(Castka)
                    cmd.ExecuteNonQuery()
                    ' This is set before the commit. If Commit throws, the Catch block resets it
                    ' to False.
                    uspech = True
                End Using
                tran.Commit()
                conn.Close()
                Connector.LogToFile(LogFileName, "Fenix: založena asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat, True, False)
                Connector.LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_FX_SYNCHRO, "Fenix: založena asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat)
            End Using
        Catch ex As Exception
            ' Rollback errors are swallowed so that the original failure is still logged and False
            ' is returned.
            Try
                If Not tran Is Nothing Then
                    tran.Rollback()
                End If
            Catch
            End Try
            Connector.LogToFile(LogFileName, "Fenix: chyba při založení asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat, True, False)
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_FX_SYNCHRO, "Fenix: chyba při založení asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat)
            uspech = False
        End Try
        Return uspech
    End Function

    ''' <summary>
    ''' Deletes by the IdUkon and IdOcplat pair, not by IdAsUkonOcplat, so every row with that pair
    ''' is removed. The affected row count is ignored, so deleting nothing still returns True.
    ''' </summary>
    Friend Function SmazatPohAsUkonOcplatDoFenixu(ByVal LogFileName As String) As Boolean
        Dim uspech As Boolean = False
        Dim tran As OleDbTransaction = Nothing
        Dim sql As String = "DELETE FROM poh_as_ukon_ocplat WHERE ukon_id = ? AND ocplat_id = ?"

        Try
            Using conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                tran = conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Using cmd As OleDbCommand = New OleDbCommand(sql, conn, tran)
                    ' The parameter order must follow the two ? placeholders in the WHERE clause.
                    cmd.Parameters.Add(New OleDbParameter("ukon_id", OleDbType.Integer)).Value = Me._IdUkon
                    cmd.Parameters.Add(New OleDbParameter("ocplat_id", OleDbType.Integer)).Value = Me._IdOcplat
                    cmd.ExecuteNonQuery()
                    uspech = True
                End Using
                tran.Commit()
                conn.Close()
                Connector.LogToFile(LogFileName, "Fenix: zrušena asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat, True, False)
                Connector.LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_FX_SYNCHRO, "Fenix: zrušena asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat)
            End Using
        Catch ex As Exception
            ' A failed rollback is ignored, as in the insert, and the error is then logged.
            Try
                If Not tran Is Nothing Then
                    tran.Rollback()
                End If
            Catch
            End Try
            Connector.LogToFile(LogFileName, "Fenix: chyba při zrušení asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat, True, False)
            Connector.LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_FX_SYNCHRO, "Fenix: chyba při zrušení asociace úkon a očekávaná platba: IdUkon=" & IdUkon.ToString & ", IdOcplat=" & IdOcplat)
            uspech = False
        End Try
        Return uspech
    End Function

End Class
