' Wraps one GeoServer payment record held in a CGeoPlatbaData and tracks its database state, so a
' record can be filled in memory and then written in one call. Every public property reads or
' writes one typed slot of DataObj.PoleDbHodnot, chosen by a CGeoPlatbaData.enUdaj member. The
' parameterless constructor starts in state Novy with no data object, and DataObj creates one on
' first use. The Friend constructor wraps supplied data and starts in state Existuje. All setters
' except record reject a changed value unless the state is Novy, and UlozitSe passes the values,
' CGeoPlatbaData.PopisDbHodnot and the state to the database server.
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com.GeoServer.Data
Imports Syvafen.Fenix.Poh

''' <summary>
''' Tato trida obsahuje vlastnosti a funkce pro praci s objektem nazvanym: GeoPlatba
''' Freetext komentar k objektu: Obsahuje data z GeoServeru.
''' </summary>  
Public Class CGeoPlatba

#Region " Private promenne "

	''' <summary>
	''' Holds every column value of the record; it is Nothing until DataObj first runs for an object
	''' built with the parameterless constructor.
	''' </summary>
	Private mDataObj As CGeoPlatbaData
	''' <summary>
	''' Decides whether setters may change values and how UlozitSe writes the record; it is set only
	''' by the constructors and by the Funkce helpers it is passed to.
	''' </summary>
	Private mDbStav As enStavDbObjektu

#End Region

