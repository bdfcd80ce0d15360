/*
 * Maps one row of kzr_rn_adresni_misto to an object and writes it back, using DataConnector and
 * OleDb commands. The constructors either load a row by its code or fill from a DataRow handed in.
 * The code can be taken from a person, agenda person, establishment or entrepreneur record.
 * Related street, building, post office and electoral district objects are created lazily on first
 * access. The name, building id and house-number type getters fall back to those objects only
 * while their cached fields still hold the empty-string or Defaults.DefaultInt placeholder. Ulozit
 * counts rows with the same kod to choose insert or update, and both statements share one
 * positional parameter list.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Data;
using System.Runtime.Serialization;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;
namespace Syvafen.KZR.Business
{
    //*******************************************************************************
    //Třída: Adresní místo (tabulka kzr_rn_adresni_misto)
    //*******************************************************************************

    public class RnAdresniMisto
    {
        /// <summary>
        /// An empty string marks a name not yet resolved. Each getter looks the name up through the
        /// related objects only while its field is still empty. A lookup that yields an empty name
        /// is therefore repeated on every read, while a null set through the setter is returned as
        /// it is.
        /// </summary>
        private string _nazevUlice = string.Empty,
                       _nazevCastiObce = string.Empty,
                       _nazevObce = string.Empty,
                       _nazevOkresu = string.Empty,
                       _nazevPosty = string.Empty,
                       _nazevMomc = string.Empty;
        /// <summary>
        /// Defaults.DefaultInt marks BudovaId as not yet resolved. Once the getter has copied a
        /// value from the building, even null, the placeholder is gone and no further lookup
        /// happens.
        /// </summary>
        private decimal? _budovaId = Defaults.DefaultInt;
        /// <summary>
        /// Same placeholder rule as _budovaId, resolved from the building's TypKod.
        /// </summary>
        private int? _typCislaDomovniho = Defaults.DefaultInt;
        /// <summary>
        /// Each related object is built from this instance on first access of its property and then
        /// kept for later reads.
        /// </summary>
        private RnVolebniOkrsek _volebniOkrsek;
        private RnUlice _rnUlice;
        private RnStavebniObjekt _rnStavebniObjekt;
        private RnAdresniPosta _rnAdresniPosta;
        /// <summary>
        /// Primary key of the row; Ulozit uses it to choose between insert and update, and Smazat
        /// deletes by it.
        /// </summary>
        public int Kod { get; set; }
        public int? UliceKod { get; set; }
        /// <summary>
        /// Non-nullable code of the building, which is why RnStavebniObjekt is created with no null
        /// check.
        /// </summary>
        public int StavObjKod { get; set; }
        public int? AdrpPSC { get; set; }
        public short? CisloOrientacniHodnota { get; set; }
        public string CisloOrientacniPismeno { get; set; }
        public decimal IdTransRuian { get; set; }
        public bool? Nespravny { get; set; }
        public decimal? NzIdGlobalni { get; set; }
        public DateTime? PlatiOd { get; set; }
        public decimal CisloDomovni { get; set; }
        /// <summary>
        /// Electoral district code, overwritten whenever RnVolebniOkrsek is assigned.
        /// </summary>
        public int? VoKod { get; set; }
        public DateTime? DatumAktualizace { get; set; }
        public DateTime? DatumOvereni { get; set; }

        public RnUlice RnUlice
        {
            get
            {
                // While UliceKod is null the result stays null and the check runs again on each
                // read, so a UliceKod set later still loads the street. Once the street is
                // created, a later change of UliceKod does not reload it.
                if (_rnUlice == null)
                {
                    if (this.UliceKod != null)
                    {
                        _rnUlice = new RnUlice(this);
                    }
                }
                return _rnUlice;
            }
        }

        public RnStavebniObjekt RnStavebniObjekt
        {
            get
            {
                // Unlike the street and post office, the building is created with no check,
                // because StavObjKod always holds a value.
                if (_rnStavebniObjekt == null)
                {
                    _rnStavebniObjekt = new RnStavebniObjekt(this);
                }
                return _rnStavebniObjekt;
            }
        }

        public RnAdresniPosta RnAdresniPosta
        {
            get
            {
                if (_rnAdresniPosta == null)
                {
                    // Follows the same rule as RnUlice: the result is null while AdrpPSC is null,
                    // and the object is kept once created.
                    if (this.AdrpPSC != null)
                    {
                        _rnAdresniPosta = new RnAdresniPosta(this);
                    }
                }
                return _rnAdresniPosta;
            }
        }

        public string NazevUlice
        {
            get
            {
                if (_nazevUlice == string.Empty)
                {
                    // The name stays empty whenever UliceKod is null, because RnUlice then returns
                    // null.
                    if (this.RnUlice != null)
                    {
                        _nazevUlice = this.RnUlice.Nazev;
                    }
                }
                return _nazevUlice;
            }
            set
            {
                _nazevUlice = value;
            }
        }

        public string NazevCastiObce
        {
            get
            {
                if (_nazevCastiObce == string.Empty)
                {
                    // Goes from the building to its RnCastObce for the name.
                    _nazevCastiObce = this.RnStavebniObjekt.RnCastObce.Nazev;
                }
                return _nazevCastiObce;
            }
            set
            {
                _nazevCastiObce = value;
            }
        }

        public string NazevObce
        {
            get
            {
                if (_nazevObce == string.Empty)
                {
                    // Goes one step further than NazevCastiObce: building, then part of
                    // municipality, then municipality.
                    _nazevObce = this.RnStavebniObjekt.RnCastObce.RnObec.Nazev;
                }
                return _nazevObce;
            }
            set
            {
                _nazevObce = value;
            }
        }

        public string NazevOkresu
        {
            get
            {
                if (_nazevOkresu == string.Empty)
                {
                    // Walks building, part of municipality, municipality and finally district.
                    _nazevOkresu = this.RnStavebniObjekt.RnCastObce.RnObec.RnOkres.Nazev;
                }
                return _nazevOkresu;
            }
            set
            {
                _nazevOkresu = value;
            }
        }

        public string NazevPosty
        {
            get
            {
                if (_nazevPosty == string.Empty)
                {
                    // The name stays empty while AdrpPSC is null. If no post office row exists,
                    // RnAdresniPosta.Nazev is null, so the field becomes null and is not looked up
                    // again.
                    if (this.RnAdresniPosta != null)
                    {
                        _nazevPosty = this.RnAdresniPosta.Nazev;
                    }
                }

                return _nazevPosty;
            }
            set
            {
                _nazevPosty = value;
            }
        }

        public string NazevMomc
        {
            get
            {
                if (_nazevMomc == string.Empty)
                {
                    // The MOMC link of the building may be null, and then the name stays empty.
                    if (this.RnStavebniObjekt.RnMOMC != null)
                    {
                        _nazevMomc = this.RnStavebniObjekt.RnMOMC.Nazev;
                    }
                }

                return _nazevMomc;
            }
            set
            {
                _nazevMomc = value;
            }
        }

        public decimal? BudovaId
        {
            get
            {
                // Example: a new object holds Defaults.DefaultInt, so the first read copies
                // IsknBudovaId from the building and later reads return that copy. Setting the
                // property back to Defaults.DefaultInt restarts the lookup.
                if (_budovaId == Defaults.DefaultInt)
                {
                    _budovaId = this.RnStavebniObjekt.IsknBudovaId;
                }
                return _budovaId;
            }
            set
            {
                _budovaId = value;
            }
        }

        public int? TypCislaDomovniho
        {
            get
            {
                // Resolved from the building's TypKod under the same placeholder rule as BudovaId.
                if (_typCislaDomovniho == Defaults.DefaultInt)
                {
                    _typCislaDomovniho = this.RnStavebniObjekt.TypKod;
                }
                return _typCislaDomovniho;
            }
            set
            {
                _typCislaDomovniho = value;
            }
        }

        public RnVolebniOkrsek RnVolebniOkrsek
        {
            get
            {
                if (_volebniOkrsek == null)
                {
                    if (this.VoKod != null)
                    {
                        _volebniOkrsek = new RnVolebniOkrsek(this);
                    }
                }
                return _volebniOkrsek;
            }
            set
            {
                // Assigning a district also overwrites VoKod, and assigning null clears it, so
                // Ulozit writes the code of the district set last.
                _volebniOkrsek = value;
                if (value != null)
                {
                    this.VoKod = value.Kod;
                }
                else
                {
                    VoKod = null;
                }
            }
        }

        /// <summary>
        /// Chooses which address code of the person to load: permanent residence or delivery
        /// address. Any other enTypAdresy value matches no case and leaves the object unfilled.
        /// </summary>
        private void naplnit(RobOsoba robOsoba, enTypAdresy typAdresy)
        {
            switch (typAdresy)
            {
                case enTypAdresy.trvala:
                    // A null code is passed on as -1; naplnit(int) loads only codes greater than
                    // Defaults.DefaultInt.
                    naplnit((robOsoba.TrvalyPobytKod != null) ? (int)robOsoba.TrvalyPobytKod : -1);
                    break;
                case enTypAdresy.dorucovaci:
                    naplnit((robOsoba.DorucovaciAdresaKod != null) ? (int)robOsoba.DorucovaciAdresaKod : -1);
                    break;
            }
        }

        /// <summary>
        /// Loads the address of the agenda person's seat, with the same -1 substitution for a null
        /// code.
        /// </summary>
        private void naplnit(RosOsobaAgendy rosOsobaAgendy)
        {
            naplnit((rosOsobaAgendy.AdresaSidlaKod != null) ? (int)rosOsobaAgendy.AdresaSidlaKod : -1);
        }

        private void naplnit(RosProvozovna rosProvozovna)
        {
            // Loads the establishment's address code, or passes -1 when it is null.
            naplnit((rosProvozovna.AdresaKod != null) ? (int)rosProvozovna.AdresaKod : -1);
        }
        private void naplnit(RosPodnikatel rosPodnikatel)
        {
            // Loads the entrepreneur's address code, or passes -1 when it is null.
            naplnit((rosPodnikatel.AdresaKod != null) ? (int)rosPodnikatel.AdresaKod : -1);
        }

        /// <summary>
        /// Reads the single row with the given kod and fills only the table's own columns, since
        /// naplnitAsociace is false. Names and building data are then resolved lazily by their
        /// getters. A code not above Defaults.DefaultInt, or a code with no row, leaves every
        /// property at its default without an error.
        /// </summary>
        private void naplnit(int adresniMistoKod)
        {
            try
            {
                if (adresniMistoKod > Defaults.DefaultInt)
                {
                    DataConnector dataConnector = DataConnector.GetInstance();
                    using (OleDbCommand OleDbCommand = dataConnector.GetNewCommand())
                    {
                        OleDbCommand.CommandText = "Select * From kzr_rn_adresni_misto Where kod = ?";
                        OleDbCommand.Parameters.Add("@kod", OleDbType.Integer).Value = adresniMistoKod;
                        DataTable adresniMisto = dataConnector.GetData(OleDbCommand);
                        if (adresniMisto.Rows.Count > 0)
                        {
                            // Only the first row is used; kod is the key, so at most one is
                            // expected.
                            naplnit(adresniMisto.Rows[0], false);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure, including one raised while converting the row, is rethrown as
                // DataException carrying the code and the original exception.
                throw new DataException("Chyba při načítání dat z tabulky kzr_rn_adresni_misto pro Kod = " + adresniMistoKod.ToString(), ex);
            }
        }

        /// <summary>
        /// Copies columns by name into the properties. Columns read with Convert must not be null,
        /// since Convert on DBNull throws InvalidCastException. The nullable ones go through
        /// DAKonverze instead.
        /// </summary>
        private void naplnit(DataRow row, bool naplnitAsociace)
        {
            this.Kod = Convert.ToInt32(row["kod"]);
            this.StavObjKod = Convert.ToInt32(row["stavobj_kod"]);
            this.UliceKod = DAKonverze.ToInt32(row["ulice_kod"]);
            this.AdrpPSC = DAKonverze.ToInt32(row["adrp_psc"]);
            this.CisloOrientacniHodnota = DAKonverze.ToShort(row["cislo_orientacni_hodnota"]);
            this.CisloOrientacniPismeno = DAKonverze.ToString(row["cislo_orientacni_pismeno"]);
            this.IdTransRuian = Convert.ToDecimal(row["id_trans_ruian"]);
            this.Nespravny = DAKonverze.ToBoolean(row["nespravny"]);
            this.NzIdGlobalni = DAKonverze.ToDecimal(row["nz_id_globalni"]);
            this.PlatiOd = DAKonverze.ToDateTime(row["plati_od"]);
            this.CisloDomovni = Convert.ToDecimal(row["cislo_domovni"]);
            this.DatumAktualizace = DAKonverze.ToDateTime(row["datum_aktualizace"]);
            // These two use the DAKonverze overload that takes the row and the column name rather
            // than the column value.
            this.DatumOvereni = DAKonverze.ToDateTime(row, "datum_overeni");
            this.VoKod = DAKonverze.ToInt32(row, "vo_kod");

            //tuhle informaci nemám pro prvky z číselníku - tak se vyplní jen pokud jsou v tabulce asociace
            if (naplnitAsociace)
            {
                // Filling these from the row replaces the empty-string and Defaults.DefaultInt
                // placeholders, so the lazy getters skip the related tables unless a value comes
                // back empty or as the placeholder. The row must contain the joined columns
                // nazev_ulice through typ_kod.
                this.NazevUlice = DAKonverze.ToString(row["nazev_ulice"]);
                this.NazevCastiObce = DAKonverze.ToString(row["nazev_casti_obce"]);
                this.NazevObce = DAKonverze.ToString(row["nazev_obce"]);
                this.NazevOkresu = DAKonverze.ToString(row["nazev_okresu"]);
                this.NazevPosty = DAKonverze.ToString(row["nazev_posty"]);
                this.NazevMomc = DAKonverze.ToString(row["nazev_momc"]);
                this.BudovaId = DAKonverze.ToDecimal(row["budova_id"]);
                this.TypCislaDomovniho = DAKonverze.ToInt32(row["typ_kod"]);
            }
        }

        /// <summary>
        /// Deletes by the current Kod through SmazatDleID; the object keeps its values.
        /// </summary>
        public void Smazat()
        {
            SmazatDleID(this.Kod);
        }

        /// <summary>
        /// Example: if the count for Kod comes back 0, or GetScalar returns null and -1 is used,
        /// the row is inserted with that Kod. A count of 1 or more updates the existing row
        /// instead.
        /// </summary>
        public void Ulozit()
        {
            DataConnector dataConnector = DataConnector.GetInstance();

            int? pocetRadku;
            using (OleDbCommand cmd = dataConnector.GetNewCommand())
            {
                cmd.CommandText = "Select count(*) From kzr_rn_adresni_misto Where kod = ?";
                cmd.Parameters.Add("@kod", OleDbType.Integer).Value = this.Kod;
                pocetRadku = dataConnector.GetScalar(cmd) ?? -1;
            }

            if (pocetRadku < 1)
            {
                try
                {
                    // OleDb binds ? placeholders by position, not by name. The column order in
                    // both the Insert and the Update must therefore match the order in which
                    // cmdAdresniMisto adds parameters, with kod last in the insert column list and
                    // in the update's Where clause.
                    using (OleDbCommand cmd = cmdAdresniMisto(dataConnector, this))
                    {
                        cmd.CommandText = "Insert Into kzr_rn_adresni_misto " +
                                          "(stavobj_kod, ulice_kod, adrp_psc, cislo_orientacni_hodnota, cislo_orientacni_pismeno, id_trans_ruian, nespravny, nz_id_globalni, plati_od, cislo_domovni, datum_aktualizace, datum_overeni, vo_kod, kod) " +
                                          "Values " +
                                          "(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    // When the message names a known foreign key, zpracujChybuUkladani throws its
                    // own DataException. The generic exception on the next line is then never
                    // reached, and the original exception is not attached.
                    zpracujChybuUkladani(ex);
                    throw new DataException("Chyba při vkládání dat do tabulky kzr_rn_adresni_misto", ex);
                }
            }
            else
            {
                try
                {
                    using (OleDbCommand cmd = cmdAdresniMisto(dataConnector, this))
                    {
                        cmd.CommandText = "Update kzr_rn_adresni_misto " +
                                          "Set stavobj_kod = ?, ulice_kod = ?, adrp_psc = ?, cislo_orientacni_hodnota = ?, cislo_orientacni_pismeno = ?, id_trans_ruian = ?, nespravny = ?, nz_id_globalni = ?, plati_od = ? , cislo_domovni = ?, datum_aktualizace = ?, datum_overeni = ?, vo_kod = ? " +
                                          "Where kod = ?";
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
                catch (Exception ex)
                {
                    // Same foreign-key translation as the insert branch.
                    zpracujChybuUkladani(ex);
                    throw new DataException("Chyba při aktualizaci dat v tabulce kzr_rn_adresni_misto", ex);
                }
            }
        }
        /// <summary>
        ///Ručně zpracuje chybu - pokud error indikuje porušení cizího klíče, vyhodí výjimku s názvem neplatného parametru. 
        ///Pokud ne, metoda nic neřeší.
        /// </summary>        
        ///<param name="ex">Exception uložení tohoto objektu</param>
        private void zpracujChybuUkladani(Exception ex)
        {
            // A substring test on the provider's message text, so it depends on the constraint
            // name appearing in that message.
            if (ex.Message.Contains("fk_kzr_rn_adresni_misto_kzr_rn_adresni_posta"))
            {
                throw new DataException("Data nelze uložit - neplatný parametr AdrpPSC = " + this.AdrpPSC);
            }
            if (ex.Message.Contains("fk_kzr_rn_adresni_misto_kzr_rn_stavebni_objekt"))
            {
                throw new DataException("Data nelze uložit - neplatný parametr StavObjKod = " + this.StavObjKod);
            }
            if (ex.Message.Contains("fk_kzr_rn_adresni_misto_kzr_rn_ulice"))
            {
                throw new DataException("Data nelze uložit - neplatný parametr UliceKod = " + this.UliceKod);
            }
        }

        /// <summary>
        /// Builds a command with all fourteen parameters but no text; the caller sets CommandText
        /// and disposes the command. Nullable values are cast to object so that a null becomes
        /// DBNull.Value, which OleDb sends as SQL NULL.
        /// </summary>
        private OleDbCommand cmdAdresniMisto(DataConnector dataConnector, RnAdresniMisto adresniMisto)
        {
            OleDbCommand cmd = dataConnector.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@stavObjKod", OleDbType.Integer).Value = adresniMisto.StavObjKod;
            cmd.Parameters.Add("@uliceKod", OleDbType.Integer).Value = (object)adresniMisto.UliceKod ?? DBNull.Value;
            cmd.Parameters.Add("@adrpPSC", OleDbType.Numeric, 5).Value = (object)adresniMisto.AdrpPSC ?? DBNull.Value;
            cmd.Parameters.Add("@cisloOrientacniHodnota", OleDbType.Numeric, 3).Value = (object)adresniMisto.CisloOrientacniHodnota ?? DBNull.Value;
            cmd.Parameters.Add("@cisloOrientacniPismeno", OleDbType.VarChar, 1).Value = (object)adresniMisto.CisloOrientacniPismeno ?? DBNull.Value;
            cmd.Parameters.Add("@idTransRuian", OleDbType.Numeric, 18).Value = adresniMisto.IdTransRuian;
            cmd.Parameters.Add("@nespravny", OleDbType.Boolean).Value = (object)adresniMisto.Nespravny ?? DBNull.Value;
            cmd.Parameters.Add("@nzIdGlobalni", OleDbType.Numeric, 18).Value = (object)adresniMisto.NzIdGlobalni ?? DBNull.Value;
            cmd.Parameters.Add("@platiOd", OleDbType.Date).Value = (object)adresniMisto.PlatiOd ?? DBNull.Value;
            cmd.Parameters.Add("@cisloDomovni", OleDbType.Numeric, 4).Value = adresniMisto.CisloDomovni;
            cmd.Parameters.Add("@datumAktualizace", OleDbType.Date).Value = (object)adresniMisto.DatumAktualizace ?? DBNull.Value;
            cmd.Parameters.Add("@datumOvereni", OleDbType.Date).Value = (object)adresniMisto.DatumOvereni ?? DBNull.Value;
            cmd.Parameters.Add("@voKod", OleDbType.Integer).Value = (object)adresniMisto.VoKod ?? DBNull.Value;
            cmd.Parameters.Add("@kod", OleDbType.Integer).Value = adresniMisto.Kod;
            return cmd;
        }

        /// <summary>
        /// Returns rows changed strictly after the given time, filled from the plain table row;
        /// the names are loaded lazily by their getters.
        /// </summary>
        public static IList<RnAdresniMisto> getSeznamAktualizaceAdresbniMisto(DateTime datumAktualizaceVyssiNez)
        {
            List<RnAdresniMisto> resultList = new List<RnAdresniMisto>();
            DataConnector dataConnector = DataConnector.GetInstance();
            using (OleDbCommand OleDbCommand = dataConnector.GetNewCommand())
            {
                OleDbCommand.CommandText = "Select * From kzr_rn_adresni_misto Where datum_aktualizace > ?";
                OleDbCommand.Parameters.Add("@datumAktualizace", OleDbType.DBDate).Value = datumAktualizaceVyssiNez;
                foreach (DataRow row in dataConnector.GetData(OleDbCommand).Rows)
                {
                    // Rows are wrapped without their associations; an empty result gives an empty
                    // list, never null.
                    resultList.Add(new RnAdresniMisto(row, false));
                }
            }
            return resultList;
        }

        /// <summary>
        /// Static, so a row can be deleted by code without loading an object; a code with no row
        /// simply matches nothing in the Delete.
        /// </summary>
        public static void SmazatDleID(int Kod)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                using (OleDbCommand OleDbCommand = dataConnector.GetNewCommand())
                {
                    OleDbCommand.CommandText = "Delete From kzr_rn_adresni_misto Where kod = ?";
                    OleDbCommand.Parameters.Add("@kod", OleDbType.Integer).Value = Kod;
                    dataConnector.ExecuteNonQuery(OleDbCommand);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při mazání dat z tabulky kzr_rn_adresni_misto pro kod = " + Kod.ToString(), ex);
            }
        }

        public static void SmazatDleStavebniObjektKod(int stavebniObjektKod)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                using (OleDbCommand OleDbCommand = dataConnector.GetNewCommand())
                {
                    OleDbCommand.CommandText = "Delete From kzr_rn_adresni_misto Where stavobj_kod = ?";
                    OleDbCommand.Parameters.Add("@kod", OleDbType.Integer).Value = stavebniObjektKod;
                    dataConnector.ExecuteNonQuery(OleDbCommand);
                }
            }
            catch (Exception ex)
            {
                throw new DataException($"Chyba při mazání dat z tabulky kzr_rn_adresni_misto pro kod = {stavebniObjektKod}", ex);
            }
        }

        /*****************************
         *    Konstruktory           *
         *****************************/
        public RnAdresniMisto(int adresniMistoKod)
        {
            // Loads by address code; see naplnit(int) for codes that leave the object empty.
            naplnit(adresniMistoKod);
        }

        /// <summary>
        /// This constructor and the three that follow it each read one address code from the given
        /// record and load that row from the database.
        /// </summary>
        public RnAdresniMisto(RobOsoba robOsoba, enTypAdresy typAdresy)
        {
            naplnit(robOsoba, typAdresy);
        }

        public RnAdresniMisto(RosOsobaAgendy rosOsobaAgendy)
        {
            naplnit(rosOsobaAgendy);
        }


        public RnAdresniMisto(RosProvozovna rosProvozovna)
        {
            naplnit(rosProvozovna);
        }

        public RnAdresniMisto(RosPodnikatel rosPodnikatel)
        {
            naplnit(rosPodnikatel);
        }

        /// <summary>
        /// Fills from an already fetched row without database access. Pass true only for rows that
        /// carry the joined name columns.
        /// </summary>
        public RnAdresniMisto(DataRow row, bool naplnitAsociace)
        {
            naplnit(row, naplnitAsociace);
        }

        /// <summary>
        /// Creates an unfilled object with Kod 0 and no database access.
        /// </summary>
        public RnAdresniMisto() { }
    }


    //*******************************************************************************
    //Třída: RnAdresniMistoFiltr -- KZR
    //
    //Poznámka: 
    //Slouží jako DTO pro vyhledání adresy - obsahuje všechny datové prvky, které
    //musí být volitelne
    //
    //V této verzi třída neobsahuje Get metody !!!
    //            
    //*******************************************************************************
    [DataContract]
    public class RnAdresniMistoFiltr
    {        
        /// <summary>
        /// Only members marked DataMember take part in data-contract serialization. Every property
        /// is nullable or a reference, so any criterion can be left out.
        /// </summary>
        [DataMember]
        public string Obec { get; set; }
        
        [DataMember]
        public string CastObce { get; set; }
        
        [DataMember]
        public string Ulice { get; set; }

        [DataMember]
        public EnTypCislaDomovniho? TypCislaDomovniho { get; set; }

        [DataMember]
        public int? CisloDomovni { get; set; }

        [DataMember]
        public short? CisloOrientacni { get; set; }

        [DataMember]
        public string CisloOrientacniPismeno { get; set; }
        
        [DataMember]
        public string MOMCNazev { get; set; }
        
        [DataMember]
        public int? PSC { get; set; }

        [DataMember]
        public int? KodStavebniObjekt { get; set; }
    }

    /// <summary>
    /// Třída pro aktualizaci adresbich míst. Obsahuje další vlastnosti, které nechceme ve verzi vystavené do externího rozhraní.
    /// V případě, že se servisní metody přidají do public rozhraní, je stále možné používat kompatibilní rozhraní s poskytovanými daty z Ruianu
    /// </summary>
    public class RnAdresniMistoFiltrExtenedForInternalUse : RnAdresniMistoFiltr
    {
        /// <summary>
        /// These added criteria carry no DataMember attribute, so they are not part of the base
        /// data contract.
        /// </summary>
        public DateTime? DatumAktualizaceOd { get; set; }
        public string OkresNazevStrict { get; set; }
        public int? OkresKod { get; set; }
        public string ObecNazevStrict { get; set; }
        public int? ObecKod { get; set; }
    }

}
