/*
 * Maps the poh_rezervace_dokum table onto a row class and a list that loads all of its rows. The
 * static column description is built lazily from the enUdaj enum and shared by every instance and
 * by the list's query. Each row keeps its own value array, either read from the current reader row
 * or created empty on first access.
 */
using Syvafen.Fenix.Data;

namespace Syvafen.Fenix.Pohl.Data
{
    /// <summary>
    /// poh_rezervace_dokum - 
    /// </summary>
    class PohRezervaceDokumData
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
                    // Created on first access and then reused; the table name and enum type here
                    // fix the columns the list selects.
                    mPolePopisuDbHodnot = new CPolePopisuDbHodnot("poh_rezervace_dokum", typeof(PohRezervaceDokumData.enUdaj));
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
        public PohRezervaceDokumData()
        {
            mPoleDbHodnot = null;
        }

        public PohRezervaceDokumData(System.Data.IDataReader aDR, CDbServer aDbServer)
        {
            // Takes values from the reader's current row, so Read must have returned true before
            // this constructor is called.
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
            /// Values run 0 to 8 without gaps, and only fenix_id is marked as the unique key. Most
            /// of these names also appear as fields that CPohlEObec.RezervujCisloJednaci sets on
            /// CPohRezervaceDokum before saving a reservation.
            /// </summary>
            [FenDataAtr_SlozkaUnikatnihoKlice()]
            [FenDataAtr_Int32("fenix_id", false)]
            fenix_id = 0,

            [FenDataAtr_StringFix("ident_dokumentu_ze_spisovky", false, 50)]
            ident_dokumentu_ze_spisovky = 1,

            [FenDataAtr_Int16("spisovka_kod", false)]
            spisovka_kod = 2,

            [FenDataAtr_StringFix("cislo_jednaci", false, 250)]
            cislo_jednaci = 3,

            [FenDataAtr_StringFix("vec", false, 100)]
            vec = 4,

            [FenDataAtr_StringFix("rezervovano_kym", true, 100)]
            rezervovano_kym = 5,

            [FenDataAtr_DatumCas("rezervovano_kdy", true)]
            rezervovano_kdy = 6,

            [FenDataAtr_Int32("id_dokumentu_fenix", true)]
            id_dokumentu_fenix = 7,

            [FenDataAtr_Decimal("ico_majitele", true)]
            ico_majitele = 8
        }

        //----------------------------------------------------------------------------
    }

    class PohRezervaceDokumDataSez : System.Collections.Generic.List<PohRezervaceDokumData>
    {
        /// <summary>
        /// aDbServer is passed by ref but only read here, so the caller's variable keeps its value;
        /// the query has no WHERE and loads every row.
        /// </summary>
        internal void NaplnitVsemi(ref Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            string sSql = "SELECT " + PohRezervaceDokumData.PopisDbHodnot.DatSeznamSloupcuTabulky(true) + " FROM " + aDbServer.DatJmenoDbSchematuSTeckou() + PohRezervaceDokumData.PopisDbHodnot.DatNazevTabulky();

            NaplnitSePodleDotazu(sSql, aDbServer);
        }

        void NaplnitSePodleDotazu(string aSql, Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            // Clearing first makes each fill replace earlier contents, and the list stays empty if
            // the query throws.
            Clear();
            System.Data.IDataReader dr = aDbServer.ProvestSqlDotaz(aSql);
            try
            {
                while (dr.Read())
                {
                    PohRezervaceDokumData NovaPolozka = new PohRezervaceDokumData(dr, aDbServer);
                    Add(NovaPolozka);
                }
            }
            finally
            {
                if (dr != null)
                {
                    // This runs in finally, so the reader is closed even if building a row throws.
                    dr.Close();
                }
            }
        }
    }

}
