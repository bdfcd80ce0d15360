'''<summary>Třída pro zápis platby</summary>
Public Class CPohAsOcplatOcplatUhrady
	''' <summary>
	''' Backing row; it is Nothing for a new payment until DataObj creates an empty one on first
	''' property access.
	''' </summary>
	Private mDataObj As Data.CPohAsOcplatOcplatUhradyData
	Private ReadOnly Property DataObj() As Data.CPohAsOcplatOcplatUhradyData
		Get
			If (mDataObj Is Nothing) Then
				mDataObj = New Data.CPohAsOcplatOcplatUhradyData
			End If
			Return mDataObj
		End Get
	End Property

	''' <summary>ID úhrady</summary>
	Public Property Id() As Integer
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.id_as_ocplat_ocplat_uhrady), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			' Setters follow one pattern: only a value different from the current one passes
			' mDbStav to Spol.Funkce.ZmenitDbStavPriZmeneObjektu, and then the slot is written.
			If (Value <> Me.Id) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.id_as_ocplat_ocplat_uhrady), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	''' <summary>Odkaz na kladný předpis (ID poh_hlavicka)</summary>
	Public Property KladnyPredpisId() As Integer
		Get
			' Stored in the predpis_ocplat_id column, while ZapornyPredpisId below uses
			' uhrada_ocplat_id. The property names differ from the column names, so match them by
			' the enUdaj member.
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.predpis_ocplat_id), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			If (Value <> Me.KladnyPredpisId) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.predpis_ocplat_id), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	''' <summary>Odkaz na záporný předpis (ID poh_hlavicka)</summary>
	Public Property ZapornyPredpisId() As Integer
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.uhrada_ocplat_id), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			If (Value <> Me.ZapornyPredpisId) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.uhrada_ocplat_id), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	'''<summary><para>Částka úhrady.</para>
	'''<para>Záporná hodnota slouží k odúčtování správného kladného i záporného předpisu.</para></summary>
	Public Property Castka() As Decimal
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.uhrazena_castka), Fenix.Data.CDbHodnotaDecimal).Hodnota
		End Get
		Set(ByVal Value As Decimal)
			' Comparison is by decimal value, so setting 100 over 100.00 counts as no change and
			' leaves the state as it is.
			If (Value <> Me.Castka) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.uhrazena_castka), Fenix.Data.CDbHodnotaDecimal).Hodnota = Value
		End Set
	End Property


	'''<summary>Kód vzniku úhrady</summary>
	Public Property Flagy() As Integer
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.flagy), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			If (Value <> Me.Flagy) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.flagy), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	''' <summary>NE SVISI NIC</summary>
	Public Property Poznamka() As String
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.poznamka), Fenix.Data.CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal Value As String)
			If (Value <> Me.Poznamka) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CPohAsOcplatOcplatUhradyData.enUdaj.poznamka), Fenix.Data.CDbHodnotaStringFix).Hodnota = Value
		End Set
	End Property


	''' <summary>
	''' Database state shared by the setters, NastavitStavKeSmazani and UlozitSe.
	''' </summary>
	Private mDbStav As Spol.enStavDbObjektu
	Public Sub NastavitStavKeSmazani()
		Spol.Funkce.NastavitStavKeSmazani(Me.mDbStav)
	End Sub

	Public Sub UlozitSe()
		' Unlike CPohAdrDluznik, this takes no server argument, writes through the shared
		' CPohServer.DbServer() and checks no keys beforehand; the kind of write follows mDbStav.
		CPohServer.DbServer().ZapsatDoDbPodleStavu(Me.DataObj.PoleDbHodnot, Data.CPohAsOcplatOcplatUhradyData.PopisDbHodnot, Me.mDbStav, True)
	End Sub

	''' <summary>
	''' New payment: state Novy, with the row created lazily by DataObj.
	''' </summary>
	Public Sub New()
		Me.mDataObj = Nothing
		Me.mDbStav = Spol.enStavDbObjektu.Novy
	End Sub

	''' <summary>
	''' Loaded payment: state NactenyBezeZmeny, so only later setter changes or
	''' NastavitStavKeSmazani alter what UlozitSe writes.
	''' </summary>
	Friend Sub New(ByVal aDataObj As Data.CPohAsOcplatOcplatUhradyData)
		Me.mDataObj = aDataObj
		Me.mDbStav = Spol.enStavDbObjektu.NactenyBezeZmeny
	End Sub
End Class
