/*
 * Holds a single CISLO_VERZE integer result; NotMapped keeps it from being treated as a table.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions
{
    [NotMapped]
    public class CisloVerzeDbFenix
    {
        [Column("CISLO_VERZE")]
        public int CisloVerze { get; set; }
    }
}
