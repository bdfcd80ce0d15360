/*
 * Maps the poh_adr_pro_spisovku table onto a row class and a list that loads rows from it. One
 * static column description is built lazily from the enUdaj enum and its attributes, and it serves
 * every instance and both query builders. Each row holds its own value array. The list selects
 * either all rows of one owner ICO or the row with a given id. Both paths run through
 * NaplnitSePodleDotazu, which wraps each reader row in a PohAdrProSpisovkuData.
 */
using Syvafen.Fenix.Data;

namespace Syvafen.Fenix.Pohl.Data
{
    /// <summary>
    /// Adresáty dokumentů pro spisovku.
    /// </summary>
    class PohAdrProSpisovkuData
    {
        //--------------------------------------------------------------------------------------------    
        static CPolePopisuDbHodnot mPolePopisuDbHodnot = null;

        /// <summary>
        /// Vrací popis databázových hodnot , tj. informaci z jakého pole v databázi hodnota pochází, 
        /// jaký je to typ dat. , je možné vrátit i etadata o sobě.
        /// </summary>
        public static CPolePopisuDbHodnot PopisDbHodnot
        {
            get
            {
                if (mPolePopisuDbHodnot == null)
                {
                    // Built once on first access and then shared; the table name and enum type
                    // passed here decide the columns that everything in this file selects and
                    // reads.
                    mPolePopisuDbHodnot = new CPolePopisuDbHodnot("poh_adr_pro_spisovku", typeof(PohAdrProSpisovkuData.enUdaj));
                }

                return mPolePopisuDbHodnot;
            }
        }

        //--------------------------------------------------------------------------------------------   
        CPoleDbHodnot mPoleDbHodnot;

        /// <summary>
        /// Standartní využití nové instance pro nastavování hodnot do pole.
        /// </summary>
        public CPoleDbHodnot PoleDbHodnot
        {
            get
            {
                if (mPoleDbHodnot == null)
                {
                    // An instance made with the parameterless constructor gets its empty value
                    // array lazily here rather than at construction.
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot();
                }
                return mPoleDbHodnot;
            }
        }

        //--------------------------------------------------------------------------------------------   
        /// <summary>
        /// Konstruktor vrací prázdné pole. 
        /// Doporučovaný způsob je vrátit popis dbhodnot a vytvořit s něho nové prázdné pole.
        /// </summary>
        public PohAdrProSpisovkuData()
        {
            mPoleDbHodnot = null;
        }

        public PohAdrProSpisovkuData(System.Data.IDataReader aDR, CDbServer aDbServer)
        {
            // Reads the reader's current row, so Read must already have returned true; the
            // server's database type goes to the description along with the reader.
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aDbServer.DatTypDatabaze());
        }

        //--------------------------------------------------------------------------------------------    
        /// <summary>
        /// Vratí název jednotlivých databázových polí deklarovaného typu , jednotlivých hodnot.
        /// Slouží standart jako atributy deklarované v jednotlivých databázových tabulkách.
        /// </summary>
        public enum enUdaj : short
        {

            /// <summary>
            /// Values run 0 to 27 without gaps. The list casts them to int to get one column's
            /// description, so id_adr_pro_spisovku is looked up as 0 and ico_majitele as 1. Only
            /// id_adr_pro_spisovku carries the unique key attribute.
            /// </summary>
            [FenDataAtr_SlozkaUnikatnihoKlice()]
            [FenDataAtr_Int32("id_adr_pro_spisovku", false)]
            id_adr_pro_spisovku = 0,

            /// <summary>
            /// The Decimal attribute matches the CDbHodnotaDecimal cast in NaplnitVsemi, so
            /// changing this column's type would make that cast throw.
            /// </summary>
            [FenDataAtr_Decimal("ico_majitele", false)]
            ico_majitele = 1,

            [FenDataAtr_Int16("typ_spisovky", false)]
            typ_spisovky = 2,

            [FenDataAtr_Int32("id_dokum_dodejky_fenix", false)]
            id_dokum_dodejky_fenix = 3,

            [FenDataAtr_StringFix("id_hlavni_dokum_ve_spisovce", false, 50)]
            id_hlavni_dokum_ve_spisovce = 4,

            [FenDataAtr_Int16("typ_adresata", false)]
            typ_adresata = 5,

            [FenDataAtr_StringFix("prijmeni", true, 100)]
            prijmeni = 6,

