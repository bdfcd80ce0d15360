/*
 * Maps one row with the columns stavobj_kod, zpusob_ochrany_kod, typ_ochrany_kod, id_trans_ruian
 * and rizeni_id into an object; it does no database access itself.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;

namespace Syvafen.KZR.Business
{
    public sealed class RnZpusobOchranyObjektu
    {
        public decimal StavObjKod { get; set; }

        public int ZpusobOchranyKod { get; set; }

        public int TypOchranyKod { get; set; }

        public decimal IdTransRuian { get; set; }

        public decimal? RizeniId { get; set; }

        /// <summary>
        /// The four required columns go through Convert, which throws InvalidCastException on
        /// DBNull; only rizeni_id uses DAKonverze and may end as null.
        /// </summary>
        private void naplnit(DataRow ZpusobOchranyObjektu)
        {
            this.StavObjKod = Convert.ToDecimal(ZpusobOchranyObjektu["stavobj_kod"]);
            this.ZpusobOchranyKod = Convert.ToInt32(ZpusobOchranyObjektu["zpusob_ochrany_kod"]);
            this.TypOchranyKod = Convert.ToInt32(ZpusobOchranyObjektu["typ_ochrany_kod"]);
            this.IdTransRuian = Convert.ToDecimal(ZpusobOchranyObjektu["id_trans_ruian"]);
            this.RizeniId = DAKonverze.ToDecimal(ZpusobOchranyObjektu["rizeni_id"]);
        }

        internal RnZpusobOchranyObjektu(DataRow rnZpusobOchranyObjektu)
        {
            naplnit(rnZpusobOchranyObjektu);
        }

        public RnZpusobOchranyObjektu()
        {
        }
    }
}
