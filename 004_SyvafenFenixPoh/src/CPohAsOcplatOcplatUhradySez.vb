''' <summary>Kolekce úhrad plateb</summary>
Public Class CPohAsOcplatOcplatUhradySez
	Inherits List(Of CPohAsOcplatOcplatUhrady)

	'''<summary>Naplní se všemi úhradami vztahujícími se k dané pohledávce (hlavičce).</summary>
	''' <param name="aPohlPopl">pohledávka nebo poplatek</param>
	Public Sub NaplnitVsemiVztahujicimiSeKDanePohledavce(ByVal aPohlPopl As Fenix.Poh.CPohledavka, aDbServer As Fenix.Data.CDbServer)

		' Both checks run before Clear, so a Nothing claim, or one with no header ids, throws and
		' leaves the list's previous contents untouched.
		If (aPohlPopl Is Nothing) Then Throw New ArgumentException("(aPohlPopl Is Nothing).")
		If (aPohlPopl.DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku.Count <= 0) Then Throw New Exception("(aPohlPopl.DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku.Count <= 0).")

		Me.Clear()
		Dim vSezData As New Data.CPohAsOcplatOcplatUhradyDataSez
		' Header ids from all years, including the current one, are passed on as one
		' comma-separated string.
		vSezData.NaplnitPodleSeznamuIdPohledavek(aPohlPopl.DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku.DatSezCiselOddelenyCarkou, aDbServer)
		For Each vData As Data.CPohAsOcplatOcplatUhradyData In vSezData
			Me.Add(New CPohAsOcplatOcplatUhrady(vData))
		Next vData
	End Sub

End Class
