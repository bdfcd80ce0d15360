/*
 * Loads, saves and deletes a parcel row in kzr_rn_parcela together with its two child tables,
 * kzr_rn_bonit_dily_parcel and kzr_rn_zpusob_ochrany_pozemku, which are linked by parcela_id.
 * Loading reads the parcel by id and then fills both child lists; later access to the lists or to
 * RnKatastralniUzemi is lazy and cached in private fields. Ulozit inserts or updates the parcel
 * and replaces the child rows with the in-memory lists, inside a transaction it opens only when
 * none is active. Deletion removes child rows before parcel rows, either for one id or for all
 * parcels of an obec_kod in one batch.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Collections.Generic;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.KZR.Business {

	public sealed class RnParcela {

		/// <summary>
		/// Caches for the lazy properties below; null means not yet loaded.
		/// </summary>
		private RnKatastralniUzemi _rnKatastralniUzemi;
		private List<RnBonitDilyParcel> _rnBonitDilyParcelSeznam;
		private List<RnZpusobOchranyPozemku> _rnZpusobOchranyPozemkuSeznam;

		public decimal Id {
			get;set;
		}

		public bool? Nespravny {
			get;set;
		}

		public int KatuzKod {
			get;set;
		}

		public int? DruhPozemkuKod {
			get;set;
		}

		public int DruhCislovaniKod {
			get;set;
		}

		public int KmenoveCislo {
			get;set;
		}

		public int? PoddeleniCisla {
			get;set;
		}

		public decimal? VymeraParcely {
			get;set;
		}

		public int? ZpusobVyuPozKod {
			get;set;
		}

		public decimal IdTransRuian {
			get;set;
		}

		public decimal? RizeniId {
			get; set;
		}

		public DateTime? PlatiOd {
			get;set;
		}

		/// <summary>
		/// Built from this parcel on first access and reused afterwards; it is not rebuilt if
		/// KatuzKod changes later.
		/// </summary>
		public RnKatastralniUzemi RnKatastralniUzemi {
			get {
				if (_rnKatastralniUzemi == null) {
					_rnKatastralniUzemi = new RnKatastralniUzemi(this);
				}
				return _rnKatastralniUzemi;
			}
		}

		/// <summary>
		/// For both list properties, the getter queries rows for the current Id only while the
		/// field is null. The setter replaces the list, and that list is what Ulozit writes.
		/// </summary>
		public List<RnBonitDilyParcel> RnBonitDilyParcelSeznam {
			get {
				if (_rnBonitDilyParcelSeznam == null) {
					_rnBonitDilyParcelSeznam = naplnitBonitniDilyParcel();
				}
				return _rnBonitDilyParcelSeznam;
			}
			set {
				_rnBonitDilyParcelSeznam = value;
			}
		}

		public List<RnZpusobOchranyPozemku> RnZpusobOchranyPozemkuSeznam {
			get {
				if (_rnZpusobOchranyPozemkuSeznam == null) {
					_rnZpusobOchranyPozemkuSeznam = naplnitZpusobOchranyPozemku();
				}
				return _rnZpusobOchranyPozemkuSeznam;
			}
			set {
				_rnZpusobOchranyPozemkuSeznam = value;
			}
		}

		/// <summary>
		/// A missing IdentifikacniParcelaID becomes -1, which is then used as the lookup id.
		/// </summary>
		private void naplnit(RnStavebniObjekt rnStavebniObjekt) {
			naplnit(rnStavebniObjekt.IdentifikacniParcelaID.GetValueOrDefault(-1));
		}

		/// <summary>
		/// Fills the properties from the first row with this id, then reloads both child lists. The
		/// child queries use the Id property, not idParcela, so when no parcel row matches they run
		/// with Id still 0. Any failure, including one in the child loads, is rethrown as
		/// DataException carrying the requested id.
		/// </summary>
		private void naplnit(decimal idParcela) {
			try {
				DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
				using (OleDbCommand cmd = datKon.GetNewCommand()) {
					cmd.CommandText = "Select * From kzr_rn_parcela Where id = ?";
					cmd.Parameters.Add("@kod", OleDbType.Numeric).Value = idParcela;
					DataTable tab = datKon.GetData(cmd);
					if (tab.Rows.Count > 0) {
						Id = Convert.ToDecimal(tab.Rows[0]["id"]);
						Nespravny = DAKonverze.ToBoolean(tab.Rows[0]["nespravny"]);
						KatuzKod = Convert.ToInt32(tab.Rows[0]["katuz_kod"]);
						DruhPozemkuKod = DAKonverze.ToInt32(tab.Rows[0]["druh_pozemku_kod"]);
						DruhCislovaniKod = Convert.ToInt32(tab.Rows[0]["druh_cislovani_kod"]);
						KmenoveCislo = Convert.ToInt32(tab.Rows[0]["kmenove_cislo"]);
						PoddeleniCisla = DAKonverze.ToInt32(tab.Rows[0]["poddeleni_cisla"]);
						VymeraParcely = DAKonverze.ToDecimal(tab.Rows[0]["vymera_parcely"]);
						ZpusobVyuPozKod = DAKonverze.ToInt32(tab.Rows[0]["zpusob_vyu_poz_kod"]);
						IdTransRuian = Convert.ToDecimal(tab.Rows[0]["id_trans_ruian"]);
						RizeniId = DAKonverze.ToDecimal(tab.Rows[0]["rizeni_id"]);
						PlatiOd = DAKonverze.ToDateTime(tab.Rows[0]["plati_od"]);
					}
				}
				RnBonitDilyParcelSeznam = naplnitBonitniDilyParcel();
				RnZpusobOchranyPozemkuSeznam = naplnitZpusobOchranyPozemku();
			} catch (Exception ex) {
				throw new DataException("Chyba při načítání dat z tabulky kzr_rn_parcela pro id = " + idParcela.ToString(), ex);
			}
		}

		private List<RnBonitDilyParcel> naplnitBonitniDilyParcel() {
			List<RnBonitDilyParcel> BonitniDilyParcel = new List<RnBonitDilyParcel>();
			DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			using (OleDbCommand cmd = datKon.GetNewCommand()) {
				cmd.CommandText = "Select * From kzr_rn_bonit_dily_parcel Where parcela_id = ?";
				cmd.Parameters.Add("@parcelaid", OleDbType.Numeric).Value = Id;
				DataTable tab = datKon.GetData(cmd);
				// The do-while runs only after the row count check and creates one object per row,
				// in table order. With no rows, an empty list is returned.
				if (tab.Rows.Count > 0) {
					int i = 0;
					do {
						RnBonitDilyParcel rnBonitDilyParcel = new RnBonitDilyParcel(tab.Rows[i]);
						BonitniDilyParcel.Add(rnBonitDilyParcel);
						i++;
					} while (tab.Rows.Count > i);
				}
			}
			return BonitniDilyParcel;
		}

		private List<RnZpusobOchranyPozemku> naplnitZpusobOchranyPozemku() {
			List<RnZpusobOchranyPozemku> ZpusobOchranyPozemku = new List<RnZpusobOchranyPozemku>();
			DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			using (OleDbCommand cmd = datKon.GetNewCommand()) {
				cmd.CommandText = "Select * From kzr_rn_zpusob_ochrany_pozemku Where parcela_id = ?";
				cmd.Parameters.Add("@parcelaid", OleDbType.Numeric, 18).Value = Id;
				DataTable tab = datKon.GetData(cmd);
				if (tab.Rows.Count > 0) {
					int i = 0;
					do {
						RnZpusobOchranyPozemku rnZpusobOchranyPozemku = new RnZpusobOchranyPozemku(tab.Rows[i]);
						ZpusobOchranyPozemku.Add(rnZpusobOchranyPozemku);
						i++;
					} while (tab.Rows.Count > i);
				}
			}
			return ZpusobOchranyPozemku;
		}

		/// <summary>
		/// Static and given the caller's connector, so the delete runs on that connector and inside
		/// any transaction it holds; Ulozit and SmazatDleID both call it before touching the parcel
		/// row.
		/// </summary>
		private static void smazatBonitniDilyParcel(DataConnector datKon, decimal ParcelaId) {
			try {
				using (OleDbCommand cmd = datKon.GetNewCommand()) {
					cmd.CommandText = "Delete From kzr_rn_bonit_dily_parcel Where parcela_id = ?";
					cmd.Parameters.Add("@parcelaId", OleDbType.Numeric, 18).Value = ParcelaId;
					datKon.ExecuteNonQuery(cmd);
				}
			} catch (Exception ex) {
				throw ex;
			}
		}

		private static void smazatZpusobOchranyPozemku(DataConnector datKon, decimal ParcelaId) {
			try {
				using (OleDbCommand cmd = datKon.GetNewCommand()) {
					cmd.CommandText = "Delete From kzr_rn_zpusob_ochrany_pozemku Where parcela_id = ?";
					cmd.Parameters.Add("@parcelaId", OleDbType.Numeric, 18).Value = ParcelaId;
					datKon.ExecuteNonQuery(cmd);
				}
			} catch (Exception ex) {
				throw ex;
			}
		}

		/// <summary>
		/// Inserts one child row. The parcela_id comes from the child's own ParcelaId, not from
		/// this parcel's Id, so each child has to carry the right parcel id before saving.
		/// </summary>
		private void ulozitBonitniDilyParcel(RnBonitDilyParcel RnBonitDilyParcel) {
			var datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			try {
				using(var cmd = cmdBonitDilyParcel(datKon, RnBonitDilyParcel)) {
					cmd.CommandText = "Insert Into kzr_rn_bonit_dily_parcel (parcela_id, bpej_kod, vymera, id_trans_ruian, rizeni_id) Values (?, ?, ?, ?, ?)";
					datKon.ExecuteNonQuery(cmd);
				}
			} catch (Exception ex) {
				throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_bonit_dily_parcel", ex);
			} 
		}

		private void ulozitZpusobOchranyPozemku(RnZpusobOchranyPozemku RnZpusobOchranyPozemku) {
			var datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			try {
				using(var cmd = cmdZpusobOchranyPozemku(datKon, RnZpusobOchranyPozemku)) { 
					cmd.CommandText = "Insert Into kzr_rn_zpusob_ochrany_pozemku (parcela_id, zpusob_ochrany_kod, typ_ochrany_kod, id_trans_ruian, rizeni_id) Values (?, ?, ?, ?, ?)";
					datKon.ExecuteNonQuery(cmd);
				}
			} catch (Exception ex) {
				throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_zpusob_ochrany_pozemku", ex);
			}
		}

		/// <summary>
		/// Parameters are added in the column order of the Insert in ulozitBonitniDilyParcel,
		/// because ? placeholders bind by position. Vymera and RizeniId go in as DBNull when null.
		/// </summary>
		private OleDbCommand cmdBonitDilyParcel(DataConnector DataConnector, RnBonitDilyParcel BonitDilyParcel) {
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@parcelaId", OleDbType.Numeric, 18).Value = BonitDilyParcel.ParcelaId;
			cmd.Parameters.Add("@bpejKod", OleDbType.Numeric, 5).Value = BonitDilyParcel.BpejKod;
			cmd.Parameters.Add("@vymera", OleDbType.Numeric, 9).Value = (object)BonitDilyParcel.Vymera ?? DBNull.Value;
			cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = BonitDilyParcel.IdTransRuian;
			cmd.Parameters.Add("@rizeniId", OleDbType.Numeric, 18).Value = (object)BonitDilyParcel.RizeniId ?? DBNull.Value;
			return cmd;
		}

		private OleDbCommand cmdZpusobOchranyPozemku(DataConnector DataConnector, RnZpusobOchranyPozemku ZpusobOchranyPozemku) {
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@parcelaId", OleDbType.Numeric, 18).Value = ZpusobOchranyPozemku.ParcelaId;
			cmd.Parameters.Add("@zpusobOchranyKod", OleDbType.Integer).Value = ZpusobOchranyPozemku.ZpusobOchranyKod;
			cmd.Parameters.Add("@typOchranyKod", OleDbType.Integer).Value = ZpusobOchranyPozemku.TypOchranyKod;
			cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = ZpusobOchranyPozemku.IdTransRuian;
			cmd.Parameters.Add("@rizeniId", OleDbType.Numeric, 18).Value = (object)ZpusobOchranyPozemku.RizeniId ?? DBNull.Value;
			return cmd;
		}

		public void Smazat() {
			SmazatDleID(Id);
		}

		public void Ulozit() {
			DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			// topStarted records whether a caller already opened a transaction. In that case this
			// method neither commits nor rolls back and leaves both to the caller; it begins,
			// commits and rolls back only a transaction of its own.
			bool topStarted = datKon.IsTransactionStarted;
			// zalozit marks the insert path, so that the child delete below is skipped for a
			// parcel that was not stored before.
			bool zalozit = false;
			if (!topStarted) {
				datKon.BeginTrans();
			}
			try {
				int? pocet;
				using (var cmd = datKon.GetNewCommand()) {
					cmd.CommandText = "Select count(*) From kzr_rn_parcela Where id = ?";
					cmd.Parameters.Add("@id", OleDbType.Numeric, 18).Value = Id;
					pocet = datKon.GetScalar(cmd);
				}
				// A null count counts as zero: GetScalar returning null gives -1, which is below
				// 1, so the parcel is inserted.
				if ((pocet ?? -1) < 1) {
					try {
						zalozit = true;
						using(var cmdInsert = cmdParcela(datKon, this)) {
							cmdInsert.CommandText = "Insert Into kzr_rn_parcela (nespravny, katuz_kod, druh_pozemku_kod, druh_cislovani_kod, kmenove_cislo,  poddeleni_cisla, vymera_parcely, zpusob_vyu_poz_kod, id_trans_ruian, rizeni_id, plati_od, id) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
							datKon.ExecuteNonQuery(cmdInsert);
						}
					} catch (Exception ex) {
						// zpracujChybuUkladani throws its own DataException when the failure names
						// the foreign key to kzr_rn_katastralni_uzemi, so the generic exception on
						// the next line is thrown only for other failures.
						zpracujChybuUkladani(ex);
						throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_parcela", ex);
					}
				} else {
					try {
						using (var cmdUpdate = cmdParcela(datKon, this)) {
							cmdUpdate.CommandText = "Update kzr_rn_parcela Set nespravny = ?, katuz_kod = ?, druh_pozemku_kod = ?, druh_cislovani_kod = ?, kmenove_cislo = ?, poddeleni_cisla = ?, vymera_parcely = ?, zpusob_vyu_poz_kod = ?, id_trans_ruian = ?, rizeni_id= ?, plati_od = ? Where id = ?";
							datKon.ExecuteNonQuery(cmdUpdate);
						}
					} catch (Exception ex) {
						zpracujChybuUkladani(ex);
						throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_parcela", ex);
					}
				}
				// On update, the existing child rows are deleted and all rows from the lists are
				// then inserted again, so the lists fully replace the stored children. A list that
				// is still null when read below is loaded lazily after this delete and so comes
				// back empty.
				if (!zalozit) {
					smazatBonitniDilyParcel(datKon, Id);
					smazatZpusobOchranyPozemku(datKon, Id);
				}
				foreach(RnBonitDilyParcel bdp in RnBonitDilyParcelSeznam) {
					ulozitBonitniDilyParcel(bdp);
				}
				foreach(RnZpusobOchranyPozemku zop in RnZpusobOchranyPozemkuSeznam) {
					ulozitZpusobOchranyPozemku(zop);
				}
				if (!topStarted) {
					datKon.CommitTrans();
				}
			} catch (Exception ex) {
				if (!topStarted) {
					datKon.RollbackTrans();
				}
				throw ex;
			}
		}

		/// <summary>
		/// Matches the constraint name as text inside the database error message. If the name or
		/// the message wording changes, this specific exception is no longer raised.
		/// </summary>
		private void zpracujChybuUkladani(Exception ex) {
			if (ex.Message.Contains("fk_kzr_rn_parcela_kzr_rn_katastralni_uzemi")) {
				throw new DataException("Data nelze uložit - neplatný parametr KatuzKod = " + KatuzKod.ToString());
			}
		}

		/// <summary>
		/// Parameters follow the column order shared by the Insert and Update texts in Ulozit, with
		/// id last so that it also fills Where id = ?. Any reordering here has to be matched in
		/// both statements. Nullable properties are sent as DBNull.
		/// </summary>
		private OleDbCommand cmdParcela(DataConnector DataConnector, RnParcela Parcela) {
			OleDbCommand cmd = DataConnector.GetNewCommand();
			cmd.CommandType = CommandType.Text;
			cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)Parcela.Nespravny ?? DBNull.Value;
			cmd.Parameters.Add("@katuzKod", OleDbType.Integer).Value = Parcela.KatuzKod;
			cmd.Parameters.Add("@druhPozemkuKod", OleDbType.Integer).Value = (object)Parcela.DruhPozemkuKod ?? DBNull.Value;
			cmd.Parameters.Add("@druhCislovaniKod", OleDbType.Integer).Value = Parcela.DruhCislovaniKod;
			cmd.Parameters.Add("@kmenoveCislo", OleDbType.Integer).Value = Parcela.KmenoveCislo;
			cmd.Parameters.Add("@poddeleniCisla", OleDbType.Integer).Value = (object)Parcela.PoddeleniCisla ?? DBNull.Value;
			cmd.Parameters.Add("@vymeraParcely", OleDbType.Numeric, 18).Value = (object)Parcela.VymeraParcely ?? DBNull.Value;
			cmd.Parameters.Add("@zpusobVyuPozKod", OleDbType.Integer).Value = (object)Parcela.ZpusobVyuPozKod ?? DBNull.Value;
			cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = Parcela.IdTransRuian;
			cmd.Parameters.Add("@rizeniId", OleDbType.Numeric, 18).Value = (object)Parcela.RizeniId ?? DBNull.Value;
			cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)Parcela.PlatiOd ?? DBNull.Value;
			cmd.Parameters.Add("@id", OleDbType.Numeric, 18).Value = Parcela.Id;
			return cmd;
		}

		/// <summary>
		/// Deletes every parcel of the given obec_kod, with its child rows, in one batch. The
		/// matching parcel ids are collected into the temporary table #tmpKzrRuian, each child
		/// table is deleted through a join on it, then the parcels are deleted, and the table is
		/// dropped. The only ? is the obec_kod in the select, bound to kodObec. The command timeout
		/// is raised to 300 seconds for this batch.
		/// </summary>
		internal static void SmazatSeznamDleObce(int kodObec) {
			var datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
			bool topStarted = datKon.IsTransactionStarted;
			if (!topStarted) {
				datKon.BeginTrans();
			}
			try {
				using (OleDbCommand cmd = datKon.GetNewCommand()) {
					cmd.CommandTimeout = 300;
					cmd.CommandText = string.Format("if exists (select * from INFORMATION_SCHEMA.TABLES where TABLE_NAME = '{0}') Drop Table {0};" +
														"select id into {0} from kzr_rn_parcela where katuz_kod in (select kod from kzr_rn_katastralni_uzemi where obec_kod = ?);" +
														"delete p from kzr_rn_bonit_dily_parcel p join {0} t on p.parcela_id= t.id;" +
														"delete p from kzr_rn_zpusob_ochrany_pozemku p join {0} t on p.parcela_id= t.id;" +
														"delete p from kzr_rn_parcela p join {0} t on p.id= t.id;" +
													"drop table {0}", "#tmpKzrRuian");
					cmd.Parameters.Add("@obecKod", OleDbType.Integer).Value = kodObec;
					datKon.ExecuteNonQuery(cmd);
				}
				if (!topStarted) {
					datKon.CommitTrans();
				}
			} catch (Exception) {
				if (datKon.IsTransactionStarted) {
					datKon.RollbackTrans();
				}
				// throw; keeps the original exception and its stack trace after the rollback.
				throw;
			}
		}

		/// <summary>
		/// Always begins its own transaction, without checking for one already open, and deletes
		/// the child rows before the parcel row. The inner catch rolls back and rethrows. The outer
		/// catch wraps every failure, including a failing BeginTrans, in DataException with the id.
		/// </summary>
		public static void SmazatDleID(decimal Id) {
			try {
				DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.Ruian);
				datKon.BeginTrans();
				try { 					
					smazatBonitniDilyParcel(datKon, Id);
					smazatZpusobOchranyPozemku(datKon, Id);
					using (OleDbCommand cmd = datKon.GetNewCommand()) {
						cmd.CommandText = "Delete From kzr_rn_parcela Where id = ?";
						cmd.Parameters.Add("@id", OleDbType.Numeric, 18).Value = Id;
						datKon.ExecuteNonQuery(cmd);
					}
					datKon.CommitTrans();
				} catch (Exception) {
					datKon.RollbackTrans();
					throw;
				}
			} catch (Exception ex) {
				throw new DataException("Chyba při mazání dat z tabulky kzr_rn_parcela pro id = " + Id.ToString(), ex);
			}
		}

		/// <summary>
		/// Loads the parcel named by the building object's IdentifikacniParcelaID, together with
		/// its child lists.
		/// </summary>
		public RnParcela(RnStavebniObjekt RnStavebniObjekt) {
			naplnit(RnStavebniObjekt);
		}

		/// <summary>
		/// Starts with empty child lists, so saving a new parcel inserts no children and never
		/// queries the database for them.
		/// </summary>
		public RnParcela() {
			_rnBonitDilyParcelSeznam = new List<RnBonitDilyParcel>();
			_rnZpusobOchranyPozemkuSeznam = new List<RnZpusobOchranyPozemku>();
		}
	}
}
