' Describes one row of the poh_pohl table through an attribute-tagged column enum and builds the
' SQL that reads and updates such rows. A shared column description is created once and reused,
' and each instance draws its own value array from it: lazily, from a data reader, or from a
' passed array. The shared selection method turns a CParametryProVyberPredpisu into WHERE text and
' writes it into the caller's CPopisTabulky, as either a simple condition or a UNION-based
' compound one. Two instance functions only return SELECT text for choosing a variable symbol. Two
' Friend subs build UPDATE statements for one receivable by its pohl id and run them at once.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data

Namespace Data
Public Class CPohledavkaData

	''' <summary>
	''' Each member's value is its column index, 0 through 22, and its attributes give the column
	''' name and value type that the shared description reads; pohl is the only member tagged
	''' FenDataAtr_SlozkaUnikatnihoKlice.
	''' </summary>
	Public Enum enUdaj As Short
		<FenDataAtr_SlozkaUnikatnihoKlice()>
		<FenDataAtr_Int32("pohl", False)>
		pohl = 0
		<FenDataAtr_Int16("rok", False)>
		rok = 1
		<FenDataAtr_Decimal("ico", False)>
		ico = 2
		<FenDataAtr_Decimal("var_sym", False)>
		var_sym = 3
		<FenDataAtr_Decimal("puv_vs", False)>
		puv_vs = 4
		<FenDataAtr_StringFix("cis_pohl", False, 7)>
		cis_pohl = 5
		<FenDataAtr_Int16("typ_pohl", False)>
		typ_pohl = 6
		<FenDataAtr_Int16("doba", False)>
		doba = 7
		<FenDataAtr_Int16("zp_platby", False)>
		zp_platby = 8
		<FenDataAtr_Int32("dluznik", False)>
		dluznik = 9
		<FenDataAtr_DatumCas("dat_pohl", False)>
		dat_pohl = 10
		<FenDataAtr_Int16("penal", False)>
		penal = 11
		<FenDataAtr_StringFix("poznamka", False, 255)>
		poznamka = 12
		<FenDataAtr_DatumCas("dat_konspl", True)>
		dat_konspl = 13
		<FenDataAtr_Decimal("celkem_pohl", False)>
		celkem_pohl = 14
		<FenDataAtr_Decimal("stav_pohl", False)>
		stav_pohl = 15
		<FenDataAtr_Int16("id_popl", False)>
		id_popl = 16
		<FenDataAtr_Decimal("poplatek", False)>
		poplatek = 17
		<FenDataAtr_Decimal("plan_cast", False)>
		plan_cast = 18
		<FenDataAtr_Int16("plan_spl", False)>
		plan_spl = 19
		<FenDataAtr_Int16("plan_prech", False)>
		plan_prech = 20
		<FenDataAtr_Decimal("spec_sym", False)>
		spec_sym = 21
		<FenDataAtr_Int16("org_clanek", False)>
		org_clanek = 22
	    ' names of the same columns used by other versions of the callers
	    tid = typ_pohl
	    ''' <summary>
	    ''' tid and uc_typ have no attributes and share value 6 with typ_pohl, so they add no
	    ''' column; converting the value 6 back to a name is not guaranteed to give typ_pohl.
	    ''' </summary>
	    uc_typ = typ_pohl
	End Enum

	''' <summary>
	''' Indexes of the values under the names CPohledavka uses.
	''' </summary>
	Public Enum enPohledavkaSloupec As Short
	    ''' <summary>
	    ''' Every member reuses an enUdaj value, so these names index the same value array; for
	    ''' example, Uuid is index 0, the pohl column.
	    ''' </summary>
	    Uuid = enUdaj.pohl
	    typ_pohl_id = enUdaj.typ_pohl
	    dluznik_id = enUdaj.dluznik
	    var_sym = enUdaj.var_sym
	    spec_sym = enUdaj.spec_sym
	    puv_vs = enUdaj.puv_vs
	    stav_pohl = enUdaj.stav_pohl
	    rok = enUdaj.rok
	    poznamka = enUdaj.poznamka
	    ico = enUdaj.ico
	    dat_pohl = enUdaj.dat_pohl
	    cis_pohl = enUdaj.cis_pohl
	    celkem_pohl = enUdaj.celkem_pohl
	End Enum

	''' <summary>
	''' Shared by all instances and by the shared and instance SQL builders; it is built on first
	''' use of PopisDbHodnot.
	''' </summary>
	Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing

	Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
		Get
			If mPolePopisuDbHodnot Is Nothing Then
				' The table name poh_pohl given here is the prefix that
				' DatSqlPodminkuProVyberVolnehoVarSymboluMinimalni hard-codes in its correlated
				' subquery, so the two must match.
				mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_pohl", GetType(CPohledavkaData.enUdaj))
			End If
			Return mPolePopisuDbHodnot
		End Get
	End Property

	''' <summary>
	''' Stays Nothing after the parameterless constructor until PoleDbHodnot is first read; the
	''' other two constructors fill it at once.
	''' </summary>
	Private mPoleDbHodnot As CPoleDbHodnot		'Pole databázových hodnot
	Public ReadOnly Property PoleDbHodnot As CPoleDbHodnot
		Get
			If mPoleDbHodnot Is Nothing Then
				' A fresh array shaped by the shared description, one slot per enUdaj column.
				mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
			End If
			Return mPoleDbHodnot
		End Get
	End Property

	Private mDluznik As CDluznikData

	Private mUsrData As Object
	'Uživatelská data. Nevyužívá se ze strany Fenixu. Slouží pro vlastní úpravy aplikací (do objektu lze uložit libovolná data,
	'která souvisí s daným objektem, aniž by bylo nezbytné rozšiřovat vlastní objekty Fenixu).
	Public Property UsrData() As Object
		Get
			Return mUsrData
		End Get
		Set(value As Object)
			mUsrData = value
		End Set
	End Property

	''' <summary>
	''' Builds the receivable filter and stores it in aPopisTabulky in one of three shapes: a simple
	''' condition; a compound condition whose second part is empty, plus a third part from the
	''' podrozvaha table; or a compound condition that UNIONs the filtered set, the payer-group set
	''' and optionally that third part. Each condition value comes from the column's own DbHodnota
	''' object, so column names and formatting follow the shared description.
	''' </summary>
	Public Shared Sub DatSqlPodminkuPodleParametruProVyberPredpisu(aPar As CParametryProVyberPredpisu, aDbServer As CDbServer, ByRef aPopisTabulky As CPopisTabulky)
		Dim lWherePohledavek As String = ""
		Dim lWherePohledavekPomocna As String = String.Empty
		Dim lJeNutnoPripojitTypPohledavek As Boolean = False
		Dim lSelectPocatku As String = String.Empty
		Dim lTabulkyOdPocatku As String = String.Empty
		Dim lWhereOdPocatku As String = String.Empty
		' IcoMajitele is required; the exception is thrown before any SQL is built.
		If aPar.IcoMajitele Is Nothing Then Throw New Exception("Není určeno IČO majitele.")
		Dim lPopisDbHodnotySTabulkou As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.ico)
		Dim lPohledavkaDBHodnotica = CType(lPopisDbHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
		lPohledavkaDBHodnotica.Hodnota = aPar.IcoMajitele.Hodnota
		' The owner's ico equality is the first condition, so every later join has a non-empty
		' left side.
		Dim lSqlIcoMajitele As String = lPohledavkaDBHodnotica.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou)
		lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lSqlIcoMajitele)
		Dim lPopisDbHodnotySTabulkou_StavPohledavky As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.stav_pohl)
		Dim lStavPohledavkyDBHodnota = CType(lPopisDbHodnotySTabulkou_StavPohledavky.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
		lStavPohledavkyDBHodnota.Hodnota = 0
		' Prepared up front, but added only when OmezeniDleStavuPohledavky is PouzeNenulove, on
		' both the group path and the plain path.
		Dim lWhereStavPohledavkyZaporny As String = lStavPohledavkyDBHodnota.DatSqlPodminku_NeniRovno(aDbServer, lPopisDbHodnotySTabulkou_StavPohledavky)
		'---blok pro hledání dle variabilního symbolu---
		If Not (aPar.VarSym Is Nothing) Then
			Dim lPopisDbHodnotySTabulkou_VariabilniSymbol As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.var_sym)
			Dim lPopisDbHodnotySTabulkou_PuvodniVariabilniSymbol As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.puv_vs)
			Dim lPohledavkaVariabilniSymbol = CType(lPopisDbHodnotySTabulkou_VariabilniSymbol.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
			lPohledavkaVariabilniSymbol.Hodnota = aPar.VarSym.Hodnota
			Dim lPuvodniVariabilniSymbol = CType(lPopisDbHodnotySTabulkou_PuvodniVariabilniSymbol.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
			lPuvodniVariabilniSymbol.Hodnota = aPar.VarSym.Hodnota
			Dim lSqlVs As String = lPohledavkaVariabilniSymbol.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_VariabilniSymbol)
			Dim lSqlVsPuv As String = lPuvodniVariabilniSymbol.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_PuvodniVariabilniSymbol)
			Dim lWhereVsOcplat As String = String.Empty
			' Also matches receivables through poh_ocplat and poh_ocplat_symboly whose symbol
			' equals the searched one; this value is written into the text directly, not through a
			' DbHodnota object.
			lWhereVsOcplat = " (poh_pohl.pohl in (select pohl from poh_ocplat where ocplat in (select ocplat from poh_ocplat_symboly where poh_ocplat_symboly.var_sym =" & CStr(CDec(aPar.VarSym.Hodnota)) & "))) "
			Dim lDoplnenyWherePohlVs As String = ""
			' PuvodniVariabilniSymbol gives (puv_vs OR link), AktualniVariabilniSymbol gives
			' (var_sym OR link), and the combined mode gives ((var_sym OR puv_vs) OR link).
			Select Case aPar.ZpusobHledaniDleVariabilnihoSymbolu
				Case CParametryProVyberPredpisu.enVyberDleVarSym.PuvodniVariabilniSymbol
					lDoplnenyWherePohlVs = "(" & SpojitSqlPodminky(lSqlVsPuv, lWhereVsOcplat, SpolFce.enOperatorSqlDotazu.OperatorOR) & ")"
				Case CParametryProVyberPredpisu.enVyberDleVarSym.AktualniVariabilniSymbol
					lDoplnenyWherePohlVs = "(" & SpojitSqlPodminky(lSqlVs, lWhereVsOcplat, SpolFce.enOperatorSqlDotazu.OperatorOR) & ")"
				Case CParametryProVyberPredpisu.enVyberDleVarSym.AktualniNeboPuvodniVariabilniSymbol
					lDoplnenyWherePohlVs = "(" & SpojitSqlPodminky(lSqlVs, lSqlVsPuv, SpolFce.enOperatorSqlDotazu.OperatorOR) & ")"
					lDoplnenyWherePohlVs = "(" & SpojitSqlPodminky(lDoplnenyWherePohlVs, lWhereVsOcplat, SpolFce.enOperatorSqlDotazu.OperatorOR) & ")"
			End Select
			lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lDoplnenyWherePohlVs)
		End If
		'---blok pro hledání dle specifického symbolu---
		If Not (aPar.SpecSym Is Nothing) Then
			Dim lPopisDbHodnotySTabulkou_SpecifickySymbol As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.spec_sym)
			Dim lPohledavkaSpecifickySymbol = CType(lPopisDbHodnotySTabulkou_SpecifickySymbol.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
			lPohledavkaSpecifickySymbol.Hodnota = aPar.SpecSym.Hodnota
			Dim lSqlSpecSym As String = lPohledavkaSpecifickySymbol.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_SpecifickySymbol)
			lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lSqlSpecSym, SpolFce.enOperatorSqlDotazu.OperatorAND)
		End If
		Dim lSqlTypPohledavky As String = CTypPohledavkyData.DatSqlPodminkuPodleParametruProVyberPredpisu(aPar, aDbServer)
		' A non-blank type condition means poh_typpoh must appear in the table list of the
		' podrozvaha part below.
		If lSqlTypPohledavky.Trim.Length > 0 Then lJeNutnoPripojitTypPohledavek = True
		lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lSqlTypPohledavky)
		'---blok pro hledání dle ID příslušné pohledavky---
		If Not (aPar.PohledavkaId Is Nothing) Then
			Dim lPopisDbHodnotySTabulkou_IdPohledavky As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.pohl)
			Dim lPohledavkaId = CType(lPopisDbHodnotySTabulkou_IdPohledavky.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
			lPohledavkaId.Hodnota = aPar.PohledavkaId.Hodnota
			Dim lSqlIdPohledavky As String = lPohledavkaId.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_IdPohledavky)
			lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lSqlIdPohledavky)
		End If
		'---blok pro hledání dle příjemce předpisu---
		Dim lSqlDluznik As String = CDluznikData.DatSqlPodminkuPodleParametruProVyberPredpisu(aPar, aDbServer)
		' The debtor condition is built by CDluznikData from the same parameters and joined on
		' like the others.
		lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lSqlDluznik)
		'---blok pro hledání konkrétního plátce předpisu, nikoliv jen příjemce předpisu---
		If Not (aPar.PlatceId Is Nothing) Then
			Dim lPopisDbHodnotySTabulkou_IdPlatce As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.dluznik)
			Dim lIdPlatceDBHodnota = CType(lPopisDbHodnotySTabulkou_IdPlatce.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
			lIdPlatceDBHodnota.Hodnota = aPar.PlatceId.Hodnota
			Dim lSqlIdPlatce As String = lIdPlatceDBHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_IdPlatce)
			lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lSqlIdPlatce)
		End If
		lWherePohledavekPomocna = lWherePohledavek
		Dim lPopisDbHodnotySTabulkou_RokPredpisu As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.rok)
		Dim lRokPredpisuDbHodnota = CType(lPopisDbHodnotySTabulkou_RokPredpisu.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
		lRokPredpisuDbHodnota.Hodnota = 0
		' Always built as rok = 0, because the group path uses it even when OmezeniDleRokuPredpisu
		' is VsechnyRoky.
		Dim lWhereRok As String = lRokPredpisuDbHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_RokPredpisu)
		If aPar.OmezeniDleRokuPredpisu <> CParametryProVyberPredpisu.enOmezeniDleRokuPredpisu.VsechnyRoky Then
			lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lWhereRok)
		End If
		'---blok pro hledání dle skupin plátců předpisu---
		If aPar.VyhledavatPredpisyZeSkupinPlatcu Then
			' Keeps the full filter as the first UNION part, before lWherePohledavek is rebuilt
			' for the group part.
			Dim lWherePohledavekKopie As String = lWherePohledavek

			' The table description's join condition is added so the subquery can run across all
			' of its tables.
			Dim lPohlWhereJoin As String = lWherePohledavek & " AND (" & aPopisTabulky.DatSqlPodminkuProJoin(aDbServer) & ")"
			Dim lPopisDbHodnotySTabulkou_VarSym As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.var_sym)
			Dim lPohlVsSelect As String = "SELECT " & lPopisDbHodnotySTabulkou_VarSym.NazevTabulky & "." _
													& lPopisDbHodnotySTabulkou_VarSym.PopisHodnoty.NazSloupceVDatabazi & " FROM " & aPopisTabulky.DatNazvyVsechTabulekOddeleneCarkou(aDbServer) & " WHERE " & lPohlWhereJoin
			' Two passes through poh_spoplat find the other members of the found symbols' groups.
			' For example, if the filter finds var_sym 100 and poh_spoplat holds (vs_rp 100,
			' var_sym 5) and (vs_rp 7, var_sym 5), the inner query gives 5 and the outer gives 100
			' and 7.
			Dim lPohlSelect As String = "SELECT var_sym FROM poh_spoplat WHERE vs_rp IN (" & lPohlVsSelect & ")"
			lPohlSelect = "SELECT vs_rp FROM poh_spoplat WHERE var_sym IN (" & lPohlSelect & ")"

			' The group part keeps only owner, rok = 0 and group membership; the symbol, type,
			' debtor and payer filters are not applied to it.
			lWherePohledavek = lSqlIcoMajitele & " AND " & lWhereRok & " AND "
			lWherePohledavek = lWherePohledavek & "(" & lPopisDbHodnotySTabulkou_VarSym.PopisHodnoty.NazSloupceVDatabazi() & " IN (" & lPohlSelect & "))"

			' Emptied because the result is carried by the compound condition.
			aPopisTabulky.SqlPodminkaJednoducha = ""

			If aPar.OmezeniDleStavuPohledavky = CParametryProVyberPredpisu.enOmezeniDleStavuPohledavky.PouzeNenulove Then
				lWherePohledavekKopie = SpojitSqlPodminky(lWherePohledavekKopie, lWhereStavPohledavkyZaporny)
				lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lWhereStavPohledavkyZaporny)
			End If

			' The third part selects puvpohl AS pohl from the podrozvaha table, joined to poh_pohl
			' through vyppohl = pohl and limited to the owner and the group symbols.
			If aPar.ParovatTakeNaPodrozvahu Then
				Dim lPopisPuvpohl As CPopisDbHodnotySTabulkou = CPohAsPohlPodrozvahaData.PopisDbHodnot.DatPopisSTabulkou(CPohAsPohlPodrozvahaData.enUdaj.puvpohl)
				Dim lPopisVyppohl As CPopisDbHodnotySTabulkou = CPohAsPohlPodrozvahaData.PopisDbHodnot.DatPopisSTabulkou(CPohAsPohlPodrozvahaData.enUdaj.vyppohl)
				lSelectPocatku = lPopisPuvpohl.PopisHodnoty.NazSloupceVDatabazi() & " AS pohl"
				lTabulkyOdPocatku = lPopisPuvpohl.NazevTabulky.ToString & ",poh_pohl"
				If lJeNutnoPripojitTypPohledavek Then
					lTabulkyOdPocatku = lTabulkyOdPocatku & ",poh_typpoh"
				End If
				If aPar.VyhledavaniDleUdajuOPlatci <> CParametryProVyberPredpisu.enVyberPodlePlatce.NIC Then
					lTabulkyOdPocatku = lTabulkyOdPocatku & ",poh_dluznik"
				End If
				lWhereOdPocatku = lWhereOdPocatku & lSqlIcoMajitele & " AND (poh_pohl.var_sym IN (" & lPohlSelect & "))"
				lWhereOdPocatku = lWhereOdPocatku & " AND (" & lPopisVyppohl.NazevTabulky.ToString() & "." & lPopisVyppohl.PopisHodnoty.NazSloupceVDatabazi() & " = poh_pohl.pohl)"
				If aPar.VyhledavaniDleUdajuOPlatci <> CParametryProVyberPredpisu.enVyberPodlePlatce.NIC Then
					lWhereOdPocatku = lWhereOdPocatku & " AND (poh_pohl.dluznik = poh_dluznik.dluznik)"
				End If
			End If

			' UNIONs the filtered set, the group set and, if built, the podrozvaha part; the third
			' part's fields stay empty when ParovatTakeNaPodrozvahu is off.
			aPopisTabulky.SqlPodminkaSlozena = New CSqlPodminkaSlozena(lWherePohledavekKopie, CSqlDotaz.enMnozinovyOperatorSql.OperatorUNION, lWherePohledavek, CSqlDotaz.enMnozinovyOperatorSql.OperatorUNION, lSelectPocatku, lTabulkyOdPocatku, lWhereOdPocatku)
			Exit Sub
		End If
		' Reached only when payer groups are not searched.
		If aPar.OmezeniDleStavuPohledavky = CParametryProVyberPredpisu.enOmezeniDleStavuPohledavky.PouzeNenulove Then
			lWherePohledavek = SpojitSqlPodminky(lWherePohledavek, lWhereStavPohledavkyZaporny)
		End If

		If aPar.ParovatTakeNaPodrozvahu Then
			Dim lPopisPuvpohl As CPopisDbHodnotySTabulkou = CPohAsPohlPodrozvahaData.PopisDbHodnot.DatPopisSTabulkou(CPohAsPohlPodrozvahaData.enUdaj.puvpohl)
			Dim lPopisVyppohl As CPopisDbHodnotySTabulkou = CPohAsPohlPodrozvahaData.PopisDbHodnot.DatPopisSTabulkou(CPohAsPohlPodrozvahaData.enUdaj.vyppohl)
			lSelectPocatku = lPopisPuvpohl.PopisHodnoty.NazSloupceVDatabazi() & " AS pohl"
			lTabulkyOdPocatku = lPopisPuvpohl.NazevTabulky.ToString() & ",poh_pohl"
			If lJeNutnoPripojitTypPohledavek Then
				lTabulkyOdPocatku = lTabulkyOdPocatku & ",poh_typpoh"
			End If
			If aPar.VyhledavaniDleUdajuOPlatci <> CParametryProVyberPredpisu.enVyberPodlePlatce.NIC Then
				lTabulkyOdPocatku = lTabulkyOdPocatku & ",poh_dluznik"
			End If
			' Unlike the group path, this part reuses the whole pre-year filter, including type,
			' debtor and payer conditions, so the tables added above are the ones those conditions
			' may reference.
			lWhereOdPocatku = lWhereOdPocatku & lWherePohledavekPomocna
			lWhereOdPocatku = lWhereOdPocatku & " AND (" & lPopisVyppohl.NazevTabulky.ToString() & "." & lPopisVyppohl.PopisHodnoty.NazSloupceVDatabazi() & " = poh_pohl.pohl)"
			aPopisTabulky.SqlPodminkaJednoducha = ""
			' Operator Zadny with an empty second part leaves only the filtered set and the
			' UNIONed podrozvaha part.
			aPopisTabulky.SqlPodminkaSlozena = New CSqlPodminkaSlozena(lWherePohledavek, CSqlDotaz.enMnozinovyOperatorSql.Zadny, "", CSqlDotaz.enMnozinovyOperatorSql.OperatorUNION, lSelectPocatku, lTabulkyOdPocatku, lWhereOdPocatku)
			Exit Sub
		End If
		' The compound condition is cleared so that only the simple one applies.
		aPopisTabulky.SqlPodminkaSlozena = Nothing
		aPopisTabulky.SqlPodminkaJednoducha = lWherePohledavek
	End Sub

	''' <summary>
	''' Returns, without running it, a SELECT MAX(var_sym) over the owner's rows with rok = 0 and
	''' the given type. On an empty match the query yields NULL under standard SQL.
	''' </summary>
	Public Function DatSqlPodminkuProVyberVolnehoVarSymbolu(aIcoMajitele As Decimal, aTypPohledavkyId As Short, aDbServer As CDbServer) As String
		Dim lSql As String = ""
		Dim lWhere As String = ""
		Try
			Dim lPopisDbHodnotySTabulkou_Ico As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.ico)
			Dim lIco = CType(lPopisDbHodnotySTabulkou_Ico.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
			lIco.Hodnota = aIcoMajitele
			Dim lSqlMajitel As String = lIco.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_Ico)
			lWhere = SpojitSqlPodminky(lWhere, lSqlMajitel)

			Dim lPopisDbHodnotySTabulkou_Rok As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.rok)
			Dim lRok = CType(lPopisDbHodnotySTabulkou_Rok.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
			lRok.Hodnota = 0
			Dim lSqlRok As String = lRok.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_Rok)
			lWhere = SpojitSqlPodminky(lWhere, lSqlRok)

			Dim lPopisDbHodnotySTabulkou_TypPohledavky As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.typ_pohl)
			Dim lTypPohledavky = CType(lPopisDbHodnotySTabulkou_TypPohledavky.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
			lTypPohledavky.Hodnota = aTypPohledavkyId
			Dim lSqlTypPohledavky As String = lTypPohledavky.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_TypPohledavky)
			lWhere = SpojitSqlPodminky(lWhere, lSqlTypPohledavky)

			Dim lPopisDbHodnotySTabulkou_VariabilniSymbol As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.var_sym)
			lSql = lSql & "SELECT MAX("
			lSql = lSql & lPopisDbHodnotySTabulkou_VariabilniSymbol.PopisHodnoty.NazSloupceVDatabazi
			lSql = lSql & ") FROM "
			lSql = lSql & lPopisDbHodnotySTabulkou_VariabilniSymbol.NazevTabulky.ToString
			lSql = lSql & " WHERE " & lWhere
		Catch ex As Exception
			' Only the message is kept; the original exception type and stack trace are not passed
			' on.
			Throw New Exception(ex.Message)
		End Try
		Return lSql
	End Function

	''' <summary>
	''' Returns SQL for the smallest var_sym + 1 that is not yet taken for the same owner, rok 0 and
	''' type. For example, with symbols 1, 2, 3 and 5, the rows 3 and 5 have no successor, so MIN
	''' gives 4; with 1, 2 and 3 it gives 4, past the end. With no matching rows the result is NULL.
	''' </summary>
	Public Function DatSqlPodminkuProVyberVolnehoVarSymboluMinimalni(aIcoMajitele As Decimal, aTypPohledavkyId As Short, aDbServer As CDbServer) As String
		Dim lSql As String = ""
		Dim lWhere As String = ""
		Try
			Dim lPopisDbHodnotySTabulkou_Ico As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.ico)
			Dim lIco = CType(lPopisDbHodnotySTabulkou_Ico.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
			lIco.Hodnota = aIcoMajitele
			Dim lSqlMajitel As String = lIco.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_Ico)
			lWhere = SpojitSqlPodminky(lWhere, lSqlMajitel)

			Dim lPopisDbHodnotySTabulkou_Rok As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.rok)
			Dim lRok = CType(lPopisDbHodnotySTabulkou_Rok.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
			lRok.Hodnota = 0
			Dim lSqlRok As String = lRok.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_Rok)
			lWhere = SpojitSqlPodminky(lWhere, lSqlRok)

			Dim lPopisDbHodnotySTabulkou_TypPohledavky As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.typ_pohl)
			Dim lTypPohledavky = CType(lPopisDbHodnotySTabulkou_TypPohledavky.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
			lTypPohledavky.Hodnota = aTypPohledavkyId
			Dim lSqlTypPohledavky As String = lTypPohledavky.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou_TypPohledavky)
			lWhere = SpojitSqlPodminky(lWhere, lSqlTypPohledavky)

			Dim lPopisDbHodnotySTabulkou_VariabilniSymbol As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.var_sym)
			lSql = "SELECT MIN("
			lSql = lSql & lPopisDbHodnotySTabulkou_VariabilniSymbol.PopisHodnoty.NazSloupceVDatabazi
			lSql = lSql & " + 1) FROM "
			lSql = lSql & lPopisDbHodnotySTabulkou_VariabilniSymbol.NazevTabulky.ToString
			lSql = lSql & " WHERE (" & lWhere
			lSql = lSql & "AND NOT EXISTS (SELECT 1 FROM "
			lSql = lSql & lPopisDbHodnotySTabulkou_VariabilniSymbol.NazevTabulky.ToString() & " pp"
			' Inside the NOT EXISTS subquery, owner and type are written as literals and rok as 0,
			' not through DbHodnota objects.
			lSql = lSql & " WHERE " & "pp." & lPopisDbHodnotySTabulkou_Ico.PopisHodnoty.NazSloupceVDatabazi() & " = " & aIcoMajitele
			lSql = lSql & " AND "
			lSql = lSql & "pp." & lPopisDbHodnotySTabulkou_Rok.PopisHodnoty.NazSloupceVDatabazi() & " = " & "0"
			lSql = lSql & " AND "
			lSql = lSql & "pp." & lPopisDbHodnotySTabulkou_VariabilniSymbol.PopisHodnoty.NazSloupceVDatabazi()
			' Correlates pp to the outer row through the fixed name poh_pohl, the table name the
			' shared description is built with.
			lSql = lSql & "=" & "poh_pohl." & lPopisDbHodnotySTabulkou_VariabilniSymbol.PopisHodnoty.NazSloupceVDatabazi & "+1"
			lSql = lSql & " AND "
			lSql = lSql & "pp." & lPopisDbHodnotySTabulkou_TypPohledavky.PopisHodnoty.NazSloupceVDatabazi & "=" & CStr(aTypPohledavkyId) & "))"
		Catch ex As Exception
			Throw New Exception(ex.Message)
		End Try
		Return lSql
	End Function

	''' <summary>
	''' Runs UPDATE schema.poh_pohl SET stav_pohl = (value) WHERE pohl = id at once through
	''' DbServer; the value is formatted by the column's decimal description, and the id condition
	''' is formatted by the pohl column's description.
	''' </summary>
	Friend Sub ZapsatStavPohledavkyDoDatabaze(pIdPohledavky As Integer, pNovyStav As Decimal, DbServer As CDbServer)
		' The SET column is written literally as stav_pohl here, while
		' ZapsatCelkemPohledavkaDoDatabaze takes its column name from the description.
		Dim lSql As String = "UPDATE " & DbServer.DatJmenoDbSchematuSTeckou & PopisDbHodnot.DatNazevTabulky() & " SET stav_pohl = ("
		Dim lPopisStavPohledavky As CPopisDbHodnotyDecimal = CType(PopisDbHodnot.DatPopis(enUdaj.stav_pohl), CPopisDbHodnotyDecimal)
		Dim lStav As New CDbHodnotaDecimal
		lStav.Hodnota = pNovyStav
		lSql = lSql & lStav.DatHodnotuProSqlDotaz(DbServer, lPopisStavPohledavky) & ") WHERE "
		Dim lPopisIdPohledavky As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.pohl)
		Dim lIdPohledavky As New CDbHodnotaInt32
		lIdPohledavky.Hodnota = pIdPohledavky
		lSql = lSql & lIdPohledavky.DatSqlPodminku_Rovno(DbServer, lPopisIdPohledavky)
		DbServer.ProvestSqlPrikaz(lSql)
	End Sub

	''' <summary>
	''' Same UPDATE pattern as ZapsatStavPohledavkyDoDatabaze, for celkem_pohl, with the column name
	''' taken from the shared description.
	''' </summary>
	Friend Sub ZapsatCelkemPohledavkaDoDatabaze(pIdPohledavky As Integer, aCelkemPohledavka As Decimal, DbServer As CDbServer)
		Dim lPopisCelkemPohledavka As CPopisDbHodnotyDecimal = CType(PopisDbHodnot.DatPopis(enUdaj.celkem_pohl), CPopisDbHodnotyDecimal)
		Dim lCelkemPohledavka As New CDbHodnotaDecimal
		lCelkemPohledavka.Hodnota = aCelkemPohledavka
		Dim lSql As String = "UPDATE " & DbServer.DatJmenoDbSchematuSTeckou & PopisDbHodnot.DatNazevTabulky() & " SET " & lPopisCelkemPohledavka.NazSloupceVDatabazi() & " = ("
		lSql = lSql & lCelkemPohledavka.DatHodnotuProSqlDotaz(DbServer, lPopisCelkemPohledavka) & ") WHERE "
		Dim lPopisIdPohledavky As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.pohl)
		Dim lIdPohledavky As New CDbHodnotaInt32
		lIdPohledavky.Hodnota = pIdPohledavky
		lSql = lSql & lIdPohledavky.DatSqlPodminku_Rovno(DbServer, lPopisIdPohledavky)
		DbServer.ProvestSqlPrikaz(lSql)
	End Sub

	''' <summary>
	''' Run first by every constructor, so fields start empty before any of them assigns the value
	''' array.
	''' </summary>
	Private Sub Inicializace()
		mPoleDbHodnot = Nothing
		mDluznik = Nothing
		mUsrData = Nothing
	End Sub
	Public Sub New()
		Inicializace()
	End Sub

	''' <summary>
	''' The values come from the reader's columns, converted for the server's database type.
	''' </summary>
	Public Sub New(dr As IDataReader, DbServer As CDbServer)
		Inicializace()
		mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(dr, DbServer.DatTypDatabaze)
	End Sub

	''' <summary>
	''' Uses the given array as this instance's values without rebuilding it from the description.
	''' </summary>
	Public Sub New(aPoleDbHodnot As CPoleDbHodnot)
		Inicializace()
		mPoleDbHodnot = aPoleDbHodnot
	End Sub

End Class
End Namespace