            [FenDataAtr_StringFix("jmeno", true, 100)]
            jmeno = 7,

            [FenDataAtr_StringFix("rodne_cislo", true, 11)]
            rodne_cislo = 8,

            [FenDataAtr_DatumCas("datum_nar", true)]
            datum_nar = 9,

            [FenDataAtr_StringFix("nazev_firmy", true, 150)]
            nazev_firmy = 10,

            [FenDataAtr_StringFix("ico_firmy", true, 10)]
            ico_firmy = 11,

            [FenDataAtr_StringFix("ulice_a_vp", true, 100)]
            ulice_a_vp = 12,

            [FenDataAtr_StringFix("cis_domovni", true, 5)]
            cis_domovni = 13,

            [FenDataAtr_StringFix("cis_orient", true, 5)]
            cis_orient = 14,

            [FenDataAtr_StringFix("cast_obce", true, 100)]
            cast_obce = 15,

            [FenDataAtr_StringFix("obec", true, 100)]
            obec = 16,

            [FenDataAtr_StringFix("psc", true, 10)]
            psc = 17,

            [FenDataAtr_StringFix("dodaci_posta", true, 100)]
            dodaci_posta = 18,

            [FenDataAtr_StringFix("stat", true, 100)]
            stat = 19,

            [FenDataAtr_StringFix("postovni_sluzby", true, 100)]
            postovni_sluzby = 20,

            [FenDataAtr_StringFix("zpusob_doruceni", true, 100)]
            zpusob_doruceni = 21,

            [FenDataAtr_StringFix("carovy_kod", true, 50)]
            carovy_kod = 22,

            [FenDataAtr_Int32("id_centralni_reg", true)]
            id_centralni_reg = 23,

            [FenDataAtr_Int32("id_lokalni_reg", true)]
            id_lokalni_reg = 24,

            [FenDataAtr_DatumCas("centralni_reg_aktualizace", true)]
            centralni_reg_aktualizace = 25,

            [FenDataAtr_DatumCas("lokalni_reg_aktualizace", true)]
            lokalni_reg_aktualizace = 26,

            [FenDataAtr_DatumCas("centralni_reg_overeni", true)]
            centralni_reg_overeni = 27

        }
        // the names the data classes read the values under
        public const enUdaj kdId_adr_pro_spisovku = enUdaj.id_adr_pro_spisovku;
        public const enUdaj kdIco_majitele = enUdaj.ico_majitele;
        public const enUdaj kdTyp_spisovky = enUdaj.typ_spisovky;
        public const enUdaj kdId_dokum_dodejky_fenix = enUdaj.id_dokum_dodejky_fenix;
        public const enUdaj kdId_hlavni_dokum_ve_spisovce = enUdaj.id_hlavni_dokum_ve_spisovce;
        public const enUdaj kdTyp_adresata = enUdaj.typ_adresata;
        public const enUdaj kdPrijmeni = enUdaj.prijmeni;
        public const enUdaj kdJmeno = enUdaj.jmeno;
        public const enUdaj kdRodne_cislo = enUdaj.rodne_cislo;
        public const enUdaj kdDatum_nar = enUdaj.datum_nar;
        public const enUdaj kdNazev_firmy = enUdaj.nazev_firmy;
        public const enUdaj kdIco_firmy = enUdaj.ico_firmy;
        public const enUdaj kdUlice_a_vp = enUdaj.ulice_a_vp;
        public const enUdaj kdCis_domovni = enUdaj.cis_domovni;
        public const enUdaj kdCis_orient = enUdaj.cis_orient;
        public const enUdaj kdCast_obce = enUdaj.cast_obce;
        public const enUdaj kdObec = enUdaj.obec;
        public const enUdaj kdPsc = enUdaj.psc;
        public const enUdaj kdDodaci_posta = enUdaj.dodaci_posta;
        public const enUdaj kdStat = enUdaj.stat;
        public const enUdaj kdPostovni_sluzby = enUdaj.postovni_sluzby;
        public const enUdaj kdZpusob_doruceni = enUdaj.zpusob_doruceni;
        public const enUdaj kdCarovy_kod = enUdaj.carovy_kod;
        public const enUdaj kdId_centralni_reg = enUdaj.id_centralni_reg;
        public const enUdaj kdId_lokalni_reg = enUdaj.id_lokalni_reg;
        public const enUdaj kdCentralni_reg_aktualizace = enUdaj.centralni_reg_aktualizace;
        public const enUdaj kdLokalni_reg_aktualizace = enUdaj.lokalni_reg_aktualizace;
        public const enUdaj kdCentralni_reg_overeni = enUdaj.centralni_reg_overeni;

