' Holds archive rows fetched by a list of platba_id values. It builds one SELECT with an IN list
' and adds one CGeoPredpisArchivData per returned row, in reader order.
Imports Syvafen.Fenix.Data

Namespace Data
Friend Class CGeoPredpisArchivDataSez
  Inherits List(Of CGeoPredpisArchivData)

  Public Sub New()
  End Sub

#Region "DATOVY PRISTUP"

  Friend Sub NaplnitPodleSeznamuPlatbaId(ByVal aSezPlatbaId As CInt32Sez, _
                                         ByVal aDbServer As CDbServer)
    ' With no ids, the database is not queried at all and the list is only emptied.
    If aSezPlatbaId.Count > 0 Then
      Dim PopisTabulky As CPolePopisuDbHodnot = CGeoPredpisArchivData.PopisDbHodnot
      Dim Sql As String = "SELECT " & PopisTabulky.DatSeznamSloupcuTabulky(False) & _
                          " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & PopisTabulky.DatNazevTabulky() & _
                          " WHERE ("
      Sql += PopisTabulky.DatPopis(CGeoPredpisArchivData.enUdaj.platba_id).NazSloupceVDatabazi()
      ' For ids 3 and 9, if the list helper yields "3,9", the clause reads (<platba_id column> IN
      ' (3,9)). The outer parenthesis closes the one opened after WHERE.
      Sql += " IN (" & aSezPlatbaId.DatSezCiselOddelenyCarkou() & "))"
      NaplnitSePodleSqlDotazu(Sql, aDbServer)
    Else
      Clear()
    End If
  End Sub

  Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, _
                                      ByVal aDbServer As CDbServer)
    Clear()
    Using Dr As IDataReader = aDbServer.ProvestSqlDotaz(aSql)
      While Dr.Read()
        Add(New CGeoPredpisArchivData(Dr, aDbServer.DatTypDatabaze()))
      End While
    End Using
  End Sub

#End Region

End Class
End Namespace
