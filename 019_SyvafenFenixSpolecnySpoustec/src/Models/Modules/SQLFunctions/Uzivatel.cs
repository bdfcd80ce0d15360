using System;
using System.ComponentModel.DataAnnotations.Schema;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions
{
    /// <summary>
    /// Unmapped result row describing a user.
    /// </summary>
    [NotMapped]
    public class Uzivatel
    {
        /// <summary>
        /// ID uzivatele
        /// </summary>
        [Column("ID_UZIV")]
        public int IdUziv { get; set; }

        /// <summary>
        /// Login uzivatele
        /// </summary>
        [Column("LOGIN_UZIV")]
        public string LoginUziv { get; set; }

        /// <summary>
        /// Typ uzivatele
        /// </summary>
        [Column("TYP_UZIV")]
        public Int16 TypUziv { get; set; }

        /// <summary>
        /// Popis uzivatele
        /// </summary>
        [Column("POPIS_UZIV")]
        public string PopisUziv { get; set; }
    }
}
