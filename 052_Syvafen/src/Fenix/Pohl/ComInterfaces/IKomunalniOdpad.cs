/*
 * Declares the COM-facing shape of a KomunalniOdpad record that points at a receivable through
 * PohledavkaId. It follows the same pattern as IEvidence: every property is a ComVisible get/set
 * pair, and Ulozit persists them once they are set. Decimal amounts are marshalled as COM
 * CURRENCY, so callers see fixed four-place values.
 */
using System;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
	/// <summary>
	/// Třída KomunalniOdpad je součástí aplikačních logik a definuje objekt KomunalniOdpad
	/// </summary>
	public interface IKomunalniOdpad
	{
		/// <summary>
		/// Identifikátor tabulky KomunalniOdpad
		/// </summary>
		[ComVisible(true)]
		int KomunalniOdpadId
		{
			get;
			set;
		}

		/// <summary>
		/// Cizí klíč do tabulky Pohledavky
		/// </summary>
		[ComVisible(true)]
		int PohledavkaId
		{
			get;
			set;
		}

		[ComVisible(true)]
		int Nemov
		{
			get;
			set;
		}

		/// <summary>
		/// CisloBytu, Skupina, ZaSkupinu and Zaplaceno are Int16, so COM sees 16-bit shorts limited
		/// to -32768 through 32767.
		/// </summary>
		[ComVisible(true)]
		Int16 CisloBytu
		{
			get;
			set;
		}

		[ComVisible(true)]
		Int16 Skupina
		{
			get;
			set;
		}

		[ComVisible(true)]
		Int16 ZaSkupinu
		{
			get;
			set;
		}

		[ComVisible(true)]
		string JmenoNajem
		{
			get;
			set;
		}

		[ComVisible(true)]
		string IcRodne
		{
			get;
			set;
		}

		[ComVisible(true)]
		int Dluznik
		{
			get;
			set;
		}

		[ComVisible(true)]
		int Adresa
		{
			get;
			set;
		}

		[ComVisible(true)]
		int PrevReg
		{
			get;
			set;
		}

		/// <summary>
		/// PrihlDat1, OdhlDat2, ZmeOdDat3 and ZmeDoDat4 cross COM as OLE Automation DATE values.
		/// </summary>
		[ComVisible(true)]
		DateTime PrihlDat1
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime OdhlDat2
		{
			get;
			set;
		}

		[ComVisible(true)]
		int ZPobytId
		{
			get;
			set;
		}

		[ComVisible(true)]
		string ZPobytKod
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime ZmeOdDat3
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime ZmeDoDat4
		{
			get;
			set;
		}

		[ComVisible(true)]
		string Poznamka
		{
			get;
			set;
		}

		[ComVisible(true)]
		Int16 Zaplaceno
		{
			get;
			set;
		}

		[ComVisible(true)]
		decimal ZaplKc
		{
			// CURRENCY keeps four decimal places; 150.5 travels as the scaled integer 1505000, and
			// Dluh below follows the same rule.
			[return: MarshalAs(UnmanagedType.Currency)]get;
			[param: MarshalAs(UnmanagedType.Currency)]set;
		}

		[ComVisible(true)]
		decimal Dluh
		{
			[return: MarshalAs(UnmanagedType.Currency)]get;
			[param: MarshalAs(UnmanagedType.Currency)]set;
		}

		[ComVisible(true)]
		string Prohlaseni
		{
			get;
			set;
		}

		[ComVisible(true)]
		string CisRekob
		{
			get;
			set;
		}

		/// <summary>
		/// Uloží data objektu
		/// </summary>
        [ComVisible(true)]
        void Ulozit();
	}
}
