/*
 * Receives the PREFIX_APL, NAZEV_APL and ORDER_POS result columns; NotMapped keeps it from being
 * treated as a mapped table.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions
{
    [NotMapped]
    public class ModulPrihlasenehoUzivatele
    {
        [Column("PREFIX_APL")]
        public string Prefixplikace { get; set; }



        [Column("NAZEV_APL")]
        public string NazevAplikace { get; set; }



        [Column("ORDER_POS")]
        public int OrderPosition { get; set; }



    }
}
