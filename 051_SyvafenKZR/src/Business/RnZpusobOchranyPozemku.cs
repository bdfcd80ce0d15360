/*
 * Maps one row keyed by parcela_id into an object. No query runs here, and the parameterless
 * constructor leaves all properties at their defaults.
 */
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;

namespace Syvafen.KZR.Business
{
    public class RnZpusobOchranyPozemku
    {
        public decimal ParcelaId { get; set; }

        public int ZpusobOchranyKod { get; set; }

        public int TypOchranyKod { get; set; }

        public decimal IdTransRuian { get; set; }

        public decimal? RizeniId { get; set; }

        #region Get/Save/Delete

        /// <summary>
        /// The explicit casts turn the DAKonverze results into non-nullable values, so these four
        /// columns must hold values in the row; only rizeni_id stays nullable.
        /// </summary>
        private void Naplnit(DataRow ZpusobOchranyPozemku)
        {
            this.ParcelaId = (decimal)DAKonverze.ToDecimal(ZpusobOchranyPozemku["parcela_id"]);
            this.ZpusobOchranyKod = (int)DAKonverze.ToInt32(ZpusobOchranyPozemku["zpusob_ochrany_kod"]);
            this.TypOchranyKod = (int)DAKonverze.ToInt32(ZpusobOchranyPozemku["typ_ochrany_kod"]);
            this.IdTransRuian = (decimal)DAKonverze.ToDecimal(ZpusobOchranyPozemku["id_trans_ruian"]);
            this.RizeniId = DAKonverze.ToDecimal(ZpusobOchranyPozemku["rizeni_id"]);
        }
        #endregion

        public RnZpusobOchranyPozemku(DataRow RnZpusobOchranyPozemku)
        {
            this.Naplnit(RnZpusobOchranyPozemku);
        }

        public RnZpusobOchranyPozemku()
        {
        }
    }
}
