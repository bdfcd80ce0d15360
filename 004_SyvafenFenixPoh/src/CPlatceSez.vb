''' <summary>
''' Kolekce platcu
''' </summary>
Public Class CPlatceSez
	Inherits List(Of CPlatce)

	''' <summary>
	''' Naplni kolekci hodnotami z databáze.
	''' </summary>
	''' <param name="aIcoMajitele">Kód majitele</param>
	''' <param name="aRcBezLomitka">Rodné číslo dlužníka. Pokud je předáno číslo, použije se pro hledáné dlužníky od daného data narození, jinak se 
	''' uvažuje jenom agendové IČO</param>
	''' <param name="aDatNar">datum narození dlužníka. Platí pouze pro případ kdy je uvedeno CisloRC</param>
	Public Sub NaplnitSeFyzickymiOsobami(aDbServer As Fenix.Data.CDbServer, ByVal aIcoMajitele As Decimal,
		 ByVal aRcBezLomitka As String, ByVal aDatNar As Date, ByVal aPrijmeni As String,
		 ByVal aJmeno As String, ByVal aTitulPred As String, ByVal aTitulZa As String, ByVal aUlice As String,
		 ByVal aObec As String, aPSC As Integer, ByVal aCastObce As String,
		 ByVal aMestskaCast As String, ByVal aDomovniCislo As Integer,
		 ByVal aDruhDomovnihoCisla As CKdfAdresa.enDruhDomovnihoCisla,
		 ByVal aCisloOrientacni As Integer, ByVal aPismenoOrientacnihoCisla As String)

		' The list is cleared first, so a search with no matches leaves it empty rather than
		' holding earlier results.
		Me.Clear()
		Dim vSezData As New Data.CDluznikDataSez
		vSezData.NaplnitSeFyzickymiOsobami(aDbServer, aIcoMajitele, aRcBezLomitka, aDatNar, aPrijmeni, aJmeno,
		aTitulPred, aTitulZa, aUlice, aObec, aPSC, aCastObce, aMestskaCast, aDomovniCislo,
		aDruhDomovnihoCisla, aCisloOrientacni, aPismenoOrientacnihoCisla)
		For Each vData As Data.CDluznikData In vSezData
			' Each payer is wrapped without addresses; they are loaded only when SezAdrDluznik
			' is first read.
			Me.Add(New CPlatce(vData))
		Next vData
	End Sub

	Public Sub NaplnitSePravnickymiOsobami(aDbServer As Fenix.Data.CDbServer, ByVal aIcoMajitele As Decimal,
		ByVal aNazevFirmy As String, ByVal aIcoFirmy As String, ByVal aUlice As String,
		 ByVal aObec As String, aPSC As Integer, ByVal aCastObce As String,
		 ByVal aMestskaCast As String, ByVal aDomovniCislo As Integer,
		 ByVal aDruhDomovnihoCisla As CKdfAdresa.enDruhDomovnihoCisla,
		 ByVal aCisloOrientacni As Integer, ByVal aPismenoOrientacnihoCisla As String)

		Me.Clear()
		Dim vSezData As New Data.CDluznikDataSez
		' aIcoFirmy is passed before aNazevFirmy, the reverse of this method's own parameter
		' order, so the callee's order must be kept in mind when changing either.
		vSezData.NaplnitSePravnickymiOsobami(aDbServer, aIcoMajitele, aIcoFirmy, aNazevFirmy,
		aUlice, aObec, aPSC, aCastObce, aMestskaCast, aDomovniCislo,
		aDruhDomovnihoCisla, aCisloOrientacni, aPismenoOrientacnihoCisla)
		For Each vData As Data.CDluznikData In vSezData
			Me.Add(New CPlatce(vData))
		Next vData
	End Sub
End Class
