#define TRACE

using System;
using System.Windows.Forms;
using Syvafen.Core.Exceptions;

namespace Syvafen.Core
{
	/// <summary>
	/// Severity levels for trace output.
	/// </summary>
	public enum enTraceLineType
	{
		Information,
		Warning,
		Error,
		// Names used by callers written against older versions.
		ERROR = Error,
		ExceptionError = Error,
		Data = Information,
		Default = Information,
		DEBUG = Information,
		Trace = Information,
		// Names the IDM client (007) uses.
		Info = Information,
		kInfo = Information,
		Informational = Information,
		System = Information,
		Action = Information
	}
}

namespace Syvafen.Core.Data
{
	#region Třídy použité pro konfiguraci aplikace

	public enum enConfigurationType
	{
		ApplicationConfig,
		WebConfig,
		WebService
	}

	internal interface IConfigSectionReader
	{
		object GetSection(string name);
	}

	#endregion

	#region Data Enums

	/// <summary>
	/// Stored as short; the numbers are persisted, so existing values must not change.
	/// </summary>
	public enum enDatabaze : short
	{
		MSSQL = 1,
		MySQL = 2,
		Oracle = 3,
		ORACLE = Oracle
	}

	public enum enStavPrihlaseni : short
	{
		Neprihlasen = 0,
		Prihlasen = 1,
		Odhlasen = Neprihlasen
	}

	#endregion

	#region DataTypes


	/// <summary>
	/// Ordered by increasing rights, from no access (0) to read and write (2).
	/// </summary>
	public enum enOpravneniKlienta : short
	{
		/// <summary>
		/// Žádné práva - klient nemůže s danými daty vůbec pracovat
		/// </summary>
		Zamitnuto = 0,
		/// <summary>
		/// Pouze čtení - klientovi není umožněn zápis
		/// </summary>
		PouzeCteni = 1,
		/// <summary>
		/// Klient může zapisovat
		/// </summary>
		CteniZapis = 2,
	}


	/// <summary>
	/// Typ tabulky pro ukládání číselníkových položek. Slouží pro jejich správu v jednotlivých klientech.
	/// </summary>
	public enum enTrida : short
	{
		#region IDM 5
		/// <summary>
		/// Values identify the table type of stored list items and are stored, so they must stay
		/// fixed; 1 to 20 form one block.
		/// </summary>
		OVM = 1,
		AIS = 2,
		Aplikace = 3,
		Opravneni = 4,
		Zamestnanec = 5,
		Uzivatel = 6,
		InterniRole = 7,
		Areal = 8,
		Budova = 9,
		CastBudovy = 10,
		Mistnost = 11,
		Stanoviste = 12,
		OrganizacniJednotka = 13,
		Funkce = 14,
		Uvazek = 15,
		OkruhPusobnosti = 16,
		PovereniPusobnosti = 17,
		Adresa = 18,
		FyzickaStruktura = 19,
		LogickaStruktura = 20,
		#endregion
		Certifikat = 21,
		// Names used by callers written against older versions.
		ADRESY = Adresa,
		ARFUND = Areal,
		ORSOrganizacniJednotka = OrganizacniJednotka,
		ORSPovereniPusobnosti = PovereniPusobnosti,
		MISTNOSTI = Mistnost,
		OKRUHY_PUSOBNOSTI = OkruhPusobnosti,
		Ais = AIS,
		tOVM = OVM,
		enAplikace = Aplikace,
		tIdm_OPRAVNENI = Opravneni,
		IDM_Uzivatel = Uzivatel,
		IDM_INTERNI_ROLE = InterniRole,
		// Names the IDM client (007) uses.
		AREAL = Areal,
		PovereniPusobnost = PovereniPusobnosti,
		eUvazekZamestnance = Uvazek,
		#region Fenixy
		/// <summary>
		/// This block starts at 201, leaving a gap after Certifikat (21) for further values.
		/// </summary>
		Fenix2Skupina = 201,
		Fenix2Uzivatel = 202,
		Fenix2Fenixy = 203,
		Fenix2Aplikace = 204,
		Fenix2AplikaceInterni = 205,
		// Names used by callers written against older versions.
		FenixSkupina = Fenix2Skupina,
		IDM_SKUPINY = Fenix2Skupina,
		TR_USR_UZIV = Fenix2Uzivatel,
		Fenix = Fenix2Fenixy,
		UsrAplikace = Fenix2Aplikace,
		IdmAdminAplikaceUzivatelPridanOk = Fenix2Aplikace,
		IdmAdminAplikaceSkupinaPridanaOk = Fenix2Aplikace,
		IDM_INTERNI_APLIKACE = Fenix2AplikaceInterni,
		// Names the IDM client (007) uses.
		AplikaceFenixu = Fenix2Aplikace,
		FEN2 = Fenix2AplikaceInterni,
		Fenix2Fenix = Fenix2Fenixy,
		FenixIIUzivatel = Fenix2Uzivatel,
		FenixII_Skupina = Fenix2Skupina
		#endregion
	}

