/*
 * Maps one row of the kzr_rn_stavebni_objekt table to an object and writes it back through the SGM
 * DataConnector. Loading goes from a constructor through initialize to naplnit(int), which reads
 * the row by kod and hands it to naplnit(DataRow) for column-by-column conversion. Related objects
 * are built lazily on first read and cached in private fields. The protection records in
 * kzr_rn_zpusob_ochrany_objektu are loaded the same way. Ulozit inserts or updates the building
 * and then replaces its protection rows in one transaction, and SmazatDleID deletes dependent rows
 * before the building.
 */
using Syvafen.Core.Data;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

namespace Syvafen.KZR.Business
{
	/// <summary>
    /// Třída nesoucí informace o stavebním objektu
    /// </summary>
    public class RnStavebniObjekt
    {
        /// <summary>
        /// Caches for the lazily built related objects; nothing resets them, so once filled they
        /// keep pointing to the object built from the key values at that time even if MOMCKod,
        /// CObceKod or IdentifikacniParcelaID change later.
        /// </summary>
        private RnCastObce _RnCastObce;
        private RnMOMC _RnMOMC;
        private RnParcela _rnParcela;
        /// <summary>
        /// Null means the protection records are not loaded yet; the bool constructor sets it to an
        /// empty list so that no database read happens for it.
        /// </summary>
        private List<RnZpusobOchranyObjektu> _rnZpusobOchranyObjektuSeznam;

        /// <summary>
        /// Identifikační číslo stavebního objektu. Primární klíč tabulky.
        /// </summary>
        public int Kod { get; set; }
        /// <summary>
        /// Unikátní číslo katastrální městské části nebo vojenského újezdu. Cizí klíč do tabulky kzr_rn_momc.
        /// </summary>
        public Int32? MOMCKod { get; set; }
        /// <summary>
        /// Unikátní číslo části obce. Cizí klíč do tabulky kzr_rn_cast_obce.
        /// </summary>
        public Int32? CObceKod { get; set; }
        /// <summary>
        /// Kód parcely, na které stojí objekt tady je potřeba použít kód parcely, která je tady uvedena je to ta parcela, na které je objekt evidován jako aktuální. V SGM je to omezeno na parcelu, která je vedena v KN.
        /// </summary>
        public decimal? IdentifikacniParcelaID { get; set; }
        /// <summary>
        /// Čísla domovní.
        /// </summary>
        public List<int> CisloDomovni { get; set; }
        /// <summary>
        /// Datum dokončení
        /// </summary>
        public DateTime? Dokonceni { get; set; }
        /// <summary>
        /// Kód indikace vytahu.
        /// </summary>
        public Int32? JeVytahKod { get; set; }
        /// <summary>
        /// Kód druhu konstrukce.
        /// </summary>
        public Int32? DruhKonstrukceKod { get; set; }
        /// <summary>
        /// Indikace provedení změn dokončeného stavebního objektu, které nejsou zachyceny v těchže datech.
        /// </summary>
        public string ZmenaDetailu { get; set; }
        /// <summary>
        /// Obestavěný prostor.
        /// </summary>
        public decimal? ObestavenyProstor { get; set; }
        /// <summary>
        /// u stavebního objektu je to počet bytů
        /// </summary>
        public decimal? PocetBytu { get; set; }
        /// <summary>
        /// u stavebního objektu je to počet podlaží nad rovinou terénu
        /// </summary>
        public decimal? PocetPodlazi { get; set; }
        /// <summary>
        /// u stavebního objektu je to podlahová plocha
        /// </summary>
        public decimal? PodlahovaPlocha { get; set; }
        /// <summary>
        /// Kód indikace napojení na kanalizační síť.
        /// </summary>
        public Int32? PripojKanalSitKod { get; set; }
        /// <summary>
        /// Kód indikace napojení na plyn.
        /// </summary>
        public Int32? PripojPlynKod { get; set; }
        /// <summary>
        /// Kód indikace napojení na vodovod.
        /// </summary>
        public Int32? PripojVodovodKod { get; set; }
        /// <summary>
        /// Kód typu objektu.
        /// </summary>
        public int TypKod { get; set; }
        /// <summary>
        /// u stavebního objektu je to zastavěná plocha a nádvoří v m2.
        /// </summary>
        public int? ZastavenaPlocha { get; set; }
        /// <summary>
        /// Kód způsobu vytápění.
        /// </summary>
        public int? ZpusobVytapeniKod { get; set; }
        /// <summary>
        /// Kód způsobu využití.
        /// </summary>
        public int? ZpusobVyuzitiKod { get; set; }
        /// <summary>
        /// Globální identifikátor změny, převzatý z RÚIAN.
        /// </summary>
        public decimal IdTransRuian { get; set; }
        public bool? Nespravny { get; set; }
        /// <summary>
        /// Identifikační číslo na Územně identifikačním registru
        /// </summary>
        public decimal? NzIdGlobalni { get; set; }
        /// <summary>
        /// Datum platnosti objektu
        /// </summary>
        public DateTime? PlatiOd { get; set; }

