using Syvafen.Core.Data;
using System;
using System.Data;
using System.Data.OleDb;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Třída obsahující informace o ulici
    /// </summary>
    public class RnUlice
    {
        private RnObec _RnObec;

        /// <summary>
        /// Primární klíč do tabulky kzr_rn_ulice
        /// </summary>
        public Int32 Kod { get; set; }
        /// <summary>
        /// Kód obce
        /// </summary>
        public Int32 ObecKod { get; set; }
        /// <summary>
        /// Vyhodnocuje se na začátku zpracovávání adres v dané lokalitě. Pokud se neuplatní změna, nedělají se nad danou lokalitou další zpracování.
        /// </summary>
        public decimal IdTransRuian { get; set; }
        /// <summary>
        /// Nazev ulice
        /// </summary>
        public String Nazev { get; set; }
        /// <summary>
        /// Indikátor správnosti
        /// </summary>
        public Boolean? Nespravny { get; set; }
        /// <summary>
        /// Globální identifikátor v Územně identifikačním registru (ÚIR ADR)
        /// </summary>
        public Decimal? NzIdGlobalni { get; set; }
        /// <summary>
        /// Datum od, kdy je ulice platná
        /// </summary>
        public DateTime? PlatiOd { get; set; }

        #region Vazby

        /// <summary>
        /// Obec, jejíž je ulice součástí.
        /// </summary>
        public RnObec RnObec
        {
            // Created on first access and cached. Unlike the building's links, there is no check
            // on ObecKod, because it is not nullable.
            get
            {
                if (_RnObec == null)
                {
                    _RnObec = new RnObec(this);
                }
                return _RnObec;
            }
        }

        #endregion

        #region Notmined vazby

        /// <summary>
        /// Název obce.
        /// </summary>
        public String NazevObce { get; set; }
        /// <summary>
        /// Okres, ve kterém je obec umístěna.
        /// </summary>
        public Int32? OkresKod { get; set; }
        /// <summary>
        /// Okres, ve kterém je obec umístěna.
        /// </summary>
        public String NazevOkresu { get; set; }

        #endregion

        /// <summary>
        /// Loads the street with the given code without the joined municipality and district
        /// columns. If no row matches, the properties keep their defaults.
        /// </summary>
        private void Naplnit(Int32 kod)
        {
            try
            {
                DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.SGM);

                using (OleDbCommand cmd = datKon.GetNewCommand())
                {
                    cmd.CommandText = "Select * From kzr_rn_ulice Where kod = ?";
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = kod;
                    DataTable dt = datKon.GetData(cmd);

                    if (dt.Rows.Count > 0)
                    {
                        Naplnit(dt.Rows[0], false);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new Core.Exceptions.DataException("Chyba při načítání dat z tabulky kzr_rn_ulice pro kod = " + kod.ToString(), ex);
            }
        }

        /// <summary>
        /// With naplnitAsociace set, the row must also contain nazev_obce, nazev_okresu and
        /// kod_okresu, as a joined list query supplies them. Convert.ToInt32 throws if kod_okresu
        /// is DBNull.
        /// </summary>
        private void Naplnit(DataRow Row, bool naplnitAsociace)
        {
            Kod = Convert.ToInt32(Row["kod"]);
            ObecKod = Convert.ToInt32(Row["obec_kod"]);
            // Kod, ObecKod, IdTransRuian and Nazev use Convert directly, so a DBNull in the first
            // three throws. A DBNull in nazev becomes an empty string.
            IdTransRuian = Convert.ToDecimal(Row["id_trans_ruian"]);
            Nazev = Convert.ToString(Row["nazev"]);
            Nespravny = DAKonverze.ToBoolean(Row["nespravny"]);
            NzIdGlobalni = DAKonverze.ToDecimal(Row["nz_id_globalni"]);
            PlatiOd = DAKonverze.ToDateTime(Row["plati_od"]);

            if (naplnitAsociace)
            {
                NazevObce = Convert.ToString(Row["nazev_obce"]);
                NazevOkresu = Convert.ToString(Row["nazev_okresu"]);
                OkresKod = Convert.ToInt32(Row["kod_okresu"]);
            }
        }

        /// <summary>
        /// Metoda smaže aktuální záznam v databázi.
        /// </summary>
        public void Smazat()
        {
            SmazatDleID(Kod);
        }

        /// <summary>
        /// Metoda uloží data do tabulky v databázi.
        /// </summary>
        public void Ulozit()
        {          
            // Unlike the building's Ulozit, this method neither opens nor joins a transaction
            // explicitly.
            DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.SGM);
            int pocetZaznamu;
            using (OleDbCommand cmd = datKon.GetNewCommand())
            {
                cmd.CommandText = "Select count(*) From kzr_rn_ulice Where kod = ?";
                cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;

                // A NULL count falls back to -1 and leads to an insert.
                pocetZaznamu = datKon.GetScalar(cmd) ?? -1;
            }

            if (pocetZaznamu < 1)
            {
                try
                {
                    // kod is the last parameter, matching both the Insert column list and the
                    // Update Where clause, because OLE DB binds "?" by position.
                    using (OleDbCommand cmd = cmdUlice(datKon, this))
                    {
                        cmd.CommandText = "Insert Into kzr_rn_ulice (obec_kod, id_trans_ruian, nazev, nespravny, nz_id_globalni, plati_od, kod) Values (?, ?, ?, ?, ?, ?, ?)";
                        datKon.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    // This call throws a message naming ObecKod when the municipality foreign key
                    // fails. Otherwise the generic DataException below is thrown.
                    ZpracujChybuUkladani(ex);
                    throw new Core.Exceptions.DataException("Chyba při vkládání dat do tabulky kzr_rn_ulice", ex);
                }
            }
            else
            {               
                try
                {
                    using (OleDbCommand cmd = cmdUlice(datKon, this))
                    {
                        cmd.CommandText = "Update kzr_rn_ulice Set obec_kod = ?, id_trans_ruian = ?, nazev = ?, nespravny = ?, nz_id_globalni = ?, plati_od = ? Where kod = ?";
                        datKon.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    ZpracujChybuUkladani(ex);
                    throw new Core.Exceptions.DataException("Chyba při aktualizaci dat v tabulce kzr_rn_ulice", ex);
                }
            }
        }

        private void ZpracujChybuUkladani(Exception ex)
        {
            if (ex.Message.Contains("fk_kzr_rn_ulice_kzr_rn_obec"))
            {
                throw new Core.Exceptions.DataException("Data nelze uložit - neplatný parametr ObecKod = " + this.ObecKod.ToString());
            }
        }

        private OleDbCommand cmdUlice(DataConnector DataConnector, RnUlice Ulice)
        {
            OleDbCommand Command = DataConnector.GetNewCommand();
            Command.CommandType = CommandType.Text;
            Command.Parameters.Add("@obecKod", OleDbType.Integer).Value = Ulice.ObecKod;
            Command.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = Ulice.IdTransRuian;
            // The street name is sent with a length of 48 characters.
            Command.Parameters.Add("@nazev", OleDbType.VarChar, 48).Value = Ulice.Nazev;
            Command.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)Ulice.Nespravny ?? DBNull.Value;
            Command.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)Ulice.NzIdGlobalni ?? DBNull.Value;
            Command.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)Ulice.PlatiOd ?? DBNull.Value;
            Command.Parameters.Add("@kod", OleDbType.Integer).Value = Ulice.Kod;

            return Command;
        }

        /// <summary>
        /// Metoda smaže záznam z databázové tabulky dle jednoznačného identifikátu Kod.
        /// </summary>
        /// <param name="Kod">Jednoznačný identifikátor</param>
        public static void SmazatDleID(Int32 Kod)
        {
            try
            {
                DataConnector datKon = DataConnector.GetInstance(SQLConfig.enUloziste.SGM);

                using (OleDbCommand cmd = datKon.GetNewCommand())
                {
                    cmd.CommandText = "Delete From kzr_rn_ulice Where kod = ?";
                    cmd.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
                    datKon.ExecuteNonQuery(cmd);
                }
            }
            catch (Exception ex)
            {
                throw new Core.Exceptions.DataException("Chyba při mazání dat z tabulky kzr_rn_ulice pro kod = " + Kod.ToString(), ex);
            }
        }

        #region Konstruktory

        /// <summary>
        /// Konstruktor. Typicky se používá v případě, že se jedná o aktuální nebo nový záznam.
        /// </summary>
        public RnUlice(RnAdresniMisto RnAdresniMisto)
        {
            // UliceKod.Value throws when the address place has no street, so this constructor
            // needs a place that has one.
            Naplnit(RnAdresniMisto.UliceKod.Value);
        }

        /// <summary>
        /// Konstruktor použitý pro načítání seznamů entit. Použití s opatrností - spousta dat nemusí být načtena.
        /// </summary>
        public RnUlice(DataRow row, bool naplnitAsociace)
        {
            // The list constructor. The association columns are read only when naplnitAsociace is
            // set; NazevObce, NazevOkresu and OkresKod stay empty otherwise.
            Naplnit(row, naplnitAsociace);

        }

        /// <summary>
        /// Interní konstruktor.
        /// </summary>
        internal RnUlice(Int32 kod)
        {
            Naplnit(kod);
        }
        #endregion
    }
}
