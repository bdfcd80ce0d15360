''' <summary>
''' Seznam adres dlužníků
''' </summary>
Public Class CPohAdrDluznikSez
	Inherits List(Of CPohAdrDluznik)

	''' <summary>
	''' Naplní kolekci hodnotami z databáze.
	''' </summary>
	''' <param name="aIdDluznika">ID dlužníka</param>
	Public Sub NaplnitSeVsemiDleIdDluznika(ByVal aIdDluznika As Integer, aDbServer As Fenix.Data.CDbServer)
		' Cleared first; a payer with no addresses gives an empty list.
		Me.Clear()
		Dim vSezData As New Poh.Data.CPohAdrDluznikDataSez
		vSezData.NaplnitSeDleIdDluznika(aIdDluznika, aDbServer)
		For Each vData As Poh.Data.CPohAdrDluznikData In vSezData
			Me.Add(New CPohAdrDluznik(vData))
		Next vData
	End Sub
End Class
