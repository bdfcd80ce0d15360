using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Implementace tøídy RnDetailniTEA
	/// </summary>
	public class RnDetailniTEA
	{
		#region properties

		/// <summary>
		/// Kód tabulky
		/// </summary>
		public int Kod { get; set; }

		/// <summary>
		/// Pøíznak, zda je záznam nesprávný
		/// </summary>
		public bool Nespravny { get; set; }

		/// <summary>
		/// Datum zaèátku platnosti
		/// </summary>
		public DateTime? PlatiOd { get; set; }

		/// <summary>
		/// Globální identifikátor nebo lokální jedineèný v rámci správního úøadu
		/// </summary>
		public decimal? NZIdGlobalni { get; set; }

		/// <summary>
		/// Odkaz na tabulku druhu konstrukce, èíselník NRPrfd
		/// </summary>
		public int? DruhKonstrukceKod { get; set; }

		/// <summary>
		/// Èíselná hodnota udávající poèet bytù v budovì stavebního objektu
		/// </summary>
		public int? PocetBytu { get; set; }

		/// <summary>
		/// Celoèíselná hodnota udávající poèet podlaží stavebního objektu vèetnì podzemních. Podzemní podlaží se uvádí v hodnotì jako záporné èíslo
		/// </summary>
		public int? PocetPodlazi { get; set; }

		/// <summary>
		/// Hodnota indikující pøipojení stavebního objektu na kanalizaci (0 - ne, 1 - ano). Hodnota je 1, pokud hodnota elementu 'Jsou vedeny' >= 1 (napø. 1-3, 2-1, 2-0)
		/// </summary>
		public int? PripojeniKanalizaceKod { get; set; }

		/// <summary>
		/// Hodnota indikující pøipojení stavebního objektu na plyn (0 - ne, 1 - ano). Hodnota je 1, pokud hodnota elementu 'Jsou vedeny' >= 1 (napø. 1-3, 2-1, 2-0)
		/// </summary>
		public int? PripojeniPlynKod { get; set; }

		/// <summary>
		/// Hodnota indikující pøipojení stavebního objektu na vodovod (0 - ne, 1 - ano)
		/// a hodnota je 1, pokud hodnota elementu 'Jsou vedeny' >= 1 (napø. 1-3, 2-1, 2-0)
		/// </summary>
		public int? PripojeniVodovodKod { get; set; }

		/// <summary>
		/// Kód udávající zpùsob vytápìní stavebního objektu. Hodnoty jsou z ciselníku ZpV
		/// </summary>
		public int? ZpusobVytapeniKod { get; set; }

		/// <summary>
		/// Odkazy na adresní místo RÚIAN
		/// </summary>
		public List<int> AdresniMistoKod { get; set; }


		/// <summary>
		/// Odkaz na Stavební pøedmìt RÚIAN
		/// </summary>
		public int StavebniMistoKod { get; set; }

		#endregion properties

		#region methods - private

		#region init

		/// <summary>
		/// Inicializuje tøídu RnDetailniTEA.
		/// </summary>
		private void init()
		{
			// A new object starts with Defaults.DefaultInt as its Kod; Ulozit then inserts it
			// unless a row already carries that code.
			Kod = Defaults.DefaultInt;
		}
		#endregion init

		#region cmdDetailniTEA


		/// <summary>
		/// Pøiøadí pøíkazu Insert nebo Update parametry
		/// </summary>
		private OleDbCommand cmdDetailniTEA(DataConnector dataConnector)
		{
			OleDbCommand cmd = dataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = this.Nespravny;
			cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)this.PlatiOd ?? DBNull.Value;
			cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)this.NZIdGlobalni ?? DBNull.Value;
			cmd.Parameters.Add("@druhKonstrukdeKod", OleDbType.Integer).Value = (object)this.DruhKonstrukceKod ?? DBNull.Value;
			cmd.Parameters.Add("@pocetBytu", OleDbType.Numeric, 4).Value = (object)this.PocetBytu ?? DBNull.Value;
			cmd.Parameters.Add("@pocetPodlatu", OleDbType.Numeric, 4).Value = (object)this.PocetPodlazi ?? DBNull.Value;
			cmd.Parameters.Add("@pripojeniKanalizaceKod", OleDbType.Integer).Value = (object)this.PripojeniKanalizaceKod ?? DBNull.Value;
			cmd.Parameters.Add("@pripojeniPlynKod", OleDbType.Integer).Value = (object)this.PripojeniPlynKod ?? DBNull.Value;
			cmd.Parameters.Add("@pripojeniVodovodKod", OleDbType.Integer).Value = (object)this.PripojeniVodovodKod ?? DBNull.Value;
			cmd.Parameters.Add("@zpusobVytapeniKod", OleDbType.Integer).Value = (object)this.ZpusobVytapeniKod ?? DBNull.Value;

			List<String> seznamKodu = new List<string>();
			if (this.AdresniMistoKod != null)
			{
				foreach (int kod in this.AdresniMistoKod)
				{
					seznamKodu.Add(Convert.ToString(kod));
				}
			}

			// The address place codes are stored as one text column joined by
			// Defaults.JoinSeparator, for example codes 12 and 345 become "12" + separator +
			// "345"; a null or empty list stores an empty string. The whole text must fit the
			// declared length of 100.
			cmd.Parameters.Add("@adresniMistoKod", OleDbType.VarChar, 100).Value = string.Join(Defaults.JoinSeparator.ToString(), seznamKodu);
			// StavebniMistoKod is written to the stavebni_objekt_kod column, and naplnit reads it
			// back from there.
			cmd.Parameters.Add("@stavebniObjektKod", OleDbType.Integer).Value = this.StavebniMistoKod;
			// Kod comes last because both the insert column list and the update Where clause end
			// with it; OleDb binds ? by position.
			cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;
			return cmd;
		}

		#endregion cmdDetailniTEA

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
				cmd.CommandText = "Select count(*) From kzr_rn_detailni_tea Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

				pocetZaznamuKod = dataConnector.GetScalar(cmd);
				// A null count is replaced by -1 so that the record is inserted.
				pocetZaznamuKod = pocetZaznamuKod ?? -1;
			}

			// Insert or update is chosen only from this count; if the row appears between the
			// count and the insert, the insert fails and is reported as an insert error.
			if (pocetZaznamuKod < 1)
			{
				try
				{
					using (OleDbCommand cmd = cmdDetailniTEA(dataConnector))
					{
						// Column order here mirrors the order in which cmdDetailniTEA adds its
						// parameters.
						cmd.CommandText = "Insert Into kzr_rn_detailni_tea (nespravny, plati_od, nz_id_globalni, druh_konstrukce_kod, pocet_bytu, pocet_podlazi, pripojeni_kanalizace_kod, pripojeni_plyn_kod, pripojeni_vodovod_kod, zpusob_vytapeni_kod, adresni_misto_kod, stavebni_objekt_kod, kod) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
						dataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_detailni_tea", ex);
				}
			}
			else
			{
				try
				{
					using (OleDbCommand cmd = cmdDetailniTEA(dataConnector))
					{
						// Twelve set values followed by Kod in the Where clause, the same order as
						// the parameter list.
						cmd.CommandText = "Update kzr_rn_detailni_tea Set nespravny = ?, plati_od = ?, nz_id_globalni = ?, druh_konstrukce_kod = ?, pocet_bytu = ?, pocet_podlazi = ?, pripojeni_kanalizace_kod = ?, pripojeni_plyn_kod = ?, pripojeni_vodovod_kod = ?, zpusob_vytapeni_kod = ?, adresni_misto_kod = ?, stavebni_objekt_kod = ? Where kod = ?";
						dataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_detailni_tea", ex);
				}
			}
		}
		#endregion Ulozit

		#region SmazatDleID

		/// <summary>
		/// Smaže data tabulky podle Kódu 
		/// </summary>
		/// <param name="kod">Kód</param>
		public static void SmazatDleID(int kod)
		{
			try
			{
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

				using (OleDbCommand cmd = dataConnector.GetNewCommand())
				{
					cmd.CommandText = "Delete From kzr_rn_detailni_tea Where kod = ?";
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = kod;
					dataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při mazání dat z tabulky kzr_rn_detailni_tea pro kod = " + kod.ToString(), ex);
			}
		}
		#endregion SmazatDleID

		#endregion methods - public

		#region methods - static

		#region SmazatDleStavebniObjektKod

		/// <summary>
		/// Smaže data tabulky podle Kódu stavebního objektu
		/// </summary>
		/// <param name="stavebniObjektKod">Kód stavebního objektu</param>
		public static void SmazatDleStavebniObjektKod(int stavebniObjektKod)
		{
			try
			{
				DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

				using (OleDbCommand cmd = dataConnector.GetNewCommand())
				{
					cmd.CommandText = "Delete From kzr_rn_detailni_tea Where stavebni_objekt_kod = ?";
					// Removes every detail record of the building object, so several rows may go
					// at once, and none is not an error.
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = stavebniObjektKod;
					dataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException(string.Format("Chyba při mazání dat z tabulky kzr_rn_detailni_tea pro stavebni_objekt_kod = {0}", stavebniObjektKod.ToString()), ex);
			}
		}

		#endregion SmazatDleStavebniObjektKod

		#region naplnit

		/// <summary>
		/// Naplní data v tøídì podle DataRow
		/// </summary>
		private void naplnit(DataRow row)
		{
			// kod, stavebni_objekt_kod and nespravny are read with .Value, so a null in any of
			// them throws InvalidOperationException.
			Kod = DAKonverze.ToInt32(row, "kod").Value;
			StavebniMistoKod = DAKonverze.ToInt32(row, "stavebni_objekt_kod").Value;
			Nespravny = DAKonverze.ToBoolean(row, "nespravny").Value;
			PlatiOd = DAKonverze.ToDateTime(row, "plati_od");
			NZIdGlobalni = DAKonverze.ToDecimal(row, "nz_id_globalni");
			// druh_konstrukce_kod is read as a decimal and cast, so a fractional stored value is
			// truncated.
			DruhKonstrukceKod = (int?)DAKonverze.ToDecimal(row, "druh_konstrukce_kod");
			PocetBytu = DAKonverze.ToInt32(row, "pocet_bytu");
			PocetPodlazi = DAKonverze.ToInt32(row, "pocet_podlazi");
			PripojeniKanalizaceKod = DAKonverze.ToInt32(row, "pripojeni_kanalizace_kod");
			PripojeniPlynKod = DAKonverze.ToInt32(row, "pripojeni_plyn_kod");
			PripojeniVodovodKod = DAKonverze.ToInt32(row, "pripojeni_vodovod_kod");
			ZpusobVytapeniKod = DAKonverze.ToInt32(row, "zpusob_vytapeni_kod");
			this.AdresniMistoKod = new List<int>();
			// Split on the same separator used when saving; empty or non-numeric pieces are
			// dropped by TryParse below, so an empty column gives an empty list rather than null.
			string[] adresniMistoKod = DAKonverze.ToString(row, "adresni_misto_kod").Split(Defaults.JoinSeparator);
			foreach (string tempKod in adresniMistoKod)
			{
				int adresniKod;
				if (int.TryParse(tempKod, out adresniKod))
				{
					this.AdresniMistoKod.Add(adresniKod);
				}
			}
		}
		#endregion naplnit

		#region DejSeznamDetailniTEA

		/// <summary>
		/// Naète seznam detailnici TEA.
		/// </summary>
		/// <param name="stavebniMistoKod">Kod stavebniho misto</param>
		/// <returns>Vraci seznam RnDetailniTEA</returns>
		public static List<RnDetailniTEA> DejSeznamDetailniTEA(int stavebniMistoKod)
		{
			List<RnDetailniTEA> seznamDetailniTEA = new List<RnDetailniTEA>();
			DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);

			using (OleDbCommand cmd = dataConnector.GetNewCommand())
			{
				// Filters on stavebni_objekt_kod; with no match an empty list is returned. Errors
				// from the database are not wrapped here.
				cmd.CommandText = "Select * From kzr_rn_detailni_tea Where stavebni_objekt_kod = ?";
				cmd.Parameters.Add("@stavebniObjektKod", OleDbType.Integer).Value = stavebniMistoKod;

				DataTable dt = dataConnector.GetData(cmd);
				foreach (DataRow row in dt.Rows)
				{
					seznamDetailniTEA.Add(new RnDetailniTEA(row));
				}
			}

			return seznamDetailniTEA;
		}
		#endregion DejSeznamDetailniTEA
		#endregion methods - static

		#region constructor

		/// <summary>
		/// Inicializuje tøídu RnDetailniTEA.
		/// </summary>
		public RnDetailniTEA()
		{
			init();
		}

		/// <summary>
		/// Inicializuje třídu RnDetailniTEA podle datového řádku
		/// </summary>
		/// <param name="row">Datový řádek tabulky kzr_rn_detailni_tea</param>
		private RnDetailniTEA(DataRow row)
		{
			// init runs first so that Kod has a defined value even before naplnit overwrites it.
			init();
			naplnit(row);
		}
		#endregion constructor
	}
}
