Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Seznam ekonomických subjektů Fenixu pro okno frmOrganizaceEksuby, dle typu osoby a propojení s HeG.
''' </summary>
Friend Class EksubFxList

    Friend Shared Function DejSeznamEksubFx(ByVal typOsoby As EksubFx.EFiltrTypOsoby, ByVal propojeni As EksubFx.EFiltrPropojeni) As List(Of EksubFx)
        Dim retVal As New List(Of EksubFx)
        Dim strSQL As String = "SELECT ek_sub FROM kdf_ekosub WHERE 1=1"
        If typOsoby = EksubFx.EFiltrTypOsoby.Fyzické Then strSQL &= " AND typ_os = 'F'"
        If typOsoby = EksubFx.EFiltrTypOsoby.Právnické Then strSQL &= " AND typ_os = 'P'"
        If propojeni = EksubFx.EFiltrPropojeni.Propojené Then strSQL &= " AND cislo_subjektu_ext > 0"
        If propojeni = EksubFx.EFiltrPropojeni.Nepropojené Then strSQL &= " AND (cislo_subjektu_ext IS NULL OR cislo_subjektu_ext <= 0)"
        strSQL &= " ORDER BY naz_org"
        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(strSQL, conn)
                Using rd As OleDbDataReader = cmd.ExecuteReader()
                    While rd.Read
                        retVal.Add(New EksubFx(DbVal.ToInt(rd.Item(0))))
                    End While
                End Using
            End Using
        End Using
        Return retVal
    End Function

End Class
