' Lists the account codes allowed for one year and movement type, as strings for callers in the
' same assembly. The SQL takes every detailed row (su*100000 + an_pap). Through a UNION it adds
' one synthetic-only row for each su that has a nonzero an_pap, and the UNION also merges such a
' row with an existing an_pap 0 row.
Imports System.Data.oledb

Public Class UctyProPap

    Friend Shared Function DejSeznamUctuProPap(ByVal Rok As Short, ByVal DruhPohybu As Short) As String()
        Dim pField() As String = {}

        Dim pList As New List(Of String)

        Using Conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            Conn.Open()

            Dim sSQL As String = "SELECT su, an_pap, su*100000 + an_pap AS ucet FROM uc_c_pap_test WHERE druh_pohybu = " & DruhPohybu & " AND dp_pripust =1 "
            sSQL = sSQL & " AND rok_od <= " & Rok & " AND rok_do >= " & Rok
            sSQL = sSQL & " UNION "
            sSQL = sSQL & " SELECT DISTINCT su, 0, su*100000 AS ucet FROM uc_c_pap_test WHERE druh_pohybu = " & DruhPohybu & " AND dp_pripust =1 AND an_pap <>0 "
            sSQL = sSQL & " AND rok_od <= " & Rok & " AND rok_do >= " & Rok
            sSQL = sSQL & " ORDER BY ucet"

            Using Cmd As New OleDbCommand(sSQL, Conn)
                Using myReader As OleDbDataReader = Cmd.ExecuteReader()
                    Dim SU As String = ""
                    While (myReader.Read())
                        ' Synthetic rows become the three-digit su and detailed rows the
                        ' eight-digit ucet. For example, su 501 with an_pap 12 gives "50100012",
                        ' which is listed after "501" because 50100000 sorts first.
                        If Val(myReader("an_pap")) = 0 Then
                            SU = Format(myReader("su"), "000")
                        Else
                            SU = Format(myReader("ucet"), "00000000")
                        End If

                        pList.Add(SU)
                    End While

                End Using
            End Using

            Conn.Close()
        End Using

        ' With no rows, the empty array from the declaration is returned, never Nothing.
        If pList.Count > 0 Then
            ReDim pField(pList.Count - 1)
            Dim i As Integer = 0

            For Each Val As String In pList
                pField(i) = Val
                i = i + 1
            Next
        End If

        Return pField
    End Function 'Tyto účty použité v datech
End Class
