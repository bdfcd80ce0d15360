Imports Syvafen.Fenix.Com.GeoServer.Data
Imports Syvafen.Fenix.Data

''' <summary>
''' Sada objektu nazvaneho: GeoPlatba
''' Freetext komentar k objektu: Obsahuje data z GeoServeru.
''' </summary>
Public Class CGeoPlatbaSez
	Inherits List(Of CGeoPlatba)

	Public Sub NaplnitSeDleSeznamuId(ByVal aSezId As CInt32Sez, ByVal aDbServer As CDbServer)
		Dim lSezDataObj As CGeoPlatbaDataSez

		' Earlier items are discarded first, so the list holds only records loaded by this call,
		' each in state Existuje.
		Me.Clear()

		lSezDataObj = New CGeoPlatbaDataSez()

		lSezDataObj.NaplnitPodleSeznamuId(aSezId, aDbServer)

		For Each lDataObj As CGeoPlatbaData In lSezDataObj
			Me.Add(New CGeoPlatba(lDataObj))
		Next

	End Sub

End Class
