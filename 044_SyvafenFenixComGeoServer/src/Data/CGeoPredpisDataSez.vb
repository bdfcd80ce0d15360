' Loads geo_ucetni_predpis rows whose predpis_id is in a given id list. A helper builds the FROM
' and WHERE part, the public method adds the SELECT column list and runs the query, and each row
' becomes a CGeoPredpisData item in reader order.
Imports Syvafen.Fenix.Data

Namespace Data
Friend Class CGeoPredpisDataSez
  Inherits List(Of CGeoPredpisData)

  Private Shared Function DatSqlProNacteniPodleSeznamuId(ByVal aSezId As CInt32Sez, _
                                                          ByVal aDbServer As CDbServer) As String
    Dim SqlDotaz As String = _
        " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & CGeoPredpisData.PopisDbHodnot.DatNazevTabulky() & " WHERE ("

    Dim PopisDbHodnoty_PredpisId As CPopisDbHodnoty = CGeoPredpisData.PopisDbHodnot.DatPopis(CGeoPredpisData.enUdaj.predpis_id)

    ' The clause closes both the IN list and the WHERE parenthesis. For ids 4 and 8, if the list
    ' helper yields "4,8", it gives WHERE (<predpis_id column> IN (4,8)).
    SqlDotaz = SqlDotaz & PopisDbHodnoty_PredpisId.NazSloupceVDatabazi() & " IN (" & aSezId.DatSezCiselOddelenyCarkou() & "))"
    Return SqlDotaz
  End Function

  Friend Sub NaplnitPodleSeznamuId(ByVal aDbServer As CDbServer, _
                                   ByVal aSezId As CInt32Sez)
    Dim Sql As String = "SELECT " & _
        CGeoPredpisData.PopisDbHodnot.DatSeznamSloupcuTabulky(True) & _
        DatSqlProNacteniPodleSeznamuId(aSezId, aDbServer)

    ' The reader is disposed by Using once every row has been added.
    Using dr As IDataReader = aDbServer.ProvestSqlDotaz(Sql)
      NaplnitSePodleVysledkuDotazu(dr, aDbServer)
    End Using
  End Sub

  Private Sub NaplnitSePodleVysledkuDotazu(ByVal dr As IDataReader, _
                                           ByVal aDbServer As CDbServer)
    ' Earlier contents are dropped, so the list holds only this query's rows.
    Clear()
    While dr.Read()
      Dim Data As New CGeoPredpisData(dr, aDbServer)
      Add(Data)
    End While
  End Sub

End Class
End Namespace