        public decimal? IsknBudovaId { get; set; }

        #region Vazby

        /// <summary>
        /// Built from this object on first read when MOMCKod has a value; while MOMCKod is null the
        /// getter returns null and tries again on every read, so setting MOMCKod later still
        /// produces an object.
        /// </summary>
        public RnMOMC RnMOMC
        {
            get
            {
                if (_RnMOMC == null)
                {
                    if (this.MOMCKod.HasValue)
                    {
                        _RnMOMC = new RnMOMC(this);
                    }
                }
                return _RnMOMC;
            }
        }

        /// <summary>
        /// Same lazy pattern as RnMOMC, keyed by CObceKod: null is returned and nothing is cached
        /// while CObceKod has no value.
        /// </summary>
        public RnCastObce RnCastObce
        {
            get
            {
                if (_RnCastObce == null)
                {
                    if (this.CObceKod.HasValue)
                    {
                        _RnCastObce = new RnCastObce(this);
                    }
                }
                return _RnCastObce;
            }
        }

        /// <summary>
        /// Same lazy pattern, keyed by IdentifikacniParcelaID; the parcel object is built from this
        /// building, not from the bare key.
        /// </summary>
        public RnParcela RnParcela
        {
            get
            {
                if (_rnParcela == null)
                {
                    if (this.IdentifikacniParcelaID.HasValue)
                    {
                        _rnParcela = new RnParcela(this);
                    }
                }
                return _rnParcela;
            }
        }

        /// <summary>
        /// Reads from the database by the current Kod on first access, so Kod must be set before
        /// reading; an empty result is cached as an empty list and is not queried again.
        /// </summary>
        public List<RnZpusobOchranyObjektu> RnZpusobOchranyObjektuSeznam
        {
            get
            {
                if (this._rnZpusobOchranyObjektuSeznam == null)
                {
                    this._rnZpusobOchranyObjektuSeznam = naplnitZpusobOchranyObjektu();
                }
                return this._rnZpusobOchranyObjektuSeznam;
            }
            private set
            {
                _rnZpusobOchranyObjektuSeznam = value;
            }
        }

        #endregion

        #region Privátní metody

