/*
 * Declares the COM-facing shape of an evidence record linked to a receivable by PohledavkaId. Each
 * property is a get/set pair marked ComVisible, and Ulozit persists the values, so callers assign
 * properties first and call Ulozit afterwards. Decimals cross COM as CURRENCY, DateTime values as
 * OLE Automation DATE, and Int16 values as 16-bit shorts.
 */
using System;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
	/// <summary>
	/// Třída Evidence je součástí aplikačních logik a definuje objekt Evidence
	/// </summary>
	public interface IEvidence
	{
		/// <summary>
		/// Identifikátor evidence
		/// </summary>
		[ComVisible(true)]
		int EvidenceId
		{
			get;
			set;
		}

		/// <summary>
		/// Identifikátor pohledávky
		/// </summary>
		[ComVisible(true)]
		int PohledavkaId
		{
			get;
			set;
		}

		/// <summary>
		/// Int16 crosses COM as a 16-bit short, so values are limited to -32768 through 32767.
		/// </summary>
		[ComVisible(true)]
		Int16 Evi1
		{
			get;
			set;
		}

		[ComVisible(true)]
		decimal Evi2
		{
			// CURRENCY is a 64-bit integer scaled by 10,000, so only four decimal places survive
			// the COM boundary; for example 12.3456 travels as 123456.
			[return: MarshalAs(UnmanagedType.Currency)]get;
			[param: MarshalAs(UnmanagedType.Currency)]set;
		}

		[ComVisible(true)]
		string EviA
		{
			get;
			set;
		}

		[ComVisible(true)]
		string EviB
		{
			get;
			set;
		}

		[ComVisible(true)]
		Int16 Evi3
		{
			get;
			set;
		}

		[ComVisible(true)]
		Int16 Evi4
		{
			get;
			set;
		}

		[ComVisible(true)]
		decimal Evi5
		{
			[return: MarshalAs(UnmanagedType.Currency)]get;
			[param: MarshalAs(UnmanagedType.Currency)]set;
		}

		/// <summary>
		/// Dates pass to COM as OLE Automation DATE values, a floating day count with the time of
		/// day as the fraction.
		/// </summary>
		[ComVisible(true)]
		DateTime EviDat1
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime EviDat2
		{
			get;
			set;
		}

		[ComVisible(true)]
		string EviC
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime EviDat3
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime EviDat4
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime EviDat5
		{
			get;
			set;
		}

		[ComVisible(true)]
		string EviD
		{
			get;
			set;
		}

		[ComVisible(true)]
		string EviE
		{
			get;
			set;
		}

		[ComVisible(true)]
		string EviF
		{
			get;
			set;
		}

		[ComVisible(true)]
		string EviG
		{
			get;
			set;
		}

		[ComVisible(true)]
		decimal Evi6
		{
			// Same four-decimal CURRENCY marshalling as Evi2 and Evi5.
			[return: MarshalAs(UnmanagedType.Currency)]get;
			[param: MarshalAs(UnmanagedType.Currency)]set;
		}

		[ComVisible(true)]
		int Adresa
		{
			get;
			set;
		}

		[ComVisible(true)]
		string EviH
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime EviDat6
		{
			get;
			set;
		}

		[ComVisible(true)]
		DateTime EviDat7
		{
			get;
			set;
		}

		[ComVisible(true)]
		string JmenoPsa
		{
			get;
			set;
		}

		[ComVisible(true)]
		string Ockovani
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

		/// <summary>
		/// Uloží data objektu
		/// </summary>
		[ComVisible(true)]
		void Ulozit();
	}

}
