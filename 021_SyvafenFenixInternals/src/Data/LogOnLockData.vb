' Stores and loads the single logon lock in table sau_zamek through the shared Connector.Database.
' Save clears the table with Delete and inserts one row from a LogonLock, storing NULL when the
' start or expiry date is absent. FindLock reads the first row back and sets HasFrom and
' HasExpiration according to whether those columns are NULL. If the table is empty, FindLock
' returns a new LogonLock with no fields set from the table.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient.Data

Namespace Data
''' <summary>Logic layer handlink system lock.
''' WinFENIX treats core lock and system lock in different way, because WinFENIX
''' requirements.</summary>
Public Class LogOnLockData

    Public Sub Delete()
        'V rámci Fénix je povolen ZÁMEK 1:1, tedy smažeme instance.
        Connector.Database.ExecuteNonQuery("DELETE FROM sau_zamek")
    End Sub

    Public Sub Save(ByVal lock As LogonLock)
        Me.Delete()
        ' OleDb binds ? placeholders by position, not by name, so the three parameters must be
        ' added in the order od_kdy, duvod, do_kdy.
        Dim sql As String = "INSERT INTO sau_zamek (od_kdy, duvod, do_kdy) VALUES(?, ?, ?)"
        Dim cmd As OleDbCommand = Connector.Database.CreateCommand(sql)
        With cmd
            With .Parameters.Add("od_kdy", OleDbType.Date)
                .IsNullable = True
                If lock.HasFrom Then
                    .Value = lock.From
                Else
                    .Value = DBNull.Value
                End If
            End With

            With .Parameters.Add("duvod", OleDbType.VarChar, 250)
                .IsNullable = True
                .Value = lock.Message
            End With

            With .Parameters.Add("do_kdy", OleDbType.Date)
                .IsNullable = True
                If lock.HasExpiration Then
                    .Value = lock.Expiration
                Else
                    .Value = DBNull.Value
                End If
            End With
        End With

        Connector.Database.ExecuteNonQuery(cmd)
    End Sub

    Public Function FindLock() As LogonLock
        Dim lock As New LogonLock
        ' Only the first row is read; after Save, the table holds only the row it inserted.
        Dim table As DataTable = Connector.Database.ExecuteQuery("SELECT * FROM sau_zamek")
        If table.Rows.Count > 0 Then
            With table.Rows(0)
                lock.HasExpiration = Not .IsNull("do_kdy")
                If lock.HasExpiration Then
                    ' DirectCast requires the column value to be a DateTime; any other stored type
                    ' throws InvalidCastException.
                    lock.Expiration = DirectCast(.Item("do_kdy"), DateTime)
                End If

                lock.HasFrom = Not .IsNull("od_kdy")
                If lock.HasFrom Then
                    lock.From = DirectCast(.Item("od_kdy"), DateTime)
                End If

                ' A NULL reason leaves Message at the LogonLock's initial value.
                If Not .IsNull("duvod") Then
                    lock.Message = .Item("duvod").ToString
                End If
            End With
        End If

        Return lock
    End Function

End Class
End Namespace
