/*
 * Loads, inserts, updates and deletes single rows of kzr_rn_spravni_obvod, keyed by the integer
 * kod, through the DataConnector for the IRZP store. Each constructor resolves a key and calls
 * Naplnit, which copies the matching row into the public properties. Ulozit writes them back as an
 * Insert or an Update, depending on whether the kod already exists, and Smazat deletes by Kod.
 * cmdSpravniObvod supplies one positional parameter list for both writes. RnObec is loaded lazily
 * from this row.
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

	public class RnSpravniObvod
	{
		/// <summary>
		/// Reads the row by kod and maps its columns by name. With no matching row, nothing is
		/// assigned, so Kod, ObecKod and SpravniMOMCKod stay 0. Every exception, including a
		/// Convert failure on a null NOT NULL column, is rethrown as a DataException naming the
		/// kod.
		/// </summary>
		private void Naplnit(int SpravniObvodKod)
		{
			const string _Text = "Select * From kzr_rn_spravni_obvod Where kod = ?";
			try
			{
				DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
				using (OleDbCommand cmd = DataConnector.GetNewCommand())
				{
					cmd.CommandText = _Text;
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = SpravniObvodKod;
					DataTable dt = DataConnector.GetData(cmd);
					if (dt.Rows.Count > 0)
					{
					    Kod = Convert.ToInt32(dt.Rows[0]["kod"]);
					    ObecKod = Convert.ToInt32(dt.Rows[0]["obec_kod"]);
					    SpravniMOMCKod = Convert.ToInt32(dt.Rows[0]["spravni_momc_kod"]);
					    IdTransRuian = Convert.ToDecimal(dt.Rows[0]["id_trans_ruian"]);
					    Nazev = Convert.ToString(dt.Rows[0]["nazev"]);
					    Nespravny = Syvafen.Core.Data.DAKonverze.ToBoolean(dt.Rows[0]["nespravny"]);
					    NzIdGlobalni = Syvafen.Core.Data.DAKonverze.ToDecimal(dt.Rows[0]["nz_id_globalni"]);
					    PlatiOd = Syvafen.Core.Data.DAKonverze.ToDateTime(dt.Rows[0]["plati_od"]);
					}
				}
			}
			catch (Exception ex)
			{
				throw new DataException("Chyba při načítání dat z tabulky kzr_rn_spravni_obvod pro kod = " + SpravniObvodKod.ToString(), ex);
			}
		}


        /// <summary>
        /// Backing field for RnObec. It is set on first access and reused afterwards, even if
        /// ObecKod changes.
        /// </summary>
        private RnObec _RnObec = null;


        public void Smazat()
		{
		    SmazatDleID(Kod);
		}
		
        /// <summary>
        /// Counts rows with the current Kod. A null or zero count leads to an Insert, and one or
        /// more leads to an Update of that kod.
        /// </summary>
        public void Ulozit()
		{
			DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IRZP);
			int? id;
			using (OleDbCommand cmd = DataConnector.GetNewCommand())
			{
				cmd.CommandText = "Select count(*) From kzr_rn_spravni_obvod Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
				id = DataConnector.GetScalar(cmd);
			}
			if (id == null || (int)id < 1)
			{
				try
				{
					using (OleDbCommand cmd = cmdSpravniObvod(DataConnector, this))
					{
						cmd.CommandText = "Insert Into kzr_rn_spravni_obvod (obec_kod, spravni_momc_kod, id_trans_ruian, nazev, nespravny, nz_id_globalni, plati_od, kod) "
							+ "Values (?, ?, ?, ?, ?, ?, ?, ?)";
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
                    // When the failure names the foreign key to kzr_rn_obec, this call throws
                    // first with an ObecKod message. Otherwise the generic insert error follows.
                    ZpracujChybuUkladani(ex);
					throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_spravni_obvod", ex);
				}
			}
			else
			{
				try
				{
					using (OleDbCommand cmd = cmdSpravniObvod(DataConnector, this))
					{
						cmd.CommandText = "Update kzr_rn_spravni_obvod Set obec_kod = ?, spravni_momc_kod = ?, id_trans_ruian = ?, nazev = ?, nespravny = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
						
						DataConnector.ExecuteNonQuery(cmd);
					}
				}
				catch (Exception ex)
				{
                    ZpracujChybuUkladani(ex);
					throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_spravni_obvod", ex);
				}
			}
		}


        /// <summary>
        /// Matches the foreign key name in the provider's message text and throws a DataException
        /// naming ObecKod, without the original as inner exception. Any other error falls through
        /// to the caller's own throw.
        /// </summary>
        private void ZpracujChybuUkladani(System.Exception ex)
        {
            if (ex.Message.Contains("fk_kzr_rn_spravni_obvod_kzr_rn_obec"))
                throw new Syvafen.Core.Exceptions.DataException("Data nelze uložit - neplatný parametr ObecKod = " + ObecKod);
        }


        /// <summary>
        /// The order is fixed: obec_kod, spravni_momc_kod, id_trans_ruian, nazev, nespravny,
        /// nz_id_globalni, plati_od, then kod. This order matches the Insert column list and also
        /// the Update's SET list followed by its WHERE key. Null nullable values are sent as
        /// DBNull.Value.
        /// </summary>
        private OleDbCommand cmdSpravniObvod(DataConnector DataConnector, RnSpravniObvod SpravniObvod)
		{
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@obecKod", OleDbType.Integer).Value = SpravniObvod.ObecKod;
            cmd.Parameters.Add("@spravniMOMCKod", OleDbType.Integer).Value = SpravniObvod.SpravniMOMCKod;
            cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = SpravniObvod.IdTransRuian;
            cmd.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = SpravniObvod.Nazev;
            cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)SpravniObvod.Nespravny ?? DBNull.Value;
            cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)SpravniObvod.NzIdGlobalni ?? DBNull.Value;
            cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)SpravniObvod.PlatiOd ?? DBNull.Value;
            cmd.Parameters.Add("@kod", OleDbType.Integer).Value = SpravniObvod.Kod;
			return cmd;
		}


        /// <summary>
		/// Smaže řádek v tabulce kzr_rn_spravni_obvod podle primárního klíče.
		/// </summary>
		/// <param name="Kod">Kód (primární klíč).</param>
		public static void SmazatDleID(int Kod)
		{
			const string _Text = "Delete From kzr_rn_spravni_obvod Where kod = ?";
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
				throw new DataException("Chyba při mazání dat z tabulky kzr_rn_spravni_obvod pro kod = " + Kod.ToString(), ex);
			}
		}
		public int Kod { get; set; }//NOT NULL
		public int ObecKod { get; set; }//NOT NULL
		public int SpravniMOMCKod { get; set; }//NOT NULL
		public decimal IdTransRuian { get; set; }//NOT NULL
		public string Nazev { get; set; }
		public bool? Nespravny { get; set; }
		public decimal? NzIdGlobalni { get; set; }
		public DateTime? PlatiOd { get; set; }
		/// <summary>
		/// Built on first read from this object; the RnObec constructor receives the whole
		/// administrative district row.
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
		// Konstruktory ---------------------
		public RnSpravniObvod(RnMOMC RnMOMC)
		{
			// Reads SpravObvKod.Value directly, so the RnMOMC must carry a district code. No
			// fallback key is substituted here.
			this.Naplnit(RnMOMC.SpravObvKod.Value);
		}

		internal RnSpravniObvod(int kod)
		{
			this.Naplnit(kod);
		}
	}
}
