/*
 * Holds one application row as an array of typed database values and exposes each column as a
 * typed property that reads and writes that array by a column index constant. Each setter compares
 * the incoming value with the current one and, only when they differ, passes mDbStav by reference
 * to the shared state-change helper. UlozitSe hands the values, the column descriptor and that
 * state to the database server, so the state left by the setters or by NastavitStavKeSmazani is
 * what the write receives. DatIdAplikace resolves a prefix to an id by loading matching rows
 * through CAplikaceSez.
 */
namespace Syvafen.Fenix.Pohl.Pohledavky
{
    internal class CAplikace
    {
        /// <summary>
        /// Backing store for the row values: null until DataObj first creates an empty one, or the
        /// data object handed to the internal constructor.
        /// </summary>
        private Data.CAplikaceData mDataObj;
        /// <summary>
        /// Starts as Novy from the public constructor or Puvodni from the internal one; after that
        /// only the calls that receive it by reference change it.
        /// </summary>
        private Spol.enStavDbObjektu mDbStav;

        /// <summary>
        /// Creates an empty data object on first use, so a new instance can be read or set without
        /// a database row; every property and UlozitSe go through here.
        /// </summary>
        private Data.CAplikaceData DataObj
        {
            get
            {
                if (mDataObj == null) { mDataObj = new Data.CAplikaceData(); }
                return mDataObj;
            }
        }

        /// <summary>
        /// The getter casts the holder at kdId_apl to the Int16 type, so a holder of another type
        /// throws InvalidCastException on get and on set. The setter reads the current value first,
        /// which also creates the data object if needed.
        /// </summary>
        public short id_apl
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt16)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdId_apl)).Hodnota; }
            set {
                // Assigning the value already held, e.g. 3 over 3, skips the state-change helper,
                // although the assignment below still happens.
                if (value != this.id_apl)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt16)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdId_apl)).Hodnota = value;
            }
        }

        public string prefix_apl
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdPrefix_apl)).Hodnota; }
            set {
                // String inequality is ordinal and case-sensitive, and null differs from "", so
                // replacing null with "" or "abc" with "ABC" counts as a change.
                if (value != this.prefix_apl)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdPrefix_apl)).Hodnota = value;
            }
        }

        public string nazev_apl
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdNazev_apl)).Hodnota; }
            set {
                if (value != this.nazev_apl)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdNazev_apl)).Hodnota = value;
            }
        }

        public int verze_apl
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdVerze_apl)).Hodnota; }
            set {
                if (value != this.verze_apl)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdVerze_apl)).Hodnota = value;
            }
        }

        public int ver_dat_poc
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdVer_dat_poc)).Hodnota; }
            set {
                if (value != this.ver_dat_poc)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdVer_dat_poc)).Hodnota = value;
            }
        }

        public int ver_dat_kon
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdVer_dat_kon)).Hodnota; }
            set {
                if (value != this.ver_dat_kon)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaInt32)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdVer_dat_kon)).Hodnota = value;
            }
        }

        public string typ_apl
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdTyp_apl)).Hodnota; }
            set {
                if (value != this.typ_apl)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdTyp_apl)).Hodnota = value;
            }
        }

        /// <summary>
        /// DateTime inequality compares ticks only, so a value differing just in Kind skips the
        /// state-change helper yet is still stored.
        /// </summary>
        public System.DateTime datum_inst
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdDatum_inst)).Hodnota; }
            set {
                if (value != this.datum_inst)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaDatumCas)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdDatum_inst)).Hodnota = value;
            }
        }

        public string info_apl
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdInfo_apl)).Hodnota; }
            set {
                if (value != this.info_apl)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdInfo_apl)).Hodnota = value;
            }
        }

        public string spousteci_prik
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdSpousteci_prik)).Hodnota; }
            set {
                if (value != this.spousteci_prik)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdSpousteci_prik)).Hodnota = value;
            }
        }

        public string serial_num
        {
            get { return ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdSerial_num)).Hodnota; }
            set {
                if (value != this.serial_num)
                    Syvafen.Fenix.Spol.Funkce.ZmenitDbStavPriZmeneObjektu(ref this.mDbStav);
                ((Syvafen.Fenix.Data.CDbHodnotaStringFix)DataObj.PoleDbHodnot.DatHodnotu((short)Data.CAplikaceData.kdSerial_num)).Hodnota = value;
            }
        }

        /// <summary>
        /// No database call is made here; the changed state is passed on by the next UlozitSe.
        /// </summary>
        public void NastavitStavKeSmazani()
        {
            Syvafen.Fenix.Spol.Funkce.NastavitStavKeSmazani(ref this.mDbStav);
        }

        /// <summary>
        /// mDbStav goes by reference, so the server call may change it after writing.
        /// </summary>
        public void UlozitSe(Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            aDbServer.ZapsatDoDbPodleStavu(this.DataObj.PoleDbHodnot, Data.CAplikaceData.PopisDbHodnot,
                                          ref this.mDbStav, true);
        }
  
       
        /// <summary>
        /// Does not use this instance's data: it loads the rows matching the prefix into a new list
        /// and returns the id of the first whose stored prefix equals the argument after trimming
        /// both, or 0 when none does, so 0 also means not found.
        /// </summary>
        public short DatIdAplikace(string aPrefixAplikace, Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            CAplikaceSez tbAplSez = new CAplikaceSez();
            short vrat = 0;
            tbAplSez.NaplnitDleAplikace(ref aDbServer, aPrefixAplikace);
            foreach (CAplikace pol in tbAplSez)
            {
                // Trimming both sides lets a stored prefix padded with spaces, such as "AB  ",
                // match " AB"; the comparison stays case-sensitive.
                if (pol.prefix_apl.Trim() == aPrefixAplikace.Trim())
                {
                    vrat = pol.id_apl;
                    break;
                }
            }
            return vrat;
        }
        

        //vytvoreni noveho objektu - habdla databazi
        public CAplikace()
        {
            // mDataObj stays null until the first property access creates it through DataObj.
            mDataObj = null;
            mDbStav = Spol.enStavDbObjektu.Novy;
        }

        //prevzani databazoveho objektu
        internal CAplikace(Data.CAplikaceData aData)
        {
            mDataObj = aData;
            // The data came from the database, so saving it unchanged writes nothing and an edit
            // updates its row.
            mDbStav = Spol.enStavDbObjektu.Puvodni;
        }
    }
}
