using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Data;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Implementace tøídy RnCastObce
	/// </summary>
	public class RnCastObce
	{
		#region properties

		/// <summary>
		/// Kód ešetøené èásti obce
		/// </summary>
		public int Kod { get; set; }

		/// <summary>
		/// Odkaz na objekt RnObec
		/// </summary>
		private RnObec _rnObec;

		/// <summary>
		/// Kód vlastnické obce
		/// </summary>
		public int ObecKod { get; set; }

		/// <summary>
		/// Identifikátor transakce v RÚIAN
		/// </summary>
		public decimal IdTransRuian { get; set; }

		/// <summary>
		/// Název èásti obce
		/// </summary>
		public string Nazev { get; set; }

		/// <summary>
		/// Pøíznak, zda obec má nesprávnou hodnotu souøadnic
		/// </summary>
		public bool? Nespravny { get; set; }

		/// <summary>
		/// Název bez ohranièení v pádu 2
		/// </summary>
		public string MluvCharPad2 { get; set; }

		/// <summary>
		/// Název bez ohranièení v pádu 3
		/// </summary>
		public string MluvCharPad3 { get; set; }

		/// <summary>
		/// Název bez ohranièení v pádu 4
		/// </summary>
		public string MluvCharPad4 { get; set; }

		/// <summary>
		/// Název bez ohranièení v pádu 5
		/// </summary>
		public string MluvCharPad5 { get; set; }

		/// <summary>
		/// Název bez ohranièení v pádu 6
		/// </summary>
		public string MluvCharPad6 { get; set; }

		/// <summary>
		/// Název bez ohranièení v pádu 7
		/// </summary>
		public string MluvCharPad7 { get; set; }

		/// <summary>
		/// Globální identifikátor nebo lokální jedineèný v rámci správního úøadu
		/// </summary>
		public decimal? NzIdGlobalni { get; set; }

		/// <summary>
		/// Datum poslední zmìny (platnost od)
		/// </summary>
		public DateTime? PlatiOd { get; set; }

		/// <summary>
		/// Údaje z registru RÚIAN
		/// </summary>
		public RnObec RnObec
		{
			get
			{
				// Created on first access and kept for the life of this object, so every later
				// read returns the same RnObec instance.
				if (_rnObec == null)
				{
					_rnObec = new RnObec(this);
				}

				return _rnObec;
			}
		}

		/// <summary>
		/// Název obce
		/// </summary>
		public string NazevObce { get; set; }

		/// <summary>
		/// Kód okresu
		/// </summary>
		public int? OkresKod { get; set; }

		/// <summary>
		/// Název okresu
		/// </summary>
		public string NazevOkresu { get; set; }

		#endregion properties

		#region methods - private

		#region Naplnit

		/// <summary>
		/// Naplní objekt podle Stavebního objektu - musí být nevyšší Adresní místo
		/// </summary>
		private void Naplnit(RnStavebniObjekt RnStavebniObjekt)
		{
			// A missing part code becomes -1, so the query runs anyway and simply finds no row,
			// leaving the properties at their defaults.
			Naplnit(RnStavebniObjekt.CObceKod.GetValueOrDefault(-1));
		}

		/// <summary>
		/// Naplní objekt podle èísla Èásti obce
		/// </summary>
		private void Naplnit(int CObceKod)
		{
			try
			{
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

				using (OleDbCommand cmd = dataConnector.GetNewCommand())
				{
					cmd.CommandText = "Select * From kzr_rn_cast_obce Where kod = ?";
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = CObceKod;

					// When no row matches, the object stays unfilled and no error is raised;
					// callers cannot tell an empty result from a loaded one except by Kod staying
					// zero.
					DataTable dt = dataConnector.GetData(cmd);
					if (dt.Rows.Count > 0)
					{
						Naplnit(dt.Rows[0], false);
					}
				}
			}
			catch (Exception ex)
			{
				// Any failure, including one in the row conversion, surfaces as DataException
				// carrying the requested code and the original exception.
				throw new DataException("Chyba při načítání dat z tabulky kzr_rn_cast_obce pro Kod = " + CObceKod.ToString(), ex);
			}
		}

		/// <summary>
		/// Naplnní propertes z datového øádku
		/// </summary>
		private void Naplnit(DataRow row, Boolean naplnitAsociace)
		{
			// Kod, obec_kod, id_trans_ruian and nazev go through Convert, so a DBNull in the first
			// three throws instead of giving null.
			this.Kod = Convert.ToInt32(row["kod"]);
			this.ObecKod = Convert.ToInt32(row["obec_kod"]);
			this.IdTransRuian = Convert.ToDecimal(row["id_trans_ruian"]);
			this.Nazev = Convert.ToString(row["nazev"]);
			this.Nespravny = DAKonverze.ToBoolean(row["nespravny"]);
			this.MluvCharPad2 = DAKonverze.ToString(row["mluv_char_pad_2"]);
			this.MluvCharPad3 = DAKonverze.ToString(row["mluv_char_pad_3"]);
			this.MluvCharPad4 = DAKonverze.ToString(row["mluv_char_pad_4"]);
			this.MluvCharPad5 = DAKonverze.ToString(row["mluv_char_pad_5"]);
			this.MluvCharPad6 = DAKonverze.ToString(row["mluv_char_pad_6"]);
			this.MluvCharPad7 = DAKonverze.ToString(row["mluv_char_pad_7"]);
			this.NzIdGlobalni = DAKonverze.ToDecimal(row["nz_id_globalni"]);
			this.PlatiOd = DAKonverze.ToDateTime(row["plati_od"]);

			// The joined columns nazev_obce, nazev_okresu and kod_okresu exist only in queries
			// that join the municipality and district, so they are read only on request; the query
			// in Naplnit(int) passes false.
			if (naplnitAsociace)
			{
				this.NazevObce = Convert.ToString(row["nazev_obce"]);
				this.NazevOkresu = Convert.ToString(row["nazev_okresu"]);
				this.OkresKod = Convert.ToInt32(row["kod_okresu"]);
			}
		}

		#endregion Naplnit

		#region Smazat

		/// <summary>
		/// Smaže data aktuální komponenty
		/// </summary>
		public void Smazat()
		{
			SmazatDleID(Kod);
		}

		#endregion Smazat

		#region Ulozit

		/// <summary>
		/// Uloží data aktuální komponenty
		/// </summary>
		public void Ulozit()
		{
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
			int? pocetZaznamuKod;

			using (OleDbCommand cmd = dataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select count(*) From kzr_rn_cast_obce Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

				// A null scalar is turned into -1 so that the comparison below takes the insert
				// branch.
				pocetZaznamuKod = dataConnector.GetScalar(cmd);
				pocetZaznamuKod = pocetZaznamuKod ?? -1;
			}

			// The choice between insert and update rests on this count alone; another writer
			// adding the same kod between the two commands would make the insert fail.
			if (pocetZaznamuKod < 1)
			{
				try
				{
					using (OleDbCommand cmd = cmdObec(dataConnector, this))
					{
						// Kod is placed last in the column list because cmdObec adds its parameter
						// last, and OleDb binds ? by position, not by name.
						cmd.CommandText = "Insert Into kzr_rn_cast_obce (obec_kod, id_trans_ruian, nazev, nespravny, mluv_char_pad_2, mluv_char_pad_3,  mluv_char_pad_4, mluv_char_pad_5, mluv_char_pad_6, mluv_char_pad_7, nz_id_globalni, plati_od, kod) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
						dataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					// Called first so that a foreign-key violation on the municipality reaches the
					// caller as its own DataException naming ObecKod; otherwise the generic insert
					// error is thrown.
					ZpracujChybuUkladani(ex);
					throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_cast_obce", ex);
				}
			}
			else
			{
				try
				{
					using (OleDbCommand cmd = cmdObec(dataConnector, this))
					{
						// The same parameter order serves here: the final ? in the Where clause
						// takes Kod.
						cmd.CommandText = "Update kzr_rn_cast_obce Set obec_kod = ?, id_trans_ruian = ?, nazev = ?, nespravny = ?, mluv_char_pad_2 = ?, mluv_char_pad_3 = ?, mluv_char_pad_4 = ?, mluv_char_pad_5 = ?, mluv_char_pad_6 = ?, mluv_char_pad_7 = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
						dataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					ZpracujChybuUkladani(ex);
					throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_cast_obce", ex);
				}
			}
		}

		/// <summary>
		/// Pøesné zpracování chyby pøi ukládání.
		/// </summary>
		/// <param name="ex"></param>
		private void ZpracujChybuUkladani(Exception ex)
		{
			// Matches the constraint name inside the provider's message text, so renaming the
			// constraint in the database silently turns this into the generic error.
			if (ex.Message.Contains("fk_kzr_rn_cast_obce_kzr_rn_obec"))
			{
				throw new DataException("Data nelze uložit - neplatný parametr ObecKod = " + this.ObecKod.ToString());
			}
		}

		/// <summary>
		/// Pøiøadí pøíkazu Insert nebo Update parametry
		/// </summary>
		private OleDbCommand cmdObec(DataConnector DataConnector, RnCastObce CastObce)
		{
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;

			// Parameters must stay in this order to match both the insert and the update text,
			// since positional binding ignores the names.
			cmd.Parameters.Add("@obecKod", OleDbType.Integer).Value = CastObce.ObecKod;
			cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = CastObce.IdTransRuian;
			cmd.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = CastObce.Nazev;
			cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)CastObce.Nespravny ?? DBNull.Value;
			cmd.Parameters.Add("@mluvCharPad2", OleDbType.VarChar, 48).Value = (object)CastObce.MluvCharPad2 ?? DBNull.Value;
			cmd.Parameters.Add("@mluvCharPad3", OleDbType.VarChar, 48).Value = (object)CastObce.MluvCharPad3 ?? DBNull.Value;
			cmd.Parameters.Add("@mluvCharPad4", OleDbType.VarChar, 48).Value = (object)CastObce.MluvCharPad4 ?? DBNull.Value;
			cmd.Parameters.Add("@mluvCharPad5", OleDbType.VarChar, 48).Value = (object)CastObce.MluvCharPad5 ?? DBNull.Value;
			cmd.Parameters.Add("@mluvCharPad6", OleDbType.VarChar, 48).Value = (object)CastObce.MluvCharPad6 ?? DBNull.Value;
			cmd.Parameters.Add("@mluvCharPad7", OleDbType.VarChar, 48).Value = (object)CastObce.MluvCharPad7 ?? DBNull.Value;
			cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)CastObce.NzIdGlobalni ?? DBNull.Value;
			cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)CastObce.PlatiOd ?? DBNull.Value;
			cmd.Parameters.Add("@kod", OleDbType.Integer).Value = CastObce.Kod;

			return cmd;
		}

		#endregion Ulozit

		#endregion methods - private

		#region methods - static

		#region SmazatDleID

		/// <summary>
		/// Smaže data èásti obce podle Kódu èásti obce
		/// </summary>
		/// <param name="Kod">Kód èásti obce</param>
		public static void SmazatDleID(int Kod)
		{
			try
			{
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

				using (OleDbCommand cmd = dataConnector.GetNewCommand())
				{
					// Deleting a code that does not exist affects no rows and raises no error.
					cmd.CommandText = "Delete From kzr_rn_cast_obce Where kod = ?";
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
					dataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při mazání dat z tabulky kzr_rn_cast_obce pro kod = " + Kod.ToString(), ex);
			}
		}
		#endregion SmazatDleID

		#endregion methods - static

		#region constructor

		/// <summary>
		/// Inicializuje objekt RnCastObce naplnìný daty podle RnStavebniObjekt
		/// </summary>
		public RnCastObce(RnStavebniObjekt RnStavebniObjekt)
		{
			Naplnit(RnStavebniObjekt);
		}

		/// <summary>
		/// Inicializuje objekt RnCastObce na základì DataRow
		/// </summary>
		public RnCastObce(DataRow row, Boolean naplnitAsociace)
		{
			Naplnit(row, naplnitAsociace);
		}

		/// <summary>
		/// Inicializuje objekt RnCastObce naplnìný daty podle Kód Èásti obce z databáze KZR. Tato metoda je urèena pro interní pou¾ití
		/// </summary>
		internal RnCastObce(int kod)
		{
			Naplnit(kod);
		}

		/// <summary>
		/// Inicializuje tøídu Cast_Obce.
		/// </summary>
		public RnCastObce()
		{
		}

		#endregion constructor
	}
}
