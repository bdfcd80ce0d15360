' Keeps the links between a local installment (splatka) and its heg numbers in two OleDb tables.
' poh_splat_heg maps an installment to one splatkaheg. poh_parovani_heg maps an installment plus
' an ocplat to a parovaniheg, with a vymahani state. Each method opens and closes its own
' connection from ConnectionKeeper.ConnString, so only the two instance fields carry state between
' calls. Instance writes need SplatkaFx assigned first, and DoplnIdSplatbaHeg should run before
' NastavitCisloSubjektuPlatba because the cached SplatkaIdHeg decides between update and insert.
' All methods except VymazSplatkaHeg catch errors and report 0 or False.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class PohSplatkaFx
    ''' <summary>
    ''' Zero means no mapping is known yet, and NastavitCisloSubjektuPlatba then inserts instead of
    ''' updating.
    ''' </summary>
    Private _SplatkaIdHeg As Integer = 0
    Private _SplatkaFx As Pohl.Business.Splatka = Nothing

    Public Property SplatkaIdHeg() As Integer
        Get
            Return _SplatkaIdHeg
        End Get
        Set(ByVal value As Integer)
            _SplatkaIdHeg = value
        End Set
    End Property


    Friend Property SplatkaFx() As Pohl.Business.Splatka
        Get
            Return _SplatkaFx
        End Get
        Set(ByVal value As Pohl.Business.Splatka)
            _SplatkaFx = value
        End Set
    End Property

    ''' <summary>
    ''' Looks up the splatkaheg mapped to splatkaId, caches it in SplatkaIdHeg and returns it. With
    ''' no row, ExecuteScalar yields Nothing, which converts to 0. A DBNull value or any database
    ''' error is caught and also gives 0, so 0 means both missing and failed.
    ''' </summary>
    Friend Function DoplnIdSplatbaHeg(ByVal splatkaId As Integer) As Integer
        Dim row As Integer = 0
        Dim sqlStr As String = " SELECT splatkaheg FROM poh_splat_heg WHERE splatka = " & splatkaId
        Try
            Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(sqlStr, conn)
                    row = cmd.ExecuteScalar()
                End Using
                conn.Close()
            End Using
        Catch e As Exception
            'chcal by osetrit chybove zaznamy presunute na konec seznamu 
            row = 0
        End Try

        ' The field is overwritten even with 0, so after a failed lookup the next
        ' NastavitCisloSubjektuPlatba takes the INSERT branch.
        _SplatkaIdHeg = row

        Return row
    End Function

    ''' <summary>
    ''' Returns the parovaniheg paired with this installment and ocplat, or 0 when no pair exists or
    ''' the query fails. Parameters are added splatka first, then ocplat, to match the placeholder
    ''' order, since OleDb binds by position.
    ''' </summary>
    Friend Shared Function DejCisloNonSubjektuParovani(ByVal ocplatId As Integer, ByVal splatkaId As Integer) As Integer
        Dim row As Integer = 0
        Dim sqlStr As String = " SELECT parovaniheg FROM poh_parovani_heg WHERE splatka = ? AND ocplat = ?"
        Try
            Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(sqlStr, conn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("splatka", OleDb.OleDbType.Integer)).Value = splatkaId
                    cmd.Parameters.Add(New OleDb.OleDbParameter("ocplat", OleDb.OleDbType.Integer)).Value = ocplatId
                    row = cmd.ExecuteScalar()
                End Using
                conn.Close()
            End Using
        Catch e As Exception
            'chcal by osetrit chybove zaznamy presunute na konec seznamu 
            row = 0
        End Try

        Return row
    End Function

    ''' <summary>
    ''' Aktualizuje stav vymahani u neforemtu parovani ve FX
    ''' </summary>
    Friend Shared Function AktualizujStavNaparovaneSplatky(ByVal parovaniHeg As Integer, ByVal stavSplatky As Integer) As Boolean
        Dim result As Boolean = False
        ' The vymahani <> filter turns the update into a no-op when the state is already stored.
        ' For example, stored 2 with stavSplatky 2 changes zero rows.
        Dim sqlStr As String = "UPDATE poh_parovani_heg SET vymahani = ? WHERE parovaniheg = ? AND vymahani <> " & stavSplatky
        Try
            Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using Cmd As New OleDb.OleDbCommand
                    Cmd.Connection = conn
                    Cmd.Parameters.Add(New OleDb.OleDbParameter("vymahani", OleDbType.Integer)).Value = stavSplatky
                    Cmd.Parameters.Add(New OleDb.OleDbParameter("parovaniheg", OleDbType.Integer)).Value = parovaniHeg
                    Cmd.CommandText = sqlStr
                    Cmd.ExecuteNonQuery()
                    ' True only means the statement ran. An unknown parovaniHeg or an unchanged
                    ' state still returns True.
                    result = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            result = False
        Finally
            AktualizujStavNaparovaneSplatky = result
        End Try
    End Function

    'zaznam spojeni splatky FX do tabulky a k objektu PrePlatba
    Friend Function NastavitCisloSubjektuPlatba(ByVal cisloSubjektuPlatba As Integer) As Boolean
        ' Writes the mapping from SplatkaFx.SplatkaId to cisloSubjektuPlatba. It updates the
        ' existing row when SplatkaIdHeg is positive and inserts otherwise. A SplatkaFx of Nothing
        ' raises inside the Try and yields False.
        Dim result As Boolean = False
        Dim sqlUpdateStr As String = "UPDATE poh_splat_heg SET splatkaheg = ? WHERE splatka = ?"
        Dim sqlInsertStr As String = "INSERT INTO poh_splat_heg (splatka, splatkaheg) VALUES (?,?)"

        Try
            Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using Cmd As New OleDb.OleDbCommand
                    Cmd.Connection = conn
                    ' Parameters are added in INSERT order (splatka, splatkaheg), and the UPDATE
                    ' branch below moves splatkaheg to the front.
                    Cmd.Parameters.Add(New OleDb.OleDbParameter("splatka", OleDb.OleDbType.Integer)).Value = _SplatkaFx.SplatkaId
                    Cmd.Parameters.Add(New OleDb.OleDbParameter("splatkaheg", OleDb.OleDbType.Integer)).Value = cisloSubjektuPlatba
                    If _SplatkaIdHeg > 0 Then
                        Cmd.CommandText = sqlUpdateStr
                        'parametry OleDb jsou pozicni, UPDATE ma nejdrive splatkaheg
                        Dim paramSplatkaHeg As OleDb.OleDbParameter = Cmd.Parameters("splatkaheg")
                        Cmd.Parameters.Remove(paramSplatkaHeg)
                        Cmd.Parameters.Insert(0, paramSplatkaHeg)
                    Else
                        Cmd.CommandText = sqlInsertStr
                    End If
                    Cmd.ExecuteNonQuery()
                    ' SplatkaIdHeg keeps its old value after this write; DoplnIdSplatbaHeg reloads
                    ' it.
                    result = True
                End Using
                conn.Close()
            End Using
        Catch e As Exception
            result = False
        End Try

        Return result
    End Function

    'zaznam spojeni punltickeho objektu neformatove platby heg pro parovani na konkretniho dluznika
    Friend Function NastavitCisloNonSubjektuParovani(ByVal cisloNonSubjektuParovani As Integer, ByVal ocplatId As Integer) As Boolean
        Dim result As Boolean = False
        ' New pairs start with vymahani 0, which AktualizujStavNaparovaneSplatky later changes.
        Dim sqlInsertStr As String = "INSERT INTO poh_parovani_heg (splatka, ocplat, parovaniheg, vymahani) VALUES (?,?,?,0)"

        Try
            ' Any non-positive id skips the insert and returns False without opening a connection.
            ' And evaluates all three conditions, so a SplatkaFx of Nothing throws even when
            ' another id is 0; that exception is caught as False.
            If _SplatkaFx.SplatkaId > 0 And ocplatId > 0 And cisloNonSubjektuParovani > 0 Then
                Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
                    conn.Open()
                    Using Cmd As New OleDb.OleDbCommand
                        Cmd.Connection = conn
                        Cmd.Parameters.Add(New OleDb.OleDbParameter("splatka", OleDb.OleDbType.Integer)).Value = _SplatkaFx.SplatkaId
                        Cmd.Parameters.Add(New OleDb.OleDbParameter("ocplat", OleDb.OleDbType.Integer)).Value = ocplatId
                        Cmd.Parameters.Add(New OleDb.OleDbParameter("parovaniheg", OleDb.OleDbType.Integer)).Value = cisloNonSubjektuParovani
                        Cmd.CommandText = sqlInsertStr
                        Cmd.ExecuteNonQuery()
                        result = True
                    End Using
                    conn.Close()
                End Using
            End If
        Catch e As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes the ServiceGate record of class Connector.CLS_PRE_PLATBA numbered cislo_subjektu,
    ''' inside a LogOnScope built from hegConn's SGC and LogonInfo. resultStr first gets a
    ''' description, and on an exception the exception text is appended. The function then ends
    ''' without Return, so it returns False.
    ''' </summary>
    Friend Shared Function VymazSplatkuGreen(ByVal cislo_subjektu As Integer, ByVal hegConn As HegConnection, ByRef resultStr As String) As Boolean

        Try
            resultStr = "Green: mazání instatnce PrePLatba: subjekt =" & cislo_subjektu.ToString
            Using New Noris.Clients.ServiceGate.LogOnScope(hegConn.SGC, hegConn.LogonInfo)
                'Mazeme zaznam
                Dim delReq = New Noris.WS.ServiceGate.DeleteRequest()
                delReq.Records.Add(New Noris.WS.ServiceGate.DataRecord(Connector.CLS_PRE_PLATBA, cislo_subjektu))
                Dim response As Noris.WS.ServiceGate.DeleteResponse = delReq.Process(hegConn.SGC)
                ' Any response state other than Success counts as failure.
                If response.State = Noris.WS.ServiceGate.ResponseState.Success Then
                    Return True
                Else
                    Return False
                End If

            End Using
        Catch ex As Exception
            resultStr &= ex.ToString
        End Try

    End Function


    ''' <summary>
    ''' Removes every poh_splat_heg row with this splatkaheg and returns the affected row count.
    ''' There is no Try, so connection and SQL errors reach the caller.
    ''' </summary>
    Public Shared Function VymazSplatkaHeg(ByVal splatkaHeg As Integer) As Integer
        Dim row As Integer = 0
        Dim sqlStr As String = "DELETE poh_splat_heg WHERE splatkaheg=?"

        Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(sqlStr, conn)
                cmd.Parameters.Add(New OleDb.OleDbParameter("splatkaheg", OleDb.OleDbType.Integer)).Value = splatkaHeg
                row = cmd.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using

        Return row
    End Function
    ''' <summary>
    ''' Reports whether the stored vymahani for parovaniHeg differs from stavSplatky; for example,
    ''' stored 1 and requested 3 gives True. A missing row reads as 0, so it gives True for any
    ''' nonzero state. Errors give False, the same answer as no change needed.
    ''' </summary>
    Public Shared Function JeNutneAktualizovatStavNaparovaneSplatky(ByVal parovaniHeg As Integer, ByVal stavSplatky As Integer) As Boolean

        Dim result As Boolean = False
        Dim sqlStr As String = " SELECT vymahani FROM poh_parovani_heg WHERE parovaniheg = ?"

        Try
            Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(sqlStr, conn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("parovaniheg", OleDb.OleDbType.Integer)).Value = parovaniHeg
                    Dim row As Integer = cmd.ExecuteScalar()
                    If row <> stavSplatky Then
                        result = True
                    Else
                        'bez zmeny
                    End If
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

End Class
