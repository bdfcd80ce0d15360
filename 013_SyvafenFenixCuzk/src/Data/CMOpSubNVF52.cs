/*
 * Same subject layout as CMOpSub, but IdISKN, the BSM unit ids, IdZdroj, the proceedings ids and
 * IdNadrizenePo are doubles, and ICO and KodAdrm are long. Like the other layouts, it is only
 * public fields with defaults and has no logic.
 */
using System;

using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
    public class CMOpSubNVF52
    {
        //aplikační datové struktury subjektu řízení
        public String PosIdent = ConstantsFxI.DefaultString;
        public int Id = -1; // identifikace subjektu v ISKN
        public String OpSubType = ConstantsFxI.DefaultString;
        /// <summary>
        /// Exact for whole-number ids only up to 2^53 (9,007,199,254,740,992), as with every double
        /// id in this class.
        /// </summary>
        public double IdISKN; // 5.2
        public int CharOS;
        public long ICO;
        public int DoplICO;
        public String ObchNazev = ConstantsFxI.DefaultString;
        public String ObchNazevU = ConstantsFxI.DefaultString;
        public double IdJe1BSM;
        public double IdJe2BSM;
        public String RodneCislo = ConstantsFxI.DefaultString;
        public String TitulyPred = ConstantsFxI.DefaultString;
        public String Jmeno = ConstantsFxI.DefaultString;
        public String JmenoU = ConstantsFxI.DefaultString;
        public String Prijmeni = ConstantsFxI.DefaultString;
        public String PrijmeniU = ConstantsFxI.DefaultString;
        public String TitulyZa = ConstantsFxI.DefaultString;
        public int CisDomovni;
        public String CisOrient = ConstantsFxI.DefaultString;
        public String NazevUlice = ConstantsFxI.DefaultString;
        public String CastObce = ConstantsFxI.DefaultString;
        public String Obec = ConstantsFxI.DefaultString;
        public String Okres = ConstantsFxI.DefaultString;
        public String Stat = ConstantsFxI.DefaultString;
        public int PSC;
        public double IdZdroj;
        public int StavDat;
        public DateTime DatumVzniku = ConstantsFxI.DefaultDatum;
        public DateTime DatumZaniku = ConstantsFxI.DefaultDatum;
        public int PriznKontex;
        public double RizeniIdVzni;
        public double RizeniIdZani;
        public String MestskaCast = ConstantsFxI.DefaultString;
        public int CPCE; // 5.2
        /// <summary>
        /// Has no initializer, so it starts at DateTime.MinValue, while DatumVzniku and DatumZaniku
        /// start at DefaultDatum.
        /// </summary>
        public DateTime DatumVzniku2; // 5.2 
        public double RizeniIdVzni2; // 5.2
        public long KodAdrm; // 5.2
        /// <summary>
        /// Starts at 0.0, whereas the text form of this id in the other layouts starts at
        /// DefaultString.
        /// </summary>
        public double IdNadrizenePo; // 5.2
    }
}