        /// <summary>
        /// When no row matches the key nothing is filled and no error is raised, so the object
        /// keeps its defaults (Kod 0, empty CisloDomovni); any failure, including conversion errors
        /// from naplnit(DataRow), is wrapped in a DataException that names the key.
        /// </summary>
        private void naplnit(int StavebniObjektKod)
        {
            try
            {
                DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.SGM);

                using (OleDbCommand cmd = datKon.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_rn_stavebni_objekt Where kod = ?";
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = StavebniObjektKod;

                    DataTable dt = datKon.GetData(cmd);

                    if (dt.Rows.Count > 0)
                    {
                        naplnit(dt.Rows[0]);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new Core.Exceptions.DataException("Chyba při načítání dat z tabulky kzr_rn_stavebni_objekt pro kod = " + StavebniObjektKod.ToString(), ex);
            }
        }

        private void naplnit(DataRow Row)
        {
            // The primary key is read with Convert directly, while the other columns go through
            // DAKonverze and land in the nullable properties.
            Kod = Convert.ToInt32(Row["kod"]);
            CObceKod = DAKonverze.ToInt32(Row["cobce_kod"]);
            MOMCKod = DAKonverze.ToInt32(Row["momc_kod"]);
            IdentifikacniParcelaID = DAKonverze.ToDecimal(Row["identifikacni_parcela_id"]);
            // cislo_domovni holds several house numbers joined with Core.Defaults.JoinSeparator;
            // each piece that parses as an int is kept and the rest are skipped, so a stored text
            // of 12, x and 7 joined by the separator yields the list 12, 7, and an empty text
            // yields an empty list.
            CisloDomovni = new List<int>();
            foreach (var s in DAKonverze.ToString(Row["cislo_domovni"]).Split(Core.Defaults.JoinSeparator))
            {
                int tmp;
                bool result = Int32.TryParse(s, out tmp);
                if (result)
                {
                    CisloDomovni.Add(tmp);
                }
            }
            Dokonceni = DAKonverze.ToDateTime(Row["dokonceni"]);
            JeVytahKod = DAKonverze.ToInt32(Row["je_vytah_kod"]);
            DruhKonstrukceKod = DAKonverze.ToInt32(Row["druh_konstrukce_kod"]);
            ZmenaDetailu = DAKonverze.ToString(Row["zmena_detailu"]);
            ObestavenyProstor = DAKonverze.ToDecimal(Row["obestaveny_prostor"]);
            PocetBytu = DAKonverze.ToDecimal(Row["pocet_bytu"]);
            PocetPodlazi = DAKonverze.ToDecimal(Row["pocet_podlazi"]);
            PodlahovaPlocha = DAKonverze.ToDecimal(Row["podlahova_plocha"]);
            PripojKanalSitKod = DAKonverze.ToInt32(Row["pripoj_kanal_sit_kod"]);
            PripojPlynKod = DAKonverze.ToInt32(Row["pripoj_plyn_kod"]);
            PripojVodovodKod = DAKonverze.ToInt32(Row["pripoj_vodovod_kod"]);
            // Calling .Value requires typ_kod to be non-null in the row; a null there throws
            // InvalidOperationException, which naplnit(int) wraps in DataException.
            TypKod = DAKonverze.ToInt32(Row["typ_kod"]).Value;
            ZastavenaPlocha = DAKonverze.ToInt32(Row["zastavena_plocha"]);
            ZpusobVytapeniKod = DAKonverze.ToInt32(Row["zpusob_vytapeni_kod"]);
            ZpusobVyuzitiKod = DAKonverze.ToInt32(Row["zpusob_vyuziti_kod"]);
            // As with typ_kod, id_trans_ruian must not be null because the property is a plain
            // decimal.
            IdTransRuian = DAKonverze.ToDecimal(Row["id_trans_ruian"]).Value;
            Nespravny = DAKonverze.ToBoolean(Row["nespravny"]);
            NzIdGlobalni = DAKonverze.ToDecimal(Row["nz_id_globalni"]);
            PlatiOd = DAKonverze.ToDateTime(Row["plati_od"]);
            IsknBudovaId = DAKonverze.ToDecimal(Row["iskn_budova_id"]);
        }

        #endregion

        #region Konstruktory

        /// <summary>
        /// Loads the building that the address point refers to through StavObjKod.
        /// </summary>
        public RnStavebniObjekt(RnAdresniMisto RnAdresniMisto)
        {
            initialize();
            naplnit(RnAdresniMisto.StavObjKod);
        }

        /// <summary>
        /// Loads the building by its primary key; an unknown key leaves an empty object rather than
        /// failing.
        /// </summary>
        internal RnStavebniObjekt(int kod)
        {
            initialize();
            naplnit(kod);
        }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        /// <param name="neplnitVazby">Oznamuje, zda se nemají plnit vazby.</param>
        public RnStavebniObjekt(bool neplnitVazby)
        {
            initialize();

            // With neplnitVazby set, the protection list starts empty, so reading it never hits
            // the database, and a later Ulozit deletes any stored protection rows for this Kod and
            // inserts none.
            if (neplnitVazby)
            {
                RnZpusobOchranyObjektuSeznam = new List<RnZpusobOchranyObjektu>();
            }
        }

        #endregion

        /// <summary>
        /// Metoda smaže aktuální záznam v databázi.
        /// </summary>
        public void Smazat()
        {
            // Deletes by the current Kod together with the dependent rows; the in-memory object
            // itself is left unchanged.
            SmazatDleID(Kod);
        }

        /// <summary>
        /// Metoda uloží data do tabulky v databázi.
        /// </summary>
        public void Ulozit()
        {
            // Records whether a caller already opened a transaction; only when none was open does
            // this method begin, commit and roll back itself, otherwise it joins the caller's
            // transaction and leaves commit or rollback to the caller.
            DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.SGM);
            bool transactionPocatecniStav = datKon.IsTransactionStarted;

            if (!transactionPocatecniStav)
            {
                datKon.BeginTrans();
            }

            try
            {
                int pocetZaznamu;
                using (OleDbCommand cmd = datKon.GetNewCommand())
                {
                    cmd.CommandText = "Select count(*) From kzr_rn_stavebni_objekt Where kod = ?";
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                    // A null scalar is treated as -1, which falls into the insert branch just like
                    // a count of 0.
                    pocetZaznamu = datKon.GetScalar(cmd) ?? -1;
                }

                // Kod is supplied by the caller, not generated, and both statements expect it as
                // the last parameter: Insert lists kod last and Update ends with Where kod = ?.
                if (pocetZaznamu < 1)
                {
                    try
                    {
                        using (OleDbCommand cmd = cmdStavebniObjekt(datKon, this))
                        {
                            // The column order here must match the parameter order in
                            // cmdStavebniObjekt, since OleDb binds the ? placeholders by position,
                            // not by name.
                            cmd.CommandText = "Insert Into kzr_rn_stavebni_objekt (cobce_kod, momc_kod, identifikacni_parcela_id, cislo_domovni, dokonceni, je_vytah_kod, druh_konstrukce_kod, zmena_detailu, obestaveny_prostor, pocet_bytu, pocet_podlazi, podlahova_plocha, pripoj_kanal_sit_kod, pripoj_plyn_kod, pripoj_vodovod_kod, typ_kod, zastavena_plocha, zpusob_vytapeni_kod, zpusob_vyuziti_kod, id_trans_ruian, nespravny, nz_id_globalni, plati_od, iskn_budova_id, kod) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                            datKon.ExecuteNonQuery(cmd);
                        }
                    }
                    catch (Exception ex)
                    {
                        // When the message names a known foreign key, ZpracujChybuUkladani throws
                        // its own more specific DataException; only when it returns is the generic
                        // one below thrown.
                        ZpracujChybuUkladani(ex);
                        throw new Core.Exceptions.DataException("Chyba při vkládání dat do tabulky kzr_rn_stavebni_objekt", ex);
                    }
                }
                else
                {
                    try
                    {
                        using (OleDbCommand cmd = cmdStavebniObjekt(datKon, this))
                        {
                            cmd.CommandText = "Update kzr_rn_stavebni_objekt Set cobce_kod = ?, momc_kod = ?, identifikacni_parcela_id = ?, cislo_domovni = ?, dokonceni = ?, je_vytah_kod = ?, druh_konstrukce_kod = ?, zmena_detailu = ?, obestaveny_prostor = ?, pocet_bytu = ?, pocet_podlazi = ?, podlahova_plocha = ?, pripoj_kanal_sit_kod = ?, pripoj_plyn_kod = ?, pripoj_vodovod_kod = ?, typ_kod = ?, zastavena_plocha = ?, zpusob_vytapeni_kod = ?, zpusob_vyuziti_kod = ?, id_trans_ruian = ?,  nespravny = ?, nz_id_globalni = ?, plati_od = ?, iskn_budova_id = ? Where kod = ?";
                            datKon.ExecuteNonQuery(cmd);
                        }
                    }
                    catch (Exception ex)
                    {
                        ZpracujChybuUkladani(ex);
                        throw new Core.Exceptions.DataException("Chyba při aktualizaci dat v tabulce kzr_rn_stavebni_objekt", ex);
                    }
                }

                // Protection records are written inside the same transaction as the building row,
                // so a failure here also rolls back the building when this method owns the
                // transaction.
                // The stored rows are replaced by the current list, which is read before the
                // delete so that a list not yet loaded still comes from the database.
                var seznamOchrany = RnZpusobOchranyObjektuSeznam;
                smazatZpusobOchranyObjektu(datKon, this.Kod);
                // Each item is inserted with the StavObjKod it carries, not with this Kod, so
                // items added to the list need that key set to match this building.
                foreach (var item in seznamOchrany)
                {
                    ulozitZpusobOchranyObjektu(item);
                }

                if (!transactionPocatecniStav)
                {
                    datKon.CommitTrans();
                }
            }
            catch (Exception)
            {
                // On any failure, including the DataExceptions thrown above, rollback happens only
                // if this call began the transaction; the exception is then rethrown unchanged.
                if (!transactionPocatecniStav)
                {
                    datKon.RollbackTrans();
                }
                throw;
            }
        }

