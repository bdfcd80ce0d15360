' Loads every organisation group from uc_sor, ordered by name, with a single query. Each row goes
' through the two-argument constructor, so no extra query runs per group.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class SkupinaOrganizaciList
    Public Shared Function DejSeznamSkupinOrganizaci() As List(Of SkupinaOrganizaci)
        Dim Lst As New List(Of SkupinaOrganizaci)
        Dim Sql As String = "SELECT skup_org1,txt_org1 FROM uc_sor ORDER BY txt_org1"

        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()

            Using prikaz As New OleDb.OleDbCommand(Sql, Spojeni)
                Using dr = prikaz.ExecuteReader
                    While dr.Read
                        ' A NULL in either column makes the CType conversion throw.
                        Lst.Add(New SkupinaOrganizaci(CType(dr.Item(0), Short), CType(dr.Item(1), String)))
                    End While
                End Using
            End Using

            Spojeni.Close()
        End Using
        Return Lst
    End Function

End Class
