' Checks that a database view exists by running a query against it and treating any failure as
' absence.
Imports Syvafen.Fenix.Com.GeoServer.Data
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh

Public Class CGeoServer

#Region " Include: 'geo_ucetni_predpis' View "

  ''' <summary>
  '''   Overi existenci view 'geo_ucetni_predpis'.
  ''' </summary>
  Public Function ExistujeView_geo_ucetni_predpis(ByVal aDbserver As CDbServer) As Boolean

    ' The 0=1 condition returns no rows, so the query only tests that the view resolves.
    Dim vSql As String = "SELECT * FROM fenix.geo_ucetni_predpis WHERE 0=1"
    Try
      aDbserver.ProvestSqlDotaz(vSql).Close()
      Return True
    Catch ex As Exception
      ' Any exception, including a connection failure, is reported as the view not existing.
      Return False
    End Try
  End Function

#End Region

End Class