	/// <summary>
	/// Vyjadřuje aplikační akci, která byla provedena nad daty
	/// </summary>
	public enum enFenix2AkceOpravneni
	{
		/// <summary>
		/// Požadavek na úpravu opravnění na straně IDM Serveru
		/// </summary>
		Umoznit = 1,
		/// <summary>
		/// Požadavek na smazání celého záznamu opravnění 
		/// </summary>
		Vymazat = 2,
		/// <summary>
		/// Odebrat oprávnění
		/// </summary>
		Odeprit = 0,
		// Names the IDM client (007) uses.
		povolit = Umoznit,
		zarazit = Odeprit
	}
	#endregion

	#region User control interfaces

	public interface IUserControl
	{
		void OverrideTextsInFormByResources();
	}
	#endregion

	#region Data Access interfaces

	public interface IIszrService
	{
		string LastErrResponseString { get; }
	}

	public interface IZamestnanec
	{
		int IdZamestnanec { get; }
		IActiveDirectoryUser ADUzivatel { get; set; }
		DateTime? DatumNarozeni { get; set; }
		string Login { get; set; }
		string Heslo { get; set; }
		string Jmeno { get; set; }
		string Prijmeni { get; set; }
		bool JeAktualnePlatny { get; }
		bool Existuje();
	}
	public interface IActiveDirectoryUser
	{
		string Domena { get; }
		string Login { get; }
		string CelyLogin { get; }
		bool Inicializovan { get; set; }
		bool JeOveren { get; set; }
	}

	public interface ISQLConfig
	{
		string Database
		{ get; set; }
		string Login
		{ get; set; }
		string Password
		{ get; set; }
		string Server
		{ get; set; }
		enDatabaze TypDatabaze
		{ get; set; }
	}

	#endregion
}

namespace Syvafen.Core.License
{
	/// <summary>
	/// Dostupné funkcionality aplikace.
	/// </summary>
	public enum LicensedFeature
	{
		/// <summary>
		/// Základní verze aplikace.
		/// </summary>
		Basic = 0,
		/// <summary>
		/// Nadstavba modulu KZR - KZR process manager.
		/// </summary>
		KZR = 1,
		/// <summary>
		/// Nadstavba modulu IDM - IDM process manager.
		/// </summary>
		IDM = 2,
		// Parts of the IDM and KZR modules the IDM client (007) asks for: each is licensed with its module.
		IDMKoncoveAplikace = IDM,
		IDMInterniRole = IDM,
		IDMObecne = IDM,
		KZR_Připojení = KZR,
		KZR_Použití = KZR,
		// Versions of the user database the client is sold for: licensed by no record feature yet.
		IDMFenixI = 3,
		IDMFenixII = 4
	}
}
