' Loads CPohledavkaData rows by id list, by single id, or by a condition built from
' CParametryProVyberPredpisu. Each loader runs a SELECT and passes the reader to
' NaplnitSePodleVysledkuDotazu, which clears the list and adds one record per row. For the
' parameter-based load, CDefinicePNS_Pohledavka supplies the table description. The parameters
' become a condition stored on that description, and the loader reads it back from the same cached
' object.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data

Namespace Data

	Friend Class CPohledavkaDataSez
		Inherits List(Of CPohledavkaData)


		''' <summary>
		''' Returns only the FROM and WHERE part, so callers put SELECT and their column list in
		''' front. The id list text is inserted as given inside pohl IN (...).
		''' </summary>
		Public Overloads Shared Function DatSqlProNacteniPodleSeznamuId(aSezId As CInt32Sez, ByVal aDbServer As CDbServer) As String
			Dim lResult As String
			Dim lPopisHodnoty As CPopisDbHodnoty

			lResult = " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & CPohledavkaData.PopisDbHodnot.DatNazevTabulky & " WHERE ("
			lPopisHodnoty = CPohledavkaData.PopisDbHodnot.DatPopis(CPohledavkaData.enUdaj.pohl)
			lResult &= lPopisHodnoty.NazSloupceVDatabazi
			lResult &= " IN ("
			lResult &= aSezId.DatSezCiselOddelenyCarkou()
			lResult &= "))"
			Return lResult
		End Function

		Friend Sub NaplnitPodleSeznamuId(ByVal aDbServer As CDbServer, aSezId As CInt32Sez)
			Dim lSql As String
			Dim lDR As IDataReader

			' Unlike NaplnitSeDleId, this asks for the column list with True, and the reader is
			' disposed as well as closed in Finally.
			lSql = "SELECT " & CPohledavkaData.PopisDbHodnot.DatSeznamSloupcuTabulky(True)

			lSql &= DatSqlProNacteniPodleSeznamuId(aSezId, aDbServer)
			lDR = aDbServer.ProvestSqlDotaz(lSql)
			Try
				NaplnitSePodleVysledkuDotazu(lDR, aDbServer)
			Finally
				lDR.Close()
				lDR.Dispose()
			End Try
		End Sub


		Friend Sub NaplnitSeDleId(ByVal aDbServer As CDbServer, ByVal aIdPohledavky As Integer)
			Dim lSql As String
			Dim lDR As IDataReader
			Dim lPopisDbHodnot As CPolePopisuDbHodnot
			Dim lHodnotaId As CDbHodnotaInt32

			lPopisDbHodnot = CPohledavkaData.PopisDbHodnot
			lSql = "SELECT " & lPopisDbHodnot.DatSeznamSloupcuTabulky(False) &
			 " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopisDbHodnot.DatNazevTabulky() &
			 " WHERE "
			lHodnotaId = New CDbHodnotaInt32
			lHodnotaId.Hodnota = aIdPohledavky
			lSql &= lHodnotaId.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohledavkaData.enUdaj.pohl))
			lDR = aDbServer.ProvestSqlDotaz(lSql)
			Try
				NaplnitSePodleVysledkuDotazu(lDR, aDbServer)
			Finally
				lDR.Close()
			End Try
		End Sub

		''' <summary>
		''' Does not close the reader, because each caller closes it in Finally. The CPohledavkaData
		''' constructor receives the whole server, not only its database type.
		''' </summary>
		Private Sub NaplnitSePodleVysledkuDotazu(ByVal dr As IDataReader, ByVal aDbServer As CDbServer)
			Dim lPohledavka As CPohledavkaData

			Me.Clear()
			Do While dr.Read
				lPohledavka = New CPohledavkaData(dr, aDbServer)
				Me.Add(lPohledavka)
			Loop
		End Sub


		Public Sub NaplnitDleTypuPohlPlatceVsSsId(ByVal aDbServer As CDbServer, ByVal aParametryProVyberPredpisu As CParametryProVyberPredpisu)
			Dim lDefPNS As IDefinicePostupneNacitanehoSeznamu
			Dim lSql As String
			Dim lDR As IDataReader


			lDefPNS = New CDefinicePNS_Pohledavka

			' The call stores its result on the description returned by DatPopisTabulky. Because
			' lDefPNS caches that object, the next lines read the same conditions back.
			CPohledavkaData.DatSqlPodminkuPodleParametruProVyberPredpisu(aParametryProVyberPredpisu, aDbServer, lDefPNS.DatPopisTabulky())

			' Only a simple condition is supported. When a composite condition was set, no query
			' is built and an exception is thrown before the list is touched.
			If lDefPNS.DatPopisTabulky.SqlPodminkaSlozena Is Nothing Then
				lSql = "SELECT " & CPohledavkaData.PopisDbHodnot.DatSeznamSloupcuTabulky(True)

				lSql &= " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & CPohledavkaData.PopisDbHodnot.DatNazevTabulky()
				lSql &= " WHERE ("
				lSql &= lDefPNS.DatPopisTabulky.SqlPodminkaJednoducha
				lSql &= ")"
			Else
				Throw New Exception("Není možné sestavit dotaz do databáze.")
			End If

			lDR = aDbServer.ProvestSqlDotaz(lSql)
			Try
				NaplnitSePodleVysledkuDotazu(lDR, aDbServer)
			Finally
				lDR.Close()
			End Try
		End Sub

	End Class

	'''<summary>
	''' Definice postupného načítaného seznamu pohledávky
	'''</summary>
	Friend Class CDefinicePNS_Pohledavka
		Implements IDefinicePostupneNacitanehoSeznamu

		''' <summary>
		''' Built on the first call to DatPopisTabulky and kept for the life of this definition
		''' object.
		''' </summary>
		Private mPopisTabulky As CPopisTabulky = Nothing

		Public Function DatNovyObjektPostupneNacitanehoSeznamu() As IObjektPostupneNacitanehoSeznamu Implements IDefinicePostupneNacitanehoSeznamu.DatNovyObjektPostupneNacitanehoSeznamu
			Return New CPohledavka
		End Function

		Public Function DatRazeneUdajeSez() As IRazeneUdajeSez Implements IDefinicePostupneNacitanehoSeznamu.DatRazeneUdajeSez
			Return Nothing
		End Function

		Public Function DatPopisTabulky() As CPopisTabulky Implements IDefinicePostupneNacitanehoSeznamu.DatPopisTabulky
			' Links the main description from CPohledavkaData to CDluznikData's table through
			' dluznik to did, and to CTypPohledavkyData's table through tid to tid, then registers
			' both links on the main description. Repeat calls return the same object, which is
			' what lets conditions set on it persist.
			If mPopisTabulky Is Nothing Then
				mPopisTabulky = New CPopisTabulky(CPohledavkaData.PopisDbHodnot)

				Dim lPopisTab_Dluznik As New CPopisTabulky(CDluznikData.PopisDbHodnot)
				Dim lVazba As New CPopisVazbyMeziTabulkami(mPopisTabulky, lPopisTab_Dluznik)
				lVazba.AddVazbaMeziUdaji(CPohledavkaData.enUdaj.dluznik, CDluznikData.enUdaj.did)
				Dim lPopisTabTyp As New CPopisTabulky(CTypPohledavkyData.PopisDbHodnot)
				Dim lVazbaTyp As New CPopisVazbyMeziTabulkami(mPopisTabulky, lPopisTabTyp)
				lVazbaTyp.AddVazbaMeziUdaji(CPohledavkaData.enUdaj.tid, CTypPohledavkyData.enUdaj.tid)
				mPopisTabulky.PridatVazbuNaTabulku(lPopisTab_Dluznik, lVazba)
				mPopisTabulky.PridatVazbuNaTabulku(lPopisTabTyp, lVazbaTyp)

			End If
			Return mPopisTabulky
		End Function
	End Class


End Namespace
