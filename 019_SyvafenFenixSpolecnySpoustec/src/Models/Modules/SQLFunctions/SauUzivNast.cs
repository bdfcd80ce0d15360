/*
 * Maps table sau_uziv_nast in schema fenix with lower-case column names. Each row holds a named
 * item and its value together with login and application ids. SauUzivNastOra has the same shape.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions
{
    [Table("sau_uziv_nast", Schema = "fenix")]
    public class SauUzivNast
    {
        [Column("id_nastaveni")]
        public int IdNastaveni { get; set; }

        [Column("id_login")]
        public int IdLogin { get; set; }

        [Column("id_apl")]
        public Int16 IdApl { get; set; }

        [Column("nazev_polozky")]
        public string NazevPolozky { get; set; }

        [Column("hodnota_polozky")]
        public string HodnotaPolozky { get; set; }
    }
}
