/*
 * Holds one row of 28 columns as typed database values reached through DataObj by column index
 * constants. Each setter compares with the current value and calls the shared state-change helper
 * on mDbStav only on a real change. NaplintSeDleIdAdresaProSpisovku loads a row through
 * CPohAdrProSpisovkuSez and copies it field by field through those setters into this instance.
 * UlozitSe then gives the values, the column descriptor and mDbStav to the database server, which
 * writes according to that state; NastavitStavKeSmazani alters only the state that the next
 * UlozitSe passes on.
 */
namespace Syvafen.Fenix.Pohl.Pohledavky
{
    internal class CPohAdrProSpisovku
    {
        /// <summary>
        /// Null until DataObj creates an empty data object, or the one passed to the internal
        /// constructor, which is then shared with whoever passed it.
        /// </summary>
        private Data.PohAdrProSpisovkuData mDataObj;
        /// <summary>
        /// Novy from the public constructor, Puvodni when wrapping loaded data; afterwards changed
        /// only by the calls that take it by reference.
        /// </summary>
        private Spol.enStavDbObjektu mDbStav;

        /// <summary>
        /// Lazily creates an empty data object so properties can be read or set on a new instance;
        /// all properties and UlozitSe reach the values through here.
        /// </summary>
        private Data.PohAdrProSpisovkuData DataObj
        {
            get
            {
                if (mDataObj == null) { mDataObj = new Data.PohAdrProSpisovkuData(); }
                return mDataObj;
            }
        }

