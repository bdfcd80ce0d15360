' Loads every function row of one application from the aplfun table over OleDb and returns them as
' FunkceFx objects in reader order; an application with no rows gives an empty list.
Imports System.Data.OleDb
Public Class FunkceFxList

    Public Shared Function DejSeznamFunkciAplikace(ByVal IdAplikace As Integer) As List(Of FunkceFx)
        Dim lista As New List(Of FunkceFx)
        Using cn As New OleDbConnection(ConnectionKeeper.ConnString)
            cn.Open()
            Using com As New OleDbCommand("SELECT id_apl, id_fun, kod_fun, str_popis_fun, cel_popis_fun FROM aplfun WHERE id_apl=?", cn)
                com.Parameters.Add(New OleDbParameter("id_apl", OleDbType.Integer)).Value = IdAplikace
                Using dr As OleDbDataReader = com.ExecuteReader
                    With dr
                        Do While .Read()
                            ' Column 1 (id_fun) becomes Id and column 0 (id_apl) becomes
                            ' IdAplikace, following the constructor's argument order rather than
                            ' the SELECT order.
                            lista.Add(New FunkceFx(DbVal.ToInt(dr(1)), DbVal.ToInt(dr(0)), DbVal.ToStr(dr(2)), DbVal.ToStr(dr(3)), DbVal.ToStr(dr(4))))
                        Loop
                    End With
                End Using
            End Using
        End Using
        Return lista
    End Function

End Class