#Region " Vlastnosti "

	Private ReadOnly Property DataObj As CGeoPlatbaData
		Get
			' Lazy creation means a new object needs no data until a property is touched. It also
			' means that if the Friend constructor receives Nothing, an empty data object appears
			' here instead of a null reference error.
			If (mDataObj Is Nothing) Then
				mDataObj = New CGeoPlatbaData()
			End If

			Return mDataObj
		End Get
	End Property

	''' <summary>
	''' Read-only to callers, so the state can change only through the constructors, the setters,
	''' NastavitStavKeSmazani and the Funkce helpers.
	''' </summary>
	Public ReadOnly Property DbStav As enStavDbObjektu
		Get
			Return mDbStav
		End Get
	End Property

	''' <summary>
	''' Databazovy identifikator objektu.
	''' </summary>
	Public ReadOnly Property Id As Int32
		Get
			' Each property reads a fixed slot of PoleDbHodnot, and DirectCast throws
			' InvalidCastException if the value in that slot is not of the cast type. The enUdaj
			' members and value types must therefore stay in step with the data class.
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.platba_id), CDbHodnotaInt32).Hodnota
		End Get
	End Property

	Public Property ico_majitele As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ico_majitele), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			' The guard runs only when the value really differs. For example, if ico_majitele
			' reads 12345 on a loaded object, assigning 12345 again neither throws nor touches the
			' state. Assigning 12346 throws.
			If (aHodnota <> Me.ico_majitele) Then
				' Only state Novy may change values. An object in state NovySKombinaci passes the
				' check in UlozitSe, but it still throws here on any changed value.
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'ico_majitele' na jiz ulozenem objektu.")
				Else
					' The state goes to the shared helper only after a real change on a new
					' object, so repeated assignments of the same value leave the state alone.
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			' Runs after the guard for both changed and unchanged values, so assigning an equal
			' value simply rewrites the slot.
			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ico_majitele), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	Public Property zdroj As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.zdroj), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			' String values are compared with the Visual Basic <> operator. Each string property
			' follows the same rule as the numeric ones: an equal value is accepted in any state.
			If (aHodnota <> Me.zdroj) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'zdroj' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.zdroj), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	Public Property kod_poplatku As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.kod_poplatku), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			If (aHodnota <> Me.kod_poplatku) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'kod_poplatku' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.kod_poplatku), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	Public Property kod_banky As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.kod_banky), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			If (aHodnota <> Me.kod_banky) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'kod_banky' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.kod_banky), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	Public Property cislo_uctu As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.cislo_uctu), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			If (aHodnota <> Me.cislo_uctu) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'cislo_uctu' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.cislo_uctu), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	Public Property vs As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.vs), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			If (aHodnota <> Me.vs) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'vs' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.vs), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	Public Property ss As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ss), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			If (aHodnota <> Me.ss) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'ss' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ss), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	Public Property dopln_vs As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.dopln_vs), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			If (aHodnota <> Me.dopln_vs) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'dopln_vs' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.dopln_vs), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	Public Property datum_platby As Date
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.datum_platby), CDbHodnotaDatumCas).Hodnota
		End Get
		Set(ByVal aHodnota As Date)
			' Dates are compared in full, including time of day. On a loaded object, assigning the
			' same calendar day with a different time counts as a change and throws.
			If (aHodnota <> Me.datum_platby) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'datum_platby' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.datum_platby), CDbHodnotaDatumCas).Hodnota = aHodnota
		End Set
	End Property

	''' <remarks>
	''' czk
	''' </remarks>
	Public Property kc As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.kc), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			' Same guard as the other decimal columns. On a new object, kc going from 0 to 150.50
			' triggers the state helper once, and a second assignment of 150.50 does not trigger
			' it again.
			If (aHodnota <> Me.kc) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'kc' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.kc), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	Public Property naucetdne As Date
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.naucetdne), CDbHodnotaDatumCas).Hodnota
		End Get
		Set(ByVal aHodnota As Date)
			If (aHodnota <> Me.naucetdne) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'naucetdne' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.naucetdne), CDbHodnotaDatumCas).Hodnota = aHodnota
		End Set
	End Property

	Public Property cislo_dokladu As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.cislo_dokladu), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			If (aHodnota <> Me.cislo_dokladu) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'cislo_dokladu' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.cislo_dokladu), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	''' <remarks>
	''' Ucetni mesic
	''' </remarks>
	Public Property ucetmesic As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ucetmesic), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			If (aHodnota <> Me.ucetmesic) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'ucetmesic' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ucetmesic), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	''' <remarks>
	''' Ucetni rok
	''' </remarks>
	Public Property ucetrok As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ucetrok), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			If (aHodnota <> Me.ucetrok) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'ucetrok' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.ucetrok), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	Public Property davka As Decimal
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.davka), CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal aHodnota As Decimal)
			If (aHodnota <> Me.davka) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'davka' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.davka), CDbHodnotaDecimal).Hodnota = aHodnota
		End Set
	End Property

	Public Property record As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.record), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			' Unlike every other setter, record has no state check. A changed value is accepted on
			' a loaded object too, and the current state goes to the helper.
			If (aHodnota <> Me.record) Then
				' Because no exception is possible here, this call is how a stored object's state
				' reacts to a record change. What it does with a non-new state is up to
				' Funkce.ZmenitDbStavPriZmeneObjektu.
				Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.record), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	Public Property syntetika_par As Short
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.syntetika_par), CDbHodnotaInt16).Hodnota
		End Get
		Set(ByVal aHodnota As Short)
			' Short values are compared exactly like the decimal columns. The slot must hold a
			' CDbHodnotaInt16, or both the getter and the setter throw InvalidCastException.
			If (aHodnota <> Me.syntetika_par) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'syntetika_par' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.syntetika_par), CDbHodnotaInt16).Hodnota = aHodnota
		End Set
	End Property

	Public Property analytika_par As Short
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.analytika_par), CDbHodnotaInt16).Hodnota
		End Get
		Set(ByVal aHodnota As Short)
			If (aHodnota <> Me.analytika_par) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'analytika_par' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.analytika_par), CDbHodnotaInt16).Hodnota = aHodnota
		End Set
	End Property

	Public Property popis As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.popis), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			If (aHodnota <> Me.popis) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'popis' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.popis), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	Public Property zpracovano As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.zpracovano), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			If (aHodnota <> Me.zpracovano) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'zpracovano' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.zpracovano), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	''' <remarks>
	''' Jmeno uzivatel pracujiciho s databazi.
	''' </remarks>
	Public Property user_login As String
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.user_login), CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal aHodnota As String)
			If (aHodnota <> Me.user_login) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'user_login' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.user_login), CDbHodnotaStringFix).Hodnota = aHodnota
		End Set
	End Property

	''' <summary>
	''' lastupdate has the same guard as any other column, so on a loaded object it can be rewritten
	''' only with its current value.
	''' </summary>
	Public Property lastupdate As Date
		Get
			Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.lastupdate), CDbHodnotaDatumCas).Hodnota
		End Get
		Set(ByVal aHodnota As Date)
			If (aHodnota <> Me.lastupdate) Then
				If (mDbStav <> enStavDbObjektu.Novy) Then
					Throw New InvalidOperationException("Nelze menit property 'lastupdate' na jiz ulozenem objektu.")
				Else
					Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
				End If
			End If

			DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaData.enUdaj.lastupdate), CDbHodnotaDatumCas).Hodnota = aHodnota
		End Set
	End Property

	''' <summary>
	''' Nastavi stav objektu ke smazani.
	''' </summary>
	Public Sub NastavitStavKeSmazani()
		' Delegates entirely to the shared helper, which receives the current state. No column
		' value is touched, and the state's effect on the database appears only when it is
		' written.
		Funkce.NastavitStavKeSmazani(mDbStav)
	End Sub

	''' <summary>
	''' Zapise objekt do databaze podle jeho stavu. Lze volat pouze na novem objektu
	''' nebo objektu ke smazani.
	''' </summary>
	Public Sub UlozitSe()
		' Accepts exactly two states, Novy and NovySKombinaci. Any other state, including Existuje
		' for an object from the Friend constructor, throws before anything is written. Both
		' comparisons are evaluated because And does not short-circuit, which is harmless here.
		If (((mDbStav <> enStavDbObjektu.Novy) And (mDbStav <> enStavDbObjektu.NovySKombinaci)) = True) Then
			' Concatenating the enum with a string inserts the underlying numeric value of the
			' state, not its member name.
			Throw New InvalidOperationException("Metodu 'CGeoPlatba.UlozitSe' lze volat pouze na novem objektu nebo objektu ke smazani. Aktualni stav je '" & mDbStav & "'.")
		End If

		' The write goes through the server returned by CPohServer.DbServer rather than a server
		' supplied by the caller. DataObj is used so that a new object with no values set still
		' passes a data object, created on demand, holding its default values.
		CPohServer.DbServer().ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CGeoPlatbaData.PopisDbHodnot, mDbStav, True)
	End Sub

#End Region

#Region " Konstruktory "

	''' <summary>
	''' Konstruktor pro pripad vytvareni noveho objektu.
	''' </summary>
	Public Sub New()
		' Leaving the data object empty defers its creation to DataObj, so building an instance
		' costs nothing until a property is read or set.
		mDataObj = Nothing
		' Novy is the only state in which setters may change values, so a fresh object can be
		' filled freely before UlozitSe.
		mDbStav = enStavDbObjektu.Novy
	End Sub

	''' <summary>
	''' Konstruktor slouzi pro vytvareni instance tridy, kdy existuje databazovy
	''' identifikator.
	''' </summary>
	Friend Sub New(ByVal aDataObj As CGeoPlatbaData)
		' The caller's data object is used as is, so the properties read and write that same
		' instance.
		mDataObj = aDataObj
		' Existuje makes every setter except record reject changed values, and it makes UlozitSe
		' throw until the state changes through the Funkce helpers.
		mDbStav = enStavDbObjektu.Existuje
	End Sub

#End Region

End Class
