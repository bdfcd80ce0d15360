''' <summary>
''' Trída pro práci s tabulkou adres dlužníků
''' </summary>
Public Class CPohAdrDluznik
	''' <summary>
	''' Backing row for the link; the parameterless constructor leaves it Nothing, so DataObj
	''' creates an empty one on first access.
	''' </summary>
	Private mDataObj As Poh.Data.CPohAdrDluznikData
	Private ReadOnly Property DataObj() As Poh.Data.CPohAdrDluznikData
		Get
			If (mDataObj Is Nothing) Then
				mDataObj = New Poh.Data.CPohAdrDluznikData
			End If
			Return mDataObj
		End Get
	End Property

	''' <summary>
	''' Interní ID adresy dlužníka
	''' </summary>
	Public Property Id() As Integer
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.id_adr_dluznik), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			' Every setter compares with the current value first, so assigning the same value
			' leaves mDbStav alone. A real change hands the state to
			' Spol.Funkce.ZmenitDbStavPriZmeneObjektu before the slot is written.
			If (Value <> Me.Id) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.id_adr_dluznik), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	''' <summary>
	''' Interní ID dlužníka
	''' </summary>
	Public Property DluznikId() As Integer
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.dluznik), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			If (Value <> Me.DluznikId) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.dluznik), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	''' <summary>
	''' Interní ID adresy
	''' </summary>
	''' <value>Interní ID adresy</value>
	Public Property KdfAdresaId() As Integer
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.adresa), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			' A new address id also drops the cached address, so the next KdfAdresa call loads the
			' address for the new id. For example, moving from 0 to 57 discards the empty
			' placeholder, and the next KdfAdresa call then loads address 57.
			If (Value <> Me.KdfAdresaId) Then
				Me.mKdfAdresa = Nothing
				Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			End If
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.adresa), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	''' <summary>
	''' Poradi adresy pri setrizeni
	''' </summary>
	Public Property adr_reg() As Integer
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.adr_reg), Fenix.Data.CDbHodnotaInt32).Hodnota
		End Get
		Set(ByVal Value As Integer)
			If (Value <> Me.adr_reg) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.adr_reg), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
		End Set
	End Property

	''' <summary>
	''' P=prechozi, T=trvale. Je-li P, pak se vytiskne nakonec
	''' </summary>
	Public Property typ_adr() As String
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.typ_adr), Fenix.Data.CDbHodnotaStringFix).Hodnota
		End Get
		Set(ByVal Value As String)
			If (Value <> Me.typ_adr) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.typ_adr), Fenix.Data.CDbHodnotaStringFix).Hodnota = Value
		End Set
	End Property

	''' <summary>
	''' 1-ANO,0-NE. Prioritni adresa
	''' </summary>
	''' <remarks>Na prioritni adresy se posilaj uo dopisy a pod.</remarks>
	Public Property adr_master() As Short
		Get
			Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.adr_master), Fenix.Data.CDbHodnotaInt16).Hodnota
		End Get
		Set(ByVal Value As Short)
			If (Value <> Me.adr_master) Then Spol.Funkce.ZmenitDbStavPriZmeneObjektu(Me.mDbStav)
			CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Poh.Data.CPohAdrDluznikData.enUdaj.adr_master), Fenix.Data.CDbHodnotaInt16).Hodnota = Value
		End Set
	End Property

	''' <summary>
	''' Vraci jestli je tato adresa prioritni
	''' </summary>
	Public ReadOnly Property JeToPrioritniAdresa() As Boolean
		Get
			' Only the value 1 counts; CPlatce.DatPrioritniAdresu picks the first link for which
			' this is true.
			Return (Me.adr_master = 1)
		End Get
	End Property

	Private mKdfAdresa As CKdfAdresa
	''' <summary>
	''' Default indexed property returning the cached address. When none is cached, an id above zero
	''' loads it from aDbServer and throws if it is not found, while zero or a negative id yields a
	''' new empty CKdfAdresa. aDbServer is used only on that first load.
	''' </summary>
	Default Public ReadOnly Property KdfAdresa(aDbServer As Fenix.Data.CDbServer) As CKdfAdresa
		Get
			If (Me.mKdfAdresa Is Nothing) Then
				If (Me.KdfAdresaId > 0) Then
					Me.mKdfAdresa = CKdfAdresa.NacistAdresuZDatabaze(Me.KdfAdresaId, aDbServer)
					If (Me.mKdfAdresa Is Nothing) Then
						Throw New Exception("V databazi nebyla nalezena kdf_adresa id=" & Me.KdfAdresaId &
						" na zaklade poh_adr_dluznik.id_adr_dluznik=" & Me.Id & ".")
					End If
				Else
					Me.mKdfAdresa = New CKdfAdresa
				End If
			End If
			Return Me.mKdfAdresa
		End Get
	End Property

	Private mDbStav As Spol.enStavDbObjektu
	Public Sub NastavitStavKeSmazani()
		Spol.Funkce.NastavitStavKeSmazani(Me.mDbStav)
	End Sub

	Public Sub UlozitSe(aDbServer As Fenix.Data.CDbServer)
		' Both keys must be above zero, or this throws without writing. The write itself follows
		' mDbStav as left by the constructor, the setters and NastavitStavKeSmazani.
		If (Me.KdfAdresaId > 0) And (Me.DluznikId > 0) Then
			aDbServer.ZapsatDoDbPodleStavu(Me.DataObj.PoleDbHodnot,
			Data.CPohAdrDluznikData.PopisDbHodnot, Me.mDbStav, True)
		Else
			Throw New Exception("Chybí klíč adresy nebo dlužníka")
		End If
	End Sub

	''' <summary>
	''' New link: state Novy and an empty address already cached, so KdfAdresa returns that object
	''' for the caller to fill and save rather than reading the database.
	''' </summary>
	Public Sub New()
		Me.mDataObj = Nothing
		Me.mDbStav = Spol.enStavDbObjektu.Novy
		Me.mKdfAdresa = New CKdfAdresa
	End Sub

	''' <summary>
	''' Loaded link: state NactenyBezeZmeny, so setter changes are tracked. No address is cached, so
	''' KdfAdresa loads it by KdfAdresaId on demand.
	''' </summary>
	Friend Sub New(ByVal aAdrDluznikDo As Data.CPohAdrDluznikData)
		Me.mDataObj = aAdrDluznikDo
		Me.mDbStav = Spol.enStavDbObjektu.NactenyBezeZmeny
		Me.mKdfAdresa = Nothing
	End Sub
End Class