        /// <summary>
        /// Detects the violated constraint by its name in the provider's message text; a message
        /// naming neither constraint returns without throwing. The new exception carries the
        /// offending key value but not the inner exception.
        /// </summary>
        private void ZpracujChybuUkladani(Exception ex)
        {
            if (ex.Message.Contains("fk_kzr_rn_stavebni_objekt_kzr_rn_momc"))
            {
                throw new Core.Exceptions.DataException("Data nelze uložit - neplatný parametr MOMCKod = " + this.MOMCKod.ToString());
            }
            else if (ex.Message.Contains("fk_kzr_rn_stavebni_objekt_kzr_rn_cast_obce"))
            {
                throw new Core.Exceptions.DataException("Data nelze uložit - neplatný parametr CObceKod = " + this.CObceKod.ToString());
            }
        }

        /// <summary>
        /// Parameters are added in the exact order of the Insert columns and Update placeholders;
        /// see the note in Ulozit. Null values are sent as DBNull.Value, and the lengths
        /// given cap the text and numeric sizes sent.
        /// </summary>
        private OleDbCommand cmdStavebniObjekt(DataConnector DataConnector, RnStavebniObjekt StavebniObjekt)
        {
            // One command serves both Insert and Update; the caller sets CommandText afterwards
            // and disposes the command.
            OleDbCommand Command = DataConnector.GetNewCommand();

            Command.CommandType = CommandType.Text;
            Command.Parameters.Add("@cObceKod", OleDbType.Integer).Value = (object)StavebniObjekt.CObceKod ?? DBNull.Value;
            Command.Parameters.Add("@momcKod", OleDbType.Integer).Value = (object)StavebniObjekt.MOMCKod ?? DBNull.Value;
            Command.Parameters.Add("@identifikacniParcelaID", OleDbType.Numeric, 18).Value = (object)StavebniObjekt.IdentifikacniParcelaID ?? DBNull.Value;
            List<string> tmpCisla = new List<string>();
            foreach (var item in StavebniObjekt.CisloDomovni)
            {
                tmpCisla.Add(Convert.ToString(item));
            }
            // House numbers are joined with the same separator that naplnit splits on, so a save
            // and reload round-trips; an empty list is sent as an empty string, not DBNull.
            Command.Parameters.Add("@cisloDomovni", OleDbType.VarChar, 50).Value = string.Join(Core.Defaults.JoinSeparator.ToString(), tmpCisla);
            Command.Parameters.Add("@dokonceni", OleDbType.Date).Value = (object)StavebniObjekt.Dokonceni ?? DBNull.Value;
            Command.Parameters.Add("@jeVytahKod", OleDbType.Integer).Value = (object)StavebniObjekt.JeVytahKod ?? DBNull.Value;
            Command.Parameters.Add("@druhKonstrukceKod", OleDbType.Integer).Value = (object)StavebniObjekt.DruhKonstrukceKod ?? DBNull.Value;
            Command.Parameters.Add("@zmenaDetailu", OleDbType.VarChar, 2).Value = (object)StavebniObjekt.ZmenaDetailu ?? DBNull.Value;
            Command.Parameters.Add("@obestavenyProstor", OleDbType.Numeric, 8).Value = (object)StavebniObjekt.ObestavenyProstor ?? DBNull.Value;
            Command.Parameters.Add("@pocetBytu", OleDbType.Numeric, 4).Value = (object)StavebniObjekt.PocetBytu ?? DBNull.Value;
            Command.Parameters.Add("@pocetPodlazi", OleDbType.Numeric, 4).Value = (object)StavebniObjekt.PocetPodlazi ?? DBNull.Value;
            Command.Parameters.Add("@podlahovaPlocha", OleDbType.Numeric, 6).Value = (object)StavebniObjekt.PodlahovaPlocha ?? DBNull.Value;
            Command.Parameters.Add("@pripojKanalSitKod", OleDbType.Integer).Value = (object)StavebniObjekt.PripojKanalSitKod ?? DBNull.Value;
            Command.Parameters.Add("@pripojPlynKod", OleDbType.Integer).Value = (object)StavebniObjekt.PripojPlynKod ?? DBNull.Value;
            Command.Parameters.Add("@pripojVodovodKod", OleDbType.Integer).Value = (object)StavebniObjekt.PripojVodovodKod ?? DBNull.Value;
            // TypKod and IdTransRuian are non-nullable and are sent as they are, matching the
            // columns that naplnit reads with .Value.
            Command.Parameters.Add("@typKod", OleDbType.Integer).Value = StavebniObjekt.TypKod;
            Command.Parameters.Add("@zastavenaPlocha", OleDbType.Integer).Value = (object)StavebniObjekt.ZastavenaPlocha ?? DBNull.Value;
            Command.Parameters.Add("@zpusobVytapeniKod", OleDbType.Integer).Value = (object)StavebniObjekt.ZpusobVytapeniKod ?? DBNull.Value;
            Command.Parameters.Add("@zpusobVyuzitiKod", OleDbType.Integer).Value = (object)StavebniObjekt.ZpusobVyuzitiKod ?? DBNull.Value;
            Command.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = StavebniObjekt.IdTransRuian;
            Command.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)StavebniObjekt.Nespravny ?? DBNull.Value;
            Command.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)StavebniObjekt.NzIdGlobalni ?? DBNull.Value;
            Command.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)StavebniObjekt.PlatiOd ?? DBNull.Value;
            Command.Parameters.Add("@isknBudovaId", OleDbType.Numeric).Value = (object)StavebniObjekt.IsknBudovaId ?? DBNull.Value;
            // kod is added last so it fills the final placeholder in both the Insert column list
            // and the Update Where clause.
            Command.Parameters.Add("@kod", OleDbType.Integer).Value = StavebniObjekt.Kod;

            return Command;
        }

        /// <summary>
        /// Metoda smaže záznam z databázové tabulky dle jednoznačného identifikátu Kod.
        /// </summary>
        /// <param name="Kod">Jednoznačný identifikátor</param>
        public static void SmazatDleID(int Kod)
        {
            // Begins its own transaction without checking IsTransactionStarted. Dependent rows go
            // first: protection records on this connector, then detail TEA rows and address points
            // through their own static methods, and the building row last.
            try
            {
                DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.SGM);
                datKon.BeginTrans();

                try
                {
                    smazatZpusobOchranyObjektu(datKon, Kod);
                    RnDetailniTEA.SmazatDleStavebniObjektKod(Kod);
                    RnAdresniMisto.SmazatDleStavebniObjektKod(Kod);
                    
                    using (OleDbCommand cmd = datKon.GetNewCommand())
                    {
                        cmd.CommandText = "Delete From kzr_rn_stavebni_objekt Where kod = ?";
                        cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
                        datKon.ExecuteNonQuery(cmd);
                    }
                    datKon.CommitTrans();
                }
                catch (Exception)
                {
                    // A failure rolls back and rethrows, and the outer catch then wraps it in a
                    // DataException naming the key, as it does for a failure to obtain the
                    // connector or begin the transaction.
                    datKon.RollbackTrans();
                    throw;
                }
            }
            catch (Exception ex)
            {
                throw new Core.Exceptions.DataException("Chyba při mazání dat z tabulky kzr_rn_stavebni_objekt pro kod = " + Kod.ToString(), ex);
            }
        }

        #region Privátní metody

        /// <summary>
        /// Kod must already be set, because rows are selected by stavobj_kod and each row goes to
        /// the RnZpusobOchranyObjektu row constructor; the count check before the do-while means an
        /// empty result gives an empty list.
        /// </summary>
        private List<RnZpusobOchranyObjektu> naplnitZpusobOchranyObjektu()
        {
            var seznam = new List<RnZpusobOchranyObjektu>();
            DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.SGM);
            using (OleDbCommand cmd = datKon.GetNewCommand())
            {
                cmd.CommandText = "Select * From kzr_rn_zpusob_ochrany_objektu Where stavobj_kod = ?";
                cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                DataTable dt = datKon.GetData(cmd);
                if (dt.Rows.Count > 0)
                {
                    int i = 0;
                    do
                    {
                        var RnZpusobOchranyObjektu = new RnZpusobOchranyObjektu(dt.Rows[i]);
                        seznam.Add(RnZpusobOchranyObjektu);
                        i++;
                    } while (dt.Rows.Count > i);
                }
            }
            return seznam;
        }

        /// <summary>
        /// Runs on the connector passed in, so inside Ulozit or SmazatDleID the delete belongs to
        /// whatever transaction that connector has open; the key arrives as a decimal and is bound
        /// to an Integer parameter.
        /// </summary>
        private static void smazatZpusobOchranyObjektu(DataConnector datKon, Decimal stavObjKod)
        {
            try
            {
                using (OleDbCommand cmd = datKon.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_rn_zpusob_ochrany_objektu Where stavobj_kod = ?";
                    cmd.Parameters.Add("@stavObjKod", OleDbType.Integer).Value = stavObjKod;
                    datKon.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Failures are wrapped in DataException; inside Ulozit this makes the whole save roll back
        /// when Ulozit owns the transaction.
        /// </summary>
        private void ulozitZpusobOchranyObjektu(RnZpusobOchranyObjektu rnZpusobOchranyObjektu)
        {
            var datKon = DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.SGM);

            try
            {
                using (OleDbCommand cmd = cmdZpusobOchranyObjektu(datKon, rnZpusobOchranyObjektu))
                {
                    cmd.CommandText = "Insert Into kzr_rn_zpusob_ochrany_objektu (stavobj_kod, zpusob_ochrany_kod, typ_ochrany_kod, id_trans_ruian, rizeni_id) Values (?, ?, ?, ?, ?)";
                    datKon.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw new Core.Exceptions.DataException("Chyba při vkládání dat do tabulky kzr_rn_zpusob_ochrany_objektu", ex);
            }
        }

        /// <summary>
        /// Parameter order must match the Insert column list in ulozitZpusobOchranyObjektu; only
        /// RizeniId is nullable and is sent as DBNull when empty.
        /// </summary>
        private OleDbCommand cmdZpusobOchranyObjektu(DataConnector DataConnector, RnZpusobOchranyObjektu zpusobOchranyObjektu)
        {
            OleDbCommand Command = DataConnector.GetNewCommand();

            Command.CommandType = CommandType.Text;
            Command.Parameters.Add("@stavObjKod", OleDbType.Integer).Value = zpusobOchranyObjektu.StavObjKod;
            Command.Parameters.Add("@zpusobOchranyKod", OleDbType.Integer).Value = zpusobOchranyObjektu.ZpusobOchranyKod;
            Command.Parameters.Add("@typbOchranyKod", OleDbType.Integer).Value = zpusobOchranyObjektu.TypOchranyKod;
            Command.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = zpusobOchranyObjektu.IdTransRuian;
            Command.Parameters.Add("@rizeniId", OleDbType.Numeric, 18).Value = (object)zpusobOchranyObjektu.RizeniId ?? DBNull.Value;

            return Command;
        }

        /// <summary>
        /// Gives CisloDomovni an empty list up front, so an object built by the bool constructor,
        /// or one whose load found no row, can still be saved, with cmdStavebniObjekt joining an
        /// empty list.
        /// </summary>
        private void initialize()
        {
            this.CisloDomovni = new List<int>();
        }
        #endregion
    }
}
