/*
 * Flat data carrier for one subject record (person or legal entity), holding identity, names,
 * address, validity dates and proceedings ids as public fields with defaults. OpSub.Opravit fills
 * a new instance through DatCMOpsub and passes it to DBData.OpravitOpsub. That copy sets only
 * PosIdent, Id, the names and titles, the birth number and the address fields, so every other
 * field keeps the default below when the record is saved.
 */
using System;

using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
    public class CMOpSub
    {
        //aplikační datové struktury subjektu řízení
        public String PosIdent = ConstantsFxI.DefaultString;
        /// <summary>
        /// Stays -1 until a loaded record sets it; OpSub.Naplnit treats a source Id of -1 as no
        /// record and leaves its own fields unset.
        /// </summary>
        public int Id = -1; // identifikace subjektu v ISKN
        public String OpSubType = ConstantsFxI.DefaultString;
        public int CharOS;
        public Int64 ICO;
        public int DoplICO;
        public String ObchNazev = ConstantsFxI.DefaultString;
        public String ObchNazevU = ConstantsFxI.DefaultString;
        public String IdJe1BSM = ConstantsFxI.DefaultString;
        public String IdJe2BSM = ConstantsFxI.DefaultString;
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
        public String IdZdroj = ConstantsFxI.DefaultString;
        public int StavDat;
        /// <summary>
        /// Dates start at DefaultDatum rather than default(DateTime), so an unfilled date reads as
        /// that constant.
        /// </summary>
        public DateTime DatumVzniku = ConstantsFxI.DefaultDatum;
        public DateTime DatumZaniku = ConstantsFxI.DefaultDatum;
        public int PriznKontex;
        /// <summary>
        /// Decimal proceedings ids have no initializer and start at 0.
        /// </summary>
        public decimal RizeniIdVzni;
        public decimal RizeniIdZani;
        public String MestskaCast = ConstantsFxI.DefaultString;
        public int CPCE;
        public DateTime DatumVzniku2 = ConstantsFxI.DefaultDatum;
        public decimal RizeniIdVzni2;
        public Int64 KodAdrm;
        public String IdNadrizenePo = ConstantsFxI.DefaultString;
    }
}
