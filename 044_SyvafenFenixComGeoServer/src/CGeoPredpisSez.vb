' Loads at most 100 payment orders by id in one batch. The row data come from CGeoPredpisDataSez
' through the shared CPohServer.DbServer, and each row becomes a CGeoPredpis, whose constructor
' also loads its claim type.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com.GeoServer.Data

Public Class CGeoPredpisSez
    Inherits List(Of CGeoPredpis)

    Public Const conMaxPocetIdPro_NaplnitPodleSeznamuId As Integer = 100
    Public Sub NaplnitPodleSeznamuId(ByVal aSezId As CInt32Sez)
        ' The limit is checked before Clear, so an oversized request throws and leaves the current
        ' contents in place.
        If aSezId.Count > conMaxPocetIdPro_NaplnitPodleSeznamuId Then Throw New Exception("Pocet pozadovanych objektu presahuje dovolenou mez. Najednou lze nacist nanejvys " & conMaxPocetIdPro_NaplnitPodleSeznamuId.ToString & " objektu.")

        Me.Clear()
        If aSezId.Count > 0 Then
            Dim aDbServer As CDbServer
            Dim aDataSez As CGeoPredpisDataSez
            aDbServer = Syvafen.Fenix.Poh.CPohServer.DbServer
            aDataSez = New CGeoPredpisDataSez
            aDataSez.NaplnitPodleSeznamuId(aDbServer, aSezId)
            For Each aData As CGeoPredpisData In aDataSez
                Dim aGeoPredpis As CGeoPredpis
                aGeoPredpis = New CGeoPredpis(aData, aDbServer)
                MyBase.Add(aGeoPredpis)
            Next
        End If
    End Sub

End Class