        /// <summary>
        /// Every property follows one pattern: the getter casts the holder at its column index to
        /// the Int32, Int16, Decimal, DatumCas or StringFix holder type, and a holder of another
        /// type throws InvalidCastException on both get and set.
        /// </summary>
        public int id_adr_pro_spisovku
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_adr_pro_spisovku)).Hodnota; }
            set {
                // The getter runs first, so even a first setter call on a new object creates the
                // data object; an equal value, e.g. 12 over 12, skips the state-change helper but
                // is still assigned.
                if (value != this.id_adr_pro_spisovku)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_adr_pro_spisovku)).Hodnota = value;
            }
        }

        /// <summary>
        /// ico_majitele is held as a decimal while ico_firmy is a string, so the two are compared
        /// and stored differently.
        /// </summary>
        public decimal ico_majitele
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaDecimal)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdIco_majitele)).Hodnota; }
            set {
                // Decimal inequality is numeric, so assigning 1.00m over 1.0m counts as no change
                // and skips the state-change helper, even though the assignment below still
                // happens.
                if (value != this.ico_majitele)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaDecimal)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdIco_majitele)).Hodnota = value;
            }
        }

        /// <summary>
        /// A short column: a caller holding an int must cast it explicitly, and values outside
        /// -32768..32767 cannot fit.
        /// </summary>
        public short typ_spisovky
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt16)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdTyp_spisovky)).Hodnota; }
            set {
                if (value != this.typ_spisovky)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt16)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdTyp_spisovky)).Hodnota = value;
            }
        }

        public int id_dokum_dodejky_fenix
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_dokum_dodejky_fenix)).Hodnota; }
            set {
                if (value != this.id_dokum_dodejky_fenix)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_dokum_dodejky_fenix)).Hodnota = value;
            }
        }

        /// <summary>
        /// This id is held as a string, so comparison is textual: "7" and "07" count as different
        /// values and trigger the state-change helper.
        /// </summary>
        public string id_hlavni_dokum_ve_spisovce
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_hlavni_dokum_ve_spisovce)).Hodnota; }
            set {
                if (value != this.id_hlavni_dokum_ve_spisovce)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_hlavni_dokum_ve_spisovce)).Hodnota = value;
            }
        }

        public short typ_adresata
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt16)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdTyp_adresata)).Hodnota; }
            set {
                if (value != this.typ_adresata)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt16)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdTyp_adresata)).Hodnota = value;
            }
        }

        public string prijmeni
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdPrijmeni)).Hodnota; }
            set {
                // String inequality is ordinal and case-sensitive and treats null and "" as
                // different, so changing "abc" to "ABC" or null to "" calls the state-change
                // helper.
                if (value != this.prijmeni)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdPrijmeni)).Hodnota = value;
            }
        }

        public string jmeno
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdJmeno)).Hodnota; }
            set {
                if (value != this.jmeno)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdJmeno)).Hodnota = value;
            }
        }

        public string rodne_cislo
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdRodne_cislo)).Hodnota; }
            set {
                if (value != this.rodne_cislo)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdRodne_cislo)).Hodnota = value;
            }
        }

        /// <summary>
        /// DateTime values compare by ticks only, so a value differing only in Kind skips the
        /// state-change helper although it is still assigned; the three registry timestamps below
        /// behave the same way.
        /// </summary>
        public System.DateTime datum_nar
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdDatum_nar)).Hodnota; }
            set {
                if (value != this.datum_nar)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdDatum_nar)).Hodnota = value;
            }
        }

        public string nazev_firmy
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdNazev_firmy)).Hodnota; }
            set {
                if (value != this.nazev_firmy)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdNazev_firmy)).Hodnota = value;
            }
        }

        public string ico_firmy
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdIco_firmy)).Hodnota; }
            set {
                if (value != this.ico_firmy)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdIco_firmy)).Hodnota = value;
            }
        }

        public string ulice_a_vp
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdUlice_a_vp)).Hodnota; }
            set {
                if (value != this.ulice_a_vp)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdUlice_a_vp)).Hodnota = value;
            }
        }

        public string cis_domovni
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCis_domovni)).Hodnota; }
            set {
                if (value != this.cis_domovni)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCis_domovni)).Hodnota = value;
            }
        }

        public string cis_orient
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCis_orient)).Hodnota; }
            set {
                if (value != this.cis_orient)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCis_orient)).Hodnota = value;
            }
        }

        public string cast_obce
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCast_obce)).Hodnota; }
            set {
                if (value != this.cast_obce)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCast_obce)).Hodnota = value;
            }
        }

        public string obec
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdObec)).Hodnota; }
            set {
                if (value != this.obec)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdObec)).Hodnota = value;
            }
        }

        /// <summary>
        /// No format check is made on this or the other address strings; whatever the caller sets
        /// is handed to the server on the next UlozitSe.
        /// </summary>
        public string psc
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdPsc)).Hodnota; }
            set {
                if (value != this.psc)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdPsc)).Hodnota = value;
            }
        }

        public string dodaci_posta
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdDodaci_posta)).Hodnota; }
            set {
                if (value != this.dodaci_posta)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdDodaci_posta)).Hodnota = value;
            }
        }

        public string stat
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdStat)).Hodnota; }
            set {
                if (value != this.stat)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdStat)).Hodnota = value;
            }
        }

        public string postovni_sluzby
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdPostovni_sluzby)).Hodnota; }
            set {
                if (value != this.postovni_sluzby)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdPostovni_sluzby)).Hodnota = value;
            }
        }

        public string zpusob_doruceni
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdZpusob_doruceni)).Hodnota; }
            set {
                if (value != this.zpusob_doruceni)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdZpusob_doruceni)).Hodnota = value;
            }
        }

        public string carovy_kod
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCarovy_kod)).Hodnota; }
            set {
                if (value != this.carovy_kod)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCarovy_kod)).Hodnota = value;
            }
        }

        public int id_centralni_reg
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_centralni_reg)).Hodnota; }
            set {
                if (value != this.id_centralni_reg)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_centralni_reg)).Hodnota = value;
            }
        }

        public int id_lokalni_reg
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_lokalni_reg)).Hodnota; }
            set {
                if (value != this.id_lokalni_reg)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdId_lokalni_reg)).Hodnota = value;
            }
        }

        public System.DateTime centralni_reg_aktualizace
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCentralni_reg_aktualizace)).Hodnota; }
            set {
                if (value != this.centralni_reg_aktualizace)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCentralni_reg_aktualizace)).Hodnota = value;
            }
        }

        public System.DateTime lokalni_reg_aktualizace
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdLokalni_reg_aktualizace)).Hodnota; }
            set {
                if (value != this.lokalni_reg_aktualizace)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdLokalni_reg_aktualizace)).Hodnota = value;
            }
        }

        public System.DateTime centralni_reg_overeni
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCentralni_reg_overeni)).Hodnota; }
            set {
                if (value != this.centralni_reg_overeni)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.PohAdrProSpisovkuData.kdCentralni_reg_overeni)).Hodnota = value;
            }
        }

        /// <summary>
        /// Makes no database call; the changed state is what the next UlozitSe hands to the server.
        /// </summary>
        public void NastavitStavKeSmazani()
        {
            Syvafen.Fenix.Spol.Funkce.NastavitStavKeSmazani(ref this.mDbStav);
        }

        /// <summary>
        /// mDbStav is passed by reference, so the server call may change it after writing.
        /// </summary>
        public void UlozitSe(Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            aDbServer.ZapsatDoDbPodleStavu(this.DataObj.PoleDbHodnot, Data.PohAdrProSpisovkuData.PopisDbHodnot,
                                          ref this.mDbStav, true);
        }
  
        /// <summary>
        /// Copies a loaded row into this instance only when the query returns exactly one; with
        /// zero rows, or for example two rows for the same id, it returns silently and leaves every
        /// field and mDbStav as they were.
        /// </summary>
        public void NaplintSeDleIdAdresaProSpisovku(int aIdAdresaProSpivovku, Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            // A separate list is filled and its item's values are copied, so this instance keeps
            // its own data object and its own state.
            CPohAdrProSpisovkuSez sez = new CPohAdrProSpisovkuSez();
            sez.NaplintSeDleIdAdresaProSpisovku(aIdAdresaProSpivovku, aDbServer);
            if (sez.Count == 1)
            {
                CPohAdrProSpisovku pol = sez[0];
                // Each assignment runs through the setter, so only fields whose value differs from
                // the current one call the state-change helper; loading the same row into an
                // instance that already holds it flags nothing.
                this.id_adr_pro_spisovku    = pol.id_adr_pro_spisovku;
                this.ico_majitele           = pol.ico_majitele;
                this.typ_spisovky           = pol.typ_spisovky;
                this.id_dokum_dodejky_fenix = pol.id_dokum_dodejky_fenix;
                this.id_hlavni_dokum_ve_spisovce = pol.id_hlavni_dokum_ve_spisovce;
                this.typ_adresata           = pol.typ_adresata;
                this.prijmeni               = pol.prijmeni;
                this.jmeno                  = pol.jmeno;
                this.rodne_cislo            = pol.rodne_cislo;
                this.datum_nar              = pol.datum_nar;
                this.nazev_firmy            = pol.nazev_firmy;
                this.ico_firmy              = pol.ico_firmy;
                this.ulice_a_vp             = pol.ulice_a_vp;
                this.cis_domovni            = pol.cis_domovni;
                this.cis_orient             = pol.cis_orient;
                this.cast_obce              = pol.cast_obce;
                this.obec                   = pol.obec;
                this.psc                    = pol.psc;
                this.dodaci_posta           = pol.dodaci_posta;
                this.stat                   = pol.stat;
                this.postovni_sluzby        = pol.postovni_sluzby;
                this.zpusob_doruceni        = pol.zpusob_doruceni;
                this.carovy_kod             = pol.carovy_kod;
                this.id_centralni_reg       = pol.id_centralni_reg;
                this.id_lokalni_reg         = pol.id_lokalni_reg;
                this.centralni_reg_aktualizace = pol.centralni_reg_aktualizace;
                this.lokalni_reg_aktualizace=pol.lokalni_reg_aktualizace;
                // The copied properties must stay in step with those declared above: a column
                // added to the class but not here keeps its previous value after loading.
                this.centralni_reg_overeni  = pol.centralni_reg_overeni;
            }
        }

        //vytvoreni noveho objektu - habdla databazi
        public CPohAdrProSpisovku()
        {
            // The first property access creates the empty data object, and mDbStav starts at Novy.
            mDataObj = null;
            mDbStav = Spol.enStavDbObjektu.Novy;
        }
        //prevzani databazoveho objektu
        internal CPohAdrProSpisovku(Data.PohAdrProSpisovkuData aData)
        {
            // The passed data object is kept by reference, so later changes through the setters
            // are visible to any other holder of it.
            mDataObj = aData;
            // The data came from the database, so saving it unchanged writes nothing and an edit
            // updates its row.
            mDbStav = Spol.enStavDbObjektu.Puvodni;
        }
    }
}