        //----------------------------------------------------------------------------
    }

    class PohAdrProSpisovkuDataSez : System.Collections.Generic.List<PohAdrProSpisovkuData>
    {
        internal void NaplnitVsemi(decimal aIcMajitele, Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            // The text is SELECT, the column list, FROM, the schema prefix and the table name; the
            // WHERE appended next restricts the result to one owner.
            string sSql = "SELECT " + PohAdrProSpisovkuData.PopisDbHodnot.DatSeznamSloupcuTabulky(true) + " FROM " + aDbServer.DatJmenoDbSchematuSTeckou() + PohAdrProSpisovkuData.PopisDbHodnot.DatNazevTabulky();
            sSql += " WHERE ";
            CPopisDbHodnotySTabulkou PopisHodnoty = PohAdrProSpisovkuData.PopisDbHodnot.DatPopisSTabulkou((int)PohAdrProSpisovkuData.enUdaj.ico_majitele);
            // The decimal is turned into text with ToString and handed to the column description,
            // which returns a filled value object; for example 12345678m becomes "12345678".
            // ToString uses the current culture, so a fractional value carries that culture's
            // decimal separator.
            Syvafen.Fenix.Data.CDbHodnotaDecimal ico_majitele = (Syvafen.Fenix.Data.CDbHodnotaDecimal)PopisHodnoty.PopisHodnoty.DatDbHodnotuNaplnenou(aIcMajitele.ToString());
            // Appends the equality condition for ico_majitele built by the value object, so only
            // rows of that owner are loaded.
            sSql += ico_majitele.DatSqlPodminku_Rovno(aDbServer, PopisHodnoty);

            NaplnitSePodleDotazu(sSql, aDbServer);
        }

        /// <summary>
        /// Filters on id_adr_pro_spisovku, the column with the unique key attribute, and follows
        /// the same build-and-fill path as NaplnitVsemi.
        /// </summary>
        internal void NaplnitDleId(int aId, Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            string sSql = string.Empty;
            sSql = "SELECT " + PohAdrProSpisovkuData.PopisDbHodnot.DatSeznamSloupcuTabulky(true) + " FROM " + aDbServer.DatJmenoDbSchematuSTeckou() + PohAdrProSpisovkuData.PopisDbHodnot.DatNazevTabulky();
            sSql += " WHERE ";
            CPopisDbHodnotySTabulkou PopisHodnoty = PohAdrProSpisovkuData.PopisDbHodnot.DatPopisSTabulkou((int)PohAdrProSpisovkuData.enUdaj.id_adr_pro_spisovku);
            // The id becomes text, so 42 gives "42", and the description returns a filled value
            // object; it is cast to CDbHodnotaInt32 to match the Int32 attribute on this column.
            Syvafen.Fenix.Data.CDbHodnotaInt32 id_adr_pro_spisovku = (Syvafen.Fenix.Data.CDbHodnotaInt32)PopisHodnoty.PopisHodnoty.DatDbHodnotuNaplnenou(aId.ToString());
            sSql += id_adr_pro_spisovku.DatSqlPodminku_Rovno(aDbServer, PopisHodnoty);

            NaplnitSePodleDotazu(sSql, aDbServer);
        }

        void NaplnitSePodleDotazu(string aSql, CDbServer aDbServer)
        {
            // Clearing first means each fill replaces the previous result; if ProvestSqlDotaz
            // throws, the list stays empty.
            Clear();
            System.Data.IDataReader dr = aDbServer.ProvestSqlDotaz(aSql);
            try
            {
                // Adds one item per row, in reader order; a filter that matches nothing leaves the
                // list empty.
                while (dr.Read())
                {
                    PohAdrProSpisovkuData NovaPolozka = new PohAdrProSpisovkuData(dr, aDbServer);
                    Add(NovaPolozka);
                }
            }
            finally
            {
                if (dr != null)
                {
                    // This is called in finally, so the reader is closed even when a row
                    // constructor throws, before the exception leaves the method.
                    dr.Close();
                }
            }
        }
    }


}
