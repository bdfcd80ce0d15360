/*
 * Maps the aplikace table onto a row class and a list that loads rows. A single static column
 * description is built lazily from the enUdaj enum and its attributes, and every instance and both
 * of the list's SQL builders share it. Each row keeps its own value array, which is either filled
 * from a reader row or created empty when first read. The list builds a SELECT from the
 * description and the server's schema prefix, runs it and wraps each reader row in a
 * CAplikaceData.
 */
using Syvafen.Fenix.Data;

namespace Syvafen.Fenix.Pohl.Data
{
    class CAplikaceData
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
                    // Created on first access and reused afterwards; the table name and enum type
                    // given here fix the columns that every query and row read in this file works
                    // with.
                    mPolePopisuDbHodnot = new CPolePopisuDbHodnot("aplikace", typeof(CAplikaceData.enUdaj));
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
                    // A row made by the parameterless constructor gets an empty value array here,
                    // on first read, from the shared description.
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
        public CAplikaceData()
        {
            mPoleDbHodnot = null;
        }

        public CAplikaceData(System.Data.IDataReader aDR, CDbServer aDbServer)
        {
            // Reads the reader's current row, so the caller must already have advanced it with
            // Read; the server's database type is handed to the description together with the
            // reader.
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
            /// Values run 0 to 10 without gaps and are cast to int to fetch one column's
            /// description, so prefix_apl is looked up as 1; each attribute's first argument is the
            /// column name.
            /// </summary>
            [FenDataAtr_SlozkaUnikatnihoKlice()]
            [FenDataAtr_Int16("id_apl", false)]
            id_apl = 0,

            [FenDataAtr_StringFix("prefix_apl", false, 5)]
            prefix_apl = 1,

            [FenDataAtr_StringFix("nazev_apl", false, 200)]
            nazev_apl = 2,

            [FenDataAtr_Int32("verze_apl", false)]
            verze_apl = 3,

            [FenDataAtr_Int32("ver_dat_poc", true)]
            ver_dat_poc = 4,

            [FenDataAtr_Int32("ver_dat_kon", true)]
            ver_dat_kon = 5,

            [FenDataAtr_StringFix("typ_apl", true, 50)]
            typ_apl = 6,

            [FenDataAtr_DatumCas("datum_inst", true)]
            datum_inst = 7,

            [FenDataAtr_StringFix("info_apl", true, 200)]
            info_apl = 8,

            [FenDataAtr_StringFix("spousteci_prik", true, 40)]
            spousteci_prik = 9,

            [FenDataAtr_StringFix("serial_num", true, 10)]
            serial_num = 10
        }
        // the names the data classes read the values under
        public const enUdaj kdId_apl = enUdaj.id_apl;
        public const enUdaj kdPrefix_apl = enUdaj.prefix_apl;
        public const enUdaj kdNazev_apl = enUdaj.nazev_apl;
        public const enUdaj kdVerze_apl = enUdaj.verze_apl;
        public const enUdaj kdVer_dat_poc = enUdaj.ver_dat_poc;
        public const enUdaj kdVer_dat_kon = enUdaj.ver_dat_kon;
        public const enUdaj kdTyp_apl = enUdaj.typ_apl;
        public const enUdaj kdDatum_inst = enUdaj.datum_inst;
        public const enUdaj kdInfo_apl = enUdaj.info_apl;
        public const enUdaj kdSpousteci_prik = enUdaj.spousteci_prik;
        public const enUdaj kdSerial_num = enUdaj.serial_num;

        //----------------------------------------------------------------------------
    }

    class CAplikaceDataSez : System.Collections.Generic.List<CAplikaceData>
    {
        internal void NaplnitVsemi(Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            // The text is SELECT, the column list, FROM, the schema prefix and the table name,
            // with no WHERE, so the list receives every row of the table.
            string sSql = "SELECT " + CAplikaceData.PopisDbHodnot.DatSeznamSloupcuTabulky(true) + " FROM " + aDbServer.DatJmenoDbSchematuSTeckou() + CAplikaceData.PopisDbHodnot.DatNazevTabulky();

            NaplnitSePodleDotazu(sSql, aDbServer);
        }

        internal void NaplnitDleAlikace(Syvafen.Fenix.Data.CDbServer aDbServer, string aPrefixAplikace)
        {

            string sSql = string.Empty;

            sSql = "SELECT " + CAplikaceData.PopisDbHodnot.DatSeznamSloupcuTabulky(true) + " FROM " + aDbServer.DatJmenoDbSchematuSTeckou() + CAplikaceData.PopisDbHodnot.DatNazevTabulky();
            sSql += " WHERE ";

            CPopisDbHodnotySTabulkou PopisHodnoty = CAplikaceData.PopisDbHodnot.DatPopisSTabulkou((int)CAplikaceData.enUdaj.prefix_apl);
            // The cast to CDbHodnotaStringFix matches the StringFix attribute on prefix_apl; a
            // value object of any other type would make it throw InvalidCastException.
            Syvafen.Fenix.Data.CDbHodnotaStringFix prefix_apl = (Syvafen.Fenix.Data.CDbHodnotaStringFix)PopisHodnoty.PopisHodnoty.DatDbHodnotu(); ;
            prefix_apl.Hodnota = aPrefixAplikace;
            // The value object builds the equality condition on prefix_apl for aPrefixAplikace
            // from the server and the column description, and it is appended after WHERE.
            sSql += prefix_apl.DatSqlPodminku_Rovno(aDbServer, PopisHodnoty);

            NaplnitSePodleDotazu(sSql, aDbServer);
        }

        void NaplnitSePodleDotazu(string aSql, Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            // Clearing first makes each fill replace earlier contents; if the query then throws,
            // the list is left empty.
            Clear();
            System.Data.IDataReader dr = aDbServer.ProvestSqlDotaz(aSql);
            try
            {
                // Adds one item per reader row, in reader order; a result with no rows leaves the
                // list empty.
                while (dr.Read())
                {
                    CAplikaceData NovaPolozka = new CAplikaceData(dr, aDbServer);
                    Add(NovaPolozka);
                }
            }
            finally
            {
                if (dr != null)
                {
                    // This runs in finally, so the reader is closed even when building a row
                    // throws, before the exception propagates.
                    dr.Close();
                }
            }
        }
    }
}
