/*
 * Holds one row of kzr_rn_bonit_dily_parcel, filled only from a DataRow handed in, with no
 * database access of its own.
 */
using System;
using System.Data.OleDb;
using System.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Data;

namespace Syvafen.KZR.Business
{
    //*******************************************************************************
    //Třída: Bonitovaný díl parcely (tabulka kzr_rn_bonit_dily_parcel)
    //
    //Poznámka:
    //V této verzi třída neobsahuje Get metody !!!
    //            
    //*******************************************************************************

    public class RnBonitDilyParcel
    {

        public decimal ParcelaId { get; set; }
        public decimal BpejKod { get; set; }
        public decimal? Vymera { get; set; }
        public decimal IdTransRuian { get; set; }
        public decimal? RizeniId { get; set; }

        /// <summary>
        /// parcela_id, bpej_kod and id_trans_ruian are read with Convert and must not be null.
        /// vymera and rizeni_id may be DBNull and go through DAKonverze into nullable properties.
        /// </summary>
        private void Naplnit(DataRow BonitDil)
        {
            // Read through Convert.ToDecimal to match the decimal property.
            this.ParcelaId = Convert.ToDecimal(BonitDil["parcela_id"]);
            this.BpejKod = Convert.ToDecimal(BonitDil["bpej_kod"]);
            this.Vymera = DAKonverze.ToDecimal(BonitDil["vymera"]);
            this.IdTransRuian = Convert.ToDecimal(BonitDil["id_trans_ruian"]);
            this.RizeniId = DAKonverze.ToDecimal(BonitDil["rizeni_id"]);
        }

        /*****************************
         *    Konstruktory           *
         *****************************/

        public RnBonitDilyParcel(DataRow RnBonitDilParcely) { Naplnit(RnBonitDilParcely); }

        /// <summary>
        /// Creates an unfilled object with zero keys.
        /// </summary>
        public RnBonitDilyParcel() { }

    }
}
