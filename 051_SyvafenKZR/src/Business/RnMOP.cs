using System;
using System.Linq;
using System.Web;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// MOP - město s obvody nebo částmi.
	/// </summary>
	public class RnMOP
	{
		/// <summary>
		/// Kód města s MOP
		/// </summary>
		public Int32 Kod { get; set; }

		/// <summary>
		/// Kód obce, ve které se nachází město s MOP
		/// </summary>
		public Int32 ObecKod { get; set; }

		/// <summary>
		/// Identifikátor převzatý z RÚIAN
		/// </summary>
		public decimal IdTransRuian { get; set; }

		/// <summary>
		/// Název města s MOP
		/// </summary>
		public String Nazev { get; set; }

		/// <summary>
		/// Nesprávný záznam Ano/Ne
		/// </summary>
		public Nullable<bool> Nespravny { get; set; }

		/// <summary>
		/// Globální identifikátor převzatý z informačního systému nebo RÚIAN, vedeného v NAD SR
		/// </summary>
		public Nullable<decimal> NzIdGlobalni { get; set; }

		/// <summary>
		/// Datum, od kterého záznam platí
		/// </summary>
		public Nullable<DateTime> PlatiOd { get; set; }

		/// <summary>
		/// Obec, ve které se nachází město s MOP
		/// </summary>
		private RnObec _RnObec;
		/// <summary>
		/// Loaded lazily on first read and then cached. It is not reloaded when ObecKod changes
		/// later, so it can point at the previous municipality.
		/// </summary>
		public RnObec RnObec
		{
			get
			{
				if (_RnObec == null)
				{
					_RnObec = new RnObec(this);
				}
				return _RnObec;
			}
		}

		/// <summary>
		/// Any other TypMista value falls through the switch, so nothing is loaded and the instance
		/// keeps its default values.
		/// </summary>
		private void Naplnit(RobOsoba RobOsoba, enTypMista TypMista)
		{
			switch (TypMista)
			{
				case enTypMista.narozeni:
					// A missing birthplace code becomes -1, which is queried as a real code.
					// Unless some row has kod -1, the object stays with default values and no
					// error is raised.
					Naplnit(RobOsoba.NarozeniMistoMOPKod ?? -1);
					break;
				case enTypMista.umrti:
					Naplnit(RobOsoba.UmrtiMistoMOPKod ?? -1);
					break;
			}
		}

		private void Naplnit(int MOPKod)
		{
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);
				using (var cmd = DataConnector.GetNewCommand())
				{
					cmd.CommandText = "Select * From kzr_rn_mop Where kod = ?";
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = MOPKod;
					DataTable dataTable = DataConnector.GetData(cmd);
					// An unknown code is not an error. The properties keep their defaults, so Kod
					// stays 0 rather than the requested code.
					if (dataTable.Rows.Count > 0)
					{
						Kod = Convert.ToInt32(dataTable.Rows[0]["kod"]);
						ObecKod = Convert.ToInt32(dataTable.Rows[0]["obec_kod"]);
						IdTransRuian = Convert.ToDecimal(dataTable.Rows[0]["id_trans_ruian"]);
						Nazev = Convert.ToString(dataTable.Rows[0]["nazev"]);
						Nespravny = DAKonverze.ToBoolean(dataTable.Rows[0]["nespravny"]);
						NzIdGlobalni = DAKonverze.ToDecimal(dataTable.Rows[0]["nz_id_globalni"]);
						PlatiOd = DAKonverze.ToDateTime(dataTable.Rows[0]["plati_od"]);
					}
				}
			}
			catch (Exception ex)
			{
				// Every failure, including a bad cast of a column, is wrapped with the requested
				// code, so the message shows which lookup failed.
				throw new DataException("Chyba při načítání dat z tabulky kzr_rn_mop pro kod = " + MOPKod.ToString(), ex);
			}
		}

		/// <summary>
		/// Metoda smaže záznamy z databázové tabulky definované názvem třídy.
		/// </summary>
		public void Smazat()
		{
			SmazatDleID(Kod);
		}

		/// <summary>
		/// Metoda uloží data definovaná daty v této třídě do databázové tabulky definované názvem třídy.
		/// Jestliže záznam s daným kódem neexistuje, bude vložen, jinak bude aktualizován.
		/// </summary>
		public void Ulozit()
		{
			DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);
			// Zjištění, zda již existuje
			int? pocet;
			using (var cmd = DataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select count(*) From kzr_rn_mop Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
				// Existence is decided by a separate count before writing, so insert vs update is
				// chosen from this snapshot. A null scalar maps to -1 and is treated as "not
				// found", which leads to an insert.
				pocet = DataConnector.GetScalar(cmd) ?? -1;
			}

			if (pocet < 1)
			{
				// Insert
				try
				{
					// The parameters are added in the same order for both statements, with kod
					// last. Positional "?" placeholders therefore require kod to be the last
					// column in the insert and the Where value in the update.
					using (var cmd = cmdMOP(DataConnector, this))
					{
						cmd.CommandText =
							"Insert Into kzr_rn_mop (obec_kod, id_trans_ruian, nazev, nespravny, nz_id_globalni, plati_od, kod) " +
							"Values (?, ?, ?, ?, ?, ?, ?)";
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					// This may throw a more specific message first. If it does not, the generic
					// exception below is raised.
					ZpracujChybuUkladani(ex);
					throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_mop",
						ex);
				}
			}
			else
			{
				// Update
				try
				{
					using (var cmd = cmdMOP(DataConnector, this))
					{
						cmd.CommandText =
							"Update kzr_rn_mop Set obec_kod = ?, id_trans_ruian = ?, nazev = ?, nespravny = ?, nz_id_globalni = ?, plati_od = ? " +
							"Where kod = ?";
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					ZpracujChybuUkladani(ex);
					throw new DataException(
						"Chyba při aktualizaci dat v tabulce kzr_rn_mop", ex);
				}
			}
		}

		private void ZpracujChybuUkladani(Exception ex)
		{
			// The foreign key failure is recognised only by the constraint name appearing in the
			// provider's message text. Renaming the constraint silently drops the friendly
			// message.
			if (ex.Message.Contains("fk_kzr_rn_mop_kzr_rn_obec"))
			{
				throw new DataException("Data nelze uložit - neplatný parametr ObecKod = " + ObecKod.ToString());
			}
		}

		/// <summary>
		/// Deleting a code that does not exist affects no rows and raises no error.
		/// </summary>
		public static void SmazatDleID(int Kod)
		{
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.SQLServerTransakce);
				using (var cmd = DataConnector.GetNewCommand())
				{
					cmd.CommandText =
						"Delete From kzr_rn_mop Where kod = ?";
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
					DataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException(
					"Chyba při mazání dat z tabulky kzr_rn_mop pro kod = " + Kod.ToString(), ex);
			}
		}

		// sdílené funkce pro tvorbu příkazu insert a update
		private OleDbCommand cmdMOP(DataConnector DataConnector, RnMOP MOP)
		{
			// The order of these parameters is the binding order for the "?" markers in both
			// statements; it is not matched by name.
			OleDbCommand result = DataConnector.GetNewCommand();
			result.CommandType = CommandType.Text;
			result.Parameters.Add("@obecKod", OleDbType.Integer).Value = MOP.ObecKod;
			result.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = MOP.IdTransRuian;
			result.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = (object)MOP.Nazev ?? DBNull.Value;
			result.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)MOP.Nespravny ?? DBNull.Value;
			result.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)MOP.NzIdGlobalni ?? DBNull.Value;
			result.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)MOP.PlatiOd ?? DBNull.Value;
			result.Parameters.Add("@kod", OleDbType.Integer).Value = MOP.Kod;
			return result;
		}

		/// <summary>
		/// Konstruktor načítá RnMOP pro objekt RnMOMC.
		/// </summary>
		/// <param name="RnMOMC">Objekt typu RnMOMC pro který se načítá RnMOP</param>
		public RnMOP(RnMOMC RnMOMC)
		{
			// Throws InvalidOperationException if MOPKod has no value, because Value is read
			// directly.
			Naplnit(RnMOMC.MOPKod.Value);
		}

		/// <summary>
		/// Konstruktor načítá RnMOP pro objekt RobOsoba podle daného typu místa.
		/// </summary>
		/// <param name="RobOsoba">Objekt typu RobOsoba pro který se načítá RnMOP</param>
		/// <param name="TypMista">Udává typ vazby na číselník RnMOP (narození, úmrtí)</param>
		public RnMOP(RobOsoba RobOsoba, enTypMista TypMista)
		{
			Naplnit(RobOsoba, TypMista);
		}

		/// <summary>
		/// Konstruktor načítá RnMOP viz kod = mopKod.
		/// </summary>
		/// <param name="mopKod">Odkaz na Kod</param>
		public RnMOP(int mopKod)
		{
			Naplnit(mopKod);
		}
	}
}
