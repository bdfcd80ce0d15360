/*
 * Loads, inserts, updates and deletes single rows of kzr_rn_region_soudrznosti, keyed by the
 * integer kod, through the DataConnector for the IRZP store. Both constructors call Naplnit, which
 * copies the matching row into the public properties. Ulozit writes those properties back,
 * choosing Insert or Update from a count query, and Smazat removes the row by Kod.
 * cmdRegionSoudrznosti builds the one parameter list that both the Insert and the Update use, so
 * the column order in both statements must follow it. The RnStat property loads the related state
 * lazily from StatKod.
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

	public class RnRegionSoudrznosti
	{
		/// <summary>
		/// Reads the row by kod and copies its columns by name. When no row matches, the properties
		/// keep their defaults, so Kod stays 0 and Nazev stays null. Any exception from the query
		/// or from the conversions is rethrown as a DataException that carries the requested kod.
		/// </summary>
		private void Naplnit(int kod)
		{
			const string _Text = "Select * From kzr_rn_region_soudrznosti Where kod = ?";
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
				using (OleDbCommand cmd = DataConnector.GetNewCommand())
				{
					cmd.CommandText = _Text;
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = kod;
					DataTable dt = DataConnector.GetData(cmd);
					if (dt.Rows.Count > 0)
					{
					    Kod = Convert.ToInt32(dt.Rows[0]["kod"]);
					    StatKod = Convert.ToInt32(dt.Rows[0]["stat_kod"]);
					    IdTransRuian = Convert.ToDecimal(dt.Rows[0]["id_trans_ruian"]);
					    Nazev = Convert.ToString(dt.Rows[0]["nazev"]);
					    // Only the nullable columns go through DAKonverze; the four NOT NULL
					    // columns above use Convert directly.
					    Nespravny = Syvafen.Core.Data.DAKonverze.ToBoolean(dt.Rows[0]["nespravny"]);
					    NutsLau = Syvafen.Core.Data.DAKonverze.ToString(dt.Rows[0]["nuts_lau"]);
					    NzIdGlobalni = Syvafen.Core.Data.DAKonverze.ToDecimal(dt.Rows[0]["nz_id_globalni"]);
					    PlatiOd = Syvafen.Core.Data.DAKonverze.ToDateTime(dt.Rows[0]["plati_od"]);
					}
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky kzr_rn_region_soudrznosti pro kod = " + kod.ToString(), ex);
			}
		}


        /// <summary>
        /// Backing field for the RnStat property. It is filled on first read and then kept, even if
        /// StatKod is changed later.
        /// </summary>
        private RnStat _RnStat = null;


        public void Smazat()
		{
		    SmazatDleID(Kod);
		}
		
        /// <summary>
        /// Upserts by Kod. A count of rows with this kod decides the statement: a null or 0 count
        /// inserts, and anything else updates. The count and the write run as two separate
        /// commands.
        /// </summary>
        public void Ulozit()
		{
			DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
			int? id;
			using (OleDbCommand cmd = DataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select count(*) From kzr_rn_region_soudrznosti Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
				id = DataConnector.GetScalar(cmd);
			}
			if (id == null || (int)id < 1)
			{
				try
				{
					using (OleDbCommand cmd = cmdRegionSoudrznosti(DataConnector, this))
					{
						cmd.CommandText = "Insert Into kzr_rn_region_soudrznosti (id_trans_ruian, stat_kod, nazev, nespravny, nuts_lau, nz_id_globalni, plati_od, kod) "
							+ "Values (?, ?, ?, ?, ?, ?, ?, ?)";
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
                    // Throws its own DataException first when the message names the foreign key to
                    // kzr_rn_stat. The generic insert error below is thrown only when that check
                    // does not match.
                    ZpracujChybuUkladani(ex);
					throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_region_soudrznosti", ex);
				}
			}
			else
			{
				try
				{
					using (OleDbCommand cmd = cmdRegionSoudrznosti(DataConnector, this))
					{
						cmd.CommandText = "Update kzr_rn_region_soudrznosti Set id_trans_ruian = ?, stat_kod = ?, nazev = ?, nespravny = ?, nuts_lau = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
						
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
                    ZpracujChybuUkladani(ex);
					throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_region_soudrznosti", ex);
				}
			}
		}


        /// <summary>
        /// Turns a foreign key failure against kzr_rn_stat into a message that names the offending
        /// StatKod. The new exception carries no inner exception. For any other error the method
        /// returns and leaves handling to the caller.
        /// </summary>
        private void ZpracujChybuUkladani(System.Exception ex)
        {
            if (ex.Message.Contains("fk_kzr_rn_region_soudrznosti_kzr_rn_stat"))
                throw new Syvafen.Core.Exceptions.DataException("Data nelze uložit - neplatný parametr StatKod = " + StatKod);
        }


        /// <summary>
        /// Parameters are added in the positional order of the ? placeholders: seven data columns,
        /// then kod. Kod fills the last Insert value and also the Update's WHERE key. Nullable
        /// properties are boxed, and a null box becomes DBNull.Value through the ?? operator.
        /// </summary>
        private OleDbCommand cmdRegionSoudrznosti(DataConnector DataConnector, RnRegionSoudrznosti RegionSoudrznosti)
		{
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = RegionSoudrznosti.IdTransRuian;
            cmd.Parameters.Add("@statKod", OleDbType.Integer).Value = RegionSoudrznosti.StatKod;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar, 32).Value = RegionSoudrznosti.Nazev;
            cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)RegionSoudrznosti.Nespravny ?? DBNull.Value;
            cmd.Parameters.Add("@nutsLau", OleDbType.VarChar, 6).Value = (object)RegionSoudrznosti.NutsLau ?? DBNull.Value;
            cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)RegionSoudrznosti.NzIdGlobalni ?? DBNull.Value;
            cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)RegionSoudrznosti.PlatiOd ?? DBNull.Value;
            cmd.Parameters.Add("@kod", OleDbType.Integer).Value = RegionSoudrznosti.Kod;
			return cmd;
		}


        /// <summary>
		/// Smaže řádek v tabulce kzr_rn_region_soudrznosti podle primárního klíče.
		/// </summary>
		/// <param name="Kod">Kód (primární klíč).</param>
		public static void SmazatDleID(int Kod)
		{
			const string _Text = "Delete From kzr_rn_region_soudrznosti Where kod = ?";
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
				throw new DataException("Chyba při mazání dat z tabulky kzr_rn_region_soudrznosti pro kod = " + Kod.ToString(), ex);
			}
		}
		public int Kod { get; set; }//NOT NULL
		public int StatKod { get; set; }//NOT NULL
		public decimal IdTransRuian { get; set; }//NOT NULL
		public string Nazev { get; set; }//NOT NULL
		public bool? Nespravny { get; set; }
		public string NutsLau { get; set; }
		public decimal? NzIdGlobalni { get; set; }
		public DateTime? PlatiOd { get; set; }
		/// <summary>
		/// Created on first access by the RnStat constructor that takes a region. That constructor
		/// queries kzr_rn_stat with this row's StatKod.
		/// </summary>
		public RnStat RnStat
		{
		    get
		    {
		        if (_RnStat == null)
		        {
		            _RnStat = new RnStat(this);
		        }
		        return _RnStat;
		    }
		}
		// Konstruktory ---------------------
		public RnRegionSoudrznosti(RnVUSC rnVUSC)
		{
			// The unit's RegSoudrKod is the key into this table; a unit with none loads no row.
			this.Naplnit(rnVUSC.RegSoudrKod.GetValueOrDefault(-1));
		}

		internal RnRegionSoudrznosti(int kod)
		{
			this.Naplnit(kod);
		}
	}
}
