/*
 * Maps rows of table ban_vypis_obrat to properties through data-annotation Table and Column
 * attributes. Only Uloha carries a Display name and order, and Pohyb is initialized to null! to
 * silence non-nullable warnings.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Modules.BAN
{
    [Table("ban_vypis_obrat")]
    public class BanVypisObrat
    {
        [Column("id_obrat")]
        public int Id { get; set; }

        [Column("cast_prik")]
        public decimal CastkaPrikazu { get; set; }

        [Display(Name = "Úloha Test", Order = 5)]
        [Column("uloha")]
        public short Uloha { get; set; }

        [Column("dat_plpro")]
        public DateTime DatumPlatby { get; set; }

        [Column("ban_pohyb")]
        public string Pohyb { get; set; } = null!;
    }
}
