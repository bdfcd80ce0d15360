/*
 * Has the same five properties as SauUzivNast, but maps to the upper-case table SAU_UZIV_NAST and
 * upper-case columns with no schema, so each class matches its own naming.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions
{
    [Table("SAU_UZIV_NAST")]
    public class SauUzivNastOra
    {
        [Column("ID_NASTAVENI")]
        public int IdNastaveni { get; set; }

        [Column("ID_LOGIN")]
        public int IdLogin { get; set; }

        [Column("ID_APL")]
        public Int16 IdApl { get; set; }

        [Column("NAZEV_POLOZKY")]        
        public string NazevPolozky { get; set; }

        [Column("HODNOTA_POLOZKY")]      
        public string HodnotaPolozky { get; set; }
    }
}
