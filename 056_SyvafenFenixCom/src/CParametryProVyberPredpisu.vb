Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports Syvafen.Fenix.Spol


''' <summary>
''' Parametry pro metodu pro vyhledání seznamu předpisů
''' </summary>
<ComClass(CParametryProVyberPredpisu.ClassId, CParametryProVyberPredpisu.InterfaceId, CParametryProVyberPredpisu.EventsId)> _
Public Class CParametryProVyberPredpisu

#Region "GUIDs"
	' These  GUIDs provide the COM identity for this class 
	' and its COM interfaces. If you change them, existing 
	' clients will no longer be able to access the class.
	Public Const ClassId As String = "1c08ec0a-fbb8-482e-b2cd-2a6a82d81fe5"
	Public Const InterfaceId As String = "e3ecc220-3ea6-4023-a217-b7423145d516"
	Public Const EventsId As String = "25872b37-91b0-4e6a-9555-4994bbe4268f"
#End Region

#Region "Implemented Interface Properties"
	''' <summary>
	''' Setters in this region store the passed object itself, not a copy, so later changes the
	''' caller makes through that object show up here.
	''' </summary>
	Public Property OmezeniDleStavuPohledavky() As enOmezeniDleStavuPohledavky
		Get
			Return mOmezeniDleStavuPohledavky
		End Get
		Set(ByVal Value As enOmezeniDleStavuPohledavky)
			mOmezeniDleStavuPohledavky = Value
		End Set
	End Property
	Public Property OmezeniDleRokuPredpisu() As enOmezeniDleRokuPredpisu
		Get
			Return mOmezeniDleRokuPredpisu
		End Get
		Set(ByVal Value As enOmezeniDleRokuPredpisu)
			mOmezeniDleRokuPredpisu = Value
		End Set
	End Property
	Public Property TypPohledavkyId() As CFenInt
		Get
			Return mTypPohledavkyId
		End Get
		Set(ByVal Value As CFenInt)
			mTypPohledavkyId = Value
		End Set
	End Property
	Public Property PohledavkaId() As CFenInt
		Get
			Return mPohledavkaId
		End Get
		Set(ByVal Value As CFenInt)
			mPohledavkaId = Value
		End Set
	End Property
	Public Property PlatceId() As CFenInt
		Get
			Return mPlatceId
		End Get
		Set(ByVal Value As CFenInt)
			mPlatceId = Value
		End Set
	End Property
	Public Property VyhledavaniDleUdajuOPlatci() As enVyberPodlePlatce
		Get
			Return mZpusobVyhledavaniDlePlatce
		End Get
		Set(ByVal Value As enVyberPodlePlatce)
			mZpusobVyhledavaniDlePlatce = Value
		End Set
	End Property
	Public Property Platce_PravOs_Nazev() As CFenString
		Get
			Return mPravOs_Nazev
		End Get
		Set(ByVal Value As CFenString)
			mPravOs_Nazev = Value
		End Set
	End Property
	Public Property Platce_PravOs_Ico() As CIco
		Get
			Return mPravOs_Ico
		End Get
		Set(ByVal Value As CIco)
			mPravOs_Ico = Value
		End Set
	End Property
	Public Property Platce_FyzOs_Prijmeni() As CFenString
		Get
			Return mFyzOs_Prijmeni
		End Get
		Set(ByVal Value As CFenString)
			mFyzOs_Prijmeni = Value
		End Set
	End Property
	Public Property Platce_FyzOs_Jmeno() As CFenString
		Get
			Return mFyzOs_Jmeno
		End Get
		Set(ByVal Value As CFenString)
			mFyzOs_Jmeno = Value
		End Set
	End Property
	Public Property Platce_FyzOs_DatumNar() As CFenDatum
		Get
			Return mFyzOs_DatumNar
		End Get
		Set(ByVal Value As CFenDatum)
			mFyzOs_DatumNar = Value
		End Set
	End Property
	Public Property Platce_FyzOs_RodneCislo() As CRodneCislo
		Get
			Return mFyzOs_RodneCislo
		End Get
		Set(ByVal Value As CRodneCislo)
			mFyzOs_RodneCislo = Value
		End Set
	End Property
	Public Property VarSym() As CPlatebniSymbol
		Get
			Return mVarSym
		End Get
		Set(ByVal Value As CPlatebniSymbol)
			mVarSym = Value
		End Set
	End Property
	Public Property SpecSym() As CPlatebniSymbol
		Get
			Return mSpecSym
		End Get
		Set(ByVal Value As CPlatebniSymbol)
			mSpecSym = Value
		End Set
	End Property
	Public Property ZpusobHledaniDleVariabilnihoSymbolu() As enVyberDleVarSym
		Get
			Return mZpusobVyhledavaniDleVarSym
		End Get
		Set(ByVal Value As enVyberDleVarSym)
			mZpusobVyhledavaniDleVarSym = Value
		End Set
	End Property
	Public Property IcoMajitele() As CIco
		Get
			Return mIcoMajitele
		End Get
		Set(ByVal Value As CIco)
			mIcoMajitele = Value
		End Set
	End Property
	Public Property BankovniUcetMajiteleId() As CFenInt
		Get
			Return mBankovniUcetMajiteleId
		End Get
		Set(ByVal Value As CFenInt)
			mBankovniUcetMajiteleId = Value
		End Set
	End Property
	''' <summary>
	''' Created on first read, so this never returns Nothing; after Vycistit the next read gives a
	''' new empty list.
	''' </summary>
	Public ReadOnly Property Seznam_TypAplikaceTypDokladu() As CTypAplTypDoklSez
		Get
			If mSezTypAplTypDokl Is Nothing Then
				mSezTypAplTypDokl = New CTypAplTypDoklSez
			End If
			Return mSezTypAplTypDokl
		End Get
	End Property
	Public Property VyhledavatPredpisyZeSkupinPlatcu() As Boolean
		Get
			Return mVyhledavatPredpisyZeSkupinPlatcu
		End Get
		Set(ByVal Value As Boolean)
			mVyhledavatPredpisyZeSkupinPlatcu = Value
		End Set
	End Property
	Public Property ParovatTakeNaPodrozvahu() As Boolean
		Get
			Return mParovatTakeNaPodrozvahu
		End Get
		Set(ByVal Value As Boolean)
			mParovatTakeNaPodrozvahu = Value
		End Set
	End Property
#End Region

	' -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = 
	Public Enum enVyberPodlePlatce
		''' <summary>
		''' Values are implicit 0, 1, 2 and reach COM clients as numbers, so inserting or reordering
		''' members changes their meaning. Vycistit resets to the first member.
		''' </summary>
		enVyberPodlePlatce_neurceno
		enVyberPodlePlatce_VybiratFyzickeOsoby
		enVyberPodlePlatce_VybiratPravnickeOsoby
		' names used by other versions of the callers
		NIC = enVyberPodlePlatce_neurceno
		bezNazvuIrelevantni = enVyberPodlePlatce_neurceno
		VP_Nespecifikovano = enVyberPodlePlatce_neurceno
		Fyzicka_Osoba = enVyberPodlePlatce_VybiratFyzickeOsoby
		fyzickaOsoba = enVyberPodlePlatce_VybiratFyzickeOsoby
		VP_Plat_FyzOs = enVyberPodlePlatce_VybiratFyzickeOsoby
		Pravnicka_Osoba = enVyberPodlePlatce_VybiratPravnickeOsoby
		pravnickaOsoba = enVyberPodlePlatce_VybiratPravnickeOsoby
		VP_Plat_PravOs = enVyberPodlePlatce_VybiratPravnickeOsoby
	End Enum

	' -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = -- = 
	Public Enum enVyberDleVarSym
		' nebylo ještě specifikováno kam má být parovaná hodnota
		enVyberDleVarSym_neurceno
		' řetězec, který je hodnotou, bude parován do identifikátorů VAR-SYM
		enVyberDleVarSym_hledat_jen_ve_VS
		' řetězec, který je hodnotou, bude parován do identifikátorů PŮVODNÍ VAR-SYM
		enVyberDleVarSym_hledat_jen_v_PuvVS
		' řetězec, který je hodnotou, bude parován do identifikátorů VAR-SYM i PŮVODNÍ VAR-SYM
		enVyberDleVarSym_hledat_ve_VS_i_v_PuvVS
		' names used by other versions of the callers
		AktualniVariabilniSymbol = enVyberDleVarSym_hledat_jen_ve_VS
		Dle_VS = enVyberDleVarSym_hledat_jen_ve_VS
		PuvodniVariabilniSymbol = enVyberDleVarSym_hledat_jen_v_PuvVS
		Dle_DoplnVS = enVyberDleVarSym_hledat_jen_v_PuvVS
		AktualniNeboPuvodniVariabilniSymbol = enVyberDleVarSym_hledat_ve_VS_i_v_PuvVS
		Dle_VS_a_DoplnVS = enVyberDleVarSym_hledat_ve_VS_i_v_PuvVS
	End Enum

	Private mZpusobVyhledavaniDlePlatce As enVyberPodlePlatce
	Private mPravOs_Nazev As CFenString
	Private mPravOs_Ico As CIco

	Private mFyzOs_Prijmeni As CFenString
	Private mFyzOs_Jmeno As CFenString
	Private mFyzOs_DatumNar As CFenDatum
	Private mFyzOs_RodneCislo As CRodneCislo

	Private mZpusobVyhledavaniDleVarSym As enVyberDleVarSym
	Private mVarSym As CPlatebniSymbol
	Private mSpecSym As CPlatebniSymbol

	Private mIcoMajitele As CIco					' = vlastní pomocný atribut
	Private mBankovniUcetMajiteleId As CFenInt		' = vlastní pomocný atribut

	Private mSezTypAplTypDokl As CTypAplTypDoklSez
		
	Private mVyhledavatPredpisyZeSkupinPlatcu As Boolean

	Private mParovatTakeNaPodrozvahu As Boolean

	Private mPlatceId As CFenInt
	Private mPohledavkaId As CFenInt
	Private mTypPohledavkyId As CFenInt

	''' <summary>
	''' Omezení pro vyhledávání v předpisech v závislosti na roku předpisu.
	''' </summary>
	Public Enum enOmezeniDleRokuPredpisu
		''' <summary>
		''' omezení na aktuální rok
		''' </summary>
		enOmezeniDleRokuPredpisu_AktualniRok
		''' <summary>
		''' bez omezení
		''' </summary>
		enOmezeniDleRokuPredpisu_BezOmezeni
		' names used by other versions of the callers
		Aktualni_Rok = enOmezeniDleRokuPredpisu_AktualniRok
		VsechnyRoky = enOmezeniDleRokuPredpisu_BezOmezeni
	End Enum
	''' <summary>
	''' Vycistit does not set this, so a new instance starts with the zero member,
	''' enOmezeniDleRokuPredpisu_AktualniRok.
	''' </summary>
	Private mOmezeniDleRokuPredpisu As enOmezeniDleRokuPredpisu

	''' <summary>
	''' Omezení pro vyhledávání v předpisech na úhradu v závislosti na stavu pohledávky.
	''' </summary>
	Public Enum enOmezeniDleStavuPohledavky
		''' <summary>
		''' bez omezení
		''' </summary>
		enOmezeniDleStavuPohledavky_BezOmezeni

		''' <summary>
		''' hledané předpisy mohou mít příslušnou pohledávku v jakémkoliv stavu,
		''' ale samotný stav pohledávky nesmí být ukončen
		''' </summary>
		enOmezeniDleStavuPohledavky_JenNeuhrazene
		' names used by other versions of the callers
		PouzeNenulove = enOmezeniDleStavuPohledavky_JenNeuhrazene
	End Enum
	' nově vloženo
	Private mOmezeniDleStavuPohledavky As enOmezeniDleStavuPohledavky

	''' <summary>
	''' Returns a new instance with the search settings copied; members that are Nothing here stay
	''' Nothing in the copy.
	''' </summary>
	Public Function DatKlon() As CParametryProVyberPredpisu
		Dim Ret As New CParametryProVyberPredpisu

		Ret.mZpusobVyhledavaniDlePlatce = mZpusobVyhledavaniDlePlatce

		' These two are copied through their own DatKlon, so the copy and this instance do not share
		' the name and ICO objects.
		If mPravOs_Nazev IsNot Nothing Then Ret.mPravOs_Nazev = mPravOs_Nazev.DatKlon()
		If mPravOs_Ico IsNot Nothing Then Ret.mPravOs_Ico = mPravOs_Ico.DatKlon()

		' From here on the objects are copied through their own DatKlon, so changing them on the
		' copy leaves this instance unchanged.
		If mFyzOs_Prijmeni IsNot Nothing Then Ret.mFyzOs_Prijmeni = mFyzOs_Prijmeni.DatKlon()
		If mFyzOs_Jmeno IsNot Nothing Then Ret.mFyzOs_Jmeno = mFyzOs_Jmeno.DatKlon()
		If mFyzOs_DatumNar IsNot Nothing Then Ret.mFyzOs_DatumNar = mFyzOs_DatumNar.DatKlon()
		If mFyzOs_RodneCislo IsNot Nothing Then Ret.mFyzOs_RodneCislo = mFyzOs_RodneCislo.DatKlon()

		Ret.mZpusobVyhledavaniDleVarSym = mZpusobVyhledavaniDleVarSym
		If mVarSym IsNot Nothing Then Ret.mVarSym = mVarSym.DatKlon()
		If mSpecSym IsNot Nothing Then Ret.mSpecSym = mSpecSym.DatKlon()
		If mIcoMajitele IsNot Nothing Then Ret.mIcoMajitele = mIcoMajitele.DatKlon()
		If mBankovniUcetMajiteleId IsNot Nothing Then Ret.mBankovniUcetMajiteleId = mBankovniUcetMajiteleId.DatKlon()

		' The list is copied only if it was already created; otherwise the copy creates its own
		' empty list on first read.
		If mSezTypAplTypDokl IsNot Nothing Then Ret.mSezTypAplTypDokl = mSezTypAplTypDokl.DatKlon

		Ret.mVyhledavatPredpisyZeSkupinPlatcu = mVyhledavatPredpisyZeSkupinPlatcu

		Ret.mOmezeniDleStavuPohledavky = mOmezeniDleStavuPohledavky
		Ret.mOmezeniDleRokuPredpisu = mOmezeniDleRokuPredpisu
		If mPlatceId IsNot Nothing Then Ret.mPlatceId = mPlatceId.DatKlon()
		If mPohledavkaId IsNot Nothing Then Ret.mPohledavkaId = mPohledavkaId.DatKlon()
		If mTypPohledavkyId IsNot Nothing Then Ret.mTypPohledavkyId = mTypPohledavkyId.DatKlon()
		Ret.mParovatTakeNaPodrozvahu = mParovatTakeNaPodrozvahu

		Return Ret
	End Function
	''' <summary>
	''' Resets the payer, symbol, owner and document-type criteria: search modes go to their
	''' neurceno members and criterion objects to Nothing.
	''' </summary>
	Public Sub Vycistit()

		' --- hodnoty z rozhraní
		mZpusobVyhledavaniDlePlatce = enVyberPodlePlatce.enVyberPodlePlatce_neurceno
		mPravOs_Nazev = Nothing
		mPravOs_Ico = Nothing
		mFyzOs_Prijmeni = Nothing
		mFyzOs_Jmeno = Nothing
		mFyzOs_DatumNar = Nothing
		mFyzOs_RodneCislo = Nothing

		mZpusobVyhledavaniDleVarSym = enVyberDleVarSym.enVyberDleVarSym_neurceno
		mVarSym = Nothing
		mSpecSym = Nothing

		mIcoMajitele = Nothing
		mBankovniUcetMajiteleId = Nothing

		mSezTypAplTypDokl = Nothing

		mVyhledavatPredpisyZeSkupinPlatcu = False

	End Sub

	Public Sub New()
		MyBase.New()

		' A new instance therefore starts with every criterion object at Nothing and both search
		' modes undetermined.
		Vycistit()

	End Sub

End Class
