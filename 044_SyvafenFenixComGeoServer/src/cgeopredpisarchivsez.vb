Imports Syvafen.Fenix.Com.GeoServer.Data
Imports Syvafen.Fenix.Data

''' <summary>
'''   Sez. Vrcholovych objektu bal. existuje!!! 
''' </summary>
Public Class CGeoPredpisArchivSez : Inherits List(Of Syvafen.Fenix.Com.GeoServer.CGeoPredpisArchiv)

#Region " Include: 'geo_predpis_archiv' Struktura "

  ''' <summary>
  ''' Metoda naplni kolekci aktulnimi daty z db
  ''' </summary>
  ''' <param name="aSezPlatbaId">collection s unikatnimi klici</param>
  ''' <param name="aDbServer">DB server</param>
  Public Sub NaplnitSeDleSeznamuPlatbaId(ByVal aSezPlatbaId As CInt32Sez,
                          ByVal aDbServer As CDbServer)
    ' The list is cleared before loading. If the load throws, the list is left empty rather than
    ' holding the previous items.
    Clear()

    Dim vDataObjSez As New Data.CGeoPredpisArchivDataSez
    vDataObjSez.NaplnitPodleSeznamuPlatbaId(aSezPlatbaId, aDbServer)

    'prekopirovani dat do vracene kolekce
    For Each vDatObj As Data.CGeoPredpisArchivData In vDataObjSez
      ' Each record is wrapped through the Friend constructor, so every item is in the saved
      ' state and read-only. Items keep the order of the data list.
      Add(New CGeoPredpisArchiv(vDatObj))
    Next
  End Sub

#End Region

End Class
