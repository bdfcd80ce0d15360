using System;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
	/// <summary>
	/// COM rozhraní pro OcPlatba
	/// </summary>
	/// <version>1.0.0</version>
	public interface IOcplat
	{
		/// <summary>
		/// Datum platnosti na kterou je dluh vypocitavan
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		DateTime PlatnostKDatu { get; }

		/// <summary>
		/// Identifikátor pohledávky, pravé převáděné číslo do majetkové agendy
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int PohledavkaId { get; set;}

		/// <summary>
		/// Identifikátor osobního účtu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int OcplatId { get; set;}

		/// <summary>
		/// Splatnost osobního účtu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		DateTime DatumSplatnosti { get; set;}

		/// <summary>
		/// Platba osobního účtu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		decimal PlatbaOc { [return:MarshalAs(UnmanagedType.Currency)]get; [param:MarshalAs(UnmanagedType.Currency)]set;}

		/// <summary>
		/// Penále k osobnímu účtu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		decimal Penale { [return:MarshalAs(UnmanagedType.Currency)]get; [param:MarshalAs(UnmanagedType.Currency)]set;}

		/// <summary>
		/// Posuv splatnosti
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int PosuvSplatnosti { get; set;}

		/// <summary>
		/// Znak zda bylo vydáno
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int Vydano { get; set;}

		/// <summary>
		/// Znak zda smí provádět penále
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int PocPenal { get; set;}

		/// <summary>
		/// Rok účtování
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int RokUc { get; set;}

		/// <summary>
		/// Období účtování v rámci roku
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		Int16 ObdobiUc { get; set;}

		/// <summary>
		/// Pořadové číslo v rámci roku a období účtování
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int CID { get; set;}

		/// <summary>
		/// Datum ke kterému je účetního záznam pořízen
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		DateTime DatumZauctovani { get; set;}

		/// <summary>
		/// Stranou jednajíci rozpočet číslo paragrafu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int JVystup { get; set;}

		/// <summary>
		/// Strana jednající rozpočet kód paragrafu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int KVystup { get; set;}

		/// <summary>
		/// Strana jednající rozpočet čislo účelového znaku, kód celku účetní jednotky
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int JScast { get; set;}

		/// <summary>
		/// Strana jednající rozpočet kód účelového znaku, kód části účetní jednotky
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		int KScast { get; set;}

		/// <summary>
		/// Datum vydání osobního účtu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		DateTime DatumVydani { get; set;}

		/// <summary>
		/// Poznámka o pohledávce
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		string Vymahat { get; set;}

		/// <summary>
		/// Datum, od kterého nelze účtovat penále do nákladů
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		DateTime DatNpm { get; set;}

		/// <summary>
		/// Znak, zda vyjímat pohledávku z postupu při upomínání
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		bool JeBlokaceUhrad { get; set;}

		/// <summary>
		/// Znak, zda se jedná o vyúčtování nebo o zálohu
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
        string TypOcplat { [return:MarshalAs(UnmanagedType.BStr)]get; [param:MarshalAs(UnmanagedType.BStr)]set; }

		/// <summary>
		/// Text
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		string Text { get; set;}

		/// <summary>
		/// Datum vytvoreni zaznamu.
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		DateTime DatumVytvoreni { get; set; }

        /// <summary>
        /// Login uzivatele, ktery zaznam vytvoril/upravil.
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        string LoginUzivatele { get; set; }

        /// <summary>
        /// Pocatecni zustatek to je dulh z minulych let
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        bool JeZustatekZMinulychLet { get; }

        /// <summary>
        /// Vraci zda je OP typu Upusteni od předpisu
        /// </summary>
		/// <version>1.0.0</version>
        [ComVisible(true)]
        bool JeUpusteni { get; }

		/// <summary>
		/// Znak zda se nezahrnuje do zustatku k datu.
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		bool NezahrnovatDoZustatku { get; }

	    /// <summary>
	    /// Stav osobniho uctu
	    /// </summary>
	    /// <version>1.0.0</version>
	    [ComVisible(true)]
	    EnOcplatStav Stav { get; set; }

	    /// <summary>
	    /// Spotrebovano z kladnych predpisu
	    /// </summary>
	    /// <version>1.0.0</version>
	    [ComVisible(true)]
        decimal NaparovanoNaKladnePredpisy { [return: MarshalAs(UnmanagedType.Currency)] get; }

	    /// <summary>
	    /// Spotrebovano z kladnych predpisu
	    /// </summary>
	    /// <version>1.0.0</version>
	    [ComVisible(true)]
        decimal SnizeniZapornymiPredpisy { [return: MarshalAs(UnmanagedType.Currency)] get; }

	    /// <summary>
	    /// Zustatek osobniho uctu
	    /// </summary>
	    /// <version>1.0.0</version>
	    [ComVisible(true)]
        decimal Zustatek { [return: MarshalAs(UnmanagedType.Currency)] get; }

	    /// <summary>
	    /// Vraceny vypocitany zustatek opletu
	    /// </summary>
	    /// <version>1.0.0</version>
	    [ComVisible(true)]
        decimal ZustatekVypocitany { [return: MarshalAs(UnmanagedType.Currency)] get; }

	    /// <summary>
	    /// Boolean interpretující jestli je OCP zařazen na podrozvahový účet
	    /// </summary>
	    [ComVisible(true)]
	    bool JeNaPodrozvaze { get; }

	    /// <summary>
	    /// Boolean interpretující jestli je OCP posledním Upuštěním od předpisu
	    /// (výchozím bodem podrozvahy)
	    /// </summary>
	    [ComVisible(true)]
	    bool JeUpusteniNaPodrozvaze { get; }

	    /// <summary>
	    /// This getter has no summary, and it is read-only, so COM clients cannot set it.
	    /// </summary>
	    [ComVisible(true)]
	    DateTime DatumPosledniSplatky { get; }

	    /// <summary>
	    /// Seznam splatek
	    /// </summary>
	    [ComVisible(true)]
	    AsSplatkaOcplatSez AsSplatkaOcplatSez { get; }

	    /// <summary>
	    /// Flag, zda objekt plně inicializován ze zdroje dat nebo čerstvě založen v aplikační vrstvě...
	    /// </summary>
	    /// <version>1.0.0</version>
	    [ComVisible(true)]
        bool IsNull { get; }

		/// <summary>
		/// Uloží změny do databáze
		/// </summary>
		/// <version>1.0.0</version>
		[ComVisible(true)]
		void Ulozit();

	    /// <summary>
	    /// Uloží data pro účetní data. (Zatím jenom rozpočtářům)
	    /// </summary>
	    [ComVisible(true)]
	    void InsertForAcounting();

        /// <summary>
        /// Typ pohybu pro dlužníka slovy
        /// </summary>
	    [ComVisible(true)]
	    string TypOcplatSlovy(bool prvniVelke);

	    /// <summary>
		/// Zjistí, zda existuje
		/// </summary>
		/// <version>04.08.05.06 RC21</version>
		bool CheckExistById(int idOcplat);
	}
}
