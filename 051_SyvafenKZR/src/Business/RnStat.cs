/*
 * Maps rows of kzr_rn_stat by kod. The region records point to this table through their StatKod.
 * Each constructor resolves a key from a RnKraj1960, a RnRegionSoudrznosti or a plain kod, and
 * Naplnit copies the matching row into the properties. Ulozit upserts them back and Smazat deletes
 * by Kod. Unlike the dependent tables, saving has no foreign key message translation, so every
 * write error is wrapped generically.
 */
namespace Syvafen.KZR.Business
{
	using System;
	using System.Data;
	using System.Data.OleDb;
	using Syvafen.IDM;
	using Syvafen.Core.Data;
	using Syvafen.Core.Exceptions;
	using DataException = Syvafen.Core.Exceptions.DataException;

	public class RnStat
	{
		public int Kod { get; set; }//NOT NULL
		public decimal IdTransRuian { get; set; }//NOT NULL
		public string Nazev { get; set; }//NOT NULL
		public bool? Nespravny { get; set; }
		public string NutsLau { get; set; }
		public decimal? NzIdGlobalni { get; set; }
		public DateTime? PlatiOd { get; set; }
		/// <summary>
		/// Both object overloads pass their StatKod to the int overload, so building a state from
		/// either kind of record costs one query on kzr_rn_stat.
		/// </summary>
		private void Naplnit(RnKraj1960 RnKraj1960)
		{
			this.Naplnit(RnKraj1960.StatKod);
		}
		private void Naplnit(RnRegionSoudrznosti RnRegionSoudrznosti)
		{
			this.Naplnit(RnRegionSoudrznosti.StatKod);
		}

		/// <summary>
		/// Copies the first matching row by column name. With no match, Kod stays 0 and Nazev stays
		/// null. Any exception, from the query or from Convert on a null NOT NULL column, becomes a
		/// DataException that carries the requested kod.
		/// </summary>
		private void Naplnit(int StatKod)
		{
			const string _Text = "Select * From kzr_rn_stat Where kod = ?";
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
				using (OleDbCommand cmd = DataConnector.GetNewCommand())
				{
					cmd.CommandText = _Text;
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = StatKod;
					DataTable dt = DataConnector.GetData(cmd);
					if (dt.Rows.Count > 0)
					{
					    Kod = Convert.ToInt32(dt.Rows[0]["kod"]);
					    IdTransRuian = Convert.ToDecimal(dt.Rows[0]["id_trans_ruian"]);
					    Nazev = Convert.ToString(dt.Rows[0]["nazev"]);
					    Nespravny = Syvafen.Core.Data.DAKonverze.ToBoolean(dt.Rows[0]["nespravny"]);
					    NutsLau = Syvafen.Core.Data.DAKonverze.ToString(dt.Rows[0]["nuts_lau"]);
					    NzIdGlobalni = Syvafen.Core.Data.DAKonverze.ToDecimal(dt.Rows[0]["nz_id_globalni"]);
					    PlatiOd = Syvafen.Core.Data.DAKonverze.ToDateTime(dt.Rows[0]["plati_od"]);
					}
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky kzr_rn_stat pro kod = " + StatKod.ToString(), ex);
			}
		}

		public void Smazat()
		{
		    SmazatDleID(Kod);
		}
		
        /// <summary>
        /// Upsert by Kod: a separate count query runs first, a null or 0 count inserts, and any
        /// higher count updates.
        /// </summary>
        public void Ulozit()
		{
			DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
			int? id;
			using (OleDbCommand cmd = DataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select count(*) From kzr_rn_stat Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
				id = DataConnector.GetScalar(cmd);
			}
			if (id == null || (int)id < 1)
			{
				try
				{
					using (OleDbCommand cmd = cmdStat(DataConnector, this))
					{
						cmd.CommandText = "Insert Into kzr_rn_stat (id_trans_ruian, nazev, nespravny, nuts_lau, nz_id_globalni, plati_od, kod) "
							+ "Values (?, ?, ?, ?, ?, ?, ?)";
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					// The original exception is kept as the inner exception; there is no special
					// handling of constraint messages.
					throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_stat", ex);
				}
			}
			else
			{
				try
				{
					using (OleDbCommand cmd = cmdStat(DataConnector, this))
					{
						cmd.CommandText = "Update kzr_rn_stat Set id_trans_ruian = ?, nazev = ?, nespravny = ?, nuts_lau = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
						
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
					throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_stat", ex);
				}
			}
		}

		/// <summary>
		/// Six data columns are followed by kod. This matches the Insert column list and the
		/// Update's SET list followed by WHERE kod, because OleDb binds ? by position.
		/// </summary>
		private OleDbCommand cmdStat(DataConnector DataConnector, RnStat Stat)
		{
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = Stat.IdTransRuian;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar, 50).Value = Stat.Nazev;
            cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)Stat.Nespravny ?? DBNull.Value;
            cmd.Parameters.Add("@nutsLau", OleDbType.VarChar, 6).Value = (object)Stat.NutsLau ?? DBNull.Value;
            cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)Stat.NzIdGlobalni ?? DBNull.Value;
            cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)Stat.PlatiOd ?? DBNull.Value;
            cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Stat.Kod;
			return cmd;
		}

        /// <summary>
		/// Smaže řádek v tabulce kzr_rn_stat podle primárního klíče.
		/// </summary>
		/// <param name="Kod">Kód (primární klíč).</param>
		public static void SmazatDleID(int Kod)
		{
			// The result of ExecuteNonQuery is not checked, so deleting a kod that has no row
			// raises no error here.
			const string _Text = "Delete From kzr_rn_stat Where kod = ?";
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
				using (OleDbCommand cmd = DataConnector.GetNewCommand())
				{
					cmd.CommandText = _Text;
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
					DataConnector.ExecuteNonQuery(cmd);
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při mazání dat z tabulky kzr_rn_stat pro kod = " + Kod.ToString(), ex);
			}
		}

		// Konstruktory ---------------------
		public RnStat(RnKraj1960 RnKraj1960)
		{
			this.Naplnit(RnKraj1960);
		}
		public RnStat(RnRegionSoudrznosti RnRegionSoudrznosti)
		{
			this.Naplnit(RnRegionSoudrznosti);
		}
		/// <summary>
		/// Loads straight from a key for callers that hold the kod itself rather than a related
		/// record.
		/// </summary>
		internal RnStat(int kod)
		{
			this.Naplnit(kod);
		}
	}
}
