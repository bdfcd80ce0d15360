' Loads archived payments for a list of IDs through the given database server, wrapping each
' loaded row in a saved CGeoPlatbaArchiv.
Imports Syvafen.Fenix.Data       ' CDbServer
Imports Syvafen.Fenix.Com.GeoServer.Data   ' CGeoPlatbaArchivData, CGeoPlatbaArchivDataSez

Public Class CGeoPlatbaArchivSez
  Inherits Generic.List(Of CGeoPlatbaArchiv)

  Public Sub NaplnitSeDleSeznamuId(aSezId As CInt32Sez, aDbServer As CDbServer)
    Dim mLstData As CGeoPlatbaArchivDataSez
    Dim iDataObj As CGeoPlatbaArchivData

    ' Clearing first makes a refill replace, not append.
    Clear()
    mLstData = New CGeoPlatbaArchivDataSez
    Call mLstData.NaplnitPodleSeznamuId(aSezId, aDbServer)
    For Each iDataObj In mLstData
      Add(New CGeoPlatbaArchiv(iDataObj))
    Next
  End Sub

  Public Sub New()
  End Sub

End Class
