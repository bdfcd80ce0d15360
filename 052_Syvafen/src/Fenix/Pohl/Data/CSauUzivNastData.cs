using Syvafen.Fenix.Data;

namespace Syvafen.Fenix.Pohl.Data
{
    /// <summary>
    /// Row of the "sau_uziv_nast" user settings table: name/value pairs tied to a login and an
    /// application.
    /// </summary>
    class CSauUzivNastData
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
                    mPolePopisuDbHodnot = new CPolePopisuDbHodnot("sau_uziv_nast", typeof(CSauUzivNastData.enUdaj));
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
        public CSauUzivNastData()
        {
            mPoleDbHodnot = null;
        }

        public CSauUzivNastData(System.Data.IDataReader aDR, CDbServer aDbServer)
        {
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
            /// Only id_nastaveni is marked as the unique key; login, application and item name are
            /// not part of it.
            /// </summary>
            [FenDataAtr_SlozkaUnikatnihoKlice()]
            [FenDataAtr_Int32("id_nastaveni", false)]
            id_nastaveni = 0,

            [FenDataAtr_Int32("id_login", false)]
            id_login = 1,

            [FenDataAtr_Int16("id_apl", false)]
            id_apl = 2,

            [FenDataAtr_StringFix("nazev_polozky", false, 120)]
            nazev_polozky = 3,

            /// <summary>
            /// Every setting value is stored as a string of up to 255 characters, whatever its
            /// meaning.
            /// </summary>
            [FenDataAtr_StringFix("hodnota_polozky", false, 255)]
            hodnota_polozky = 4
        }
        
        //----------------------------------------------------------------------------
    }
}
