/*
 * Maps one row of table kzr_rn_pou, keyed by kod, onto an object and writes it back through the
 * DataConnector for the Ruian store. A constructor fills the properties by reading the row once.
 * Ulozit then chooses between insert and update by counting rows with the same Kod, and both
 * statements take their parameters from cmdPOU. Deletion works by key, either from a loaded
 * instance or statically from a bare kod, and write failures are wrapped in DataException.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business {
	public class RnPOU {

		public int Kod {
			get; set;
		}

		public int ORPKod {
			get; set;
		}

		public int SpravniObecKod {
			get; set;
		}
		
		public decimal IdTransRuian {
			get; set;
		}

		public string Nazev {
			get; set;
		}

		public bool? Nespravny {
			get; set;
		}

		public decimal? NzIdGlobalni {
			get; set;
		}

		public DateTime? PlatiOd {
			get; set;
		}

		/// <summary>
		/// Copies the first row matching POUKod into the properties. If no row matches, every
		/// property keeps its default, so Kod stays 0 and the nullable ones stay null. Read errors
		/// are not wrapped here.
		/// </summary>
		private void Naplnit(int POUKod) {
			DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			using (OleDbCommand cmd = datKon.GetNewCommand()) {
				cmd.CommandText = "Select * From kzr_rn_pou Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = POUKod;
				DataTable tab = datKon.GetData(cmd);
				if (tab.Rows.Count > 0) {
					Kod = Convert.ToInt32(tab.Rows[0]["kod"]);
					SpravniObecKod = Convert.ToInt32(tab.Rows[0]["spravni_obec_kod"]);
					ORPKod = Convert.ToInt32(tab.Rows[0]["orp_kod"]);
					IdTransRuian = Convert.ToDecimal(tab.Rows[0]["id_trans_ruian"]);
					Nazev = Convert.ToString(tab.Rows[0]["nazev"]);
					Nespravny = DAKonverze.ToBoolean(tab.Rows[0]["nespravny"]);
					NzIdGlobalni = DAKonverze.ToDecimal(tab.Rows[0]["nz_id_globalni"]);
					PlatiOd = DAKonverze.ToDateTime(tab.Rows[0]["plati_od"]);
				}
			}
		}
		
		public void Smazat() {
			SmazatDleID(Kod);
		}

		public void Ulozit() {
			var datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			int? pocet;
			using (OleDbCommand cmd = datKon.GetNewCommand()) {
				cmd.CommandText = "Select count(*) From kzr_rn_pou Where kod = ?";
				cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;
				pocet = datKon.GetScalar(cmd);
			}
			// A null count from GetScalar is treated like zero, so the record is inserted; any
			// count of one or more leads to an update.
			if ((pocet ?? -1) < 1) {
				try {
					using (OleDbCommand cmdI = cmdPOU(datKon, this)) {
						cmdI.CommandText = "Insert Into kzr_rn_pou (orp_kod, spravni_obec_kod, id_trans_ruian, nazev, nespravny, nz_id_globalni, plati_od, kod) Values (?, ?, ?, ?, ?, ?, ?, ?)";
						datKon.ExecuteNonQuery(cmdI);
					}
				} catch (Exception ex) {
					throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_pou", ex);
				}
			} else {
				try {
					using (OleDbCommand cmdU = cmdPOU(datKon, this)) {
						cmdU.CommandText = "Update kzr_rn_pou Set orp_kod = ?, spravni_obec_kod = ?, id_trans_ruian = ?, nazev = ?, nespravny = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
						datKon.ExecuteNonQuery(cmdU);
					}
				} catch (Exception ex) {
					throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_pou", ex);
				}
			}
		}

		/// <summary>
		/// OLE DB binds ? placeholders by position, not by name, so the parameters are added in the
		/// exact column order of both the Insert and the Update text, with kod last. In the Update
		/// that makes the eighth value fill Where kod = ?. Null optional values are sent as DBNull.
		/// </summary>
		private OleDbCommand cmdPOU(DataConnector DataConnector, RnPOU POU) {
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@orpKod", OleDbType.Integer).Value = POU.ORPKod;
			cmd.Parameters.Add("@spravniObecKod", OleDbType.Integer).Value = POU.SpravniObecKod;
			cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = POU.IdTransRuian;
			cmd.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = POU.Nazev;
			cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)POU.Nespravny ?? DBNull.Value;
			cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)POU.NzIdGlobalni ?? DBNull.Value;
			cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)POU.PlatiOd ?? DBNull.Value;
			cmd.Parameters.Add("@kod", OleDbType.Integer).Value = POU.Kod;
			return cmd;
		}

		/// <summary>
		/// Deletes by key without first checking that a row exists, so an unknown kod affects
		/// nothing. Any failure is rethrown as DataException carrying the kod.
		/// </summary>
		public static void SmazatDleID(int Kod) {
			try {
				DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
				using (OleDbCommand cmd = datKon.GetNewCommand()) {
					cmd.CommandText = "Delete From kzr_rn_pou Where kod = ?";
					cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
					datKon.ExecuteNonQuery(cmd); 
				}
			} catch (Exception ex) {
				throw new DataException("Chyba při mazání dat z tabulky kzr_rn_pou pro kod = " + Kod.ToString(), ex);
			}
		}

		/// <summary>
		/// Loads the record whose kod equals the PouKod of the given RnObec.
		/// </summary>
		public RnPOU(RnObec RnObec) {
			Naplnit(RnObec.PouKod);
		}

		internal RnPOU(int kod) {
			Naplnit(kod);
		}
	}
}
