/*
 * Static queries over FenixII groups in the IDM storage. SeznamSkupin lists groups together with
 * their usr_common history state, and SeznamUzivateluSkupiny lists the subjects of one group. Each
 * method builds its command, turns every DataRow into a FenixIISkupina or FenixIIUzivatel, wraps
 * failures in DataException and closes the connection in finally. The instance members only carry
 * values.
 */
namespace Syvafen.IDM.Data
{
	using System;
	using System.Collections.Generic;
	using System.Data.OleDb;
	using System.Data;
	using System.Linq;
	using Syvafen.Core;
	using Syvafen.Core.Data;
	using Syvafen.Core.Exceptions;
	using Syvafen.IDM.Data;



    /// <summary>
	/// DB manager pro tabulku skupin FenixII. 
	/// </summary>
	public class FenixIISkupinaData : BaseDataObject
	{
		#region Private atributy

		/// <summary>
		/// Internal, so other types in the same assembly can set the id that IdSkupina exposes
		/// read-only.
		/// </summary>
		internal int _IdSkupina = Defaults.DefaultInt;
		private bool _prvotniNaplneni;
		private string _nazev;
		private string _poznamka;

		#endregion

		#region Public atributy
		public int IdSkupina { get { return _IdSkupina; } }
		/// <summary>
		/// Nazev and Poznamka are auto-properties with their own storage, separate from _nazev and
		/// _poznamka.
		/// </summary>
		public string Nazev { get; set; }
		public  string Poznamka { get; set; }
		#endregion


		#region ctor

		/// <summary>
		/// Konstruktor třídy nastavující implicitní hodnoty
		/// </summary>
		public FenixIISkupinaData()
		{
		}

		#endregion
				
		#region Public metody
						
		/// <summary>
		/// Získá seznam skupin FenixII
		/// </summary>		
		public static List<FenixIISkupina> SeznamSkupin(bool zobrazitNeplatneZaznamy = false, int[] seznamIdSkupin = null)
		{
			List<FenixIISkupina> seznamSkupin = new List<FenixIISkupina>();

			DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
			OleDbCommand selectCommand = cn.GetNewCommand();

			string seznamIdVynechavanychSkupin = string.Empty;
			// A null or empty array adds no exclusion; {4, 7} gives " AND NOT(id_skup IN (4,7))".
			if ((seznamIdSkupin != null) && (seznamIdSkupin.Length > 0))
			{
				seznamIdVynechavanychSkupin = " AND NOT(id_skup IN (" + string.Join(",", seznamIdSkupin) + "))";
			}

			selectCommand.CommandType = CommandType.Text;
			string skupinyDotaz = "SELECT id_skup, nazev, stav_hist, pozn FROM usr_skupina, usr_common WHERE id = id_skup ";
			// Rows with stav_hist 3 are always returned; zobrazitNeplatneZaznamy also admits
			// stav_hist 2.
			string skupinyDotazRozsireny = (zobrazitNeplatneZaznamy) ? " AND (stav_hist = 2 OR stav_hist = 3)" : " AND stav_hist = 3";
			string podminkaRazeni =  " ORDER BY nazev";
			// The pieces go base condition, state filter, exclusion, then ORDER BY, which has to
			// come last.
			selectCommand.CommandText = skupinyDotaz + skupinyDotazRozsireny + seznamIdVynechavanychSkupin + podminkaRazeni;

			try
			{
				DataTable tabResult = cn.GetData(selectCommand);
				// A null table gives an empty list rather than an exception.
				if (tabResult != null)
				{
					foreach (DataRow d_r in tabResult.Rows)
						seznamSkupin.Add(new FenixIISkupina(d_r));
				}

				return seznamSkupin;
			}
			catch (Exception ex)
			{
				throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání seznamu skupin Fenix .NET", ex);
			}
			finally
			{
				// Runs whether the query succeeded or threw, so the connection is closed before
				// the list or the exception leaves the method.
				cn.CloseDatabase();
			}
		}

		/// <summary>
		/// Získá seznam uživatelů ve skupině FenixII
		/// </summary>
		public static List<FenixIIUzivatel> SeznamUzivateluSkupiny(int idSkupina, bool zobrazitNeplatneZaznamy = false)
		{
			List<FenixIIUzivatel> seznamUzivatelu = new List<FenixIIUzivatel>();

			DataConnector cn = DataConnector.GetInstance(SQLConfig.enUloziste.ulIDM);
			OleDbCommand selectCommand = cn.GetNewCommand();

			selectCommand.CommandType = CommandType.Text;
			// The only ? in the query is the final uso.id_skup=?, so this single parameter binds
			// there.
			selectCommand.Parameters.Add("@idSkupina", OleDbType.Integer).Value = idSkupina;
			// Rows are kept only where id_zaz equals id_zaz_smaz, the group's own usr_common row
			// has stav_hist 3 and the subject's usr_common row has stav_hist 3. The outer joins
			// keep subjects that have no usr_uziv row.
			string uzivatelDotaz = "select uso.id_skup, nazev, id_uziv, login, heslo, prijmeni, jmeno, domena, login_idm, heslo_idm, ad_autent, autologon, disabled, stav_hist, uso.id_skup, uso.id_oprav_subj, pozn " +
								" FROM usr_common, usr_skup_opravs uso " +
								" left OUTER JOIN usr_uziv on uso.id_oprav_subj = id_uziv " +
								" LEFT OUTER JOIN usr_skupina on uso.id_skup = usr_skupina.id_skup " +
								" WHERE id_zaz=id_zaz_smaz" +
								" AND uso.id_skup IN " +
								" (select a.id_skup FROM usr_skupina a, usr_common b " +
								"WHERE b.id=a.id_skup and " +
								" b.stav_hist=3) " +
								" AND usr_common.id = uso.id_oprav_subj " +
								"and usr_common.stav_hist = 3 " +
								"AND uso.id_skup=?";

			selectCommand.CommandText = uzivatelDotaz;

			try
			{
				DataTable tabResult = cn.GetData(selectCommand);
				if (tabResult != null)
				{
					foreach (DataRow d_r in tabResult.Rows)
						seznamUzivatelu.Add(new FenixIIUzivatel(d_r, false));
				}

				return seznamUzivatelu;
			}
			catch (Exception ex)
			{
				throw new Syvafen.Core.Exceptions.DataException("Chyba při načítání seznamu uživatelů ve skupině Fenix .NET", ex);
			}
			finally
			{
				cn.CloseDatabase();
			}
		}

		#endregion
	}
    
}
