using System;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Business
{
    /// <summary>
    /// A payment made but not yet posted; constant properties fill the fields other business
    /// objects expect from a posted payment.
    /// </summary>
    public class SplatkaNaCeste : BoInstance
    {
        public DateTime DatSpl { get; set; }

        public decimal ZaplCast { get; set; }

        public int CID { get; set; }

        /// <summary>
        /// Tento atribut se nemusí v databázi bojem poh_platby vyplňovat.
        /// </summary>
        public DateTime DatZauc
        {
            get
            {
                // No posting date exists for an unposted payment, so MinValue marks it as absent.
                return DateTime.MinValue;
            }
        }

        /// <summary>
        /// Zadává se tak, aby to pro bussinees objekty nedělalo problémy.
        /// </summary>
        public string ZpPlatby
        {
            get
            {
                return "P";
            }
        }

        /// <summary>
        /// Zadává se tak, aby to pro bussinees objekty nedělalo problémy.
        /// </summary>
        public string Identifikace
        {
            get
            {
                return "Nezaúčtováno";
            }
        }

        /// <summary>
        /// Maps the database columns to properties; the default values of a fresh instance set each
        /// column's type.
        /// </summary>
        internal static ColumnValueList GetStructure()
        {
            SplatkaNaCeste instance = new SplatkaNaCeste();

            return new ColumnValueList()
                       {
                           new ColumnValue("datum_platby", instance.DatSpl),
                           new ColumnValue("kc", instance.ZaplCast),
                           new ColumnValue("cislo_pok_dokladu", instance.CID),
                       };
        }

        private void _naplnit(ColumnValueList row)
        {
            DatSpl = row.GetValue<DateTime>("datum_platby");
            ZaplCast = row.GetValue<decimal>("kc");
            CID = row.GetValue<int>("cislo_pok_dokladu");
        }

        private SplatkaNaCeste() { }

        internal SplatkaNaCeste(ColumnValueList row) : this()
        {
            _naplnit(row);
        }
    }
}
