Imports System.Data.OleDb

''' <summary>
''' Zobrazení pro tabulku sau_uziv_nast
''' </summary>
''' <remarks></remarks>
Public Class SauUzivNastaveni
    #Region " Atributy "
    ''' <summary>
    ''' Stores and reads key/value settings in table sau_uziv_nast through OLE DB, scoped by
    ''' application id and login id. The wrapper methods pass 0 for a scope they do not use, and
    ''' SetGlobal uses 0 for both. Writes run an existence count and then an UPDATE or INSERT inside
    ''' one serializable transaction, while reads run a count followed by a value query. Every
    ''' failure is rethrown as a new Exception wrapping the original. In read and write errors, the
    ''' connection string is cut off after its Password keyword.
    ''' </summary>
    Private _IdNastaveni As Integer
    Private _LoginId As Integer
    Private _AplikaceId As Integer
    Private _ZkratkaAplikace As String
    Private _Login As String
    Private _Klic As String
    Private _Hodnota As String
    #End Region
    #Region " Properties "
    Friend ReadOnly Property IdNastaveni As Integer
        Get
            Return _IdNastaveni
        End Get
    End Property
    Friend ReadOnly Property LoginId() As Integer
        Get
            Return _LoginId
        End Get
    End Property
    Friend ReadOnly Property AplikaceId() As Integer
        Get
            Return _AplikaceId
        End Get
    End Property
    Friend ReadOnly Property ZkratkaAplikace() As String
        Get
            Return _ZkratkaAplikace
        End Get
    End Property
    Friend ReadOnly Property Login() As String
        Get
            Return _Login
        End Get
    End Property
    Friend ReadOnly Property Klic() As String
        Get
            Return _Klic
        End Get
    End Property
    Friend ReadOnly Property Hodnota() As String
        Get
            Return _Hodnota
        End Get
    End Property
    #End Region

    ''' <summary>
    ''' Uložení klíče pro danou aplikaci a uživatele
    ''' </summary>
    Public Shared Sub SetForAppAndUser(ConStr As String, key As String, idApp As Integer, idUser As Integer, value As String)
        'Kvŧlí concurence si musím ohlídat, aby klíč nepřidaly dva uživatelé najednou. Spojení objestím transakcí
        Dim tran As OleDbTransaction = Nothing
        Try
            Using scn As New OleDbConnection(ConStr)
                scn.Open()

                ' The count and the write share this transaction, so the branch decision and the
                ' resulting insert or update commit together.
                tran = scn.BeginTransaction(IsolationLevel.Serializable)
                Using cmd As New OleDbCommand("SELECT count(*) FROM sau_uziv_nast WHERE id_apl=? AND id_login=? AND nazev_polozky=?", scn, tran)

                    cmd.Parameters.Add(New OleDbParameter("id_apl", OleDbType.Integer)).Value = idApp
                    cmd.Parameters.Add(New OleDbParameter("id_login", OleDbType.Integer)).Value = idUser
                    cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = key
                    ' Parameters are positional ? markers, so each branch clears them and re-adds
                    ' them in the exact column order of its statement.
                    If CInt(cmd.ExecuteScalar()) > 0 Then
                        cmd.CommandText = "UPDATE sau_uziv_nast SET hodnota_polozky=? WHERE id_apl=? AND id_login=? AND nazev_polozky=?"
                        cmd.Parameters.Clear()
                    Else
                        ' The new id is obtained on the same connection and transaction as the
                        ' insert.
                        Dim idNast As Integer = SpojeniDb.GetNextID("sau_uziv_nast", "id_nastaveni", scn, tran)
                        cmd.CommandText = "INSERT INTO sau_uziv_nast(id_nastaveni,hodnota_polozky,id_apl,id_login,nazev_polozky) VALUES(?, ?, ?, ?, ?)"
                        cmd.Parameters.Clear()
                        ' For INSERT the id goes first to match the column list. The four shared
                        ' parameters below then fill the remaining markers in both statements.
                        cmd.Parameters.Add(New OleDbParameter("id_nastaveni", OleDbType.Integer)).Value = idNast
                    End If
                    ' An empty value is stored as a single space, so reading it back returns a
                    ' space rather than the default.
                    cmd.Parameters.Add(New OleDbParameter("hodnota_polozky", OleDbType.VarChar)).Value = IIf(value = "", " ", value).ToString
                    cmd.Parameters.Add(New OleDbParameter("id_apl", OleDbType.Integer)).Value = idApp
                    cmd.Parameters.Add(New OleDbParameter("id_login", OleDbType.Integer)).Value = idUser
                    cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = key
                    cmd.ExecuteNonQuery()
                    tran.Commit()
                End Using
                scn.Close()
            End Using
        Catch ex As Exception
            Try
                ' Errors from the rollback itself are ignored, so the caller receives the wrapped
                ' original exception.
                If tran IsNot Nothing Then tran.Rollback()
            Catch
            End Try

            Throw New Exception("Nastala chyba při ukládání uživatelského nastavení pro ConnString:" & vbCrLf & getConstrBezHesla(ConStr) & vbCrLf & "Nastala výjimka: " & ex.ToString(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uložení klíče pro uživatele
    ''' </summary>
    Public Shared Sub SetForUser(ConStr As String, key As String, idUser As Integer, value As String)
        SetForAppAndUser(ConStr, key, 0, idUser, value)
    End Sub

    ''' <summary>
    ''' Uložení klíče pro aplikaci
    ''' </summary>
    Public Shared Sub SetForApp(ConStr As String, key As String, idApp As Integer, value As String)
        SetForAppAndUser(ConStr, key, idApp, 0, value)
    End Sub

    ''' <summary>
    ''' Uložení globálního klíče
    ''' </summary>
    Public Shared Sub SetGlobal(ConStr As String, key As String, value As String)
        SetForAppAndUser(ConStr, key, 0, 0, value)
    End Sub

    ''' <summary>
    ''' Smaže klíč pro danou aplikaci a uživatele
    ''' </summary>
    Public Shared Sub DeleteForAppAndUser(ConStr As String, key As String, idApp As Integer, idUser As Integer, value As String)
        Try
            Using scn As New OleDbConnection(ConStr)
                scn.Open()

                ' Runs without a transaction and deletes every matching row; a missing key raises
                ' no error.
                Using cmd As New OleDbCommand("DELETE sau_uziv_nast WHERE id_apl=? AND id_login=? AND nazev_polozky=?", scn)

                    cmd.Parameters.Add(New OleDbParameter("id_apl", OleDbType.Integer)).Value = idApp
                    cmd.Parameters.Add(New OleDbParameter("id_login", OleDbType.Integer)).Value = idUser
                    cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = key

                    cmd.ExecuteNonQuery()

                End Using
                scn.Close()
            End Using
        Catch ex As Exception
            ' Unlike the read and write paths, this message leaves the connection string out.
            Throw New Exception("Nastala chyba při mazání uživatelského nastavení:" & vbCrLf & ex.ToString, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Čtení klíče pro aplikaci a uživatele
    ''' </summary>
    ''' <remarks>Souběh se má omezit na roveň akce uživatele (uloží uživatel jen jednou z jedné akce)</remarks>
    Public Shared Function GetForAppAndUser(ConStr As String, key As String, idApp As Integer, idUser As Integer, Optional defValue As String = "") As String
        Dim retValue As String = ""
        Try
            Using scn As New OleDbConnection(ConStr)
                scn.Open()
                ' The count and the value query share the same three parameters; only the command
                ' text changes between them.
                Using cmd As New OleDbCommand("SELECT count(*) FROM sau_uziv_nast WHERE id_apl=? AND id_login=? AND nazev_polozky=?", scn)
                    cmd.Parameters.Add(New OleDbParameter("id_apl", OleDbType.Integer)).Value = idApp
                    cmd.Parameters.Add(New OleDbParameter("id_login", OleDbType.Integer)).Value = idUser
                    cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = key
                    If CInt(cmd.ExecuteScalar()) > 0 Then
                        cmd.CommandText = "SELECT hodnota_polozky FROM sau_uziv_nast WHERE id_apl=? AND id_login=? AND nazev_polozky=?"
                        ' A NULL value in an existing row becomes an empty string through
                        ' DBNull.ToString. defValue is used only when no row matches.
                        retValue = cmd.ExecuteScalar().ToString
                    Else
                        retValue = defValue
                    End If
                End Using
            End Using
        Catch ex As Exception
            Throw New Exception("Nastala chyba při čtení uživatelského nastavení pro ConnString:" & vbCrLf & getConstrBezHesla(ConStr) & vbCrLf & "Nastala výjimka: " & ex.ToString(), ex)
        End Try
        Return retValue
    End Function
    ''' <summary>
    ''' Čtení globálního klíče
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetGlobal(ConStr As String, key As String, Optional defValue As String = "") As String
        Return GetForAppAndUser(ConStr, key, 0, 0, defValue)
    End Function
    ''' <summary>
    ''' Čtení klíče pro uživatele
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetForUser(ConStr As String, key As String, idUser As Integer, Optional defValue As String = "") As String
        Return GetForAppAndUser(ConStr, key, 0, idUser, defValue)
    End Function

    ''' <summary>
    ''' Čtení klíče pro aplikaci
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetForApp(ConStr As String, key As String, idApp As Integer, Optional defValue As String = "") As String
        Return GetForAppAndUser(ConStr, key, idApp, 0, defValue)
    End Function

    Private Shared Function getConstrBezHesla(conStr As String) As String
        ' Keeps the text up to the character after Password and replaces everything after it. For
        ' example, Provider=X;Password=abc gives Provider=X;Password=<HesloNezobrazujeme>, which
        ' also drops any settings that follow the password.
        conStr = Left(conStr, InStr(conStr, "Password") + 8) & "<HesloNezobrazujeme>"
        Return conStr
    End Function
End Class
