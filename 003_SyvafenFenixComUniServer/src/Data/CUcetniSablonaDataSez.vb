' Loads every row of the CUcetniSablonaData table into this list: NaplnitVsemi builds a SELECT of
' the described columns from the schema-qualified table and passes the reader on, which clears the
' list and adds one CUcetniSablonaData per row.
Namespace Data
Friend Class CUcetniSablonaDataSez
    Inherits List(Of CUcetniSablonaData)

    Friend Sub NaplnitVsemi(ByVal aDbServer As Syvafen.Fenix.Data.CDbServer)
        ' Precteni z DB
        Dim lSql As String = "SELECT " & CUcetniSablonaData.PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & CUcetniSablonaData.PopisDbHodnot.DatNazevTabulky()
        Using lDr As IDataReader = aDbServer.ProvestSqlDotaz(lSql)
            NaplnitSePodleVysledkuDotazu(lDr, aDbServer)
        End Using
    End Sub

    Private Sub NaplnitSePodleVysledkuDotazu(ByVal dr As IDataReader, ByVal aDbServer As Syvafen.Fenix.Data.CDbServer)
        ' Clearing first makes a repeated load replace the list rather than append to it.
        Me.Clear()
        While dr.Read()
            Dim f As New CUcetniSablonaData(dr, aDbServer)
            Add(f)
        End While
    End Sub
End Class
End Namespace
