/*
 * Subject record shaped like CMOpSub, but with IdIskn added and every date (DatumVzniku,
 * DatumZaniku, DatumVzniku2) held as unparsed text, while the proceedings ids stay decimal.
 * Identifiers kept as text hold their exact characters, including leading zeros, with no numeric
 * conversion. The class is only public fields, so any parsing into DateTime is left to whatever
 * code consumes it.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
    public class OperatingSubjectVfkRecord
    {
        // aplikační datové struktury subjektu řízení
        public string PosIdent = ConstantsFxI.DefaultString;
        /// <summary>
        /// -1 marks that no ISKN subject is assigned; IdIskn is a separate text id that starts at
        /// DefaultString.
        /// </summary>
        public int Id = -1; // identifikace subjektu v ISKN
        public string IdIskn = ConstantsFxI.DefaultString; // 5.2
        public string OpSubType = ConstantsFxI.DefaultString;
        public int CharOS;
        public long ICO;
        public int DoplICO;
        public string ObchNazev = ConstantsFxI.DefaultString;
        public string ObchNazevU = ConstantsFxI.DefaultString;
        public string IdJe1BSM = ConstantsFxI.DefaultString;
        public string IdJe2BSM = ConstantsFxI.DefaultString;
        public string RodneCislo = ConstantsFxI.DefaultString;
        public string TitulyPred = ConstantsFxI.DefaultString;
        public string Jmeno = ConstantsFxI.DefaultString;
        public string JmenoU = ConstantsFxI.DefaultString;
        public string Prijmeni = ConstantsFxI.DefaultString;
        public string PrijmeniU = ConstantsFxI.DefaultString;
        public string TitulyZa = ConstantsFxI.DefaultString;
        public int CisDomovni;
        public string CisOrient = ConstantsFxI.DefaultString;
        public string NazevUlice = ConstantsFxI.DefaultString;
        public string CastObce = ConstantsFxI.DefaultString;
        public string Obec = ConstantsFxI.DefaultString;
        public string Okres = ConstantsFxI.DefaultString;
        public string Stat = ConstantsFxI.DefaultString;
        public int PSC;
        public string IdZdroj = ConstantsFxI.DefaultString;
        public int StavDat;
        /// <summary>
        /// Held as text, so an empty or malformed date is stored as it is; a caller that needs a
        /// DateTime must parse it and handle the failure.
        /// </summary>
        public string DatumVzniku = ConstantsFxI.DefaultString;
        public string DatumZaniku = ConstantsFxI.DefaultString;
        public int PriznKontex;
        public decimal RizeniIdVzni;
        public decimal RizeniIdZani;
        public string MestskaCast = ConstantsFxI.DefaultString;
        public int CPCE; // 5.2
        public string DatumVzniku2 = ConstantsFxI.DefaultString; // 5.2 
        public decimal RizeniIdVzni2; // 5.2
        public long KodAdrm;  // 5.2
        public string IdNadrizenePo = ConstantsFxI.DefaultString; // 5.2
    }
}
